Partial Public Class Accueil

    ' Colonnes de la liste où l'on peut chercher : la recherche porte sur leur champ (DataPropertyName)
    ' et les montre sous leur titre, qui suit les libellés personnalisés.
    Private ReadOnly COLONNES_RECHERCHE As String() = {"DataGridViewTextBoxColumn1", "NamePays", "NameDevise", "NameAnnee", "Categorie", "Epoque", "NAmeMatiere", "Etat", "Graveur", "Particularité", "Poid", "Atelier", "DataGridViewTextBoxColumn3", "Personnalise", "Notes", "Classeur"}

    Function ChampsRecherche() As List(Of DataGridViewColumn)
        Return COLONNES_RECHERCHE.Select(Function(n) MonnaieDataGridView.Columns(n)).ToList()
    End Function

    ''' <summary>
    ''' Ne garde dans la liste que les fiches de la collection courante dont chaque champ contient sa valeur.
    ''' Quand aucune fiche ne correspond, la liste reste telle qu'elle était.
    ''' </summary>
    Sub Rechercher(ByVal champs() As String, ByVal valeurs() As String)
        SaveEnregistrement()
        Try
            If MonnaieTableAdapter.CountRecherche(NOM_COLLEC_COURANTE, champs, valeurs) = 0 Then
                MsgBox("Aucune fiche ne correspond à la recherche.", MsgBoxStyle.Information, "Recherche")
                Exit Sub
            End If
            MonnaieTableAdapter.FillByRecherche(MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE, champs, valeurs)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Recherche")
            Exit Sub
        End Try
        ' Le filtre en cours (champs, valeurs, séparés par des tabulations) est gardé pour "Réappliquer derniere recherche".
        CHAMPS_FILTRE = Join(champs, vbTab)
        VALEUR_FILTRE = Join(valeurs, vbTab)
        DERNIERE_RECHERCHE = CHAMPS_FILTRE & vbLf & VALEUR_FILTRE
        maj_total()
    End Sub

    ''' <summary>
    ''' Recharge toute la collection courante. ReinitialiserTri remet la liste dans l'ordre des numéros
    ''' et fait repartir de zéro le prochain tri multicolonne.
    ''' </summary>
    Sub AfficherTout(ByVal ReinitialiserTri As Boolean)
        SaveEnregistrement()
        Try
            MonnaieTableAdapter.FillByCOLLECTYPE(MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Afficher tout")
        End Try
        CHAMPS_FILTRE = "Afficher tout"
        VALEUR_FILTRE = ""
        TextBoxSearch.Text = ""
        TextBoxSearch.Visible = False
        If ReinitialiserTri Then
            MonnaieDataGridView.Sort(Num, System.ComponentModel.ListSortDirection.Ascending)
            RESETSORT = True
        End If
        maj_total()
    End Sub

    Private Sub AfficherToutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AfficherToutToolStripMenuItem.Click, LabelAfficherTout.Click
        AfficherTout(False)
    End Sub

    Private Sub RechercheSimpleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RechercheSimpleToolStripMenuItem.Click, ToolStripButton3.ButtonClick, ParChampsToolStripMenuItem.Click
        Dim champ As String = "", valeur As String = ""
        If RechercheSimple.Demander(ChampsRecherche(), champ, valeur) Then Rechercher({champ}, {valeur})
    End Sub

    Private Sub RechercheMulticritèreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RechercheMulticritèreToolStripMenuItem.Click, FiltresCumulatifsToolStripMenuItem.Click
        Dim champs() As String = Nothing, valeurs() As String = Nothing
        If RechercheMulticritere.Demander(ChampsRecherche(), champs, valeurs) Then Rechercher(champs, valeurs)
    End Sub

    Private Sub RéappliquerDerniereRechercheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RéappliquerDerniereRechercheToolStripMenuItem.Click
        If DERNIERE_RECHERCHE = "" Then
            MsgBox("Aucune recherche n'a encore été faite.", MsgBoxStyle.Information, "Recherche")
            Exit Sub
        End If
        Dim parties() As String = Split(DERNIERE_RECHERCHE, vbLf)
        Rechercher(Split(parties(0), vbTab), Split(parties(1), vbTab))
    End Sub

    ''' <summary>
    ''' Chaque clic sur un titre de colonne place cette colonne en tête du tri (croissant, puis décroissant
    ''' au clic suivant) ; les colonnes cliquées avant départagent les égalités. Le tri est gardé (réglage SORT).
    ''' </summary>
    Private Sub MonnaieDataGridView_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles MonnaieDataGridView.ColumnHeaderMouseClick
        Dim colonne As DataGridViewColumn = MonnaieDataGridView.Columns(e.ColumnIndex)
        If e.Button <> MouseButtons.Left OrElse colonne.SortMode = DataGridViewColumnSortMode.NotSortable OrElse colonne.DataPropertyName = "" Then Exit Sub
        Dim champ As String = "[" & colonne.DataPropertyName & "]"
        Dim tri As New List(Of String)
        If Not RESETSORT Then tri.AddRange(Split(STRINGSORT, ", ").Where(Function(t) t <> ""))
        ' Sans tri en cours, le sens est celui que la liste vient de prendre pour cette seule colonne.
        Dim sens As String = If(If(tri.Count > 0, tri(0) = champ & " ASC", MonnaieDataGridView.SortOrder = SortOrder.Descending), " DESC", " ASC")
        tri.RemoveAll(Function(t) t.StartsWith(champ & " "))
        tri.Insert(0, champ & sens)
        STRINGSORT = String.Join(", ", tri)
        RESETSORT = False
        SaveSetting("DataHh", "ListItem", "SORT", STRINGSORT)
        ' La vue de la table reçoit le tri elle-même : le BindingSource de Mono refuse un champ à espace ([Val faciale]).
        CType(MonnaieBindingSource.List, DataView).Sort = STRINGSORT
    End Sub

    Private Sub RéappliquerDerniertriMulticolonneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RéappliquerDerniertriMulticolonneToolStripMenuItem.Click
        If STRINGSORT = "" Then
            MsgBox("Aucun tri n'a encore été fait : cliquez sur les titres des colonnes de la liste pour trier.", MsgBoxStyle.Information, "Tri")
            Exit Sub
        End If
        Try
            CType(MonnaieBindingSource.List, DataView).Sort = STRINGSORT
            RESETSORT = False
        Catch ex As Exception
            MsgBox("Le dernier tri ne peut pas être réappliqué : " & ex.Message, MsgBoxStyle.Exclamation, "Tri")
        End Try
    End Sub

    '------------------------------------ Recherche rapide ------------------------------------
    ' La loupe ouvre la zone de recherche à la place du nom de la collection ; Entrée ou la loupe cherche
    ' la désignation saisie dans la collection courante ; "Afficher tout" referme la zone.

    Private Sub Recherche_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBoxSearch.Visible = True
    End Sub

    Private Sub PictureBoxSearch_Click(sender As Object, e As EventArgs) Handles PictureBoxSearch.Click
        If Not TextBoxSearch.Visible Then
            TextBoxSearch.Visible = True
            TextBoxSearch.Focus()
        ElseIf Trim(TextBoxSearch.Text) <> "" Then
            Rechercher({"Val faciale"}, {Trim(TextBoxSearch.Text)})
        Else
            TextBoxSearch.Visible = False
        End If
    End Sub

    Private Sub TextBoxSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxSearch.KeyDown
        If e.KeyCode <> Keys.Enter OrElse Trim(TextBoxSearch.Text) = "" Then Exit Sub
        e.SuppressKeyPress = True
        Rechercher({"Val faciale"}, {Trim(TextBoxSearch.Text)})
    End Sub

    ' Un clic dans la zone sélectionne la désignation cherchée avant, que la frappe remplace.
    Private Sub TextBoxSearch_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBoxSearch.MouseDown
        TextBoxSearch.SelectAll()
    End Sub

End Class

Namespace MonnaieDBDataSetTableAdapters

    Partial Public Class MonnaieTableAdapter

        ''' <summary>
        ''' Les fiches de la collection dont chaque champ donné contient sa valeur (champs pris dans la liste
        ''' fixe des champs de recherche, valeurs en paramètres).
        ''' </summary>
        Public Function FillByRecherche(ByVal table As DataTable, ByVal COL_TYPE As String, ByVal champs() As String, ByVal valeurs() As String) As Integer
            Return Remplir(table, "SELECT * FROM Monnaie WHERE " & ConditionRecherche(champs) & " ORDER BY Seq", ParametresRecherche(COL_TYPE, valeurs))
        End Function

        Public Function CountRecherche(ByVal COL_TYPE As String, ByVal champs() As String, ByVal valeurs() As String) As Integer
            Return CInt(Scalaire("SELECT COUNT(*) FROM Monnaie WHERE " & ConditionRecherche(champs), ParametresRecherche(COL_TYPE, valeurs)))
        End Function

        Private Shared Function ConditionRecherche(ByVal champs() As String) As String
            Return "COL_TYPE = ?" & String.Concat(champs.Select(Function(c) " AND [" & c & "] LIKE ?"))
        End Function

        Private Shared Function ParametresRecherche(ByVal COL_TYPE As String, ByVal valeurs() As String) As Object()
            Return New Object() {COL_TYPE}.Concat(valeurs.Select(Function(v) "%" & v & "%")).ToArray()
        End Function

    End Class

End Namespace
