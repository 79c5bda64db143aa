Imports System.Reflection
Imports System.Net
Imports System.IO

Public Class TelechargerAccessDatabaseEngine

        ''' <summary>
        ''' Must match the file name used as the download target in Button1_Click, because
        ''' Downloaded looks for the installer under this name in the sc temp folder.
        ''' </summary>
        Public NOM_FICHIER_EXE As String = "AccessDatabaseEngine.exe"
        Public VERSION_INSTALLEE As String = "2010"
        ''' <summary>
        ''' Points to the sc subfolder of the user temp directory that the Load handler creates; the
        ''' download and install steps build the same path themselves rather than reading this
        ''' field.
        ''' </summary>
        Public tempPath As String = Path.GetTempPath() & "sc\"
        ''' <summary>
        ''' A new client is created on each accepted click, and its completion and progress events
        ''' are wired with AddHandler rather than Handles.
        ''' </summary>
        Private WithEvents httpclient As System.Net.WebClient
        ''' <summary>
        ''' This flag is set on the first accepted click and never cleared afterwards, so later
        ''' clicks are ignored; the process ends inside Downloaded anyway.
        ''' </summary>
        Public TRAITEMENT_EN_COURS As Boolean = False

    'CHARGEMENT DU FORMULAIRE
    Private Sub TelechargerAccessDatabaseEngine_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' This setting applies to the whole process and must be in place before the HTTPS download
        ' starts.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ''verifier si le dossier temp existe
        If (My.Computer.FileSystem.DirectoryExists(Path.GetTempPath() & "sc")) Then
        Else
            ''creer le dossier sc dans le dossier temp
            Dim di As New DirectoryInfo(Path.GetTempPath())
            di.CreateSubdirectory("sc")
        End If
        TRAITEMENT_EN_COURS = False
    End Sub

    'DEBUT TELECHARGEMENT
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Stops a second click from starting a parallel download to the same file.
        If TRAITEMENT_EN_COURS Then
            Exit Sub
        End If
        TRAITEMENT_EN_COURS = True
        Me.TopMost = False
        Dim NOM_FICHIER_TELECHARGE As String
        If Environment.Is64BitOperatingSystem = True Then
            ' The stored value defaults to "2016" when absent, so the first 64-bit run fetches
            ' 2010 and stores "2010". The next run reads "2010", fetches 2016 and stores "2016",
            ' so successive runs alternate between the two versions.
            If GetSetting("DataHh", "ListItem", "OLE_VERSION", "2016") = "2016" Then ''INSTALLER ACCESS 2010 par defaut (SI on relance apres avoir installe Acess 2010 alors on doit installer Access 2016)
                NOM_FICHIER_TELECHARGE = "AccessDatabaseEngine_X64.exe"
                Accueil.EnvoyerPHP_async("Demande_Telechargement_Access_Database_Engine_2010", "64bits")
                SaveSetting("DataHh", "ListItem", "OLE_VERSION", "2010")
                VERSION_INSTALLEE = "2010"
            Else
                NOM_FICHIER_TELECHARGE = "accessdatabaseengine_2016_X64.exe"
                Accueil.EnvoyerPHP_async("Demande_Telechargement_Access_Database_Engine_2016", "64bits")
                SaveSetting("DataHh", "ListItem", "OLE_VERSION", "2016")
                VERSION_INSTALLEE = "2016"
            End If
        Else
            ' 32-bit systems always get the 2010 engine and leave the stored setting untouched.
            NOM_FICHIER_TELECHARGE = "AccessDatabaseEngine_x32.exe"
            Accueil.EnvoyerPHP_async("Demande_Telechargement_Access_Database_Engine_2010", "32bits")
            VERSION_INSTALLEE = "2010"
        End If
        httpclient = New WebClient
        AddHandler httpclient.DownloadFileCompleted, AddressOf Downloaded
        AddHandler httpclient.DownloadProgressChanged, AddressOf ProgressionTelechargement

        ' Only errors raised while starting the transfer reach this Catch; failures during the
        ' transfer arrive in Downloaded through e.Error.
        Try
            'Telechargement 
            httpclient.DownloadFileAsync(New Uri("https://www.downloads-server.example/" & NOM_FICHIER_TELECHARGE), Path.GetTempPath() & "sc\AccessDatabaseEngine.exe")

        Catch ex As Exception
            Accueil.EnvoyerPHP_async("Erreur1_telechargement_Access_Database_Engine" & VERSION_INSTALLEE, ex.Message)
            MessageBox.Show("Erreur lors du téléchargement : " & ex.Message & vbCrLf & vbCrLf & " Veuillez réessayer")
            End
        End Try
    End Sub

    'MAJ LABEL POURCENTAGE ET PROGRESS BAR
    Private Sub ProgressionTelechargement(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ' ProgressPercentage runs from 0 to 100, which suits the bar only while its range stays at
        ' 0–100.
        LabelPourcent.Text = e.ProgressPercentage & "%"
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    'FIN TELECHARGEMENT
    Private Sub Downloaded(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

        ' Any reported transfer error ends the whole process after the message and the report.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Erreur lors du téléchargement : " & e.Error.Message & vbCrLf & vbCrLf & " Veuillez réessayer")
            Accueil.EnvoyerPHP_async("Erreur2_telechargement_Access_Database_Engine" & VERSION_INSTALLEE, e.Error.Message)
            End
        End If

        '-----------------------------------------
        'Telechargement termine et sans erreur
        '-----------------------------------------

        'ON CACHE LA FENETRE
        Me.Hide()

        '-----------------------------------------
        'VERIF PRESENCE REPERTOIRE et FICHIER EXE
        '-----------------------------------------
        'Fichier exe present
        If IO.File.Exists((Path.GetTempPath() & "sc\") & NOM_FICHIER_EXE) Then
            ''OK exe present

            'On prepare le lancement
            Dim path_exe As String = (Path.GetTempPath() & "sc\") & NOM_FICHIER_EXE
            ' The installer runs with a progress display but no prompts, and it does not reboot.
            Dim args As String = "/passive /norestart"
            Dim pi As ProcessStartInfo = New ProcessStartInfo()
            pi.FileName = path_exe
            pi.Arguments = args
            pi.CreateNoWindow = True
            ' Records "N" under SUCCES before the installer is launched.
            SaveSetting("DataHh", "ListItem", "SUCCES", "N")
            Try
                ''on lance installation
                Process.Start(pi)
                Accueil.EnvoyerPHP_async("DEBUT_INSTALL_Access_Database_Engine", VERSION_INSTALLEE)

                'attendre que l'install soit terminee (detection par verif presence de la cle de registre)
                If Access_Database_Engine_installe(VERSION_INSTALLEE) = False Then
                    'pas installé
                    'attendre installation
                    Dim i As Integer = 0
                    ' At most 50 checks are made, 2000 ms apart, for about 100 seconds in total. i
                    ' ends as the number of sleeps taken, so a key appearing on the third check
                    ' leaves i = 2. The sleeps block the thread running this handler.
                    While (Access_Database_Engine_installe(VERSION_INSTALLEE) = False And i < 50)
                        Threading.Thread.Sleep(2000)
                        i += 1
                    End While
                    ' This runs whether or not the wait succeeded, closing the main window before
                    ' the final check.
                    Accueil.RESTAURE_EXIT = True ''pour que l'appli se ferme completement
                    Accueil.Close() ''la fenetre pour fermer l'appli principale

                    Me.Close()

                    'Test de recherche de la cle de registre
                    Try
                        ' One last check after the wait decides between relaunching the
                        ' application and reporting failure; both outcomes end the process.
                        If Access_Database_Engine_installe(VERSION_INSTALLEE) = True Then
                            ' Starts a new copy of this executable from its own folder, so the new
                            ' copy loads with the engine present.
                            Process.Start(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe")
                            Accueil.EnvoyerPHP_async("Access_Database_Engine_installe._Nb_de_boucles_necessaires:" & CStr(i), "")
                            ' Gives queued messages a brief chance to run before End stops the
                            ' process.
                            Threading.Thread.Sleep(100)
                            Application.DoEvents()
                            End
                        Else
                            Accueil.EnvoyerPHP_async("Erreur6_lancement_Access_Database_Engine|nb_boucle" & CStr(i), "")
                            End
                        End If
                    Catch ex As Exception
                        Accueil.EnvoyerPHP_async("Erreur5_lancement_Access_Database_Engine|nb_boucle" & CStr(i), "")
                        End
                    End Try
                Else
                    End
                End If

            Catch ex As Exception
                Accueil.EnvoyerPHP_async("Erreur3_lancement_Access_Database_Engine", ex.Message)
                End
            End Try

        Else
            Accueil.EnvoyerPHP_async("Erreur4_lancement_Access_Database_Engine", "Fichier_introuvable")
            ' After this message the End below terminates the process, so the user must start the
            ' application again to retry.
            MsgBox("Fichier inexistant ou altéré." & vbCrLf & "Essayez à nouveau.", MsgBoxStyle.Information, "Impossible de lire le fichier")
        End If
        End
    End Sub

    ''' <summary>
    ''' Returns True when the ACE engine key for the version exists: "2010" maps to Office 14.0, and
    ''' any other value maps to 16.0.
    ''' </summary>
    Private Function Access_Database_Engine_installe(version As String) As Boolean
        Dim reponse As Boolean = False
        If version = "2010" Then
            If Accueil.registry_exist("SOFTWARE\Microsoft\Office\14.0\Access Connectivity Engine\Engines\ACE") Then
                ''deja installe
                reponse = True
            End If
        Else
            If Accueil.registry_exist("SOFTWARE\Microsoft\Office\16.0\Access Connectivity Engine\Engines\ACE") Then
                ''deja installe
                reponse = True
            End If
        End If
        Return reponse
    End Function

End Class
