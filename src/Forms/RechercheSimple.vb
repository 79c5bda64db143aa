''' <summary>
''' Recherche simple : un champ de la liste et la valeur qu'il doit contenir.
''' </summary>
Public Class RechercheSimple
    Inherits Form

    Private ReadOnly TextBoxValeur As New TextBox With {.Location = New Point(130, 42), .Width = 220}
    Private ReadOnly ComboBoxChamp As New ComboBox With {.Location = New Point(130, 12), .Width = 220, .DropDownStyle = ComboBoxStyle.DropDownList}

    Public Sub New()
        Text = "Recherche simple"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(365, 110)
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(190, 75)}
        Dim annuler As New Button With {.Text = "Annuler", .DialogResult = DialogResult.Cancel, .Location = New Point(275, 75)}
        AcceptButton = ok
        CancelButton = annuler
        Controls.AddRange(New Control() {TextBoxValeur, ComboBoxChamp, ok, annuler,
            New Label With {.Text = "Rechercher dans :", .Location = New Point(10, 15), .AutoSize = True},
            New Label With {.Text = "Valeur contenue :", .Location = New Point(10, 45), .AutoSize = True}})
        ActiveControl = TextBoxValeur
    End Sub

    ''' <summary>
    ''' Demande le champ (parmi les colonnes données, sous leur titre) et la valeur ; Faux quand l'utilisateur
    ''' annule ou ne saisit aucune valeur.
    ''' </summary>
    Shared Function Demander(ByVal colonnes As List(Of DataGridViewColumn), ByRef champ As String, ByRef valeur As String) As Boolean
        Using d As New RechercheSimple
            d.ComboBoxChamp.Items.AddRange(colonnes.Select(Function(c) c.HeaderText).ToArray())
            d.ComboBoxChamp.SelectedIndex = 0
            If d.ShowDialog() <> DialogResult.OK OrElse Trim(d.TextBoxValeur.Text) = "" Then Return False
            champ = colonnes(d.ComboBoxChamp.SelectedIndex).DataPropertyName
            valeur = Trim(d.TextBoxValeur.Text)
            Return True
        End Using
    End Function

End Class
