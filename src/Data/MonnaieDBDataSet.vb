Imports System.ComponentModel
Imports System.Data.OleDb

''' <summary>
''' Les tables de la base DataPiecesNV.mdb telles que la fenêtre principale les lie : Monnaie (les
''' fiches, une collection par COL_TYPE), les listes Pays, Devises, Categorie, Couleur (époques),
''' Etat, Matière et Serie, et Sequence (une ligne par collection, avec son dernier numéro).
''' </summary>
Public Class MonnaieDBDataSet
    Inherits DataSet

    ''' <summary>
    ''' Each field is assigned once in the constructor and points to the same DataTable object that
    ''' NouvelleTable adds to Tables, so a field and Tables(its name) are the same object.
    ''' </summary>
    Public ReadOnly Monnaie, Pays, Devises, Categorie, Couleur, Etat, Matière, Sequence, Serie As DataTable

    ''' <summary>
    ''' Runs once, before the first MonnaieDBDataSet is used, and registers both converters through
    ''' TypeDescriptor for the whole process: any data binding that asks TypeDescriptor for a DBNull
    ''' or Boolean converter gets these, not only bindings to this data set.
    ''' </summary>
    Shared Sub New()
        TypeDescriptor.AddAttributes(GetType(DBNull), New TypeConverterAttribute(GetType(ConvertisseurValeurAbsente)))
        TypeDescriptor.AddAttributes(GetType(Boolean), New TypeConverterAttribute(GetType(ConvertisseurCase)))
    End Sub

    ' Pour les liaisons des champs : une valeur absente (DBNull) s'affiche comme "pas d'image" ou
    ' "case non cochée" (état ou coche), et Possession ou Percée donne l'état de sa case.
    Private Class ConvertisseurValeurAbsente
        Inherits TypeConverter

        ''' <summary>
        ''' Accepting Image, CheckState and Boolean targets lets a binding turn a DBNull field into
        ''' a PictureBox image or a check box value instead of failing the conversion; other targets
        ''' go to the base converter.
        ''' </summary>
        Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
            Return destinationType Is GetType(Image) OrElse destinationType Is GetType(CheckState) OrElse destinationType Is GetType(Boolean) OrElse MyBase.CanConvertTo(context, destinationType)
        End Function

        ''' <summary>
        ''' The value argument is not read: each target gets its empty form, which is Nothing for an
        ''' image, Unchecked for a check state and False for a Boolean.
        ''' </summary>
        Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
            If destinationType Is GetType(Image) Then Return Nothing
            If destinationType Is GetType(CheckState) Then Return CheckState.Unchecked
            If destinationType Is GetType(Boolean) Then Return False
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function
    End Class

    ''' <summary>
    ''' Registered for Boolean in place of the standard converter, it keeps the base conversions and
    ''' adds CheckState as a target.
    ''' </summary>
    Private Class ConvertisseurCase
        Inherits BooleanConverter

        Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
            Return destinationType Is GetType(CheckState) OrElse MyBase.CanConvertTo(context, destinationType)
        End Function

        Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
            ' CBool turns the stored value into a state: True gives Checked and False gives
            ' Unchecked, so there is no Indeterminate result.
            If destinationType Is GetType(CheckState) Then Return If(CBool(value), CheckState.Checked, CheckState.Unchecked)
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End Function
    End Class

    Public Sub New()
        DataSetName = "MonnaieDBDataSet"
        ' Each column spec is a name with an optional type code: "Seq:I" becomes an Integer column
        ' Seq, "Val faciale" stays a String, and "Avers:O" and "Revers:O" hold image bytes as
        ' Byte().
        Monnaie = NouvelleTable("Monnaie", "Seq:I", "COL_TYPE", "Possession:B", "Pays", "Val faciale", "Devises", "Année", "DateAcquisition:D",
                                "Categorie", "Particularite", "Etat", "Perso", "Perso1", "Qtite:I", "Epoque", "Graveur", "Matière", "Diametre",
                                "Poid", "Perso2", "Percee:B", "NbTirage", "Classeur", "Page", "Rangee", "Position", "Perso3", "Lien", "Perso4",
                                "Notes", "Num2:I", "Avers:O", "Revers:O", "Perso5", "Perso6")
        Pays = NouvelleTable("Pays", "Pays")
        Devises = NouvelleTable("Devises", "Devises")
        Categorie = NouvelleTable("Categorie", "Categorie")
        Couleur = NouvelleTable("Couleur", "Couleur")
        Etat = NouvelleTable("Etat", "Etat")
        Matière = NouvelleTable("Matière", "Matière")
        Sequence = NouvelleTable("Sequence", "Seq:I", "COL_TYPE", "Commentaire")
        Serie = NouvelleTable("Serie", "Serie")
    End Sub

    ' Chaque table a sa clé ID numérotée par la base ; les nouvelles lignes ont un ID provisoire négatif.
    Private Function NouvelleTable(ByVal nom As String, ByVal ParamArray colonnes() As String) As DataTable
        Dim t As New DataTable(nom)
        ' ID is added before the listed columns, so it is column 0 of every table and its primary
        ' key; Update leaves it out of the columns it writes.
        Dim id As DataColumn = t.Columns.Add("ID", GetType(Integer))
        id.AutoIncrement = True
        ' With seed -1 and step -1, new rows get -1, -2, -3 and so on; Update replaces each of
        ' these with the database value after its INSERT.
        id.AutoIncrementSeed = -1
        id.AutoIncrementStep = -1
        t.PrimaryKey = New DataColumn() {id}
        For Each c As String In colonnes
            ' Splitting on ':' gives the name and an optional code; a spec with no colon, or with
            ' a code other than I, B, D or O, keeps the String type.
            Dim nomType() As String = c.Split(":"c)
            Dim typ As Type = GetType(String)
            If nomType.Length > 1 Then
                Select Case nomType(1)
                    Case "I" : typ = GetType(Integer)
                    Case "B" : typ = GetType(Boolean)
                    Case "D" : typ = GetType(Date)
                    Case "O" : typ = GetType(Byte())
                End Select
            End If
            t.Columns.Add(nomType(0), typ)
        Next
        ' Adding the table to Tables makes it part of this data set, so the order of the
        ' constructor's calls is the order of Tables.
        Tables.Add(t)
        Return t
    End Function

End Class

''' <summary>
''' Jeu de données de la table Serie, posé par le concepteur ; la table elle-même est dans MonnaieDBDataSet.
''' </summary>
Public Class DataDBDataSet
    Inherits DataSet
End Class

Namespace MonnaieDBDataSetTableAdapters

    ''' <summary>
    ''' Lit et écrit une table de la base par OleDb. Chaque appel ouvre la connexion et la referme.
    ''' </summary>
    Public Class AdaptateurTable
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' Created lazily by the Connection getter; each adapter has its own connection unless one
        ''' is assigned to it.
        ''' </summary>
        Private _connection As OleDbConnection
        Private ReadOnly NomTable As String

        ''' <summary>
        ''' When True, Fill and the FillBy methods empty the target table first; when False, rows
        ''' are added to what it already holds, and a row whose ID is already present makes Rows.Add
        ''' throw a constraint error.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        Public Sub New(ByVal table As String)
            NomTable = table
        End Sub

        ''' <summary>
        ''' The getter never returns Nothing: on first use it creates an empty OleDbConnection,
        ''' which cannot be opened until its ConnectionString is set.
        ''' </summary>
        Public Property Connection As OleDbConnection
            Get
                If _connection Is Nothing Then _connection = New OleDbConnection()
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
            End Set
        End Property

        ''' <summary>
        ''' Loads every row and column of the adapter's table from the database into the given
        ''' DataTable.
        ''' </summary>
        Public Function Fill(ByVal table As DataTable) As Integer
            Return Remplir(table, "SELECT * FROM [" & NomTable & "]")
        End Function

        ''' <summary>
        ''' Reader columns are matched to table columns by name: database columns the DataTable
        ''' lacks are skipped, and table columns the query does not return keep their default.
        ''' Returns the number of rows read.
        ''' </summary>
        Protected Function Remplir(ByVal table As DataTable, ByVal sql As String, ByVal ParamArray valeurs() As Object) As Integer
            If ClearBeforeFill Then table.Clear()
            Dim nb As Integer = 0
            ' Ouvrir reports whether this call opened the connection, so the Finally closes it
            ' only in that case, and a connection the caller already had open stays open.
            Dim ouverte As Boolean = Ouvrir()
            Try
                Using lecteur As OleDbDataReader = Commande(sql, valeurs).ExecuteReader()
                    While lecteur.Read()
                        Dim ligne As DataRow = table.NewRow()
                        For i As Integer = 0 To lecteur.FieldCount - 1
                            If table.Columns.Contains(lecteur.GetName(i)) Then ligne(lecteur.GetName(i)) = lecteur.GetValue(i)
                        Next
                        table.Rows.Add(ligne)
                        ' AcceptChanges marks the loaded row Unchanged, so a later Update does not
                        ' insert it again.
                        ligne.AcceptChanges()
                        nb += 1
                    End While
                End Using
            Finally
                If ouverte Then Connection.Close()
            End Try
            Return nb
        End Function

        ''' <summary>
        ''' Écrit dans la base les lignes ajoutées, modifiées et supprimées de la table.
        ''' </summary>
        Public Function Update(ByVal table As DataTable) As Integer
            ' Every column except ID is written, in table order; this list fixes the order of both
            ' the column names and the ? parameters, which OleDb binds by position.
            Dim colonnes As New List(Of String)
            For Each c As DataColumn In table.Columns
                If c.ColumnName <> "ID" Then colonnes.Add(c.ColumnName)
            Next
            Dim nb As Integer = 0
            Dim ouverte As Boolean = Ouvrir()
            Try
                ' Only rows with pending changes are taken: Added, ModifiedCurrent (the current
                ' values of modified rows) and Deleted. Because Select returns an array,
                ' AcceptChanges can remove deleted rows from the table during the loop.
                For Each ligne As DataRow In table.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted)
                    Dim valeurs As New List(Of Object)
                    ' A deleted row has no current values to read, so only its original ID is
                    ' used.
                    If ligne.RowState <> DataRowState.Deleted Then
                        For Each c As String In colonnes
                            valeurs.Add(ligne(c))
                        Next
                    End If
                    Select Case ligne.RowState
                        Case DataRowState.Added
                            Commande("INSERT INTO [" & NomTable & "] ([" & String.Join("], [", colonnes) & "]) VALUES (" & String.Join(", ", colonnes.ConvertAll(Function(c) "?")) & ")", valeurs.ToArray()).ExecuteNonQuery()
                            ' @@IDENTITY is read on the same open connection right after the
                            ' INSERT and replaces the negative provisional ID; a new row -1, for
                            ' example, takes the number the database has just assigned.
                            ligne("ID") = Commande("SELECT @@IDENTITY").ExecuteScalar()
                        Case DataRowState.Modified
                            ' The original ID is the last parameter and fills WHERE ID = ?, so the
                            ' statement still finds the database row even if ID was changed in
                            ' memory.
                            valeurs.Add(ligne("ID", DataRowVersion.Original))
                            Commande("UPDATE [" & NomTable & "] SET [" & String.Join("] = ?, [", colonnes) & "] = ? WHERE ID = ?", valeurs.ToArray()).ExecuteNonQuery()
                        Case DataRowState.Deleted
                            Commande("DELETE FROM [" & NomTable & "] WHERE ID = ?", ligne("ID", DataRowVersion.Original)).ExecuteNonQuery()
                    End Select
                    ' Added and modified rows become Unchanged and deleted rows leave the table.
                    ' If a command throws, rows already written stay accepted and the remaining
                    ' rows keep their pending state.
                    ligne.AcceptChanges()
                    nb += 1
                Next
            Finally
                If ouverte Then Connection.Close()
            End Try
            ' The count is one per statement sent, not the number of rows the database reports as
            ' affected.
            Return nb
        End Function

        ''' <summary>
        ''' Première valeur du résultat, Nothing quand il n'y en a pas.
        ''' </summary>
        Protected Function Scalaire(ByVal sql As String, ByVal ParamArray valeurs() As Object) As Object
            Dim ouverte As Boolean = Ouvrir()
            Try
                Dim r As Object = Commande(sql, valeurs).ExecuteScalar()
                ' For an aggregate over no rows, such as MAX on an empty collection, ExecuteScalar
                ' gives DBNull, and it gives Nothing when the query returns no row; in both cases
                ' the caller receives Nothing.
                If r Is DBNull.Value Then Return Nothing
                Return r
            Finally
                If ouverte Then Connection.Close()
            End Try
        End Function

        ''' <summary>
        ''' Runs a statement that returns no rows and gives back the affected-row count the database
        ''' reports.
        ''' </summary>
        Protected Function Executer(ByVal sql As String, ByVal ParamArray valeurs() As Object) As Integer
            Dim ouverte As Boolean = Ouvrir()
            Try
                Return Commande(sql, valeurs).ExecuteNonQuery()
            Finally
                If ouverte Then Connection.Close()
            End Try
        End Function

        Private Function Ouvrir() As Boolean
            ' A connection that is already open is left as it is and reported as not opened here.
            If Connection.State = ConnectionState.Open Then Return False
            Connection.Open()
            Return True
        End Function

        Private Function Commande(ByVal sql As String, ByVal ParamArray valeurs() As Object) As OleDbCommand
            Dim cmd As New OleDbCommand(sql, Connection)
            For i As Integer = 0 To valeurs.Length - 1
                ' Nothing becomes DBNull, so the column receives NULL. The @p names are only
                ' labels, since OleDb matches parameters to ? by position, so the values must
                ' follow the order of the ? in sql.
                cmd.Parameters.AddWithValue("@p" & i, If(valeurs(i), DBNull.Value))
            Next
            Return cmd
        End Function

    End Class

    Partial Public Class MonnaieTableAdapter
        Inherits AdaptateurTable

        Public Sub New()
            MyBase.New("Monnaie")
        End Sub

        Public Function FillByCOLLECTYPE(ByVal table As DataTable, ByVal COL_TYPE As String) As Integer
            ' Returns the rows of one collection, sorted by their record number Seq.
            Return Remplir(table, "SELECT * FROM Monnaie WHERE COL_TYPE = ? ORDER BY Seq", COL_TYPE)
        End Function

        Public Function CountDeMonnaie() As Integer?
            ' COUNT(*) always returns one value, so the nullable result always has a value.
            Return CInt(Scalaire("SELECT COUNT(*) FROM Monnaie"))
        End Function

        Public Function CountCollecType(ByVal COL_TYPE As String) As Integer?
            Return CInt(Scalaire("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = ?", COL_TYPE))
        End Function

        ''' <summary>
        ''' Le plus grand numéro de fiche (Seq) de la collection, Nothing quand elle est vide.
        ''' </summary>
        Public Function ScalarQuery(ByVal COL_TYPE As String) As Object
            ' The result is returned as Object without conversion, so a caller can tell an empty
            ' collection (Nothing) from a number.
            Return Scalaire("SELECT MAX(Seq) FROM Monnaie WHERE COL_TYPE = ?", COL_TYPE)
        End Function

        ''' <summary>
        ''' Parameters map to columns by position: ValeurEstimee goes to Perso, PrixAchat to Perso1,
        ''' Lieu to Perso4, Atelier to Perso2 and Perso to Perso3. Possession &lt;&gt; 0 turns any
        ''' non-zero integer into True, so 1 or -1 gives True.
        ''' </summary>
        Public Function InsertDepuisExcel_1(ByVal Seq As Integer, ByVal COL_TYPE As String, ByVal Pays As String, ByVal Devises As String, ByVal Categorie As String, ByVal Epoque As String, ByVal Matiere As String, ByVal Etat As String, ByVal ValFaciale As String, ByVal Annee As String, ByVal ValeurEstimee As String, ByVal PrixAchat As String, ByVal Poid As String, ByVal Lieu As String, ByVal Graveur As String, ByVal Diametre As String, ByVal NbTirage As String, ByVal Particularite As String, ByVal Atelier As String, ByVal Classeur As String, ByVal Page As String, ByVal Rangee As String, ByVal Position As String, ByVal Notes As String, ByVal Lien As String, ByVal Qtite As Integer, ByVal Possession As Integer, ByVal Perso As String, ByVal DateAcquisition As Date) As Integer
            Return Executer("INSERT INTO Monnaie (Seq, COL_TYPE, Pays, Devises, Categorie, Epoque, [Matière], Etat, [Val faciale], [Année], Perso, Perso1, Poid, Perso4, Graveur, Diametre, NbTirage, Particularite, Perso2, Classeur, Page, Rangee, [Position], Notes, Lien, Qtite, Possession, Perso3, DateAcquisition) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                            Seq, COL_TYPE, Pays, Devises, Categorie, Epoque, Matiere, Etat, ValFaciale, Annee, ValeurEstimee, PrixAchat, Poid, Lieu, Graveur, Diametre, NbTirage, Particularite, Atelier, Classeur, Page, Rangee, Position, Notes, Lien, Qtite, Possession <> 0, Perso, DateAcquisition)
        End Function

        Public Function InsertDepuisExcel_2_SansDate(ByVal Seq As Integer, ByVal COL_TYPE As String, ByVal Pays As String, ByVal Devises As String, ByVal Categorie As String, ByVal Epoque As String, ByVal Matiere As String, ByVal Etat As String, ByVal ValFaciale As String, ByVal Annee As String, ByVal ValeurEstimee As String, ByVal PrixAchat As String, ByVal Poid As String, ByVal Lieu As String, ByVal Graveur As String, ByVal Diametre As String, ByVal NbTirage As String, ByVal Particularite As String, ByVal Atelier As String, ByVal Classeur As String, ByVal Page As String, ByVal Rangee As String, ByVal Position As String, ByVal Notes As String, ByVal Lien As String, ByVal Qtite As Integer, ByVal Possession As Integer, ByVal Perso As String) As Integer
            ' Same statement as InsertDepuisExcel_1, except that DateAcquisition is left out of
            ' the column list rather than sent as NULL.
            Return Executer("INSERT INTO Monnaie (Seq, COL_TYPE, Pays, Devises, Categorie, Epoque, [Matière], Etat, [Val faciale], [Année], Perso, Perso1, Poid, Perso4, Graveur, Diametre, NbTirage, Particularite, Perso2, Classeur, Page, Rangee, [Position], Notes, Lien, Qtite, Possession, Perso3) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                            Seq, COL_TYPE, Pays, Devises, Categorie, Epoque, Matiere, Etat, ValFaciale, Annee, ValeurEstimee, PrixAchat, Poid, Lieu, Graveur, Diametre, NbTirage, Particularite, Atelier, Classeur, Page, Rangee, Position, Notes, Lien, Qtite, Possession <> 0, Perso)
        End Function

    End Class

    Partial Public Class SequenceTableAdapter
        Inherits AdaptateurTable

        Public Sub New()
            MyBase.New("Sequence")
        End Sub

        Public Function CountCollec(ByVal COL_TYPE As String) As Integer?
            ' Counts the Sequence rows with this name, so the result is 0 when no row has it.
            Return CInt(Scalaire("SELECT COUNT(*) FROM Sequence WHERE COL_TYPE = ?", COL_TYPE))
        End Function

        ''' <summary>
        ''' Le nom de collection le plus grand dans l'ordre alphabétique, Nothing quand il n'y a aucune collection.
        ''' </summary>
        Public Function CollecMax() As Object
            ' MAX compares text, so given the names Billets and Pièces it returns Pièces.
            Return Scalaire("SELECT MAX(COL_TYPE) FROM Sequence")
        End Function

        Public Function MaxSeq(ByVal COL_TYPE As String) As Object
            ' Returns Nothing when no row has this name, otherwise the stored last number.
            Return Scalaire("SELECT MAX(Seq) FROM Sequence WHERE COL_TYPE = ?", COL_TYPE)
        End Function

        Public Function CreerNewCollection(ByVal Seq As Integer, ByVal COL_TYPE As String, ByVal Commentaire As String) As Integer
            ' Adds the collection's row, with Seq as its starting last number.
            Return Executer("INSERT INTO Sequence (Seq, COL_TYPE, Commentaire) VALUES (?, ?, ?)", Seq, COL_TYPE, Commentaire)
        End Function

        Public Function MettreAJourSequence(ByVal Seq As Integer, ByVal COL_TYPE As String) As Integer
            ' Sets the new Seq on every Sequence row with this COL_TYPE.
            Return Executer("UPDATE Sequence SET Seq = ? WHERE COL_TYPE = ?", Seq, COL_TYPE)
        End Function

    End Class

    Partial Public Class PaysTableAdapter
        Inherits AdaptateurTable
        ''' <summary>
        ''' Each list adapter only supplies its table name; Fill and Update come from
        ''' AdaptateurTable and work on every column the table has.
        ''' </summary>
        Public Sub New()
            MyBase.New("Pays")
        End Sub
    End Class

    Partial Public Class DevisesTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("Devises")
        End Sub
    End Class

    Partial Public Class CategorieTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("Categorie")
        End Sub
    End Class

    Partial Public Class CouleurTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("Couleur")
        End Sub
    End Class

    Partial Public Class EtatTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("Etat")
        End Sub
    End Class

    Partial Public Class MatièreTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("Matière")
        End Sub
    End Class

    Partial Public Class SerieTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("Serie")
        End Sub
    End Class

End Namespace
