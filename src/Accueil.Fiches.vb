Partial Public Class Accueil

    ''' <summary>
    ''' Ajoute une fiche à la collection courante, avec le numéro suivant et les valeurs par défaut
    ''' (réglages PD, DD, CD, ED et DaD). La version d'évaluation s'arrête au-delà de 35 fiches.
    ''' </summary>
    Sub NouvelEnregistrement()
        If LimiteEvaluationAtteinte() Then Exit Sub
        ' La fiche entre par la table : sous Mono, BindingSource.AddNew compte deux fois la ligne dans la liste.
        Dim ligne As DataRow = MonnaieDBDataSet.Monnaie.NewRow()
        ligne("Seq") = NumeroSuivant()
        ligne("COL_TYPE") = NOM_COLLEC_COURANTE
        ligne("Qtite") = 1
        ligne("Possession") = True
        ligne("Percee") = False
        ligne("Num2") = 0
        If PAYS_DEFAUT <> "None" Then ligne("Pays") = PAYS_DEFAUT
        If DEVISE_DEFAUT <> "None" Then ligne("Devises") = DEVISE_DEFAUT
        If CATEGORIE_DEFAUT <> "None" Then ligne("Categorie") = CATEGORIE_DEFAUT
        If ETAT_DEFAUT <> "None" Then ligne("Etat") = ETAT_DEFAUT
        If DATE_DEFAUT = "O" Then ligne("DateAcquisition") = Today
        AjouterFiche(ligne)
    End Sub

    ''' <summary>
    ''' Vrai quand la version d'évaluation a atteint sa limite (35 fiches, toutes collections confondues) :
    ''' l'achat de la version complète est alors proposé.
    ''' </summary>
    Function LimiteEvaluationAtteinte() As Boolean
        If ComboBoxCategorie.Tag = "0" Or STATUTLICENCE = 1 Then
            If MonnaieTableAdapter.CountDeMonnaie() > 35 Then
                If MsgBox("La version d'évaluation est limitée à 35 fiches, toutes collections confondues." & vbCrLf & "Pour enlever cette limitation, vous devez acheter la version complète (nombre de fiches illimité)." & vbCrLf & "Désirez vous acheter la version complète maintenant ?", vbYesNo, "Version d'évaluation") = MsgBoxResult.Yes Then
                    Commander.ShowDialog()
                End If
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Le numéro qui suit le plus grand de la collection, dans la base comme parmi les fiches chargées.
    ''' </summary>
    Function NumeroSuivant() As Integer
        Dim seq As Integer = CInt(MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE))
        For Each r As DataRow In MonnaieDBDataSet.Monnaie.Rows
            If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("Seq")) AndAlso r("Seq") > seq Then seq = r("Seq")
        Next
        Return seq + 1
    End Function

    ''' <summary>
    ''' Marque la fiche courante comme lue en cascade (Num2) dans la base ; rend Vrai quand c'est fait.
    ''' </summary>
    Function maintenance() As Boolean
        Try
            EcrireFlagNum2EnBase(NOM_COLLEC_COURANTE, MonnaieDataGridView.CurrentRow.Cells("Num").Value)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copie la fiche courante sous le numéro suivant de la collection ; la copie est enregistrée et devient
    ''' la fiche courante. La limite de la version d'évaluation s'applique.
    ''' </summary>
    Sub copier_fiche()
        If MonnaieBindingSource.Current Is Nothing OrElse LimiteEvaluationAtteinte() Then Exit Sub
        Validate()
        MonnaieBindingSource.EndEdit()
        Dim source As DataRow = CType(MonnaieBindingSource.Current, DataRowView).Row
        Dim copie As DataRow = MonnaieDBDataSet.Monnaie.NewRow()
        For Each c As DataColumn In MonnaieDBDataSet.Monnaie.Columns
            If c.ColumnName <> "ID" Then copie(c) = source(c)
        Next
        copie("Seq") = NumeroSuivant()
        copie("Num2") = 0
        AjouterFiche(copie)
        SaveEnregistrement()
    End Sub

    ' Ajoute la ligne à la collection chargée et en fait la fiche courante.
    Private Sub AjouterFiche(ByVal ligne As DataRow)
        Validate()
        MonnaieDBDataSet.Monnaie.Rows.Add(ligne)
        MonnaieBindingSource.Position = MonnaieBindingSource.Find("ID", ligne("ID"))
        ' Sous Mono, la première ligne d'une liste vide ne devient pas la ligne courante de la grille.
        If MonnaieDataGridView.CurrentRow Is Nothing Then MonnaieDataGridView.CurrentCell = MonnaieDataGridView.Rows(MonnaieBindingSource.Position).Cells("Num")
    End Sub

    ''' <summary>
    ''' Après le retrait d'une fiche de la collection : la base suit, et une collection restée vide reçoit
    ''' sa première fiche, comme au démarrage.
    ''' </summary>
    Sub FicheRetiree()
        ' Sous Mono, la liste passe à la fiche suivante sans que la fiche affichée la suive.
        If MonnaieDataGridView.CurrentRow IsNot Nothing Then MonnaieBindingSource.Position = MonnaieDataGridView.CurrentRow.Index
        MonnaieTableAdapter.Update(MonnaieDBDataSet.Monnaie)
        If MonnaieTableAdapter.CountCollecType(NOM_COLLEC_COURANTE) = 0 Then NouvelEnregistrement()
        SaveEnregistrement()
    End Sub

    ''' <summary>
    ''' Réparation : les fiches sans numéro (lignes vides) sont retirées de la base.
    ''' </summary>
    Sub Suppression_Lignes_vides()
        ExecuterSQL("DELETE FROM Monnaie WHERE Seq IS NULL")
    End Sub

    ''' <summary>
    ''' Réparation : quand plusieurs fiches d'une collection ont le même numéro, la première créée le garde
    ''' et les autres prennent les numéros qui suivent le dernier de leur collection (la ligne de Sequence suit).
    ''' </summary>
    Sub Suppression_Doublons()
        Dim t As New DataTable
        t.Columns.Add("ID", GetType(Integer))
        t.Columns.Add("Seq", GetType(Integer))
        t.Columns.Add("COL_TYPE")
        MonnaieTableAdapter.FillNumeros(t)
        Dim dernier As New Dictionary(Of String, Integer)
        For Each r As DataRow In t.Rows
            dernier(r("COL_TYPE")) = r("Seq")
        Next
        For i As Integer = 1 To t.Rows.Count - 1
            Dim r As DataRow = t.Rows(i)
            If r("COL_TYPE") = t.Rows(i - 1)("COL_TYPE") AndAlso r("Seq") = t.Rows(i - 1)("Seq") Then
                dernier(r("COL_TYPE")) += 1
                ExecuterSQL("UPDATE Monnaie SET Seq = ? WHERE ID = ?", dernier(r("COL_TYPE")), r("ID"))
                SequenceTableAdapter.MettreAJourSequence(dernier(r("COL_TYPE")), r("COL_TYPE"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Valide le champ en cours de saisie : sa valeur passe dans la fiche avant que SaveEnregistrement écrive la base
    ''' (sous Mono, ContainerControl.Validate ne le fait pas). Une valeur tapée dans une liste y choisit son élément
    ''' (sous Mono, la sélection ne suit pas la frappe), qui passe dans la fiche.
    ''' </summary>
    Public Shadows Function Validate() As Boolean
        If ActiveControl IsNot Nothing Then
            For Each liaison As Binding In ActiveControl.DataBindings
                liaison.WriteValue()
            Next
        End If
        For Each liste As ComboBox In ListesDeLaFiche()
            liste.Text = liste.Text
            If liste.SelectedValue IsNot Nothing Then liste.DataBindings("SelectedValue").WriteValue()
        Next
        Return MyBase.Validate()
    End Function

    Private Sub NouveauToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NouveauToolStripMenuItem.Click, BindingNavigatorAddNewItem.Click
        NouvelEnregistrement()
        SaveEnregistrement()
        Valeur_facialeTextBox.Focus()
    End Sub

    Private Sub EnregistrerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnregistrerToolStripMenuItem.Click, MonnaieBindingNavigatorSaveItem.Click
        SaveEnregistrement()
    End Sub

    Private Sub SupprimerFicheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupprimerFicheToolStripMenuItem.Click, BindingNavigatorDeleteItem.Click, SupprimerTSMenu.Click
        If MonnaieBindingSource.Current Is Nothing Then Exit Sub
        If MsgBox("Voulez-vous vraiment supprimer la fiche n° " & IDTextBox.Text & " ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Supprimer la fiche") = MsgBoxResult.Yes Then
            MonnaieBindingSource.RemoveCurrent()
            FicheRetiree()
        End If
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.Click
        MonnaieBindingSource.MoveLast()
        maj_total()
    End Sub

    Private Sub BindingNavigatorCountItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorCountItem.Click, ToolStripTbTotalCollection.Click
        maj_total()
    End Sub

    ''' <summary>
    ''' Un clic droit dans la liste choisit la fiche sous le pointeur et y ouvre le menu des fiches.
    ''' </summary>
    Private Sub MonnaieDataGridView_MouseDown(sender As Object, e As MouseEventArgs) Handles MonnaieDataGridView.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim hit As DataGridView.HitTestInfo = MonnaieDataGridView.HitTest(e.X, e.Y)
        If hit.RowIndex < 0 Then Exit Sub
        MonnaieDataGridView.ClearSelection()
        MonnaieDataGridView.CurrentCell = MonnaieDataGridView.Rows(hit.RowIndex).Cells(If(hit.ColumnIndex < 0, Num.Index, hit.ColumnIndex))
        MonnaieDataGridView.Rows(hit.RowIndex).Selected = True
        ContextMenuStrip2.Show(MonnaieDataGridView, e.Location)
    End Sub

    Private Sub DupliquerTSMenu_Click(sender As Object, e As EventArgs) Handles DupliquerTSMenu.Click
        copier_fiche()
    End Sub

    Private Sub DeplacerTSMenu_Click(sender As Object, e As EventArgs) Handles DeplacerTSMenu.Click
        RenumFiche.ShowDialog()
    End Sub

    Private Sub TransfererTSMenu_Click(sender As Object, e As EventArgs) Handles TransfererTSMenu.Click
        CopierVersAutreBiblio.ShowDialog()
    End Sub

    ''' <summary>
    ''' La liste suit la saisie de l'année, des notes et du prix d'achat ; le prix d'achat refait les totaux.
    ''' </summary>
    Private Sub AnnéeTextBox_TextChanged(sender As Object, e As EventArgs) Handles AnnéeTextBox.TextChanged, NotesTextBox.TextChanged, PrixAchatTextBox.TextChanged
        Dim champ As TextBox = sender
        Dim liaison As Binding = champ.DataBindings("Text")
        If liaison Is Nothing OrElse MonnaieBindingSource.Current Is Nothing Then Exit Sub
        If champ.Text = CType(MonnaieBindingSource.Current, DataRowView)(liaison.BindingMemberInfo.BindingField).ToString() Then Exit Sub
        liaison.WriteValue()
        MonnaieBindingSource.EndEdit()
        If champ Is PrixAchatTextBox Then maj_total()
    End Sub

    ''' <summary>
    ''' Un autre numéro de fiche : la colonne Num prend la largeur du plus grand.
    ''' </summary>
    Private Sub IDTextBox_TextChanged(sender As Object, e As EventArgs) Handles IDTextBox.TextChanged
        AjusterLargeurColonneNum()
    End Sub

End Class

Namespace MonnaieDBDataSetTableAdapters

    Partial Public Class MonnaieTableAdapter

        ''' <summary>
        ''' Nombre de fiches de la collection qui portent ce numéro.
        ''' </summary>
        Public Function CountSeq(ByVal COL_TYPE As String, ByVal Seq As Integer) As Integer
            Return CInt(Scalaire("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = ? AND Seq = ?", COL_TYPE, Seq))
        End Function

        ''' <summary>
        ''' ID, Seq et COL_TYPE des fiches numérotées, par collection, numéro puis ordre de création.
        ''' </summary>
        Public Function FillNumeros(ByVal table As DataTable) As Integer
            Return Remplir(table, "SELECT ID, Seq, COL_TYPE FROM Monnaie WHERE COL_TYPE IS NOT NULL AND Seq IS NOT NULL ORDER BY COL_TYPE, Seq, ID")
        End Function

    End Class

End Namespace
