''' <summary>
''' Commande de la version complète : rappelle la limite de la version d'évaluation et ouvre la page de commande
''' du site de l'éditeur. Le code d'activation reçu après le paiement se saisit dans Commander > Déverrouillage.
''' </summary>
Public Class Commander
    Inherits Form

    Private WithEvents BoutonCommander As New Button With {.Text = "Commander en ligne", .Location = New Point(12, 100), .Size = New Size(160, 28)}
    Private ReadOnly BoutonFermer As New Button With {.Text = "Fermer", .Location = New Point(338, 100), .Size = New Size(90, 28), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Version complète"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(440, 140)
        Controls.Add(New Label With {.Location = New Point(12, 12), .Size = New Size(416, 80),
            .Text = "La version d'évaluation est limitée à 35 fiches, toutes collections confondues." & vbCrLf &
                    "La version complète n'a pas de limite. Après le paiement, vous recevrez un code d'activation " &
                    "à saisir dans le menu Commander > Déverrouillage."})
        Controls.Add(BoutonCommander)
        Controls.Add(BoutonFermer)
        CancelButton = BoutonFermer
    End Sub

    Private Sub BoutonCommander_Click(sender As Object, e As EventArgs) Handles BoutonCommander.Click
        Accueil.LancerPageWeb3(Accueil.ADRESSE_SITE & "commande.php")
        Close()
    End Sub

End Class
