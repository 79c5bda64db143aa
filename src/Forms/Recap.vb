Imports System.IO

''' <summary>
''' Images par lignes : les fiches de la liste de la fenêtre principale, une par ligne, avec leurs images avers et revers.
''' </summary>
Public Class Recap
    Inherits Form

    Private ReadOnly Grille As New DataGridView()

    Public Sub New()
        Text = "Images par lignes"
        Size = New Size(900, 600)
        StartPosition = FormStartPosition.CenterParent
        Grille.Dock = DockStyle.Fill
        Grille.ReadOnly = True
        Grille.AllowUserToAddRows = False
        Grille.AllowUserToDeleteRows = False
        Grille.RowHeadersVisible = False
        Grille.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Grille.RowTemplate.Height = 110
        For Each titre As String In {"N°", "Pays", "Valeur faciale", "Devise", "Année"}
            Grille.Columns.Add(titre, titre)
        Next
        For Each titre As String In {"Avers", "Revers"}
            ' A FillWeight of 200 against the default 100 makes each image column twice as wide as
            ' a text column.
            Dim colonne As New DataGridViewImageColumn With {.Name = titre, .HeaderText = titre, .ImageLayout = DataGridViewImageCellLayout.Zoom, .FillWeight = 200}
            ' A missing image shows an empty cell instead of the grid's default placeholder image.
            colonne.DefaultCellStyle.NullValue = Nothing
            Grille.Columns.Add(colonne)
        Next
        Controls.Add(Grille)
    End Sub

    ''' <summary>
    ''' Each time the form is shown, the grid is rebuilt from MonnaieBindingSource.List, so it
    ''' follows the main list's current filter and order.
    ''' </summary>
    Private Sub Recap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Grille.Rows.Clear()
        For Each ligne As DataRowView In Accueil.MonnaieBindingSource.List
            ' Values go in column order, and Seq fills the N° column.
            Grille.Rows.Add(ligne("Seq"), ligne("Pays"), ligne("Val faciale"), ligne("Devises"), ligne("Année"), VersImage(ligne("Avers")), VersImage(ligne("Revers")))
        Next
    End Sub

    ''' <summary>
    ''' DBNull gives Nothing. Bytes that do not decode as an image are caught and also give Nothing,
    ''' so one bad image leaves an empty cell without stopping the fill.
    ''' </summary>
    Private Function VersImage(ByVal octets As Object) As Image
        If IsDBNull(octets) Then Return Nothing
        Try
            Return Image.FromStream(New MemoryStream(CType(octets, Byte())))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
