Imports Collec

''' <summary>
''' Each test drives the main form through its collection and database menu items with the dialog
''' answers queued beforehand, then checks the form, the SQLite tables and the saved settings.
''' </summary>
Public Class CollectionsTests

    ''' <summary>
    ''' The name is queued with a leading '=' before the click because the name prompt opens during
    ''' PerformClick.
    ''' </summary>
    Private Sub Creer(ByVal f As Accueil, ByVal nom As String)
        Repondre("=" & nom)
        f.NouvelleCollectionToolStripMenuItem.PerformClick()
    End Sub

    ' Fermer, et les dialogues de ces essais sont libérés : un nouveau lancement a des fenêtres neuves.
    Private Sub Fin()
        Fermer()
        With Global.Collec.My.MyProject.Forms
            ' Setting a My.Forms entry to Nothing makes the next read of that entry build a new
            ' instance of the form.
            .RenommerCollection = Nothing
            .ChangerChemin = Nothing
            .Secours = Nothing
            .Msgbox_Avertissement = Nothing
        End With
    End Sub

    ' Comme Demarrer(neuf:=False), mais les réponses aux fenêtres du lancement sont données d'avance.
    Private Function Relancer(ByVal ParamArray reponses() As Object) As Accueil
        ' Fin runs before the answers are queued, so they go to the windows of the new launch and
        ' not to those of the previous one.
        Fin()
        Repondre(reponses)
        Dim f As Accueil = Global.Collec.My.MyProject.Forms.Accueil
        ' init_accueil_load runs before Show, and the windows it opens at launch take the answers
        ' queued above.
        f.init_accueil_load()
        f.Show()
        ' Attendre gives the shown form time to settle before the caller reads its fields.
        Attendre(300)
        Return f
    End Function

    ' Les saisies qui ouvrent un message passent par la boucle de la fenêtre : la réponse au message peut être donnée.
    Private Sub Plus_tard(ByVal d As Form, ByVal saisies As MethodInvoker)
        ' BeginInvoke queues the typing on the dialog's message loop and returns at once, so the
        ' dialog is already in its modal loop when the typing runs and when any message box it
        ' raises has to be answered.
        d.BeginInvoke(saisies)
    End Sub

    ''' <summary>
    ''' A new collection becomes current with one record in Monnaie; an empty name and the name
    ''' already used by 'Collection Demo' are each refused with a message, and neither creates a
    ''' collection.
    ''' </summary>
    <Fact>
    Public Sub Nouvelle_collection_ouverte_avec_sa_premiere_fiche_nom_vide_ou_pris_refuse()
        Dim f As Accueil = Demarrer()
        Creer(f, "Pièces d'or")
        Assert.Equal("Pièces d'or", f.NOM_COLLEC_COURANTE)
        Assert.Equal("Pièces d'or", f.TextBoxCollecCourante.Text)
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)
        ' The apostrophe in the name is doubled inside the SQL literal.
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Pièces d''or'"))

        ' The answers serve two clicks: '=' submits an empty name and OK closes its message, then
        ' the taken name is submitted and OK closes its message.
        Repondre("=", "OK", "=Collection Demo", "OK")
        f.NouvelleCollectionToolStripMenuItem.PerformClick()
        f.NouvelleCollectionToolStripMenuItem.PerformClick()
        Assert.Equal(2, Vus.Where(Function(v) v.StartsWith("Nom de collection")).Count())
        ' Sequence still holds only two rows, one for the demo collection and one for 'Pièces
        ' d''or', so neither refused name added a row.
        Assert.Equal(2L, Lire("SELECT COUNT(*) FROM Sequence"))
        Fin()
    End Sub

    ''' <summary>
    ''' The collection opened last is reopened by the next launch, and a stored name that no longer
    ''' exists in the base makes the launch offer a choice.
    ''' </summary>
    <Fact>
    Public Sub Ouvrir_une_collection_survit_au_redemarrage_et_le_lancement_propose_le_choix()
        Dim f As Accueil = Demarrer()
        Creer(f, "Billets")
        ' The answer picks the demo collection in the open dialog rather than the 'Billets'
        ' collection just created.
        Repondre("=Collection Demo")
        f.OuvrirUneCollectionToolStripMenuItem.PerformClick()
        Assert.Equal("Collection Demo", f.NOM_COLLEC_COURANTE)
        ' The relaunch keeps the same base, so the current collection comes back from the saved
        ' settings.
        f = Demarrer(neuf:=False)
        Assert.Equal("Collection Demo", f.NOM_COLLEC_COURANTE)
        Assert.Equal("Collection Demo", f.TextBoxCollecCourante.Text)

        ' La collection du dernier lancement n'est plus dans la base : le choix est proposé.
        SaveSetting("DataHh", "ListItem", "NCC", "Disparue")
        ' NCC holds the name of the last collection; the queued '=Billets' answers the choice
        ' offered at launch.
        f = Relancer("=Billets")
        Assert.Equal("Billets", f.NOM_COLLEC_COURANTE)
        Assert.Contains(Vus, Function(v) v.StartsWith("Ouvrir une collection"))
        Fin()
    End Sub

    ''' <summary>
    ''' The rename reaches every record and the Sequence row of the collection, and it is also what
    ''' the next launch opens.
    ''' </summary>
    <Fact>
    Public Sub Renommer_la_collection_dans_ses_fiches_et_sa_sequence()
        Dim f As Accueil = Demarrer()
        Creer(f, "Euros")
        ' The typing runs on the dialog's own loop. The empty name and the taken 'Collection Demo'
        ' are each refused with a message, and the two OKs close those messages while the dialog
        ' stays open for the next try. 'Euros 2002' is then accepted.
        Repondre(Sub(d As Form) Plus_tard(d, Sub()
                                                 For Each essai As String In {"", "Collection Demo", "Euros 2002"}
                                                     Controles(d).OfType(Of TextBox)().First().Text = essai
                                                     Cliquer(d, "OK")
                                                 Next
                                             End Sub), "OK", "OK")
        f.RenommerUneCollectionToolStripMenuItem.PerformClick()
        ' There are two refusals, one for each rejected name.
        Assert.Equal(2, Vus.Where(Function(v) v.StartsWith("Nom de collection")).Count())
        Assert.Equal("Euros 2002", f.NOM_COLLEC_COURANTE)
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Euros 2002'"))
        ' No Sequence row keeps the old name, so the rename changed Sequence as well as Monnaie.
        Assert.Equal(0L, Lire("SELECT COUNT(*) FROM Sequence WHERE COL_TYPE = 'Euros'"))
        Assert.Equal("Euros 2002", Demarrer(neuf:=False).NOM_COLLEC_COURANTE)
        Fin()
    End Sub

    ''' <summary>
    ''' Deleting asks for confirmation; once confirmed, the collection's records and its Sequence
    ''' row go, and the demo collection becomes current.
    ''' </summary>
    <Fact>
    Public Sub Supprimer_la_collection_courante_ouvre_une_autre()
        Dim f As Accueil = Demarrer()
        Creer(f, "Jetons")
        ' The first attempt picks 'Jetons' and answers Non to the confirmation, so nothing is
        ' removed.
        Repondre("=Jetons", "Non")
        f.SupprimerUneCollectionToolStripMenuItem.PerformClick()
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Jetons'"))
        Repondre("=Jetons", "Oui")
        f.SupprimerUneCollectionToolStripMenuItem.PerformClick()
        Assert.Equal(0L, Lire("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Jetons'"))
        Assert.Equal(0L, Lire("SELECT COUNT(*) FROM Sequence WHERE COL_TYPE = 'Jetons'"))
        ' The collection that is opened in its place is also stored in the NCC setting.
        Assert.Equal("Collection Demo", f.NOM_COLLEC_COURANTE)
        Assert.Equal("Collection Demo", GetSetting("DataHh", "ListItem", "NCC", ""))
        Fin()
    End Sub

    ''' <summary>
    ''' A reset brings back the model base while the current collection keeps a single record.
    ''' </summary>
    <Fact>
    Public Sub Reinitialiser_la_base_revient_au_modele()
        Dim f As Accueil = Demarrer()
        Creer(f, "Médailles")
        ' La fiche affichée a un pays et une devise : la base neuve n'en reçoit aucun.
        f.PaysComboBox.Text = "France"
        f.DevisesComboBox.Text = "Franc"
        ' Saving with a country and a currency is meant to put rows in Pays and Devises, so a
        ' count of zero afterwards shows that those tables were replaced.
        f.EnregistrerToolStripMenuItem.PerformClick()
        Repondre("Oui")
        ' Oui confirms the reset.
        f.RéinitialiserLaBaseDeDonnéeToolStripMenuItem.PerformClick()
        Assert.Equal(0L, Lire("SELECT (SELECT COUNT(*) FROM Pays) + (SELECT COUNT(*) FROM Devises)"))
        ' 'Médailles' is the only Sequence row left and still has one record, which the grid
        ' shows.
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Sequence"))
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Médailles'"))
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)
        Fin()
    End Sub

    ''' <summary>
    ''' The base moves to a chosen folder that receives a copy of the model file; a folder that does
    ''' not exist is refused, and at launch a folder that has gone makes the user pick another.
    ''' </summary>
    <Fact>
    Public Sub Dossier_de_la_base_recoit_le_modele_dossier_inexistant_refuse()
        Dim f As Accueil = Demarrer()
        Dim dossier As String = DossierLocal & "/Ailleurs"
        Directory.CreateDirectory(dossier)
        ' The first path does not exist and is refused with the 'n'existe pas' message, which the
        ' OK closes. The created folder is then accepted.
        Repondre(Sub(d As Form) Plus_tard(d, Sub()
                                                 For Each essai As String In {DossierLocal & "/Inexistant", dossier}
                                                     Controles(d).OfType(Of TextBox)().First().Text = essai
                                                     Cliquer(d, "OK")
                                                 Next
                                             End Sub), "OK")
        f.DossierBaseDeDonnéesToolStripMenuItem.PerformClick()
        Assert.Contains(Vus, Function(v) v.Contains("n'existe pas"))
        ' The model file is copied into the chosen folder, and the connection string now points
        ' there.
        Assert.True(File.Exists(dossier & "/DataPiecesNV.mdb"))
        Assert.Contains(dossier, f.CNXSTRING)
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)
        ' The next launch reads the chosen folder back from the settings.
        Assert.Equal(dossier, Demarrer(neuf:=False).CHEMIN_BASE)

        ' Au lancement, un dossier disparu fait choisir un autre dossier.
        Fermer()
        Directory.Delete(dossier, True)
        ' Oui accepts choosing another folder, and the '=' answer types the Data folder, which is
        ' then saved in CHB.
        f = Relancer("Oui", "=" & DossierLocal & "/Data")
        Assert.Equal(DossierLocal & "/Data", f.CHEMIN_BASE)
        Assert.Equal(DossierLocal & "/Data", GetSetting("DataHh", "ListItem", "CHB", ""))
        Fin()
    End Sub

    ''' <summary>
    ''' Compacting keeps every record, writes exactly one backup, and records that it ran; the
    ''' launch warning offers the same compaction.
    ''' </summary>
    <Fact>
    Public Sub Compacter_garde_les_fiches_et_une_sauvegarde()
        Dim f As Accueil = Demarrer()
        Creer(f, "Argent")
        Repondre("OK")
        f.CompacterLaBaseDeDonnéesToolStripMenuItem.PerformClick()
        Assert.Contains(Vus, Function(v) v.StartsWith("Compacter la base de données | La base de données a été compactée"))
        ' DEJA_COMPACTEE and the DATEMSGBASE setting both show that the compaction ran.
        Assert.True(f.DEJA_COMPACTEE)
        Assert.NotEqual("", GetSetting("DataHh", "ListItem", "DATEMSGBASE", ""))
        ' Two records, the demo one and the 'Argent' one, come through the compaction.
        Assert.Equal(2L, Lire("SELECT COUNT(*) FROM Monnaie"))
        Assert.Single(Directory.GetFiles(DossierLocal & "/Sauvegardes"))
        Assert.Equal("Argent", f.NOM_COLLEC_COURANTE)

        ' L'avertissement du lancement propose le même compactage.
        f.DEJA_COMPACTEE = False
        ' The flag is cleared so that the second compaction can be observed. The warning's
        ' 'Compacter maintenant' button is clicked from the warning's own loop, and OK closes the
        ' message that follows.
        Repondre(Sub(d As Form) Plus_tard(d, Sub() Cliquer(d, "Compacter maintenant")), "OK")
        ' The warning is shown directly, as the launch would show it.
        Global.Collec.My.MyProject.Forms.Msgbox_Avertissement.ShowDialog()
        Assert.True(f.DEJA_COMPACTEE)
        Assert.Equal(2L, Lire("SELECT COUNT(*) FROM Monnaie"))
        Fin()
    End Sub

    ''' <summary>
    ''' A backup written by the backup item can be restored over later changes, and a file that is
    ''' not a base is refused without touching the current base.
    ''' </summary>
    <Fact>
    Public Sub Sauvegarder_puis_restaurer_la_base_fichier_non_base_refuse()
        Dim f As Accueil = Demarrer()
        ' This menu item writes the backup, as the message checked below shows.
        Repondre("OK")
        f.SQLQueryToolStripMenuItem.PerformClick()
        Assert.Contains(Vus, Function(v) v.StartsWith("Sauvegarder la base de données | La base de données a été sauvegardée dans le dossier"))
        ' Renommée : la restauration sauvegarde d'abord la base sous un nom daté à la seconde, peut-être le même.
        Dim copie As String = DossierLocal & "/Sauvegardes/copie.mdb"
        File.Move(Directory.GetFiles(DossierLocal & "/Sauvegardes").Single(), copie)
        ' 'Perdue' is created after the backup, so its presence shows whether the restore replaced
        ' the base.
        Creer(f, "Perdue")
        Dim faux As String = DossierLocal & "/Sauvegardes/faux.mdb"
        ' A text file with an .mdb name has to be refused.
        File.WriteAllText(faux, "pas une base")
        Repondre(Fichier(faux), "OK")
        f.RestaurerLaBaseDeDonnéeToolStripMenuItem.PerformClick()
        Assert.Contains(Vus, Function(v) v.Contains("n'est pas une base de données"))
        ' After the refused restore, 'Perdue' is still in Sequence.
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Sequence WHERE COL_TYPE = 'Perdue'"))
        Repondre(Fichier(copie), "OK")
        f.RestaurerLaBaseDeDonnéeToolStripMenuItem.PerformClick()
        ' The restored copy predates 'Perdue', so its Sequence row is gone and the demo collection
        ' is current again.
        Assert.Equal(0L, Lire("SELECT COUNT(*) FROM Sequence WHERE COL_TYPE = 'Perdue'"))
        Assert.Equal("Collection Demo", f.NOM_COLLEC_COURANTE)
        Fin()
    End Sub

    ''' <summary>
    ''' A base with a table that cannot be read opens the rescue window at launch, and its reset
    ''' option rebuilds the base.
    ''' </summary>
    <Fact>
    Public Sub Secours_reinitialise_une_base_dont_une_table_est_illisible()
        Demarrer()
        Fermer()
        ' Table Etat is dropped while the form is closed, so the next launch meets a base with a
        ' table that cannot be read.
        Using cnx As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Base)
            cnx.Open()
            Call New Mono.Data.Sqlite.SqliteCommand("DROP TABLE Etat", cnx).ExecuteNonQuery()
        End Using
        ' The 'Réinitialiser la base' button is clicked from the rescue window's own loop, and Oui
        ' confirms the reset.
        Dim f As Accueil = Relancer(Sub(d As Form) Plus_tard(d, Sub() Cliquer(d, "Réinitialiser la base")), "Oui")
        Assert.Contains(Vus, Function(v) v.StartsWith("Base de données illisible"))
        ' Etat exists again and is empty, and the grid shows one record.
        Assert.Equal(0L, Lire("SELECT COUNT(*) FROM Etat"))
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)
        Fin()
    End Sub

End Class
