Imports System.IO

Partial Public Class Accueil

    ''' <summary>
    ''' Le même import que depuis OpenOffice Calc, la feuille étant lue par Excel.
    ''' </summary>
    Private Sub ImporterDepuisUnFichierExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImporterDepuisUnFichierExcelToolStripMenuItem.Click
        ImporterListeDepuisOffice(True)
    End Sub

    ''' <summary>
    ''' Both menu entries lead to the Excel branch of ExporterListe.
    ''' </summary>
    Private Sub ExporterVersExcelToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExporterVersExcelToolStripMenuItem1.Click, ToolStripMenuItem14.Click
        ExporterListe(True)
    End Sub

    ''' <summary>
    ''' Both menu entries lead to the OpenOffice Calc branch of ExporterListe.
    ''' </summary>
    Private Sub ExporterVersOpenOfficeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExporterVersOpenOfficeToolStripMenuItem.Click, ToolStripMenuItem15.Click
        ExporterListe(False)
    End Sub

    ''' <summary>
    ''' Présente une feuille Excel (cellules comptées à partir de 1) comme une feuille Calc :
    ''' getcellbyposition(colonne, ligne).String, comptées à partir de 0, en lecture et en écriture.
    ''' </summary>
    Private Class FeuilleExcelCalc
        ''' <summary>
        ''' This is a late-bound Excel worksheet held as Object, so Cells is resolved at run time.
        ''' </summary>
        Private ReadOnly Feuille As Object
        Sub New(ByVal FeuilleExcel As Object)
            Feuille = FeuilleExcel
        End Sub
        Function getcellbyposition(ByVal Colonne As Integer, ByVal Ligne As Integer) As CelluleExcelCalc
            ' This turns Calc's zero-based (column, row) into Excel's one-based Cells(row,
            ' column), swapping the order. For example, getcellbyposition(2, 0) gives Cells(1, 3),
            ' cell C1.
            Return New CelluleExcelCalc(Feuille.Cells(Ligne + 1, Colonne + 1))
        End Function
    End Class

    ''' <summary>
    ''' This wraps a single Excel cell so ExporterListe can write through .String on both
    ''' applications with the same code.
    ''' </summary>
    Private Class CelluleExcelCalc
        Private ReadOnly Cellule As Object
        Sub New(ByVal CelluleExcel As Object)
            Cellule = CelluleExcel
        End Sub
        Property [String] As String
            Get
                ' Reading returns the cell's displayed text; writing goes through Value.
                Return Cellule.Text
            End Get
            Set(ByVal value As String)
                Cellule.Value = value
            End Set
        End Property
    End Class

    ' Les colonnes visibles de la liste, dans l'ordre où elles sont affichées.
    Private Function ColonnesVisibles() As List(Of DataGridViewColumn)
        ' Hidden columns are left out. Sorting by DisplayIndex follows the order the user sees: a
        ' column dragged to the front comes first even if its Index is higher.
        Return MonnaieDataGridView.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
    End Function

    Private Function FichesDeLaListe() As List(Of DataGridViewRow)
        ' The grid's blank row for a new entry is left out, so counts and exports cover only real
        ' records.
        Return MonnaieDataGridView.Rows.Cast(Of DataGridViewRow)().Where(Function(l) Not l.IsNewRow).ToList()
    End Function

    ' Choix du fichier à créer, dans le dernier dossier utilisé (réglage CHFE) ; Nothing quand l'utilisateur renonce.
    Private Function FichierAEnregistrer(ByVal Titre As String, ByVal Filtre As String, ByVal Nom As String) As String
        Using Dialogue As New SaveFileDialog
            Dialogue.Title = Titre
            Dialogue.Filter = Filtre
            Dialogue.FileName = Nom
            ' The folder is kept under CHFE. My Documents is used until a file has been chosen
            ' once.
            Dialogue.InitialDirectory = GetSetting("DataHh", "ListItem", "CHFE", Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))
            ' Cancelling returns before the setting is saved, so the remembered folder changes
            ' only on OK.
            If Dialogue.ShowDialog() <> DialogResult.OK Then Return Nothing
            SaveSetting("DataHh", "ListItem", "CHFE", Path.GetDirectoryName(Dialogue.FileName))
            Return Dialogue.FileName
        End Using
    End Function

    ''' <summary>
    ''' Écrit les fiches de la liste (ses colonnes visibles, sous leurs titres, comme elles sont affichées) dans un
    ''' nouveau classeur Excel (.xlsx) ou OpenOffice Calc (.ods) que l'utilisateur nomme.
    ''' </summary>
    Private Sub ExporterListe(ByVal ParExcel As Boolean)
        Dim Logiciel As String = If(ParExcel, "Microsoft Excel", "OpenOffice Calc")
        ' The current collection name is offered as the file name, and the filter sets the
        ' extension.
        Dim Fichier As String = FichierAEnregistrer("Exporter vers " & Logiciel, If(ParExcel, "Fichier Excel (*.xlsx)|*.xlsx", "Fichier OpenOffice Calc (*.ods)|*.ods"), NOM_COLLEC_COURANTE)
        If Fichier Is Nothing Then Exit Sub
        Dim Appli As Object = Nothing
        Dim Classeur As Object
        Dim Feuille As Object
        Try
            If ParExcel Then
                ' CreateObject throws when Excel cannot be started, which leads to the message
                ' below.
                Appli = CreateObject("Excel.Application")
                Classeur = Appli.Workbooks.Add()
                Feuille = New FeuilleExcelCalc(Classeur.Worksheets(1))
            Else
                ' This asks the OpenOffice service manager for a new blank spreadsheet.
                Classeur = CreateObject("com.sun.star.ServiceManager").createInstance("com.sun.star.frame.Desktop").loadComponentFromURL("private:factory/scalc", "_blank", 0, New Object() {})
                ' The Calc window is hidden while the cells are filled.
                Classeur.CurrentController.Frame.ContainerWindow.setVisible(False)
                ' Calc's own sheet object already answers getcellbyposition(...).String, so it
                ' needs no wrapper.
                Feuille = Classeur.Sheets.getByIndex(0)
            End If
        Catch ex As Exception
            ' Any failure while opening the application or the new document ends here with the
            ' same message.
            MsgBox("Cette fonction nécessite " & Logiciel & " sur votre PC." & vbCrLf & "Vérifiez que l'application est correctement installée.")
            Exit Sub
        End Try
        Cursor.Current = Cursors.WaitCursor
        Dim Colonnes As List(Of DataGridViewColumn) = ColonnesVisibles()
        Dim Fiches As List(Of DataGridViewRow) = FichesDeLaListe()
        ' Row 0 holds the column titles, and record l goes to row l + 1. For example, 2 columns
        ' and 3 records fill rows 0 to 3.
        For c As Integer = 0 To Colonnes.Count - 1
            Feuille.getcellbyposition(c, 0).String = Colonnes(c).HeaderText
            For l As Integer = 0 To Fiches.Count - 1
                ' The cell is looked up by the column's grid Index, not by its display position c.
                ' FormattedValue writes the text as the grid shows it.
                Feuille.getcellbyposition(c, l + 1).String = Convert.ToString(Fiches(l).Cells(Colonnes(c).Index).FormattedValue)
            Next
        Next
        Try
            If ParExcel Then
                ' Excel saves to the chosen path. Close(False) then skips any save prompt, and
                ' Quit ends the instance this method started.
                Classeur.SaveAs(Fichier)
                Classeur.Close(False)
                Appli.Quit()
            Else
                ' The chosen path is turned into a file URL for storeToURL.
                Classeur.storeToURL("file:///" & Fichier, New Object() {})
                Classeur.close(True)
            End If
            ' The count is the number of records exported, not counting the title row.
            MsgBox(Fiches.Count & " fiche(s) exportée(s) dans " & Fichier, vbInformation, "Export")
        Catch ex As Exception
            MsgBox("Impossible d'enregistrer le fichier " & Fichier & vbCrLf & ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Page web des fiches de la liste, avec leurs images avers et revers écrites dans un dossier à côté de la page.
    ''' </summary>
    Private Sub GénérerCatalogueHtmlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GénérerCatalogueHtmlToolStripMenuItem.Click, GénererCatalogueToolStripMenuItem.Click, ToolStripSplitButton1.ButtonClick
        Dim Fichier As String = FichierAEnregistrer("Générer le catalogue", "Page web (*.html)|*.html", NOM_COLLEC_COURANTE & ".html")
        If Fichier Is Nothing Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' The images folder is named after the page. For example, Monnaies.html gets
        ' Monnaies_images beside it. CreateDirectory does nothing if the folder already exists.
        Dim Images As String = Path.GetFileNameWithoutExtension(Fichier) & "_images"
        Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(Fichier), Images))
        Dim Colonnes As List(Of DataGridViewColumn) = ColonnesVisibles()
        Dim Fiches As List(Of DataGridViewRow) = FichesDeLaListe()
        Dim Page As New Text.StringBuilder
        Page.AppendLine("<!DOCTYPE html>" & vbCrLf & "<html><head><meta charset=""utf-8""><title>" & Net.WebUtility.HtmlEncode(NOM_COLLEC_COURANTE) & "</title></head><body>")
        Page.AppendLine("<h1>" & Net.WebUtility.HtmlEncode(NOM_COLLEC_COURANTE) & "</h1>" & vbCrLf & "<table border=""1"" cellspacing=""0"" cellpadding=""4"">")
        ' The two picture columns come first, followed by the visible columns in display order,
        ' each title HTML-encoded.
        Page.AppendLine("<tr><th>Avers</th><th>Revers</th>" & String.Concat(Colonnes.Select(Function(c) "<th>" & Net.WebUtility.HtmlEncode(c.HeaderText) & "</th>")) & "</tr>")
        For n As Integer = 0 To Fiches.Count - 1
            Dim Ligne As DataGridViewRow = Fiches(n)
            ' The bound DataRowView gives access to the Avers and Revers bytes, which have no
            ' visible grid column.
            Dim Fiche As DataRowView = Ligne.DataBoundItem
            Page.Append("<tr>")
            For Each Face As String In {"Avers", "Revers"}
                ' The path is relative to the page and uses the record's position in the list. For
                ' example, the third record's back is Monnaies_images/fiche3_revers.jpg. A second
                ' catalogue in the same place overwrites these files.
                Dim Nom As String = Images & "/fiche" & (n + 1) & "_" & LCase(Face) & ".jpg"
                Try
                    ' An empty field, a value that is not a byte array, or bytes that are not an
                    ' image all throw and leave an empty cell. Every image is written again as
                    ' JPEG, whatever its stored format.
                    Using Img As Image = Image.FromStream(New MemoryStream(CType(Fiche(Face), Byte())))
                        Img.Save(Path.Combine(Path.GetDirectoryName(Fichier), Nom), Imaging.ImageFormat.Jpeg)
                    End Using
                    ' EscapeUriString encodes characters such as spaces in the folder name so the
                    ' src attribute still resolves.
                    Page.Append("<td><img src=""" & Uri.EscapeUriString(Nom) & """ width=""150""></td>")
                Catch ex As Exception
                    ' Pas d'image pour cette face.
                    Page.Append("<td></td>")
                End Try
            Next
            ' The data cells follow the same column order as the header row.
            Page.AppendLine(String.Concat(Colonnes.Select(Function(c) "<td>" & Net.WebUtility.HtmlEncode(Convert.ToString(Ligne.Cells(c.Index).FormattedValue)) & "</td>")) & "</tr>")
        Next
        Page.AppendLine("</table></body></html>")
        ' WriteAllText writes UTF-8, which matches the charset declared in the page head.
        File.WriteAllText(Fichier, Page.ToString())
        MsgBox("Catalogue de " & Fiches.Count & " fiche(s) créé : " & Fichier, vbInformation, "Catalogue")
    End Sub

    ''' <summary>
    ''' Donne à un champ texte la même valeur dans toutes les fiches de la liste, après confirmation, puis recharge la liste.
    ''' </summary>
    Private Sub ModificationsEnMasseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificationsEnMasseToolStripMenuItem.Click, ModificationsEnMasseToolStripMenuItem1.Click
        ' Pending edits are saved first, because the UPDATEs and the reload below would otherwise
        ' overwrite them.
        Me.SaveEnregistrement()
        ' Only visible columns bound to a String field of Monnaie are offered. AndAlso skips the
        ' table lookup for unbound columns, whose DataPropertyName is empty.
        Dim Champs As List(Of DataGridViewColumn) = ColonnesVisibles().Where(Function(c) c.DataPropertyName <> "" AndAlso MonnaieDBDataSet.Monnaie.Columns(c.DataPropertyName).DataType Is GetType(String)).ToList()
        Dim ListeChamps As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(120, 15), .Width = 230}
        ListeChamps.Items.AddRange(Champs.Select(Function(c) c.HeaderText).ToArray())
        ListeChamps.SelectedIndex = 0
        Dim Valeur As New TextBox With {.Location = New Point(120, 50), .Width = 230}
        Dim Ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(194, 90)}
        Dim Annuler As New Button With {.Text = "Annuler", .DialogResult = DialogResult.Cancel, .Location = New Point(275, 90)}
        Using Fenetre As New Form With {.Text = "Modifications en masse", .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                        .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(365, 125), .AcceptButton = Ok, .CancelButton = Annuler}
            Fenetre.Controls.AddRange({New Label With {.Text = "Champ :", .Location = New Point(12, 18), .AutoSize = True}, ListeChamps,
                                       New Label With {.Text = "Nouvelle valeur :", .Location = New Point(12, 53), .AutoSize = True}, Valeur, Ok, Annuler})
            If Fenetre.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End Using
        ' The combo items were added in the same order as Champs, so the selected index picks the
        ' matching field.
        Dim Champ As String = Champs(ListeChamps.SelectedIndex).DataPropertyName
        Dim Fiches As List(Of DataGridViewRow) = FichesDeLaListe()
        If MsgBox("Le champ " & ListeChamps.Text & " des " & Fiches.Count & " fiche(s) de la liste va prendre la valeur """ & Valeur.Text & """." & vbCrLf & "Confirmez-vous la modification ?", vbYesNo + vbQuestion, "Modifications en masse") <> MsgBoxResult.Yes Then Exit Sub
        ' Une valeur d'une liste de choix y est ajoutée, comme à l'import.
        Dim Listes As New Dictionary(Of String, Action) From {{"Pays", AddressOf RafraichirListePays}, {"Devises", AddressOf RafraichirListeDevises},
            {"Categorie", AddressOf RafraichirListeCategorie}, {"Epoque", AddressOf RafraichirListeEpoque}, {"Matière", AddressOf RafraichirListeMatiere}, {"Etat", AddressOf RafraichirListeCondition}}
        Dim Texte As String = Valeur.Text
        ' An empty value is written as empty text and adds nothing to a list.
        If Listes.ContainsKey(Champ) AndAlso Texte <> "" Then
            Texte = RemplacerCrochet(Texte)
            ' The Epoque field's list is stored under Couleur. When AjouterALaListe returns True,
            ' the matching refresh action from the dictionary runs. Texte, as returned by
            ' RemplacerCrochet, is the value written to every record.
            If AjouterALaListe(If(Champ = "Epoque", "Couleur", Champ), Texte) Then Listes(Champ)()
        End If
        Cursor.Current = Cursors.WaitCursor
        For Each Fiche As DataGridViewRow In Fiches
            ' This runs one UPDATE per record. The field name comes from the grid's
            ' DataPropertyName, not from user text. The ? values bind by position: the new value
            ' first, then the ID.
            ExecuterSQL("UPDATE Monnaie SET [" & Champ & "] = ? WHERE ID = ?", Texte, Fiche.Cells("ID").Value)
        Next
        Dim Position As Integer = MonnaieBindingSource.Position
        ' The list is refilled from the base for the current collection, so the grid shows the new
        ' values.
        MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
        ' The former position is restored, so the same index stays current after the refill.
        MonnaieBindingSource.Position = Position
        MsgBox(Fiches.Count & " fiche(s) modifiée(s).", vbInformation, "Modifications en masse")
    End Sub

End Class
