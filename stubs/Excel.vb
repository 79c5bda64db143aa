' Excel.vb : stand-in de Microsoft Excel par COM (ProgId Excel.Application). Seuls les membres appelés par le
' programme : Workbooks.Open ouvre la première feuille d'un fichier .xlsx, .xls ou .ods, Workbooks.Add un classeur
' vide ; Cells(ligne, colonne) se lit (Text, Value) et s'écrit (Value) ; SaveAs enregistre au format .xlsx.
Imports System.Runtime.InteropServices

Namespace Remplacants

    <ProgId("Excel.Application")>
    Public Class ApplicationExcel
        Public ReadOnly Property Workbooks As New ClasseursExcel()
        Public Sub Quit()
        End Sub
    End Class

    Public Class ClasseursExcel
        Public Function Open(ByVal chemin As String) As ClasseurExcel
            Return New ClasseurExcel(FeuilleTableur.Lire(chemin))
        End Function
        Public Function Add() As ClasseurExcel
            Return New ClasseurExcel(New FeuilleTableur())
        End Function
    End Class

    Public Class ClasseurExcel
        Private ReadOnly Feuille As FeuilleTableur
        Public Sub New(ByVal f As FeuilleTableur)
            Feuille = f
        End Sub
        ' Le classeur n'a qu'une feuille, la première (index 1).
        Public ReadOnly Property Worksheets(ByVal index As Object) As FeuilleExcel
            Get
                If index <> 1 Then Throw New COMException("Index hors limites.")
                Return New FeuilleExcel(Feuille)
            End Get
        End Property
        Public Sub SaveAs(ByVal chemin As String)
            Feuille.Ecrire(chemin, False)
        End Sub
        Public Sub Close(Optional ByVal enregistrer As Object = Nothing)
        End Sub
    End Class

    Public Class FeuilleExcel
        Private ReadOnly Feuille As FeuilleTableur
        Public Sub New(ByVal f As FeuilleTableur)
            Feuille = f
        End Sub
        ' Lignes et colonnes comptées à partir de 1.
        Public ReadOnly Property Cells(ByVal ligne As Integer, ByVal colonne As Integer) As CelluleExcel
            Get
                Return New CelluleExcel(Feuille, ligne - 1, colonne - 1)
            End Get
        End Property
    End Class

    Public Class CelluleExcel
        Private ReadOnly Feuille As FeuilleTableur
        Private ReadOnly Ligne, Colonne As Integer
        Public Sub New(ByVal f As FeuilleTableur, ByVal l As Integer, ByVal c As Integer)
            Feuille = f : Ligne = l : Colonne = c
        End Sub
        Public Property Value As Object
            Get
                Return Feuille(Ligne, Colonne)
            End Get
            Set(ByVal v As Object)
                Feuille(Ligne, Colonne) = v
            End Set
        End Property
        Public ReadOnly Property Text As String
            Get
                Return Feuille.Texte(Ligne, Colonne)
            End Get
        End Property
    End Class

End Namespace
