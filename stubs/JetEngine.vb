' JetEngine.vb : stand-in de JRO.JetEngine (Jet and Replication Objects, le compactage d'une base Access).
' CompactDatabase recopie la base source, compactée, dans une nouvelle base : ici VACUUM INTO de SQLite
' (Mono.Data.Sqlite), la base .mdb étant un fichier SQLite (voir OleDb.vb). Compilé hors de Windows seulement.
Option Strict Off

Imports Mono.Data.Sqlite

Namespace Global.JRO

    <Runtime.InteropServices.ProgId("JRO.JetEngine")>
    Public Class JetEngine

        ' Les deux arguments sont des chaînes de connexion ; comme Jet, la base de destination ne doit pas exister.
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim source As String = New Data.OleDb.OleDbConnection(SourceConnection).DataSource
            Dim destination As String = New Data.OleDb.OleDbConnection(Destconnection).DataSource
            If Not IO.File.Exists(source) Then Throw New IO.FileNotFoundException("Base introuvable : " & source)
            If IO.File.Exists(destination) Then Throw New IO.IOException("La base " & destination & " existe déjà.")
            Using cnx As New SqliteConnection("Data Source=" & source & ";Version=3;FailIfMissing=True")
                cnx.Open()
                Using cmd As SqliteCommand = cnx.CreateCommand()
                    cmd.CommandText = "VACUUM INTO ?"
                    cmd.Parameters.Add(New SqliteParameter With {.Value = destination})
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

    End Class

End Namespace
