''' <summary>
''' Les deux faces de la pièce courante, à côté du navigateur (FrmNAV) ; un clic sur une face qui a une image
''' l'ouvre en grand (ImagePieceImport, qui passe ensuite d'une face à l'autre).
''' </summary>
Public Class FrmImport
    Inherits Form

    Friend WithEvents PictureBoxAvers As New PictureBox()
    Friend WithEvents PictureBoxRevers As New PictureBox()

    Public Sub New()
        Text = "Images de la pièce"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ClientSize = New Size(290, 165)
        For Each boite As PictureBox In {PictureBoxAvers, PictureBoxRevers}
            boite.Size = New Size(130, 130)
            boite.SizeMode = PictureBoxSizeMode.Zoom
            boite.BorderStyle = BorderStyle.FixedSingle
            boite.Cursor = Cursors.Hand
        Next
        PictureBoxAvers.Location = New Point(10, 28)
        PictureBoxRevers.Location = New Point(150, 28)
        Controls.AddRange(New Control() {New Label With {.Text = "Avers", .Location = New Point(10, 8)}, New Label With {.Text = "Revers", .Location = New Point(150, 8)}, PictureBoxAvers, PictureBoxRevers})
    End Sub

    ' À l'ouverture, les images de la fiche courante.
    Private Sub FrmImport_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        PictureBoxAvers.Image = Accueil.AversPictureBox.Image
        PictureBoxRevers.Image = Accueil.ReversPictureBox.Image
    End Sub

    Private Sub PictureBox_Click(sender As Object, e As EventArgs) Handles PictureBoxAvers.Click, PictureBoxRevers.Click
        If CType(sender, PictureBox).Image Is Nothing Then Exit Sub
        Accueil.AFFICHE_AVERS_REVERS = If(sender Is PictureBoxAvers, "avers", "revers")
        ImagePieceImport.ShowDialog()
    End Sub

End Class
