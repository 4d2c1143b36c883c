' The Jet stand-in (stubs/Jet), driven through the program's WDABase on a database made in a temporary folder.
Public Class JetTests
    Private Function new_database() As String
        Dim sPath As String = Path.Combine(Path.GetTempPath(), "jet" & Guid.NewGuid().ToString("N") & ".mdb")
        File.WriteAllBytes(sPath, New Byte() {})
        fi.modFI.dbname = sPath
        Return sPath
    End Function

    Private Sub run(ByVal sSQL As String)
        Dim wda As New fi.WDABase
        Try
            wda.update(sSQL)
        Finally
            wda.Dispose()
        End Try
    End Sub

    Private Function fill(ByVal sSQL As String) As DataTable
        Dim wda As New fi.WDABase
        Dim dt As New DataTable
        Try
            wda.OpenConnection()
            wda.SQL = sSQL
            wda.InitialiseCommand()
            wda.InitialiseDataAdapter()
            wda.FillDataTable(dt)
        Finally
            wda.Dispose()
        End Try
        Return dt
    End Function

    <Fact>
    Public Sub Created_table_has_the_added_columns_in_order_with_their_types()
        new_database()
        run("CREATE TABLE Messages")
        run("Alter Table [Messages] ADD COLUMN [ID] COUNTER")
        run("Alter Table [Messages] ADD COLUMN [Date] date")
        run("Alter Table [Messages] ADD COLUMN [Teacher] Long")
        run("Alter Table [Messages] ADD COLUMN [Message] Memo")
        run("ALTER TABLE Messages ALTER COLUMN Message nvarchar(50)")
        run("INSERT INTO [Messages] ([Date],[Teacher],[Message]) VALUES ('25/12/2020', 3, '0012')")
        Dim dt As DataTable = fill("Select * from [Messages]")
        Assert.Equal({"ID", "Date", "Teacher", "Message"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal(1, dt.Rows(0)(0))
        Assert.Equal(New Date(2020, 12, 25), dt.Rows(0)(1))
        Assert.Equal(3, dt.Rows(0)(2))
        Assert.Equal("0012", dt.Rows(0)(3))
        Assert.ThrowsAny(Of Exception)(Sub() run("Alter Table [Messages] ADD COLUMN [Message] Memo"))
        Assert.ThrowsAny(Of Exception)(Sub() run("CREATE TABLE Messages"))
    End Sub

    <Fact>
    Public Sub Jet_expressions_keep_their_meaning()
        new_database()
        run("CREATE TABLE Appointments ([ID] INTEGER PRIMARY KEY AUTOINCREMENT, [Appointment_date] NVARCHAR(10), [Student_ID] LONG, [Before_complete] BIT, [User] NVARCHAR(50))")
        run("INSERT INTO [Appointments] ([Appointment_date],[Student_ID],[Before_complete],[User]) VALUES (""01/02/2020"",-5,True,""O'Neil"")")
        run("INSERT INTO [Appointments] ([Appointment_date],[Student_ID],[Before_complete]) VALUES ('03/02/2021',7,False)")
        Assert.Equal(1, fill("Select [ID] from [Appointments] where format('' & [Appointment_date],'yyyy') < '2021'").Rows.Count)
        Assert.Equal(1, fill("Select * from [Appointments] where val('' & [Student_ID])<0 and [Before_complete] = True").Rows.Count)
        Assert.Equal(2, fill("Select [ID] from [Appointments] where val([Student_ID]) = '007'").Rows(0)(0))
        Assert.Equal("O'Neil", fill("Select [User] from [Appointments] where left(ucase([User]),3) = 'O''N'").Rows(0)(0))
        run("Delete * from [Appointments] where '' & [User] = ''")
        Assert.Equal(1, fill("Select * from [Appointments]").Rows.Count)
    End Sub

    <Fact>
    Public Sub Missing_database_fails_and_compact_writes_a_copy()
        Dim sPath As String = new_database()
        run("CREATE TABLE Structests (ID int NOT NULL,Title nvarchar(50))")
        run("Insert Into [Structests] ([ID], [Title]) Values ('999' , 'x')")
        Dim sCopy As String = sPath & ".copy.mdb"
        Dim je As New JRO.JetEngine
        je.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sPath & ";Jet OLEDB:Database Password='p'", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sCopy & ";Jet OLEDB:Database Password='p'")
        File.Delete(sPath)
        Assert.Equal("OleDbException", Assert.ThrowsAny(Of Exception)(Function() fill("Select * from [Structests]")).GetType().Name)
        Assert.False(File.Exists(sPath))
        File.Move(sCopy, sPath)
        Assert.Equal(999, fill("Select * from [Structests]").Rows(0)(0))
        File.Delete(sPath)
    End Sub
End Class
