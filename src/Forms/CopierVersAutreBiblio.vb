''' <summary>
''' Transfère la fiche courante dans une autre collection, sous le numéro qui suit le dernier de celle-ci ;
''' les lignes de Sequence des deux collections suivent.
''' </summary>
Public Class CopierVersAutreBiblio
    Inherits Form

    Private ReadOnly LabelCollection As New Label With {.AutoSize = True, .Location = New Point(12, 15)}
    Private ReadOnly ComboBoxCollection As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(15, 40), .Width = 270}
    Private WithEvents ButtonOK As New Button With {.Text = "OK", .Location = New Point(130, 75)}
    Private ReadOnly ButtonAnnuler As New Button With {.Text = "Annuler", .Location = New Point(210, 75), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Transférer vers une autre collection"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 110)
        Controls.AddRange({LabelCollection, ComboBoxCollection, ButtonOK, ButtonAnnuler})
        AcceptButton = ButtonOK
        CancelButton = ButtonAnnuler
    End Sub

    ''' <summary>
    ''' Shadows Form.ShowDialog, so this setup runs only when called through a CopierVersAutreBiblio
    ''' reference. It reloads Sequence, lists every other collection sorted by name, and returns
    ''' Cancel without opening when none is left.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        LabelCollection.Text = "Transférer la fiche n° " & Accueil.IDTextBox.Text & " dans la collection :"
        ComboBoxCollection.Items.Clear()
        Accueil.SequenceTableAdapter.Fill(Accueil.MonnaieDBDataSet.Sequence)
        ' An empty filter keeps every Sequence row, and the second argument sorts them by
        ' COL_TYPE.
        For Each r As DataRow In Accueil.MonnaieDBDataSet.Sequence.Select("", "COL_TYPE")
            If r("COL_TYPE").ToString() <> Accueil.NOM_COLLEC_COURANTE Then ComboBoxCollection.Items.Add(r("COL_TYPE").ToString())
        Next
        If ComboBoxCollection.Items.Count = 0 Then
            MsgBox("Il n'y a pas d'autre collection vers laquelle transférer la fiche.", MsgBoxStyle.Information, Text)
            Return DialogResult.Cancel
        End If
        ' The list cannot be empty here, so OK always has a target collection.
        ComboBoxCollection.SelectedIndex = 0
        Return MyBase.ShowDialog()
    End Function

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim cible As String = ComboBoxCollection.Text
        ' Pending edits of the current record are pushed into its row first, so they are saved
        ' along with the move.
        Accueil.Validate()
        Accueil.MonnaieBindingSource.EndEdit()
        Dim ligne As DataRow = CType(Accueil.MonnaieBindingSource.Current, DataRowView).Row
        ' The new number follows the target's last one: if ScalarQuery returns 41, the record
        ' becomes 42.
        Dim numero As Integer = CInt(Accueil.MonnaieTableAdapter.ScalarQuery(cible)) + 1
        ligne("COL_TYPE") = cible
        ligne("Seq") = numero
        Accueil.MonnaieTableAdapter.Update(Accueil.MonnaieDBDataSet.Monnaie)
        ' Sequence for the target is updated only after the row has been saved under its new
        ' number.
        Accueil.SequenceTableAdapter.MettreAJourSequence(numero, cible)
        ' Rows.Remove drops the row from the local table without marking it Deleted, so no later
        ' Update deletes it from the database.
        Accueil.MonnaieDBDataSet.Monnaie.Rows.Remove(ligne)
        Accueil.FicheRetiree()
        DialogResult = DialogResult.OK
    End Sub

End Class
