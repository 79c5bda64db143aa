Imports Collec

Public Class ImagesTests

    ' Une image PNG d'une couleur par moitié (gauche, droite), écrite dans le dossier personnel de l'essai.
    Private Function Fabriquer(ByVal nom As String, ByVal l As Integer, ByVal h As Integer, ByVal gauche As Color, ByVal droite As Color) As String
        Dim chemin As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), nom)
        Using b As New Bitmap(l, h), g As Graphics = Graphics.FromImage(b)
            g.FillRectangle(New SolidBrush(gauche), 0, 0, l \ 2, h)
            g.FillRectangle(New SolidBrush(droite), l \ 2, 0, l - l \ 2, h)
            b.Save(chemin, Imaging.ImageFormat.Png)
        End Using
        Return chemin
    End Function

    ' Réponse OK à un MsgBox, dont le texte (dessiné par Mono, sans étiquette) va dans Vus.
    Private Function Message() As Action(Of Form)
        Return Sub(m)
                   Vus.Add(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m))
                   Cliquer(m, "OK")
               End Sub
    End Function

    ' Choisit le fichier dans OpenFileDialog1 ; suite répond aux fenêtres qui viennent après.
    Private Sub Charger(ByVal bouton As Object, ByVal chemin As String, ByVal ParamArray suite() As Object)
        ' La fenêtre de choix de fichier est la même d'une fois à l'autre : on efface sa marque de réponse.
        Repondre(Sub(d As Form)
                     Fichier(chemin)(d)
                     d.Tag = Nothing
                 End Sub)
        Repondre(suite)
        bouton.PerformClick()
    End Sub

    Private Sub Clic(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Charger_les_faces_de_deux_fiches_tient_au_redemarrage()
        Dim f As Accueil = Demarrer()
        f.NouvelEnregistrement()
        f.SaveEnregistrement()
        For seq As Integer = 1 To 2
            f.MonnaieBindingSource.Position = seq - 1
            Charger(f.ButtonDossierAvers, Fabriquer("a" & seq & ".png", 60 + seq, 40, Color.Red, Color.Red))
            Charger(f.ButtonDossierRevers, Fabriquer("r" & seq & ".png", 50, 50 + seq, Color.Blue, Color.Blue))
            Assert.Equal(60 + seq, f.AversPictureBox.Image.Width)
            Assert.Equal(50 + seq, f.ReversPictureBox.Image.Height)
        Next
        Assert.EndsWith("a1.png", Lire("SELECT Perso5 FROM Monnaie WHERE Seq = 1"))
        Assert.EndsWith("r2.png", Lire("SELECT Perso6 FROM Monnaie WHERE Seq = 2"))

        ' Un fichier qui n'est pas une image est refusé, l'image reste.
        Dim texte As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "notes.png")
        File.WriteAllText(texte, "pas une image")
        Charger(f.ButtonDossierAvers, texte, Message())
        Assert.Contains(Vus, Function(v) v.StartsWith("Le fichier choisi n'est pas une image"))
        Assert.Equal(62, f.AversPictureBox.Image.Width)

        f = Demarrer(neuf:=False)
        For seq As Integer = 1 To 2
            f.MonnaieBindingSource.Position = seq - 1
            Assert.Equal(60 + seq, f.AversPictureBox.Image.Width)
            Assert.Equal(50 + seq, f.ReversPictureBox.Image.Height)
        Next
        Fermer()
    End Sub

    ' Sous Mono (X11), une image mise au presse-papiers ne se relit pas (GetImage rend Nothing, ou lève une exception
    ' pour celle d'un autre programme) : le collage réussi ne s'essaie pas ici, seul son refus.
    <Fact>
    Public Sub Copier_une_face_et_coller_sans_image_au_presse_papiers_refuse()
        Dim f As Accueil = Demarrer()
        Charger(f.ButtonDossierAvers, Fabriquer("a.png", 60, 40, Color.Red, Color.Red))
        Clipboard.Clear()
        f.ToolStripMenuItem24.PerformClick()
        Assert.True(Clipboard.ContainsImage())

        Clipboard.Clear()
        Repondre(Message())
        f.ToolStripMenuItem21.PerformClick()
        Assert.Contains("Le presse-papiers ne contient pas d'image.", Vus)
        Assert.Null(f.ReversPictureBox.Image)

        ' L'image PNG d'un autre programme (xclip) est refusée de même, sur chaque face, et le programme reste ouvert.
        Diagnostics.Process.Start("xclip", "-selection clipboard -t image/png -i """ & Fabriquer("b.png", 40, 30, Color.Blue, Color.Blue) & """").WaitForExit()
        Vus.Clear()
        Repondre(Message(), Message())
        f.CollerLimageToolStripMenuItem.PerformClick()
        f.ToolStripMenuItem21.PerformClick()
        Assert.Equal(2, Vus.Where(Function(v) v = "Le presse-papiers ne contient pas d'image.").Count())
        Assert.Equal(60, f.AversPictureBox.Image.Width)
        Assert.Null(f.ReversPictureBox.Image)
        Fermer()
    End Sub

    <Fact>
    Public Sub Supprimer_une_face_puis_annuler_la_derniere_operation()
        Dim f As Accueil = Demarrer()
        Charger(f.ButtonDossierAvers, Fabriquer("a.png", 60, 40, Color.Red, Color.Red))
        f.SupprimerLimageToolStripMenuItem.PerformClick()
        Assert.Null(f.AversPictureBox.Image)
        Assert.Equal(DBNull.Value, Lire("SELECT Avers FROM Monnaie WHERE Seq = 1"))
        Assert.Equal(DBNull.Value, Lire("SELECT Perso5 FROM Monnaie WHERE Seq = 1"))

        f.AnnulerLaDernièreOpérationAversToolStripMenuItem.PerformClick()
        Assert.Equal(60, f.AversPictureBox.Image.Width)
        Assert.EndsWith("a.png", Lire("SELECT Perso5 FROM Monnaie WHERE Seq = 1"))
        Assert.False(f.AnnulerLaDernièreOpérationAversToolStripMenuItem.Enabled)

        ' Une face sans image reprend à l'enregistrement l'image de son fichier (Reparation_Images).
        f.SupprimerLimageToolStripMenuItem.PerformClick()
        f.TextBoxCheminAvers.Text = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "a.png")
        f.SaveEnregistrement()
        Assert.Equal(60, f.AversPictureBox.Image.Width)
        Assert.True(Lire("SELECT length(Avers) FROM Monnaie WHERE Seq = 1") > 0)
        Fermer()
    End Sub

    <Fact>
    Public Sub Intervertir_puis_scinder_les_faces()
        Dim f As Accueil = Demarrer()
        Charger(f.ButtonDossierAvers, Fabriquer("a.png", 60, 40, Color.Red, Color.Red))
        Charger(f.ButtonDossierRevers, Fabriquer("r.png", 50, 50, Color.Blue, Color.Blue))
        f.IntervertirImagesAversEtReversToolStripMenuItem.PerformClick()
        Assert.Equal(50, f.AversPictureBox.Image.Width)
        Assert.Equal(60, f.ReversPictureBox.Image.Width)
        Assert.EndsWith("r.png", Lire("SELECT Perso5 FROM Monnaie WHERE Seq = 1"))
        Assert.EndsWith("a.png", Lire("SELECT Perso6 FROM Monnaie WHERE Seq = 1"))

        ' Les deux faces côte à côte : la moitié gauche (rouge) va à l'avers, la droite (bleue) au revers.
        Charger(f.ButtonDossierRevers, Fabriquer("deux.png", 100, 40, Color.Red, Color.Blue))
        f.ScinderEnAversReversToolStripMenuItem1.PerformClick()
        Dim avers As Bitmap = f.AversPictureBox.Image, revers As Bitmap = f.ReversPictureBox.Image
        Assert.Equal(New Size(50, 40), avers.Size)
        Assert.Equal(New Size(50, 40), revers.Size)
        Assert.Equal(Color.Red.ToArgb(), avers.GetPixel(25, 20).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), revers.GetPixel(25, 20).ToArgb())
        Assert.True(f.AnnulerLaDernièreOpérationReversToolStripMenuItem.Enabled)
        Fermer()
    End Sub

    <Fact>
    Public Sub Drapeau_du_pays_choisi_puis_supprime()
        Dim f As Accueil = Demarrer()
        Dim defaut As Image = f.DrapeauPicturebx.Image
        Repondre(Message())
        f.ToolStripMenuItem25.PerformClick()
        Assert.Contains("Choisissez d'abord le pays de la fiche.", Vus)

        f.PaysComboBox.Text = "France"
        f.SaveEnregistrement()
        Charger(f.ToolStripMenuItem25, Fabriquer("tricolore.png", 30, 20, Color.Blue, Color.Red))
        Assert.True(File.Exists(DossierLocal & "/Drapeaux/France.png"))
        Assert.Equal(30, f.DrapeauPicturebx.Image.Width)

        f = Demarrer(neuf:=False)
        Assert.Equal(30, f.DrapeauPicturebx.Image.Width)
        f.ToolStripMenuItem23.PerformClick()
        Assert.False(File.Exists(DossierLocal & "/Drapeaux/France.png"))
        Assert.Same(defaut.GetType(), f.DrapeauPicturebx.Image.GetType())
        Assert.NotEqual(30, f.DrapeauPicturebx.Image.Width)
        Fermer()
    End Sub

    <Fact>
    Public Sub Images_par_lignes_et_faces_en_grand_depuis_le_navigateur()
        Dim f As Accueil = Demarrer()
        f.NouvelEnregistrement()
        f.SaveEnregistrement()
        f.MonnaieBindingSource.Position = 1
        Charger(f.ButtonDossierAvers, Fabriquer("a.png", 1400, 700, Color.Red, Color.Red))
        Charger(f.ButtonDossierRevers, Fabriquer("r.png", 50, 50, Color.Blue, Color.Blue))
        Dim lignes As New List(Of String)
        Repondre(Sub(r As Form)
                     For Each l As DataGridViewRow In Controles(r).OfType(Of DataGridView)().First().Rows
                         lignes.Add(l.Cells(0).Value & ":" & (l.Cells("Avers").Value IsNot Nothing) & ":" & (l.Cells("Revers").Value IsNot Nothing))
                     Next
                     r.Close()
                 End Sub)
        f.ImagesParLignesToolStripMenuItem.PerformClick()
        Assert.Equal({"1:False:False", "2:True:True"}, lignes)

        ' La fenêtre d'import montre les faces de la fiche ; un clic ouvre la face en grand (une image plus large que
        ' haute garde 600 de large), puis l'autre.
        Dim vues As New List(Of String)
        f.FrmNAV.FrmIMPORT.Show()
        Repondre(Sub(d As Form)
                     vues.Add(d.Text & ":" & Controles(d).First(Function(c) c.Name = "PictureBoxPiece").Width)
                     Clic(Controles(d).First(Function(c) c.Name = "LabelAversRevers"))
                     vues.Add(d.Text & ":" & f.AFFICHE_AVERS_REVERS)
                     Clic(Controles(d).First(Function(c) c.Name = "LabelFermer"))
                 End Sub)
        Clic(f.FrmNAV.FrmIMPORT.PictureBoxAvers)
        Assert.Equal({"AVERS:600", "REVERS:revers"}, vues)
        Fermer()
    End Sub

End Class
