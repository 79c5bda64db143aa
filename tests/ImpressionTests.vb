Imports System.Drawing.Printing
Imports Collec

Public Class ImpressionTests

    Private Pages As PreviewPageInfo()
    Private Debut As Integer
    Private ReadOnly Jeton As String = "J" & (Now.Ticks Mod 10000000).ToString("0000000")
    Private ReadOnly NotesLongues As String = String.Join(" ", Enumerable.Repeat("Les notes de la pièce continuent.", 130)) & " Fin" & Jeton

    ' Lance une action qui peut ouvrir l'aperçu, même depuis une fenêtre à laquelle Banc répond (il ne répond pas à
    ' deux fenêtres à la fois) : une minuterie à part refait le document de l'aperçu sur un contrôleur
    ' d'aperçu, en garde les pages, puis ferme l'aperçu.
    Private Sub Apercu(ByVal action As Action)
        Pages = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim p As PrintPreviewDialog = Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault(Function(x) x.Visible)
                               If p Is Nothing Then Exit Sub
                               t.Stop()
                               Debut = p.PrintPreviewControl.StartPage
                               Dim c As New PreviewPrintController
                               p.Document.PrintController = c
                               p.Document.Print()
                               Pages = c.GetPreviewPageInfo()
                               p.Close()
                           End Sub
        t.Start()
        action()
        t.Dispose()
    End Sub

    ' Lance une impression puis attend (30 s au plus) que la file PDF de CUPS rende le PDF où figure le jeton :
    ' cups-pdf l'écrit dans ~/PDF de l'utilisateur selon /etc/passwd (les essais changent HOME). Rend le texte
    ' de chaque page.
    Private Function Imprime(ByVal action As Action) As String()
        Dim dossier As String = File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(c) c(0) = Environment.UserName)(5) & "/PDF"
        Dim debut As Date = Now.AddSeconds(-1)
        Apercu(action) ' un aperçu qui s'ouvrirait est refermé, sans rien imprimer
        For i As Integer = 1 To 150
            Attendre(200)
            If Not Directory.Exists(dossier) Then Continue For
            For Each pdf As String In Directory.GetFiles(dossier, "*.pdf").Where(Function(x) File.GetLastWriteTime(x) >= debut AndAlso File.ReadAllText(x).TrimEnd().EndsWith("%%EOF"))
                Dim p As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim pages() As String = p.StandardOutput.ReadToEnd().Split(vbFormFeed)
                If pages.Any(Function(x) x.Contains(Jeton)) Then Return pages.Take(pages.Length - 1).ToArray()
            Next
        Next
        Return {}
    End Function

    ' Points non blancs d'un rectangle de la page (en centièmes de pouce, un point par unité).
    Private Function Encre(ByVal page As PreviewPageInfo, ByVal x As Integer, ByVal y As Integer, ByVal l As Integer, ByVal h As Integer) As Integer
        Dim b As Bitmap = page.Image
        Dim n As Integer = 0
        For i As Integer = x To Math.Min(x + l, b.Width) - 1
            For j As Integer = y To Math.Min(y + h, b.Height) - 1
                If b.GetPixel(i, j).GetBrightness() < 0.9 Then n += 1
            Next
        Next
        Return n
    End Function

    ' Remplit la fiche de cette position de la liste ; les champs de la fenêtre sont relus.
    Private Sub Remplir(ByVal f As Accueil, ByVal position As Integer, ByVal particularite As String, ByVal notes As String, Optional ByVal images As Boolean = False)
        f.MonnaieBindingSource.Position = position
        Dim r As DataRowView = f.MonnaieBindingSource.Current
        r("Particularite") = particularite
        r("Notes") = notes
        If images Then
            r("Avers") = Png(Color.Red)
            r("Revers") = Png(Color.Blue)
        End If
        f.MonnaieBindingSource.EndEdit()
        f.MonnaieBindingSource.ResetBindings(False)
    End Sub

    Private Function Png(ByVal c As Color) As Byte()
        Using b As New Bitmap(100, 100), g As Graphics = Graphics.FromImage(b), m As New MemoryStream
            g.Clear(c)
            b.Save(m, Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub La_fiche_courante_part_a_l_imprimante_avec_ses_images_les_champs_coches_et_ses_longues_notes_sur_deux_pages()
        Dim f As Accueil = Demarrer()
        Remplir(f, 0, Jeton & " Bundesrepublik Deutschland", NotesLongues, images:=True)
        Dim toutes As String()
        Dim images As New PreviewPrintController
        Repondre(Sub(fen As Form)
                     toutes = Imprime(Sub() Cliquer(fen, "Imprimer la fiche courante"))
                     For Each i As Integer In {0, 1, 9, 12} ' Pays, Epoque, Prix d'achat, Commentaires
                         CType(fen, Impression).Champs.SetItemChecked(i, False)
                     Next
                     f.pDoc.PrintController = images ' cette fois, les pages sont gardées en images
                     Apercu(Sub() Cliquer(fen, "Imprimer la fiche courante")) ' (un aperçu ouvert serait refermé)
                     fen.Tag = Nothing ' la fenêtre Impressions (instance par défaut) resservira
                     Cliquer(fen, "Fermer")
                 End Sub)
        f.ToolStripButton10.PerformClick()

        ' Tout coché (par défaut) : la fiche arrive à la file PDF avec ses champs, la valeur longue de la colonne de
        ' droite entière, et les notes continuent sur une seconde page, chaque mot à sa place dans l'ordre.
        Assert.Equal(2, toutes.Length)
        Assert.Contains("Fiche n° 1", toutes(0))
        Assert.Contains("Pays:", toutes(0))
        Assert.Contains(Jeton & " Bundesrepublik Deutschland", toutes(0))
        Assert.Contains("Les notes de la pièce", toutes(1))
        Assert.Contains(NotesLongues, Text.RegularExpressions.Regex.Replace(String.Join(" ", toutes), "\s+", " "))
        ' Sans pays, époque, prix d'achat ni commentaires : l'avers et le revers, les rangées commencent sous les
        ' images (la devise), la valeur estimée reste seule sur sa rangée, rien sous la dernière rangée, une page.
        Dim choisies As PreviewPageInfo() = images.GetPreviewPageInfo()
        Assert.Equal(1, choisies.Length)
        Assert.Equal(Color.Red.ToArgb(), CType(choisies(0).Image, Bitmap).GetPixel(259, 180).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), CType(choisies(0).Image, Bitmap).GetPixel(568, 180).ToArgb())
        Assert.Equal(0, Encre(choisies(0), 0, 0, 827, 78))
        Assert.True(Encre(choisies(0), 100, 232, 250, 38) > 0)
        Assert.True(Encre(choisies(0), 100, 380, 250, 40) > 0)
        Assert.Equal(0, Encre(choisies(0), 400, 380, 427, 40))
        Assert.Equal(0, Encre(choisies(0), 0, 480, 827, 689))
        ' Les choix restent, sous les clés que lit pDoc_PrintPage.
        Assert.Equal("False", GetSetting("DataHh", "ListItem", "HFR 11"))
        Assert.Equal("False", GetSetting("DataHh", "ListItem", "HFR 28"))
        Assert.Equal("True", GetSetting("DataHh", "ListItem", "HFR 10"))
        Fermer()
    End Sub

    <Fact>
    Public Sub Les_fiches_de_la_liste_partent_a_l_imprimante_une_par_enregistrement_dans_l_ordre()
        Dim f As Accueil = Demarrer()
        f.NouvelEnregistrement()
        f.NouvelEnregistrement()
        Remplir(f, 0, Jeton & "un", "")
        Remplir(f, 1, Jeton & "deux", NotesLongues)
        Remplir(f, 2, Jeton & "trois", "Courte note.")
        f.MonnaieBindingSource.Position = 1
        Dim pages As String()
        Repondre(Sub(fen As Form)
                     pages = Imprime(Sub() Cliquer(fen, "Imprimer les fiches de la liste"))
                     fen.Tag = Nothing ' la fenêtre Impressions (instance par défaut) resservira
                     Cliquer(fen, "Fermer")
                 End Sub)
        f.ToolStripButton10.PerformClick()

        ' Une page par fiche, deux pour celle aux longues notes, chacune avec sa particularité ; la fiche courante
        ' n'a pas changé.
        Assert.Equal(4, pages.Length)
        Assert.Contains(Jeton & "un", pages(0))
        Assert.Contains(Jeton & "deux", pages(1))
        Assert.Contains(Jeton & "trois", pages(3))
        Assert.Equal(1, f.MonnaieBindingSource.Position)
        Fermer()
    End Sub

    <Fact>
    Public Sub Le_tableau_s_imprime_apres_la_mise_en_page_et_se_pagine_dans_l_apercu()
        Dim f As Accueil = Demarrer()
        Remplir(f, 0, Jeton, "")
        Dim imprimes As Integer
        AddHandler f.MyPrintDocument.EndPrint, Sub() imprimes += 1
        ' Mise en page annulée : rien n'est imprimé. Validée (marges haute et basse de 80 mm), le tableau part
        ' à l'imprimante par défaut, textes compris.
        Repondre(Sub(fen As Form)
                     fen.Tag = Nothing ' la même fenêtre de mise en page revient ensuite
                     Cliquer(fen, "Annuler")
                 End Sub)
        f.ImprimerToolStripMenuItem.PerformClick()
        Assert.Equal(0, imprimes)
        Repondre(Sub(fen As Form)
                     For Each c As Control In Controles(fen).Where(Function(x) x.Name = "textbox_top" OrElse x.Name = "textbox_bottom")
                         c.Text = "80"
                     Next
                     Cliquer(fen, "OK")
                 End Sub)
        Assert.Contains(Jeton, String.Join("", Imprime(Sub() f.ImprimerToolStripMenuItem.PerformClick())))

        ' L'aperçu : une page par tranche de colonnes pour une ligne ; 34 lignes en prennent deux.
        Apercu(Sub() f.AperçuAvantImpressionToolStripMenuItem.PerformClick())
        Dim tranches As Integer = Pages.Length
        For i As Integer = 1 To 33
            f.NouvelEnregistrement()
        Next
        Apercu(Sub() f.AperçuAvantImpressionToolStripMenuItem.PerformClick())
        Assert.Equal(2 * tranches, Pages.Length)
        ' Avancé à sa dernière page, l'aperçu rouvre sur la première.
        f.pPreview.PrintPreviewControl.StartPage = Pages.Length - 1
        Apercu(Sub() f.AperçuAvantImpressionToolStripMenuItem.PerformClick())
        Assert.Equal(0, Debut)
        Fermer()
    End Sub

End Class
