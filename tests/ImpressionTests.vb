Imports System.Drawing.Printing
Imports Collec

Public Class ImpressionTests

    Private Pages As PreviewPageInfo()
    Private ReadOnly NotesLongues As String = String.Join(" ", Enumerable.Repeat("Les notes de la pièce continuent.", 130))

    ' Lance une action qui ouvre l'aperçu, même depuis une fenêtre à laquelle Banc répond (il ne répond pas à
    ' deux fenêtres à la fois) : une minuterie à part refait le document de l'aperçu sur un contrôleur
    ' d'aperçu, en garde les pages, puis ferme l'aperçu.
    Private Sub Apercu(ByVal action As Action)
        Pages = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim p As PrintPreviewDialog = Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault(Function(x) x.Visible)
                               If p Is Nothing Then Exit Sub
                               t.Stop()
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
    Public Sub La_fiche_courante_sort_avec_ses_images_les_champs_coches_et_ses_longues_notes_sur_deux_pages()
        Dim f As Accueil = Demarrer()
        Remplir(f, 0, "Rare", NotesLongues, images:=True)
        Dim toutes, choisies As PreviewPageInfo()
        Repondre(Sub(fen As Form)
                     Apercu(Sub() Cliquer(fen, "Imprimer la fiche courante"))
                     toutes = Pages
                     For Each i As Integer In {0, 1, 9, 12} ' Pays, Epoque, Prix d'achat, Commentaires
                         CType(fen, Impression).Champs.SetItemChecked(i, False)
                     Next
                     Apercu(Sub() Cliquer(fen, "Imprimer la fiche courante"))
                     choisies = Pages
                     fen.Tag = Nothing ' la fenêtre Impressions (instance par défaut) resservira
                     Cliquer(fen, "Fermer")
                 End Sub)
        f.ToolStripButton10.PerformClick()

        ' Tout coché (par défaut) : l'avers et le revers, puis les notes, qui continuent sur une seconde page.
        Assert.Equal(2, toutes.Length)
        Assert.Equal(Color.Red.ToArgb(), CType(toutes(0).Image, Bitmap).GetPixel(259, 180).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), CType(toutes(0).Image, Bitmap).GetPixel(568, 180).ToArgb())
        Assert.True(Encre(toutes(1), 0, 80, 827, 100) > 0)
        ' Sans pays, époque, prix d'achat ni commentaires : les rangées commencent sous les images (la devise),
        ' la valeur estimée reste seule sur sa rangée, rien sous la dernière rangée, une seule page.
        Assert.Equal(1, choisies.Length)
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
    Public Sub Les_fiches_de_la_liste_sortent_une_par_enregistrement_dans_l_ordre()
        Dim f As Accueil = Demarrer()
        f.NouvelEnregistrement()
        f.NouvelEnregistrement()
        Remplir(f, 0, "A", "")
        Remplir(f, 1, "AAAAAAAAAA", NotesLongues)
        Remplir(f, 2, "AAAAAAAAAAAAAAAAAAAA", "Courte note.")
        f.MonnaieBindingSource.Position = 1
        Repondre(Sub(fen As Form)
                     Apercu(Sub() Cliquer(fen, "Imprimer les fiches de la liste"))
                     fen.Tag = Nothing ' la fenêtre Impressions (instance par défaut) resservira
                     Cliquer(fen, "Fermer")
                 End Sub)
        f.ToolStripButton10.PerformClick()

        ' Une page par fiche, deux pour celle aux longues notes ; chaque fiche a sa particularité, de plus en
        ' plus longue ; la fiche courante n'a pas changé.
        Assert.Equal(4, Pages.Length)
        Dim particularite = Function(i As Integer) Encre(Pages(i), 410, 398, 417, 24)
        Assert.True(particularite(0) > 0 AndAlso particularite(0) < particularite(1) AndAlso particularite(1) < particularite(3))
        Assert.Equal(1, f.MonnaieBindingSource.Position)
        Fermer()
    End Sub

    <Fact>
    Public Sub Le_tableau_s_imprime_apres_la_mise_en_page_et_se_pagine_dans_l_apercu()
        Dim f As Accueil = Demarrer()
        Dim imprimes As Integer
        AddHandler f.MyPrintDocument.EndPrint, Sub() imprimes += 1
        ' Mise en page annulée : rien n'est imprimé. Validée (marges haute et basse de 80 mm), le tableau part
        ' à l'imprimante par défaut.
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
        f.ImprimerToolStripMenuItem.PerformClick()
        Assert.Equal(1, imprimes)
        Assert.IsType(Of StandardPrintController)(f.MyPrintDocument.PrintController)

        ' L'aperçu : une page par tranche de colonnes pour une ligne ; 34 lignes en prennent deux.
        Apercu(Sub() f.AperçuAvantImpressionToolStripMenuItem.PerformClick())
        Dim tranches As Integer = Pages.Length
        For i As Integer = 1 To 33
            f.NouvelEnregistrement()
        Next
        Apercu(Sub() f.AperçuAvantImpressionToolStripMenuItem.PerformClick())
        Assert.Equal(2 * tranches, Pages.Length)
        Fermer()
    End Sub

End Class
