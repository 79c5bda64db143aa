Partial Public Class Accueil

    ' Place de chaque champ avant que PositionnerControles n'y mette celle enregistrée : la disposition d'origine.
    Private ReadOnly PlacesConcepteur As New Dictionary(Of Control, Rectangle)
    Private ReadOnly COTES_PLACE() As String = {"left", "top", "width", "height"}

    ' Près du bord droit (ou du bas) d'un champ, un appui le redimensionne au lieu de le déplacer.
    Function IsNearRightEdge(ByVal sender As Object, ByVal x As Integer) As Boolean
        Return x >= CType(sender, Control).Width - 6
    End Function

    Function IsNearLebas(ByVal sender As Object, ByVal y As Integer) As Boolean
        Return y >= CType(sender, Control).Height - 6
    End Function

    ''' <summary>
    ''' Remet chaque champ à la place et à la taille enregistrées sous "RalroNia" après un déplacement,
    ''' après avoir noté sa place d'origine pour ReinitialiserPositionsControles.
    ''' </summary>
    Sub PositionnerControles()
        For Each c As Control In ControlesDe(Me)
            If c.Name = "" Then Continue For
            PlacesConcepteur(c) = c.Bounds
            For Each cote As String In COTES_PLACE
                Dim v As String = GetSetting("RalroNia", c.Name, cote, "")
                If v = "" Then Continue For
                EXIST_DEPLACEMENTS = True
                Select Case cote
                    Case "left" : c.Left = Val(v)
                    Case "top" : c.Top = Val(v)
                    Case "width" : c.Width = Val(v)
                    Case "height" : c.Height = Val(v)
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Rend aux champs déplacés ou redimensionnés leur place d'origine et efface les places enregistrées.
    ''' </summary>
    Sub ReinitialiserPositionsControles()
        ' Seuls les côtés enregistrés reviennent : le chargement a pu retailler ensuite les boutons voisins.
        For Each p As KeyValuePair(Of Control, Rectangle) In PlacesConcepteur
            With p.Key
                If GetSetting("RalroNia", .Name, "left", "") <> "" Then .Left = p.Value.Left
                If GetSetting("RalroNia", .Name, "top", "") <> "" Then .Top = p.Value.Top
                If GetSetting("RalroNia", .Name, "width", "") <> "" Then .Width = p.Value.Width
                If GetSetting("RalroNia", .Name, "height", "") <> "" Then .Height = p.Value.Height
            End With
        Next
        Try
            DeleteSetting("RalroNia")
        Catch ex As Exception
            ' Aucune place enregistrée.
        End Try
        EXIST_DEPLACEMENTS = False
    End Sub

    Private Iterator Function ControlesDe(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each enfant As Control In ControlesDe(c)
                Yield enfant
            Next
        Next
    End Function

    '************************************************************
    'Options/Personnaliser : déplacer et redimensionner les champs
    '************************************************************
    Private Sub PersonnaliserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersonnaliserToolStripMenuItem.Click
        AUTORISER_DRAG = Not AUTORISER_DRAG
        PersonnaliserToolStripMenuItem.Checked = AUTORISER_DRAG
        If AUTORISER_DRAG Then
            If EXIST_DEPLACEMENTS AndAlso MsgBox("Des champs ont été déplacés ou redimensionnés." & vbCrLf & "Voulez-vous revenir à la disposition d'origine ?", vbYesNo + vbQuestion, "Personnaliser") = vbYes Then
                ReinitialiserPositionsControles()
            End If
        Else
            ' Les curseurs de déplacement laissés par le survol des champs disparaissent avec le mode.
            For Each c As Control In ControlesDe(Me)
                If c.Cursor Is Cursors.SizeAll OrElse c.Cursor Is Cursors.SizeWE OrElse c.Cursor Is Cursors.SizeNS Then c.ResetCursor()
            Next
        End If
    End Sub

    ' Le menu Options montre, en s'ouvrant, si le mode Personnaliser est en cours.
    Private Sub MiseÀJourToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MiseÀJourToolStripMenuItem.Click
        PersonnaliserToolStripMenuItem.Checked = AUTORISER_DRAG
    End Sub

    ' Champs sans groupe propre dans Accueil.DeplacementChamps : chacun se déplace avec son libellé, et la liste avec son bouton
    ' qui garde son écart quand on l'étire. CouleurComboBox (appui et mouvement dans Accueil.DeplacementChamps) finit ici,
    ' TextBoxLien (mouvement et relâchement dans Accueil.DeplacementChamps) commence ici.
    Private Sub Champ_MouseDown(sender As Object, e As MouseEventArgs) Handles AnnéeTextBox.MouseDown, DevisesComboBox.MouseDown, IDTextBox.MouseDown, PrixAchatTextBox.MouseDown, txtboxNbTirages.MouseDown, TextBoxLien.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                startWidth = sender.Width
                Cursor = Cursors.SizeWE
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub Champ_MouseMove(sender As Object, e As MouseEventArgs) Handles AnnéeTextBox.MouseMove, DevisesComboBox.MouseMove, IDTextBox.MouseMove, PrixAchatTextBox.MouseMove, txtboxNbTirages.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        Dim champ As Control = sender
        Dim groupe() As Control = GroupeDuChamp(champ)
        Dim bouton As Control = groupe(1)
        If isResizing Then
            ' Les listes gardent une largeur de plus de 50, les zones de texte de plus de 10.
            Dim newWidth = startWidth + (e.X - startX)
            If newWidth > If(TypeOf champ Is ComboBox, 50, 10) Then
                Dim diff As Integer = If(bouton Is Nothing, 0, bouton.Left - (champ.Left + champ.Width))
                champ.Width = newWidth
                If bouton IsNot Nothing Then bouton.Left = champ.Left + champ.Width + diff
            End If
        ElseIf isDragging Then
            ' Le libellé, le bouton puis le champ passent devant : le champ reste au-dessus.
            For Each c As Control In {groupe(0), bouton, champ}
                If c Is Nothing Then Continue For
                c.BringToFront()
                c.Left = e.X + c.Left - offsetX
                c.Top = e.Y + c.Top - offsetY
            Next
        Else
            ' Afficher le curseur approprié
            champ.Cursor = If(IsNearRightEdge(sender, e.X), Cursors.SizeWE, Cursors.SizeAll)
        End If
    End Sub

    ' Comme pour les autres listes, quitter la liste termine le geste et l'enregistre.
    Private Sub Champ_MouseUp(sender As Object, e As EventArgs) Handles AnnéeTextBox.MouseUp, DevisesComboBox.MouseUp, IDTextBox.MouseUp, PrixAchatTextBox.MouseUp, txtboxNbTirages.MouseUp, DevisesComboBox.MouseLeave, CouleurComboBox.MouseUp, CouleurComboBox.MouseLeave
        Dim champ As Control = sender
        Dim groupe() As Control = GroupeDuChamp(champ)
        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default
            For Each c As Control In {champ, groupe(0), groupe(1)}
                If c Is Nothing Then Continue For
                SaveSetting("RalroNia", c.Name, "left", c.Left)
                SaveSetting("RalroNia", c.Name, "top", c.Top)
            Next
            EXIST_DEPLACEMENTS = True
        End If
        If isResizing Then
            isResizing = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", champ.Name, "width", champ.Width)
            If groupe(1) IsNot Nothing Then SaveSetting("RalroNia", groupe(1).Name, "left", groupe(1).Left)
            EXIST_DEPLACEMENTS = True
        End If
    End Sub

    ' Le libellé et le bouton (ou Nothing) qui accompagnent le champ.
    Private Function GroupeDuChamp(ByVal champ As Control) As Control()
        Select Case champ.Name
            Case "AnnéeTextBox" : Return {AnnéeLabel, Nothing}
            Case "DevisesComboBox" : Return {DevisesLabel, Button2}
            Case "IDTextBox" : Return {IDLabel, Nothing}
            Case "PrixAchatTextBox" : Return {Label20, Nothing}
            Case "txtboxNbTirages" : Return {Label6, Nothing}
            Case Else : Return {EpoqueLabel, Button11} ' CouleurComboBox
        End Select
    End Function

    '************************************************************
    'Options/Libellés personnalisés (réglages LIB1 à LIB10)
    '************************************************************
    Private Sub LibéllésPersonnalisésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibéllésPersonnalisésToolStripMenuItem.Click
        Dim l() As String
        Using dialogue As New LibellesPersonnalises
            dialogue.Libelles = {LIBELLE_CATEGORIE, LIBELLE_EPOQUE, LIBELLE_DATEACQUISITION, LIBELLE_PARTICULARITE, LIBELLE_CONDITION, LIBELLE_METAL, LIBELLE_GRAVEUR, LIBELLE_POID, LIBELLE_PERSO, LIBELLE_LIEU}
            If dialogue.ShowDialog() <> DialogResult.OK Then Exit Sub
            l = dialogue.Libelles
        End Using
        For i As Integer = 0 To 9
            SaveSetting("DataHh", "ListItem", "LIB" & (i + 1), l(i))
        Next
        LIBELLE_CATEGORIE = l(0) : LIBELLE_EPOQUE = l(1) : LIBELLE_DATEACQUISITION = l(2) : LIBELLE_PARTICULARITE = l(3)
        LIBELLE_CONDITION = l(4) : LIBELLE_METAL = l(5) : LIBELLE_GRAVEUR = l(6) : LIBELLE_POID = l(7)
        LIBELLE_PERSO = l(8) : LIBELLE_LIEU = l(9)
        LibellePersonnalise()
    End Sub

End Class
