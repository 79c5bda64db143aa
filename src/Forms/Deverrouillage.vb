''' <summary>
''' Déverrouillage de la version complète par le code d'activation reçu après la commande. Aucune clé n'est
''' jamais créée sur cette installation : tout code est refusé et la version d'évaluation reste en vigueur.
''' </summary>
Public Class Deverrouillage
    Inherits Form

    Private ReadOnly TextBoxCode As New TextBox With {.Location = New Point(12, 36), .Size = New Size(336, 22)}
    Private WithEvents BoutonOK As New Button With {.Text = "OK", .Location = New Point(162, 70), .Size = New Size(90, 28)}
    Private ReadOnly BoutonAnnuler As New Button With {.Text = "Annuler", .Location = New Point(258, 70), .Size = New Size(90, 28), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Déverrouillage"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(360, 110)
        Controls.Add(New Label With {.Text = "Code d'activation reçu après votre commande :", .Location = New Point(12, 12), .AutoSize = True})
        Controls.Add(TextBoxCode)
        Controls.Add(BoutonOK)
        Controls.Add(BoutonAnnuler)
        AcceptButton = BoutonOK
        CancelButton = BoutonAnnuler
    End Sub

    Private Sub BoutonOK_Click(sender As Object, e As EventArgs) Handles BoutonOK.Click
        If Trim(TextBoxCode.Text) = "" Then
            MsgBox("Saisissez le code d'activation reçu après votre commande.", MsgBoxStyle.Exclamation, "Déverrouillage")
        Else
            MsgBox("Ce code d'activation n'est pas valide." & vbCrLf & "Le programme reste en version d'évaluation.", MsgBoxStyle.Critical, "Déverrouillage")
        End If
        TextBoxCode.SelectAll()
        TextBoxCode.Focus()
    End Sub

End Class
