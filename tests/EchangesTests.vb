Imports Collec
Imports Collec.Remplacants

''' <summary>
''' Import, export, HTML catalogue and bulk change go through file dialogs and message boxes
''' answered in advance; their results are read back from the SQLite base and from the written
''' files.
''' </summary>
Public Class EchangesTests

    ''' <summary>
    ''' The files go in an 'echanges' folder under the user profile. The folder is created when the
    ''' test instance is built.
    ''' </summary>
    Private ReadOnly Dossier As String = Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "echanges")).FullName

    ' Un classeur .ods ou .xlsx écrit à l'essai, une ligne par tableau de textes.
    Private Function Classeur(ByVal nom As String, ByVal ParamArray lignes()() As String) As String
        Dim f As New FeuilleTableur
        For l As Integer = 0 To lignes.Length - 1
            For c As Integer = 0 To lignes(l).Length - 1
                ' Empty texts are skipped, which leaves those cells unset.
                If lignes(l)(c) <> "" Then f(l, c) = lignes(l)(c)
            Next
        Next
        ' A name ending in .ods writes the Calc format, and any other name writes the Excel
        ' format.
        f.Ecrire(Path.Combine(Dossier, nom), nom.EndsWith(".ods"))
        Return Path.Combine(Dossier, nom)
    End Function

    ''' <summary>
    ''' The SQL runs straight against the SQLite file, outside the form. It takes unnamed
    ''' parameters, one for each '?' in order.
    ''' </summary>
    Private Sub Ecrire(ByVal sql As String, ByVal ParamArray valeurs() As Object)
        Using cnx As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Base)
            cnx.Open()
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(sql, cnx)
            For Each v As Object In valeurs
                cmd.Parameters.AddWithValue(Nothing, v)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Relance le programme sur une collection de démonstration qui a en plus une fiche par pays donné.
    Private Function AvecFiches(ByVal avers As Byte(), ByVal ParamArray pays() As String) As Accueil
        Demarrer()
        For i As Integer = 0 To pays.Length - 1
            ' The added records take Seq 2 onward, after the demo record, with the face value
            ' '(i+1) franc(s)'. Only the first gets the avers image. For example, with France and
            ' Belgique, France is Seq 2 with '1 franc(s)' and Belgique is Seq 3 with '2 franc(s)'.
            Ecrire("INSERT INTO Monnaie (Seq, COL_TYPE, Pays, [Val faciale], Qtite, Possession, Avers) VALUES (?, 'Collection Demo', ?, ?, 1, 1, ?)",
                   i + 2, pays(i), (i + 1) & " franc(s)", If(i = 0, avers, Nothing))
        Next
        ' The relaunch makes the form load the rows written behind its back.
        Return Demarrer(neuf:=False)
    End Function

    ' Réponse à un MsgBox qui ajoute son texte à Vus (la boîte de message de Mono n'a pas de Label), puis clique le bouton.
    Private Function Lu(ByVal bouton As String) As Action(Of Form)
        Return Sub(w)
                   Vus.Add(CStr(w.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(w)))
                   Cliquer(w, bouton)
               End Sub
    End Function

    Private Function Vu(ByVal texte As String) As Boolean
        ' This is a substring match against every text seen so far.
        Return Vus.Any(Function(v) v.Contains(texte))
    End Function

    ''' <summary>
    ''' The title row is found in row 1 or in row 2, and a row the base refuses is not counted in
    ''' the import.
    ''' </summary>
    <Fact>
    Public Sub Import_depuis_Calc_titres_en_ligne_1_et_depuis_Excel_titres_en_ligne_2()
        Dim f As Accueil = Demarrer()
        ' Une ligne que la base refuse n'est pas comptée parmi les lignes importées.
        Ecrire("CREATE TRIGGER refus BEFORE INSERT ON Monnaie WHEN NEW.Pays = 'Atlantide' BEGIN SELECT RAISE(ABORT, 'refus'); END")
        ' Titles are in row 1. 'Métal' fills Matière, and its value also joins the Matière table.
        Repondre(Fichier(Classeur("ligne1.ods", {"Pays", "Désignation", "Année", "Métal"}, {"France", "10 francs", "1950", "Argent"}, {"Atlantide"}, {"Belgique", "5 francs", "1960"})), Lu("OK"))
        f.ImporterDepuisOpenOfficeCalcToolStripMenuItem.PerformClick()
        ' Of the three data rows, one is refused, so 2 are counted as imported.
        Assert.True(Vu(" 2 ligne(s) importée(s) avec succès"))
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie WHERE Pays = 'France' AND [Val faciale] = '10 francs' AND [Année] = '1950' AND [Matière] = 'Argent' AND COL_TYPE = 'Collection Demo'"))
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM [Matière] WHERE [Matière] = 'Argent'"))

        ' Une légende seule en B1 (qui contient pourtant « classeur ») au-dessus des titres : les titres sont en ligne 2,
        ' et la colonne B n'y est pas lue comme classeur.
        Dim avant As Long = Lire("SELECT COUNT(*) FROM Monnaie")
        f = Demarrer(neuf:=False)
        ' 'Devise' maps to Devises and 'Quantité' to Qtite, which is stored as the number 3.
        Repondre(Fichier(Classeur("ligne2.xlsx", {"", "Mon classeur d'Europe"}, {"Pays", "Devise", "Année", "Quantité"}, {"Italie", "Lire", "1970", "3"}, {"Espagne", "Peseta", "1980", "1"})), Lu("OK"))
        f.ImporterDepuisUnFichierExcelToolStripMenuItem.PerformClick()
        Assert.Equal(avant + 2, Lire("SELECT COUNT(*) FROM Monnaie"))
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie WHERE Pays = 'Italie' AND Devises = 'Lire' AND [Année] = '1970' AND Qtite = 3"))
        ' Neither the caption row nor the title row becomes a record, and the caption is not read
        ' into Classeur.
        Assert.Equal(0L, Lire("SELECT COUNT(*) FROM Monnaie WHERE Pays LIKE '%Europe%' OR Pays = 'Pays' OR Classeur = 'Lire'"))
        Assert.Contains(f.MonnaieDataGridView.Rows.Cast(Of DataGridViewRow)(), Function(r) r.Cells("NamePays").Value.ToString() = "Espagne")
        Fermer()
    End Sub

    ''' <summary>
    ''' A sheet with no known title and a file that is not a spreadsheet are both refused, and
    ''' nothing is imported.
    ''' </summary>
    <Fact>
    Public Sub Import_refuse_une_feuille_sans_titre_connu_et_un_fichier_qui_n_est_pas_un_tableur()
        Dim f As Accueil = Demarrer()
        ' Neither 'Nom' nor 'Prix' is a known title.
        Repondre(Fichier(Classeur("sanstitre.ods", {"Nom", "Prix"}, {"Sesterce", "12"})), Lu("OK"))
        f.ImporterDepuisOpenOfficeCalcToolStripMenuItem.PerformClick()
        Assert.True(Vu("Le fichier ne contient aucune colonne à importer"))

        Dim texte As String = Path.Combine(Dossier, "notes.xlsx")
        ' This is plain text under an .xlsx name.
        File.WriteAllText(texte, "Pays;Année" & vbLf & "France;1950")
        f = Demarrer(neuf:=False)
        Repondre(Fichier(texte), Lu("OK"))
        f.ImporterDepuisUnFichierExcelToolStripMenuItem.PerformClick()
        Assert.True(Vu("format de fichier non valide"))
        ' Only the demo record remains.
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Monnaie"))
        Fermer()
    End Sub

    ''' <summary>
    ''' The limit stops the import part way through.
    ''' </summary>
    <Fact>
    Public Sub Import_arrete_a_la_limite_de_la_version_d_evaluation()
        Dim f As Accueil = Demarrer()
        Dim lignes As New List(Of String()) From {New String() {"Pays", "Année"}}
        For i As Integer = 1 To 40
            lignes.Add(New String() {"Pays " & i, CStr(1900 + i)})
        Next
        ' There are 40 data rows against a base that holds 1 record. Non answers the limit message
        ' and OK closes the summary.
        Repondre(Fichier(Classeur("quarante.ods", lignes.ToArray())), Lu("Non"), Lu("OK"))
        f.ImporterDepuisOpenOfficeCalcToolStripMenuItem.PerformClick()
        Assert.True(Vu("La version d'évaluation est limitée à 35 fiches"))
        ' The demo record plus 35 imported rows makes 36, so Pays 1 to Pays 35 are in and the
        ' later rows are not.
        Assert.Equal(36L, Lire("SELECT COUNT(*) FROM Monnaie"))
        Assert.Equal(0L, Lire("SELECT COUNT(*) FROM Monnaie WHERE Pays = 'Pays 40'"))
        Fermer()
    End Sub

    ''' <summary>
    ''' Both formats export each record in the list, starting with a Num column and leaving out ID.
    ''' </summary>
    <Fact>
    Public Sub Export_vers_Excel_et_OpenOffice_des_fiches_de_la_liste()
        ' The demo record plus three added records gives 4 exported records.
        Dim f As Accueil = AvecFiches(Nothing, "France", "Belgique", "Suisse")
        For Each nom As String In {"liste.xlsx", "liste.ods"}
            Dim chemin As String = Path.Combine(Dossier, nom)
            Repondre(Fichier(chemin), Lu("OK"))
            If nom.EndsWith(".xlsx") Then f.ExporterVersExcelToolStripMenuItem1.PerformClick() Else f.ExporterVersOpenOfficeToolStripMenuItem.PerformClick()
            Assert.True(Vu("4 fiche(s) exportée(s)"))
            ' The file is read back with the same FeuilleTableur class.
            Dim feuille As FeuilleTableur = FeuilleTableur.Lire(chemin)
            ' The first 40 cells of row 0 are taken as the titles.
            Dim titres As List(Of String) = Enumerable.Range(0, 40).Select(Function(c) feuille.Texte(0, c)).ToList()
            Assert.Equal("Num", titres(0))
            Assert.DoesNotContain("ID", titres)
            Dim pays As Integer = titres.IndexOf("Pays"), designation As Integer = titres.IndexOf("Valeur faciale/Désignation")
            ' Row 1 is the demo record, which has no country. Rows 2 to 4 follow in Seq order.
            Assert.Equal({"", "France", "Belgique", "Suisse"}, {1, 2, 3, 4}.Select(Function(l) feuille.Texte(l, pays)))
            Assert.Equal("3 franc(s)", feuille.Texte(4, designation))
            ' Num holds the Seq, which is 4 for the last record.
            Assert.Equal("4", feuille.Texte(4, 0))
        Next
        Fermer()
    End Sub

    ''' <summary>
    ''' The HTML catalogue lists each record and writes its images next to the page, in a
    ''' catalogue_images folder.
    ''' </summary>
    <Fact>
    Public Sub Catalogue_html_des_fiches_avec_leurs_images()
        Dim png As New MemoryStream
        ' A one-colour 40 by 30 PNG becomes the avers of France, the first added record.
        Using b As New Bitmap(40, 30)
            Graphics.FromImage(b).Clear(Color.Goldenrod)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        Dim f As Accueil = AvecFiches(png.ToArray(), "France", "Belgique")
        Dim page As String = Path.Combine(Dossier, "catalogue.html")
        Repondre(Fichier(page), Lu("OK"))
        f.GénérerCatalogueHtmlToolStripMenuItem.PerformClick()
        ' The demo record plus two added records makes 3.
        Assert.True(Vu("Catalogue de 3 fiche(s)"))
        Dim html As String = File.ReadAllText(page)
        Assert.Contains("<td>Belgique</td>", html)
        ' France is record 2, and its avers is written as a JPEG.
        Assert.Contains("<img src=""catalogue_images/fiche2_avers.jpg""", html)
        Using img As Image = Image.FromFile(Path.Combine(Dossier, "catalogue_images", "fiche2_avers.jpg"))
            ' The image keeps its width of 40.
            Assert.Equal(40, img.Width)
        End Using
        ' With no revers image, no revers file is written.
        Assert.False(File.Exists(Path.Combine(Dossier, "catalogue_images", "fiche2_revers.jpg")))
        Fermer()
    End Sub

    ''' <summary>
    ''' The bulk change asks for confirmation and then sets the chosen field on every record in the
    ''' list.
    ''' </summary>
    <Fact>
    Public Sub Modification_en_masse_d_un_champ_de_toutes_les_fiches_de_la_liste()
        Dim f As Accueil = AvecFiches(Nothing, "France", "Belgique")
        ' The dialog picks the 'Pays' field in its first combo box and types the new value in its
        ' first text box.
        Dim choix As Action(Of Form) = Sub(w)
                                           Controles(w).OfType(Of ComboBox)().First().Text = "Pays"
                                           Controles(w).OfType(Of TextBox)().First().Text = "Helvétie"
                                           Cliquer(w, "OK")
                                       End Sub
        ' Non at the confirmation leaves every record unchanged.
        Repondre(choix, Lu("Non"))
        f.ModificationsEnMasseToolStripMenuItem1.PerformClick()
        Assert.Equal(0L, Lire("SELECT COUNT(*) FROM Monnaie WHERE Pays = 'Helvétie'"))

        ' Oui confirms the change, and OK closes the count message.
        Repondre(choix, Lu("Oui"), Lu("OK"))
        f.ModificationsEnMasseToolStripMenuItem.PerformClick()
        Assert.True(Vu("3 fiche(s) modifiée(s)"))
        ' All 3 records change: the demo record and the two added ones.
        Assert.Equal(3L, Lire("SELECT COUNT(*) FROM Monnaie WHERE Pays = 'Helvétie' AND COL_TYPE = 'Collection Demo'"))
        ' The new value also joins the Pays table, once.
        Assert.Equal(1L, Lire("SELECT COUNT(*) FROM Pays WHERE Pays = 'Helvétie'"))
        ' The grid shows the new value without a restart.
        Assert.All(f.MonnaieDataGridView.Rows.Cast(Of DataGridViewRow)(), Sub(r) Assert.Equal("Helvétie", r.Cells("NamePays").Value))
        Fermer()
    End Sub

End Class
