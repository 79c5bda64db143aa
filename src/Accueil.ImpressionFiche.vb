' Prints the current record sheet and handles the form's link field, menu commands and a set of
' machine, text and web helpers. pDoc_PrintPage lays out page one from the form's controls: both
' coin images, a header frame, then pairs of fields in two columns, each shown or hidden by a
' saved setting. It ends with the notes text, which flows onto further pages through the shared
' field currentCharIndex. The link label, its edit box and ButtonEditer switch visibility
' together, driven by LIEN_VISIBLE and AUTORISER_DRAG. The remaining functions read disk and BIOS
' serial numbers over WMI, compact a number into a short digit string, and test web pages.
Imports System
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Drawing.Printing
Imports Renci.SshNet

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Navigator dialog; Button1_Click_11 sets its ADRESSE_A_LANCER before showing it modally.
    ''' </summary>
    Public FrmNAV As frm_Navigateur
    ''' <summary>
    ''' When False, the link label and the link edit box stay hidden in every visibility switch
    ''' below, because they are set to this value rather than to True.
    ''' </summary>
    Public LIEN_VISIBLE As Boolean = True
    ''' <summary>
    ''' When True, txtLien_Click ignores a click if the label has moved away from initialPosition.
    ''' </summary>
    Public AUTORISER_DRAG As Boolean
    ''' <summary>
    ''' Reference distance of txtLien from the form origin, compared with the label's current
    ''' position in txtLien_Click.
    ''' </summary>
    Private initialPosition As Integer
    ''' <summary>
    ''' Character offset into the notes text already printed: 0 means the next PrintPage call draws
    ''' page one, and any other value means a continuation page holding only notes.
    ''' </summary>
    Dim currentCharIndex As Integer
    ''' <summary>
    ''' Font and brush for the notes text; pDoc_PrintPage uses these fields, not its local fonts,
    ''' for the notes.
    ''' </summary>
    Dim drawFont As Font
    Dim drawBrush As SolidBrush

    ''' <summary>
    ''' Controls read by the print routine and by the link handlers below.
    ''' </summary>
    Friend WithEvents txtboxPoid As TextBox
    Friend WithEvents TxtboxDiametre As TextBox
    Friend WithEvents CheckBoxPossession As CheckBox
    Friend WithEvents TextBoxGraveur As TextBox
    Friend WithEvents ValeurEstimeeTextBox As TextBox
    Friend WithEvents txtLien As Label
    Friend WithEvents ButtonEditer As Button
    Friend WithEvents TextBoxLien As TextBox

    ''' <summary>
    ''' Called once per page; setting e.HasMorePages to True makes the print document call it again,
    ''' and currentCharIndex tells the call which page it is on.
    ''' </summary>
    Private Sub pDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pDoc.PrintPage
        Try


            ' PaperSize is in hundredths of an inch, the same unit the print Graphics uses by
            ' default, so these sizes are used directly as coordinates.
            Dim PaperWidth As Integer = pDoc.DefaultPageSettings.PaperSize.Width
            Dim PaperHeight As Integer = pDoc.DefaultPageSettings.PaperSize.Height
            Dim x_Marge_Gauche As Integer
            Dim x_Marge_Droite As Integer
            Dim Font_LibelleChamps As Font
            Dim Font_ValeurChamps As Font
            Font_LibelleChamps = New Font("Arial", 12, FontStyle.Bold)
            Font_ValeurChamps = New Font("Arial", 12, FontStyle.Regular)
            Dim w_Image_Avers_Ajustee As Integer = 0
            Dim w_Image_Revers_Ajustee As Integer = 0
            Dim Hauteur_Max_Image As Integer
            Dim Texte_Metal As String
            Dim libelle_Que_Epoque_Graveur As String
            Dim Libelle_Condition_Potin As String
            Dim Texte_Poid As String
            Dim Texte_Particularite As String
            Dim i_ListItem As Integer
            ' Only entries 1 to 28 are loaded from the settings; the others stay False.
            Dim b_IsItemListChecked(30) As Boolean
            For i_ListItem = 1 To 28
                ' Str puts a leading space before a positive number, so the key read is "HFR 1"
                ' and not "HFR1"; a missing key defaults to True, so a field prints until it is
                ' unticked.
                b_IsItemListChecked(i_ListItem) = GetSetting("DataHh", "ListItem", "HFR" & Str(i_ListItem), True)
            Next i_ListItem

            Dim from_y As Single = 0

            ' Page one carries the images, the header frame and the fields; later pages only
            ' continue the notes.
            If currentCharIndex = 0 Then 'PAGE 1

                If AversPictureBox.Image IsNot Nothing Then
                    Dim ScaleImgAvers As Single = 1
                    Dim w_Image_Avers As Integer
                    Dim h_Image_Avers As Integer
                    ' Scales the image down only when it is taller than a quarter of the page, and
                    ' never scales it up. On a 1100-high page a 600-high image gets 275/600 ≈
                    ' 0.458, which gives a drawn height of 275.
                    If AversPictureBox.Image.Height > PaperHeight * 1 / 4 Then ScaleImgAvers = (1 / 4 * PaperHeight) / (AversPictureBox.Image.Height)
                    h_Image_Avers = AversPictureBox.Image.Height * ScaleImgAvers
                    w_Image_Avers = AversPictureBox.Image.Width * ScaleImgAvers
                    w_Image_Avers_Ajustee = AversPictureBox.Image.Height * ScaleImgAvers
                    ' Centres the obverse in the left half. With a width of 850 and a scaled size
                    ' of 275, (850 - 550) / 3 = 100.
                    x_Marge_Gauche = (PaperWidth - (2 * w_Image_Avers_Ajustee)) / 3
                    e.Graphics.DrawImage(AversPictureBox.Image, x_Marge_Gauche, 130, w_Image_Avers_Ajustee, h_Image_Avers)

                End If
                If ReversPictureBox.Image IsNot Nothing Then
                    Dim ScaleImgRevers As Single = 1
                    Dim w_Image_Revers As Integer
                    Dim h_Image_Revers As Integer

                    If ReversPictureBox.Image.Height > PaperHeight * 1 / 4 Then ScaleImgRevers = (1 / 4 * PaperHeight) / (ReversPictureBox.Image.Height)

                    h_Image_Revers = ReversPictureBox.Image.Height * ScaleImgRevers
                    w_Image_Revers = ReversPictureBox.Image.Width * ScaleImgRevers
                    w_Image_Revers_Ajustee = ReversPictureBox.Image.Height * ScaleImgRevers
                    ' With the same numbers, (1700 - 275) / 3 = 475, which places the reverse to
                    ' the right of centre.
                    x_Marge_Droite = (2 * PaperWidth - w_Image_Revers_Ajustee) / 3
                    e.Graphics.DrawImage(ReversPictureBox.Image, x_Marge_Droite, 130, w_Image_Revers, h_Image_Revers)
                End If
                ' Takes the larger of the two scaled heights, so the first text row starts below
                ' the taller image; a missing image adds 0.
                Hauteur_Max_Image = max(w_Image_Avers_Ajustee, w_Image_Revers_Ajustee)
                ' With no image at all, the field rows start at y = 130, just under the header
                ' frame.
                If AversPictureBox.Image Is Nothing And ReversPictureBox.Image Is Nothing Then
                    Hauteur_Max_Image = 0
                    x_Marge_Gauche = PaperWidth / 2
                End If
                ' Sans pays ni époque, les rangées suivantes commencent là, sous les images.
                from_y = Hauteur_Max_Image + 130


                Dim Lib_Ident As String
                Dim VfpAn As String
                Dim NbreEspc_Valeur_Fin_Ligne As Integer
                VfpAn = Valeur_facialeTextBox.Text & " (" & AnnéeTextBox.Text & ")"
                ' Pads the ID so that face value and year end up near the right of the frame:
                ' shorter text gets more spaces. "5 (1960)" has 8 characters, so -8.8 + 50 gives
                ' Int(41.2) = 41 spaces. Text of 41 characters would give 4, which the next line
                ' raises to 5.
                NbreEspc_Valeur_Fin_Ligne = Int(-1.1 * Len(VfpAn) + 50)
                If NbreEspc_Valeur_Fin_Ligne < 5 Then NbreEspc_Valeur_Fin_Ligne = 5

                Lib_Ident = " Fiche n° " & IDTextBox.Text & Space(NbreEspc_Valeur_Fin_Ligne) & VfpAn

                Dim FontCadre As New Font("Arial", 14, System.Drawing.FontStyle.Bold)
                Dim SolidBrushCadre As New SolidBrush(Color.MidnightBlue)
                Dim gaucheCadre As Single = 60
                Dim hautCadre As Single = 80
                Dim largeurCadre As Single = 700
                Dim hauteurCadre As Single = 25
                ' Header frame at a fixed position and size, the same on every paper size.
                Dim drawRectangleF As RectangleF = New RectangleF(gaucheCadre, hautCadre, largeurCadre, hauteurCadre)
                Dim drawRectanglePen As Pen = New Pen(Color.DarkGray)

                e.Graphics.DrawRectangle(drawRectanglePen, gaucheCadre, hautCadre, largeurCadre, hauteurCadre)
                Dim drawFormatDroit As New StringFormat
                drawFormatDroit.Alignment = StringAlignment.Near 'médian, près, loin
                TexteDansCadre(e.Graphics, Lib_Ident, FontCadre, SolidBrushCadre, drawRectangleF, drawFormatDroit)

                ' Each row below follows one pattern: the left field puts its label at x = 100 and
                ' its value at x = 120, 20 lower. The right field uses column 400 when the left
                ' field is shown, otherwise it moves to column 100. The row then advances by 50
                ' only if either field was printed.
                If b_IsItemListChecked(2) = True Then
                    TexteEnPoint(e.Graphics, "Pays:", Font_LibelleChamps, Brushes.Blue, 100, Hauteur_Max_Image + 130)
                    TexteEnPoint(e.Graphics, PaysComboBox.Text, Font_ValeurChamps, Brushes.Black, 120, Hauteur_Max_Image + 150)
                End If
                If b_IsItemListChecked(13) = True Then
                    ' A non-empty custom label replaces the default French one; the same rule
                    ' applies to the graveur, condition, métal, poids and particularité labels
                    ' below.
                    If Not LIBELLE_EPOQUE = "" Then
                        libelle_Que_Epoque_Graveur = LIBELLE_EPOQUE & ":"
                    Else
                        libelle_Que_Epoque_Graveur = "Epoque:"
                    End If
                    Dim Col_Lib As Integer
                    If b_IsItemListChecked(2) = True Then
                        Col_Lib = 400
                    Else
                        Col_Lib = 100
                    End If
                    TexteEnPoint(e.Graphics, libelle_Que_Epoque_Graveur, Font_LibelleChamps, Brushes.Blue, Col_Lib, Hauteur_Max_Image + 130)
                    TexteEnPoint(e.Graphics, CouleurComboBox.Text, Font_ValeurChamps, Brushes.Black, Col_Lib + 20, Hauteur_Max_Image + 150)
                End If
                ' With both images at a scaled height of 275, the first row is at 405 and the next
                ' one at 455.
                If b_IsItemListChecked(2) = True Or b_IsItemListChecked(13) = True Then from_y = Hauteur_Max_Image + 130 + 50

                If b_IsItemListChecked(4) = True Then
                    TexteEnPoint(e.Graphics, "Devise:", Font_LibelleChamps, Brushes.Blue, 100, from_y)
                    TexteEnPoint(e.Graphics, DevisesComboBox.Text, Font_ValeurChamps, Brushes.Black, 120, from_y + 20)
                End If
                If b_IsItemListChecked(14) = True Then
                    If Not LIBELLE_GRAVEUR = "" Then
                        libelle_Que_Epoque_Graveur = LIBELLE_GRAVEUR & ":"
                    Else
                        libelle_Que_Epoque_Graveur = "Graveur:"
                    End If
                    Dim Col_Lib As Integer
                    If b_IsItemListChecked(4) = True Then
                        Col_Lib = 400
                    Else
                        Col_Lib = 100
                    End If
                    TexteEnPoint(e.Graphics, libelle_Que_Epoque_Graveur, Font_LibelleChamps, Brushes.Blue, Col_Lib, from_y)
                    TexteEnPoint(e.Graphics, TextBoxGraveur.Text, Font_ValeurChamps, Brushes.Black, Col_Lib + 20, from_y + 20)
                End If
                If b_IsItemListChecked(4) = True Or b_IsItemListChecked(14) = True Then from_y += 50
                If b_IsItemListChecked(9) = True Then
                    If Not LIBELLE_CONDITION = "" Then
                        Libelle_Condition_Potin = LIBELLE_CONDITION & ":"
                    Else
                        Libelle_Condition_Potin = "Condition:"
                    End If
                    TexteEnPoint(e.Graphics, Libelle_Condition_Potin, Font_LibelleChamps, Brushes.Blue, 100, from_y)
                    TexteEnPoint(e.Graphics, ComboBoxEtat.Text, Font_ValeurChamps, Brushes.Black, 120, from_y + 20)
                End If
                If b_IsItemListChecked(15) = True Then
                    If Not LIBELLE_METAL = "" Then
                        Texte_Metal = LIBELLE_METAL & ":"
                    Else
                        Texte_Metal = "Métal:"
                    End If
                    Dim Col_Lib As Integer
                    If b_IsItemListChecked(9) = True Then
                        Col_Lib = 400
                    Else
                        Col_Lib = 100
                    End If
                    TexteEnPoint(e.Graphics, Texte_Metal, Font_LibelleChamps, Brushes.Blue, Col_Lib, from_y)
                    TexteEnPoint(e.Graphics, MatièreComboBox.Text, Font_ValeurChamps, Brushes.Black, Col_Lib + 20, from_y + 20)
                End If
                If b_IsItemListChecked(9) = True Or b_IsItemListChecked(15) = True Then from_y += 50

                If b_IsItemListChecked(17) = True Then
                    If Not LIBELLE_POID = "" Then
                        Texte_Poid = LIBELLE_POID & ":"
                    Else
                        Texte_Poid = "Poids:"
                    End If
                    TexteEnPoint(e.Graphics, Texte_Poid, Font_LibelleChamps, Brushes.Blue, 100, from_y)
                    TexteEnPoint(e.Graphics, txtboxPoid.Text, Font_ValeurChamps, Brushes.Black, 120, from_y + 20)
                End If
                If b_IsItemListChecked(16) = True Then
                    Dim Col_Lib As Integer
                    If b_IsItemListChecked(17) = True Then
                        Col_Lib = 400
                    Else
                        Col_Lib = 100
                    End If
                    TexteEnPoint(e.Graphics, "Diamètre:", Font_LibelleChamps, Brushes.Blue, Col_Lib, from_y)
                    TexteEnPoint(e.Graphics, TxtboxDiametre.Text, Font_ValeurChamps, Brushes.Black, Col_Lib + 20, from_y + 20)
                End If
                If b_IsItemListChecked(17) = True Or b_IsItemListChecked(16) = True Then from_y += 50

                If b_IsItemListChecked(10) = True Then
                    TexteEnPoint(e.Graphics, "Valeur estimée:", Font_LibelleChamps, Brushes.Blue, 100, from_y)
                    ' The currency symbol is appended after the amount; the purchase price on this
                    ' row does the same.
                    TexteEnPoint(e.Graphics, ValeurEstimeeTextBox.Text & " " & SYMBOLE_DEVISE, Font_ValeurChamps, Brushes.Black, 120, from_y + 20)
                End If
                If b_IsItemListChecked(11) = True Then
                    Dim Col_Lib As Integer
                    If b_IsItemListChecked(10) = True Then
                        Col_Lib = 400
                    Else
                        Col_Lib = 100
                    End If
                    TexteEnPoint(e.Graphics, "Prix d'achat:", Font_LibelleChamps, Brushes.Blue, Col_Lib, from_y)
                    TexteEnPoint(e.Graphics, PrixAchatTextBox.Text & " " & SYMBOLE_DEVISE, Font_ValeurChamps, Brushes.Black, Col_Lib + 20, from_y + 20)
                End If
                If b_IsItemListChecked(10) = True Or b_IsItemListChecked(11) = True Then from_y += 50


                If b_IsItemListChecked(1) = True Then
                    TexteEnPoint(e.Graphics, "Possession:", Font_LibelleChamps, Brushes.Blue, 100, from_y)
                    Dim possession As String
                    If CheckBoxPossession.Checked = True Then
                        possession = "Oui"
                    Else
                        possession = "Non"
                    End If
                    TexteEnPoint(e.Graphics, possession, Font_ValeurChamps, Brushes.Black, 120, from_y + 20)
                End If
                If b_IsItemListChecked(8) = True Then
                    If Not LIBELLE_PARTICULARITE = "" Then
                        Texte_Particularite = LIBELLE_PARTICULARITE & ":"
                    Else
                        Texte_Particularite = "Particularité:"
                    End If
                    Dim Col_Lib As Integer
                    If b_IsItemListChecked(1) = True Then
                        Col_Lib = 400
                    Else
                        Col_Lib = 100
                    End If
                    TexteEnPoint(e.Graphics, Texte_Particularite, Font_LibelleChamps, Brushes.Blue, Col_Lib, from_y)
                    TexteEnPoint(e.Graphics, TextBoxParticularite.Text, Font_ValeurChamps, Brushes.Black, Col_Lib + 20, from_y + 20)
                End If
                If b_IsItemListChecked(8) = True Or b_IsItemListChecked(1) = True Then from_y += 50

                ' Only the heading is drawn here; the notes themselves are drawn after the
                ' page-one block, so they also appear on continuation pages.
                If b_IsItemListChecked(28) = True Then
                    TexteEnPoint(e.Graphics, "Commentaires:", Font_LibelleChamps, Brushes.Blue, 100, from_y)
                End If
                ' Leaves 30 units between the heading and the notes box.
                from_y = from_y + 30
            Else
                ' Continuation pages start the notes at the top, level with the header frame of
                ' page one.
                from_y = 80
            End If

            ' When field 28 is off, HasMorePages keeps its default and the document prints one
            ' page.
            If b_IsItemListChecked(28) Then
                Dim gaucheNotes As Single = 75
                Dim largeurNotes As Single = PaperWidth - 150
                ' The box spans the width minus 75 on each side, and its height runs to 80 above
                ' the page bottom. With a height of 1100 and from_y = 600 that leaves 420.
                Dim drawRectangleF As New RectangleF(gaucheNotes, from_y, largeurNotes, PaperHeight - from_y - 100 + 20)
                Dim drawText As String
                Dim CharsFitted As Integer
                Dim LinesFilled As Integer
                Dim drawFormat As New StringFormat

                drawText = NotesTextBox.Text
                drawFormat.Alignment = StringAlignment.Near 'médian, près, loin
                ' LineLimit keeps only whole lines in the box and word trimming breaks between
                ' words, so the measured count ends on a line boundary.
                drawFormat.FormatFlags = StringFormatFlags.LineLimit
                drawFormat.Trimming = StringTrimming.Word
                ' The count returned in CharsFitted decides both the slice drawn next and how far
                ' currentCharIndex advances, so the next page resumes exactly where this one
                ' stopped.
                MesurerDansCadre(e.Graphics, drawText.Substring(currentCharIndex), drawFont, drawRectangleF.Size, _
                    drawFormat, CharsFitted, LinesFilled)
                TexteDansCadre(e.Graphics, drawText.Substring(currentCharIndex, CharsFitted), drawFont, _
                    drawBrush, drawRectangleF, drawFormat)
                currentCharIndex += CharsFitted

                If currentCharIndex < drawText.Length Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                    ' Resetting to 0 makes the next print job start again at page one; without it,
                    ' a later print would begin as a continuation page.
                    currentCharIndex = 0
                End If
            End If
        Catch ex As Exception


        End Try
    End Sub
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Impression.ShowDialog()
    End Sub
    Private Sub ImprimerLaFicheCouranteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        ImpressionUnitaire()
    End Sub
    Private Sub ImprimerLesFichesDeLaListeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ImpressionMultiple()
    End Sub
    Private Sub RenommerUneCollectionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RenommerUneCollectionToolStripMenuItem.Click
        RenommerCollection.ShowDialog()

    End Sub


    Private Sub Button1_Click_11(sender As Object, e As EventArgs)
        ' Sets the page the navigator opens before it is shown modally.
        FrmNAV.ADRESSE_A_LANCER = "http://www.lesfrancs.com"
        FrmNAV.ShowDialog()
    End Sub

    ''' <summary>
    ''' Extracts the text after the last dot. For "eeee.n" (6 characters) the scan from the end
    ''' finds "." at i = 1, and Mid(str, 6) shows "n". With no dot, PosPoint stays 0 and Mid starts
    ''' past the end, giving an empty string.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs)
        Dim str As String
        Dim suf As String
        Dim i As Integer
        Dim PosPoint As Integer = 0

        str = "eeee.n"
        For i = 0 To str.Length - 1
            If Mid(str, str.Length - i, 1) = "." Then
                PosPoint = i
                Exit For
            End If
        Next i
        suf = Mid(str, str.Length - PosPoint + 1)
        MsgBox(suf)
    End Sub
    Private Sub ButtonEditer_Click(sender As Object, e As EventArgs) Handles ButtonEditer.Click
        ' "+" means the link label is showing, so the click switches to editing; "-" switches back
        ' to the label.
        If ButtonEditer.Text = "+" Then
            TextBoxLien.Visible = LIEN_VISIBLE
            txtLien.Visible = False
            ButtonEditer.Text = "-"
        Else
            TextBoxLien.Visible = False
            txtLien.Visible = True
            ButtonEditer.Text = "+"
        End If

    End Sub
    Function IsConnectedToInternet() As Boolean

        ' Reports whether any network connection is available, not whether a given site can be
        ' reached.
        Return My.Computer.Network.IsAvailable

    End Function

    ''' <summary>
    ''' On leaving the edit box with text, the text moves into the label and the label is shown if
    ''' LIEN_VISIBLE is set; the button shows "+" only when the label is visible. Blank text keeps
    ''' the edit box open with "-".
    ''' </summary>
    Private Sub TextLien_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxLien.Validating
        If Not Trim(TextBoxLien.Text) = "" Then
            TextBoxLien.Visible = False
            txtLien.Text = TextBoxLien.Text
            txtLien.Visible = LIEN_VISIBLE
            If LIEN_VISIBLE = True Then
                ButtonEditer.Text = "+"
            Else
                ButtonEditer.Text = "-"
            End If
        Else
            'pas de lien
            'textlien=vide
            TextBoxLien.Visible = LIEN_VISIBLE
            txtLien.Visible = False
            ButtonEditer.Text = "-"
        End If

    End Sub
    Private Sub txtLien_Click(sender As Object, e As EventArgs) Handles txtLien.Click
        Dim DragCourant As Integer
        Dim str As String
        If AUTORISER_DRAG = True Then
            ' The label's distance from the form origin is rounded to an Integer; any difference
            ' from initialPosition means the label was dragged, so the click is ignored.
            DragCourant = Math.Sqrt((txtLien.Left) ^ 2 + (txtLien.Top) ^ 2)
            If initialPosition <> DragCourant Then
                Exit Sub
            End If
        End If
        str = Trim(txtLien.Text)
        ' AndAlso checks the length first, so Substring(0, 4) never runs on text shorter than 11
        ' characters. Web addresses go to LancerPageWeb3, and anything else is passed to the shell
        ' as a file or program, with failures ignored.
        If Len(str) > 10 AndAlso str.Substring(0, 4) = "http" Then
            Call LancerPageWeb3(str)
        Else
            Try
                System.Diagnostics.Process.Start(str)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub txtLien_TextChanged(sender As Object, e As EventArgs) Handles txtLien.TextChanged
        ' Mirrors the Validating handler for text set from code; clearing the text changes no
        ' visibility.
        If Not Trim(txtLien.Text) = "" Then
            TextBoxLien.Visible = False
            txtLien.Visible = LIEN_VISIBLE
            If LIEN_VISIBLE = True Then
                ButtonEditer.Text = "+"
            Else
                ButtonEditer.Text = "-"
            End If
        Else
            'pas de lien
        End If

    End Sub
    Private Sub SaisirManuellementToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub QuitterToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles QuitterToolStripMenuItem.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Lowercase letters are replaced first, then their UCase forms, so "Été" becomes "Ete". Only
    ''' the letters listed change; others such as ç or ü pass through unchanged.
    ''' </summary>
    Function SupprimerAccents(ByVal chaine As String) As String
        chaine = chaine.Replace("é", "e")
        chaine = chaine.Replace("è", "e")
        chaine = chaine.Replace("ê", "e")
        chaine = chaine.Replace("ë", "e")
        chaine = chaine.Replace("à", "a")
        chaine = chaine.Replace("â", "a")
        chaine = chaine.Replace("î", "i")
        chaine = chaine.Replace("ï", "i")
        chaine = chaine.Replace("ô", "o")
        chaine = chaine.Replace("ù", "u")
        chaine = chaine.Replace("û", "u")

        chaine = chaine.Replace(UCase("é"), UCase("e"))
        chaine = chaine.Replace(UCase("è"), UCase("e"))
        chaine = chaine.Replace(UCase("ê"), UCase("e"))
        chaine = chaine.Replace(UCase("ë"), UCase("e"))
        chaine = chaine.Replace(UCase("à"), UCase("a"))
        chaine = chaine.Replace(UCase("â"), UCase("a"))
        chaine = chaine.Replace(UCase("î"), UCase("i"))
        chaine = chaine.Replace(UCase("ï"), UCase("i"))
        chaine = chaine.Replace(UCase("ô"), UCase("o"))
        chaine = chaine.Replace(UCase("ù"), UCase("u"))
        chaine = chaine.Replace(UCase("û"), UCase("u"))

        Return chaine
    End Function

    ''' <summary>
    ''' Walks WMI associations from the current drive letter: logical disk, then partition, then
    ''' physical drive, then physical media, whose serial number is returned. Each For Each keeps
    ''' only the first association. The result is "vide" if the first lookup finds nothing, and
    ''' "err" on any exception.
    ''' </summary>
    Private Function GetDriveSerialNumber() As String

        Dim objEntry As Object
        Dim objItem As Object
        Dim objItem2 As Object = Nothing
        Dim rv As String     'retval
        Dim ld_DevideID As String
        rv = "vide"
        Try
            'Tous les disques, vert la base du disque, mais conditionne la requette qui suit

            Dim disque As String
            ' GetDirectoryRoot gives, for example, "C:\"; only the letter is kept, because the
            ' query adds the colon itself.
            disque = System.IO.Directory.GetDirectoryRoot(System.IO.Directory.GetCurrentDirectory)
            If disque.Length > 0 Then
                disque = Mid(disque, 1, 1)
            Else
                disque = Mid(My.Application.Info.DirectoryPath, 1, 1)
            End If
            If disque.Length = 0 Then Exit Try

            'Récupérer la class (objet) WMI Win32_LogicalDiskToPartition
            objEntry = GetObject("winmgmts:root\cimv2")
            ld_DevideID = disque
            rv = "vide"
            If Not (objEntry Is Nothing) Then
                ' Select all references to the collection for myLogicalDisk instance
                objItem = objEntry.ExecQuery("REFERENCES OF {Win32_LogicalDisk='" & ld_DevideID & ":'} WHERE ResultClass = Win32_LogicalDiskToPartition")
                ' Get the reference to Disk Partition of myLogicalDisk instance
                For Each objItem2 In objItem
                    objItem2 = GetObject("winmgmts:" & objItem2.Antecedent)
                    Exit For
                Next
                If Not objItem2 Is Nothing Then
                    'Instance de référence L'instance opérationelle Logical Disk is myObject
                    'La propriété "Antecedent" maintenant est le réferant formel dans l'instance opérationelle logique myLogicalDisk.
                    ld_DevideID = objItem2.DeviceId
                    objItem = objEntry.ExecQuery("REFERENCES OF {Win32_DiskPartition='" & ld_DevideID & "'} WHERE ResultClass=Win32_DiskDriveToDiskPartition")
                    For Each objItem2 In objItem
                        objItem2 = GetObject("winmgmts:" & objItem2.Antecedent)
                        Exit For
                    Next
                    ' Instance de référence L'instance opérationelle DiskPartition is myObject
                    ' La propriété "Antecedent" maintenant est le réferant formel dans l'instance opérationelle logique myDiskPartition.
                    ld_DevideID = objItem2.DeviceId
                    ' Select REFERENCES OF Win32_DiskPartition Component .
                    objItem = objEntry.ExecQuery("REFERENCES OF {Win32_PhysicalMedia='" & ld_DevideID & "'} WHERE ResultClass=Win32_DiskDrivePhysicalMedia")
                    For Each objItem2 In objItem
                        objItem2 = GetObject("winmgmts:" & objItem2.Antecedent)
                        Exit For
                    Next
                    ' Instance de référence L'instance opérationelle Physical Media is myObject
                    ' La propriété "Antecedent" maintenant est le réferant formel dans l'instance opérationelle logique Physical MediaS Diaquette physique dans l'instance opérationelle logique myPhysicalMedia.
                    rv = Trim(objItem2.SerialNumber)
                End If
            End If
        Catch ex As Exception
            rv = "err"
        End Try

        Return (rv)

    End Function

    'Me renvoie un numéro de hash à partir du Numéro
    Private Function transform(ByVal Num As String) As String
        'Le but est de compactifier au maximum
        Dim i As Integer
        ' Each character's code plus its position plus 2 is weighted by a power of ten, with the
        ' last character weighted 1. Sums over 9 carry into the next digit. For "12": (49+3)·10 +
        ' (50+4) = 574, then 574 + 11201813 = 11202387.
        Dim k As Integer
        Dim Carac As Integer
        Dim nNumerique As Double

        nNumerique = 0
        transform = ""
        If Num = "" Then Exit Function

        Try
            ' Keeps only the last 10 characters, so longer inputs that share an ending give the
            ' same result.
            If Num.Length > 10 Then Num = Mid(Num, Num.Length - 9, Num.Length)

            For i = 1 To Num.Length
                k = Num.Length - (i - 1)
                Carac = Asc(Mid(Num, i, 1)) + i + 2
                nNumerique = nNumerique + Carac * 10 ^ (k - 1)
            Next i
            ' Small totals are raised to at least 8 digits by this fixed offset.
            If nNumerique < 10000000 Then nNumerique = nNumerique + 11201813
            Dim NumHash As String

            NumHash = Trim(nNumerique.ToString("########################################"))
            If NumHash.Length > 8 Then
                ' Keeps the last 8 digits; an empty input returns "", and an exception leaves ""
                ' as well.
                NumHash = Mid(NumHash, NumHash.Length - 7, NumHash.Length)
            End If
            transform = NumHash
        Catch ex As Exception
        End Try

        Exit Function

    End Function

    ''' <summary>
    ''' Queries Win32_BIOS and keeps the serial number of the last instance returned. It gives ""
    ''' when there is none and "errb" on any exception.
    ''' </summary>
    Private Function GetBaseBoardSerialNumber() As String
        'Renvoie les informations internes de la carte mére.
        GetBaseBoardSerialNumber = ""
        Dim strComputer As String = "."

        Dim mobjWMIService As Object
        Dim colItems As Object
        Dim objItem As Object
        Dim s As Object = ""
        Try
            mobjWMIService = GetObject("winmgmts:\\" & strComputer & "\root\cimv2")
            colItems = mobjWMIService.ExecQuery("Select * from Win32_BIOS")
            For Each objItem In colItems
                s = objItem.SerialNumber.ToString
            Next
            GetBaseBoardSerialNumber = s
        Catch ex As Exception
            s = "errb"
            GetBaseBoardSerialNumber = s
            Exit Function
        End Try
    End Function


    ''' <summary>
    ''' Trims spaces, then strips every trailing "20" pair. For example, "AB2020 " becomes "AB",
    ''' "A202" stays "A202" and "2020" becomes "".
    ''' </summary>
    Private Function Supprimer20ADroite(ByVal st As String) As String
        st = Trim(st)
        While st.Length >= 2
            If Mid(st, st.Length - 1, 2) = "20" Then
                st = Mid(st, 1, st.Length - 2)
            Else
                Exit While
            End If
        End While
        Return (st)
    End Function

    ''' <summary>
    ''' Returns True only for an HTTP 200 answer within time_out milliseconds. Errors and timeouts
    ''' give False, and an error response is closed so its connection is released.
    ''' </summary>
    Function accespageTimeOut(ByVal url As String, ByVal time_out As Integer) As Boolean

        Dim resultat As Boolean
        resultat = False
        Try
            Dim req As Net.HttpWebRequest
            Dim rep As Net.HttpWebResponse

            req = Net.WebRequest.Create(url)
            req.Timeout = time_out

            rep = req.GetResponse

            If rep.StatusCode = Net.HttpStatusCode.OK Then resultat = True
            rep.Close()
        Catch ex As Net.WebException
            If ex.Response IsNot Nothing Then ex.Response.Close()
        Catch ex As Exception
        End Try
        Return resultat
    End Function

    '///////////////////////////////////////////////////////////////////////////////

    Function accespage_Async(ByVal param As Object) As Boolean

        Dim resultat As Boolean
        Dim url As String
        resultat = False
        ' param is late-bound and its first item is the URL. This read happens before the Try, so
        ' a bad param raises to the caller. No timeout is set here, so the library default
        ' applies.
        url = param(0)
        Try
            Dim req As Net.HttpWebRequest
            Dim rep As Net.HttpWebResponse

            req = Net.WebRequest.Create(url)

            rep = DirectCast(req.GetResponse, Net.HttpWebResponse)

            If rep.StatusCode = Net.HttpStatusCode.OK Then resultat = True
            rep.Close()
        Catch ex As Net.WebException
            If ex.Response IsNot Nothing Then ex.Response.Close()
        Catch ex As Exception
        End Try
        Return resultat
    End Function
    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        RenumFiche.ShowDialog()
    End Sub
    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        Renumerotation.ShowDialog()

    End Sub
    ''' <summary>
    ''' Copies the current record within the current collection through copier_fiche.
    ''' </summary>
    Private Sub CopierDansLaVidéothèqueCouranteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopierDansLaVidéothèqueCouranteToolStripMenuItem.Click
        copier_fiche()
    End Sub
    Private Sub DéplacerDansUneAutreCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DéplacerDansUneAutreCollectionToolStripMenuItem.Click
        CopierVersAutreBiblio.ShowDialog()

    End Sub

End Class
