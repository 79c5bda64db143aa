Imports System.Data.OleDb
Imports System.IO

Partial Public Class Accueil

    ''' <summary>
    ''' Vrai quand le fournisseur Microsoft.ACE.OLEDB de cette version ouvre la base.
    ''' </summary>
    Function TesterACE(ByVal version As String) As Boolean
        Try
            Using cnx As New OleDbConnection("Provider=Microsoft.ACE.OLEDB." & version & ".0;Data Source=" & CHEMIN_BASE & "\DataPiecesNV.mdb")
                cnx.Open()
                cnx.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function registry_exist(ByVal cle As String) As Boolean
        Try
            Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(cle)
                Return k IsNot Nothing
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function getOSPlatForm2() As String
        Return Environment.OSVersion.VersionString
    End Function

    Function FctCRt(ByVal texte As String) As String
        Return texte
    End Function

    Function min(ByVal a As Double, ByVal b As Double) As Double
        If a < b Then Return a Else Return b
    End Function

    Function max(ByVal a As Double, ByVal b As Double) As Double
        If a > b Then Return a Else Return b
    End Function

    ''' <summary>
    ''' Taille du fichier de la base, en octets.
    ''' </summary>
    Function FilesizeBdD() As Long
        Return FileLen(CHEMIN_BASE & "\DataPiecesNV.mdb")
    End Function

    ''' <summary>
    ''' Les crochets sont des jokers pour LIKE : ils sont remplacés par des parenthèses dans les valeurs des listes.
    ''' </summary>
    Function RemplacerCrochet(ByVal texte As String) As String
        Return Replace(Replace(texte, "[", "("), "]", ")")
    End Function

    ' Exécute une requête sur la base courante et rend le nombre de lignes touchées.
    Function ExecuterSQL(ByVal sql As String, ByVal ParamArray valeurs() As Object) As Integer
        Using cnx As New OleDbConnection(CNXSTRING)
            cnx.Open()
            Dim cmd As New OleDbCommand(sql, cnx)
            For i As Integer = 0 To valeurs.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(valeurs(i), DBNull.Value))
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Ajoute à Monnaie les champs des versions récentes qu'une base plus ancienne n'a pas encore.
    ''' </summary>
    Sub NouveauxChamps()
        For Each champ As String In New String() {"Num2 INTEGER", "Perso5 TEXT(255)", "Perso6 TEXT(255)"}
            Try
                ExecuterSQL("ALTER TABLE Monnaie ADD COLUMN " & champ)
            Catch ex As Exception
                ' Le champ existe déjà.
            End Try
        Next
        SaveSetting("DataHh", "ListItem", "NVC2526", "1")
    End Sub

    ''' <summary>
    ''' Les champs du classeur (Classeur, Page, Rangee, Position) passent en texte une fois pour toutes.
    ''' </summary>
    Sub PasserChampsClasseurAlphanumeriques()
        If GetSetting("DataHh", "ListItem", "CLASSALPHA", "0") = "1" Then Exit Sub
        For Each champ As String In New String() {"Classeur", "Page", "Rangee", "[Position]"}
            Try
                ExecuterSQL("ALTER TABLE Monnaie ALTER COLUMN " & champ & " TEXT(50)")
            Catch ex As Exception
                ' Le champ est déjà du texte.
            End Try
        Next
        SaveSetting("DataHh", "ListItem", "CLASSALPHA", "1")
    End Sub

    ''' <summary>
    ''' Une base d'une ancienne version n'a pas de collection : ses fiches rejoignent la collection courante.
    ''' </summary>
    Sub TestAncienneBase()
        Try
            If ExecuterSQL("UPDATE Monnaie SET COL_TYPE = ? WHERE COL_TYPE IS NULL", NOM_COLLEC_COURANTE) > 0 Then
                MonnaieTableAdapter.FillByCOLLECTYPE(MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
            End If
        Catch ex As Exception
            EnvoyerPHP_async("Pb_TestAncienneBase", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Version de démonstration devenue complète : la collection de démonstration devient la collection perso.
    ''' </summary>
    Sub Renommer_Collec_Demo()
        Try
            ExecuterSQL("UPDATE Monnaie SET COL_TYPE = ? WHERE COL_TYPE = ?", "Collection perso", "Collection Demo")
            ExecuterSQL("UPDATE Sequence SET COL_TYPE = ? WHERE COL_TYPE = ?", "Collection perso", "Collection Demo")
            If NOM_COLLEC_COURANTE = "Collection Demo" Then
                NOM_COLLEC_COURANTE = "Collection perso"
                SaveSetting("DataHh", "ListItem", "NCC", NOM_COLLEC_COURANTE)
                MonnaieTableAdapter.FillByCOLLECTYPE(MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Largeur minimale de chaque colonne de la liste : celle de son titre.
    ''' </summary>
    Sub largeurMinimaleColonnes()
        For Each col As DataGridViewColumn In MonnaieDataGridView.Columns
            col.Width = max(col.MinimumWidth, TextRenderer.MeasureText(col.HeaderText, MonnaieDataGridView.ColumnHeadersDefaultCellStyle.Font).Width + 12)
        Next
    End Sub

    ''' <summary>
    ''' La colonne Num prend la largeur du plus grand numéro de fiche.
    ''' </summary>
    Sub AjusterLargeurColonneNum()
        Dim plusGrand As String = "999"
        For Each ligne As DataGridViewRow In MonnaieDataGridView.Rows
            If Len(CStr(ligne.Cells("Num").FormattedValue)) > Len(plusGrand) Then plusGrand = CStr(ligne.Cells("Num").FormattedValue)
        Next
        Num.Width = TextRenderer.MeasureText(plusGrand, MonnaieDataGridView.Font).Width + 14
    End Sub

    ''' <summary>
    ''' La liste occupe la largeur de la fenêtre et descend jusqu'à la barre d'état.
    ''' </summary>
    Sub Rresize()
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        MonnaieDataGridView.Width = max(100, Me.ClientSize.Width - 2 * MonnaieDataGridView.Left)
        MonnaieDataGridView.Height = max(50, StatusStrip1.Top - MonnaieDataGridView.Top - 2)
    End Sub

    ' Les listes de la fiche, liées chacune à une table de valeurs (Pays, Devises…).
    Private Function ListesDeLaFiche() As ComboBox()
        Return {PaysComboBox, DevisesComboBox, MatièreComboBox, CouleurComboBox, ComboBoxCategorie, ComboBoxEtat}
    End Function

    ' Une fiche sans valeur pour une liste (Pays, Devise…) laisse la liste vide, comme sous Windows ; Mono y
    ' laissait le premier élément, ou le texte de la fiche précédente, qu'un enregistrement aurait ensuite écrit
    ' dans la fiche et dans la liste.
    Private Sub Accueil_HandleCreated_Listes(sender As Object, e As EventArgs) Handles Me.HandleCreated
        For Each liste As ComboBox In ListesDeLaFiche()
            For Each liaison As Binding In liste.DataBindings
                AddHandler liaison.Format, AddressOf ListeSansValeur
            Next
        Next
        AddHandler TxtBoxDateAcq.DataBindings("Text").Parse, AddressOf DateSaisie
    End Sub

    Private Sub ListeSansValeur(sender As Object, e As ConvertEventArgs)
        If IsDBNull(e.Value) OrElse e.Value Is Nothing OrElse e.Value.ToString() = "" Then
            CType(CType(sender, Binding).Control, ComboBox).SelectedIndex = -1
            CType(sender, Binding).Control.Text = ""
        End If
    End Sub

    ' La date saisie : vide, la fiche n'a pas de date ; un texte qui n'est pas (encore) une date laisse la fiche
    ' comme elle est (Mono lèverait l'erreur de conversion au lieu de garder l'ancienne valeur).
    Private Sub DateSaisie(sender As Object, e As ConvertEventArgs)
        If e.Value.ToString() = "" Then
            e.Value = DBNull.Value
        ElseIf IsDate(e.Value) Then
            e.Value = CDate(e.Value)
        Else
            e.Value = CType(MonnaieBindingSource.Current, DataRowView)("DateAcquisition")
        End If
    End Sub

    ' La fenêtre s'ouvre avec les totaux de la liste dans la barre d'état, et chaque liste sur la valeur de la fiche
    ' (Mono y choisit le premier élément en les liant).
    Private Sub Accueil_Shown_Totaux(sender As Object, e As EventArgs) Handles Me.Shown
        maj_total()
        For Each liste As ComboBox In ListesDeLaFiche()
            liste.DataBindings("SelectedValue").ReadValue()
        Next
    End Sub

    Private Sub Accueil_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If MonnaieDataGridView IsNot Nothing Then Rresize()
    End Sub

    Public Function MettreAjourTableEtat(ByVal valeur As String) As Boolean
        If Not AjouterALaListe("Etat", valeur) Then Return False
        RafraichirListeCondition()
        Return True
    End Function

    Public Function MettreAjourTableEpoque(ByVal valeur As String) As Boolean
        If Not AjouterALaListe("Couleur", valeur) Then Return False
        RafraichirListeEpoque()
        Return True
    End Function

    Public Function MettreAjourTableCategorie(ByVal valeur As String) As Boolean
        If Not AjouterALaListe("Categorie", valeur) Then Return False
        RafraichirListeCategorie()
        Return True
    End Function

    ''' <summary>
    ''' Ajoute la valeur à la liste (table et champ de même nom) quand aucune entrée ne lui ressemble (LIKE).
    ''' Rend Vrai quand la valeur a été ajoutée.
    ''' </summary>
    Private Function AjouterALaListe(ByVal table As String, ByVal valeur As String) As Boolean
        Try
            Using cnx As New OleDbConnection(CNXSTRING)
                cnx.Open()
                Dim cmd As New OleDbCommand("SELECT COUNT(*) FROM " & table & " WHERE " & table & " LIKE ?", cnx)
                cmd.Parameters.AddWithValue("@Valeur", If(valeur, ""))
                If CInt(cmd.ExecuteScalar()) > 0 Then Return False
                cmd.CommandText = "INSERT INTO " & table & " (" & table & ") VALUES (?)"
                cmd.ExecuteNonQuery()
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
