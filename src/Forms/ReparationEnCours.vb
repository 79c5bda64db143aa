''' <summary>
''' Petite fenêtre affichée pendant la réparation de la base : Accueil.LAB1 en titre, Accueil.LAB2 en message.
''' </summary>
Public Class ReparationEnCours
    Inherits Form

    Private ReadOnly LabelMessage As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ControlBox = False
        ShowInTaskbar = False
        TopMost = True
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(380, 90)
        Controls.Add(LabelMessage)
    End Sub

    Private Sub ReparationEnCours_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Text = Accueil.LAB1
        LabelMessage.Text = Accueil.LAB2
        Refresh()
    End Sub

End Class
