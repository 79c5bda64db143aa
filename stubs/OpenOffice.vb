' OpenOffice.vb : stand-in d'OpenOffice / LibreOffice Calc par COM (ProgId com.sun.star.ServiceManager). Seuls les
' membres appelés par le programme : le bureau ouvre la première feuille d'un fichier .ods, .xlsx ou .xls, ou un
' nouveau classeur, dont les cellules se lisent et s'écrivent en texte ; storeToURL l'enregistre au format .ods.
Imports System.Runtime.InteropServices

Namespace Remplacants

    <ProgId("com.sun.star.ServiceManager")>
    Public Class ServiceManagerOOo
        Public Function createInstance(ByVal service As String) As Object
            If service = "com.sun.star.frame.Desktop" Then Return New BureauOOo()
            Throw New COMException("Service inconnu : " & service)
        End Function
    End Class

    Public Class BureauOOo
        ''' <summary>
        ''' "private:factory/scalc" ouvre un classeur vide ; "file:///chemin" ouvre le fichier.
        ''' </summary>
        Public Function loadComponentFromURL(ByVal url As String, ByVal cadre As String, ByVal options As Integer, ByVal arguments As Object()) As DocumentOOo
            If url = "private:factory/scalc" Then Return New DocumentOOo(New FeuilleTableur())
            Return New DocumentOOo(FeuilleTableur.Lire(CheminDeUrl(url)))
        End Function

        ' "file:///" suivi du chemin complet : sous Linux le chemin commence lui-même par "/".
        Friend Shared Function CheminDeUrl(ByVal url As String) As String
            If Not url.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then Throw New COMException("URL non prise en charge : " & url)
            Return "/" & url.Substring(5).TrimStart("/"c)
        End Function
    End Class

    Public Class DocumentOOo
        Private ReadOnly Feuille As FeuilleTableur
        Public Sub New(ByVal f As FeuilleTableur)
            Feuille = f
        End Sub

        ' Le contrôleur, son cadre et la fenêtre du cadre : la vue du document, que le programme cache.
        Public ReadOnly Property CurrentController As New VueOOo()

        ' Les feuilles : le document n'en a qu'une, la première.
        Public ReadOnly Property Sheets As DocumentOOo
            Get
                Return Me
            End Get
        End Property

        Public Function getByIndex(ByVal index As Integer) As FeuilleOOo
            If index <> 0 Then Throw New IndexOutOfRangeException()
            Return New FeuilleOOo(Feuille)
        End Function

        Public Sub storeToURL(ByVal url As String, ByVal arguments As Object())
            Feuille.Ecrire(BureauOOo.CheminDeUrl(url), True)
        End Sub

        Public Sub close(ByVal livrer As Boolean)
        End Sub
    End Class

    Public Class VueOOo
        Public ReadOnly Property Frame As VueOOo
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property ContainerWindow As VueOOo
            Get
                Return Me
            End Get
        End Property
        Public Property Visible As Boolean = True
        Public Sub setVisible(ByVal v As Boolean)
            Visible = v
        End Sub
    End Class

    Public Class FeuilleOOo
        Private ReadOnly Feuille As FeuilleTableur
        Public Sub New(ByVal f As FeuilleTableur)
            Feuille = f
        End Sub
        Public Function getCellByPosition(ByVal colonne As Integer, ByVal ligne As Integer) As CelluleOOo
            Return New CelluleOOo(Feuille, ligne, colonne)
        End Function
    End Class

    Public Class CelluleOOo
        Private ReadOnly Feuille As FeuilleTableur
        Private ReadOnly Ligne, Colonne As Integer
        Public Sub New(ByVal f As FeuilleTableur, ByVal l As Integer, ByVal c As Integer)
            Feuille = f : Ligne = l : Colonne = c
        End Sub
        Public Property [String] As String
            Get
                Return Feuille.Texte(Ligne, Colonne)
            End Get
            Set(ByVal value As String)
                Feuille(Ligne, Colonne) = value
            End Set
        End Property
    End Class

End Namespace
