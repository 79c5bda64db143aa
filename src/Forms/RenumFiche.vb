''' <summary>
''' Donne un autre numéro à la fiche courante de la collection. Un numéro vide, non entier ou déjà pris
''' dans la collection est refusé avec son message.
''' </summary>
Public Class RenumFiche
    Inherits Form

    Private ReadOnly LabelNumero As New Label With {.AutoSize = True, .Location = New Point(12, 15)}
    Private ReadOnly TextBoxNumero As New TextBox With {.Location = New Point(15, 40), .Width = 100}
    Private WithEvents ButtonOK As New Button With {.Text = "OK", .Location = New Point(130, 75)}
    Private ReadOnly ButtonAnnuler As New Button With {.Text = "Annuler", .Location = New Point(210, 75), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Renuméroter la fiche"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 110)
        Controls.AddRange({LabelNumero, TextBoxNumero, ButtonOK, ButtonAnnuler})
        AcceptButton = ButtonOK
        CancelButton = ButtonAnnuler
    End Sub

    Public Shadows Function ShowDialog() As DialogResult
        LabelNumero.Text = "Nouveau numéro de la fiche n° " & Accueil.IDTextBox.Text & " :"
        TextBoxNumero.Text = ""
        Return MyBase.ShowDialog()
    End Function

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim numero As Integer
        If Not Integer.TryParse(Trim(TextBoxNumero.Text), numero) OrElse numero <= 0 Then
            MsgBox("Veuillez saisir un numéro de fiche : un nombre entier supérieur à 0.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        If Accueil.MonnaieTableAdapter.CountSeq(Accueil.NOM_COLLEC_COURANTE, numero) > 0 Then
            MsgBox("Le numéro " & numero & " est déjà utilisé dans la collection " & Accueil.NOM_COLLEC_COURANTE & ".", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        CType(Accueil.MonnaieBindingSource.Current, DataRowView)("Seq") = numero
        Accueil.SaveEnregistrement()
        ' Le champ du numéro relit la fiche courante (la liaison ne le fait pas seule sous Mono).
        Accueil.IDTextBox.DataBindings("Text").ReadValue()
        DialogResult = DialogResult.OK
    End Sub

End Class
