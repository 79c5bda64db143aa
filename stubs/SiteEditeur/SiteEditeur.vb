' Remplace le site de l'éditeur (rapports, numéro de version, taille de réparation, page de maintenance, pages d'aide, de téléchargement, de carte et de commande) : petit serveur HTTP sur 127.0.0.1.
Namespace SiteEditeur

    ''' <summary>
    ''' Le site sert ses pages tant que l'objet vit ; chaque demande et chaque rapport reçu s'inscrit dans Journal
    ''' (et sur Sortie si elle est donnée). Le paiement d'une commande n'aboutit jamais : la commande reste non payée.
    ''' </summary>
    Public Class Site
        Implements IDisposable

        Public Version As String
        Public TailleReparation As String
        ' En maintenance, le site sert maintenance.html (sinon : page introuvable).
        Public Maintenance As Boolean
        Public Sortie As TextWriter
        Public ReadOnly Adresse As String
        Public ReadOnly Journal As New List(Of String)
        Private ReadOnly Ecoute As New HttpListener()

        ''' <summary>
        ''' SiteEditeur.exe port version [taille_reparation] [maintenance] : le journal s'écrit sur la sortie standard.
        ''' </summary>
        Shared Sub Main(ByVal args() As String)
            If args.Length < 2 Then
                Console.WriteLine("Usage : SiteEditeur.exe port version [taille_reparation_Mo] [maintenance]")
                Exit Sub
            End If
            Dim s As New Site(args(1), CInt(args(0)), If(args.Length > 2, args(2), "3000"))
            s.Sortie = Console.Out
            s.Maintenance = args.Length > 3 AndAlso args(3) = "maintenance"
            Console.WriteLine("Site de l'éditeur sur " & s.Adresse & " (Ctrl+C pour arrêter)")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub

        ''' <summary>
        ''' Démarre le site ; port 0 prend un port libre de 127.0.0.1.
        ''' </summary>
        Sub New(ByVal version As String, Optional ByVal port As Integer = 0, Optional ByVal taille As String = "3000")
            Me.Version = version
            TailleReparation = taille
            If port = 0 Then
                Dim t As New Sockets.TcpListener(IPAddress.Loopback, 0)
                t.Start()
                port = CType(t.LocalEndpoint, IPEndPoint).Port
                t.Stop()
            End If
            Adresse = "http://127.0.0.1:" & port & "/"
            Ecoute.Prefixes.Add(Adresse)
            Ecoute.Start()
            Dim fil As New Threading.Thread(AddressOf Servir) With {.IsBackground = True}
            fil.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Ecoute.Close()
        End Sub

        Private Sub Noter(ByVal ligne As String)
            SyncLock Journal
                Journal.Add(ligne)
            End SyncLock
            If Sortie IsNot Nothing Then Sortie.WriteLine(Now.ToString("HH:mm:ss ") & ligne)
        End Sub

        Private Sub Servir()
            Do
                Dim ctx As HttpListenerContext
                Try
                    ctx = Ecoute.GetContext()
                Catch ex As Exception
                    Exit Sub
                End Try
                ' Un fil par demande : les demandes simultanées du programme ne s'attendent pas.
                Dim fil As New Threading.Thread(Sub()
                                                    Try
                                                        Repondre(ctx)
                                                    Catch ex As Exception
                                                        Noter("ERREUR " & ex.Message)
                                                    End Try
                                                    ctx.Response.Close()
                                                End Sub) With {.IsBackground = True}
                fil.Start()
            Loop
        End Sub

        Private Shared Function Champs(ByVal texte As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)
            For Each paire As String In texte.TrimStart("?"c).Split({"&"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim kv() As String = paire.Split({"="c}, 2)
                d(WebUtility.UrlDecode(kv(0))) = If(kv.Length > 1, WebUtility.UrlDecode(kv(1)), "")
            Next
            Return d
        End Function

        Private Shared Function Page(ByVal titre As String, ByVal corps As String) As String
            Return "<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & WebUtility.HtmlEncode(titre) & "</title></head><body><h1>" &
                WebUtility.HtmlEncode(titre) & "</h1>" & corps & "</body></html>"
        End Function

        Private Sub Repondre(ByVal ctx As HttpListenerContext)
            Dim nom As String = ctx.Request.Url.AbsolutePath.TrimStart("/"c).ToLower()
            Dim requete As Dictionary(Of String, String) = Champs(ctx.Request.Url.Query)
            Dim formulaire As New Dictionary(Of String, String)
            If ctx.Request.HasEntityBody Then
                Using lecteur As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    formulaire = Champs(lecteur.ReadToEnd())
                End Using
            End If
            Noter(ctx.Request.HttpMethod & " /" & nom & ctx.Request.Url.Query)
            Dim texte As String = Nothing
            Dim type As String = "text/html; charset=utf-8"
            Select Case nom
                Case "version.txt"
                    texte = Version : type = "text/plain; charset=utf-8"
                Case "maintenance.html"
                    If Maintenance Then texte = Page("Maintenance", "<p>Le site est en maintenance.</p>")
                Case "taille_reparation.txt"
                    texte = TailleReparation : type = "text/plain; charset=utf-8"
                Case "rapport.php"
                    Dim v As String = Nothing, t1 As String = Nothing, t2 As String = Nothing
                    formulaire.TryGetValue("v", v) : formulaire.TryGetValue("t1", t1) : formulaire.TryGetValue("t2", t2)
                    Noter("RAPPORT " & v & " | " & t1 & " | " & t2)
                    texte = "OK" : type = "text/plain; charset=utf-8"
                Case "commande.php"
                    If ctx.Request.HttpMethod = "POST" Then
                        Noter("COMMANDE " & String.Join(" ", formulaire.Select(Function(c) c.Key & "=" & c.Value)) & " : NON PAYEE")
                        texte = Page("Commande non payée", "<p>Le paiement n'a pas été reçu : la commande reste en attente et aucun code d'activation n'est envoyé.</p>")
                    Else
                        texte = Page("Commander la version complète", "<p>Ma Collection de Monnaies, version complète : nombre de fiches illimité.</p>" &
                            "<form method=""post"" action=""commande.php""><p>Adresse électronique : <input name=""courriel""></p><p><input type=""submit"" value=""Payer""></p></form>")
                    End If
                Case "carte.php"
                    Dim lieu As String = ""
                    requete.TryGetValue("lieu", lieu)
                    Dim gps() As String = lieu.Split({","c, ";"c})
                    Dim lat, lon As Double
                    If gps.Length = 2 AndAlso Double.TryParse(Trim(gps(0)), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, lat) AndAlso
                        Double.TryParse(Trim(gps(1)), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, lon) Then
                        texte = Page("Carte", "<p>Coordonnées GPS : latitude " & lat.ToString(Globalization.CultureInfo.InvariantCulture) & ", longitude " & lon.ToString(Globalization.CultureInfo.InvariantCulture) & "</p>")
                    Else
                        texte = Page("Carte", "<p>Lieu : " & WebUtility.HtmlEncode(lieu) & "</p>")
                    End If
                Case "telechargement.html"
                    texte = Page("Téléchargement", "<p>Dernière version : " & WebUtility.HtmlEncode(Version) & "</p>")
                Case "aide.html"
                    texte = Page("Aide - Sommaire", "<ul><li>Fiches</li><li>Collections</li><li>Images</li><li>Recherche</li><li>Import et export</li><li>Impression</li></ul>")
                Case "faq.html"
                    texte = Page("Questions fréquentes", "<p>Combien de fiches la version d'évaluation accepte-t-elle ? 35, toutes collections confondues.</p>")
                Case "support.html"
                    texte = Page("Question au support", "<form method=""post"" action=""support.html""><textarea name=""question""></textarea><input type=""submit"" value=""Envoyer""></form>")
                    If formulaire.Count > 0 Then Noter("QUESTION " & String.Join(" ", formulaire.Values))
            End Select
            If texte Is Nothing Then
                ctx.Response.StatusCode = 404
                texte = Page("Page introuvable", "")
            End If
            Dim octets() As Byte = Encoding.UTF8.GetBytes(texte)
            ctx.Response.ContentType = type
            ctx.Response.ContentLength64 = octets.Length
            ctx.Response.OutputStream.Write(octets, 0, octets.Length)
        End Sub

    End Class

End Namespace
