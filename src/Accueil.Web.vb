Imports System.Net

Partial Public Class Accueil

    ''' <summary>
    ''' Adresse du site de l'éditeur (rapports, numéro de version, pages). Le réglage SITE la remplace,
    ''' par exemple pour pointer vers le site de remplacement sur cette machine.
    ''' </summary>
    Public ReadOnly Property ADRESSE_SITE As String
        Get
            Return GetSetting("DataHh", "ListItem", "SITE", "https://www.editeur-exemple.example/lanc/pieces/")
        End Get
    End Property

    ''' <summary>
    ''' Envoie un rapport (deux textes) à la page de rapports du site, sans attendre ; les échecs sont ignorés.
    ''' Au plus 20 rapports par lancement.
    ''' </summary>
    Public Sub EnvoyerPHP_async(ByVal texte1 As String, ByVal texte2 As String)
        If NBENVOI >= 20 Then Exit Sub
        NBENVOI += 1
        Dim donnees As New Specialized.NameValueCollection From {{"t1", texte1}, {"t2", texte2}, {"v", VERSION_COURANTE}}
        Dim adresse As String = ADRESSE_SITE & "rapport.php"
        Threading.Tasks.Task.Run(Sub()
                                     Try
                                         Using wc As New WebClient()
                                             wc.UploadValues(adresse, donnees)
                                         End Using
                                     Catch ex As Exception
                                     End Try
                                 End Sub)
    End Sub

    ' Lit un texte du site sans bloquer ; la suite reçoit Nothing en cas d'échec et s'exécute dans la fenêtre.
    Private Sub LireSite_async(ByVal page As String, ByVal suite As Action(Of String))
        Dim contexte As Threading.SynchronizationContext = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext())
        Dim adresse As String = ADRESSE_SITE & page
        Threading.Tasks.Task.Run(Sub()
                                     Dim texte As String = Nothing
                                     Try
                                         Using wc As New WebClient()
                                             wc.Encoding = System.Text.Encoding.UTF8
                                             texte = Trim(wc.DownloadString(adresse))
                                         End Using
                                     Catch ex As Exception
                                     End Try
                                     contexte.Post(Sub(o) suite(texte), Nothing)
                                 End Sub)
    End Sub

    ''' <summary>
    ''' Le site donne la taille (Mo) au-delà de laquelle la réparation de la base est proposée.
    ''' </summary>
    Sub Verif_Taille_base_reparation_asynchrone()
        LireSite_async("taille_reparation.txt", Sub(texte)
                                                    If Val(texte) > 0 Then TAILLE_BASE_REPARATION = Val(texte)
                                                End Sub)
    End Sub

    ''' <summary>
    ''' Le site donne le numéro de la dernière version ; s'il dépasse VERSION_COURANTE, le lien
    ''' "Nouvelle version disponible" apparaît dans la barre d'état.
    ''' </summary>
    Sub Verif_VersionDisponible_asynchroneNEW()
        LireSite_async("version.txt", Sub(texte)
                                          If texte <> "" AndAlso Val(texte) > Val(VERSION_COURANTE) Then
                                              NEW_VERSION = texte
                                              ToolStripNewVersionDispo.Visible = True
                                          End If
                                      End Sub)
    End Sub

    ''' <summary>
    ''' Vérifie l'activation de la version complète sur ce poste. Aucune clé n'est jamais créée ici :
    ''' la vérification échoue toujours et la version d'évaluation reste en vigueur.
    ''' </summary>
    Function vval() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Ouvre une adresse dans le navigateur de l'utilisateur (hors de Windows, par xdg-open).
    ''' </summary>
    Sub LancerPageWeb3(ByVal adresse As String)
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xdg-open", """" & adresse & """")
            Else
                Process.Start(adresse)
            End If
        Catch ex As Exception
            MsgBox("Impossible d'ouvrir la page " & adresse & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Navigateur")
        End Try
    End Sub

    Private Sub ToolStripNewVersionDispo_Click(sender As Object, e As EventArgs) Handles ToolStripNewVersionDispo.Click
        ToolStripNewVersionDispo.LinkVisited = True
        LancerPageWeb3(ADRESSE_SITE & "telechargement.html")
    End Sub

    Private Sub ToolStripNewVersionDispo_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripNewVersionDispo.MouseLeave
        ToolStripNewVersionDispo.LinkVisited = False
    End Sub

    ''' <summary>
    ''' Montre sur la carte le lieu de la fiche (adresse ou coordonnées GPS).
    ''' </summary>
    Private Sub ButtonCarte_Click(sender As Object, e As EventArgs) Handles ButtonCarte.Click
        If Trim(TextBoxLieu.Text) = "" Then
            MsgBox("Saisissez d'abord le lieu ou les coordonnées GPS de la pièce.", MsgBoxStyle.Information, "Carte")
            Exit Sub
        End If
        LancerPageWeb3(ADRESSE_SITE & "carte.php?lieu=" & Uri.EscapeDataString(Trim(TextBoxLieu.Text)))
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        Commander.ShowDialog()
    End Sub

    Private Sub DéverrouillageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DéverrouillageToolStripMenuItem.Click
        Deverrouillage.ShowDialog()
    End Sub

    Private Sub SommaireToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SommaireToolStripMenuItem.Click, ToolStripButton7.Click
        LancerPageWeb3(ADRESSE_SITE & "aide.html")
    End Sub

    Private Sub FAQToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FAQToolStripMenuItem.Click
        LancerPageWeb3(ADRESSE_SITE & "faq.html")
    End Sub

    Private Sub SupportTechniqueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupportTechniqueToolStripMenuItem.Click
        LancerPageWeb3(ADRESSE_SITE & "support.html")
    End Sub

    Private Sub ÀproposdeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÀproposdeToolStripMenuItem.Click
        MsgBox("Ma Collection de Monnaies" & vbCrLf & "Version " & VERSION_COURANTE, MsgBoxStyle.Information, "A propos")
    End Sub

End Class
