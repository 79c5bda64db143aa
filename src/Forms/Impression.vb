''' <summary>
''' Impressions : les champs cochés sont imprimés sur la fiche (réglages "HFR n" lus par pDoc_PrintPage) ;
''' imprime la fiche courante ou les fiches de toute la liste.
''' </summary>
Public Class Impression
    Inherits Form

    ' Numéros des champs dans pDoc_PrintPage, dans l'ordre où la fiche les imprime.
    Private ReadOnly Numeros() As Integer = {2, 13, 4, 14, 9, 15, 17, 16, 10, 11, 1, 8, 28}
    Friend ReadOnly Champs As New CheckedListBox With {.Location = New Point(12, 12), .Size = New Size(220, 240), .CheckOnClick = True}

    Public Sub New()
        Text = "Impressions"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(460, 264)
        Controls.Add(Champs)
        Dim y As Integer = 12
        For Each b As Button In {New Button With {.Text = "Imprimer la fiche courante"}, New Button With {.Text = "Imprimer les fiches de la liste"}, New Button With {.Text = "Fermer", .DialogResult = DialogResult.Cancel}}
            b.SetBounds(245, y, 200, 28)
            Controls.Add(b)
            AddHandler b.Click, AddressOf Bouton_Click
            y += 36
        Next
        CancelButton = Controls(Controls.Count - 1)
    End Sub

    ' À chaque ouverture : libellés personnalisés de la fiche et choix enregistrés (tout coché par défaut).
    Private Sub Impression_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        Dim a As Accueil = Accueil
        Dim libelles() As String = {"Pays", Libelle(a.LIBELLE_EPOQUE, "Epoque"), "Devise", Libelle(a.LIBELLE_GRAVEUR, "Graveur"),
            Libelle(a.LIBELLE_CONDITION, "Condition"), Libelle(a.LIBELLE_METAL, "Métal"), Libelle(a.LIBELLE_POID, "Poids"), "Diamètre",
            "Valeur estimée", "Prix d'achat", "Possession", Libelle(a.LIBELLE_PARTICULARITE, "Particularité"), "Commentaires"}
        Champs.Items.Clear()
        For i As Integer = 0 To Numeros.Length - 1
            Champs.Items.Add(libelles(i), CBool(GetSetting("DataHh", "ListItem", "HFR" & Str(Numeros(i)), True)))
        Next
    End Sub

    Private Function Libelle(ByVal personnalise As String, ByVal defaut As String) As String
        Return If(personnalise = "", defaut, personnalise)
    End Function

    ' Les choix sont enregistrés à chaque bouton, Fermer compris.
    Private Sub Bouton_Click(ByVal sender As Object, ByVal e As EventArgs)
        For i As Integer = 0 To Numeros.Length - 1
            SaveSetting("DataHh", "ListItem", "HFR" & Str(Numeros(i)), Champs.GetItemChecked(i))
        Next
        Select Case CType(sender, Button).Text
            Case "Imprimer la fiche courante" : Accueil.ImpressionUnitaire()
            Case "Imprimer les fiches de la liste" : Accueil.ImpressionMultiple()
        End Select
    End Sub

End Class
