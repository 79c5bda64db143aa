' Imports a coin list from the first sheet of a spreadsheet into the current collection, opening
' the file through OpenOffice Calc (UNO) or, when asked, through Excel (COM). The method first
' finds a title row among the first two sheet rows by matching lowercase header text against fixed
' keywords or the user-set LIBELLE_* labels, and records the one-based column of each recognised
' field. It then finds where the data ends, reads each row's cells into per-field strings cut to
' the matching form control's MaxLength, adds unknown country, currency, category, era, material
' and condition values to their reference tables, and inserts one Monnaie record per row. Record
' numbers continue from the collection's last sequence value. At the end it refreshes any
' reference list that gained entries, reloads the grid and reports how many rows went in.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.IO

Partial Public Class Accueil

    ''' <summary>
    ''' With ParExcel True the workbook is opened through Excel and its first worksheet wrapped in
    ''' FeuilleExcelCalc; otherwise OpenOffice loads it. After that both paths use the same
    ''' oSheet2.getcellbyposition(column, row).String calls, with zero-based column and row indexes.
    ''' </summary>
    Private Sub ImporterListeDepuisOffice(Optional ByVal ParExcel As Boolean = False)

        ' These strings hold the values of the row being imported. They are declared once and
        ' reused for every row, so a field whose column was not found stays "" for all rows, while
        ' a found column overwrites its field on each row.
        Dim STRCATEGORIE As String = ""
        Dim STREPOQUE As String = ""
        Dim STRMATIERE As String = ""
        Dim STRETAT As String = ""
        Dim STRPARTICULARITE As String = ""
        Dim STRATELIER As String = ""
        Dim STRCOMMENT As String = ""
        Dim STRCLASSEUR As String = ""
        Dim STRGRAVEUR As String = ""
        Dim STRDIAMETRE As String = ""
        Dim STRTIRAGE As String = ""
        Dim STRDATE As String = ""
        Dim STRANNEE As String = ""
        Dim strpages As String = ""
        Dim STRRANGEES As String = ""
        Dim STRPOSITION As String = ""
        Dim STRVALFACIALE As String = ""
        Dim STRVALESTIME As String = ""
        Dim DISPO As String = ""
        Dim STRPRIX As String = ""
        Dim STRPOID As String = ""
        Dim strLien As String = ""
        Dim STRLIEU As String = ""
        Dim STRPERSO As String = ""
        Dim MonPays As String = ""
        Dim MonDevise As String = ""
        ' QTE keeps 1 for every row when the sheet has no quantity column, which makes each such
        ' record available (DISPO "1").
        Dim QTE As Integer = 1
        Dim TexteLigne1 As String
        Dim TexteLigne2 As String
        Dim TexteLigne3 As String
        Dim TexteLigne4 As String
        ' Each *Ext variable holds the one-based column position of a recognised title, so 0 means
        ' the column is absent; reads later subtract 1 to get the zero-based index
        ' getcellbyposition expects.
        Dim LienExt As Integer
        Dim ValFacialeExt As Integer
        Dim PaysExt As Integer
        Dim MatiereExt As Integer
        Dim EtatExt As Integer
        Dim CommentExt As Integer
        Dim ClasseurExt As Integer
        Dim DateEXT As Integer
        Dim AnneeEXT As Integer
        Dim PageExt As Integer
        Dim RanExt As Integer
        Dim PosiExt As Integer
        Dim DeviseExt As Integer
        Dim CategorieExt As Integer
        Dim EpoqueExt As Integer
        Dim ValESTEXT As Integer
        Dim PrixEXT As Integer
        Dim PoidExt As Integer
        Dim LieuEXT As Integer
        Dim GraveurEXt As Integer
        Dim Diamètreext As Integer
        Dim TirageEXT As Integer
        Dim ParticulariteExt As Integer
        Dim AtelierEXT As Integer
        Dim QuantiteExt As Integer
        Dim PersoEXT As Integer
        ' Counts rows whose database insert threw; they are subtracted from the success count in
        ' the closing message.
        Dim NbLignesRefusees As Integer = 0
        Dim ColonneTitre As Integer
        ' LigneDeb is a two-based data row counter: data row LigneDeb sits at zero-based sheet row
        ' LigneDeb - 1 + LigneTitre. With the titles on the first row (LigneTitre 0), LigneDeb 2
        ' reads zero-based row 1, the second sheet row.
        Dim LigneDeb As Integer = 2
        Dim NumFiche As Integer
        Dim TitreColonne As String
        Dim LigneTitre As Integer
        ' Set when an import adds a value to a reference table, so the matching list is refreshed
        ' once after the loop instead of after each row.
        Dim NewPays As Boolean = False
        Dim NewDevise As Boolean = False
        Dim NewCategorie As Boolean = False
        Dim NewEpoque As Boolean = False
        Dim NewMatiere As Boolean = False
        Dim NewCondition As Boolean = False

        ' One connection serves every reference-table lookup and insert; the Monnaie records
        ' themselves go through MonnaieTableAdapter.
        Dim conn As New OleDb.OleDbConnection
        conn.ConnectionString = CNXSTRING
        Dim cmd2 As New OleDbCommand
        ' A failed first Open is attempted once more; an exception from the second attempt leaves
        ' the method.
        Try
            conn.Open()
        Catch ex As Exception
            conn.Open()
        End Try

        Dim ApplicationTrouvee As Boolean = True

        'permet de récupérer le dernier chemin d'enregistrement
        Dim strfolter As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' The last import folder is read from the DataHh/ListItem/CHFE setting, defaulting to My
        ' Documents, and is rewritten with the chosen file's folder once a file is picked.
        Dim LastFolderSave As String = GetSetting("DataHh", "ListItem", "CHFE", strfolter)
        OpenFileDialog1.Title = "Importer depuis un fichier Excel ou Open Office"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = LastFolderSave
        OpenFileDialog1.Filter = "Fichier Excel ou OpenOffice calc (*.XLS;*.XLSX;*.ODS)|*.XLS;*.XLSX;*.ODS|All files (*.*)|*.*"
        ' A cancelled dialog skips everything down to conn.Close.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor

            Dim FichierAImporter As String = OpenFileDialog1.FileName
            SaveSetting("DataHh", "ListItem", "CHFE", System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName))

            ' Empty property list passed to loadComponentFromURL, so the document opens with
            ' default load options.
            Dim argsx = New Object() {}


            Dim objServiceManager

            Dim NumColonne As Integer
            Dim oSheet2

            Dim objDesktop

            Try
                ' Requires the OpenOffice UNO service manager, or Excel with ParExcel, through COM.
                ' ApplicationTrouvee becomes False when it cannot be created, which ends the import with a message.
                If ParExcel Then
                    objDesktop = CreateObject("Excel.Application")
                Else
                    objServiceManager = CreateObject("com.sun.star.ServiceManager")
                    objDesktop = objServiceManager.createInstance("com.sun.star.frame.Desktop")
                End If

            Catch excep As Exception
                ' Any exception while creating the automation object counts as the application
                ' being unavailable.
                ApplicationTrouvee = False
            End Try

            If ApplicationTrouvee = False Then
                MsgBox("Cette fonction nécessite " & If(ParExcel, "Microsoft Excel", "OpenOffice Calc") & " sur votre PC." & vbCrLf & "Vérifiez que l'application est correctement installée.")
                conn.Close()
                Exit Sub
            End If
            Dim fi As New FileInfo(FichierAImporter)
            ' The 500000-byte threshold only triggers an information box; the import carries on
            ' whatever the size.
            Dim taille As Integer = CInt(fi.Length)
            If taille > 500000 Then MsgBox("Le fichier est volumineux." & vbCrLf & "L'opération peut prendre plusieurs minutes" & vbCrLf & "Merci de patienter pendant le traitement", vbInformation, "Information")

            Try
                If ParExcel Then
                    ' Worksheets(1) is the first sheet in Excel's one-based collection, matching
                    ' getByIndex(0) in the zero-based UNO collection below.
                    oSheet2 = New FeuilleExcelCalc(objDesktop.Workbooks.Open(FichierAImporter).Worksheets(1))
                Else
                    Dim oDoc = objDesktop.loadComponentFromURL("file:///" & FichierAImporter, "_blank", 0, argsx)

                    ' Hides the Calc window that loading the document opened, so the sheet is read
                    ' without being shown.
                    oDoc.CurrentController.Frame.ContainerWindow.setVisible(False)

                    oSheet2 = oDoc.Sheets.getByIndex(0)
                End If
            Catch ee1 As Exception
                MsgBox("format de fichier non valide")
                conn.Close()
                Exit Sub
            End Try
            ' Runs only once a file has been opened successfully, before the grid or the database
            ' is changed by the import.
            Me.SaveEnregistrement()

            ' Counts the filled cells in columns B to F (indexes 1 to 5) of the first two rows.
            ' The counts feed the caption test after the title scan.
            NumColonne = 0
            Dim nLigneT1 As Integer = 0
            Dim nLigneT2 As Integer = 0
            While NumColonne < 5
                NumColonne = NumColonne + 1
                ' Row index 0 is the first sheet row and 1 the second; cells holding only spaces
                ' do not count as filled.
                If Trim(oSheet2.getcellbyposition(NumColonne, 0).String) <> "" Then nLigneT1 = nLigneT1 + 1
                If Trim(oSheet2.getcellbyposition(NumColonne, 1).String) <> "" Then nLigneT2 = nLigneT2 + 1
            End While
            ' LigneCandidate is one-based: 1 tests the first sheet row as title row, 2 the second.
            Dim LigneCandidate As Integer = 1


            Do

                ColonneTitre = 0
                ' Each candidate row is scanned from no match, so a caption row's matches don't carry into the title row.
                LienExt = 0 : ValFacialeExt = 0 : PaysExt = 0 : MatiereExt = 0 : EtatExt = 0 : CommentExt = 0 : ClasseurExt = 0 : DateEXT = 0 : AnneeEXT = 0 : PageExt = 0 : RanExt = 0 : PosiExt = 0 : DeviseExt = 0 : CategorieExt = 0 : EpoqueExt = 0 : ValESTEXT = 0 : PrixEXT = 0 : PoidExt = 0 : LieuEXT = 0 : GraveurEXt = 0 : Diamètreext = 0 : TirageEXT = 0 : ParticulariteExt = 0 : AtelierEXT = 0 : QuantiteExt = 0 : PersoEXT = 0

                Do
                    ' Reads the cell at the current column of the candidate row, trimmed and
                    ' lowercased so the keyword tests below are case-insensitive.
                    TitreColonne = LCase(Trim(oSheet2.getcellbyposition(ColonneTitre, LigneCandidate - 1).String))
                    ' Blank cells are skipped, so titles may have gaps between them; the scan
                    ' covers columns 0 to 79 only.
                    While TitreColonne = "" And ColonneTitre < 80
                        ColonneTitre = ColonneTitre + 1
                        TitreColonne = LCase(Trim(oSheet2.getcellbyposition(ColonneTitre, LigneCandidate - 1).String))
                    End While
                    ' Reaching column 80 means no further titles on this row, which ends the
                    ' column scan.
                    If Not (ColonneTitre < 80) Then Exit Do
                    ' Tests run in a fixed order and the first substring match decides the field.
                    ' A title such as "pays d'origine" matches "pays", and "lien vers désignation"
                    ' matches "lien" before "designation" is tried. "aciale" catches "valeur
                    ' faciale" or "faciale" titles.
                    If TitreColonne.Contains("lien") Then
                        LienExt = ColonneTitre + 1
                    ElseIf TitreColonne.Contains("designation") Or TitreColonne.Contains("désignation") Or TitreColonne.Contains("aciale") Then
                        ValFacialeExt = ColonneTitre + 1
                    ElseIf TitreColonne.Contains("pays") Then
                        PaysExt = ColonneTitre + 1
                    Else
                        ' When the user has set a label for a field, only that label (lowercased)
                        ' is searched for; otherwise the built-in keyword is used.
                        If LIBELLE_METAL = "" Then
                            ' These configurable tests sit outside the ElseIf chains, so the GoTo
                            ' is what stops a matched column from also being tested against later
                            ' keywords.
                            If TitreColonne.Contains("metal") Or TitreColonne.Contains("métal") Then MatiereExt = ColonneTitre + 1 : GoTo ctn
                        Else
                            If TitreColonne.Contains(LCase(LIBELLE_METAL)) Then MatiereExt = ColonneTitre + 1 : GoTo ctn
                        End If
                        If LIBELLE_CONDITION = "" Then
                            If TitreColonne.Contains("condition") Then EtatExt = ColonneTitre + 1 : GoTo ctn
                        Else
                            If TitreColonne.Contains(LCase(LIBELLE_CONDITION)) Then EtatExt = ColonneTitre + 1 : GoTo ctn
                        End If
                        If TitreColonne.Contains("commentaire") Or TitreColonne.Contains("comment") Then
                            CommentExt = ColonneTitre + 1
                        ElseIf TitreColonne.Contains("classeur") Then
                            ClasseurExt = ColonneTitre + 1
                        Else
                            ' With the default label any title containing "date" is taken as the
                            ' acquisition date, and this test runs before "année".
                            If LIBELLE_DATEACQUISITION = "" Then
                                If TitreColonne.Contains("date") Then DateEXT = ColonneTitre + 1 : GoTo ctn
                            Else
                                If TitreColonne.Contains(LCase(LIBELLE_DATEACQUISITION)) Then DateEXT = ColonneTitre + 1 : GoTo ctn
                            End If
                            If TitreColonne.Contains("annee") Or TitreColonne.Contains("année") Then
                                AnneeEXT = ColonneTitre + 1
                            ElseIf TitreColonne.Contains("page") Then
                                PageExt = ColonneTitre + 1
                            ElseIf TitreColonne.Contains("rangée") Or TitreColonne.Contains("rangee") Then
                                RanExt = ColonneTitre + 1
                            ElseIf TitreColonne.Contains("position") Then
                                PosiExt = ColonneTitre + 1
                            ElseIf TitreColonne.Contains("devise") Then
                                DeviseExt = ColonneTitre + 1
                            Else
                                If LIBELLE_CATEGORIE = "" Then
                                    If TitreColonne.Contains("categorie") Or TitreColonne.Contains("catégorie") Then CategorieExt = ColonneTitre + 1 : GoTo ctn
                                Else
                                    If TitreColonne.Contains(LCase(LIBELLE_CATEGORIE)) Then CategorieExt = ColonneTitre + 1 : GoTo ctn
                                End If
                                If LIBELLE_EPOQUE = "" Then
                                    If TitreColonne.Contains("epoque") Or TitreColonne.Contains("époque") Then EpoqueExt = ColonneTitre + 1 : GoTo ctn
                                Else
                                    If TitreColonne.Contains(LCase(LIBELLE_EPOQUE)) Then EpoqueExt = ColonneTitre + 1 : GoTo ctn
                                End If
                                ' Only these spellings with the accented "estimée" are recognised;
                                ' "val estimee" would not match.
                                If TitreColonne.Contains("val. estimée") Or
                                   TitreColonne.Contains("val estimée") Or
                                   TitreColonne.Contains("valeur estimée") Then
                                    ValESTEXT = ColonneTitre + 1
                                ElseIf TitreColonne.Contains("prix achat") Or
                                       TitreColonne.Contains("prix d'achat") Then
                                    PrixEXT = ColonneTitre + 1
                                Else
                                    ' Like every test in this chain, the weight test only runs
                                    ' after the estimated value and purchase price tests have
                                    ' failed.
                                    If LIBELLE_POID = "" Then
                                        If TitreColonne.Contains("poids") Then PoidExt = ColonneTitre + 1 : GoTo ctn
                                    Else
                                        If TitreColonne.Contains(LCase(LIBELLE_POID)) Then PoidExt = ColonneTitre + 1 : GoTo ctn
                                    End If
                                    If LIBELLE_LIEU = "" Then
                                        If TitreColonne.Contains("lieu") Then LieuEXT = ColonneTitre + 1 : GoTo ctn
                                    Else
                                        If TitreColonne.Contains(LCase(LIBELLE_LIEU)) Then LieuEXT = ColonneTitre + 1 : GoTo ctn
                                    End If
                                    If LIBELLE_GRAVEUR = "" Then
                                        If TitreColonne.Contains("graveur") Then GraveurEXt = ColonneTitre + 1 : GoTo ctn
                                    Else
                                        If TitreColonne.Contains(LCase(LIBELLE_GRAVEUR)) Then GraveurEXt = ColonneTitre + 1 : GoTo ctn
                                    End If
                                    If TitreColonne.Contains("diametre") Or TitreColonne.Contains("diamètre") Then
                                        Diamètreext = ColonneTitre + 1
                                    ElseIf TitreColonne.Contains("tirage") Then
                                        TirageEXT = ColonneTitre + 1
                                    Else
                                        If LIBELLE_PARTICULARITE = "" Then
                                            If TitreColonne.Contains("particularite") Or TitreColonne.Contains("particularité") Then ParticulariteExt = ColonneTitre + 1 : GoTo ctn
                                        Else
                                            If TitreColonne.Contains(LCase(LIBELLE_PARTICULARITE)) Then ParticulariteExt = ColonneTitre + 1 : GoTo ctn
                                        End If
                                        If TitreColonne.Contains("atelier") Then
                                            AtelierEXT = ColonneTitre + 1
                                        ElseIf TitreColonne.Contains("qté") Or
                                               TitreColonne.Contains("quantite") Or
                                               TitreColonne.Contains("quantité") Then
                                            QuantiteExt = ColonneTitre + 1
                                        Else
                                            If LIBELLE_PERSO = "" Then
                                                ' Last test of the chain, so no GoTo is needed; the
                                                ' default keyword must carry the accent.
                                                If TitreColonne.Contains("personnalisé") Then PersoEXT = ColonneTitre + 1
                                            Else
                                                If TitreColonne.Contains(LCase(LIBELLE_PERSO)) Then PersoEXT = ColonneTitre + 1
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
ctn:
                    ' Moves past the current title. If two columns match the same keyword, the
                    ' later one overwrites the stored position, so the rightmost match wins.
                    ColonneTitre = ColonneTitre + 1
                Loop

                ' Only these columns make a row a valid title row. LienExt, CommentExt, ClasseurExt,
                ' DateEXT, AnneeEXT, PageExt, RanExt, PosiExt, ValESTEXT, PrixEXT, PoidExt,
                ' QuantiteExt and PersoEXT are read when present but do not count here.
                If Not (ValFacialeExt = 0 And PaysExt = 0 And MatiereExt = 0 And EtatExt = 0 And DeviseExt = 0 And CategorieExt = 0 And EpoqueExt = 0 And LieuEXT = 0 And GraveurEXt = 0 And Diamètreext = 0 And TirageEXT = 0 And ParticulariteExt = 0 And AtelierEXT = 0) Then
                    ' Rejects row 1 when it looks like a caption: exactly one filled cell in B to
                    ' F on row 1 and more than one on row 2. For example, a first row holding only
                    ' "Pièces par pays" in B above a full header row would match "pays" but is
                    ' skipped, and row 2 is scanned instead.
                    If Not (LigneCandidate = 1 And nLigneT1 = 1 And nLigneT2 > 1) Then
                        ' LigneTitre is the zero-based index of the title row, 0 or 1, and offsets
                        ' every later row read.
                        LigneTitre = LigneCandidate - 1
                        Exit Do
                    End If
                End If
                ' At most two candidate rows are tried. If neither qualifies, the key-column test
                ' below fails and the user gets the no-column message.
                LigneCandidate = LigneCandidate + 1
            Loop While LigneCandidate <= 2

            Dim NbEnreg As Integer?
            Dim DernierSeq As Integer

            ' NbEnreg is nullable; if the count returns Nothing, the comparison with 1 is Nothing
            ' and the If body is skipped.
            NbEnreg = MonnaieTableAdapter.CountCollecType(NOM_COLLEC_COURANTE)


            ' When the collection holds a single record and the current grid row is empty in these
            ' three columns, that record is removed and saved and the collection's sequence is set
            ' to 0 before the import. Any exception in this step is ignored.
            If NbEnreg = 1 Then
                Try
                    If MonnaieDataGridView.CurrentRow.Cells("DataGridViewTextBoxColumn1").Value = "" And MonnaieDataGridView.CurrentRow.Cells("NameDevise").Value = "" And MonnaieDataGridView.CurrentRow.Cells("NameAnnee").Value = "" Then
                        MonnaieBindingSource.RemoveCurrent()
                        Me.Validate()
                        MonnaieBindingSource.EndEdit()
                        MonnaieTableAdapter.Update(Me.MonnaieDBDataSet.Monnaie)
                        SequenceTableAdapter.MettreAJourSequence(0, NOM_COLLEC_COURANTE)
                    End If
                Catch ex As Exception

                End Try
            End If
            Try
                ' DernierSeq is the base for record numbers. Row LigneDeb gets NumFiche = DernierSeq +
                ' LigneDeb - 1, so with DernierSeq 40 the first imported row is numbered 41. If the
                ' query fails, numbering starts at 1.
                DernierSeq = MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE)
            Catch ex As Exception
                DernierSeq = 0
            End Try

            ' The progress window is shown before the end-of-data scan, which can take time on
            ' large sheets.
            ProgressionImport.Show()
            ProgressionImport.Lb.Text = "Initialisation en cours - Veuillez patienter SVP"
            ProgressionImport.LabelPourcent.Text = "0 %"
            ' Same key-column test as the title scan; the import proceeds only if at least one of
            ' these thirteen columns was found.
            If Not (ValFacialeExt = 0 And PaysExt = 0 And MatiereExt = 0 And EtatExt = 0 And DeviseExt = 0 And CategorieExt = 0 And EpoqueExt = 0 And LieuEXT = 0 And GraveurEXt = 0 And Diamètreext = 0 And TirageEXT = 0 And ParticulariteExt = 0 And AtelierEXT = 0) Then
                Dim Limi As Integer = 0
                LigneDeb = 2

                ' Finds where the data ends: a row counts as empty when columns A to H (indexes 0
                ' to 7) are all blank after trimming. Up to three blank rows in a row are
                ' tolerated and imported. Data that lies only beyond column H makes a row look
                ' empty.
                Do
                    TexteLigne1 = Trim(oSheet2.getcellbyposition(0, LigneDeb - 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(1, LigneDeb - 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(2, LigneDeb - 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(3, LigneDeb - 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(4, LigneDeb - 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(5, LigneDeb - 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(6, LigneDeb - 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(7, LigneDeb - 1 + LigneTitre).String)
                    If TexteLigne1 = "" Then
                        TexteLigne2 = Trim(oSheet2.getcellbyposition(0, LigneDeb + LigneTitre).String) & Trim(oSheet2.getcellbyposition(1, LigneDeb + LigneTitre).String) & Trim(oSheet2.getcellbyposition(2, LigneDeb + LigneTitre).String) & Trim(oSheet2.getcellbyposition(3, LigneDeb + LigneTitre).String) & Trim(oSheet2.getcellbyposition(4, LigneDeb + LigneTitre).String) & Trim(oSheet2.getcellbyposition(5, LigneDeb + LigneTitre).String) & Trim(oSheet2.getcellbyposition(6, LigneDeb + LigneTitre).String) & Trim(oSheet2.getcellbyposition(7, LigneDeb + LigneTitre).String)
                        If TexteLigne2 = "" Then
                            TexteLigne3 = Trim(oSheet2.getcellbyposition(0, LigneDeb + 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(1, LigneDeb + 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(2, LigneDeb + 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(3, LigneDeb + 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(4, LigneDeb + 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(5, LigneDeb + 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(6, LigneDeb + 1 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(7, LigneDeb + 1 + LigneTitre).String)
                            If TexteLigne3 = "" Then
                                TexteLigne4 = Trim(oSheet2.getcellbyposition(0, LigneDeb + 2 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(1, LigneDeb + 2 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(2, LigneDeb + 2 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(3, LigneDeb + 2 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(4, LigneDeb + 2 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(5, LigneDeb + 2 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(6, LigneDeb + 2 + LigneTitre).String) & Trim(oSheet2.getcellbyposition(7, LigneDeb + 2 + LigneTitre).String)
                                ' Four consecutive empty rows end the data. Limi is the one-based
                                ' sheet row number of the first empty row. With LigneTitre 0 and
                                ' data on sheet rows 2 to 11, the scan stops at LigneDeb 12,
                                ' giving Limi 12.
                                If TexteLigne4 = "" Then Limi = LigneDeb + LigneTitre : Exit Do
                            End If
                        End If
                    End If
                    LigneDeb = LigneDeb + 1
                Loop
                ' Resets the counter so the import starts again at the first data row.
                LigneDeb = 2

                ' Continues while the zero-based row LigneDeb + LigneTitre - 1 lies above the
                ' first empty row. In the example above, LigneDeb runs from 2 to 11, which is 10
                ' rows.
                While (LigneDeb + LigneTitre) < Limi
                    ' In this mode the total record count across all collections is checked before
                    ' every row, and the import stops once it exceeds 35.
                    If ComboBoxCategorie.Tag = "0" Or STATUTLICENCE = 1 Then
                        Dim Avell As New Integer
                        Avell = MonnaieTableAdapter.CountDeMonnaie()

                        If Avell > 35 Then
                            ' LigneDeb - 2 is the number of rows already processed in this loop,
                            ' which the message reports as imported.
                            Dim Resu As String = MsgBox("La version d'évaluation est limitée à 35 fiches, toutes collections confondues." & vbCrLf & "Seules les" & Str(LigneDeb - 2) & " première(s) ligne(s) du fichier ont été importées" & vbCrLf & "Pour enlever cette limitation, vous devez acheter la version complète (nombre de fiches illimité)." & vbCrLf & "Désirez vous acheter la version complète maintenant ?", vbYesNo, "Version d'évaluation")
                            ' 6 is the value MsgBox returns for Yes.
                            If Resu = 6 Then
                                Commander.ShowDialog()
                            End If
                            Exit While
                        End If
                    End If
                    ' The grid is re-sorted on the Num column on every pass.
                    MonnaieDataGridView.Sort(Num, ListSortDirection.Ascending)

                    ' With STATUTLICENCE 3 and more than 79 records, the import stops only when
                    ' both vval() and VCOMP are False.
                    If STATUTLICENCE = 3 Then
                        Dim Avell2 As New Integer
                        Avell2 = MonnaieTableAdapter.CountDeMonnaie()
                        If Avell2 > 79 Then
                            If vval() = False Then
                                If VCOMP = False Then
                                    Showmsgpi()
                                    Exit While

                                End If


                            End If

                        End If

                    End If

                    ' Computed before LigneDeb is incremented further down, so row LigneDeb gets
                    ' number DernierSeq + LigneDeb - 1.
                    NumFiche = DernierSeq + (LigneDeb - 1)
                    ' Each present column is read from the current row and cut with Mid to the
                    ' MaxLength of the form control that edits that field, so the stored text is
                    ' never longer than the form allows.
                    If ParticulariteExt > 0 Then STRPARTICULARITE = Trim(oSheet2.getcellbyposition(ParticulariteExt - 1, LigneDeb + LigneTitre - 1).String) : STRPARTICULARITE = Mid(STRPARTICULARITE, 1, TextBoxParticularite.MaxLength)
                    ' Values for the reference-list fields also pass through RemplacerCrochet and
                    ' lose every "^" before truncation, because they are later looked up and
                    ' inserted into their own tables.
                    If PaysExt > 0 Then MonPays = Trim(oSheet2.getcellbyposition(PaysExt - 1, LigneDeb + LigneTitre - 1).String) : MonPays = RemplacerCrochet(MonPays) : MonPays = Replace(MonPays, "^", "") : MonPays = Mid(MonPays, 1, PaysComboBox.MaxLength)
                    If CategorieExt > 0 Then STRCATEGORIE = Trim(oSheet2.getcellbyposition(CategorieExt - 1, LigneDeb + LigneTitre - 1).String) : STRCATEGORIE = RemplacerCrochet(STRCATEGORIE) : STRCATEGORIE = Replace(STRCATEGORIE, "^", "") : STRCATEGORIE = Mid(STRCATEGORIE, 1, ComboBoxCategorie.MaxLength)
                    If MatiereExt > 0 Then STRMATIERE = Trim(oSheet2.getcellbyposition(MatiereExt - 1, LigneDeb + LigneTitre - 1).String) : STRMATIERE = RemplacerCrochet(STRMATIERE) : STRMATIERE = Replace(STRMATIERE, "^", "") : STRMATIERE = Mid(STRMATIERE, 1, MatièreComboBox.MaxLength)
                    If EtatExt > 0 Then STRETAT = Trim(oSheet2.getcellbyposition(EtatExt - 1, LigneDeb + LigneTitre - 1).String) : STRETAT = RemplacerCrochet(STRETAT) : STRETAT = Replace(STRETAT, "^", "") : STRETAT = Mid(STRETAT, 1, ComboBoxEtat.MaxLength)
                    If CommentExt > 0 Then STRCOMMENT = Trim(oSheet2.getcellbyposition(CommentExt - 1, LigneDeb + LigneTitre - 1).String) : STRCOMMENT = Mid(STRCOMMENT, 1, NotesTextBox.MaxLength)
                    If TirageEXT > 0 Then STRTIRAGE = Trim(oSheet2.getcellbyposition(TirageEXT - 1, LigneDeb + LigneTitre - 1).String) : STRTIRAGE = Mid(STRTIRAGE, 1, txtboxNbTirages.MaxLength)
                    If ValFacialeExt > 0 Then STRVALFACIALE = Trim(oSheet2.getcellbyposition(ValFacialeExt - 1, LigneDeb + LigneTitre - 1).String) : STRVALFACIALE = Mid(STRVALFACIALE, 1, Valeur_facialeTextBox.MaxLength)
                    ' The era value is cut to CouleurComboBox's length and later checked against
                    ' the Couleur table.
                    If EpoqueExt > 0 Then STREPOQUE = Trim(oSheet2.getcellbyposition(EpoqueExt - 1, LigneDeb + LigneTitre - 1).String) : STREPOQUE = RemplacerCrochet(STREPOQUE) : STREPOQUE = Replace(STREPOQUE, "^", "") : STREPOQUE = Mid(STREPOQUE, 1, CouleurComboBox.MaxLength)
                    If Diamètreext > 0 Then STRDIAMETRE = Trim(oSheet2.getcellbyposition(Diamètreext - 1, LigneDeb + LigneTitre - 1).String) : STRDIAMETRE = Mid(STRDIAMETRE, 1, TxtboxDiametre.MaxLength)
                    If ClasseurExt > 0 Then STRCLASSEUR = Trim(oSheet2.getcellbyposition(ClasseurExt - 1, LigneDeb + LigneTitre - 1).String) : STRCLASSEUR = Mid(STRCLASSEUR, 1, TextBoxClasseur.MaxLength)
                    If DateEXT > 0 Then
                        Try
                            ' The cell text is parsed as a date and the result converted back to a
                            ' String. Unparsable text leaves Nothing, which VB compares equal to
                            ' "", so the row is inserted through the variant without a date.
                            STRDATE = Convert.ToDateTime(Trim(oSheet2.getcellbyposition(DateEXT - 1, LigneDeb + LigneTitre - 1).String))
                        Catch ex As Exception
                            STRDATE = Nothing
                        End Try
                    End If
                    If PoidExt > 0 Then STRPOID = Trim(oSheet2.getcellbyposition(PoidExt - 1, LigneDeb + LigneTitre - 1).String) : STRPOID = Mid(STRPOID, 1, txtboxPoid.MaxLength)
                    If AnneeEXT > 0 Then STRANNEE = Trim(oSheet2.getcellbyposition(AnneeEXT - 1, LigneDeb + LigneTitre - 1).String) : STRANNEE = Mid(STRANNEE, 1, AnnéeTextBox.MaxLength)
                    If LienExt > 0 Then strLien = Trim(oSheet2.getcellbyposition(LienExt - 1, LigneDeb + LigneTitre - 1).String) : strLien = Mid(strLien, 1, TextBoxLien.MaxLength)
                    If GraveurEXt > 0 Then STRGRAVEUR = Trim(oSheet2.getcellbyposition(GraveurEXt - 1, LigneDeb + LigneTitre - 1).String) : STRGRAVEUR = Mid(STRGRAVEUR, 1, TextBoxGraveur.MaxLength)
                    If DeviseExt > 0 Then MonDevise = Trim(oSheet2.getcellbyposition(DeviseExt - 1, LigneDeb + LigneTitre - 1).String) : MonDevise = RemplacerCrochet(MonDevise) : MonDevise = Replace(MonDevise, "^", "") : MonDevise = Mid(MonDevise, 1, DevisesComboBox.MaxLength)
                    If PageExt > 0 Then strpages = Trim(oSheet2.getcellbyposition(PageExt - 1, LigneDeb + LigneTitre - 1).String) : strpages = Mid(strpages, 1, TxtBoxPage.MaxLength)
                    If RanExt > 0 Then STRRANGEES = Trim(oSheet2.getcellbyposition(RanExt - 1, LigneDeb + LigneTitre - 1).String) : STRRANGEES = Mid(STRRANGEES, 1, txtboxRangee.MaxLength)
                    If PosiExt > 0 Then STRPOSITION = Trim(oSheet2.getcellbyposition(PosiExt - 1, LigneDeb + LigneTitre - 1).String) : STRPOSITION = Mid(STRPOSITION, 1, txtBoxPosition.MaxLength)
                    ' Estimated value and purchase price are cut to a fixed 10 characters rather
                    ' than to a control's MaxLength.
                    If ValESTEXT > 0 Then STRVALESTIME = Trim(oSheet2.getcellbyposition(ValESTEXT - 1, LigneDeb + LigneTitre - 1).String) : STRVALESTIME = Mid(STRVALESTIME, 1, 10)
                    If PrixEXT > 0 Then STRPRIX = Trim(oSheet2.getcellbyposition(PrixEXT - 1, LigneDeb + LigneTitre - 1).String) : STRPRIX = Mid(STRPRIX, 1, 10)
                    If AtelierEXT > 0 Then STRATELIER = Trim(oSheet2.getcellbyposition(AtelierEXT - 1, LigneDeb + LigneTitre - 1).String) : STRATELIER = Mid(STRATELIER, 1, TextBoxAtelier.MaxLength)
                    If LieuEXT > 0 Then STRLIEU = Trim(oSheet2.getcellbyposition(LieuEXT - 1, LigneDeb + LigneTitre - 1).String) : STRLIEU = Mid(STRLIEU, 1, TextBoxLieu.MaxLength)
                    If PersoEXT > 0 Then STRPERSO = Trim(oSheet2.getcellbyposition(PersoEXT - 1, LigneDeb + LigneTitre - 1).String) : STRPERSO = Mid(STRPERSO, 1, TextBoxPersonnalise.MaxLength)
                    If QuantiteExt > 0 Then
                        Try
                            ' Val reads the leading number of the text, so "3 pièces" gives 3 and
                            ' an empty cell gives 0; CInt then rounds, so "2.5" becomes 2. A value
                            ' too large for Integer throws and falls back to 1.
                            QTE = CInt(Val(Trim(oSheet2.getcellbyposition(QuantiteExt - 1, LigneDeb + LigneTitre - 1).String)))
                        Catch ex As Exception
                            QTE = 1
                        End Try
                    End If

                    ' Zero or negative quantities make the record unavailable.
                    If QTE > 0 Then
                        DISPO = "1"
                    Else
                        DISPO = "0"
                    End If
                    cmd2.Connection = conn
                    cmd2.CommandType = CommandType.Text
                    ' Each non-empty list value is looked up in its reference table and inserted
                    ' when no row matches. The single ? is positional, so the @Valeur parameter
                    ' added here serves both the SELECT and the INSERT.
                    If MonPays <> "" Then
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@Valeur", MonPays)
                        cmd2.CommandText = "SELECT * FROM Pays where Pays like ?;"
                        ' The reader is closed before ExecuteNonQuery, because an OleDb connection
                        ' allows only one open reader and the insert reuses the same connection.
                        Dim REnr As OleDbDataReader = cmd2.ExecuteReader()
                        If Not REnr.HasRows Then
                            NewPays = True
                            REnr.Close()
                            cmd2.CommandText = "INSERT INTO Pays (Pays) VALUES (?)"
                            cmd2.ExecuteNonQuery()
                        Else
                            REnr.Close()
                        End If
                    End If
                    If MonDevise <> "" Then
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@Valeur", MonDevise)
                        cmd2.CommandText = "SELECT * FROM Devises where Devises like ?;"
                        Dim REnr As OleDbDataReader = cmd2.ExecuteReader()
                        If Not REnr.HasRows Then
                            NewDevise = True
                            REnr.Close()
                            cmd2.CommandText = "INSERT INTO Devises (Devises) VALUES (?)"
                            cmd2.ExecuteNonQuery()
                        Else
                            REnr.Close()
                        End If
                    End If
                    If STRCATEGORIE <> "" Then
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@Valeur", STRCATEGORIE)
                        cmd2.CommandText = "SELECT * FROM Categorie where Categorie like ?;"
                        Dim REnr As OleDbDataReader = cmd2.ExecuteReader()
                        If Not REnr.HasRows Then
                            NewCategorie = True
                            REnr.Close()
                            cmd2.CommandText = "INSERT INTO Categorie (Categorie) VALUES (?)"
                            cmd2.ExecuteNonQuery()
                        Else
                            REnr.Close()
                        End If
                    End If
                    If STREPOQUE <> "" Then
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@Valeur", STREPOQUE)
                        ' Era values are stored in the Couleur table, matching the CouleurComboBox
                        ' length used when reading them.
                        cmd2.CommandText = "SELECT * FROM Couleur where Couleur like ?;"
                        Dim REnr As OleDbDataReader = cmd2.ExecuteReader()
                        If Not REnr.HasRows Then
                            NewEpoque = True
                            REnr.Close()
                            cmd2.CommandText = "INSERT INTO Couleur (Couleur) VALUES (?)"
                            cmd2.ExecuteNonQuery()
                        Else
                            REnr.Close()
                        End If
                    End If
                    If STRMATIERE <> "" Then
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@Valeur", STRMATIERE)
                        cmd2.CommandText = "SELECT * FROM Matière where Matière like ?;"
                        Dim REnr As OleDbDataReader = cmd2.ExecuteReader()
                        If Not REnr.HasRows Then
                            NewMatiere = True
                            REnr.Close()
                            cmd2.CommandText = "INSERT INTO Matière (Matière) VALUES (?)"
                            cmd2.ExecuteNonQuery()
                        Else
                            REnr.Close()
                        End If
                    End If
                    If STRETAT <> "" Then
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@Valeur", STRETAT)
                        cmd2.CommandText = "SELECT * FROM Etat where Etat like ?;"
                        Dim REnr As OleDbDataReader = cmd2.ExecuteReader()
                        If Not REnr.HasRows Then
                            NewCondition = True
                            REnr.Close()
                            cmd2.CommandText = "INSERT INTO Etat (Etat) VALUES (?)"
                            cmd2.ExecuteNonQuery()
                        Else
                            REnr.Close()
                        End If
                    End If
                    ' Incremented before the progress update, so the bar reflects the row just
                    ' processed even though its insert follows.
                    LigneDeb = LigneDeb + 1

                    ProgressionImport.Show()
                    ' The total row count is Limi - LigneTitre - 2, at least 1 inside the loop, so
                    ' the division cannot be by zero. With 10 rows, after the first row LigneDeb
                    ' is 3 and the bar shows (1 / 10) * 100 = 10.
                    ProgressionImport.ProgressBar1.Value = ((LigneDeb - 2) / (Limi - LigneTitre - 2)) * 100
                    ProgressionImport.Lb.Text = (LigneDeb - 2).ToString & " lignes importées sur " & (Limi - LigneTitre - 2).ToString()
                    ProgressionImport.LabelPourcent.Text = System.Math.Round(((LigneDeb - 2) / (Limi - LigneTitre - 2)) * 100).ToString & " %"

                    ProgressionImport.Select()
                    ProgressionImport.Refresh()
                    ' An empty link is stored as a single space rather than as an empty string.
                    If strLien = "" Then strLien = " "
                    Try
                        ' A parsed date selects the insert that takes an acquisition date;
                        ' otherwise the variant without a date is used.
                        If STRDATE <> "" Then
                            MonnaieTableAdapter.InsertDepuisExcel_1(NumFiche, NOM_COLLEC_COURANTE, MonPays, MonDevise, STRCATEGORIE, STREPOQUE, STRMATIERE, STRETAT, STRVALFACIALE, STRANNEE, STRVALESTIME, STRPRIX, STRPOID, STRLIEU, STRGRAVEUR, STRDIAMETRE, STRTIRAGE, STRPARTICULARITE, STRATELIER, STRCLASSEUR, strpages, STRRANGEES, STRPOSITION, STRCOMMENT, strLien, QTE, CInt(DISPO), STRPERSO, CDate(STRDATE))
                        Else
                            MonnaieTableAdapter.InsertDepuisExcel_2_SansDate(NumFiche, NOM_COLLEC_COURANTE, MonPays, MonDevise, STRCATEGORIE, STREPOQUE, STRMATIERE, STRETAT, STRVALFACIALE, STRANNEE, STRVALESTIME, STRPRIX, STRPOID, STRLIEU, STRGRAVEUR, STRDIAMETRE, STRTIRAGE, STRPARTICULARITE, STRATELIER, STRCLASSEUR, strpages, STRRANGEES, STRPOSITION, STRCOMMENT, strLien, QTE, CInt(DISPO), STRPERSO)
                        End If

                    Catch ex As Exception
                        ' A failed insert does not stop the import; the row is counted as refused
                        ' and the loop moves on.
                        NbLignesRefusees = NbLignesRefusees + 1
                    End Try
                End While
            Else
                MsgBox("Le fichier ne contient aucune colonne à importer." & vbCrLf & vbCrLf &
                       "-Le tableau doit contenir au moins une colonne ayant pour titre" & vbCrLf &
                       "DESIGNATION, PAYS, DEVISE, EPOQUE, CATEGORIE, METAL, CONDITION, LIEU, GRAVEUR " & vbCrLf & vbCrLf &
                       "-L'entête (titres des colonnes) doit être située sur la 1ere ou sur la 2ème ligne du tableau.")
            End If
            ProgressionImport.Close()
            ' Each reference list that gained an entry during the import is reloaded once here.
            If NewPays Then RafraichirListePays()
            If NewDevise Then RafraichirListeDevises()
            If NewCategorie Then RafraichirListeCategorie()
            If NewEpoque Then RafraichirListeEpoque()
            If NewMatiere Then RafraichirListeMatiere()
            If NewCondition Then RafraichirListeCondition()
            Try
                ' Reloads the grid with the current collection's records, including the new ones.
                ' Errors here, including from Dispose, are ignored.
                MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
                MonnaieTableAdapter.Dispose()
            Catch ex As Exception
            End Try

            ' The closing message counts the rows attempted minus the failed inserts, and appears
            ' only when that is above zero.
            If (LigneDeb - 2 - NbLignesRefusees) > 0 Then AfficherTout(True) : MsgBox(Str(LigneDeb - 2 - NbLignesRefusees) & " ligne(s) importée(s) avec succès")
        End If
        ' Reached both after an import and when the file dialog is cancelled; the early exits
        ' close the connection themselves.
        conn.Close()
    End Sub
End Class
