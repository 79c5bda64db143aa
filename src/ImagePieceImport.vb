' Shows the avers or revers image from the import form's picture boxes in its own window, scaled
' down so its longer side is at most 600 pixels. Load picks the image using the shared
' Accueil.AFFICHE_AVERS_REVERS flag and sizes the picture box. Each size change raises Resize,
' which fits the window around the box and centres it over the import form. The label click swaps
' to the other side and updates the shared flag.
Imports System.IO, Excel = Microsoft.Office.Interop.Excel

Public Class ImagePieceImport

    Dim bouton As Boolean

    Private Sub ImagePieceImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        bouton = False
#Disable Warning BC42016 ' Conversion de 'Double' en 'Single'.
        ' AutoSize keeps the image at its own size when neither side exceeds 600. The branches
        ' below switch to Zoom only when they cap the size.
        PictureBoxPiece.SizeMode = PictureBoxSizeMode.AutoSize
        Dim ImageImportee As Image

        ' The flag must be "avers" or "revers", and the chosen box must hold an image, because the
        ' size checks below read its Width and Height.
        Select Case Accueil.AFFICHE_AVERS_REVERS
            Case "avers"
                ImageImportee = Accueil.FrmNAV.FrmIMPORT.PictureBoxAvers.Image()
            Case "revers"
                ImageImportee = Accueil.FrmNAV.FrmIMPORT.PictureBoxRevers.Image()
        End Select

        ' Wide images are capped by width. For example, 1200x800 gives a ratio of 1.5 and a
        ' 600x400 box. A square image falls to the next branch because it uses >=.
        If ImageImportee.Width > 600 And ImageImportee.Width > ImageImportee.Height Then
            Dim RatW_H As Single = ImageImportee.Width / ImageImportee.Height
            PictureBoxPiece.Width = 600
            PictureBoxPiece.Height = 600 / RatW_H
            PictureBoxPiece.SizeMode = PictureBoxSizeMode.Zoom
        End If

        ' Any other image taller than 600 is capped by height. For example, 450x900 gives a ratio
        ' of 0.5 and a 300x600 box.
        If ImageImportee.Height > 600 And ImageImportee.Height >= ImageImportee.Width Then
            Dim RatW_H As Single = ImageImportee.Width / ImageImportee.Height
            PictureBoxPiece.Height = 600
            PictureBoxPiece.Width = 600 * RatW_H
            PictureBoxPiece.SizeMode = PictureBoxSizeMode.Zoom
        End If

        Select Case Accueil.AFFICHE_AVERS_REVERS

            Case "avers"
                PictureBoxPiece.Image = ImageImportee
                Me.Text = "AVERS"
                LabelAversRevers.Text = "Revers >>"

            Case "revers"
                PictureBoxPiece.Image = ImageImportee
                Me.Text = "REVERS"
                LabelAversRevers.Text = "<< Avers"

        End Select

        Me.Left = (Accueil.FrmNAV.FrmIMPORT.Left + (Accueil.FrmNAV.FrmIMPORT.Width - Me.Width) / 2)

    End Sub

    Private Sub PictureBoxPiece_Click(sender As Object, e As EventArgs) Handles PictureBoxPiece.Click


    End Sub
    Private Sub PictureBoxPiece_Resize(sender As Object, e As EventArgs) Handles PictureBoxPiece.Resize

        ' The window adds 39 and 64 pixels around the box for its frame and the label row. Each
        ' side is at least Accueil's height / 4.5, and the window is then clamped to Accueil's
        ' size. For example, with Accueil 900 high and a 300x600 box, the window is 339x664.
        Me.Width = (Maximum(PictureBoxPiece.Width + 39, Accueil.Height / 4.5))
#Disable Warning BC42016 ' Conversion de 'Double' en 'Single'.
        Me.Height = (Maximum(PictureBoxPiece.Height + 64, Accueil.Height / 4.5))
#Disable Warning BC42016 ' Conversion de 'Double' en 'Single'.
        Me.Width = (Minimum(Me.Width, Accueil.Width))
        Me.Height = (Minimum(Me.Height, Accueil.Height - 20))

        Me.Left = (Accueil.FrmNAV.FrmIMPORT.Left + (Accueil.FrmNAV.FrmIMPORT.Width - Me.Width) / 2)
        Me.Top = (Accueil.FrmNAV.FrmIMPORT.Top + (Accueil.FrmNAV.FrmIMPORT.Height - Me.Height) / 2)

        ' Both labels sit 7 pixels below the image. LabelAversRevers starts at three quarters of
        ' the width, but at least 3 pixels past LabelFermer's right edge, then shifted 10 pixels
        ' left.
        LabelFermer.Top = PictureBoxPiece.Height + 7
        LabelAversRevers.Top = PictureBoxPiece.Height + 7
        LabelFermer.Left = PictureBoxPiece.Width * 1 / 8
        LabelAversRevers.Left = (Maximum(PictureBoxPiece.Width * 6 / 8, LabelFermer.Left + LabelFermer.Width + 3) - 10)

    End Sub

    Private Sub LabelFermer_Click(sender As Object, e As EventArgs) Handles LabelFermer.Click
        Me.Close()
    End Sub

    Private Sub LabelAversRevers_Click(sender As Object, e As EventArgs) Handles LabelAversRevers.Click

        bouton = True
        ' The swap happens only when the other side's box holds an image; otherwise the window and
        ' flag stay unchanged. The new image skips Load's 600 cap: an AutoSize box takes its size,
        ' while a Zoom box keeps its current size.
        Select Case Accueil.AFFICHE_AVERS_REVERS
            Case "avers"
                If Accueil.FrmNAV.FrmIMPORT.PictureBoxRevers.Image IsNot Nothing Then
                    PictureBoxPiece.Image = Accueil.FrmNAV.FrmIMPORT.PictureBoxRevers.Image
                    Me.Text = "REVERS"
                    LabelAversRevers.Text = "<< Avers"
                    Accueil.AFFICHE_AVERS_REVERS = "revers"
                Else
                    Exit Sub
                End If

            Case "revers"
                If Accueil.FrmNAV.FrmIMPORT.PictureBoxAvers.Image IsNot Nothing Then
                    PictureBoxPiece.Image = Accueil.FrmNAV.FrmIMPORT.PictureBoxAvers.Image
                    Me.Text = "AVERS"
                    LabelAversRevers.Text = "Revers >>"
                    Accueil.AFFICHE_AVERS_REVERS = "avers"
                Else
                    Exit Sub
                End If
        End Select

    End Sub

    ''' <summary>
    ''' On a tie, both helpers return a.
    ''' </summary>
    Function Maximum(ByVal a As Single, ByVal b As Single) As Single
        If b > a Then Maximum = b Else Maximum = a
    End Function

    Function Minimum(ByVal a As Single, ByVal b As Single) As Single
        If b < a Then Minimum = b Else Minimum = a
    End Function

End Class
