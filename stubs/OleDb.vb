' OleDb.vb : stand-in du fournisseur OLE DB du moteur de base de données Access
' (Microsoft.ACE.OLEDB.12.0 / 16.0). Les types System.Data.OleDb utilisés par le programme sont
' redéfinis ici et confient le travail à SQLite via Mono.Data.Sqlite : le fichier .mdb est en
' réalité une base SQLite 3. Compilé uniquement pour les builds non Windows.
Option Strict Off

Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ' Valeurs numériques identiques à celles d'OLE DB.
    Public Enum OleDbType
        Empty = 0 : SmallInt = 2 : [Integer] = 3 : [Single] = 4 : [Double] = 5 : Currency = 6 : [Date] = 7 : BSTR = 8
        [Boolean] = 11 : [Variant] = 12 : [Decimal] = 14 : TinyInt = 16 : UnsignedTinyInt = 17 : UnsignedSmallInt = 18
        UnsignedInt = 19 : BigInt = 20 : UnsignedBigInt = 21 : Guid = 72 : Binary = 128 : [Char] = 129 : WChar = 130
        Numeric = 131 : DBDate = 133 : DBTime = 134 : DBTimeStamp = 135 : VarChar = 200 : LongVarChar = 201
        VarWChar = 202 : LongVarWChar = 203 : VarBinary = 204 : LongVarBinary = 205
    End Enum

    Public NotInheritable Class OleDbException
        Inherits DbException
        ''' <summary>
        ''' Unlike System.Data.OleDb, where OleDbException has no public constructor and is raised
        ''' only by the provider, this stub lets the program build one from a message alone, and it
        ''' carries nothing but that message.
        ''' </summary>
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    '======================================================================== Connexion
    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private _cs As String = ""
        Private _sqlite As SqliteConnection
        Friend ReadOnly Lecteurs As New List(Of OleDbDataReader)

        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _cs
            End Get
            Set(value As String)
                _cs = If(value, "")
            End Set
        End Property

        ' Chemin tiré de "Data Source=" : "\" devient "/", |DataDirectory| est développé.
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim chemin As String = ""
                For Each morceau As String In _cs.Split(";"c)
                    Dim k As Integer = morceau.IndexOf("="c)
                    If k > 0 AndAlso String.Equals(morceau.Substring(0, k).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                        chemin = morceau.Substring(k + 1).Trim().Trim(""""c, "'"c).Replace("\"c, "/"c)
                    End If
                Next
                If chemin.StartsWith("|DataDirectory|", StringComparison.OrdinalIgnoreCase) Then
                    Dim dossier As String = If(TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String), AppDomain.CurrentDomain.BaseDirectory)
                    chemin = dossier.Replace("\"c, "/"c).TrimEnd("/"c) & "/" & chemin.Substring(15).TrimStart("/"c)
                End If
                Return chemin
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String = ""

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Reports the version of the SQLite library, not the version string of the Access
                ' database engine that the real OleDbConnection returns.
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_sqlite Is Nothing, ConnectionState.Closed, _sqlite.State)
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                Return _sqlite
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("La connexion n'a pas été fermée. L'état actuel de la connexion est ouvert.")
            Dim chemin As String = DataSource
            If chemin = "" Then Throw New InvalidOperationException("La propriété ConnectionString n'a pas été initialisée (Data Source absent).")
            ' Ne jamais créer de base : un fichier absent est une erreur.
            If Not IO.File.Exists(chemin) Then Throw New OleDbException("Fichier introuvable : " & chemin)
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = chemin
            b.Version = 3
            b.FailIfMissing = True
            Dim c As New SqliteConnection(b.ToString())
            c.Open()
            _sqlite = c
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        ' Ferme d'abord les lecteurs encore ouverts (le programme ferme parfois la connexion avant le lecteur).
        Public Overrides Sub Close()
            For Each r As OleDbDataReader In Lecteurs.ToArray()
                r.Close()
            Next
            If _sqlite Is Nothing Then Return
            Try
                _sqlite.Dispose()
            Catch
            End Try
            _sqlite = Nothing
            OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException("ChangeDatabase")
        End Sub

        ' SQLite n'accepte que Serializable ou ReadCommitted.
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("BeginTransaction requiert une connexion ouverte.")
            Select Case isolationLevel
                Case IsolationLevel.ReadCommitted, IsolationLevel.ReadUncommitted, IsolationLevel.Chaos
                    Return _sqlite.BeginTransaction(IsolationLevel.ReadCommitted)
            End Select
            Return _sqlite.BeginTransaction(IsolationLevel.Serializable)
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function
    End Class

    '======================================================================== Commande
    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private ReadOnly _params As New OleDbParameterCollection()
        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As Global.System.Data.CommandType = Global.System.Data.CommandType.Text
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        Public Overrides Property DesignTimeVisible As Boolean = True
        Protected Overrides Property DbTransaction As DbTransaction
        Public Shadows Property Connection As OleDbConnection

        Public Sub New()
        End Sub
        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub
        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
            Set(value As DbConnection)
                Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _params
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _params
            End Get
        End Property

        ''' <summary>
        ''' The body is empty, so this never throws. The real OleDbCommand.Prepare throws
        ''' InvalidOperationException when Connection is not set or not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>
        ''' Does nothing, so a statement already running on SQLite is not interrupted. The real
        ''' OleDbCommand.Cancel asks the provider to stop the running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ' Traduction Access -> SQLite, hors chaînes, [identifiants] et `identifiants` :
        ' @@IDENTITY -> last_insert_rowid(), True/False -> 1/0. Rien d'autre.
        Friend Shared Function TraduireSql(sql As String) As String
            If String.IsNullOrEmpty(sql) Then Return ""
            Dim sb As New Text.StringBuilder(sql.Length + 16)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                ' Quoted text and [bracketed] or `backquoted` names are copied untouched, and an
                ' unclosed one copies the rest of the text. For example, "SELECT [True], True,
                ' @@identity" becomes "SELECT [True], 1, last_insert_rowid()", while "IsTrue"
                ' stays whole as one word. The real provider passes the SQL to Access unchanged.
                If c = "'"c OrElse c = """"c OrElse c = "["c OrElse c = "`"c Then
                    Dim j As Integer = sql.IndexOf(If(c = "["c, "]"c, c), i + 1)
                    If j < 0 Then j = sql.Length - 1
                    sb.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c Then
                    Dim j As Integer = i
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "@"c)
                        j += 1
                    End While
                    Dim mot As String = sql.Substring(i, j - i)
                    Select Case mot.ToUpperInvariant()
                        Case "@@IDENTITY" : sb.Append("last_insert_rowid()")
                        Case "TRUE" : sb.Append("1")
                        Case "FALSE" : sb.Append("0")
                        Case Else : sb.Append(mot)
                    End Select
                    i = j
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        ' Valeur .NET -> valeur SQLite (Nothing -> NULL, Boolean -> 1/0 ; Date et Byte() tels quels).
        Private Shared Function VersSqlite(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
            If TypeOf v Is Char Then Return v.ToString()
            If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
            Return v
        End Function

        ' Commande SQLite prête : paramètres SANS nom, liés aux "?" dans l'ordre d'ajout.
        Private Function Preparer() As SqliteCommand
            If Connection Is Nothing Then Throw New InvalidOperationException("La propriété Connection n'a pas été initialisée.")
            If Connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("La commande requiert une connexion ouverte et disponible. L'état actuel de la connexion est fermé.")
            Dim c As SqliteCommand = Connection.Sqlite.CreateCommand()
            c.CommandText = TraduireSql(CommandText)
            c.CommandTimeout = CommandTimeout
            ' The real OleDbCommand throws when its connection has a pending transaction that the
            ' command was not given. No such check is made here, and the statement simply runs on
            ' the SQLite connection.
            If TypeOf DbTransaction Is SqliteTransaction Then c.Transaction = CType(DbTransaction, SqliteTransaction)
            For Each p As OleDbParameter In _params
                ' Only Input and InputOutput parameters are bound, by position. Output and
                ' ReturnValue parameters are left out, and no parameter is given a value back
                ' after execution, unlike the real provider, which fills output parameters.
                If p.Direction = ParameterDirection.Input OrElse p.Direction = ParameterDirection.InputOutput Then
                    Dim sp As New SqliteParameter()
                    sp.Value = VersSqlite(p.Value)
                    c.Parameters.Add(sp)
                End If
            Next
            Return c
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim c As SqliteCommand = Preparer()
            Dim r As SqliteDataReader
            Try
                r = c.ExecuteReader(behavior And Not CommandBehavior.CloseConnection)
            Catch
                c.Dispose()
                Throw
            End Try
            Dim lr As New OleDbDataReader(r, c, Connection, (behavior And CommandBehavior.CloseConnection) <> 0)
            Connection.Lecteurs.Add(lr)
            Return lr
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Preparer()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        ' Première colonne de la première ligne ; DBNull.Value si NULL, Nothing s'il n'y a pas de ligne.
        Public Overrides Function ExecuteScalar() As Object
            Using c As SqliteCommand = Preparer()
                Using r As SqliteDataReader = c.ExecuteReader()
                    If r.FieldCount > 0 AndAlso r.Read() Then Return r.GetValue(0)
                    Return Nothing
                End Using
            End Using
        End Function
    End Class

    '======================================================================== Lecteur
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _r As SqliteDataReader
        Private ReadOnly _cmd As SqliteCommand
        Private ReadOnly _conn As OleDbConnection
        Private ReadOnly _fermerCnx As Boolean
        Private _ferme As Boolean
        Private _lignes As Integer = -1

        Friend Sub New(r As SqliteDataReader, cmd As SqliteCommand, conn As OleDbConnection, fermerCnx As Boolean)
            _r = r
            _cmd = cmd
            _conn = conn
            _fermerCnx = fermerCnx
        End Sub

        ' Ne lève jamais d'exception, même si la connexion est déjà fermée.
        Public Overrides Sub Close()
            If _ferme Then Return
            _ferme = True
            Try
                _r.Close()
                _lignes = _r.RecordsAffected
                _cmd.Dispose()
            Catch
            End Try
            _conn.Lecteurs.Remove(Me)
            If _fermerCnx Then _conn.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _ferme
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return If(_ferme, _lignes, _r.RecordsAffected)
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _r.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _r.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer = 0

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return _r.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return _r.NextResult()
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Return _r.GetSchemaTable()
        End Function
        Public Overrides Function GetEnumerator() As Collections.IEnumerator
            Return New DbEnumerator(Me, False)
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return _r.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(values As Object()) As Integer
            Return _r.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function
        Public Overrides Function GetName(ordinal As Integer) As String
            Return _r.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return _r.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _r.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _r.GetFieldType(ordinal)
        End Function
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Return _r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Return _r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return _r.GetGuid(ordinal)
        End Function

        ' Accès typés : tolérants sur le type stocké par SQLite (Int64, etc.), stricts sur NULL comme OLE DB.
        Private Function NonNul(ordinal As Integer) As Object
            Dim v As Object = GetValue(ordinal)
            If TypeOf v Is DBNull Then Throw New InvalidCastException("La valeur de la colonne " & ordinal & " est DBNull.")
            Return v
        End Function
        ''' <summary>
        ''' Each getter converts through Convert. A column stored as Int64 holding 5 reads as 5
        ''' through GetInt32, but a value above Int32.MaxValue raises OverflowException. GetString
        ''' on a number returns its text, whereas the real OleDbDataReader throws
        ''' InvalidCastException when the column type does not match the getter.
        ''' </summary>
        Public Overrides Function GetString(ordinal As Integer) As String
            Return Convert.ToString(NonNul(ordinal))
        End Function
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return Convert.ToBoolean(NonNul(ordinal))
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(NonNul(ordinal))
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return Convert.ToChar(NonNul(ordinal))
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(NonNul(ordinal))
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(NonNul(ordinal))
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(NonNul(ordinal))
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(NonNul(ordinal))
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(NonNul(ordinal))
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(NonNul(ordinal))
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return Convert.ToDateTime(NonNul(ordinal))
        End Function
    End Class

    '======================================================================== Adaptateur
    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub
        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.New(New OleDbCommand(selectCommandText, selectConnection))
        End Sub
        Public Sub New(selectCommandText As String, selectConnectionString As String)
            Me.New(New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString)))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

    '======================================================================== Paramètres
    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        ' Correspondance OleDbType <-> DbType ; dans le sens DbType -> OleDbType, la première ligne l'emporte.
        Private Shared ReadOnly Types As Object(,) = {
            {OleDbType.VarWChar, DbType.String}, {OleDbType.VarChar, DbType.AnsiString},
            {OleDbType.WChar, DbType.StringFixedLength}, {OleDbType.Char, DbType.AnsiStringFixedLength},
            {OleDbType.LongVarWChar, DbType.String}, {OleDbType.LongVarChar, DbType.AnsiString}, {OleDbType.BSTR, DbType.String},
            {OleDbType.Integer, DbType.Int32}, {OleDbType.SmallInt, DbType.Int16}, {OleDbType.BigInt, DbType.Int64},
            {OleDbType.TinyInt, DbType.SByte}, {OleDbType.UnsignedTinyInt, DbType.Byte},
            {OleDbType.UnsignedSmallInt, DbType.UInt16}, {OleDbType.UnsignedInt, DbType.UInt32}, {OleDbType.UnsignedBigInt, DbType.UInt64},
            {OleDbType.Boolean, DbType.Boolean}, {OleDbType.Double, DbType.Double}, {OleDbType.Single, DbType.Single},
            {OleDbType.Currency, DbType.Currency}, {OleDbType.Decimal, DbType.Decimal}, {OleDbType.Numeric, DbType.VarNumeric},
            {OleDbType.DBTimeStamp, DbType.DateTime}, {OleDbType.Date, DbType.DateTime}, {OleDbType.DBDate, DbType.Date},
            {OleDbType.DBTime, DbType.Time}, {OleDbType.VarBinary, DbType.Binary}, {OleDbType.Binary, DbType.Binary},
            {OleDbType.LongVarBinary, DbType.Binary}, {OleDbType.Guid, DbType.Guid},
            {OleDbType.Variant, DbType.Object}, {OleDbType.Empty, DbType.Object}}

        Private _nom As String = ""
        Private _colonne As String = ""
        Private _type As OleDbType = OleDbType.VarWChar
        Private _typeFixe As Boolean
        Public Overrides Property Value As Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property Size As Integer
        Public Overrides Property Precision As Byte
        Public Overrides Property Scale As Byte
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property SourceColumnNullMapping As Boolean

        Public Sub New()
        End Sub
        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub
        Public Sub New(name As String, dataType As OleDbType, size As Integer)
            Me.New(name, dataType)
            Me.Size = size
        End Sub
        Public Sub New(name As String, dataType As OleDbType, size As Integer, srcColumn As String)
            Me.New(name, dataType, size)
            SourceColumn = srcColumn
        End Sub
        ' Formes générées par le concepteur de DataSet.
        Public Sub New(name As String, dataType As OleDbType, size As Integer, direction As ParameterDirection, isNullable As Boolean,
                       precision As Byte, scale As Byte, srcColumn As String, srcVersion As DataRowVersion, value As Object)
            Me.New(name, dataType, size, srcColumn)
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.Precision = precision
            Me.Scale = scale
            SourceVersion = srcVersion
            Me.Value = value
        End Sub
        Public Sub New(name As String, dataType As OleDbType, size As Integer, direction As ParameterDirection,
                       precision As Byte, scale As Byte, srcColumn As String, srcVersion As DataRowVersion, nullMapping As Boolean, value As Object)
            Me.New(name, dataType, size, direction, False, precision, scale, srcColumn, srcVersion, value)
            SourceColumnNullMapping = nullMapping
        End Sub

        Public Overrides Property ParameterName As String
            Get
                Return _nom
            End Get
            Set(value As String)
                _nom = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumn As String
            Get
                Return _colonne
            End Get
            Set(value As String)
                _colonne = If(value, "")
            End Set
        End Property

        ' Type déduit de la valeur tant qu'il n'a pas été fixé explicitement.
        Public Property OleDbType As OleDbType
            Get
                If _typeFixe OrElse Value Is Nothing OrElse TypeOf Value Is DBNull Then Return _type
                Select Case Type.GetTypeCode(Value.GetType())
                    Case TypeCode.String : Return OleDbType.VarWChar
                    Case TypeCode.Char : Return OleDbType.WChar
                    Case TypeCode.Int32 : Return OleDbType.Integer
                    Case TypeCode.Int16 : Return OleDbType.SmallInt
                    Case TypeCode.Int64 : Return OleDbType.BigInt
                    Case TypeCode.Byte : Return OleDbType.UnsignedTinyInt
                    Case TypeCode.SByte : Return OleDbType.TinyInt
                    Case TypeCode.UInt16 : Return OleDbType.UnsignedSmallInt
                    Case TypeCode.UInt32 : Return OleDbType.UnsignedInt
                    Case TypeCode.UInt64 : Return OleDbType.UnsignedBigInt
                    Case TypeCode.Boolean : Return OleDbType.Boolean
                    Case TypeCode.Double : Return OleDbType.Double
                    Case TypeCode.Single : Return OleDbType.Single
                    Case TypeCode.Decimal : Return OleDbType.Decimal
                    Case TypeCode.DateTime : Return OleDbType.DBTimeStamp
                End Select
                If TypeOf Value Is Byte() Then Return OleDbType.VarBinary
                If TypeOf Value Is Guid Then Return OleDbType.Guid
                Return OleDbType.Variant
            End Get
            Set(value As OleDbType)
                _type = value
                _typeFixe = True
            End Set
        End Property

        Public Overrides Property DbType As DbType
            Get
                Dim t As OleDbType = OleDbType
                For i As Integer = 0 To Types.GetLength(0) - 1
                    If CType(Types(i, 0), OleDbType) = t Then Return CType(Types(i, 1), DbType)
                Next
                Return DbType.Object
            End Get
            Set(value As DbType)
                OleDbType = OleDbType.Variant
                For i As Integer = Types.GetLength(0) - 1 To 0 Step -1
                    If CType(Types(i, 1), DbType) = value Then OleDbType = CType(Types(i, 0), OleDbType)
                Next
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _type = OleDbType.VarWChar
            _typeFixe = False
        End Sub

        Public Overrides Function ToString() As String
            Return _nom
        End Function
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _liste As New List(Of OleDbParameter)

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            If value Is Nothing Then Throw New ArgumentNullException("value")
            ' The real OleDbParameterCollection throws ArgumentException when the parameter
            ' already belongs to another collection. No such check is made here.
            _liste.Add(value)
            Return value
        End Function
        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType))
        End Function
        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType, size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size))
        End Function
        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType, size As Integer, sourceColumn As String) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size, sourceColumn))
        End Function
        Public Overloads Overrides Function Add(value As Object) As Integer
            Add(CType(value, OleDbParameter))
            Return _liste.Count - 1
        End Function
        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function
        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(CType(v, OleDbParameter))
            Next
        End Sub

        Default Public Shadows ReadOnly Property Item(index As Integer) As OleDbParameter
            Get
                Return _liste(index)
            End Get
        End Property

        Default Public Shadows ReadOnly Property Item(parameterName As String) As OleDbParameter
            Get
                Dim i As Integer = IndexOf(parameterName)
                If i < 0 Then Throw New IndexOutOfRangeException("Paramètre introuvable : " & parameterName)
                Return _liste(i)
            End Get
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _liste.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return CType(_liste, Collections.ICollection).SyncRoot
            End Get
        End Property

        Public Overrides Sub Clear()
            _liste.Clear()
        End Sub
        Public Overrides Function Contains(value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Function IndexOf(value As Object) As Integer
            Return _liste.IndexOf(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _liste.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Overrides Sub Insert(index As Integer, value As Object)
            _liste.Insert(index, CType(value, OleDbParameter))
        End Sub
        Public Overrides Sub Remove(value As Object)
            _liste.Remove(CType(value, OleDbParameter))
        End Sub
        Public Overrides Sub RemoveAt(index As Integer)
            _liste.RemoveAt(index)
        End Sub
        Public Overrides Sub RemoveAt(parameterName As String)
            ' With an unknown name, IndexOf gives -1 and List.RemoveAt throws
            ' ArgumentOutOfRangeException, as does SetParameter by name below. The real collection
            ' throws IndexOutOfRangeException for a name it does not hold.
            _liste.RemoveAt(IndexOf(parameterName))
        End Sub
        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_liste, Collections.ICollection).CopyTo(array, index)
        End Sub
        Public Overrides Function GetEnumerator() As Collections.IEnumerator
            Return _liste.GetEnumerator()
        End Function
        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _liste(index)
        End Function
        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return Item(parameterName)
        End Function
        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _liste(index) = CType(value, OleDbParameter)
        End Sub
        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _liste(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

End Namespace
