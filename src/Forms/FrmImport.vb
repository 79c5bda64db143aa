Public Class FrmImport
    Inherits Form

    Friend WithEvents PictureBoxAvers As New PictureBox()
    Friend WithEvents PictureBoxRevers As New PictureBox()

End Class
