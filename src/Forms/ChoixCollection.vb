''' <summary>
''' Choix d'une collection parmi celles de la base (ouvrir, supprimer).
''' </summary>
Public Class ChoixCollection
    Inherits Form

    Friend ComboBoxCollection As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(12, 48), .Width = 316}
    Friend LabelTexte As New Label With {.Location = New Point(12, 9), .Size = New Size(316, 34)}
    Friend ButtonOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(172, 84)}
    Friend ButtonAnnuler As New Button With {.Text = "Annuler", .DialogResult = DialogResult.Cancel, .Location = New Point(253, 84)}

    Public Sub New(ByVal titre As String, ByVal texte As String)
        Text = titre
        LabelTexte.Text = texte
        ClientSize = New Size(340, 118)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = ButtonOK
        CancelButton = ButtonAnnuler
        Controls.AddRange({ComboBoxCollection, LabelTexte, ButtonOK, ButtonAnnuler})
        ' The list is filled only once, when the dialog is built.
        ComboBoxCollection.Items.AddRange(Accueil.ListeDesCollections().ToArray())
        ' If the current collection is not among the items, no item is selected.
        ComboBoxCollection.SelectedItem = Accueil.NOM_COLLEC_COURANTE
    End Sub

    ''' <summary>
    ''' La collection choisie, ou "" quand l'utilisateur annule.
    ''' </summary>
    Public Shared Function Choisir(ByVal titre As String, ByVal texte As String) As String
        Using choix As New ChoixCollection(titre, texte)
            ' Annuler or closing the window returns "". With OK but no selection, the
            ' DropDownList's Text is also "", so both cases reach the caller the same way.
            If choix.ShowDialog() <> DialogResult.OK Then Return ""
            Return choix.ComboBoxCollection.Text
        End Using
    End Function

End Class
