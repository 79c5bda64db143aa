''' <summary>
''' Recherche multicritère : une zone par champ de la liste ; les fiches gardées contiennent chaque valeur saisie.
''' </summary>
Public Class RechercheMulticritere
    Inherits Form

    Private ReadOnly Zones As New List(Of TextBox)

    ''' <summary>
    ''' Une zone par colonne donnée, sous le titre de la colonne.
    ''' </summary>
    Public Sub New(ByVal colonnes As List(Of DataGridViewColumn))
        Text = "Recherche multicritère"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        For i As Integer = 0 To colonnes.Count - 1
            Zones.Add(New TextBox With {.Location = New Point(170, 12 + 26 * i), .Width = 220, .AccessibleName = colonnes(i).HeaderText})
            Controls.Add(Zones(i))
            Controls.Add(New Label With {.Text = colonnes(i).HeaderText & " :", .Location = New Point(10, 15 + 26 * i), .AutoSize = True})
        Next
        Dim bas As Integer = 20 + 26 * colonnes.Count
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(230, bas)}
        Dim annuler As New Button With {.Text = "Annuler", .DialogResult = DialogResult.Cancel, .Location = New Point(315, bas)}
        AcceptButton = ok
        CancelButton = annuler
        Controls.AddRange(New Control() {ok, annuler})
        ClientSize = New Size(400, bas + 35)
    End Sub

    ''' <summary>
    ''' Rend les champs remplis et leurs valeurs ; Faux quand l'utilisateur annule ou ne remplit aucune zone.
    ''' </summary>
    Shared Function Demander(ByVal colonnes As List(Of DataGridViewColumn), ByRef champs() As String, ByRef valeurs() As String) As Boolean
        Using d As New RechercheMulticritere(colonnes)
            If d.ShowDialog() <> DialogResult.OK Then Return False
            Dim remplis As List(Of Integer) = Enumerable.Range(0, colonnes.Count).Where(Function(i) Trim(d.Zones(i).Text) <> "").ToList()
            If remplis.Count = 0 Then Return False
            champs = remplis.Select(Function(i) colonnes(i).DataPropertyName).ToArray()
            valeurs = remplis.Select(Function(i) Trim(d.Zones(i).Text)).ToArray()
            Return True
        End Using
    End Function

End Class
