Imports Collec

''' <summary>
''' These launch tests cover a new install and a second launch on the same base.
''' </summary>
Public Class DemarrageTests

    <Fact>
    Public Sub Le_premier_lancement_ouvre_la_collection_avec_sa_premiere_fiche()
        Dim f As Accueil = Demarrer()
        Assert.Contains("Version d'évaluation", f.Text)
        Assert.Equal("Collection Demo", f.NOM_COLLEC_COURANTE)
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)
        ' The first record gets Seq 1, and the collection's Sequence row holds 1, the last number
        ' given out.
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie WHERE Seq = 1 AND COL_TYPE = 'Collection Demo'"))
        Assert.Equal(1L, Lire("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'"))

        ' Le second lancement rouvre la même base, avec la même fiche.
        f = Demarrer(neuf:=False)
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)
        Assert.Equal("1", f.IDTextBox.Text)
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie"))
        Assert.Equal("1", f.ToolStripNbTotal.Text)
        Fermer()
    End Sub

    <Fact>
    Public Sub Une_fiche_sans_valeurs_s_affiche_sans_erreur_et_la_saisie_s_enregistre()
        Dim f As Accueil = Demarrer()
        ' The record has only Seq and the collection set, and the added country is used by no
        ' record, so loading has to cope with empty values.
        f.ExecuterSQL("INSERT INTO Monnaie (Seq, COL_TYPE) VALUES (?, ?)", 2, "Collection Demo")
        f.ExecuterSQL("INSERT INTO Pays (Pays) VALUES (?)", "Zanzibar")
        f = Demarrer(neuf:=False)
        Assert.Equal("", f.PaysComboBox.Text)
        f.MonnaieBindingSource.Position = 1
        Assert.Equal("2", f.IDTextBox.Text)
        Assert.False(f.CheckBoxPossession.Checked)
        ' No country is selected (index -1), and saving afterwards leaves Pays NULL in the base
        ' rather than an empty string.
        Assert.Equal(-1, f.PaysComboBox.SelectedIndex)
        ' The field takes focus before its text changes, as it would when typed.
        f.Valeur_facialeTextBox.Select()
        f.Valeur_facialeTextBox.Text = "10 francs"
        f.EnregistrerToolStripMenuItem.PerformClick()
        Assert.Equal("10 francs", Lire("SELECT [Val faciale] FROM Monnaie WHERE Seq = 2"))
        Assert.True(IsDBNull(Lire("SELECT Pays FROM Monnaie WHERE Seq = 2")))
        Fermer()
    End Sub

End Class
