' Applies one of eight numbered colour palettes, or a fallback palette, to this form and some of
' its controls, with an optional stretched background picture. Change_Theme first swaps the
' background image. It then fills nine colour slots from the chosen palette. Each slot uses a
' caller-supplied packed ARGB string instead of the palette default when that string is non-empty
' and CHECK_COULEUR approves the slot's index. Finally it pushes the colours onto the form's
' direct child controls, the fields inside GroupClasseur, MonnaieDataGridView and StatusStrip1.
' The form's BackColor is written inside the palette selection, while every other slot is held in
' a local until the apply step at the end.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Partial Public Class Accueil
    Inherits Form

    'Modif 4.3.0 :  gestion des thèmes + utilisation image de fond


#Region "Thème"

    ''' <summary>
    ''' NumTheme picks the palette: 0 to 7 each have a branch, and any other value, negative or
    ''' above 7, takes the Case Else palette. The nine colour strings are tied by position to
    ''' CHECK_COULEUR indices: CFond is 1, CTitre 2, CFondChamp 3, CTexteChamp 4, CFondCellule1 5,
    ''' CTexteCellule1 6, CFondCellule2 7, CTexteCellule2 8 and CGrille 9. No parameter is assigned
    ''' here, so the ByRef arguments come back unchanged.
    ''' </summary>
    Sub Change_Theme(ByRef NumTheme As Integer, Optional ByRef CFond As String = "", Optional ByRef CTitre As String = "", Optional ByRef CFondChamp As String = "", Optional ByRef CTexteChamp As String = "", Optional ByRef CFondCellule1 As String = "", Optional ByRef CTexteCellule1 As String = "", Optional ByRef CFondCellule2 As String = "", Optional ByRef CTexteCellule2 As String = "", Optional ByRef CGrille As String = "", Optional ByRef usimagefond As Boolean = False)

        'Image de fond
        ' The picture shown before is released once replaced, so its file isn't held.
        Dim ImageFondPrecedente As Image = Me.BackgroundImage
        If usimagefond Then
            ' A missing or unreadable IMAGE_FOND does not stop the theme from applying: the Catch
            ' leaves the form with no picture, and the colours are still set below.
            Try
                Me.BackgroundImage = Image.FromFile(IMAGE_FOND)
                ' Stretch scales the picture to the form's client area without keeping its aspect
                ' ratio.
                Me.BackgroundImageLayout = ImageLayout.Stretch
            Catch ex As Exception
                Me.BackgroundImage = Nothing
            End Try
        Else
            Me.BackgroundImage = Nothing
        End If
        ' The old image is disposed only after BackgroundImage has been reassigned, so the form is
        ' never left pointing at a disposed image. The identity test keeps the method from
        ' disposing the picture the form is now using.
        If ImageFondPrecedente IsNot Nothing AndAlso ImageFondPrecedente IsNot Me.BackgroundImage Then ImageFondPrecedente.Dispose()

        ' These locals are only read after the Select Case. Every branch, Case Else included,
        ' assigns all eight of them, so none reaches the apply step without a value.
        Dim CouleurTitre As Color, CouleurFondChamp As Color, CouleurTexteChamp As Color
        Dim CouleurFondCellule1 As Color, CouleurTexteCellule1 As Color, CouleurFondCellule2 As Color, CouleurTexteCellule2 As Color
        Dim CouleurGrille As Color
        Dim CouleurStatus As Color

        'Selon le thème
        Select Case NumTheme
            ' Each line below follows one rule: keep the palette default when the string is empty
            ' or CHECK_COULEUR for that slot returns False, otherwise convert the string with CInt
            ' and treat it as a packed ARGB integer. For example, CFond = "-16777216" is
            ' &HFF000000, which gives alpha 255 with red, green and blue 0, so opaque black.
            Case 0
                'Jaune / Marron / Vert
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.Tan Else BackColor = Color.FromArgb(CInt(CFond))
                ' VB's Or evaluates both sides, so CHECK_COULEUR(n) is called even when the string
                ' is empty. The CInt conversion happens only in the Else branch.
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.Black Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.Maroon Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                ' The three-argument FromArgb sets alpha to 255, so every literal default here is
                ' fully opaque. A caller string below 16777216 has a zero top byte and therefore
                ' gives alpha 0.
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.FromArgb(235, 231, 218) Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.Black Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.White Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.Black Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.FromArgb(205, 205, 205) Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                ' The status bar colour has no caller override. It is fixed per palette.
                CouleurStatus = Color.White
            Case 1
                'Bleu / Blanc / Vert
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.FromArgb(99, 193, 239) Else BackColor = Color.FromArgb(CInt(CFond))
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.White Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.Black Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.FromArgb(216, 216, 216) Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.Black Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.White Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.FromArgb(88, 86, 44) Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.FromArgb(167, 167, 167) Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                CouleurStatus = Color.WhiteSmoke
            ' Cases 0 to 7 differ only in their default colours. Each branch overwrites BackColor
            ' directly and assigns all eight locals.
            Case 2
                'Défaut
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.FromArgb(247, 251, 200) Else BackColor = Color.FromArgb(CInt(CFond))
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.DarkGreen Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.Black Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.White Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.DarkOliveGreen Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.FromArgb(197, 214, 177) Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.Black Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.Silver Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                CouleurStatus = Color.WhiteSmoke
            Case 3
                'Style Clair
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.White Else BackColor = Color.FromArgb(CInt(CFond))
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.Black Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.WhiteSmoke Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.Maroon Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.OldLace Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.Black Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.WhiteSmoke Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.Black Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.LightGray Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                CouleurStatus = Color.White
            Case 4
                'Style Light
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.White Else BackColor = Color.FromArgb(CInt(CFond))
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.Black Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.FromArgb(242, 242, 234) Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.Black Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.FromArgb(242, 242, 234) Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.Black Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.White Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.Maroon Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.DarkGray Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                CouleurStatus = Color.White
            ' The dark palette keeps the fields and cells light (white or 221 grey) with navy
            ' text, so text stays readable against the 54,54,54 form background.
            Case 5
                'Style Dark
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.FromArgb(54, 54, 54) Else BackColor = Color.FromArgb(CInt(CFond))
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.White Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.FromArgb(0, 0, 128) Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.FromArgb(221, 221, 221) Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.Black Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.White Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.FromArgb(0, 0, 128) Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.FromArgb(192, 192, 192) Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                CouleurStatus = Color.LightGray
            Case 6
                'Faux noir
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.DimGray Else BackColor = Color.FromArgb(CInt(CFond))
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.White Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.FromArgb(0, 0, 156) Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.White Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.Maroon Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.Silver Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.Black Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.DarkGray Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                CouleurStatus = Color.White
            ' An eighth palette. It follows the same nine-slot rule, and its status colour is
            ' White.
            Case 7
                'Style Calculate (ajout v.3.2.1 Avril 2021)
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.Khaki Else BackColor = Color.FromArgb(CInt(CFond))
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.Blue Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.Black Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.LightGray Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.Black Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.White Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.SaddleBrown Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.Silver Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                CouleurStatus = Color.White
            ' Reached for any NumTheme outside 0 to 7, so an unknown or stale value still gets a
            ' full set of colours instead of leaving the locals unassigned.
            Case Else
                'Jaune / Marron / Vert
                If CFond = "" Or CHECK_COULEUR(1) = False Then BackColor = Color.FromArgb(166, 217, 128) Else BackColor = Color.FromArgb(CInt(CFond))
                If CTitre = "" Or CHECK_COULEUR(2) = False Then CouleurTitre = Color.Black Else CouleurTitre = Color.FromArgb(CInt(CTitre))
                If CFondChamp = "" Or CHECK_COULEUR(3) = False Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                If CTexteChamp = "" Or CHECK_COULEUR(4) = False Then CouleurTexteChamp = Color.FromArgb(64, 0, 0) Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                If CFondCellule1 = "" Or CHECK_COULEUR(5) = False Then CouleurFondCellule1 = Color.FromArgb(244, 243, 206) Else CouleurFondCellule1 = Color.FromArgb(CInt(CFondCellule1))
                If CTexteCellule1 = "" Or CHECK_COULEUR(6) = False Then CouleurTexteCellule1 = Color.Black Else CouleurTexteCellule1 = Color.FromArgb(CInt(CTexteCellule1))
                If CFondCellule2 = "" Or CHECK_COULEUR(7) = False Then CouleurFondCellule2 = Color.White Else CouleurFondCellule2 = Color.FromArgb(CInt(CFondCellule2))
                If CTexteCellule2 = "" Or CHECK_COULEUR(8) = False Then CouleurTexteCellule2 = Color.FromArgb(88, 86, 44) Else CouleurTexteCellule2 = Color.FromArgb(CInt(CTexteCellule2))
                If CGrille = "" Or CHECK_COULEUR(9) = False Then CouleurGrille = Color.White Else CouleurGrille = Color.FromArgb(CInt(CGrille))
                CouleurStatus = Color.White

        End Select

        ' Only direct children of the form are visited. Controls nested in panels or group boxes
        ' are not reached here, which is why GroupClasseur gets its own loop next.
        For Each c As Control In Me.Controls
            ' Labels and check boxes take the title colour. Other control types, such as buttons
            ' and the grid, keep their own ForeColor.
            If TypeOf c Is Label Or TypeOf c Is CheckBox Then c.ForeColor = CouleurTitre
            ' Combo boxes and text boxes share one field palette, text colour plus background, so
            ' input controls look alike across the form.
            If TypeOf c Is ComboBox Or TypeOf c Is TextBox Then
                c.ForeColor = CouleurTexteChamp
                c.BackColor = CouleurFondChamp
            End If
        Next

        ' Only the input fields inside GroupClasseur are recoloured. Labels or check boxes inside
        ' it keep whatever colour they already had, because the first loop never reaches them.
        For Each c As Control In GroupClasseur.Controls
            If TypeOf c Is ComboBox Or TypeOf c Is TextBox Then
                c.ForeColor = CouleurTexteChamp
                c.BackColor = CouleurFondChamp
            End If
        Next

        ' These two colours do not depend on the theme. Because they are set after the loops, they
        ' replace any title colour the first loop gave this label.
        LabelAfficherTout.ForeColor = Color.DarkOliveGreen
        LabelAfficherTout.BackColor = SystemColors.Menu


        ' Plain rows use the Cellule1 pair and alternating rows the Cellule2 pair, so a theme can
        ' stripe the grid by giving the two pairs different backgrounds.
        With MonnaieDataGridView

            'AlternatingRowsDefaultCellStyle
            .AlternatingRowsDefaultCellStyle.BackColor = CouleurFondCellule2
            ' A row style's ForeColor holds only when a cell or column style does not set its own,
            ' so each cell's effective colour depends on how the grid itself is configured.
            .AlternatingRowsDefaultCellStyle.ForeColor = CouleurTexteCellule2

            'RowsDefaultCellStyle
            .RowsDefaultCellStyle.BackColor = CouleurFondCellule1
            ' If both cell pairs resolve to the same colours, the stripes disappear without any
            ' error.
            .RowsDefaultCellStyle.ForeColor = CouleurTexteCellule1

            'Grille
            .GridColor = CouleurGrille

        End With


        ' Set after the loops, so this box stays white whatever field background the themes would
        ' give it.
        With TextBoxCollecCourante
            .BackColor = Color.White
        End With

        ' The status strip's type is not one the loops recolour, so this is the only place the
        ' theme reaches it.
        With StatusStrip1
            .BackColor = CouleurStatus
        End With

    End Sub

#End Region

End Class
