''' <summary>
''' Proposée quand une table de la base n'a pas pu être chargée : restaurer une sauvegarde, choisir un autre
''' dossier ou réinitialiser la base.
''' </summary>
Public Class Secours
    Inherits Form

    ''' <summary>
    ''' Each of the three action buttons closes the dialog with OK only when its Accueil method
    ''' returns True. On False the dialog stays open for another choice.
    ''' </summary>
    Friend WithEvents ButtonRestaurer As New Button With {.Text = "Restaurer une sauvegarde", .Location = New Point(12, 76), .Width = 200}
    Friend WithEvents ButtonDossier As New Button With {.Text = "Changer de dossier", .Location = New Point(220, 76), .Width = 200}
    Friend WithEvents ButtonReinitialiser As New Button With {.Text = "Réinitialiser la base", .Location = New Point(12, 108), .Width = 200}
    ''' <summary>
    ''' Fermer closes with Cancel through its DialogResult, and CancelButton also maps Escape to it.
    ''' </summary>
    Friend ButtonFermer As New Button With {.Text = "Fermer", .DialogResult = DialogResult.Cancel, .Location = New Point(220, 108), .Width = 200}

    Public Sub New()
        Text = "Base de données illisible"
        ClientSize = New Size(432, 144)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ' ShowInTaskbar keeps its default, so this dialog appears in the taskbar.
        StartPosition = FormStartPosition.CenterScreen
        ' No AcceptButton is set, so Enter only activates the button that has focus.
        CancelButton = ButtonFermer
        Controls.AddRange({ButtonRestaurer, ButtonDossier, ButtonReinitialiser, ButtonFermer,
                           New Label With {.Text = "Une partie de la base de données n'a pas pu être lue : le fichier est peut-être endommagé ou inaccessible." & vbCrLf &
                                                   "Vous pouvez restaurer une sauvegarde, choisir un autre dossier de base de données, ou réinitialiser la base (toutes les fiches seront effacées).",
                                           .Location = New Point(12, 9), .Size = New Size(408, 62)}})
    End Sub

    Private Sub ButtonRestaurer_Click(sender As Object, e As EventArgs) Handles ButtonRestaurer.Click
        If Accueil.RestaurerUneSauvegarde() Then DialogResult = DialogResult.OK
    End Sub

    Private Sub ButtonDossier_Click(sender As Object, e As EventArgs) Handles ButtonDossier.Click
        If Accueil.ChangerDeDossier() Then DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The label warns that this choice erases all records. The dialog closes only if
    ''' ReinitialiserLaBase returns True.
    ''' </summary>
    Private Sub ButtonReinitialiser_Click(sender As Object, e As EventArgs) Handles ButtonReinitialiser.Click
        If Accueil.ReinitialiserLaBase() Then DialogResult = DialogResult.OK
    End Sub

End Class
