' Prepares the main form at startup: it makes sure a database folder and its DataPiecesNV.mdb file
' exist, picks an ACE OLEDB provider, points every table adapter at that file, and loads the
' lookup tables and the current collection into MonnaieDBDataSet. It then reads display
' preferences from the "DataHh"/"ListItem" settings, applies the theme and labels, and rescales
' and repositions controls for the primary screen. Results go into shared globals (CHEMIN_BASE,
' CNXSTRING, NOM_COLLEC_COURANTE, SCALEFACTORX, POLICE and others) that later code reads. The
' order matters: the connection string is set before any Fill, each adapter is disposed only after
' its own Fill, and every resize happens before PositionnerControles. Unrecoverable cases stop the
' process with End.
Imports System.ComponentModel
Imports System.IO

Partial Public Class Accueil
    Inherits Form

    Public Sub init_accueil_load()

        Verif_Taille_base_reparation_asynchrone()

        ' Until the PREMLANCV4.53 flag reads "Y", the stored HI and LI values are discarded.
        ' HAUTEUR_IMAGE and LARGEUR_IMAGE then fall back to the Y0/X0 sizes computed further down.
        If GetSetting("DataHh", "ListItem", "PREMLANCV4.53", "N") <> "Y" Then

            If GetSetting("DataHh", "ListItem", "HI", "") <> "" Then DeleteSetting("DataHh", "ListItem", "HI")
            If GetSetting("DataHh", "ListItem", "LI", "") <> "" Then DeleteSetting("DataHh", "ListItem", "LI")

        End If

        'test / creation du dossier Collection Pieces\Data dans ApplicationData local:----------------------------------
        Const specialFolder = Environment.SpecialFolder.LocalApplicationData
        ' The default data folder is created up front, so on a first run, when CHB is not stored,
        ' the folder loop below finds CHEMIN_DATA already present.
        Dim path As String = Environment.GetFolderPath(specialFolder)
        If My.Computer.FileSystem.DirectoryExists(path & "\Collection Pieces\Data") = False Then
            Dim di As New DirectoryInfo(path)
            di.CreateSubdirectory("Collection Pieces\Data")
        End If

        Dim CHEMIN_DATA As String
        CHEMIN_DATA = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Pieces\Data"

        CHEMIN_BASE = GetSetting("DataHh", "ListItem", "CHB", CHEMIN_DATA)



        'prise en charge du Dossier introuvable ou innaccessible:-----------------
        Dim Reponse As String
        ' After the dialog the loop tests CHEMIN_BASE again, so it only exits once a reachable
        ' folder is set. Answering No ends the process.
        While My.Computer.FileSystem.DirectoryExists(CHEMIN_BASE) = False

            Reponse = MsgBox("Le dossier " & CHEMIN_BASE & " est introuvable ou inaccessible." & vbCrLf & "Voulez-vous modifier le dossier de la base de données ?" & vbCrLf & vbCrLf & "(si vous répondez Non, veuillez rendre ce dossier accessible avant de relancer l'application).", MsgBoxStyle.YesNo, "Dossier introuvable ou inaccessible")

            If Reponse = MsgBoxResult.Yes Then

                ChangerChemin.ShowDialog()

            Else
                End
            End If

        End While

        ' The empty database shipped beside the executable is the template. Without it there is
        ' nothing to copy and the application quits. The copy never overwrites an existing file.
        ' If the copy fails, the user chooses another folder and the loop retries with the new
        ' CHEMIN_BASE.
        While My.Computer.FileSystem.FileExists(CHEMIN_BASE & "\DataPiecesNV.mdb") = False

            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataPiecesNV.mdb") = False Then

                MsgBox("Fichier manquant. Veuillez réinstaller l'application")
                End

            End If

            Try
                My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\DataPiecesNV.mdb", CHEMIN_BASE & "\DataPiecesNV.mdb", False)
            Catch ex As Exception
                MsgBox("Impossible de copier la base DataPiecesNV.mdb dans le dossier " & CHEMIN_BASE & vbCrLf & "Veuillez corriger le problème ou changer de dossier.")
                ChangerChemin.ShowDialog()
            End Try


        End While

        If Not (My.Computer.FileSystem.FileExists(CHEMIN_BASE & "\DataPiecesNV.mdb")) Then
            MsgBox("la base de données n'est pas accessible")
            ChangerChemin.ShowDialog()

        End If


        Dim Bits As String

        ' The provider probe and the "DEBUT:" report run on every launch until SUCCES is set to
        ' "Y". That only happens after the Monnaie table has loaded, so a launch that fails
        ' earlier reports again next time.
        If GetSetting("DataHh", "ListItem", "SUCCES", "N") <> "Y" Then

            If registry_exist("SOFTWARE\Microsoft\Office\14.0\Access Connectivity Engine\Engines\ACE") = True Then

                Bits = "REGISTRY_:ACE.2010_PRESENT"

            Else
                If registry_exist("SOFTWARE\Microsoft\Office\16.0\Access Connectivity Engine\Engines\ACE") = True Then

                    Bits = "REGISTRY_:ACE.2010_ABSENT_et_ACE.2016_PRESENT"

                Else
                    Bits = "REGISTRY_:ACE.2010_et_2016_ABSENTS"
                End If

            End If


            If Environment.Is64BitOperatingSystem = True Then
                EnvoyerPHP_async("DEBUT:", getOSPlatForm2() & " 64 bits-" & Bits)    'puis verif installation
            Else
                EnvoyerPHP_async("DEBUT:", getOSPlatForm2() & " 32 bits-" & Bits)    'puis verif installation
            End If
        End If


        ' Provider choice: 12.0 is tried first; if absent, the download dialog is shown and 12.0
        ' is tested again, then 16.0. If none of these tests passes, CNXSTRING and VERSION_OLE
        ' keep whatever value they had before this method.
        If TesterACE("12") Then
            CNXSTRING = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & CHEMIN_BASE & "\DataPiecesNV.mdb"
            VERSION_OLE = "12"
        Else
            'TEST DE LA PRESENCE DU MOTEUR DE BD ACCESS
            TelechargerAccessDatabaseEngine.ShowDialog()
            If TesterACE("12") = True Then 'SI LE MOTEUR DE BD EST BIEN INSTALLE
                CNXSTRING = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & CHEMIN_BASE & "\DataPiecesNV.mdb"
                VERSION_OLE = "12"
            Else


                If TesterACE("16") = True Then
                    CNXSTRING = "Provider=Microsoft.ACE.OLEDB.16.0;Data Source=" & CHEMIN_BASE & "\DataPiecesNV.mdb"
                    VERSION_OLE = "16"
                End If

            End If
        End If

        'attribution chaine de connexion aux TableAdapter:
        MonnaieTableAdapter.Connection.ConnectionString = CNXSTRING
        ' Every adapter must get the connection string before its first query; the CountCollec and
        ' Fill calls below rely on it.
        PaysTableAdapter.Connection.ConnectionString = CNXSTRING
        CategorieTableAdapter.Connection.ConnectionString = CNXSTRING
        CouleurTableAdapter.Connection.ConnectionString = CNXSTRING
        EtatTableAdapter.Connection.ConnectionString = CNXSTRING
        MatièreTableAdapter.Connection.ConnectionString = CNXSTRING
        DevisesTableAdapter.Connection.ConnectionString = CNXSTRING
        SequenceTableAdapter.Connection.ConnectionString = CNXSTRING
        SerieTableAdapter.Connection.ConnectionString = CNXSTRING


        'LANCEMENT DE LA DEMO:
        If Not VCOMP Then 'si c'est la demo
            NOM_COLLEC_COURANTE = GetSetting("DataHh", "ListItem", "NCC", "Collection Demo")
        Else
            NOM_COLLEC_COURANTE = GetSetting("DataHh", "ListItem", "NCC", "Collection perso") '29/04/19
        End If

        'controle erreur provoquant le dispose de la BD 23/04/19:
        Dim NbCollec As Integer
        Try
            Try
                ' Each query in this method follows the same pattern: the inner Catch repeats the
                ' call once, and only a second failure reaches the outer Catch.
                NbCollec = Val(SequenceTableAdapter.CountCollec(NOM_COLLEC_COURANTE))
            Catch ex As Exception
                NbCollec = Val(SequenceTableAdapter.CountCollec(NOM_COLLEC_COURANTE))

            End Try

        Catch ex As Exception
            ' A message naming the provider or the connection string counts as a connection
            ' failure: it is reported and the process ends. Any other error shows the message and
            ' the Secours dialog, then startup continues with NbCollec still 0, which sends it
            ' into the first-run branch below.
            If ex.Message.Contains("ACE.OLEDB") Or ex.Message.Contains("ConnectionString") Then

                EnvoyerPHP_async("Access_Database_Engine_ECHEC_CONNEXION|VERSION_OLE:" & VERSION_OLE, ex.Message)

                End
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Erreur de fichiers")
                EnvoyerPHP_async("Pb_SequenceTableAdapter.MaxSeq", ex.Message)
                Secours.ShowDialog()
            End If
        End Try


        'Si la Collec COurante n'existe pas dans la bd Sequence cad si c'est la 1ere execution après installation:
        If NbCollec = 0 Then


            ' With no sequence row for the current collection, the code switches to the collection
            ' CollecMax returns and stores it as NCC. Only when CollecMax returns Nothing is a
            ' sequence row created for the current name, starting at 0, and only if MaxSeq for it
            ' is 0.
            If Not SequenceTableAdapter.CollecMax Is Nothing Then
                NOM_COLLEC_COURANTE = SequenceTableAdapter.CollecMax.ToString
                SaveSetting("DataHh", "ListItem", "NCC", NOM_COLLEC_COURANTE)
            Else
                If Val(SequenceTableAdapter.MaxSeq(NOM_COLLEC_COURANTE)) = 0 Then
                    SequenceTableAdapter.CreerNewCollection(0, NOM_COLLEC_COURANTE, "") 'Ajout de la ligne de séquence de la collection courante dans la Table Sequence
                End If

            End If
            ' Set on either path, so a missing current collection always leads to the prompt
            ' offered later.
            PROPOSER_OUVRIR_COLLECTION = True

        End If

        Try
            Try
                ' Disposal happens only after a successful Fill. When both attempts fail, the
                ' adapter is left undisposed and the failure is shown and reported instead.
                Me.SequenceTableAdapter.Fill(Me.MonnaieDBDataSet.Sequence)
            Catch ex As Exception
                Me.SequenceTableAdapter.Fill(Me.MonnaieDBDataSet.Sequence)
            End Try
            SequenceTableAdapter.Dispose()
        Catch ex As Exception
            Secours.ShowDialog()
            EnvoyerPHP_async("Pb_SequenceTableAdapter.fill", ex.Message)
        End Try

        Try
            Try
                Me.EtatTableAdapter.Fill(Me.MonnaieDBDataSet.Etat)
            Catch ex As Exception
                Me.EtatTableAdapter.Fill(Me.MonnaieDBDataSet.Etat)
            End Try
            EtatTableAdapter.Dispose()
        Catch ex As Exception
            Secours.ShowDialog()
            EnvoyerPHP_async("Pb_EtatTableAdapter.fill", ex.Message)
        End Try


        Try
            Try
                Me.CategorieTableAdapter.Fill(Me.MonnaieDBDataSet.Categorie)
            Catch ex As Exception
                Me.CategorieTableAdapter.Fill(Me.MonnaieDBDataSet.Categorie)
            End Try
            CategorieTableAdapter.Dispose()
        Catch ex As Exception
            Secours.ShowDialog()
            EnvoyerPHP_async("Pb_CategorieTableAdapter.Fill", ex.Message)
        End Try

        Try
            Try
                Me.DevisesTableAdapter.Fill(Me.MonnaieDBDataSet.Devises)
            Catch ex As Exception
                Me.DevisesTableAdapter.Fill(Me.MonnaieDBDataSet.Devises)
            End Try
            DevisesTableAdapter.Dispose()
        Catch ex As Exception
            Secours.ShowDialog()
            EnvoyerPHP_async("Pb_DevisesTableAdapter.Fill", ex.Message)
        End Try


        Try
            Try
                Me.MatièreTableAdapter.Fill(Me.MonnaieDBDataSet.Matière)
            Catch ex As Exception
                Me.MatièreTableAdapter.Fill(Me.MonnaieDBDataSet.Matière)
            End Try
            MatièreTableAdapter.Dispose()
        Catch ex As Exception
            Secours.ShowDialog()
            EnvoyerPHP_async("Pb_MatièreTableAdapter.Fill", ex.Message)

        End Try

        Try
            Try
                Me.PaysTableAdapter.Fill(Me.MonnaieDBDataSet.Pays)
            Catch ex As Exception
                Me.PaysTableAdapter.Fill(Me.MonnaieDBDataSet.Pays)
            End Try
            PaysTableAdapter.Dispose()
        Catch ex As Exception
            Secours.ShowDialog()
            EnvoyerPHP_async("Pb_PaysTableAdapter.Fill", ex.Message)
        End Try

        Try
            Try
                Me.CouleurTableAdapter.Fill(Me.MonnaieDBDataSet.Couleur)
            Catch ex As Exception
                Me.CouleurTableAdapter.Fill(Me.MonnaieDBDataSet.Couleur)
            End Try
            CouleurTableAdapter.Dispose()
        Catch ex As Exception
            Secours.ShowDialog()
            EnvoyerPHP_async("Pb_PaysTableAdapter.Fill", ex.Message)
        End Try

        Try
            Try
                ' Only the current collection's rows are loaded. Unlike the lookup tables, a
                ' double failure here triggers a compaction of the database and one more attempt.
                ' If that attempt also fails, Secours is shown and the application ends.
                Me.MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
            Catch ex As Exception
                Me.MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
            End Try

        Catch ex As Exception
            EnvoyerPHP_async("ERREUR_FillByCOLLECTYPE_On_compacte", ex.Message)
            Compacter_la_Base(False, False)
            Try
                Me.MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
                EnvoyerPHP_async("OK_apres_compactage", "")
            Catch ex1 As Exception
                EnvoyerPHP_async("TOUJOURS_ERREUR_APRES_COMPACTAGE", ex1.Message)
                Secours.ShowDialog()
                End
            End Try
        End Try

        MonnaieTableAdapter.Dispose()

        If GetSetting("DataHh", "ListItem", "SUCCES", "N") <> "Y" Then
            ' Reaching this point means the current collection loaded, so SUCCES is written once
            ' and the provider probe above stops running on later launches.
            SaveSetting("DataHh", "ListItem", "SUCCES", "Y")
            If Environment.Is64BitOperatingSystem = True Then
                EnvoyerPHP_async("LANCEMENT_REUSSI_64bits!!", "VERSION_OLE:" & VERSION_OLE)  'puis verif installation
            Else
                EnvoyerPHP_async("LANCEMENT_REUSSI_32bits!!", "VERSION_OLE:" & VERSION_OLE)  'puis verif installation
            End If

        End If

        ' The grid is sorted by the Num column once the data is in place.
        MonnaieDataGridView.Sort(Num, ListSortDirection.Ascending)

        ' Stored defaults for new entries; "None" is the value returned when a key has never been
        ' saved.
        PAYS_DEFAUT = GetSetting("DataHh", "ListItem", "PD", "None")
        DEVISE_DEFAUT = GetSetting("DataHh", "ListItem", "DD", "None")
        CATEGORIE_DEFAUT = GetSetting("DataHh", "ListItem", "CD", "None")
        ETAT_DEFAUT = GetSetting("DataHh", "ListItem", "ED", "None")
        DATE_DEFAUT = GetSetting("DataHh", "ListItem", "DaD", "O")
        SYMBOLE_DEVISE = GetSetting("DataHh", "ListItem", "SDEV", "€")


        'FORMATAGE:-----------------------------------------------
        NUMERO_THEME = Val(GetSetting("DataHh", "ListItem", "NTH", "4"))
        MODE_AFFICHAGE_IMAGE = GetSetting("DataHh", "ListItem", "MAI", "0")
        AFFICHAGE_BORDURE_IMAGE = GetSetting("DataHh", "ListItem", "ABI", True)
        BACK_COULEUR_IMAGE = GetSetting("DataHh", "ListItem", "CFI", "Blanc")

        ' Reads the nine theme colours CO1..CO9 and their flags CCO1..CCO9. A flag is True only
        ' when its stored text is exactly "1", so a missing key counts as unchecked.
        For i As Integer = 1 To 9
            Dim IndiceCouleur As String = i.ToString
            COULEUR(IndiceCouleur) = GetSetting("DataHh", "ListItem", "CO" & IndiceCouleur, "")
            CHECK_COULEUR(IndiceCouleur) = (GetSetting("DataHh", "ListItem", "CCO" & IndiceCouleur, "0") = "1")
        Next

        Dim Revenir_Defaut As String
        ' NTH is read here with an empty default, unlike the "4" default used above, so a theme
        ' that was never saved can be told apart from theme 4. Both the first-run case and a
        ' missing NTH force the background image on and save UIF as "1".
        If GetSetting("DataHh", "ListItem", "PREMLANCV4.53", "N") <> "Y" Or GetSetting("DataHh", "ListItem", "NTH", "") = "" Then
            'la cle Y iniiale est la survivance de la version V0 initiale
            USE_IMAGE_FOND = True
            Revenir_Defaut = "1"
            SaveSetting("DataHh", "ListItem", "UIF", "1")

        Else
            USE_IMAGE_FOND = False
            If GetSetting("DataHh", "ListItem", "UIF", "0") = "1" Then
                USE_IMAGE_FOND = True
            Else
                USE_IMAGE_FOND = False
            End If

            ' Revenir_Defaut gets the raw UIF text ("0" or "1"), the same value the first-run
            ' branch sets to "1". It is passed as the last argument of Change_Theme.
            Revenir_Defaut = GetSetting("DataHh", "ListItem", "UIF", "0")

        End If

        ' IMAGE_FOND is assigned only when a background image is in use. The default is a picture
        ' in the Fonds folder next to the executable.
        If USE_IMAGE_FOND Then IMAGE_FOND = GetSetting("DataHh", "ListItem", "IMGF", My.Application.Info.DirectoryPath & "\Fonds\Bleu-Blanc(par_defaut).jpg")

        Change_Theme(NUMERO_THEME, COULEUR(1), COULEUR(2), COULEUR(3), COULEUR(4), COULEUR(5), COULEUR(6), COULEUR(7), COULEUR(8), COULEUR(9), Revenir_Defaut)

        ' The numbering of keys and labels does not follow field order: LIB10 feeds LIBELLE_LIEU
        ' and LIB9 feeds LIBELLE_PERSO. LibellePersonnalise runs after all ten are loaded.
        LIBELLE_CATEGORIE = GetSetting("DataHh", "ListItem", "LIB1", "")
        LIBELLE_EPOQUE = GetSetting("DataHh", "ListItem", "LIB2", "")
        LIBELLE_DATEACQUISITION = GetSetting("DataHh", "ListItem", "LIB3", "")
        LIBELLE_PARTICULARITE = GetSetting("DataHh", "ListItem", "LIB4", "")
        LIBELLE_CONDITION = GetSetting("DataHh", "ListItem", "LIB5", "")
        LIBELLE_METAL = GetSetting("DataHh", "ListItem", "LIB6", "")
        LIBELLE_GRAVEUR = GetSetting("DataHh", "ListItem", "LIB7", "")
        LIBELLE_POID = GetSetting("DataHh", "ListItem", "LIB8", "")
        LIBELLE_LIEU = GetSetting("DataHh", "ListItem", "LIB10", "")
        LIBELLE_PERSO = GetSetting("DataHh", "ListItem", "LIB9", "")

        LibellePersonnalise()


        '------------------------------------------------------------------------------------
        'mise à l'echelle:
        SCALEFACTORX = ((29 / PictureSite.Width) * Screen.PrimaryScreen.Bounds.Width) / 1024
        ' The horizontal factor is capped at 1.25 but has no lower bound. Example: with
        ' PictureSite.Width = 29 and a 1920-wide screen, 1920/1024 = 1.875 is capped to 1.25; on
        ' an 800-wide screen it stays at 0.78.
        If SCALEFACTORX > 1.25 Then SCALEFACTORX = 1.25
        SCALEFACTORY = ((29 / PictureSite.Height) * Screen.PrimaryScreen.Bounds.Height) / 780
        If SCALEFACTORY > 1.075 Then SCALEFACTORY = 1.075
        ' The vertical factor is held between 1 and 1.075. Example: with PictureSite.Height = 29,
        ' a 768 screen gives 0.985, raised to 1, and a 900 screen gives 1.154, lowered to 1.075.
        If SCALEFACTORY < 1 Then SCALEFACTORY = 1

        ' The loop only visits direct children of the form of the listed types. PictureBoxes are
        ' not among them, so the picture boxes below are moved one by one. DateTimePicker1 is
        ' moved but keeps its width.
        For Each C As Control In Me.Controls
            If TypeOf C Is ComboBox Or TypeOf C Is TextBox Or TypeOf C Is DateTimePicker Or TypeOf C Is Label Or TypeOf C Is Button Or TypeOf C Is CheckBox Or TypeOf C Is GroupBox Then
                C.Left = C.Left * SCALEFACTORX
                If C.Name <> DateTimePicker1.Name Then C.Width = C.Width * SCALEFACTORX

            End If
        Next

        DrapeauPicturebx.Left = DrapeauPicturebx.Left * SCALEFACTORX
        PictureSite.Left = PictureSite.Left * SCALEFACTORX
        TextBoxClasseur.Left = TextBoxClasseur.Left * SCALEFACTORX
        TextBoxClasseur.Width = TextBoxClasseur.Width * SCALEFACTORX
        txtboxRangee.Left = txtboxRangee.Left * SCALEFACTORX
        txtboxRangee.Width = txtboxRangee.Width * SCALEFACTORX
        TxtBoxPage.Left = TxtBoxPage.Left * SCALEFACTORX
        TxtBoxPage.Width = TxtBoxPage.Width * SCALEFACTORX
        txtBoxPosition.Left = txtBoxPosition.Left * SCALEFACTORX
        txtBoxPosition.Width = txtBoxPosition.Width * SCALEFACTORX
        Label9.Left = Label9.Left * SCALEFACTORX
        Label9.Width = Label9.Width * SCALEFACTORX
        Label10.Left = Label10.Left * SCALEFACTORX
        Label10.Width = Label10.Width * SCALEFACTORX
        Label11.Left = Label11.Left * SCALEFACTORX
        Label11.Width = Label11.Width * SCALEFACTORX

        PictureBox1.Left = PictureBox1.Left * SCALEFACTORX
        PictureBox1.Width = PictureBox1.Width * SCALEFACTORX
        PictureBox2.Left = PictureBox2.Left * SCALEFACTORX
        PictureBox2.Width = PictureBox2.Width * SCALEFACTORX
        AversPictureBox.Left = AversPictureBox.Left * SCALEFACTORX
        ReversPictureBox.Left = ReversPictureBox.Left * SCALEFACTORX
        TextBoxCollecCourante.Width = TextBoxCollecCourante.Width * SCALEFACTORX

        If SCALEFACTORX < 1 Then
            ' On screens narrower than the 1024 reference, the image buttons are made 10% wider.
            ButtonDossierAvers.Width = ButtonDossierAvers.Width * 1.1
            Button_Sup_Image_Avers.Width = Button_Sup_Image_Avers.Width * 1.1
            ButtonDossierRevers.Width = ButtonDossierRevers.Width * 1.1
            Button_Sup_Image_Revers.Width = Button_Sup_Image_Revers.Width * 1.1
        End If

        ' Placed after TextBoxCollecCourante has been resized, so the search box and its icon line
        ' up with its scaled position and width.
        PictureBoxSearch.Left = TextBoxCollecCourante.Left - PictureBoxSearch.Width
        TextBoxSearch.Left = TextBoxCollecCourante.Left
        TextBoxSearch.Width = TextBoxCollecCourante.Width + 2


        RX = Screen.PrimaryScreen.Bounds.Width 'la résol x de l'ecran
        RY = Screen.PrimaryScreen.Bounds.Height '#resol y
        Dim LargeurAvecNotes = NotesTextBox.Width

        ' Reports the screen metrics when the screen exceeds 1530x950 but the form is too wide for
        ' the width test below. In that case the small font is chosen.
        If RX > 1530 And RY > 950 And (Me.Width * 1.04 >= (Screen.PrimaryScreen.WorkingArea.Width * 29) / PictureSite.Width) Then
            EnvoyerPHP_async("SECURITE petite police", RX.ToString + "x" + RY.ToString + "-PictureSite.Width=" + PictureSite.Width.ToString)

        End If

        If RX > 1530 And RY > 950 And (Me.Width * 1.04 >= (Screen.PrimaryScreen.WorkingArea.Width * 29) / PictureSite.Width) Then
            EnvoyerPHP_async("SECURITE petite police", RX.ToString + "x" + RY.ToString + "-PictureSite.Width=" + PictureSite.Width.ToString)
            EnvoyerPHP_async("1.06*Me.Width: " + (1.04 * Me.Width).ToString, ".WorkingArea.Width * 29 / PictureSite.Width: " + ((Screen.PrimaryScreen.WorkingArea.Width * 29) / PictureSite.Width).ToString)
        End If

        ' "grand" needs a screen over 1530x950 and a form width, plus 4%, below the working area
        ' width times 29/PictureSite.Width. Example: a 1400 form on a 1920 working area with
        ' PictureSite.Width = 29 gives 1456 < 1920, so "grand". Me.Width is still unscaled here,
        ' because it is only multiplied by SCALEFACTORX further down.
        If (RX > 1530 And RY > 950 And (Me.Width * 1.04 < (Screen.PrimaryScreen.WorkingArea.Width * 29) / PictureSite.Width)) Then
            'bigfont
            POLICE = "grand"
        Else 'police-small
            POLICE = "Petit"
        End If

        If POLICE = "grand" Then

            Me.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            NotesTextBox.Font = New Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            txtLien.Font = New Font("Arial", 9.75, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
            DateTimePicker1.Left = DateTimePicker1.Left - 2

        Else 'police-small

            ' With the small font, controls are shifted down by 3% and then up by 2 pixels. The
            ' factor is lowered so the bottom of TextBoxLien stays above the grid. Example:
            ' TextBoxLien ending at 500 with the grid at 510 gives 515 > 510, so the factor
            ' becomes 510/500 = 1.02.
            Dim COEFSECVER As Single = 1.03

            If (TextBoxLien.Top + TextBoxLien.Height) * COEFSECVER > MonnaieDataGridView.Top Then
                COEFSECVER = MonnaieDataGridView.Top / (TextBoxLien.Top + TextBoxLien.Height)
                EnvoyerPHP_async("SECURITE_COEFMAX", RX.ToString + "x" + RY.ToString + "-NewCoefMax=" + COEFSECVER.ToString)
            End If

            For Each C As Control In Me.Controls  'on réduit les contrôles en conséquence pour qu'ils soient visibles

                If TypeOf C Is ComboBox Or TypeOf C Is TextBox Or TypeOf C Is DateTimePicker Or TypeOf C Is Label Or TypeOf C Is Button Or TypeOf C Is CheckBox Or TypeOf C Is GroupBox Or TypeOf C Is PictureBox Then
                    C.Top = C.Top * COEFSECVER - 2

                End If
            Next


        End If


        'si la résolution a changé ou le coeff d'echelle, on efface l'heuristique
        If RX.ToString <> GetSetting("DataHh", "ListItem", "LRX", RX.ToString) Or RY.ToString <> GetSetting("DataHh", "ListItem", "LRY", RY.ToString) Or SCALEFACTORX.ToString <> GetSetting("DataHh", "ListItem", "LREC", "") Then
            ' LRX and LRY default to the current values, so missing keys never count as a change.
            ' LREC defaults to empty, so the first launch always clears the stored sizes and
            ' resets column widths and control positions. The new values are saved only after this
            ' comparison, so each launch compares against the one before.
            If GetSetting("DataHh", "ListItem", "HI", "") <> "" Then DeleteSetting("DataHh", "ListItem", "HI")
            If GetSetting("DataHh", "ListItem", "LI", "") <> "" Then DeleteSetting("DataHh", "ListItem", "LI")
            If GetSetting("DataHh", "ListItem", "GBW", "") <> "" Then DeleteSetting("DataHh", "ListItem", "GBW")
            If GetSetting("DataHh", "ListItem", "GBL", "") <> "" Then DeleteSetting("DataHh", "ListItem", "GBL")
            If GetSetting("DataHh", "ListItem", "LARG", "") <> "" Then DeleteSetting("DataHh", "ListItem", "LARG")
            If GetSetting("DataHh", "ListItem", "HAUT", "") <> "" Then DeleteSetting("DataHh", "ListItem", "HAUT")

            largeurMinimaleColonnes()
            ReinitialiserPositionsControles()

        End If


        SaveSetting("DataHh", "ListItem", "LREC", SCALEFACTORX.ToString)
        SaveSetting("DataHh", "ListItem", "LRX", RX.ToString)
        SaveSetting("DataHh", "ListItem", "LRY", RY.ToString)
        Dim Coept1 As Double
        If POLICE = "grand" Then
            Coept1 = 1.0909
        Else
            Coept1 = 1
        End If
        ' For "grand" the screen height is divided by 1.0909 before it is banded. Below 750 the
        ' result is 0.9, from 750 to below 1000 it is 0.95, and 1000 or more gives 1. Example:
        ' 1080/1.0909 ≈ 990 gives 0.95; a 720 screen with the small font gives 0.9.
        If RY / Coept1 < 750 Then

            COEFVERTICAL = 0.9

        End If
        If RY / Coept1 >= 750 And RY / Coept1 < 1000 Then COEFVERTICAL = 0.95
        If RY / Coept1 >= 1000 Then COEFVERTICAL = 1

        If COEFVERTICAL < 1 Then

            ' Only applied when shrinking. Every direct child is moved up, and all but
            ' GroupClasseur are also made shorter.
            For Each c As Control In Me.Controls
                c.Top = c.Top * COEFVERTICAL
                If c.Name <> GroupClasseur.Name Then c.Height = c.Height * COEFVERTICAL
            Next

        End If

        Dim X0 As Integer
        Dim Y0 As Integer
        Y0 = min((ButtonDossierRevers.Top - Button_Sup_Image_Avers.Top), 0.9 * (Button5.Left - (ButtonDossierRevers.Left + ButtonDossierRevers.Width)))
        ' The default image size is based on the space between the avers and revers folder buttons
        ' and on 90% of the gap between ButtonDossierRevers and Button5, both passed to min. Width
        ' and height are kept equal.
        Y0 = min((ButtonDossierRevers.Top - (ButtonDossierAvers.Top + ButtonDossierAvers.Height)), 0.9 * (Button5.Left - (ButtonDossierRevers.Left + ButtonDossierRevers.Width)))
        X0 = Y0

        ' The default only applies when HI or LI is not stored, for instance after the clearing
        ' above following a resolution change.
        HAUTEUR_IMAGE = Val(GetSetting("DataHh", "ListItem", "HI", Y0))
        LARGEUR_IMAGE = Val(GetSetting("DataHh", "ListItem", "LI", X0))

        ' The form itself is resized last, after the font choice, which relied on its unscaled
        ' width.
        Me.Width = Me.Width * SCALEFACTORX
        Me.Height = Me.Height * SCALEFACTORY

        STRINGSORT = GetSetting("DataHh", "ListItem", "SORT", "")
        '-----------------------------------------------------------------------------------

        PositionnerControles()

        If Not VCOMP Then
            Verif_VersionDisponible_asynchroneNEW()
        End If
        'VERIFIER SI LE SYSTEME EST EN MAINTENANCE:------------------------------------------------------------------------
        If accespageTimeOut(ADRESSE_SITE & "maintenance.html", 1000) Then
            ' TEST_MAINTENANCE is set only when the page is reached within 1000 ms. Nothing here
            ' ever resets it to False.
            TEST_MAINTENANCE = True
        End If
        '-------------------------------------------------------------------------------------------------------

        If GetSetting("DataHh", "ListItem", "NVC2526", "0") = "0" Then
            ' NouveauxChamps runs whenever NVC2526 is missing or "0"; this method never writes
            ' that key. PasserChampsClasseurAlphanumeriques then runs on every launch.
            NouveauxChamps()
        End If

        PasserChampsClasseurAlphanumeriques()
    End Sub

End Class
