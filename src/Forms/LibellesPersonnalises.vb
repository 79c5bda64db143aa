''' <summary>
''' Libellés personnalisés : un nom pour chacun des dix champs renommables (réglages LIB1 à LIB10).
''' Une zone laissée vide rend au champ son libellé d'origine.
''' </summary>
Public Class LibellesPersonnalises
    Inherits Form

    ' Libellés d'origine, dans l'ordre des réglages LIB1 … LIB10.
    Private Shared ReadOnly ORIGINES() As String = {"Catégorie", "Epoque", "Date Acquisition", "Particularité", "Condition", "Métal", "Graveur", "Poids", "Personnalisé", "Lieu/Coord.GPS"}
    Private ReadOnly Zones(9) As TextBox

    Public Sub New()
        Text = "Libellés personnalisés"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 370)
        Controls.Add(New Label With {.Text = "Laissez une zone vide pour revenir au libellé d'origine.", .Location = New Point(12, 12), .AutoSize = True})
        For i As Integer = 0 To 9
            Controls.Add(New Label With {.Text = ORIGINES(i), .Location = New Point(12, 45 + 28 * i), .AutoSize = True})
            Zones(i) = New TextBox With {.Location = New Point(150, 42 + 28 * i), .Width = 215}
            Controls.Add(Zones(i))
        Next
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(200, 332)}
        Dim annuler As New Button With {.Text = "Annuler", .DialogResult = DialogResult.Cancel, .Location = New Point(290, 332)}
        Controls.Add(ok)
        Controls.Add(annuler)
        AcceptButton = ok
        CancelButton = annuler
    End Sub

    ''' <summary>
    ''' Les dix libellés, LIB1 … LIB10 aux indices 0 … 9, sans les espaces qui les entourent.
    ''' </summary>
    Public Property Libelles As String()
        Get
            Return Zones.Select(Function(z) Trim(z.Text)).ToArray()
        End Get
        Set(ByVal valeurs As String())
            For i As Integer = 0 To 9
                Zones(i).Text = valeurs(i)
            Next
        End Set
    End Property

End Class
