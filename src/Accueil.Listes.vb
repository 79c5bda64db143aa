' Reloads the form's lookup lists from the database. Each refresh routine clears its matching
' reload flag, fills one MonnaieDBDataSet table through its table adapter, and then disposes that
' adapter. A menu click hands spreadsheet import to ImporterListeDepuisOffice.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports Renci.SshNet

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True marks the category list as needing a reload, and RafraichirListeCategorie resets it to
    ''' False.
    ''' </summary>
    Public RECHARGER_CATEGORIE As Boolean
    Public RECHARGER_ETAT As Boolean
    ''' <summary>
    ''' RafraichirListeEpoque clears this flag and refills the Couleur table.
    ''' </summary>
    Public RECHARGER_COULEUR As Boolean

    Friend WithEvents CategorieTableAdapter As Collec.MonnaieDBDataSetTableAdapters.CategorieTableAdapter
    Friend WithEvents EtatTableAdapter As Collec.MonnaieDBDataSetTableAdapters.EtatTableAdapter

    Sub RafraichirListePays()
        ' The flag is cleared before the fill, so if Fill throws, the flag still stays False.
        RECHARGER_PAYS = False
        Me.PaysTableAdapter.Fill(Me.MonnaieDBDataSet.Pays)
        Me.PaysTableAdapter.Dispose()
    End Sub

    Sub RafraichirListeDevises()
        RECHARGER_DEVISE = False
        Me.DevisesTableAdapter.Fill(Me.MonnaieDBDataSet.Devises)
        Me.DevisesTableAdapter.Dispose()
    End Sub

    Sub RafraichirListeCategorie()
        RECHARGER_CATEGORIE = False
        Me.CategorieTableAdapter.Fill(Me.MonnaieDBDataSet.Categorie)
        Me.CategorieTableAdapter.Dispose()
    End Sub

    Sub RafraichirListeEpoque()
        RECHARGER_COULEUR = False
        Me.CouleurTableAdapter.Fill(Me.MonnaieDBDataSet.Couleur)
        Me.CouleurTableAdapter.Dispose()
    End Sub

    Sub RafraichirListeMatiere()
        RECHARGER_MATIERE = False
        Me.MatièreTableAdapter.Fill(Me.MonnaieDBDataSet.Matière)
        Me.MatièreTableAdapter.Dispose()
    End Sub

    Sub RafraichirListeCondition()
        RECHARGER_ETAT = False
        Me.EtatTableAdapter.Fill(Me.MonnaieDBDataSet.Etat)
        Me.EtatTableAdapter.Dispose()

    End Sub


    Private Sub ImporterDepuisOpenOfficeCalcToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImporterDepuisOpenOfficeCalcToolStripMenuItem.Click
        ImporterListeDepuisOffice()
    End Sub

End Class
