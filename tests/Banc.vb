Imports Collec

''' <summary>
''' Banc d'essai : démarre le programme comme au lancement (init_accueil_load puis Load de l'instance
''' par défaut d'Accueil) et répond aux fenêtres modales (MsgBox, InputBox, dialogues) à la place de l'utilisateur.
''' </summary>
Public Module Banc

    Public ReadOnly DossierLocal As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/Collection Pieces"
    Public ReadOnly Property Base As String
        Get
            Return DossierLocal & "/Data/DataPiecesNV.mdb"
        End Get
    End Property

    Private ReadOnly Reponses As New Queue(Of Action(Of Form))
    Private WithEvents Minuterie As Timer
    Public ReadOnly Vus As New List(Of String)

    ''' <summary>
    ''' Démarre la fenêtre principale ; neuf efface d'abord les données et les réglages d'un lancement précédent.
    ''' </summary>
    Function Demarrer(Optional ByVal neuf As Boolean = True) As Accueil
        Fermer()
        If neuf Then
            If Directory.Exists(DossierLocal) Then Directory.Delete(DossierLocal, True)
            For Each app As String In {"DataHh", "RalroNia"}
                Try
                    DeleteSetting(app)
                Catch ex As Exception
                End Try
            Next
        End If
        ' Aucun essai ne sort de cette machine : le site de l'éditeur est une adresse locale sans serveur.
        If GetSetting("DataHh", "ListItem", "SITE", "") = "" Then SaveSetting("DataHh", "ListItem", "SITE", "http://127.0.0.1:9/")
        Dim f As Accueil = Global.Collec.My.MyProject.Forms.Accueil
        f.init_accueil_load()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Sub Fermer()
        Reponses.Clear()
        Vus.Clear()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        ' Les instances par défaut (Accueil et ses dialogues) sont libérées ici, pas par le ramasse-miettes.
        Dim formes As Object = Global.Collec.My.MyProject.Forms
        For Each champ As Reflection.FieldInfo In formes.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            If GetType(Form).IsAssignableFrom(champ.FieldType) AndAlso champ.GetValue(formes) IsNot Nothing Then
                CType(champ.GetValue(formes), Form).Dispose()
                champ.SetValue(formes, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Les prochaines fenêtres modales reçoivent ces réponses dans l'ordre. Une chaîne clique le bouton de ce
    ''' texte (Oui, Non, OK, Annuler…) ; "=texte" saisit le texte dans la première zone puis clique OK.
    ''' </summary>
    Sub Repondre(ByVal ParamArray actions() As Object)
        For Each r As Object In actions
            If TypeOf r Is String Then
                Dim t As String = r
                If t.StartsWith("=") Then
                    Reponses.Enqueue(Sub(f)
                                         Dim zone As Control = Controles(f).First(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox)
                                         zone.Text = t.Substring(1)
                                         Cliquer(f, "OK")
                                     End Sub)
                Else
                    Reponses.Enqueue(Sub(f) Cliquer(f, t))
                End If
            Else
                Dim action As [Delegate] = r
                Reponses.Enqueue(Sub(f) action.DynamicInvoke(f))
            End If
        Next
        If Minuterie Is Nothing Then Minuterie = New Timer With {.Interval = 50}
        Minuterie.Start()
    End Sub

    ''' <summary>
    ''' Réponse pour une fenêtre de choix de fichier (ouvrir ou enregistrer) : le chemin complet est saisi puis validé.
    ''' </summary>
    Function Fichier(ByVal chemin As String) As Action(Of Form)
        Return Sub(f)
                   Controles(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = chemin
                   Controles(f).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Clique le bouton dont le texte (sans "&amp;") est l'un des mots donnés, en français ou en anglais.
    ''' </summary>
    Sub Cliquer(ByVal f As Form, ByVal texte As String)
        Dim equivalents As New Dictionary(Of String, String) From {{"oui", "yes"}, {"non", "no"}, {"annuler", "cancel"}, {"ouvrir", "open"}, {"enregistrer", "save"}}
        Dim mots As New List(Of String) From {texte.ToLower()}
        If equivalents.ContainsKey(texte.ToLower()) Then mots.Add(equivalents(texte.ToLower()))
        Dim b As Button = Controles(f).OfType(Of Button)().First(Function(x) mots.Contains(x.Text.Replace("&", "").Trim().ToLower()))
        b.PerformClick()
    End Sub

    Function Controles(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controles(c)))
    End Function

    Private Sub Minuterie_Tick(sender As Object, e As EventArgs) Handles Minuterie.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso f.Tag IsNot "répondu" Then
                If Reponses.Count = 0 Then Exit Sub
                f.Tag = "répondu"
                ' Une fenêtre refermée peut revenir (instance par défaut) : elle attend alors une nouvelle réponse.
                AddHandler f.VisibleChanged, Sub() If Not f.Visible Then f.Tag = Nothing
                Vus.Add(f.Text & " | " & TexteDe(f))
                Reponses.Dequeue()(f)
                Exit Sub
            End If
        Next
    End Sub

    ' Le texte affiché : les étiquettes, ou le message d'une MsgBox (que Mono dessine sans étiquette).
    Private Function TexteDe(ByVal f As Form) As String
        Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If message IsNot Nothing Then Return CStr(message.GetValue(f))
        Return String.Join(" ", Controles(f).OfType(Of Label)().Select(Function(l) l.Text))
    End Function

    ''' <summary>
    ''' Laisse tourner la boucle de messages le temps donné (ms), pour les travaux en arrière-plan.
    ''' </summary>
    Sub Attendre(ByVal ms As Integer)
        Dim fin As Date = Now.AddMilliseconds(ms)
        While Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Une valeur lue directement dans la base, hors du programme.
    ''' </summary>
    Function Lire(ByVal sql As String) As Object
        Using cnx As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Base)
            cnx.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(sql, cnx).ExecuteScalar()
        End Using
    End Function

End Module
