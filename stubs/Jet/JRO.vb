' Stands in for JRO (Jet and Replication Objects): JetEngine.CompactDatabase on the SQLite files that
' stand in for .mdb databases.
Imports Mono.Data.Sqlite

Namespace Global.JRO

    Public Class JetEngine
        ' Writes a compacted copy of the source database to the destination, which must not exist yet.
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim sDest As String = System.Data.OleDb.JetSql.DataSource(Destconnection)
            If IO.File.Exists(sDest) Then Throw New System.Data.OleDb.OleDbException("Database '" & sDest & "' already exists.", Nothing)
            Using oConn As New System.Data.OleDb.OleDbConnection(SourceConnection)
                oConn.Open()
                Using c As New SqliteCommand("VACUUM INTO '" & IO.Path.GetFullPath(sDest).Replace("'", "''") & "'", oConn.Db)
                    c.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
