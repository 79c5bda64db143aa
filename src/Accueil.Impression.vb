Imports System.Drawing.Printing

Partial Public Class Accueil

    ' Vrai pendant l'impression des fiches de la liste : chaque fiche finie, la suivante est prise.
    Private IMPRESSION_LISTE As Boolean
    ' Tableau : première colonne de la page en cours et prochaine ligne à imprimer.
    Private colonneTableau, ligneTableau As Integer

    ''' <summary>
    ''' Imprime la fiche courante (pDoc_PrintPage) à l'imprimante par défaut.
    ''' </summary>
    Sub ImpressionUnitaire()
        pDoc.Print()
    End Sub

    ''' <summary>
    ''' Imprime la fiche de chaque enregistrement de la liste, dans son ordre ; la fiche courante reste la même.
    ''' </summary>
    Sub ImpressionMultiple()
        If MonnaieBindingSource.Count = 0 Then Exit Sub
        Dim position As Integer = MonnaieBindingSource.Position
        IMPRESSION_LISTE = True
        ' Ajouté après pDoc_PrintPage (Handles), il passe après lui sur chaque page.
        AddHandler pDoc.PrintPage, AddressOf FicheSuivante
        Try
            pDoc.Print()
        Finally
            RemoveHandler pDoc.PrintPage, AddressOf FicheSuivante
            IMPRESSION_LISTE = False
            MonnaieBindingSource.Position = position
        End Try
    End Sub

    ' Lui donner le document refait l'aperçu ; il s'ouvre sur la première page.
    Private Sub Apercu(ByVal document As PrintDocument)
        pPreview.Document = document
        pPreview.PrintPreviewControl.StartPage = 0
        pPreview.ShowDialog()
    End Sub

    Private Sub pDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles pDoc.BeginPrint
        currentCharIndex = 0
        If IMPRESSION_LISTE Then MonnaieBindingSource.Position = 0
    End Sub

    ' pDoc_PrintPage lit la fiche dans les champs de la fenêtre : la fiche finie (notes comprises), la
    ' position passe à la suivante, dont la fiche est la page suivante.
    Private Sub FicheSuivante(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        If Not e.HasMorePages AndAlso MonnaieBindingSource.Position < MonnaieBindingSource.Count - 1 Then
            MonnaieBindingSource.Position += 1
            e.HasMorePages = True
        End If
    End Sub

    Private Sub AperçuAvantImpressionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AperçuAvantImpressionToolStripMenuItem.Click
        Apercu(MyPrintDocument)
    End Sub

    ' Sous Mono, l'aperçu laisse le document sur son propre contrôleur : le contrôleur standard est remis
    ' pour que l'impression parte à l'imprimante par défaut.
    Private Sub ImprimerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImprimerToolStripMenuItem.Click
        Try
            psd.Document = MyPrintDocument
            If psd.ShowDialog() <> DialogResult.OK Then Exit Sub
            MyPrintDocument.PrintController = New StandardPrintController
            MyPrintDocument.Print()
        Catch ex As Exception
            MsgBox("Impression impossible : " & ex.Message, MsgBoxStyle.Exclamation, "Imprimer le tableau")
        End Try
    End Sub

    Private Sub MyPrintDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles MyPrintDocument.BeginPrint
        colonneTableau = 0
        ligneTableau = 0
    End Sub

    ''' <summary>
    ''' Le tableau : les colonnes visibles de la liste sous leurs en-têtes, autant de lignes que la page en
    ''' tient. Les colonnes qui dépassent la largeur de la page suivent, avec toutes les lignes, sur d'autres pages.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        Dim zone As Rectangle = e.MarginBounds
        Dim colonnes As List(Of DataGridViewColumn) = MonnaieDataGridView.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
        ' Les lignes liées à une fiche : la grille de Mono en montre parfois d'autres, vides.
        Dim lignes As List(Of DataGridViewRow) = MonnaieDataGridView.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.DataBoundItem IsNot Nothing).ToList()
        If colonnes.Count = 0 Then Exit Sub

        ' Colonnes de cette page : au moins une, puis tant qu'elles tiennent dans la largeur.
        Dim largeurs As List(Of Integer) = colonnes.Select(Function(c) Math.Min(c.Width, zone.Width)).ToList()
        Dim derniere As Integer = colonneTableau
        Dim largeur As Integer = largeurs(derniere)
        While derniere + 1 < colonnes.Count AndAlso largeur + largeurs(derniere + 1) <= zone.Width
            derniere += 1
            largeur += largeurs(derniere)
        End While

        Dim policeEntete As Font = MonnaieDataGridView.ColumnHeadersDefaultCellStyle.Font
        Dim police As Font = MonnaieDataGridView.DefaultCellStyle.Font
        Dim hauteur As Single = policeEntete.GetHeight(e.Graphics) + 4
        Dim y As Single = zone.Top
        Dim x As Single = zone.Left
        For i As Integer = colonneTableau To derniere
            CelluleTableau(e.Graphics, colonnes(i).HeaderText, policeEntete, Brushes.LightGray, New RectangleF(x, y, largeurs(i), hauteur))
            x += largeurs(i)
        Next
        y += hauteur

        While ligneTableau < lignes.Count AndAlso y + hauteur <= zone.Bottom
            x = zone.Left
            For i As Integer = colonneTableau To derniere
                Dim cellule As DataGridViewCell = lignes(ligneTableau).Cells(colonnes(i).Index)
                Dim texte As String
                If TypeOf colonnes(i) Is DataGridViewCheckBoxColumn Then
                    texte = If(Not IsDBNull(cellule.Value) AndAlso CBool(cellule.Value), "Oui", "Non")
                Else
                    texte = Convert.ToString(cellule.FormattedValue)
                End If
                CelluleTableau(e.Graphics, texte, police, Nothing, New RectangleF(x, y, largeurs(i), hauteur))
                x += largeurs(i)
            Next
            ligneTableau += 1
            y += hauteur
        End While

        If ligneTableau >= lignes.Count Then
            ligneTableau = 0
            colonneTableau = derniere + 1
        End If
        e.HasMorePages = colonneTableau < colonnes.Count
    End Sub

    Private Sub CelluleTableau(ByVal g As Graphics, ByVal texte As String, ByVal police As Font, ByVal fond As Brush, ByVal cadre As RectangleF)
        If fond IsNot Nothing Then g.FillRectangle(fond, cadre)
        g.DrawRectangle(Pens.Gray, cadre.X, cadre.Y, cadre.Width, cadre.Height)
        Dim format As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
        TexteDansCadre(g, Replace(Replace(texte, vbCr, " "), vbLf, " "), police, Brushes.Black, RectangleF.Inflate(cadre, -1, 0), format)
    End Sub

    ' Sous Mono, le texte envoyé à l'imprimante est mis en lignes et mesuré en points, sans tenir compte de l'unité de
    ' la page (le centième de pouce) ; l'aperçu, dessiné sur une image d'un point par centième de pouce, et Windows la
    ' suivent. Vrai, au début d'une impression, si le texte de ses cadres doit être écrit en points.
    Private TEXTE_EN_POINTS As Boolean

    Private Sub UniteDuTexte(ByVal sender As Object, ByVal e As PrintEventArgs) Handles pDoc.BeginPrint, MyPrintDocument.BeginPrint
        TEXTE_EN_POINTS = Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not CType(sender, PrintDocument).PrintController.IsPreview
    End Sub

    ' Un cadre de la page (en centièmes de pouce) dans l'unité du texte.
    Private Function CadreDuTexte(ByVal cadre As RectangleF) As RectangleF
        Dim k As Single = If(TEXTE_EN_POINTS, 0.72F, 1)
        Return New RectangleF(cadre.X * k, cadre.Y * k, cadre.Width * k, cadre.Height * k)
    End Function

    ''' <summary>
    ''' Écrit le texte dans le cadre, coupé à son bord : depuis l'origine amenée au coin du cadre, dans un rectangle
    ''' de même taille.
    ''' </summary>
    Sub TexteDansCadre(ByVal g As Graphics, ByVal texte As String, ByVal police As Font, ByVal pinceau As Brush, ByVal cadre As RectangleF, ByVal format As StringFormat)
        Dim etat As Drawing2D.GraphicsState = g.Save()
        If TEXTE_EN_POINTS Then g.PageUnit = GraphicsUnit.Point
        cadre = CadreDuTexte(cadre)
        g.SetClip(cadre)
        g.TranslateTransform(cadre.X, cadre.Y)
        g.DrawString(texte, police, pinceau, New RectangleF(0, 0, cadre.Width, cadre.Height), format)
        g.Restore(etat)
    End Sub

    ' Le texte écrit au point (x, y) : depuis l'origine amenée en ce point (sous Mono, le point lui-même serait lu
    ' en points).
    Sub TexteEnPoint(ByVal g As Graphics, ByVal texte As String, ByVal police As Font, ByVal pinceau As Brush, ByVal x As Single, ByVal y As Single)
        Dim etat As Drawing2D.GraphicsState = g.Save()
        g.TranslateTransform(x, y)
        g.DrawString(texte, police, pinceau, 0, 0)
        g.Restore(etat)
    End Sub

    ' MeasureString pour un texte que TexteDansCadre écrira dans un cadre de cette taille.
    Sub MesurerDansCadre(ByVal g As Graphics, ByVal texte As String, ByVal police As Font, ByVal taille As SizeF, ByVal format As StringFormat, ByRef caracteres As Integer, ByRef lignes As Integer)
        g.MeasureString(texte, police, CadreDuTexte(New RectangleF(PointF.Empty, taille)).Size, format, caracteres, lignes)
    End Sub

End Class
