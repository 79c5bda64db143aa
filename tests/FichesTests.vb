Imports Collec

''' <summary>
''' These tests cover editing, numbering and moving records through the main form, with the messages
''' shown along the way collected in Messages.
''' </summary>
Public Class FichesTests

    ''' <summary>
    ''' This holds the texts of the message boxes answered through Lu. Each test instance has its
    ''' own list.
    ''' </summary>
    Private ReadOnly Messages As New List(Of String)

    ' Réponse à une boîte de message : son texte (Mono le garde dans le champ msgbox_text) est noté, puis le bouton cliqué.
    Private Function Lu(ByVal bouton As String) As Action(Of Form)
        Return Sub(m)
                   Messages.Add(CStr(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m)))
                   Cliquer(m, bouton)
               End Sub
    End Function

    ' Saisie puis OK, cliqué depuis la boucle du dialogue : le banc peut répondre au message d'un refus, et le
    ' dialogue, resté ouvert, redevient à répondre (le banc marque d'un Tag chaque fenêtre à laquelle il a répondu).
    Private Shared Function Saisir(ByVal texte As String) As Action(Of Form)
        Return Sub(d)
                   ' Nothing keeps the box's current text.
                   If texte IsNot Nothing Then Controles(d).OfType(Of TextBox)().First().Text = texte
                   d.BeginInvoke(Sub()
                                     Cliquer(d, "OK")
                                     d.Tag = Nothing
                                 End Sub)
               End Sub
    End Function

    ''' <summary>
    ''' COUNT and MAX come back as Long, and CInt lets the asserts compare against Integer values.
    ''' </summary>
    Private Shared Function Nb(ByVal sql As String) As Integer
        Return CInt(Lire(sql))
    End Function

    ''' <summary>
    ''' A full pass over one collection: replacing the only record, adding, typing, saving
    ''' (including a refused save), deleting, restarting and quitting.
    ''' </summary>
    <Fact>
    Public Sub Nouvelle_fiche_saisie_enregistrement_suppression_et_quitter()
        Dim f As Accueil = Demarrer()
        ' Supprimer la seule fiche : la collection reçoit une nouvelle première fiche, comme au démarrage.
        Repondre("Oui")
        f.SupprimerTSMenu.PerformClick()
        ' The replacement first record takes Seq 1 with a new ID, 2.
        Assert.Equal(1, Nb("SELECT COUNT(*) FROM Monnaie WHERE Seq = 1 AND ID = 2"))

        ' Le champ en cours de saisie est enregistré avant de passer à la nouvelle fiche.
        f.Valeur_facialeTextBox.Focus()
        f.Valeur_facialeTextBox.Text = "5 francs"
        ' Nouveau saves the typed field and adds record Seq 2. The navigator's add item then adds
        ' Seq 3.
        f.NouveauToolStripMenuItem.PerformClick()
        Assert.Equal("5 francs", Lire("SELECT [Val faciale] FROM Monnaie WHERE Seq = 1"))
        f.BindingNavigatorAddNewItem.PerformClick()
        Assert.Equal(3, Nb("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Collection Demo'"))
        Assert.Equal(3, Nb("SELECT MAX(Seq) FROM Monnaie"))
        Assert.Equal(3, Nb("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'"))
        ' The IDs are now 2, 3 and 4, so the '3' shown is the Seq, not the ID.
        Assert.Equal("3", f.IDTextBox.Text)

        ' La saisie du prix d'achat refait les totaux ; l'année et les notes vont dans la liste, puis dans la base.
        f.AnnéeTextBox.Text = "1900"
        f.NotesTextBox.Text = "Belle pièce"
        f.PrixAchatTextBox.Text = "12"
        ' The total changes as the price is typed, before any save.
        Assert.StartsWith("12", f.ToolStripPrixTotal.Text)
        ' Un pays nouveau, saisi dans sa liste avant un autre champ, rejoint la table Pays et la fiche à l'enregistrement.
        f.PaysComboBox.Focus()
        f.PaysComboBox.Text = "Atlantide"
        f.NotesTextBox.Focus()
        f.EnregistrerToolStripMenuItem.PerformClick()
        Assert.Equal(1, Nb("SELECT COUNT(*) FROM Pays WHERE Pays = 'Atlantide'"))
        Assert.Equal("Atlantide", Lire("SELECT Pays FROM Monnaie WHERE Seq = 3"))
        Assert.Equal("1900", Lire("SELECT [Année] FROM Monnaie WHERE Seq = 3"))
        Assert.Equal("Belle pièce", Lire("SELECT Notes FROM Monnaie WHERE Seq = 3"))
        ' Une base qui refuse l'écriture : l'échec est dit, et la saisie part au prochain enregistrement.
        f.ExecuterSQL("CREATE TRIGGER refus BEFORE UPDATE ON Monnaie BEGIN SELECT RAISE(ABORT, 'base verrouillée'); END")
        f.AnnéeTextBox.Text = "1901"
        Repondre(Lu("OK"))
        ' The trigger blocks every update. OK closes the failure message.
        f.EnregistrerToolStripMenuItem.PerformClick()
        Assert.Contains("n'ont pas pu être enregistrées", Messages.Single())
        f.ExecuterSQL("DROP TRIGGER refus")
        Messages.Clear()
        ' The value that stayed in the list is written once the trigger is gone.
        f.EnregistrerToolStripMenuItem.PerformClick()
        Assert.Equal("1901", Lire("SELECT [Année] FROM Monnaie WHERE Seq = 3"))

        ' Supprimer demande confirmation : Non garde la fiche, Oui l'enlève de la base.
        f.MonnaieBindingSource.Position = 1
        Repondre("Non")
        ' Two menu items lead to deletion. Non answers the first.
        f.SupprimerFicheToolStripMenuItem.PerformClick()
        Assert.Equal(3, Nb("SELECT COUNT(*) FROM Monnaie"))
        Repondre(Lu("Oui"))
        f.BindingNavigatorDeleteItem.PerformClick()
        ' The message names record 2 by its Seq.
        Assert.Contains("supprimer la fiche n° 2", Messages.Single())
        Assert.Equal(0, Nb("SELECT COUNT(*) FROM Monnaie WHERE Seq = 2"))
        ' 2 records remain, and the total shows 2.
        Assert.Equal("2", f.ToolStripNbTotal.Text)

        f = Demarrer(neuf:=False)
        Assert.Equal(2, f.MonnaieDataGridView.RowCount)
        ' The last record is Seq 3, with the year saved after the failure.
        f.BindingNavigatorMoveLastItem.PerformClick()
        Assert.Equal("1901", f.AnnéeTextBox.Text)
        f.QuitterToolStripMenuItem.PerformClick()
        ' Quitting either disposes the form or hides it.
        Assert.True(f.IsDisposed OrElse Not f.Visible)
        Fermer()
    End Sub

    ''' <summary>
    ''' The evaluation limit refuses both a new record and a copy once the base holds 36 records.
    ''' </summary>
    <Fact>
    Public Sub La_version_d_evaluation_refuse_une_fiche_ou_une_copie_au_dela_de_35()
        Dim f As Accueil = Demarrer()
        ' 34 records in another collection plus the demo record gives 35.
        For i As Integer = 1 To 34
            f.ExecuterSQL("INSERT INTO Monnaie (Seq, COL_TYPE, Possession) VALUES (?, ?, ?)", i, "Autre", True)
        Next
        ' Nouveau brings the base to 36.
        f.NouveauToolStripMenuItem.PerformClick()
        Assert.Equal(36, Nb("SELECT COUNT(*) FROM Monnaie"))
        ' Non answers each of the two limit messages.
        Repondre(Lu("Non"), Lu("Non"))
        f.BindingNavigatorAddNewItem.PerformClick()
        f.CopierDansLaVidéothèqueCouranteToolStripMenuItem.PerformClick()
        Assert.Equal(36, Nb("SELECT COUNT(*) FROM Monnaie"))
        ' One message comes from the add and one from the copy.
        Assert.Equal(2, Messages.Count)
        Assert.All(Messages, Sub(m) Assert.Contains("limitée à 35 fiches", m))
        Fermer()
    End Sub

    ''' <summary>
    ''' The context menu of the list duplicates the chosen record under the next free number.
    ''' </summary>
    <Fact>
    Public Sub Dupliquer_depuis_le_menu_de_la_liste()
        Dim f As Accueil = Demarrer()
        ' The year typed on record 1 is saved when Nouveau runs.
        f.AnnéeTextBox.Text = "1852"
        f.NouveauToolStripMenuItem.PerformClick()
        ' Un clic droit sur la première ligne la choisit et ouvre le menu des fiches.
        Dim ligne As Rectangle = f.MonnaieDataGridView.GetRowDisplayRectangle(0, True)
        ' The right click goes by reflection to the grid's protected OnMouseDown, 40 pixels into
        ' the first row and halfway down it.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.MonnaieDataGridView, {New MouseEventArgs(MouseButtons.Right, 1, ligne.X + 40, ligne.Y + ligne.Height \ 2, 0)})
        Assert.Equal(0, f.MonnaieBindingSource.Position)
        Assert.True(f.ContextMenuStrip2.Visible)
        f.DupliquerTSMenu.PerformClick()
        ' The copy takes Seq 3, after records 1 and 2, and the year of record 1.
        Assert.Equal("3", f.IDTextBox.Text)
        Assert.Equal("1852", Lire("SELECT [Année] FROM Monnaie WHERE Seq = 3"))
        Assert.Equal(3, Nb("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'"))
        Fermer()
    End Sub

    ''' <summary>
    ''' A single record can be given a free whole number, and the whole collection can be numbered
    ''' from 1 to N when every record is shown.
    ''' </summary>
    <Fact>
    Public Sub Renumeroter_une_fiche_puis_toute_la_collection()
        Dim f As Accueil = Demarrer()
        f.NouveauToolStripMenuItem.PerformClick()
        ' This is the width of the Num column before renumbering.
        Dim largeur As Integer = f.Num.Width
        ' Vide, non entier, déjà pris : refusés avec leur message ; 12345 est accepté.
        Repondre(Saisir(""), Lu("OK"), Saisir("abc"), Lu("OK"), Saisir("1"), Lu("OK"), Saisir("12345"))
        f.DeplacerTSMenu.PerformClick()
        Assert.Equal(3, Messages.Count)
        Assert.Contains("nombre entier", Messages(1))
        Assert.Contains("déjà utilisé", Messages(2))
        Assert.Equal(1, Nb("SELECT COUNT(*) FROM Monnaie WHERE Seq = 12345"))
        Assert.Equal(12345, Nb("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'"))
        ' The Num column widens to fit five digits.
        Assert.True(f.Num.Width > largeur)

        ' Tout renuméroter : Annuler ne change rien ; une liste partielle est refusée ; OK numérote de 1 à N.
        f.NouveauToolStripMenuItem.PerformClick()
        ' Annuler closes the renumbering dialog, and its Tag is cleared so that the harness
        ' answers that form again.
        Repondre("Annuler")
        f.ToolStripMenuItem10.PerformClick()
        Global.Collec.My.MyProject.Forms.Renumerotation.Tag = Nothing
        ' The filter hides record 1. Saisir(Nothing) confirms, OK closes the refusal, and Annuler
        ' closes the dialog.
        f.MonnaieBindingSource.Filter = "Seq > 1"
        Repondre(Saisir(Nothing), Lu("OK"), "Annuler")
        f.ToolStripMenuItem10.PerformClick()
        Assert.Contains("affichez toutes les fiches", Messages.Last())
        ' The record added after 12345 got 12346, and nothing was renumbered.
        Assert.Equal(12346, Nb("SELECT MAX(Seq) FROM Monnaie"))
        f.MonnaieBindingSource.RemoveFilter()
        Global.Collec.My.MyProject.Forms.Renumerotation.Tag = Nothing
        Repondre("OK")
        ' With no filter, OK numbers the three records 1, 2 and 3, and Sequence follows.
        f.ToolStripMenuItem10.PerformClick()
        f = Demarrer(neuf:=False)
        Assert.Equal({1, 2, 3}, f.MonnaieDBDataSet.Monnaie.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("Seq"))).ToArray())
        Assert.Equal(3, Nb("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'"))
        Fermer()
    End Sub

    ''' <summary>
    ''' A record moved to another collection takes that collection's next number; a collection whose
    ''' last record leaves gets a new first record.
    ''' </summary>
    <Fact>
    Public Sub Transferer_une_fiche_vers_une_autre_collection()
        Dim f As Accueil = Demarrer()
        Repondre(Lu("OK"))
        ' With only the demo collection, the move is refused with a message.
        f.TransfererTSMenu.PerformClick()
        Assert.Contains("pas d'autre collection", Messages.Single())

        ' This sets up collection 'Autre' with last number 4 and one record.
        f.ExecuterSQL("INSERT INTO Sequence (Seq, COL_TYPE, Commentaire) VALUES (?, ?, ?)", 4, "Autre", "")
        f.ExecuterSQL("INSERT INTO Monnaie (Seq, COL_TYPE, Possession) VALUES (?, ?, ?)", 4, "Autre", True)
        ' Nouveau adds the record with ID 3, which is the one moved.
        f.NouveauToolStripMenuItem.PerformClick()
        Repondre("=Autre")
        f.DéplacerDansUneAutreCollectionToolStripMenuItem.PerformClick()
        ' The moved record takes Autre's next number: 4 + 1 = 5.
        Assert.Equal(1, Nb("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Autre' AND Seq = 5 AND ID = 3"))
        Assert.Equal(5, Nb("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Autre'"))
        ' The demo collection's counter is back at 1, the number of its remaining record.
        Assert.Equal(1, Nb("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'"))
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)

        ' La dernière fiche partie, la collection reçoit une nouvelle première fiche.
        Global.Collec.My.MyProject.Forms.CopierVersAutreBiblio.Tag = Nothing
        Repondre("=Autre")
        f.TransfererTSMenu.PerformClick()
        ' Record ID 1 goes to Autre as Seq 6.
        Assert.Equal(6, Nb("SELECT Seq FROM Monnaie WHERE ID = 1"))
        f = Demarrer(neuf:=False)
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)
        Assert.Equal(1, Nb("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Collection Demo' AND Seq = 1"))
        Fermer()
    End Sub

    ''' <summary>
    ''' After a record leaves, the grid row and the binding position point at the same record.
    ''' </summary>
    <Fact>
    Public Sub Apres_un_transfert_la_liste_et_la_fiche_montrent_la_meme_fiche()
        Dim f As Accueil = Demarrer()
        ' 'Autre' starts with counter 0.
        f.ExecuterSQL("INSERT INTO Sequence (Seq, COL_TYPE, Commentaire) VALUES (?, ?, ?)", 0, "Autre", "")
        ' Three new records take Seq 2 to 4, making four in all.
        For i As Integer = 2 To 4
            f.NouveauToolStripMenuItem.PerformClick()
        Next
        ' The second row, Seq 2, is moved.
        f.MonnaieBindingSource.Position = 1
        Repondre("=Autre")
        f.TransfererTSMenu.PerformClick()
        ' The form then shows Seq 3, the record that took its place.
        Assert.Equal("3", f.IDTextBox.Text)
        Assert.Equal(f.MonnaieBindingSource.Position, f.MonnaieDataGridView.CurrentRow.Index)
        Fermer()
    End Sub

    ''' <summary>
    ''' A date typed one character at a time is saved in full, and an emptied date is saved as NULL.
    ''' </summary>
    <Fact>
    Public Sub La_date_se_tape_caractere_par_caractere_et_une_date_effacee_est_vide()
        Dim f As Accueil = Demarrer()
        f.TxtBoxDateAcq.Focus()
        ' The partial texts are set one after another, as if typed.
        For Each texte As String In {"", "2", "20", "2020-03-0", "2020-03-04"}
            f.TxtBoxDateAcq.Text = texte
        Next
        f.EnregistrerToolStripMenuItem.PerformClick()
        ' The VB date literal is month/day, so this is 4 March 2020.
        Assert.Equal(#3/4/2020#, CDate(Lire("SELECT DateAcquisition FROM Monnaie")))
        f.TxtBoxDateAcq.Text = ""
        f.EnregistrerToolStripMenuItem.PerformClick()
        Assert.True(IsDBNull(Lire("SELECT DateAcquisition FROM Monnaie")))
        Fermer()
    End Sub

    <Fact>
    Public Sub La_reparation_retire_les_lignes_vides_et_renumerote_les_doublons()
        ' A record with NULL Seq is removed, and records that share a Seq receive new numbers
        ' after the highest one.
        Dim f As Accueil = Demarrer()
        f.NouveauToolStripMenuItem.PerformClick()
        ' This record with NULL Seq is the empty line to be removed.
        f.ExecuterSQL("INSERT INTO Monnaie (Seq, COL_TYPE, Possession) VALUES (NULL, ?, ?)", "Collection Demo", True)
        ' These two records reuse Seq 1, which the demo record already holds.
        f.ExecuterSQL("INSERT INTO Monnaie (Seq, COL_TYPE, Possession, [Année]) VALUES (?, ?, ?, ?)", 1, "Collection Demo", True, "1999")
        f.ExecuterSQL("INSERT INTO Monnaie (Seq, COL_TYPE, Possession, [Année]) VALUES (?, ?, ?, ?)", 1, "Collection Demo", True, "2000")
        Assert.True(f.Presence_Lignes_Vides() AndAlso f.Presence_Doublons())
        f.Suppression_Lignes_vides()
        f.Suppression_Doublons()
        Assert.False(f.Presence_Lignes_Vides() OrElse f.Presence_Doublons())
        ' 5 records, less the one with NULL Seq, leaves 4.
        Assert.Equal(4, Nb("SELECT COUNT(*) FROM Monnaie"))
        ' Record ID 1 keeps Seq 1, and the duplicates take 3 and 4, after the existing 2, in the
        ' order they were inserted.
        Assert.Equal(1, Nb("SELECT Seq FROM Monnaie WHERE ID = 1"))
        Assert.Equal(3, Nb("SELECT Seq FROM Monnaie WHERE [Année] = '1999'"))
        Assert.Equal(4, Nb("SELECT Seq FROM Monnaie WHERE [Année] = '2000'"))
        ' The counter follows the new highest Seq, 4.
        Assert.Equal(4, Nb("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'"))
        Fermer()
    End Sub

End Class
