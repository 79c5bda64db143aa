''' <summary>
''' Avertissement du lancement : la base est volumineuse et n'a pas été réparée depuis longtemps ; le compactage
''' (qui la répare) est proposé tout de suite ou au prochain lancement.
''' </summary>
Public Class Msgbox_Avertissement
    Inherits Form

    Friend WithEvents ButtonCompacter As New Button With {.Text = "Compacter maintenant", .Location = New Point(152, 84), .Width = 150}
    Friend ButtonPlusTard As New Button With {.Text = "Plus tard", .DialogResult = DialogResult.Cancel, .Location = New Point(310, 84), .Width = 110}

    Public Sub New()
        Text = "Réparation de la base de données"
        ClientSize = New Size(432, 118)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        AcceptButton = ButtonCompacter
        CancelButton = ButtonPlusTard
        Controls.AddRange({ButtonCompacter, ButtonPlusTard,
                           New Label With {.Text = "Votre base de données est volumineuse et n'a pas été réparée depuis longtemps." & vbCrLf &
                                                   "Il est conseillé de la compacter maintenant : elle sera réparée et allégée (une copie de la base actuelle sera gardée dans les sauvegardes).",
                                           .Location = New Point(12, 9), .Size = New Size(408, 66)}})
    End Sub

    Private Sub ButtonCompacter_Click(sender As Object, e As EventArgs) Handles ButtonCompacter.Click
        DialogResult = DialogResult.OK
        Accueil.Compacter_la_Base(True, True)
    End Sub

End Class
