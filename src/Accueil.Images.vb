Imports System.IO

Partial Public Class Accueil

    ''' <summary>
    ''' Captured once, on the first AfficherDrapeau call, from the image the flag box already holds;
    ''' it is shown whenever the country has no readable flag file.
    ''' </summary>
    Private DrapeauDefaut As Image
    ''' <summary>
    ''' The row on which the last image operation was made; Images_PositionChanged compares it by
    ''' reference to decide whether the undo buffers still apply.
    ''' </summary>
    Private FicheTampon As DataRow

    ''' <summary>
    ''' Avant l'enregistrement, une face sans image reprend l'image de son fichier (Perso5, Perso6) quand il existe.
    ''' </summary>
    Sub Reparation_Images()
        ' True handles the obverse (Avers, Perso5, AversPictureBox), False the reverse (Revers,
        ' Perso6, ReversPictureBox).
        For Each avers As Boolean In {True, False}
            Dim chemin As String = If(avers, TextBoxCheminAvers, TextBoxCheminRevers).Text
            ' A face is refilled only when its picture is empty and its stored path is non-blank
            ' and points to an existing file; a face that already shows an image is never
            ' overwritten.
            If If(avers, AversPictureBox, ReversPictureBox).Image Is Nothing AndAlso Trim(chemin) <> "" AndAlso File.Exists(chemin) Then
                ' The file must decode as an image before its bytes are stored, so a path to a
                ' non-image file leaves the face empty.
                If LireImage(chemin) IsNot Nothing Then
                    ' The file's own bytes are stored unchanged, together with the path they came
                    ' from, and SAVE_IMAGE is raised for the save that follows.
                    EcrireFace(avers, File.ReadAllBytes(chemin), chemin)
                    SAVE_IMAGE = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' L'image d'un fichier, ou Nothing si ce n'est pas une image (lue en mémoire : le fichier reste libre).
    ''' </summary>
    Function LireImage(ByVal fichier As String) As Image
        Try
            ' The whole file is read into memory first, so the file is not kept open while the
            ' image exists; the stream is not disposed because an Image made with FromStream needs
            ' its stream for as long as it lives.
            Return Image.FromStream(New MemoryStream(File.ReadAllBytes(fichier)))
        Catch ex As Exception
            ' A missing file, a read error or undecodable data all give Nothing, which every
            ' caller treats as "not an image".
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Écrit dans la fiche courante l'image (octets d'un fichier, Image ou rien) et son chemin ; la liaison l'affiche.
    ''' </summary>
    Private Sub EcrireFace(ByVal avers As Boolean, ByVal donnees As Object, ByVal chemin As Object)
        Dim ligne As DataRowView = MonnaieBindingSource.Current
        If TypeOf donnees Is Image Then
            Dim img As Image = donnees
            Using ms As New MemoryStream()
                ' Image objects (pasted, split halves, undo buffer) are re-encoded: JPEG when the
                ' source was JPEG, PNG otherwise, so a new Bitmap from ScinderImage is stored as
                ' PNG.
                img.Save(ms, If(img.RawFormat.Equals(Imaging.ImageFormat.Jpeg), Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png))
                donnees = ms.ToArray()
            End Using
        End If
        ' Byte arrays are stored as they are; Nothing clears the face to DBNull.
        ligne(If(avers, "Avers", "Revers")) = If(donnees, DBNull.Value)
        ' Nothing or "" stores DBNull, so a pasted or split image, which is given "", leaves no
        ' path on the row.
        ligne(If(avers, "Perso5", "Perso6")) = If(chemin Is Nothing OrElse chemin.ToString = "", DBNull.Value, chemin)
        ' Les champs liés relisent la fiche avant la fin de l'édition, qui ne leur reprend ainsi que la nouvelle valeur.
        For Each c As Control In New Control() {AversPictureBox, ReversPictureBox, TextBoxCheminAvers, TextBoxCheminRevers}
            For Each b As Binding In c.DataBindings
                b.ReadValue()
            Next
        Next
        ' Commits the row view's edit to the underlying DataRow, so the save that follows writes
        ' the new values.
        MonnaieBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Une opération sur une face : l'image d'avant va dans le tampon (pour l'annulation), puis la nouvelle dans la fiche.
    ''' </summary>
    Private Sub ChangerFace(ByVal avers As Boolean, ByVal donnees As Object, ByVal chemin As Object)
        If MonnaieBindingSource.Current Is Nothing Then Exit Sub
        Dim tampon As PictureBox = If(avers, AversPictureBoxTampon, ReversPictureBoxTampon)
        ' Remembers the row, so the undo buffers are dropped as soon as another record becomes
        ' current.
        FicheTampon = CType(MonnaieBindingSource.Current, DataRowView).Row
        ' Only one level of undo per face: each operation overwrites the buffer with the picture
        ' and path shown just before it.
        tampon.Image = If(avers, AversPictureBox, ReversPictureBox).Image
        tampon.Tag = If(avers, TextBoxCheminAvers, TextBoxCheminRevers).Text
        CType(If(avers, AnnulerLaDernièreOpérationAversToolStripMenuItem, AnnulerLaDernièreOpérationReversToolStripMenuItem), ToolStripMenuItem).Enabled = True
        EcrireFace(avers, donnees, chemin)
    End Sub

    Private Sub EnregistrerImages()
        ' Every image operation ends here, so each change is written at once instead of waiting
        ' for an explicit save.
        SAVE_IMAGE = True
        SaveEnregistrement()
    End Sub

    Private Sub ChargerImage(ByVal avers As Boolean)
        OpenFileDialog1.Title = "Charger l'image " & If(avers, "Avers", "Revers")
        OpenFileDialog1.FileName = ""
        ' Opens the dialog on the scans folder under the user's local application data.
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Pieces\Scans Pieces"
        OpenFileDialog1.Filter = "Images (*.JPG;*.JPEG;*.PNG;*.BMP;*.GIF)|*.JPG;*.JPEG;*.PNG;*.BMP;*.GIF|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' Checked before anything is changed, so a rejected file neither fills the undo buffer nor
        ' touches the row.
        If LireImage(OpenFileDialog1.FileName) Is Nothing Then
            MsgBox("Le fichier choisi n'est pas une image :" & vbCrLf & OpenFileDialog1.FileName, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ChangerFace(avers, File.ReadAllBytes(OpenFileDialog1.FileName), OpenFileDialog1.FileName)
        EnregistrerImages()
    End Sub

    Private Sub CollerImage(ByVal avers As Boolean)
        Dim img As Image = Nothing
        Try
            ' Returns Nothing when the clipboard holds no image; an exception is handled the same
            ' way.
            img = Clipboard.GetImage()
        Catch ex As Exception
            ' Sous Mono, l'image qu'un autre programme a mise au presse-papiers ne se lit pas : elle est refusée comme une absence d'image.
        End Try
        If img Is Nothing Then
            MsgBox("Le presse-papiers ne contient pas d'image.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ChangerFace(avers, img, "")
        EnregistrerImages()
    End Sub

    Private Sub CopierImage(ByVal avers As Boolean)
        Dim img As Image = If(avers, AversPictureBox, ReversPictureBox).Image
        ' Does nothing when the face is empty, so the clipboard keeps its content.
        If img IsNot Nothing Then Clipboard.SetImage(img)
    End Sub

    Private Sub SupprimerImage(ByVal avers As Boolean)
        ' An empty face gives nothing to delete, and no undo entry is made.
        If If(avers, AversPictureBox, ReversPictureBox).Image Is Nothing Then Exit Sub
        ChangerFace(avers, Nothing, "")
        EnregistrerImages()
    End Sub

    Private Sub IntervertirImages()
        If MonnaieBindingSource.Current Is Nothing Then Exit Sub
        Dim ligne As DataRowView = MonnaieBindingSource.Current
        ' The obverse values are kept before the first ChangerFace overwrites them; each call
        ' fills its own face's undo buffer, so either face can be undone separately.
        Dim avers As Object = ligne("Avers"), cheminAvers As Object = ligne("Perso5")
        ChangerFace(True, ligne("Revers"), ligne("Perso6"))
        ChangerFace(False, avers, cheminAvers)
        EnregistrerImages()
    End Sub

    ''' <summary>
    ''' Une image qui porte les deux faces côte à côte : la moitié gauche devient l'avers, la droite le revers.
    ''' </summary>
    Private Sub ScinderImage(ByVal avers As Boolean)
        Dim img As Image = If(avers, AversPictureBox, ReversPictureBox).Image
        If img Is Nothing Then Exit Sub
        Dim moities(1) As Image
        For i As Integer = 0 To 1
            ' An odd width gives the extra pixel to the right half: at width 801 the left half is
            ' 400 pixels wide and the right half is 401, starting at x = 400.
            Dim largeur As Integer = If(i = 0, img.Width \ 2, img.Width - img.Width \ 2)
            moities(i) = New Bitmap(largeur, img.Height)
            Using g As Graphics = Graphics.FromImage(moities(i))
                g.DrawImage(img, New Rectangle(0, 0, largeur, img.Height), New Rectangle(i * (img.Width \ 2), 0, largeur, img.Height), GraphicsUnit.Pixel)
            End Using
        Next
        ' Whichever face is split, its halves replace both faces, and the other face's previous
        ' image goes to its own undo buffer.
        ChangerFace(True, moities(0), "")
        ChangerFace(False, moities(1), "")
        EnregistrerImages()
    End Sub

    Private Sub AnnulerOperation(ByVal avers As Boolean)
        Dim tampon As PictureBox = If(avers, AversPictureBoxTampon, ReversPictureBoxTampon)
        If MonnaieBindingSource.Current Is Nothing Then Exit Sub
        ' Writes back the buffered image and its path (kept in Tag); an empty buffer clears the
        ' face.
        EcrireFace(avers, tampon.Image, tampon.Tag)
        ' Emptying the buffer and disabling the menu leave a single step of undo.
        tampon.Image = Nothing
        CType(If(avers, AnnulerLaDernièreOpérationAversToolStripMenuItem, AnnulerLaDernièreOpérationReversToolStripMenuItem), ToolStripMenuItem).Enabled = False
        EnregistrerImages()
    End Sub

    ' Le tampon ne vaut que pour la fiche où l'opération a été faite.
    Private Sub Images_PositionChanged(sender As Object, e As EventArgs) Handles MonnaieBindingSource.PositionChanged
        ' The buffers survive a position change that lands on the same row; moving to any other
        ' row, or to none, discards them.
        If MonnaieBindingSource.Current IsNot Nothing AndAlso CType(MonnaieBindingSource.Current, DataRowView).Row Is FicheTampon Then Exit Sub
        AversPictureBoxTampon.Image = Nothing
        ReversPictureBoxTampon.Image = Nothing
        AnnulerLaDernièreOpérationAversToolStripMenuItem.Enabled = False
        AnnulerLaDernièreOpérationReversToolStripMenuItem.Enabled = False
    End Sub

    Private Sub ButtonDossierAvers_Click(sender As Object, e As EventArgs) Handles ButtonDossierAvers.Click
        ChargerImage(True)
    End Sub

    Private Sub ButtonDossierRevers_Click(sender As Object, e As EventArgs) Handles ButtonDossierRevers.Click
        ChargerImage(False)
    End Sub

    Private Sub CollerAvers_Click(sender As Object, e As EventArgs) Handles Button_Paste_Avers.Click, CollerLimageToolStripMenuItem.Click
        CollerImage(True)
    End Sub

    Private Sub CollerRevers_Click(sender As Object, e As EventArgs) Handles Button_Paste_Revers.Click, ToolStripMenuItem21.Click
        CollerImage(False)
    End Sub

    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click
        CopierImage(True)
    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click
        CopierImage(False)
    End Sub

    Private Sub SupprimerAvers_Click(sender As Object, e As EventArgs) Handles Button_Sup_Image_Avers.Click, SupprimerLimageToolStripMenuItem.Click
        SupprimerImage(True)
    End Sub

    Private Sub SupprimerRevers_Click(sender As Object, e As EventArgs) Handles Button_Sup_Image_Revers.Click, ToolStripMenuItem22.Click
        SupprimerImage(False)
    End Sub

    Private Sub Intervertir_Click(sender As Object, e As EventArgs) Handles IntervertirAversEtReversToolStripMenuItem.Click, IntervertirAversEtReversToolStripMenuItem1.Click, IntervertirImagesAversEtReversToolStripMenuItem.Click
        IntervertirImages()
    End Sub

    Private Sub ScinderEnAversReversToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScinderEnAversReversToolStripMenuItem.Click
        ScinderImage(True)
    End Sub

    Private Sub ScinderEnAversReversToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ScinderEnAversReversToolStripMenuItem1.Click
        ScinderImage(False)
    End Sub

    Private Sub AnnulerLaDernièreOpérationAversToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnulerLaDernièreOpérationAversToolStripMenuItem.Click
        AnnulerOperation(True)
    End Sub

    Private Sub AnnulerLaDernièreOpérationReversToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnulerLaDernièreOpérationReversToolStripMenuItem.Click
        AnnulerOperation(False)
    End Sub

    '################################# DRAPEAUX ###################################

    Private ReadOnly Property DossierDrapeaux As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Pieces\Drapeaux"
        End Get
    End Property

    ''' <summary>
    ''' Les images du pays dans le dossier des drapeaux (une par pays, au nom du pays).
    ''' </summary>
    Private Function FichiersDrapeau(ByVal pays As String) As String()
        If Trim(pays) = "" Then Return New String() {}
        Try
            ' The pattern "Pays.*" also matches names such as "France.old.png"; comparing the name
            ' without its extension, ignoring case, keeps only files like "France.png" or
            ' "france.JPG".
            Return Directory.GetFiles(DossierDrapeaux, pays & ".*").Where(Function(f) Path.GetFileNameWithoutExtension(f).Equals(pays, StringComparison.OrdinalIgnoreCase)).ToArray()
        Catch ex As Exception
            ' Pas de dossier, ou un nom de pays qui ne peut pas être un nom de fichier.
            Return New String() {}
        End Try
    End Function

    ''' <summary>
    ''' Montre le drapeau du pays de la fiche courante, ou l'image par défaut s'il n'en a pas.
    ''' </summary>
    Sub AfficherDrapeau()
        ' Nothing is shown until both controls exist, since the handlers can run while the form is
        ' still building them.
        If DrapeauPicturebx Is Nothing OrElse PaysComboBox Is Nothing Then Exit Sub
        ' Only the first call sets the default, so a flag shown later never becomes the fallback
        ' image.
        If DrapeauDefaut Is Nothing Then DrapeauDefaut = DrapeauPicturebx.Image
        Dim img As Image = Nothing
        For Each fichier As String In FichiersDrapeau(PaysComboBox.Text)
            ' The first file that decodes wins; unreadable files are skipped.
            img = LireImage(fichier)
            If img IsNot Nothing Then Exit For
        Next
        DrapeauPicturebx.Image = If(img, DrapeauDefaut)
    End Sub

    ''' <summary>
    ''' The flag follows both a change of the country text and a move to another record.
    ''' </summary>
    Private Sub Drapeau_Changed(sender As Object, e As EventArgs) Handles PaysComboBox.TextChanged, MonnaieBindingSource.CurrentChanged
        AfficherDrapeau()
    End Sub

    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click
        Dim pays As String = Trim(PaysComboBox.Text)
        If pays = "" Then
            MsgBox("Choisissez d'abord le pays de la fiche.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        OpenFileDialog1.Title = "Image du pays : " & pays
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Images (*.JPG;*.JPEG;*.PNG;*.BMP;*.GIF)|*.JPG;*.JPEG;*.PNG;*.BMP;*.GIF|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        If LireImage(OpenFileDialog1.FileName) Is Nothing Then
            MsgBox("Le fichier choisi n'est pas une image :" & vbCrLf & OpenFileDialog1.FileName, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ' The bytes are read before the old files are deleted, so choosing the country's
            ' current flag file inside the flags folder still works.
            Dim octets() As Byte = File.ReadAllBytes(OpenFileDialog1.FileName)
            For Each fichier As String In FichiersDrapeau(pays)
                ' Every existing file for the country is removed first, so replacing France.png
                ' with France.jpg leaves only one flag.
                File.Delete(fichier)
            Next
            Directory.CreateDirectory(DossierDrapeaux)
            ' The chosen file's extension is kept; FichiersDrapeau matches any extension, so every
            ' image format is found again.
            File.WriteAllBytes(DossierDrapeaux & "\" & pays & Path.GetExtension(OpenFileDialog1.FileName), octets)
        Catch ex As Exception
            MsgBox("L'image du pays n'a pas pu être enregistrée :" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Runs after a success or a failure, so the box always matches what is on disk.
        AfficherDrapeau()
    End Sub

    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click
        Try
            For Each fichier As String In FichiersDrapeau(Trim(PaysComboBox.Text))
                ' With every file for the country deleted, AfficherDrapeau falls back to the
                ' default image.
                File.Delete(fichier)
            Next
        Catch ex As Exception
            MsgBox("L'image du pays n'a pas pu être supprimée :" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        AfficherDrapeau()
    End Sub

    Private Sub ImagesParLignesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImagesParLignesToolStripMenuItem.Click
        FrmRecap.ShowDialog()
    End Sub

End Class
