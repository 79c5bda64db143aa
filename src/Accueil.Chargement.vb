' Sets up the main coin-collection form when it loads. It applies the image display fields and
' sizes and places the window from RX, RY and a stored window state. It copies bundled folders
' into local application data when they are missing. It then compares a record read from a small
' random-access file with a value derived from the DFC registry setting, which decides the title,
' the ComboBoxCategorie tag and STATUTLICENCE. After that it makes sure at least one record
' exists, sizes the list buttons and may show a database-size warning. LibellePersonnalise and
' affichage_images read the public label and image fields, so those must be filled before they
' run.
Imports System.Math

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by affichage_images: "1" gives the avers picture box Zoom mode, and any other value,
    ''' including Nothing, gives AutoSize.
    ''' </summary>
    Public MODE_AFFICHAGE_IMAGE As String
    ''' <summary>
    ''' True gives both picture boxes a FixedSingle border; False removes the border from both.
    ''' </summary>
    Public AFFICHAGE_BORDURE_IMAGE As Boolean
    ''' <summary>
    ''' Pixel size applied to both picture boxes by affichage_images; if the assignment throws, 130
    ''' by 130 is used instead.
    ''' </summary>
    Public HAUTEUR_IMAGE, LARGEUR_IMAGE As Integer
    ''' <summary>
    ''' "Noir" gives black, "Gris" gives silver, and any other value, including Nothing, gives white
    ''' to both picture boxes.
    ''' </summary>
    Public BACK_COULEUR_IMAGE As String
    ''' <summary>
    ''' Set to 1 at the start of the load check and raised to 3 only when the file record matches
    ''' the value derived from DFC.
    ''' </summary>
    Public STATUTLICENCE As Short
    ''' <summary>
    ''' Set to 1 by Showmsgpi; it is not read in this file.
    ''' </summary>
    Public STATUT2 As Short
    ''' <summary>
    ''' In VB string comparison Nothing equals "", so an unset label takes the default-text branch
    ''' in LibellePersonnalise just like an empty one.
    ''' </summary>
    Public LIBELLE_CATEGORIE, LIBELLE_EPOQUE, LIBELLE_DATEACQUISITION, LIBELLE_PARTICULARITE, LIBELLE_CONDITION, LIBELLE_METAL, LIBELLE_GRAVEUR, LIBELLE_POID As String
    Public LIBELLE_LIEU, LIBELLE_PERSO As String
    Public DRAG_COLONNE As Boolean
    ''' <summary>
    ''' Read only on the matching branch of the load check, where True triggers a one-time
    ''' Renommer_Collec_Demo guarded by the RCD setting.
    ''' </summary>
    Public VCOMP As Boolean 'VCOMP : Version a retirer de l'affichage du titre, renvoi champs non vide en opposition à U 
    ''' <summary>
    ''' Loaded from the WST setting with a default of "2", which is FormWindowState.Maximized; it is
    ''' applied only on screens larger than 1024 by 768.
    ''' </summary>
    Public WINDOWS_STATE As Integer
    ''' <summary>
    ''' Compared against resolution thresholds at load but never assigned here; left at 0, the load
    ''' shows the resolution warning and maximizes the window.
    ''' </summary>
    Public RX As Long
    Public RY As Long
    ''' <summary>
    ''' At 1 or above the map and globe buttons are 1.5 times the list height wide; below 1 they are
    ''' 1.2 times.
    ''' </summary>
    Public SCALEFACTORX As Single

    'Taille base pour déclanchement réparation auto en Mo
    Public TAILLE_BASE_REPARATION As Single

    Friend WithEvents AversPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBoxCategorie As System.Windows.Forms.ComboBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents MatièreLabel As System.Windows.Forms.Label
    Friend WithEvents EpoqueLabel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MatièreToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CouleurToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatégorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EtatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsUserConnecte As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBoxPersonnalise As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ReversPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Valeur_facialeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonGlobe As System.Windows.Forms.Button

#Region "Load accueil"
    ''' <summary>
    ''' The order matters: image settings and window placement come first, then folders and status,
    ''' then record creation, layout and the database-size warning.
    ''' </summary>
    Private Sub Accueil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Traitement Back_Color image
        affichage_images()

        ' Val reads the leading number of the stored text; a non-numeric value gives 0, which is
        ' FormWindowState.Normal.
        WINDOWS_STATE = Val(GetSetting("DataHh", "ListItem", "WST", "2"))

        'Redressement des fenêtres dissidentes si le mode de la dernière session a été saisie MAXIMIZED
        Dim ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width
        Dim ScreenHeight As Integer = Screen.PrimaryScreen.WorkingArea.Height

        'Rustine d'exception
        If RX < 900 Then TextBoxCollecCourante.Left = -600

        ' The message is informative only and load continues; for example 1024 by 580 shows it
        ' because RY is below 590.
        If RX < 800 Or RY < 590 Then
            MsgBox("Votre résolution d'écran est de " & RX & "*" & RY & vbCrLf & "Il est recommandé d'utiliser une résolution d'au moins 900 x 600.")
        End If

        ' Both dimensions must be at or below the limits, so 1024 by 768 is forced maximized at
        ' the origin, while 1280 by 768 takes the else branch.
        If RX <= 1024 And RY <= 768 Then
            Me.WindowState = FormWindowState.Maximized
            Me.Width = ScreenWidth
            Me.Height = ScreenHeight
            Me.Location = New Point(0, 0)
        Else
            Me.WindowState = WINDOWS_STATE
            ' Centers horizontally in the working area; for example a width of 1920 and a form
            ' width of 1200 give Left = 360.
            Me.Left = CInt((ScreenWidth - Me.Width) / 2)
            ' If the stored state leaves the form larger than the working area in either
            ' dimension, it is maximized.
            If Me.Height > ScreenHeight Or Me.Width > ScreenWidth Then Me.WindowState = FormWindowState.Maximized
            Me.Top = (ScreenHeight - Me.Height) / 2
        End If

        '*******************************************************************
        ' PREPARATION DE L'ENVIRONNEMENT LOCAL A PARTIR DU PARTAGE
        'Création d'un répertoire sauvegarde et vérification des photos de démo
        '*******************************************************************
        Dim MydocumentApplicationLocalPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) 'C:\User\utilisateur\AppData\Local\
        ' CreateSubdirectory also creates the intermediate "Collection Pieces" folder, so the
        ' Scans, Drapeaux and Config copies below have a parent.
        If Not My.Computer.FileSystem.DirectoryExists(MydocumentApplicationLocalPath & "\Collection Pieces\Sauvegardes") Then
            Dim diR As New System.IO.DirectoryInfo(MydocumentApplicationLocalPath)
            diR.CreateSubdirectory("Collection Pieces\Sauvegardes")
        End If
        ' Each bundled folder is copied from the install directory only when the target is absent,
        ' so later launches never overwrite the user's copies.
        If Not My.Computer.FileSystem.DirectoryExists(MydocumentApplicationLocalPath & "\Collection Pieces\Scans Pieces") Then My.Computer.FileSystem.CopyDirectory(My.Application.Info.DirectoryPath & "\Scans Pieces", MydocumentApplicationLocalPath & "\Collection Pieces\Scans Pieces")
        If Not My.Computer.FileSystem.DirectoryExists(MydocumentApplicationLocalPath & "\Collection Pieces\Drapeaux") Then My.Computer.FileSystem.CopyDirectory(My.Application.Info.DirectoryPath & "\Drapeaux", MydocumentApplicationLocalPath & "\Collection Pieces\Drapeaux")
        If Not My.Computer.FileSystem.DirectoryExists(MydocumentApplicationLocalPath & "\Collection Pieces\Config") Then My.Computer.FileSystem.CopyDirectory(My.Application.Info.DirectoryPath & "\Config", MydocumentApplicationLocalPath & "\Collection Pieces\Config")

        '*******************************************************************
        ' VERIFICATION DES DROITS EN FONCTION DE VCOMP
        '*******************************************************************
        Dim RST As String = ""
        STATUTLICENCE = 1

        Dim FILENUM As Short
        ' FreeFile returns the next unused file number for the legacy VB file functions used
        ' below.
        FILENUM = FreeFile()

        Dim MydocumentApplicationPath As String
        Dim MydocumentApplicationLocalDataPath As String
        MydocumentApplicationPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) 'C:\Documents and Settings\user\Application Data
        ' The folder must exist before FileOpen, which can create the file but not its directory.
        If Not My.Computer.FileSystem.DirectoryExists(MydocumentApplicationPath & "\System") Then
            Dim diR As New System.IO.DirectoryInfo(MydocumentApplicationPath)
            diR.CreateSubdirectory("System")
        End If
        MydocumentApplicationLocalDataPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\System" 'Local AppData
        Dim FILE_NAME As String = MydocumentApplicationLocalDataPath & "\valfold.bsi"
        ' Opened in random-access mode with 15-byte records; when the file is new or empty, EOF is
        ' true and RST keeps its initial value.
        FileOpen(FILENUM, FILE_NAME, OpenMode.Random, OpenAccess.Default, OpenShare.Default, 15)
        If Not EOF(FILENUM) Then
            ' Reads record number 4 into RST; records 1 to 3 are not read here.
            FileGet(FILENUM, RST, 4, False)
        End If
        FileClose(FILENUM)


        Dim DFC As String = GetSetting("DataHh", "ListItem", "DFC", "0")
        ' Derived from DFC: the integer parts of its cosine and sine, each scaled by one million,
        ' are taken as absolute values, summed and offset by a constant. Val gives 0 for
        ' non-numeric DFC text.
        Dim MOD1 As Double = Abs(Int(Cos(Val(DFC)) * 1000000)) + Abs(Int(Sin(Val(DFC)) * 1000000)) + 12096727

        ' A match selects the branch that sets tag "1", status 3 and disables the unlock menu; any
        ' other record value takes the evaluation branch.
        If Val(RST) = MOD1 Then      'Fichier Système DEMO pour licence utilisateur Demo
            'Aucun changement d'état lors de la session, si une action le permet, la licence est utilisable
            ComboBoxCategorie.Tag = "1"
            ' The title is produced by passing the literal through FctCRt.
            Me.Text = FctCRt("tZ t[eX^cabfZ ]Q Fo[gXU^_ - Oe_l`[g ihm]eèkQ")
            DéverrouillageToolStripMenuItem.Enabled = False
            STATUTLICENCE = 3
            If VCOMP = True Then
                ' The RCD flag makes the rename run only once per user registry profile, even
                ' though this branch runs on every load.
                If GetSetting("DataHh", "ListItem", "RCD", "0") <> "1" Then
                    Renommer_Collec_Demo()
                    SaveSetting("DataHh", "ListItem", "RCD", "1")
                End If
            End If
        Else

            ' A new DFC is generated only when the stored value is absent or reads as 0; later
            ' loads reuse the stored value.
            If Val(DFC) = 0 Then
                'Pas de registre on teste le bios avant de faire un generate

                Dim ComputerAddress As String
                Dim ComputerAddress2 As Double

                ' Sources are tried in order: drive serial, then baseboard serial, then a random
                ' number. A serial is accepted only if more than 4 characters remain after
                ' trimming and removing spaces and underscores.
                ComputerAddress = GetDriveSerialNumber()
                ComputerAddress = Trim(ComputerAddress)
                ComputerAddress = Supprimer20ADroite(ComputerAddress)
                ComputerAddress = Replace(ComputerAddress, " ", "")
                ComputerAddress = Replace(ComputerAddress, "_", "")
                If ComputerAddress IsNot Nothing AndAlso ComputerAddress.Length > 4 Then
                    ' FDD records which source was used, with the prefix "Di:" or "Bi:", or "A"
                    ' for the random fallback.
                    SaveSetting("DataHh", "ListItem", "FDD", "Di:" + ComputerAddress)
                    Dim newValue As String = transform(ComputerAddress)
                    ' Val keeps only the leading numeric part of the transform result; if there is
                    ' none, 0 is stored and generation runs again at the next load.
                    ComputerAddress2 = Val(newValue)
                Else
                    ComputerAddress = GetBaseBoardSerialNumber()
                    ComputerAddress = Trim(ComputerAddress)
                    ComputerAddress = Replace(ComputerAddress, " ", "")
                    ComputerAddress = Replace(ComputerAddress, "_", "")
                    If ComputerAddress IsNot Nothing AndAlso ComputerAddress.Length > 4 Then
                        SaveSetting("DataHh", "ListItem", "FDD", "Bi:" + ComputerAddress)
                        Dim newValue As String = transform(ComputerAddress)
                        ComputerAddress2 = Val(newValue)
                    Else
                        SaveSetting("DataHh", "ListItem", "FDD", "A")
                        Randomize()
                        ' Spans 10000000 to 99999999; for example, Rnd returning 0.5 gives
                        ' 55000000.
                        ComputerAddress2 = 10000000 + Int(Rnd() * 90000000)
                    End If
                End If
                SaveSetting("DataHh", "ListItem", "DFC", ComputerAddress2)

                ' These four settings are written only at generation time; for example DRR falls
                ' between 1000000 and 9999998, since Int(Rnd * 8999999) is at most 8999998.
                SaveSetting("DataHh", "ListItem", "DRR", 1000000 + Int(Rnd() * 8999999))
                SaveSetting("DataHh", "ListItem", "FRT", 100000000 + Int(Rnd() * 899999))
                SaveSetting("DataHh", "ListItem", "GER", 20000000 + Int(Rnd() * 899999))
                SaveSetting("DataHh", "ListItem", "FLL", 10000000 + Int(Rnd() * 899999))


            End If

            'Version non enregistrée d'évaluation Non DEMO
            Dim nombredefiches As Integer

            Try
                ' Value throws when the count comes back empty, and that case is caught here along
                ' with any data-access failure, so the count falls back to 0.
                nombredefiches = MonnaieTableAdapter.CountDeMonnaie().Value
            Catch ex As Exception
                nombredefiches = 0
            End Try

            ' With 31 or more records the title omits the 35-record limit, and with 30 or fewer it
            ' shows the limit.
            If nombredefiches > 30 Then
                Me.Text = "Ma Collection de Monnaies- Version d'évaluation"
            Else
                Me.Text = "Ma Collection de Monnaies - Version d'évaluation limitée à 35 fiches"
            End If

            ' The tag is "0" on this evaluation branch and "1" on the matching branch.
            ComboBoxCategorie.Tag = "0"
        End If


        TsUserConnecte.Text = ""

        TestAncienneBase()

        'Force la création du premier enregistement
        If MonnaieDataGridView.RowCount = 0 Then
            NouvelEnregistrement()
            SaveEnregistrement()
            Valeur_facialeTextBox.Focus()
        End If

        'Traitement affichage
        Rresize()

        ' The buttons next to the lists match the combo box height and are 1.1 times as wide; a
        ' height of 24 gives 26.4, rounded to 26 when assigned to Width.
        Dim ListHeight As Integer = PaysComboBox.Height
        Button2.Height = ListHeight
        Button6.Height = ListHeight
        Button9.Height = ListHeight
        Button12.Height = ListHeight
        Button10.Height = ListHeight
        Button11.Height = ListHeight
        Button2.Width = ListHeight * 1.1
        Button6.Width = ListHeight * 1.1
        Button12.Width = ListHeight * 1.1
        Button9.Width = ListHeight * 1.1
        Button10.Width = ListHeight * 1.1
        Button11.Width = ListHeight * 1.1

        If SCALEFACTORX >= 1 Then
            ButtonCarte.Width = ListHeight * 1.5
            ButtonGlobe.Width = ListHeight * 1.5
        Else
            ButtonCarte.Width = ListHeight * 1.2
            ButtonGlobe.Width = ListHeight * 1.2
        End If

        ' Writes the first-launch flag once; nothing else here depends on it.
        If GetSetting("DataHh", "ListItem", "PREMLANCV4.53", "N") <> "Y" Then
            SaveSetting("DataHh", "ListItem", "PREMLANCV4.53", "Y")
        End If

        MsQuitter.AutoSize = False
        ' With AutoSize off, a font larger than 11 points is replaced by Segoe UI 11 without the
        ' control resizing to the larger text.
        If MsQuitter.Font.Size > 11 Then MsQuitter.Font = New Font("Segoe UI", 11)

        DRAG_COLONNE = True
        AjusterLargeurColonneNum()

        Dim REPARATIONAVERTISSEMENT As Boolean = False
        Dim DATEREPARATION As String = GetSetting("DataHh", "ListItem", "DATEMSGBASE", "")
        ' An empty DATEMSGBASE checks the size at once, and a parseable date older than 360 days
        ' also checks it. An unparseable date skips the check, and any exception from FilesizeBdD
        ' is swallowed, leaving no warning. With TAILLE_BASE_REPARATION at 50, the threshold is
        ' 52428800.
        Try
            If DATEREPARATION = "" Then
                If FilesizeBdD() > TAILLE_BASE_REPARATION * 1024 * 1024 Then REPARATIONAVERTISSEMENT = True
            Else
                Dim dateTest As Date
                If Date.TryParse(DATEREPARATION, dateTest) Then
                    'Si la date de réparation indiquée date de plus d'un an avertir
                    If (Now - dateTest).Days > 360 Then
                        If FilesizeBdD() > TAILLE_BASE_REPARATION * 1024 * 1024 Then REPARATIONAVERTISSEMENT = True
                    End If
                Else
                End If
            End If
        Catch ex As Exception
        End Try

        If REPARATIONAVERTISSEMENT = True Then
            Msgbox_Avertissement.ShowDialog()
        End If

    End Sub

    '////////////////////////////////////////////////////
    'POPUP de mise à niveau d'une base de données OLD
    '////////////////////////////////////////////////////

    Sub Showmsgpi()  'Appel dans le click sur Bouton Menu Réparerbase

        ' Each prompt text is produced by FctCRt from its literal before being shown.
        Dim STR6, STR1, STR2, STR3, STR4 As String

        STR1 = FctCRt("whl^ \[gtVglQk à amiYbjQk O^ l\``ObQe, mRkZU ]Q kégY^i bh`ke ]Zi`bObpNm`[g.")
        STR2 = FctCRt("sZ gMk`bcViX`b[g dR \_M\ag pRkdQm P^ c\gjQkb^r bg g^bd Zu`l` YhPbqb^ ha^ \hs`bYX^, Qm dR ii[i[le_ ]'Xam^^s Yh^U\U^l` ]\ ]nMeiaé.")
        STR3 = FctCRt("kél`^^f oobl XOaQme_ eX b^^li\g Z[f\eètR fXUg`^nNgk ?")
        STR4 = FctCRt("(yé\\\mUhn  _ZgU]Q ]e chk^^ OhdR ]'XOmUoaabfZ i[nr Qé[c[ja^r Y^ c[`U\iRe)")
        STR6 = FctCRt("h\_Mm P^ lV\\Z\Q kePhdYZZ]é")

        ' The status and menu change happen before the prompt, so they apply whichever answer is
        ' given.
        STATUT2 = 1
        DéverrouillageToolStripMenuItem.Enabled = True
        Dim REP As String
        ' The MsgBox result is stored as a string and compared to vbYes through implicit
        ' conversion; only Yes opens the Commander dialog.
        REP = MsgBox(STR1 & vbCrLf & STR2 & vbCrLf & vbCrLf & STR3 & vbCrLf & vbCrLf & STR4, MsgBoxStyle.YesNo, STR6)
        If REP = vbYes Then
            Commander.ShowDialog()
        End If

    End Sub

    '************************************************************
    'Affichage icones et libéllés du programme
    '************************************************************
    Sub LibellePersonnalise()

        ' Each block works the same way: a non-empty custom label replaces the form label and the
        ' grid header, and for some fields the menu text and tooltip; an empty label restores the
        ' French defaults. Columns.Item looks columns up by name, so renaming a grid column breaks
        ' this.
        If LIBELLE_CATEGORIE <> "" Then
            Label12.Text = LIBELLE_CATEGORIE
            ToolTip1.SetToolTip(Button9, "Ajouter ou supprimer des éléments")
            MonnaieDataGridView.Columns.Item("Categorie").HeaderText = LIBELLE_CATEGORIE
            CatégorieToolStripMenuItem.Text = LIBELLE_CATEGORIE
        Else
            ToolTip1.SetToolTip(Button9, "Ajouter ou supprimer des catégorie")
            Label12.Text = "Catégorie"
            MonnaieDataGridView.Columns.Item("Categorie").HeaderText = "Catégorie"
            CatégorieToolStripMenuItem.Text = "Catégorie"
        End If
        If LIBELLE_EPOQUE <> "" Then
            EpoqueLabel.Text = LIBELLE_EPOQUE
            ToolTip1.SetToolTip(Button11, "Ajouter ou supprimer des éléments")
            MonnaieDataGridView.Columns.Item("Epoque").HeaderText = LIBELLE_EPOQUE
            CouleurToolStripMenuItem1.Text = LIBELLE_EPOQUE
        Else
            EpoqueLabel.Text = "Epoque"
            ToolTip1.SetToolTip(Button11, "Ajouter ou supprimer des époques")
            MonnaieDataGridView.Columns.Item("Epoque").HeaderText = "Epoque"
            CouleurToolStripMenuItem1.Text = "Epoque"
        End If

        If LIBELLE_DATEACQUISITION <> "" Then
            Label13.Text = LIBELLE_DATEACQUISITION
            MonnaieDataGridView.Columns.Item("DateAcquisition").HeaderText = LIBELLE_DATEACQUISITION
        Else
            Label13.Text = "Date Acquisition"
            MonnaieDataGridView.Columns.Item("DateAcquisition").HeaderText = "Date Acquisition"
        End If
        If LIBELLE_PARTICULARITE <> "" Then
            Label14.Text = LIBELLE_PARTICULARITE
            MonnaieDataGridView.Columns.Item("Particularité").HeaderText = LIBELLE_PARTICULARITE
        Else
            Label14.Text = "Particularité"
            MonnaieDataGridView.Columns.Item("Particularité").HeaderText = "Particularité"
        End If

        If LIBELLE_CONDITION <> "" Then
            Label15.Text = LIBELLE_CONDITION
            ToolTip1.SetToolTip(Button10, "Ajouter ou supprimer des éléments")
            MonnaieDataGridView.Columns.Item("Etat").HeaderText = LIBELLE_CONDITION
            EtatToolStripMenuItem.Text = LIBELLE_CONDITION
        Else
            Label15.Text = "Condition"
            ToolTip1.SetToolTip(Button10, "Ajouter ou supprimer des Conditions")
            MonnaieDataGridView.Columns.Item("Etat").HeaderText = "Condition"
            EtatToolStripMenuItem.Text = "Condition"
        End If

        If LIBELLE_METAL <> "" Then
            MatièreLabel.Text = LIBELLE_METAL
            ToolTip1.SetToolTip(Button12, "Ajouter ou supprimer des éléments")
            MonnaieDataGridView.Columns.Item("NAmeMatiere").HeaderText = LIBELLE_METAL
            MatièreToolStripMenuItem1.Text = LIBELLE_METAL
        Else
            MatièreLabel.Text = "Métal"
            ToolTip1.SetToolTip(Button12, "Ajouter ou supprimer des métaux")
            MonnaieDataGridView.Columns.Item("NAmeMatiere").HeaderText = "Métal"
            ' On the default path the menu reads "Métaux" while the label and header read "Métal".
            MatièreToolStripMenuItem1.Text = "Métaux"
        End If

        If LIBELLE_GRAVEUR <> "" Then
            Label16.Text = LIBELLE_GRAVEUR
            MonnaieDataGridView.Columns.Item("Graveur").HeaderText = LIBELLE_GRAVEUR
        Else
            Label16.Text = "Graveur"
            MonnaieDataGridView.Columns.Item("Graveur").HeaderText = "Graveur"
        End If
        If LIBELLE_POID <> "" Then
            Label8.Text = LIBELLE_POID
            MonnaieDataGridView.Columns.Item("Poid").HeaderText = LIBELLE_POID
        Else
            Label8.Text = "Poids"
            MonnaieDataGridView.Columns.Item("Poid").HeaderText = "Poids"
        End If

        If LIBELLE_LIEU <> "" Then
            Label4.Text = LIBELLE_LIEU
            ' The grid column named DataGridViewTextBoxColumn3 holds the place field, so its
            ' header follows LIBELLE_LIEU.
            MonnaieDataGridView.Columns.Item("DataGridViewTextBoxColumn3").HeaderText = LIBELLE_LIEU
        Else
            Label4.Text = "Lieu/Coord.GPS"
            MonnaieDataGridView.Columns.Item("DataGridViewTextBoxColumn3").HeaderText = "Lieu/Coord.GPS"
        End If

        If LIBELLE_PERSO <> "" Then
            Label22.Text = LIBELLE_PERSO
            MonnaieDataGridView.Columns.Item("Personnalise").HeaderText = LIBELLE_PERSO
            ' A custom label clears both tooltips, while the default path points the user to the
            ' options menu for renaming.
            ToolTip1.SetToolTip(Label22, "")
            ToolTip1.SetToolTip(TextBoxPersonnalise, "")
        Else
            Label22.Text = "Personnalisé"
            MonnaieDataGridView.Columns.Item("Personnalise").HeaderText = "Personnalisé"
            ToolTip1.SetToolTip(Label22, "Personnalisez ce champ par le menu OPTIONS/Libellés Personnalisés")
            ToolTip1.SetToolTip(TextBoxPersonnalise, "Personnalisez ce champ par le menu OPTIONS/Libellés Personnalisés")
        End If

    End Sub

    Sub affichage_images()


        ' Only the avers picture box changes size mode; the revers box keeps the mode it already
        ' has.
        If MODE_AFFICHAGE_IMAGE = "1" Then
            AversPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        Else
            AversPictureBox.SizeMode = PictureBoxSizeMode.AutoSize
        End If
        If AFFICHAGE_BORDURE_IMAGE = False Then
            AversPictureBox.BorderStyle = BorderStyle.None
            ReversPictureBox.BorderStyle = BorderStyle.None
        Else
            AversPictureBox.BorderStyle = BorderStyle.FixedSingle
            ReversPictureBox.BorderStyle = BorderStyle.FixedSingle
        End If

        Select Case BACK_COULEUR_IMAGE
            Case "Noir"
                AversPictureBox.BackColor = Color.Black
                ReversPictureBox.BackColor = Color.Black
            Case "Gris"
                AversPictureBox.BackColor = Color.Silver
                ReversPictureBox.BackColor = Color.Silver
            Case Else
                AversPictureBox.BackColor = Color.White
                ReversPictureBox.BackColor = Color.White
        End Select
        ' If any width or height assignment throws, both boxes fall back to 130 by 130.
        Try
            AversPictureBox.Width = LARGEUR_IMAGE
            AversPictureBox.Height = HAUTEUR_IMAGE
            ReversPictureBox.Width = LARGEUR_IMAGE
            ReversPictureBox.Height = HAUTEUR_IMAGE
        Catch ex As Exception
            AversPictureBox.Width = 130
            AversPictureBox.Height = 130
            ReversPictureBox.Width = 130
            ReversPictureBox.Height = 130
        End Try
    End Sub

#End Region

End Class
