' Tableur.vb : les fichiers tableur des stand-ins d'OpenOffice (OpenOffice.vb) et d'Excel (Excel.vb). Lit la première
' feuille d'un fichier .ods (content.xml, lu ici) ou .xlsx/.xls (paquet ExcelDataReader) ; écrit une feuille en .ods ou .xlsx.
Imports System.IO
Imports System.IO.Compression
Imports <xmlns:office="urn:oasis:names:tc:opendocument:xmlns:office:1.0">
Imports <xmlns:table="urn:oasis:names:tc:opendocument:xmlns:table:1.0">
Imports <xmlns:text="urn:oasis:names:tc:opendocument:xmlns:text:1.0">
Imports <xmlns:manifest="urn:oasis:names:tc:opendocument:xmlns:manifest:1.0">
Imports <xmlns:s="http://schemas.openxmlformats.org/spreadsheetml/2006/main">
Imports <xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships">

Namespace Remplacants

    ''' <summary>
    ''' Une feuille de calcul : ses cellules par ligne et colonne, comptées à partir de 0 ; une cellule vide vaut Nothing.
    ''' </summary>
    Public Class FeuilleTableur

        Private ReadOnly Lignes As New List(Of List(Of Object))
        Private Const TypeOds As String = "application/vnd.oasis.opendocument.spreadsheet"

        Default Public Property Cellule(ByVal ligne As Integer, ByVal colonne As Integer) As Object
            Get
                If ligne < Lignes.Count AndAlso colonne < Lignes(ligne).Count Then Return Lignes(ligne)(colonne)
                Return Nothing
            End Get
            Set(ByVal value As Object)
                While Lignes.Count <= ligne : Lignes.Add(New List(Of Object)) : End While
                While Lignes(ligne).Count <= colonne : Lignes(ligne).Add(Nothing) : End While
                Lignes(ligne)(colonne) = value
            End Set
        End Property

        ''' <summary>
        ''' Values read from .xlsx or .xls keep the types ExcelDataReader gives them, so a number or
        ''' a date comes back here through Convert.ToString in the current culture; in Calc, a
        ''' cell's String gives the text that the cell displays.
        ''' </summary>
        Public Function Texte(ByVal ligne As Integer, ByVal colonne As Integer) As String
            Return Convert.ToString(Cellule(ligne, colonne))
        End Function

        ''' <summary>
        ''' La première feuille du fichier ; un fichier qui n'est pas un tableur lève une exception.
        ''' </summary>
        Public Shared Function Lire(ByVal chemin As String) As FeuilleTableur
            Dim f As New FeuilleTableur
            Using flux As FileStream = File.OpenRead(chemin)
                Try
                    Using zip As New ZipArchive(flux, ZipArchiveMode.Read, True)
                        Dim type As ZipArchiveEntry = zip.GetEntry("mimetype")
                        If type IsNot Nothing AndAlso New StreamReader(type.Open()).ReadToEnd() = TypeOds Then
                            f.LireOds(XDocument.Load(zip.GetEntry("content.xml").Open()))
                            Return f
                        End If
                    End Using
                Catch ex As InvalidDataException
                    ' Pas une archive zip : peut-être un classeur .xls.
                End Try
                flux.Position = 0
                Using lecteur As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(flux)
                    Dim ligne As Integer = 0
                    While lecteur.Read()
                        For c As Integer = 0 To lecteur.FieldCount - 1
                            If lecteur.GetValue(c) IsNot Nothing Then f(ligne, c) = lecteur.GetValue(c)
                        Next
                        ligne += 1
                    End While
                End Using
            End Using
            Return f
        End Function

        ' Les lignes et cellules répétées (number-rows-repeated, number-columns-repeated) comptent chacune.
        Private Sub LireOds(ByVal contenu As XDocument)
            Dim ligne As Integer = 0
            For Each l As XElement In contenu...<table:table>.First()...<table:table-row>
                Dim cellules As New List(Of KeyValuePair(Of Integer, String))
                Dim colonne As Integer = 0
                For Each c As XElement In l.Elements().Where(Function(e) e.Name = GetXmlNamespace(table) + "table-cell" OrElse e.Name = GetXmlNamespace(table) + "covered-table-cell")
                    Dim texte As String = String.Join(vbLf, c.<text:p>.Select(Function(p) TexteOds(p)))
                    For i As Integer = 1 To CInt(If(c.@<table:number-columns-repeated>, "1"))
                        If texte <> "" Then cellules.Add(New KeyValuePair(Of Integer, String)(colonne, texte))
                        colonne += 1
                    Next
                Next
                For i As Integer = 1 To CInt(If(l.@<table:number-rows-repeated>, "1"))
                    For Each c As KeyValuePair(Of Integer, String) In cellules
                        Me(ligne, c.Key) = c.Value
                    Next
                    ligne += 1
                Next
            Next
        End Sub

        Private Shared Function TexteOds(ByVal n As XNode) As String
            If TypeOf n Is XText Then Return CType(n, XText).Value
            If Not TypeOf n Is XElement Then Return ""
            Dim e As XElement = n
            If e.Name = GetXmlNamespace(text) + "s" Then Return New String(" "c, CInt(If(e.@text:c, "1")))
            If e.Name = GetXmlNamespace(text) + "tab" Then Return vbTab
            If e.Name = GetXmlNamespace(text) + "line-break" Then Return vbLf
            Return String.Concat(e.Nodes().Select(Function(x) TexteOds(x)))
        End Function

        ''' <summary>
        ''' Écrit la feuille, seule d'un nouveau classeur .ods ou .xlsx ; chaque cellule est écrite en texte.
        ''' </summary>
        Public Sub Ecrire(ByVal chemin As String, ByVal ods As Boolean)
            Using zip As New ZipArchive(File.Create(chemin), ZipArchiveMode.Create)
                If ods Then
                    ' Le type du document (mimetype) vient en premier, comme le veut le format OpenDocument.
                    Ajouter(zip, "mimetype", TypeOds)
                    Ajouter(zip, "META-INF/manifest.xml",
                        <manifest:manifest manifest:version="1.2">
                            <manifest:file-entry manifest:full-path="/" manifest:media-type=<%= TypeOds %>/>
                            <manifest:file-entry manifest:full-path="content.xml" manifest:media-type="text/xml"/>
                        </manifest:manifest>)
                    Ajouter(zip, "content.xml",
                        <office:document-content office:version="1.2"><office:body><office:spreadsheet><table:table table:name="Feuille1">
                            <%= From l In Enumerable.Range(0, Lignes.Count) Select
                                <table:table-row><%= From c In Enumerable.Range(0, Lignes(l).Count) Select If(Texte(l, c) = "", <table:table-cell/>,
                                    <table:table-cell office:value-type="string"><text:p><%= Texte(l, c) %></text:p></table:table-cell>) %>
                                </table:table-row> %>
                        </table:table></office:spreadsheet></office:body></office:document-content>)
                Else
                    Ajouter(zip, "[Content_Types].xml",
                        <Types xmlns="http://schemas.openxmlformats.org/package/2006/content-types">
                            <Default Extension="rels" ContentType="application/vnd.openxmlformats-package.relationships+xml"/>
                            <Default Extension="xml" ContentType="application/xml"/>
                            <Override PartName="/xl/workbook.xml" ContentType="application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml"/>
                            <Override PartName="/xl/worksheets/sheet1.xml" ContentType="application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml"/>
                        </Types>)
                    Ajouter(zip, "_rels/.rels",
                        <Relationships xmlns="http://schemas.openxmlformats.org/package/2006/relationships">
                            <Relationship Id="rId1" Type="http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument" Target="xl/workbook.xml"/>
                        </Relationships>)
                    Ajouter(zip, "xl/workbook.xml", <s:workbook><s:sheets><s:sheet name="Feuil1" sheetId="1" r:id="rId1"/></s:sheets></s:workbook>)
                    Ajouter(zip, "xl/_rels/workbook.xml.rels",
                        <Relationships xmlns="http://schemas.openxmlformats.org/package/2006/relationships">
                            <Relationship Id="rId1" Type="http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet" Target="worksheets/sheet1.xml"/>
                        </Relationships>)
                    Ajouter(zip, "xl/worksheets/sheet1.xml",
                        <s:worksheet><s:sheetData>
                            <%= From l In Enumerable.Range(0, Lignes.Count) Select
                                <s:row r=<%= l + 1 %>><%= From c In Enumerable.Range(0, Lignes(l).Count) Where Texte(l, c) <> "" Select
                                    <s:c r=<%= NomColonne(c) & (l + 1) %> t="inlineStr"><s:is><s:t xml:space="preserve"><%= Texte(l, c) %></s:t></s:is></s:c> %>
                                </s:row> %>
                        </s:sheetData></s:worksheet>)
                End If
            End Using
        End Sub

        Private Shared Sub Ajouter(ByVal zip As ZipArchive, ByVal nom As String, ByVal contenu As Object)
            Using w As New StreamWriter(zip.CreateEntry(nom).Open())
                If TypeOf contenu Is XElement Then CType(contenu, XElement).Save(w, SaveOptions.DisableFormatting) Else w.Write(contenu)
            End Using
        End Sub

        ' A pour la colonne 0, Z pour 25, AA pour 26…
        Private Shared Function NomColonne(ByVal c As Integer) As String
            Return If(c < 26, "", NomColonne(c \ 26 - 1)) & Chr(65 + c Mod 26)
        End Function

    End Class

End Namespace
