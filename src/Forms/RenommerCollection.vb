''' <summary>
''' Renomme une collection (la collection courante par défaut) ; un nom vide ou déjà pris est refusé.
''' </summary>
Public Class RenommerCollection
    Inherits Form

    Friend TextBoxNom As New TextBox With {.Location = New Point(150, 44), .Width = 190}
    Friend ComboBoxCollection As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(150, 12), .Width = 190}
    Friend WithEvents ButtonOK As New Button With {.Text = "OK", .Location = New Point(184, 82)}
    ''' <summary>
    ''' Annuler closes the dialog with Cancel through its DialogResult, without needing a handler.
    ''' </summary>
    Friend ButtonAnnuler As New Button With {.Text = "Annuler", .DialogResult = DialogResult.Cancel, .Location = New Point(265, 82)}

    Public Sub New()
        Text = "Renommer une collection"
        ClientSize = New Size(352, 116)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = ButtonOK
        CancelButton = ButtonAnnuler
        ' La zone du nouveau nom vient en premier : c'est elle qui reçoit la saisie.
        Controls.AddRange({TextBoxNom, ComboBoxCollection, ButtonOK, ButtonAnnuler,
                           New Label With {.Text = "Collection :", .Location = New Point(12, 15), .AutoSize = True},
                           New Label With {.Text = "Nouveau nom :", .Location = New Point(12, 47), .AutoSize = True}})
    End Sub

    ''' <summary>
    ''' Each showing reloads the collection names, preselects the current collection and empties the
    ''' new name, so nothing remains from the last use.
    ''' </summary>
    Private Sub RenommerCollection_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ComboBoxCollection.Items.Clear()
        ComboBoxCollection.Items.AddRange(Accueil.ListeDesCollections().ToArray())
        ' If the current collection is not among the listed names, nothing is selected after the
        ' Clear and the combo box Text stays empty.
        ComboBoxCollection.SelectedItem = Accueil.NOM_COLLEC_COURANTE
        TextBoxNom.Text = ""
    End Sub

    ''' <summary>
    ''' When the name is refused, no DialogResult is set, so the dialog stays open for another try.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim nouveau As String = Trim(TextBoxNom.Text)
        If Not Accueil.NomDeCollectionValide(nouveau) Then Exit Sub
        ' The old name is the one shown in the combo box, and setting OK afterwards closes the
        ' dialog.
        Accueil.RenommerLaCollection(ComboBoxCollection.Text, nouveau)
        DialogResult = DialogResult.OK
    End Sub

End Class
