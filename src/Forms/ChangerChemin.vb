''' <summary>
''' Choix du dossier de la base de données : un dossier existant devient le réglage CHB et Accueil.CHEMIN_BASE.
''' </summary>
Public Class ChangerChemin
    Inherits Form

    Friend TextBoxChemin As New TextBox With {.Location = New Point(12, 44), .Width = 330}
    Friend WithEvents ButtonParcourir As New Button With {.Text = "Parcourir…", .Location = New Point(350, 42), .Width = 90}
    ''' <summary>
    ''' Unlike ButtonAnnuler, ButtonOK has no DialogResult, so the dialog closes only when
    ''' ButtonOK_Click accepts the folder.
    ''' </summary>
    Friend WithEvents ButtonOK As New Button With {.Text = "OK", .Location = New Point(284, 82)}
    Friend ButtonAnnuler As New Button With {.Text = "Annuler", .DialogResult = DialogResult.Cancel, .Location = New Point(365, 82)}

    Public Sub New()
        Text = "Dossier de la base de données"
        ClientSize = New Size(452, 116)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        AcceptButton = ButtonOK
        CancelButton = ButtonAnnuler
        Controls.AddRange({TextBoxChemin, ButtonParcourir, ButtonOK, ButtonAnnuler,
                           New Label With {.Text = "Dossier de la base de données DataPiecesNV.mdb (elle y est créée si elle n'y est pas) :", .Location = New Point(12, 12), .Size = New Size(428, 28)}})
    End Sub

    ''' <summary>
    ''' Runs each time the dialog is shown, so a reused dialog shows the current folder rather than
    ''' text left over from a cancelled edit.
    ''' </summary>
    Private Sub ChangerChemin_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then TextBoxChemin.Text = Accueil.CHEMIN_BASE
    End Sub

    Private Sub ButtonParcourir_Click(sender As Object, e As EventArgs) Handles ButtonParcourir.Click
        ' The browser opens on the folder that was typed; cancelling it leaves the text unchanged.
        Using dossier As New FolderBrowserDialog With {.Description = "Dossier de la base de données", .SelectedPath = TextBoxChemin.Text}
            If dossier.ShowDialog() = DialogResult.OK Then TextBoxChemin.Text = dossier.SelectedPath
        End Using
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim chemin As String = Trim(TextBoxChemin.Text)
        ' OrElse means DirectoryExists is never called with an empty path, and on refusal the
        ' dialog stays open so the user can correct the folder.
        If chemin = "" OrElse Not My.Computer.FileSystem.DirectoryExists(chemin) Then
            MsgBox("Le dossier " & chemin & " n'existe pas." & vbCrLf & "Veuillez choisir un dossier existant.", MsgBoxStyle.Exclamation, "Dossier de la base de données")
            Exit Sub
        End If
        ' The setting is saved before the shared value is changed, and setting DialogResult then
        ' closes the modal dialog with OK.
        SaveSetting("DataHh", "ListItem", "CHB", chemin)
        Accueil.CHEMIN_BASE = chemin
        DialogResult = DialogResult.OK
    End Sub

End Class
