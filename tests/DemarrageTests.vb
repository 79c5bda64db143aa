Imports Collec

Public Class DemarrageTests

    <Fact>
    Public Sub Le_premier_lancement_ouvre_la_collection_avec_sa_premiere_fiche()
        Dim f As Accueil = Demarrer()
        Assert.Contains("Version d'évaluation", f.Text)
        Assert.Equal("Collection Demo", f.NOM_COLLEC_COURANTE)
        Assert.Equal(1, f.MonnaieDataGridView.RowCount)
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

End Class
