''' <summary>
''' Renumérote de 1 à N toutes les fiches de la collection courante, dans l'ordre de la liste, après confirmation.
''' </summary>
Public Class Renumerotation
    Inherits Form

    Private ReadOnly LabelMessage As New Label With {.Location = New Point(12, 12), .Size = New Size(346, 60)}
    Private WithEvents ButtonOK As New Button With {.Text = "OK", .Location = New Point(196, 80)}
    Private ReadOnly ButtonAnnuler As New Button With {.Text = "Annuler", .Location = New Point(280, 80), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Tout renuméroter"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(370, 115)
        Controls.AddRange({LabelMessage, ButtonOK, ButtonAnnuler})
        AcceptButton = ButtonOK
        CancelButton = ButtonAnnuler
    End Sub

    Public Shadows Function ShowDialog() As DialogResult
        LabelMessage.Text = "Les fiches de la collection " & Accueil.NOM_COLLEC_COURANTE & " vont être renumérotées de 1 à " & Accueil.MonnaieBindingSource.Count & ", dans l'ordre de la liste." & vbCrLf & "Voulez-vous continuer ?"
        Return MyBase.ShowDialog()
    End Function

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' Une liste filtrée (recherche) laisserait des fiches hors de la numérotation, avec des numéros en double.
        If Accueil.MonnaieBindingSource.Count < Accueil.MonnaieTableAdapter.CountCollecType(Accueil.NOM_COLLEC_COURANTE) Then
            MsgBox("La liste n'affiche qu'une partie de la collection : affichez toutes les fiches avant de les renuméroter.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        Accueil.MonnaieBindingSource.EndEdit()
        Dim lignes As List(Of DataRow) = (From v As DataRowView In Accueil.MonnaieBindingSource.List Select v.Row).ToList()
        For i As Integer = 0 To lignes.Count - 1
            lignes(i)("Seq") = i + 1
        Next
        Accueil.SaveEnregistrement()
        ' Le champ du numéro relit la fiche courante (la liaison ne le fait pas seule sous Mono).
        Accueil.IDTextBox.DataBindings("Text").ReadValue()
        DialogResult = DialogResult.OK
    End Sub

End Class
