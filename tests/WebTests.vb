Imports Collec
Imports SiteEditeur

Public Class WebTests

    ' Un faux xdg-open, premier dans PATH, note les adresses que le programme ouvre dans le navigateur.
    Private Shared ReadOnly Ouvertes As String = Path.Combine(Path.GetTempPath(), "collec-navigateur-" & Diagnostics.Process.GetCurrentProcess().Id)
    Private Shared Lues As Integer

    Shared Sub New()
        Directory.CreateDirectory(Ouvertes)
        ' The script appends its first argument as one line to adresses.txt, so each address the
        ' program opens becomes one line there and Ouverte can read them back in order.
        File.WriteAllText(Ouvertes & "/xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Ouvertes & "/adresses.txt'" & vbLf)
        ' The wait ensures the script is executable before any test can make the program open an
        ' address.
        Diagnostics.Process.Start("chmod", "+x '" & Ouvertes & "/xdg-open'").WaitForExit()
        ' Prepending the directory makes this xdg-open be found before any other on PATH for the
        ' rest of the process.
        Environment.SetEnvironmentVariable("PATH", Ouvertes & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>
    ''' L'adresse suivante ouverte dans le navigateur (Nothing si rien ne s'ouvre).
    ''' </summary>
    Private Shared Function Ouverte() As String
        ' The lambda below overwrites this array, so after the wait it holds the file as last
        ' read.
        Dim lignes() As String = {}
        ' The wait ends only once the file has more lines than Lues, meaning a new address has
        ' arrived since the last call; on timeout the caller gets Nothing.
        If Not AttendreQue(Function()
                               lignes = If(File.Exists(Ouvertes & "/adresses.txt"), File.ReadAllLines(Ouvertes & "/adresses.txt"), {})
                               Return lignes.Length > Lues
                           End Function) Then Return Nothing
        Lues += 1
        ' With Lues at 2 and a file of three lines, Lues becomes 3 and lignes(2), the third
        ' address, is returned, so each address is handed out exactly once across all tests.
        Return lignes(Lues - 1)
    End Function

    ''' <summary>
    ''' Tries the condition up to 200 times, calling Attendre(50) between tries, and returns False
    ''' if it never held.
    ''' </summary>
    Private Shared Function AttendreQue(ByVal condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 200
            If condition() Then Return True
            Attendre(50)
        Next
        Return False
    End Function

    ' Répond OK à un message et en garde le texte (la boîte de message de Mono le dessine sans Label).
    Private Shared ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Messages is shared and never cleared, so tests read Messages.Last or count back from the end
    ''' rather than by absolute index.
    ''' </summary>
    Private Shared Function Lu() As Action(Of Form)
        Return Sub(m)
                   ' msgbox_text is a private instance field, hence the reflection.
                   Messages.Add(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m))
                   Cliquer(m, "OK")
               End Sub
    End Function

    <Fact>
    Public Sub Le_lancement_signale_une_version_plus_recente_et_envoie_ses_rapports()
        Using site As New Site("6.31")
            Demarrer()
            ' Stores the local site's address under SITE before the relaunch, so the update check
            ' and the reports go to this site.
            SaveSetting("DataHh", "ListItem", "SITE", site.Adresse)
            DeleteSetting("DataHh", "ListItem", "SUCCES")
            Dim f As Accueil = Demarrer(neuf:=False)
            Assert.True(AttendreQue(Function() f.ToolStripNewVersionDispo.Available))
            Assert.Equal("6.31", f.NEW_VERSION)
            ' Both report lines must appear, and ToList takes a snapshot of the journal for each
            ' check while the site may still be adding lines.
            Assert.True(AttendreQue(Function() site.Journal.ToList().Any(Function(l) l.StartsWith("RAPPORT 6.30 | DEBUT: |")) AndAlso
                                        site.Journal.ToList().Any(Function(l) l.StartsWith("RAPPORT 6.30 | LANCEMENT_REUSSI"))))

            ' Le lien ouvre la page de téléchargement ; en le quittant, la souris lui rend son aspect.
            f.ToolStripNewVersionDispo.PerformClick()
            Assert.Equal(site.Adresse & "telechargement.html", Ouverte())
            ' OnMouseLeave is protected, so it is called through reflection.
            GetType(ToolStripItem).GetMethod("OnMouseLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ToolStripNewVersionDispo, {EventArgs.Empty})
            Assert.False(f.ToolStripNewVersionDispo.LinkVisited)

            ' La même version que celle du programme ne montre rien.
            site.Version = "6.30"
            f = Demarrer(neuf:=False)
            ' Two requests for version.txt mean the second launch has also checked, so the check
            ' below is not made too early.
            Assert.True(AttendreQue(Function() site.Journal.ToList().Where(Function(l) l = "GET /version.txt").Count = 2))
            ' Absence cannot be polled for, so a fixed pause gives the label time to show before
            ' asserting it stays hidden.
            Attendre(1000)
            Assert.False(f.ToolStripNewVersionDispo.Available)
        End Using
        Fermer()
    End Sub

    <Fact>
    Public Sub Un_lien_saisi_s_ouvre_dans_le_navigateur()
        Dim f As Accueil = Demarrer()
        f.ButtonEditer.PerformClick()
        Assert.True(f.TextBoxLien.Visible)
        f.TextBoxLien.Text = "https://numismatique.example/pieces/1-franc-semeuse"
        f.ActiveControl = f.TextBoxLien
        ' Moving focus away from TextBoxLien, after first giving it focus, is what switches the
        ' field from editing to the clickable link.
        f.ActiveControl = f.IDTextBox
        Assert.True(f.txtLien.Visible)
        Assert.False(f.TextBoxLien.Visible)
        Assert.Equal("+", f.ButtonEditer.Text)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtLien, {EventArgs.Empty})
        Assert.Equal("https://numismatique.example/pieces/1-franc-semeuse", Ouverte())
        Fermer()
    End Sub

    <Fact>
    Public Sub La_carte_montre_le_lieu_de_la_fiche()
        Dim f As Accueil = Demarrer()
        f.TextBoxLieu.Text = "48.8566, 2.3522"
        f.ButtonCarte.PerformClick()
        ' The lieu text is escaped in the query: ", " becomes %2C%20.
        Assert.Equal(f.ADRESSE_SITE & "carte.php?lieu=48.8566%2C%202.3522", Ouverte())

        ' Sans lieu, rien ne s'ouvre et le programme le dit.
        f.TextBoxLieu.Text = ""
        ' The answer is registered before the click because the message box is modal and would
        ' otherwise block.
        Repondre(Lu())
        f.ButtonCarte.PerformClick()
        Assert.StartsWith("Saisissez d'abord le lieu", Messages.Last())
        Fermer()
    End Sub

    <Fact>
    Public Sub L_aide_ouvre_ses_pages_et_a_propos_donne_la_version()
        Dim f As Accueil = Demarrer()
        f.SommaireToolStripMenuItem.PerformClick()
        Assert.Equal(f.ADRESSE_SITE & "aide.html", Ouverte())
        f.ToolStripButton7.PerformClick()
        Assert.Equal(f.ADRESSE_SITE & "aide.html", Ouverte())
        f.FAQToolStripMenuItem.PerformClick()
        Assert.Equal(f.ADRESSE_SITE & "faq.html", Ouverte())
        f.SupportTechniqueToolStripMenuItem.PerformClick()   ' entrée cachée du menu Commander (Visible = False)
        Assert.Equal(f.ADRESSE_SITE & "support.html", Ouverte())
        Repondre(Lu())
        f.ÀproposdeToolStripMenuItem.PerformClick()
        Assert.Equal("Ma Collection de Monnaies" & vbCrLf & "Version 6.30", Messages.Last())
        Fermer()
    End Sub

    <Fact>
    Public Sub La_commande_ouvre_sa_page_et_le_deverrouillage_refuse_tout_code()
        Dim f As Accueil = Demarrer()
        Repondre("Commander en ligne")
        f.ToolStripMenuItem5.PerformClick()
        Assert.Equal(f.ADRESSE_SITE & "commande.php", Ouverte())

        ' Un code vide puis un code quelconque sont refusés ; la version d'évaluation reste en vigueur.
        ' Les messages s'ouvrent depuis le dialogue, hors de la réponse du banc, pour que le banc puisse y répondre.
        Repondre(Sub(d As Form) d.BeginInvoke(New MethodInvoker(Sub()
                                                                    Cliquer(d, "OK")
                                                                    Controles(d).OfType(Of TextBox)().First().Text = "7K3F-92QX-D41M"
                                                                    Cliquer(d, "OK")
                                                                    Cliquer(d, "Annuler")
                                                                End Sub)), Lu(), Lu())
        f.DéverrouillageToolStripMenuItem.PerformClick()
        ' Messages(Count - 2) is the first of the two messages just read.
        Assert.StartsWith("Saisissez le code d'activation", Messages(Messages.Count - 2))
        Assert.StartsWith("Ce code d'activation n'est pas valide", Messages.Last())
        Dim bsi As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/System/valfold.bsi"
        ' The file must be absent or shorter than 4 * 15 = 60 bytes.
        Assert.True(Not File.Exists(bsi) OrElse New FileInfo(bsi).Length < 4 * 15)
        ' A relaunch checks that no activation was kept.
        f = Demarrer(neuf:=False)
        Assert.Contains("Version d'évaluation", f.Text)
        Fermer()
    End Sub

    <Fact>
    Public Sub Pendant_la_maintenance_du_site_la_fiche_enregistree_est_marquee()
        Using site As New Site("6.30")
            Demarrer()
            SaveSetting("DataHh", "ListItem", "SITE", site.Adresse)
            ' The same steps run with the site out of maintenance and then in it, so the two
            ' results can be compared.
            For Each enMaintenance As Boolean In {False, True}
                site.Maintenance = enMaintenance
                ' Un premier lancement : la collection reçoit sa première fiche.
                Fermer()
                ' Deleting the local folder after closing makes the next launch start an empty
                ' collection, so the saved record gets Seq 1.
                Directory.Delete(DossierLocal, True)
                Dim f As Accueil = Demarrer(neuf:=False)
                f.Valeur_facialeTextBox.Focus()
                f.Valeur_facialeTextBox.Text = "Napoléon " & enMaintenance
                f.EnregistrerToolStripMenuItem.PerformClick()
                Assert.True(f.Visible)
                ' Num2 is 1 only for the record saved while the site was in maintenance.
                Assert.Equal(If(enMaintenance, 1, 0), CInt(Lire("SELECT Num2 FROM Monnaie WHERE Seq = 1")))
            Next
            Demarrer(neuf:=False)
            ' Only the last pass's record remains, and a True Boolean concatenates as "True".
            Assert.Equal("Napoléon True", Lire("SELECT [Val faciale] FROM Monnaie WHERE Seq = 1"))
            Fermer()
        End Using
    End Sub

End Class
