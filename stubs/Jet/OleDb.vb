' Stands in for the Jet 4.0 OLE DB provider (System.Data.OleDb) on Mono: each .mdb is an SQLite
' file, worked through Mono.Data.Sqlite; JetSql.vb turns the program's Jet SQL into SQLite's.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Unlike the library's OleDbException, this one has no Errors collection, and its message is
    ''' SQLite's error text rather than Jet's.
    ''' </summary>
    Public Class OleDbException
        Inherits System.Data.Common.DbException
        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        Friend Db As SqliteConnection
        Public Property ConnectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Db Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If Db IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Db = JetSql.OpenFile(JetSql.DataSource(ConnectionString))
        End Sub

        ' Really closes the file, so that the program may copy, delete or rename it.
        Public Sub Close()
            If Db IsNot Nothing Then Db.Dispose()
            Db = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        ' Jet binds by position: the name is not used.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            ' Unlike the library's AddWithValue, which returns the new OleDbParameter, this
            ' returns nothing and keeps only the value.
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        ''' <summary>
        ''' CommandType is stored but never read: Run always treats CommandText as SQL, whereas the
        ''' library runs StoredProcedure and TableDirect commands differently.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(c) JetSql.NonQuery(c, CommandText))
        End Function

        ' Like a data adapter, opens a closed connection for the read and closes it again.
        Friend Function Fill(ByVal dt As DataTable) As Integer
            Dim bOpened As Boolean = Connection IsNot Nothing AndAlso Connection.Db Is Nothing
            If bOpened Then Connection.Open()
            Try
                Return Run(Function(c) JetSql.Fill(c, dt))
            Finally
                If bOpened Then Connection.Close()
            End Try
        End Function

        Private Function Run(ByVal work As Func(Of SqliteCommand, Integer)) As Integer
            If Connection Is Nothing OrElse Connection.Db Is Nothing Then
                Throw New InvalidOperationException("The command needs an open connection; the connection's current state is closed.")
            End If
            Try
                Using c As New SqliteCommand(JetSql.Translate(CommandText), Connection.Db)
                    For Each v As Object In Parameters.Values
                        c.Parameters.Add(New SqliteParameter() With {.Value = JetSql.ParamValue(v)})
                    Next
                    Return work(c)
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return SelectCommand.Fill(dataTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
