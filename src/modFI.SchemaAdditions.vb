' Brings an existing Jet database up to the columns, tables and reference rows the rest of the
' program expects, with one upgrade step per routine. Column additions probe by querying the
' column and, when that query raises an error, fall into an error handler that runs ALTER TABLE
' ADD COLUMN. Table creations probe through WDABase and build the table column by column only when
' the probe throws. Other routines insert or update Links and Providers rows, delete blank
' Students and Documents rows, merge quality names into a saved setting and set a database
' password. The routines keep no module state between calls here, but each one that inserts rows
' does so unconditionally on every call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Partial Module modFI
	
    ''' <summary>
    ''' Adds the Memo column [Changed data] to Students only when it is absent. The SELECT is run
    ''' purely for whether it fails: Jet raises an error for an unknown column, and On Error sends
    ''' control to L0. When the column exists, the method closes the connection and exits before
    ''' reaching L0.
    ''' </summary>
    Public Sub add_data_changed()
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL As String
        Dim oRec As Integer

        ' Each routine builds its own connection on the file path in dbname and closes and
        ' disposes it on both the normal path and the L0 path.
        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
        conn.Open()

        ' The handler is armed only after Open, so a failure to open the connection goes straight
        ' to the caller instead of to L0.
        On Error GoTo L0
        sSQL = "Select [Changed data] from [Students]"
        cmd = New OleDbCommand(sSQL, conn)
        ' ExecuteNonQuery on a SELECT returns -1 and no rows. Only whether it throws matters here,
        ' and oRec is never read.
        oRec = cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()
        Exit Sub
' Reached only when the probe failed. An error raised inside the active handler, such as a failing
' ALTER, is not caught again and goes to the caller.
L0:
        sSQL = "Alter Table [Students] ADD COLUMN [Changed data] Memo"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()

    End Sub
    ''' <summary>
    ''' Merges 18 quality names into the bar-delimited setting read by get_default, keeping what is
    ''' already there, and writes the result back with save_default. Each check looks for the name
    ''' followed by its bar, so an entry stored without a trailing bar does not count as present.
    ''' Example: a stored value of "Wisdom|Health|" keeps both and appends the other 16 in the
    ''' listed order, while an empty value receives all 18.
    ''' </summary>
    Public Sub add_personal_qualities()
        Dim sPQ As String

        sPQ = get_default("Values Personal Qualities")

        If InStr(sPQ, "Wisdom|") = 0 Then sPQ = sPQ & "Wisdom|"
        If InStr(sPQ, "Integrity|") = 0 Then sPQ = sPQ & "Integrity|"
        If InStr(sPQ, "Independence|") = 0 Then sPQ = sPQ & "Independence|"
        If InStr(sPQ, "Security|") = 0 Then sPQ = sPQ & "Security|"
        If InStr(sPQ, "Service|") = 0 Then sPQ = sPQ & "Service|"
        If InStr(sPQ, "Leadership|") = 0 Then sPQ = sPQ & "Leadership|"
        If InStr(sPQ, "Expertness|") = 0 Then sPQ = sPQ & "Expertness|"
        If InStr(sPQ, "Prestige|") = 0 Then sPQ = sPQ & "Prestige|"
        If InStr(sPQ, "Location|") = 0 Then sPQ = sPQ & "Location|"
        If InStr(sPQ, "Enjoyment|") = 0 Then sPQ = sPQ & "Enjoyment|"
        If InStr(sPQ, "Friendship|") = 0 Then sPQ = sPQ & "Friendship|"
        If InStr(sPQ, "Family|") = 0 Then sPQ = sPQ & "Family|"
        If InStr(sPQ, "Personal development|") = 0 Then sPQ = sPQ & "Personal development|"
        If InStr(sPQ, "Health|") = 0 Then sPQ = sPQ & "Health|"
        If InStr(sPQ, "Loyalty|") = 0 Then sPQ = sPQ & "Loyalty|"
        If InStr(sPQ, "Community|") = 0 Then sPQ = sPQ & "Community|"
        If InStr(sPQ, "Personal accomplishments|") = 0 Then sPQ = sPQ & "Personal accomplishments|"
        If InStr(sPQ, "Wealth|") = 0 Then sPQ = sPQ & "Wealth|"

        ' Saved even when nothing was appended, which rewrites the same value.
        save_default("Values Personal Qualities", sPQ)

    End Sub
    ''' <summary>
    ''' Same probe-then-alter pattern as add_data_changed, for a Memo column [Experiences] on
    ''' Students.
    ''' </summary>
    Public Sub add_experiences()
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL As String
        Dim oRec As Integer

        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
        conn.Open()

        On Error GoTo L0
        sSQL = "Select [Experiences] from [Students]"
        cmd = New OleDbCommand(sSQL, conn)
        oRec = cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()
        Exit Sub
L0:
        sSQL = "Alter Table [Students] ADD COLUMN [Experiences] Memo"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()
    End Sub
    ''' <summary>
    ''' Creates the Messages table when a query on its [ID] column fails through WDABase. Any
    ''' exception in the probe, not only a missing table, sets DBA. The WDABase instance is disposed
    ''' on both paths before the separate DDL connection opens.
    ''' </summary>
    Private Sub create_messages()
        Dim oUDL As WDABase
        Dim DBA As Boolean

        oUDL = New WDABase
        DBA = False
        Try
            oUDL.OpenConnection()
            oUDL.SQL = "Select [ID] from [Messages]"
            oUDL.InitialiseCommand()
            oUDL.InitialiseDataAdapter()
            Dim oDT As New DataTable
            oUDL.FillDataTable(oDT)
            ' Only a query that fails, as on a missing table, marks Messages for creation: an
            ' existing empty table is kept.

            oUDL.Dispose()
        Catch
            oUDL.Dispose()
            DBA = True
        End Try
        If DBA Then
            Dim cmd As OleDbCommand
            Dim conn As OleDbConnection
            Dim sSQL As String

            ' The table is created bare and each column is added by its own ALTER on the same
            ' connection. No handler surrounds this block, so a failing step stops the sequence
            ' and the exception reaches the caller.
            sSQL = "CREATE TABLE Messages"
            conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
            conn.Open()

            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' COUNTER makes [ID] an auto-incrementing column, which is the column the probe above
            ' queries.
            sSQL = "Alter Table [Messages] ADD COLUMN [ID] COUNTER"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sSQL = "Alter Table [Messages] ADD COLUMN [Date] date"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sSQL = "Alter Table [Messages] ADD COLUMN [Student] nvarchar(50)"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sSQL = "Alter Table [Messages] ADD COLUMN [Year] nvarchar(2)"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sSQL = "Alter Table [Messages] ADD COLUMN [Teacher] Long"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sSQL = "Alter Table [Messages] ADD COLUMN [Message] Memo"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            conn.Close()
            conn.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Runs one UPDATE and six INSERTs, each through a fresh WDABase that opens its own connection
    ''' and is disposed right after its command. Nothing checks for existing rows, so each call
    ''' inserts the Providers row and the five Links rows again. Every Links row here uses LinkID 0
    ''' and Submitted True.
    ''' </summary>
    Public Sub add_new_links()
        Dim READ, READ2, READ3, READ4, READ5, READ6 As WDABase
        Dim xRec As Integer

        READ = New WDABase
        READ.OpenConnection()
        ' ucase on the stored description makes the match ignore the letter case held in the
        ' table. Rows with any other description keep their image.
        READ.SQL = "UPDATE [Links] Set [Image] = 'MIT.jpg' where ucase([Description]) = 'MANUKAU INSTITUE OF TECHNOLOGY'"
        READ.InitialiseCommand()
        xRec = READ.Command.ExecuteNonQuery()
        READ.Dispose()

        READ2 = New WDABase
        READ2.OpenConnection()
        READ2.SQL = "INSERT INTO [Providers] ([Provider]) VALUES ('West Coast Tertiary')"
        READ2.InitialiseCommand()
        xRec = READ2.Command.ExecuteNonQuery()
        READ2.Dispose()

        READ3 = New WDABase
        READ3.OpenConnection()
        READ3.SQL = "INSERT INTO [Links] ([LinkID],[Sublink],[Image],[Description],[Link],[Submitted]) VALUES (0,'West Coast Tertiary','karoro.jpg','Karoro Learning','http://www.karoro.co.nz',True)"
        READ3.InitialiseCommand()
        xRec = READ3.Command.ExecuteNonQuery()
        READ3.Dispose()

        READ4 = New WDABase
        READ4.OpenConnection()
        READ4.SQL = "INSERT INTO [Links] ([LinkID],[Sublink],[Image],[Description],[Link],[Submitted]) VALUES (0,'Bay of Plenty Tertiary','waiariki.jpg','Waiariki Institue of Technology','http://www.waiariki.ac.nz',True)"
        READ4.InitialiseCommand()
        xRec = READ4.Command.ExecuteNonQuery()
        READ4.Dispose()

        READ5 = New WDABase
        READ5.OpenConnection()
        READ5.SQL = "INSERT INTO [Links] ([LinkID],[Sublink],[Image],[Description],[Link],[Submitted]) VALUES (0,'West Coast Tertiary','Taipotini.jpg','Taipotini Polytechnic','http://www.tppweb.ac.nz',True)"
        READ5.InitialiseCommand()
        xRec = READ5.Command.ExecuteNonQuery()
        READ5.Dispose()

        READ6 = New WDABase
        READ6.OpenConnection()
        READ6.SQL = "INSERT INTO [Links] ([LinkID],[Sublink],[Image],[Description],[Link],[Submitted]) VALUES (0,'Northland Tertiary','RuralTech.jpg','Northland Community and Technical College','http://www.northlandcollege.edu',True)"
        READ6.InitialiseCommand()
        xRec = READ6.Command.ExecuteNonQuery()
        READ6.Dispose()

        ' READ is reassigned to a new instance after its earlier Dispose, so the disposed object
        ' is not reused.
        READ = New WDABase
        READ.OpenConnection()
        READ.SQL = "INSERT INTO [Links] ([LinkID],[Sublink],[Image],[Description],[Link],[Submitted]) VALUES (0,'Taranaki Tertiary','PEI.jpg','Practical Education Institute (NZ) Ltd','http://www.pei.ac.nz',True)"
        READ.InitialiseCommand()
        xRec = READ.Command.ExecuteNonQuery()
        READ.Dispose()
    End Sub
    ''' <summary>
    ''' Inserts one Links row unconditionally, so calling it twice leaves two identical rows. xRec
    ''' receives the affected-row count but is not read.
    ''' </summary>
    Public Sub add_NCEA_link()
        Dim READ As WDABase
        Dim xRec As Integer
        READ = New WDABase
        READ.OpenConnection()
        READ.SQL = "INSERT INTO [Links] ([LinkID],[Sublink],[Image],[Description],[Link],[Submitted]) VALUES (0,'Universities','OUCalc.jpg','Otago Univerity NCEA Calculator','http://www.otago.ac.nz/study/enrolment/otago013543.html',True)"
        READ.InitialiseCommand()
        xRec = READ.Command.ExecuteNonQuery()
        READ.Dispose()
    End Sub
    ''' <summary>
    ''' Probe-then-alter for an 8-character text [Class] column on Appointments. The Appointments
    ''' table must already exist; otherwise both the probe and the ALTER at L0 fail, and the second
    ''' error reaches the caller.
    ''' </summary>
    Public Sub add_appointments_class()
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL As String
        Dim oRec As Integer

        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
        conn.Open()

        On Error GoTo L0
        sSQL = "Select [Class] from [Appointments]"
        cmd = New OleDbCommand(sSQL, conn)
        oRec = cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()
        Exit Sub
L0:
        sSQL = "Alter Table [Appointments] ADD COLUMN [Class] nVarchar(8)"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()

    End Sub
    ''' <summary>
    ''' Creates UDLists in the same way create_messages creates Messages, then seeds one row titled
    ''' 'Lit Num passes'. The seed is inserted only on the creation path, so an existing table, even
    ''' an empty one, gets no row.
    ''' </summary>
    Public Sub add_UDLists()
        Dim oUDL As WDABase
        Dim DBA As Boolean

        oUDL = New WDABase
        DBA = False
        Try
            oUDL.OpenConnection()
            oUDL.SQL = "Select [ID] from [UDLists]"
            oUDL.InitialiseCommand()
            oUDL.InitialiseDataAdapter()
            Dim oDT As New DataTable
            oUDL.FillDataTable(oDT)
            ' Only a query that fails, as on a missing table, marks UDLists for creation: an
            ' existing empty table is kept.

            oUDL.Dispose()
        Catch
            oUDL.Dispose()
            DBA = True
        End Try
        If DBA Then
            Dim cmd As OleDbCommand
            Dim conn As OleDbConnection
            Dim sSQL As String

            sSQL = "CREATE TABLE UDLists"
            conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
            conn.Open()

            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sSQL = "Alter Table [UDLists] ADD COLUMN [ID] COUNTER"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sSQL = "Alter Table [UDLists] ADD COLUMN [Title] nvarchar(50)"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sSQL = "Alter Table [UDLists] ADD COLUMN [Details] Memo"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' Details is stored verbatim as one bar-separated string. The table name's letter case
            ' differs from the one created above, but Jet table names are not case sensitive, so
            ' both refer to the same table.
            sSQL = "Insert Into [UDLIsts] ([Title], [Details]) Values ('Lit Num passes','0PortFamily name~<~~1~108|Preferred~<~~3~116|Year~<~~6~37|Lev 1 Num~<~~186~72|UE 1 Num~<~~187~71|Lev 1 Lit~<~~189~75|L2 Reading~<~~197~82|L2 Writing~<~~198~83|')"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            conn.Close()
            conn.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Probe-then-alter for a 50-character text [Photograph] column on Students.
    ''' </summary>
    Public Sub add_photograph()
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL As String
        Dim oRec As Integer

        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
        conn.Open()

        On Error GoTo L0
        sSQL = "Select [Photograph] from [Students]"
        cmd = New OleDbCommand(sSQL, conn)
        oRec = cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()
        Exit Sub
L0:
        sSQL = "Alter Table [Students] ADD COLUMN [Photograph] nvarchar(50)"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()
    End Sub
    ''' <summary>
    ''' Probe-then-alter for a Memo [NCEACalc] column on Students.
    ''' </summary>
    Public Sub add_NCEA_Calc()
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL As String
        Dim oRec As Integer

        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
        conn.Open()

        On Error GoTo L0
        sSQL = "Select [NCEACalc] from [Students]"
        cmd = New OleDbCommand(sSQL, conn)
        oRec = cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()
        Exit Sub
L0:
        sSQL = "Alter Table [Students] ADD COLUMN [NCEACalc] Memo"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()

    End Sub
    ''' <summary>
    ''' Deletes Students rows without a family name and Documents rows without a title, both on one
    ''' connection. The row counts in lRec are overwritten and never read.
    ''' </summary>
    Public Sub remove_blank_students()
        Dim cmd1, cmd2 As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL1 As String
        Dim lRec As Integer

        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
        conn.Open()

        ' Concatenating '' with the field turns a Null into an empty string, so the condition
        ' matches both Null and empty values. A plain comparison with '' would miss Null rows,
        ' because comparing Null yields Null. A name made only of spaces is not empty and is kept.
        sSQL1 = "Delete * from [Students] where '' & [Family name] = ''"
        cmd1 = New OleDbCommand(sSQL1, conn)
        lRec = cmd1.ExecuteNonQuery()
        cmd1.Dispose()

        sSQL2 = "Delete * from [Documents] where '' & [Title] = ''"
        cmd2 = New OleDbCommand(sSQL2, conn)
        lRec = cmd2.ExecuteNonQuery()
        cmd2.Dispose()

        conn.Close()
        conn.Dispose()
    End Sub
    ''' <summary>
    ''' Replaces one stored link address with its newer form, only on rows whose [Link] equals the
    ''' old address exactly. Running it again changes nothing, because no row then matches.
    ''' </summary>
    Public Sub alter_agri_link()
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL1 As String
        Dim lRec As Integer

        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
        conn.Open()

        sSQL1 = "Update [Links] set [Link] = 'http://www.nta.co.nz/agriculture/' where [Link] = 'http://www.nta.co.nz/agriculture.html'"
        cmd = New OleDbCommand(sSQL1, conn)
        lRec = cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()
    End Sub
    ''' <summary>
    ''' Only [CG1Relat] is probed, yet L0 adds four columns, so the four are handled as a set. If
    ''' CG1Relat exists, the method returns without checking the other three. If it is missing, all
    ''' four ALTERs run in order, and an already existing CG2Relat, Doctor or Docphone column makes
    ''' that step throw to the caller.
    ''' </summary>
    Public Sub add_caregiver_relationships()
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL As String
        Dim oRec As Integer

        conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER;")
        conn.Open()

        On Error GoTo L0
        sSQL = "Select [CG1Relat] from [Students]"
        cmd = New OleDbCommand(sSQL, conn)
        oRec = cmd.ExecuteNonQuery()

        cmd.Dispose()

        conn.Close()
        conn.Dispose()
        Exit Sub
L0:
        sSQL = "Alter Table [Students] ADD COLUMN [CG1Relat] nvarchar(30)"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        sSQL = "Alter Table [Students] ADD COLUMN [CG2Relat] nvarchar(30)"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        sSQL = "Alter Table [Students] ADD COLUMN [Doctor] nvarchar(30)"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        sSQL = "Alter Table [Students] ADD COLUMN [Docphone] nvarchar(20)"
        cmd = New OleDbCommand(sSQL, conn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        conn.Dispose()

    End Sub
    ''' <summary>
    ''' Sets the database password with ALTER DATABASE PASSWORD, whose first argument is the new
    ''' password and second the current one; Null as the second means the database had no password.
    ''' The empty Catch swallows every failure, including a failed Open. Finally disposes the
    ''' connection only if it was assigned, since conn stays Nothing when the constructor throws.
    ''' </summary>
    Private Sub add_password()
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sSQL As String
        Dim OldPW, NewPW As String

        OldPW = "OLD_DB_PASSWORD_PLACEHOLDER"
        NewPW = "DB_PASSWORD_PLACEHOLDER"

        Try

            conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=DB_PASSWORD_PLACEHOLDER")
            conn.Open()

            sSQL = "ALTER DATABASE PASSWORD " & NewPW & " Null"
            cmd = New OleDbCommand(sSQL, conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            conn.Close()

        Catch
        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try
    End Sub

End Module
