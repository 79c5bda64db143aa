' Lets the user move and resize the Accueil form's fields with the mouse when AUTORISER_DRAG is
' set, and saves each new layout. Every field goes through the same three steps. MouseDown picks a
' mode from where the press lands (near the right edge resizes the width, near the bottom edge of
' the notes box resizes the height, anywhere else moves it) and records the pointer offset or the
' starting size. MouseMove applies the pointer travel to the field and to the label, button or
' date picker that goes with it. MouseUp, and MouseLeave for the combo boxes, clears the mode and
' writes the positions or sizes with SaveSetting under "RalroNia", using the control name as the
' section. All fields share one set of flags and offsets, so only one move or resize can run at a
' time.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Microsoft.Web.WebView2.Core

Partial Public Class Accueil
    Inherits Form

    ' Dans votre classe, ajoutez une variable pour stocker l'ancien état de CheckBoxPercee
    Dim isDragging As Boolean
    ''' <summary>
    ''' Pointer position inside the pressed control, in that control's own coordinates, taken at
    ''' MouseDown; MouseMove measures every move step from it.
    ''' </summary>
    Dim offsetX As Integer
    Dim offsetY As Integer
    ''' <summary>
    ''' Check state a checkbox had when the press began, so MouseUp can put it back if the press
    ''' turned out to be a drag.
    ''' </summary>
    Dim initialCheckedState As Boolean

    ''' <summary>
    ''' Handles the link text box in three cases: widening it while isResizing is set, moving the
    ''' link group while isDragging is set, or otherwise only changing the cursor to show what a
    ''' press would do.
    ''' </summary>
    Private Sub TextBoxLien_MouseMove(sender As Object, e As MouseEventArgs) Handles TextBoxLien.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            With TextBoxLien
                ' The right edge follows the pointer because e.X is measured from the box's left
                ' side, which stays put during a resize; with startWidth 120, startX 115 and e.X
                ' 140, newWidth is 145.
                Dim newWidth = startWidth + (e.X - startX)
                If newWidth > 10 Then
                    TextBoxLien.Width = newWidth
                    ' txtLien gets the same width so the two link controls stay aligned; widths of
                    ' 10 or less are ignored, which sets the minimum.
                    txtLien.Width = newWidth
                End If
            End With
        ElseIf isDragging Then
            ' Déplacement des textboxes 

            txtLien.Left = e.X + txtLien.Left - offsetX
            txtLien.Top = e.Y + txtLien.Top - offsetY
            ' The same pointer change is added to txtLien, TextBoxLien and ButtonEditer, so the
            ' three move as one block and keep their spacing.
            TextBoxLien.Left = e.X + TextBoxLien.Left - offsetX
            TextBoxLien.Top = e.Y + TextBoxLien.Top - offsetY
            'bottonediter
            ButtonEditer.Left = e.X + ButtonEditer.Left - offsetX
            ButtonEditer.Top = e.Y + ButtonEditer.Top - offsetY
        Else
            ' Afficher le curseur approprié
            If IsNearRightEdge(sender, e.X) Then
                ' SizeWE shows that a press here would widen the box; SizeAll shows it would move
                ' it.
                TextBoxLien.Cursor = Cursors.SizeWE
            Else
                TextBoxLien.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends whichever operation is active and saves the results, so the layout can be restored the
    ''' next time it is loaded.
    ''' </summary>
    Private Sub TextBoxLien_MouseUp(sender As Object, e As MouseEventArgs) Handles TextBoxLien.MouseUp
        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default
            ' Each value is stored under the control's name with a "left", "top" or "width" key;
            ' the whole link group is saved, because all three controls moved together.
            SaveSetting("RalroNia", "txtLien", "left", txtLien.Left)
            SaveSetting("RalroNia", "txtLien", "top", txtLien.Top)

            SaveSetting("RalroNia", "TextBoxLien", "left", TextBoxLien.Left)
            SaveSetting("RalroNia", "TextBoxLien", "top", TextBoxLien.Top)

            SaveSetting("RalroNia", "ButtonEditer", "left", ButtonEditer.Left)
            SaveSetting("RalroNia", "ButtonEditer", "top", ButtonEditer.Top)
        End If
        ' A resize changes both link widths, so both are saved.
        If isResizing Then
            isResizing = False
            SaveSetting("RalroNia", "TextBoxLien", "width", TextBoxLien.Width)
            SaveSetting("RalroNia", "txtLien", "width", txtLien.Width)
        End If
    End Sub

    ''' <summary>
    ''' Starts a move of the link group from txtLien; txtLien has no resize mode, so any left press
    ''' here moves the group.
    ''' </summary>
    Private Sub txtLien_MouseDown(sender As Object, e As MouseEventArgs) Handles txtLien.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            ' Commencer le déplacement
            isDragging = True
            ' Records where the pointer sits inside txtLien; the MouseMove handlers keep the
            ' pointer at this same spot while the controls move.
            offsetX = e.X
            offsetY = e.Y
            ' Cursor here is the form's cursor, not txtLien's, and MouseUp sets it back to
            ' Default.
            Cursor = Cursors.SizeAll

            ' Calculer la position initiale 
            initialPosition = Math.Sqrt(txtLien.Left ^ 2 + txtLien.Top ^ 2)
        End If
    End Sub

    ''' <summary>
    ''' Moves the same group as the drag case of TextBoxLien_MouseMove, so a drag started on either
    ''' link control gives the same result.
    ''' </summary>
    Private Sub txtLien_MouseMove(sender As Object, e As MouseEventArgs) Handles txtLien.MouseMove
        If isDragging Then
            ' Déplacement des boutonS
            txtLien.Left = e.X + txtLien.Left - offsetX
            txtLien.Top = e.Y + txtLien.Top - offsetY
            'Textbox
            TextBoxLien.Left = e.X + TextBoxLien.Left - offsetX
            TextBoxLien.Top = e.Y + TextBoxLien.Top - offsetY

            ButtonEditer.Left = e.X + ButtonEditer.Left - offsetX
            ButtonEditer.Top = e.Y + ButtonEditer.Top - offsetY

        End If
    End Sub

    ''' <summary>
    ''' Saves all three link controls, because a drag moves them together even when it starts on
    ''' txtLien.
    ''' </summary>
    Private Sub txtLien_MouseUp(sender As Object, e As MouseEventArgs) Handles txtLien.MouseUp
        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default

            ' Terminer le déplacement des TextBoxLien et ButtonEditer
            ' Déplacement des TextBoxLien et ButtonEditer
            SaveSetting("RalroNia", "txtLien", "left", txtLien.Left)
            SaveSetting("RalroNia", "txtLien", "top", txtLien.Top)

            SaveSetting("RalroNia", "TextBoxLien", "left", TextBoxLien.Left)
            SaveSetting("RalroNia", "TextBoxLien", "top", TextBoxLien.Top)

            SaveSetting("RalroNia", "ButtonEditer", "left", ButtonEditer.Left)
            SaveSetting("RalroNia", "ButtonEditer", "top", ButtonEditer.Top)
        End If
    End Sub

    ''' <summary>
    ''' Starts dragging the possession checkbox; the check state and the starting position are
    ''' stored so MouseUp can tell a drag from an ordinary click.
    ''' </summary>
    Private Sub CheckBoxPossession_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckBoxPossession.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            offsetX = e.X
            offsetY = e.Y
            Cursor = Cursors.SizeAll
            isDragging = True
            ' The checkbox's own click handling can change Checked when the mouse is released, so
            ' the state at press time is kept here to restore it after a real move.
            initialCheckedState = CheckBoxPossession.Checked
            ' The position is stored as its distance from the container's top-left corner; a box
            ' at (30, 40) gives 50.
            initialPosition = Math.Sqrt(CheckBoxPossession.Left ^ 2 + CheckBoxPossession.Top ^ 2)
        End If
    End Sub

    Private Sub CheckBoxPossession_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckBoxPossession.MouseMove
        If isDragging Then
            ' Keeps the checkbox drawn above the other controls while it passes over them.
            CheckBoxPossession.BringToFront()
            CheckBoxPossession.Left = e.X + CheckBoxPossession.Left - offsetX
            CheckBoxPossession.Top = e.Y + CheckBoxPossession.Top - offsetY
        End If
    End Sub

    Private Sub CheckBoxPossession_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckBoxPossession.MouseUp
        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "CheckBoxPossession", "left", CheckBoxPossession.Left)
            SaveSetting("RalroNia", "CheckBoxPossession", "top", CheckBoxPossession.Top)


            ' Computed the same way as at MouseDown, and rounded to Integer by the declaration; if
            ' the distance differs, the box was moved, and its check state goes back to the one
            ' taken at press time.
            Dim newPosition As Integer = Math.Sqrt(CheckBoxPossession.Left ^ 2 + CheckBoxPossession.Top ^ 2)
            ' Comparer la nouvelle position avec la position initiale
            If initialPosition <> newPosition Then
                ' Si la position a changé, rétablir l'état initial de la case
                CheckBoxPossession.Checked = initialCheckedState
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same drag-without-toggle logic as the possession checkbox, applied to CheckBoxPercee with
    ''' the same shared fields.
    ''' </summary>
    Private Sub CheckBoxPercee_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckBoxPercee.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            isDragging = True
            offsetX = e.X
            offsetY = e.Y
            Cursor = Cursors.SizeAll
            ' Stocker l'ancien état de la case à cocher
            initialCheckedState = CheckBoxPercee.Checked
            ' Distance from the container's origin, compared with the value computed at MouseUp to
            ' decide whether the box moved.
            initialPosition = Math.Sqrt(CheckBoxPercee.Left ^ 2 + CheckBoxPercee.Top ^ 2)
        End If
    End Sub

    ''' <summary>
    ''' Moves only the checkbox; there is no companion control to keep in line with it.
    ''' </summary>
    Private Sub CheckBoxPercee_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckBoxPercee.MouseMove
        If isDragging Then
            CheckBoxPercee.BringToFront()
            CheckBoxPercee.Left = e.X + CheckBoxPercee.Left - offsetX
            CheckBoxPercee.Top = e.Y + CheckBoxPercee.Top - offsetY
        End If
    End Sub

    ''' <summary>
    ''' Saves the new position before comparing positions, so the layout is stored even when the
    ''' check state is then restored.
    ''' </summary>
    Private Sub CheckBoxPercee_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckBoxPercee.MouseUp
        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "CheckBoxPercee", "left", CheckBoxPercee.Left)
            SaveSetting("RalroNia", "CheckBoxPercee", "top", CheckBoxPercee.Top)

            ' Example: a box moved from (30, 40) to (60, 80) goes from distance 50 to 100, so the
            ' state captured at MouseDown is put back.
            Dim newPosition As Integer = Math.Sqrt(CheckBoxPercee.Left ^ 2 + CheckBoxPercee.Top ^ 2)
            ' Comparer la nouvelle position avec la position initiale
            If initialPosition <> newPosition Then
                ' Si la position a changé, rétablir l'état initial de la case
                CheckBoxPercee.Checked = initialCheckedState
            End If
        End If
    End Sub

    ''' <summary>
    ''' The right edge is tested first, so a press near the bottom-right corner resizes the width,
    ''' not the height.
    ''' </summary>
    Private Sub NotesTextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles NotesTextBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                ' Width resize starts from this pointer X and this width; MouseMove adds the
                ' pointer's later travel to startWidth.
                startX = e.X
                startWidth = NotesTextBox.Width
            ElseIf IsNearLebas(sender, e.Y) Then
                ' Commencer le redimensionnement 
                isResizingV = True
                ' Height resize uses the same idea on the vertical axis with startY and
                ' startHeight.
                startY = e.Y
                startHeight = NotesTextBox.Height
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carries out the mode chosen at MouseDown, or, with no mode active, only updates the cursor
    ''' to show what a press would do.
    ''' </summary>
    Private Sub NotesTextBox_MouseMove(sender As Object, e As MouseEventArgs) Handles NotesTextBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        With NotesTextBox
            If isResizing Then
                ' Redimensionner la textbox selon le mouvement de la souris
                Dim newWidth = startWidth + (e.X - startX)
                ' Width changes are applied only above 30 pixels, so the notes box can't be shrunk
                ' to nothing.
                If newWidth > 30 Then
                    .Width = newWidth
                End If

            ElseIf isResizingV Then
                ' Redimensionner la textbox selon le mouvement de la souris
                Dim newHeight = startHeight + (e.Y - startY)
                ' Heights of zero or less are ignored; the height formula works like the width
                ' one, from startHeight and the pointer's vertical travel.
                If newHeight > 0 Then
                    .Height = newHeight
                End If


            ElseIf isDragging Then
                ' Déplacer la textbox selon le mouvement de la souris
                NotesLabel.BringToFront()
                ' The label is brought forward first and the text box last, so the text box ends
                ' up on top of its label and of any other control it crosses.
                NotesTextBox.BringToFront()
                .Left = e.X + .Left - offsetX
                .Top = e.Y + .Top - offsetY
                ' The label gets the same change as the text box, so the caption stays in place
                ' above the notes field.
                NotesLabel.Left = e.X + NotesLabel.Left - offsetX
                NotesLabel.Top = e.Y + NotesLabel.Top - offsetY
            Else
                ' Afficher le curseur approprié
                If IsNearRightEdge(sender, e.X) Then
                    ' Cursor hints follow the same order as MouseDown: right edge, then bottom
                    ' edge, then move.
                    .Cursor = Cursors.SizeWE
                ElseIf IsNearLebas(sender, e.Y) Then
                    .Cursor = Cursors.SizeNS
                Else
                    .Cursor = Cursors.SizeAll
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each mode is checked and cleared separately; only the values the operation changed are
    ''' saved.
    ''' </summary>
    Private Sub NotesTextBox_MouseUp(sender As Object, e As MouseEventArgs) Handles NotesTextBox.MouseUp
        If isDragging Then
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "NotesTextBox", "left", NotesTextBox.Left)
            SaveSetting("RalroNia", "NotesTextBox", "top", NotesTextBox.Top)
            SaveSetting("RalroNia", "NotesLabel", "left", NotesLabel.Left)
            SaveSetting("RalroNia", "NotesLabel", "top", NotesLabel.Top)
            ' Width and height are saved under their own keys, so a later load can restore either
            ' one alone.
            isDragging = False
        End If
        If isResizing Then
            isResizing = False
            SaveSetting("RalroNia", "NotesTextBox", "width", NotesTextBox.Width)
        End If
        If isResizingV Then
            isResizingV = False
            SaveSetting("RalroNia", "NotesTextBox", "height", NotesTextBox.Height)
        End If
    End Sub

    ''' <summary>
    ''' Same choice between width resize and move as the notes box, without a height mode.
    ''' </summary>
    Private Sub TxtBoxDateAcq_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtBoxDateAcq.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                startWidth = TxtBoxDateAcq.Width
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resizing the acquisition date box also moves DateTimePicker1, and dragging it carries
    ''' Label13 and the picker with it.
    ''' </summary>
    Private Sub TxtBoxDateAcq_MouseMove(sender As Object, e As MouseEventArgs) Handles TxtBoxDateAcq.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            With TxtBoxDateAcq
                Dim newWidth = startWidth + (e.X - startX)
                ' Calculer la distance entre le bord droit de la TextBox et le bord gauche du DateTimePicker
                Dim diff As Integer = DateTimePicker1.Left - (TxtBoxDateAcq.Left + TxtBoxDateAcq.Width)

                ' diff is the gap between the box's right edge and the picker, measured before the
                ' width changes; with Left 100, Width 150 and picker Left 260, diff is 10, and a
                ' new width of 180 moves the picker to 290.
                If newWidth > 10 Then
                    .Width = newWidth
                    ' Repositionner le DateTimePicker en ajustant la distance
                    DateTimePicker1.Left = TxtBoxDateAcq.Left + TxtBoxDateAcq.Width + diff
                End If
            End With
        ElseIf isDragging Then
            'Deplacement
            Label13.BringToFront()
            ' Label13 and the picker are raised before the text box, so the box is drawn on top
            ' when the three overlap other controls.
            DateTimePicker1.BringToFront()
            With TxtBoxDateAcq
                .BringToFront()
                .Left = e.X + .Left - offsetX
                .Top = e.Y + .Top - offsetY
            End With
            ' Label and picker get the same change as the box, keeping the date group together.
            Label13.Left = e.X + Label13.Left - offsetX
            Label13.Top = e.Y + Label13.Top - offsetY
            DateTimePicker1.Left = e.X + DateTimePicker1.Left - offsetX
            DateTimePicker1.Top = e.Y + DateTimePicker1.Top - offsetY
        Else
            ' Afficher le curseur approprié
            If IsNearRightEdge(sender, e.X) Then
                TxtBoxDateAcq.Cursor = Cursors.SizeWE
            Else
                TxtBoxDateAcq.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' A drag saves all three controls of the date group.
    ''' </summary>
    Private Sub TxtBoxDateAcq_MouseUp(sender As Object, e As MouseEventArgs) Handles TxtBoxDateAcq.MouseUp
        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "TxtBoxDateAcq", "left", TxtBoxDateAcq.Left)
            SaveSetting("RalroNia", "TxtBoxDateAcq", "top", TxtBoxDateAcq.Top)
            SaveSetting("RalroNia", "Label13", "left", Label13.Left)
            SaveSetting("RalroNia", "Label13", "top", Label13.Top)
            SaveSetting("RalroNia", "DateTimePicker1", "left", DateTimePicker1.Left)
            SaveSetting("RalroNia", "DateTimePicker1", "top", DateTimePicker1.Top)
        End If
        If isResizing Then
            isResizing = False
            SaveSetting("RalroNia", "TxtBoxDateAcq", "width", TxtBoxDateAcq.Width)
            ' A resize also moved the picker, so its left is saved along with the new width.
            SaveSetting("RalroNia", "DateTimePicker1", "left", DateTimePicker1.Left)
        End If
    End Sub

    ''' <summary>
    ''' Chooses between resize and move for the category combo from where the press lands, and
    ''' records the pointer and width needed for MouseMove.
    ''' </summary>
    Private Sub ComboBoxCategorie_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBoxCategorie.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            ' Commencer le redimensionnement 
            If IsNearRightEdge(sender, e.X) Then

                isResizing = True
                startX = e.X
                startWidth = ComboBoxCategorie.Width

                ' Sets the form cursor to show a width resize for as long as the button is held.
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

    ''' <summary>
    ''' Resizing keeps Button9 at its gap to the combo's right edge; dragging moves Label12 and
    ''' Button9 along with the combo.
    ''' </summary>
    Private Sub ComboBoxCategorie_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboBoxCategorie.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        With ComboBoxCategorie
            If isResizing Then

                Dim newWidth = startWidth + (e.X - startX)
                ' Calculer la distance entre le bord droit de la ComboBox et le bord gauche du bouton
                Dim diff As Integer = Button9.Left - (ComboBoxCategorie.Left + ComboBoxCategorie.Width)

                ' Widths of 50 or less are ignored, a larger minimum than the text boxes use; the
                ' gap diff is computed from the current width before the new one is applied.
                If newWidth > 50 Then
                    .Width = newWidth
                    ' Repositionner le bouton en ajustant la distance
                    Button9.Left = ComboBoxCategorie.Left + ComboBoxCategorie.Width + diff
                End If
            ElseIf isDragging Then
                Label12.BringToFront()
                Button9.BringToFront()

                ' The combo is brought forward last, so it is drawn above its label and button.
                .BringToFront()
                .Left = e.X + .Left - offsetX
                .Top = e.Y + .Top - offsetY
                Label12.Left = e.X + Label12.Left - offsetX
                Label12.Top = e.Y + Label12.Top - offsetY
                Button9.Left = e.X + Button9.Left - offsetX
                Button9.Top = e.Y + Button9.Top - offsetY

            Else
                ' Afficher le curseur approprié
                If IsNearRightEdge(sender, e.X) Then
                    .Cursor = Cursors.SizeWE
                Else
                    .Cursor = Cursors.SizeAll
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Releasing the button ends the operation through the shared end routine.
    ''' </summary>
    Private Sub ComboBoxCategorie_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBoxCategorie.MouseUp
        FinDragging_FinResizing_categorie()
    End Sub
    ''' <summary>
    ''' Leaving the combo also ends the operation; since the end routine clears the flags it checks,
    ''' a second call after MouseUp does nothing.
    ''' </summary>
    Private Sub ComboBoxCategorie_MouseLeave(sender As Object, e As EventArgs) Handles ComboBoxCategorie.MouseLeave
        FinDragging_FinResizing_categorie()
    End Sub


    ''' <summary>
    ''' Saves only what the active operation changed: a drag saves the combo, Label12 and Button9
    ''' positions; a resize saves the combo width and the button's new left.
    ''' </summary>
    Private Sub FinDragging_FinResizing_categorie()

        ' Clearing isDragging before saving stops any further MouseMove from moving the group.
        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "ComboBoxCategorie", "left", ComboBoxCategorie.Left)
            SaveSetting("RalroNia", "ComboBoxCategorie", "top", ComboBoxCategorie.Top)
            SaveSetting("RalroNia", "Label12", "left", Label12.Left)
            SaveSetting("RalroNia", "Label12", "top", Label12.Top)
            SaveSetting("RalroNia", "Button9", "left", Button9.Left)
            SaveSetting("RalroNia", "Button9", "top", Button9.Top)
        End If

        If isResizing Then
            isResizing = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "ComboBoxCategorie", "width", ComboBoxCategorie.Width)
            ' Button9 moved during the resize to keep its gap, so its left is saved again here.
            SaveSetting("RalroNia", "Button9", "left", Button9.Left)
        End If


    End Sub
    ''' <summary>
    ''' Same press logic as the category combo, applied to the material combo and its companions
    ''' MatièreLabel and Button12.
    ''' </summary>
    Private Sub MatièreComboBox_MouseDown(sender As Object, e As MouseEventArgs) Handles MatièreComboBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            ' Commencer le redimensionnement 
            If IsNearRightEdge(sender, e.X) Then

                isResizing = True
                startX = e.X
                startWidth = MatièreComboBox.Width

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

    ''' <summary>
    ''' Resizing keeps Button12 at its gap to the combo's right edge; dragging moves the label and
    ''' button by the same amount as the combo.
    ''' </summary>
    Private Sub MatièreComboBox_MouseMove(sender As Object, e As MouseEventArgs) Handles MatièreComboBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            With MatièreComboBox
                Dim newWidth = startWidth + (e.X - startX)
                ' Calculer la distance entre le bord droit de la ComboBox et le bord gauche du bouton
                Dim diff As Integer = Button12.Left - (.Left + .Width)

                ' The 50-pixel minimum applies here too; diff is taken from the width before it
                ' changes.
                If newWidth > 50 Then
                    .Width = newWidth
                    ' Repositionner le bouton en ajustant la distance
                    Button12.Left = .Left + .Width + diff
                End If
            End With
        ElseIf isDragging Then
            ' The label and button are raised before the combo, so the combo ends up in front.
            MatièreLabel.BringToFront()
            Button12.BringToFront()
            With MatièreComboBox
                .BringToFront()
                .Left = e.X + .Left - offsetX
                .Top = e.Y + .Top - offsetY
            End With
            MatièreLabel.Left = e.X + MatièreLabel.Left - offsetX
            MatièreLabel.Top = e.Y + MatièreLabel.Top - offsetY
            Button12.Left = e.X + Button12.Left - offsetX
            Button12.Top = e.Y + Button12.Top - offsetY

        Else
            ' Afficher le curseur approprié
            If IsNearRightEdge(sender, e.X) Then
                MatièreComboBox.Cursor = Cursors.SizeWE
            Else
                MatièreComboBox.Cursor = Cursors.SizeAll
            End If
        End If

    End Sub

    ''' <summary>
    ''' MouseUp and MouseLeave both go through the same end routine, so the layout is saved however
    ''' the operation ends.
    ''' </summary>
    Private Sub MatièreComboBox_MouseUp(sender As Object, e As MouseEventArgs) Handles MatièreComboBox.MouseUp
        FinDragging_FinResizing_matiere()
    End Sub
    Private Sub MatièreComboBox_MouseLeave(sender As Object, e As EventArgs) Handles MatièreComboBox.MouseLeave
        FinDragging_FinResizing_matiere()
    End Sub

    ''' <summary>
    ''' Same flag-guarded save as the category routine, using the material combo's controls.
    ''' </summary>
    Private Sub FinDragging_FinResizing_matiere()

        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "MatièreComboBox", "left", MatièreComboBox.Left)
            SaveSetting("RalroNia", "MatièreComboBox", "top", MatièreComboBox.Top)
            SaveSetting("RalroNia", "MatièreLabel", "left", MatièreLabel.Left)
            SaveSetting("RalroNia", "MatièreLabel", "top", MatièreLabel.Top)
            SaveSetting("RalroNia", "Button12", "left", Button12.Left)
            SaveSetting("RalroNia", "Button12", "top", Button12.Top)
        End If

        If isResizing Then
            isResizing = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "MatièreComboBox", "width", MatièreComboBox.Width)
            ' The button's left is saved because it moved while the combo was resized.
            SaveSetting("RalroNia", "Button12", "left", Button12.Left)
        End If


    End Sub
    ''' <summary>
    ''' Same press logic as the other combos, for the country combo with PaysLabel and Button6.
    ''' </summary>
    Private Sub PaysComboBox_MouseDown(sender As Object, e As MouseEventArgs) Handles PaysComboBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            ' Commencer le redimensionnement 
            If IsNearRightEdge(sender, e.X) Then

                isResizing = True
                startX = e.X
                startWidth = PaysComboBox.Width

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

    ''' <summary>
    ''' Resizing moves Button6 to keep its gap; dragging moves PaysLabel and Button6 with the combo.
    ''' </summary>
    Private Sub PaysComboBox_MouseMove(sender As Object, e As MouseEventArgs) Handles PaysComboBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            With PaysComboBox
                Dim newWidth = startWidth + (e.X - startX)
                ' Calculer la distance entre le bord droit de la ComboBox et le bord gauche du bouton
                Dim diff As Integer = Button6.Left - (PaysComboBox.Left + PaysComboBox.Width)

                ' Widths of 50 or less are ignored; with Left 200, Width 100 and Button6 Left 305,
                ' diff is 5, and a width of 130 puts the button at 335.
                If newWidth > 50 Then
                    .Width = newWidth
                    ' Repositionner le bouton en ajustant la distance
                    Button6.Left = PaysComboBox.Left + PaysComboBox.Width + diff
                End If
            End With
        ElseIf isDragging Then
            PaysLabel.BringToFront()
            Button6.BringToFront()
            With PaysComboBox
                .BringToFront()
                .Left = e.X + .Left - offsetX
                .Top = e.Y + .Top - offsetY
            End With
            PaysLabel.Left = e.X + PaysLabel.Left - offsetX
            PaysLabel.Top = e.Y + PaysLabel.Top - offsetY
            Button6.Left = e.X + Button6.Left - offsetX
            Button6.Top = e.Y + Button6.Top - offsetY

        Else
            ' Afficher le curseur approprié
            If IsNearRightEdge(sender, e.X) Then
                PaysComboBox.Cursor = Cursors.SizeWE
            Else
                PaysComboBox.Cursor = Cursors.SizeAll
            End If
        End If

    End Sub

    ''' <summary>
    ''' Release and leave share the same end routine, as for the other combos.
    ''' </summary>
    Private Sub PaysComboBox_MouseUp(sender As Object, e As MouseEventArgs) Handles PaysComboBox.MouseUp
        FinDragging_FinResizing_pays()
    End Sub
    Private Sub PaysComboBox_MouseLeave(sender As Object, e As EventArgs) Handles PaysComboBox.MouseLeave
        FinDragging_FinResizing_pays()
    End Sub

    ''' <summary>
    ''' Saves the country group's positions after a drag, or the combo width and the button's left
    ''' after a resize.
    ''' </summary>
    Private Sub FinDragging_FinResizing_pays()

        If isDragging Then
            isDragging = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "PaysComboBox", "left", PaysComboBox.Left)
            SaveSetting("RalroNia", "PaysComboBox", "top", PaysComboBox.Top)
            SaveSetting("RalroNia", "PaysLabel", "left", PaysLabel.Left)
            SaveSetting("RalroNia", "PaysLabel", "top", PaysLabel.Top)
            SaveSetting("RalroNia", "Button6", "left", Button6.Left)
            SaveSetting("RalroNia", "Button6", "top", Button6.Top)
        End If

        If isResizing Then
            isResizing = False
            Cursor = Cursors.Default
            SaveSetting("RalroNia", "PaysComboBox", "width", PaysComboBox.Width)
            ' Needed because the resize shifted Button6.
            SaveSetting("RalroNia", "Button6", "left", Button6.Left)
        End If


    End Sub
    ''' <summary>
    ''' Same press logic as the other combos, for the colour combo.
    ''' </summary>
    Private Sub CouleurComboBox_MouseDown(sender As Object, e As MouseEventArgs) Handles CouleurComboBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = MouseButtons.Left Then
            ' Commencer le redimensionnement 
            If IsNearRightEdge(sender, e.X) Then

                isResizing = True
                startX = e.X
                startWidth = CouleurComboBox.Width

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

    ''' <summary>
    ''' The colour combo moves together with EpoqueLabel and Button11, and resizing keeps Button11
    ''' at its gap.
    ''' </summary>
    Private Sub CouleurComboBox_MouseMove(sender As Object, e As MouseEventArgs) Handles CouleurComboBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        With CouleurComboBox
            If isResizing Then

                Dim newWidth = startWidth + (e.X - startX)
                ' Calculer la distance entre le bord droit de la ComboBox et le bord gauche du bouton
                Dim diff As Integer = Button11.Left - (CouleurComboBox.Left + CouleurComboBox.Width)

                ' The 50-pixel minimum applies; the gap is measured before the width changes.
                If newWidth > 50 Then
                    .Width = newWidth
                    ' Repositionner le bouton en ajustant la distance
                    Button11.Left = CouleurComboBox.Left + CouleurComboBox.Width + diff
                End If
            ElseIf isDragging Then
                ' The label and button are raised before the combo, so the combo is drawn in
                ' front.
                EpoqueLabel.BringToFront()
                Button11.BringToFront()

                .BringToFront()
                .Left = e.X + .Left - offsetX
                .Top = e.Y + .Top - offsetY
                ' The same pointer change is applied to EpoqueLabel and Button11, keeping the
                ' colour group's spacing.
                EpoqueLabel.Left = e.X + EpoqueLabel.Left - offsetX
                EpoqueLabel.Top = e.Y + EpoqueLabel.Top - offsetY
                Button11.Left = e.X + Button11.Left - offsetX
                Button11.Top = e.Y + Button11.Top - offsetY

            Else
                ' Afficher le curseur approprié
                If IsNearRightEdge(sender, e.X) Then
                    .Cursor = Cursors.SizeWE
                Else
                    .Cursor = Cursors.SizeAll
                End If
            End If
        End With
    End Sub


End Class
