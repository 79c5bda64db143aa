Imports Collec

''' <summary>
''' Tests for searching, filtering and sorting the list of Accueil. Preparer seeds a known
''' collection, and each test then drives menus, buttons and protected event handlers. Any dialog's
''' answers are given to Repondre before the click that opens it, and Vus is then checked for the
''' messages shown. Designations reads back the visible rows in order, and each test ends with
''' Fermer.
''' </summary>
Public Class RechercheTests

    ' La collection courante : la fiche vide du premier lancement et trois pièces ; une quatrième dans une autre collection.
    Private Function Preparer() As Accueil
        ' Demarrer starts on an empty database holding only the blank record of a first launch.
        Dim f As Accueil = Demarrer()
        ' Each array fills the six placeholders in order: Seq, COL_TYPE, Pays, Val faciale, Année,
        ' Perso. Qtite and Possession are fixed at 1 in the SQL itself.
        For Each p As Object() In {New Object() {2, "Collection Demo", "France", "10 Francs", "1950", "3"},
                                   New Object() {3, "Collection Demo", "France", "1 Franc", "1960", "2"},
                                   New Object() {4, "Collection Demo", "Italie", "100 Lire", "1950", "5"},
                                   New Object() {1, "Autre", "France", "5 Francs", "1950", "1"}}
            f.ExecuterSQL("INSERT INTO Monnaie (Seq, COL_TYPE, Pays, [Val faciale], [Année], Perso, Qtite, Possession) VALUES (?, ?, ?, ?, ?, ?, 1, 1)", p)
        Next
        f.AfficherTout(True)
        ' Four rows are the blank record plus the three "Collection Demo" coins. The "Autre" coin
        ' is left out.
        Assert.Equal(4, f.MonnaieDataGridView.RowCount)
        Return f
    End Function

    Private Sub Declencher(ByVal cible As Object, ByVal methode As String, ByVal e As EventArgs)
        ' Looks up a non-public instance method by name on the control's runtime type and calls it
        ' with e, so events can be raised without a real click or keystroke.
        cible.GetType().GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cible, {e})
    End Sub

    Private Function Designations(ByVal f As Accueil) As String
        ' The blank record gives an empty designation. That is why some expected strings start or
        ' end with ";".
        Return String.Join(";", f.MonnaieDataGridView.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("DataGridViewTextBoxColumn1").Value))
    End Function

    <Fact>
    Public Sub La_recherche_simple_filtre_la_liste_et_Afficher_tout_la_rend_entiere()
        Dim f As Accueil = Preparer()
        Repondre(Sub(d As Form)
                     Controles(d).OfType(Of ComboBox)().First().SelectedItem = "Pays"
                     Controles(d).OfType(Of TextBox)().First().Text = "france"
                     Cliquer(d, "OK")
                 End Sub)
        f.RechercheSimpleToolStripMenuItem.PerformClick()
        ' The lowercase "france" still matches both French coins of the current collection. The
        ' "Autre" coin's 5 Francs is not listed.
        Assert.Equal("10 Francs;1 Franc", Designations(f))
        Assert.Equal("2", f.ToolStripNbTotal.Text)
        Assert.StartsWith("5", f.ToolStripTbTotalCollection.Text)
        Assert.True(f.LabelAfficherTout.Visible)

        f.AfficherToutToolStripMenuItem.PerformClick()
        Assert.Equal(4, f.MonnaieDataGridView.RowCount)
        Assert.False(f.LabelAfficherTout.Visible)
        ' Showing everything resets the stored filter name, while the last search stays available
        ' to reapply.
        Assert.Equal("Afficher tout", f.CHAMPS_FILTRE)

        ' La dernière recherche revient, puis le lien "Afficher tout" rend toute la collection.
        f.RéappliquerDerniereRechercheToolStripMenuItem.PerformClick()
        Assert.Equal("10 Francs;1 Franc", Designations(f))
        Declencher(f.LabelAfficherTout, "OnClick", EventArgs.Empty)
        Assert.Equal(4, f.MonnaieDataGridView.RowCount)
        Fermer()
    End Sub

    <Fact>
    Public Sub Le_bouton_Recherche_cherche_la_designation_et_dit_quand_rien_ne_correspond()
        Dim f As Accueil = Preparer()
        ' The answer to the input prompt is passed as typed. Only "100 Lire" matches it.
        Repondre("=lire")
        f.ToolStripButton3.PerformButtonClick()
        Assert.Equal("100 Lire", Designations(f))

        ' Rien ne correspond : le message le dit et la liste reste celle de la recherche précédente.
        Repondre("=Florin", "OK")
        f.ToolStripButton3.PerformButtonClick()
        ' The title and the text of the message arrive together, joined by " | ".
        Assert.Contains("Recherche | Aucune fiche ne correspond à la recherche.", Vus)
        ' A search with no match leaves the previous filter in place.
        Assert.Equal("100 Lire", Designations(f))

        ' Annuler ne change rien.
        Repondre("Annuler")
        f.RechercheSimpleToolStripMenuItem.PerformClick()
        Assert.Equal("100 Lire", Designations(f))
        Fermer()
    End Sub

    <Fact>
    Public Sub La_recherche_multicritere_garde_les_fiches_qui_remplissent_tous_les_criteres()
        Dim f As Accueil = Preparer()
        ' The epoch label must be changed before the dialog opens, since the dialog's "Règne :"
        ' label is checked.
        f.LIBELLE_EPOQUE = "Règne"
        f.LibellePersonnalise()
        ' Both criteria must hold: "1 Franc" fails on 1960 and "100 Lire" fails on Italie, which
        ' leaves "10 Francs".
        Repondre(Sub(d As Form)
                     Assert.Contains(Controles(d).OfType(Of Label)(), Function(l) l.Text = "Règne :")
                     Controles(d).OfType(Of TextBox)().First(Function(z) z.AccessibleName = "Pays").Text = "France"
                     Controles(d).OfType(Of TextBox)().First(Function(z) z.AccessibleName = "Année").Text = "1950"
                     Cliquer(d, "OK")
                 End Sub)
        f.RechercheMulticritèreToolStripMenuItem.PerformClick()
        Assert.Equal("10 Francs", Designations(f))
        Assert.True(f.LabelAfficherTout.Visible)
        Fermer()
    End Sub

    <Fact>
    Public Sub La_recherche_rapide_cherche_la_designation_dans_la_collection_courante()
        Dim f As Accueil = Preparer()
        Assert.True(f.PictureBoxSearch.Visible)
        Declencher(f.PictureBoxSearch, "OnClick", EventArgs.Empty)
        Assert.True(f.TextBoxSearch.Visible)
        f.TextBoxSearch.Text = "franc"
        ' Enter runs the quick search. "franc" matches the two French coins in the current
        ' collection only.
        Declencher(f.TextBoxSearch, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("10 Francs;1 Franc", Designations(f))

        ' Un clic dans la zone sélectionne la désignation cherchée ; la loupe cherche la nouvelle.
        Declencher(f.TextBoxSearch, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Equal("franc", f.TextBoxSearch.SelectedText)
        f.TextBoxSearch.Text = "10 F"
        Declencher(f.PictureBoxSearch, "OnClick", EventArgs.Empty)
        ' The magnifier searches the new text, and "10 F" matches "10 Francs" alone.
        Assert.Equal("10 Francs", Designations(f))

        f.AfficherToutToolStripMenuItem.PerformClick()
        Assert.False(f.TextBoxSearch.Visible)
        Assert.Equal(4, f.MonnaieDataGridView.RowCount)
        Fermer()
    End Sub

    <Fact>
    Public Sub Le_tri_multicolonne_est_garde_et_reapplique_au_lancement_suivant()
        Dim f As Accueil = Preparer()
        Repondre("OK")
        f.RéappliquerDerniertriMulticolonneToolStripMenuItem.PerformClick()
        ' No sort has been saved yet, so reapplying only shows a message.
        Assert.Contains(Vus, Function(v) v.StartsWith("Tri | Aucun tri"))

        ' Un clic sur Désignation puis deux sur Année : Année décroissante, puis Désignation.
        For Each nom As String In {"DataGridViewTextBoxColumn1", "NameAnnee", "NameAnnee"}
            Dim i As Integer = f.MonnaieDataGridView.Columns(nom).Index
            Declencher(f.MonnaieDataGridView, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(i, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
        Next
        Assert.Equal("[Année] DESC, [Val faciale] ASC", GetSetting("DataHh", "ListItem", "SORT", ""))
        Assert.Equal("1 Franc;10 Francs;100 Lire;", Designations(f))

        f = Demarrer(neuf:=False)
        ' After a restart the list is unsorted again, with the blank record first, until the saved
        ' sort is reapplied.
        Assert.StartsWith(";", Designations(f))
        f.RéappliquerDerniertriMulticolonneToolStripMenuItem.PerformClick()
        Assert.Equal("1 Franc;10 Francs;100 Lire;", Designations(f))
        Fermer()
    End Sub

End Class
