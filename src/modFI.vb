Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Data.OleDb
Partial Module modFI
    ' Declare a number of strings to provide rapid access to student details
    Public sDetails(202) As String
    Public sStudentfields(202) As String
    ''' <summary>
    ''' In a VB declaration list the trailing As String types every name, so all four arrays hold
    ''' strings; their upper bounds of 15, 16, 10 and 11 give 16, 17, 11 and 12 slots.
    ''' </summary>
    Public sEdetails(15), sAppDetails(16), sDocDetails(10), sExpDetails(11) As String
    ''' <summary>
    ''' Matches the upper bound of sAppDetails, and iEmployerfields below matches that of sEdetails.
    ''' </summary>
    Public iAppointmentfields As Integer = 16
    Public iEmployerfields As Integer = 15
    Public sSitename As String
    Public sApppath As String
    Public sDbasepath As String
    Public sYear As String
    ''' <summary>
    ''' Path of the Access database file; every connection this module opens for itself puts this
    ''' value straight into the Data Source of its Jet connection string, and test_structure swaps
    ''' it temporarily.
    ''' </summary>
    Public dbname As String
    Public sDefault_year As String
    Public bFirst_entry As Boolean
    Public sLogon As String
    Public sUsername As String
    Public lteacherID As Long
    Public fiopen As Integer
    Public bKamar As Boolean
    Public sCMPath As String, sStarPath As String, sGatewayPath As String
    Public lPalettecolour As Integer
    ''' <summary>
    ''' Both names are Color values, not numbers; retrieve_colours sets them from per-logon
    ''' defaults.
    ''' </summary>
    Public lchosenbackcolour, lchosenforecolour As System.Drawing.Color
    ''' <summary>
    ''' Two-dimensional and left unsized here, so it must be ReDim'ed before any element is read or
    ''' written.
    ''' </summary>
    Public sAppointments(,) As Object
    Public iAppointments As Integer
    Public MUSACConnection As OleDbConnection
    Public MUSACCommand As OleDbCommand
    Public MUSACDataAdapter As OleDbDataAdapter
    Public sMUSACSQL As String
    Public sMainfile As String
    ''' <summary>
    ''' Brings the database at dname up to the current structure. dbname is swapped to dname for the
    ''' duration and put back in the Finally, so methods that build their own Jet connection from
    ''' dbname work on dname. Each step runs only when check_done finds no marker of that name in
    ''' Structests, and it is marked with add_check only after it returns. A step that throws is
    ''' therefore retried on the next call, but the exception still leaves this method and skips all
    ''' later steps.
    ''' </summary>
    Public Sub test_structure(ByVal dname As String)
        Dim sdbname As String = dbname
        dbname = dname
        Try
        ' Must come first, since check_done and add_check read and write the Structests table it
        ' makes sure of.
        test_for_structests_table()
        If check_done("add_chars_to_emails") = False Then
            add_chars_to_emails()
            add_check("add_chars_to_emails")
        End If
        If check_done("add_year14_fields") = False Then
            add_year14_fields()
            add_check("add_year14_fields")
        End If
        If check_done("Update_AUT") = False Then
            update_AUT()
            add_check("Update_AUT")
        End If
        If check_done("add_year_defaults") = False Then
            add_year_defaults()
            add_check("add_year_defaults")
        End If
        If check_done("resize_dest") = False Then
            resize_dest()
            add_check("resize_dest")
        End If
        If check_done("resize_logon") = False Then
            resize_logon()
            add_check("resize_logon")
        End If
        If check_done("create_employers") = False Then
            create_employers()
            add_check("create_employers")
        End If
        If check_done("create_experiences") = False Then
            create_experiences()
            add_check("create_experiences")
        End If
        If check_done("create_standards") = False Then
            create_standards()
            add_check("create_standards")
        End If
        If check_done("add_data_changed") = False Then
            add_data_changed()
            add_check("add_data_changed")
        End If
        If check_done("add_personal_qualities") = False Then
            add_personal_qualities()
            add_check("add_personal_qualities")
        End If
        If check_done("add_experiences") = False Then
            add_experiences()
            add_check("add_experiences")
        End If
        If check_done("create_messages") = False Then
            create_messages()
            add_check("create_messages")
        End If
        If check_done("add_new_links") = False Then
            add_new_links()
            add_check("add_new_links")
        End If
        If check_done("add_appointments_class") = False Then
            add_appointments_class()
            add_check("add_appointments_class")
        End If
        If check_done("add_UDLists") = False Then
            add_UDLists()
            add_check("add_UDLists")
        End If
        If check_done("add_photograph") = False Then
            add_photograph()
            add_check("add_photograph")
        End If
        If check_done("add_intext") = False Then
            add_intext()
            add_check("add_intext")
        End If
        If check_done("add_NCEA_link") = False Then
            add_NCEA_link()
            add_check("add_NCEA_link")
        End If
        If check_done("add_NCEA_Calc") = False Then
            add_NCEA_Calc()
            add_check("add_NCEA_Calc")
        End If
        If check_done("alter_agri_link") = False Then
            alter_agri_link()
            add_check("alter_agri_link")
        End If
        If check_done("create_documents") = False Then
            create_documents()
            add_check("create_documents")
        End If
        If check_done("add_caregiver_relationships") = False Then
            add_caregiver_relationships()
            add_check("add_caregiver_relationships")
        End If
        If check_done("add_password") = False Then
            add_password()
            add_check("add_password")
        End If
        If check_done("check_experiences") = False Then
            check_experiences()
            add_check("check_experiences")
        End If
        If check_done("add_group") = False Then
            add_group()
            add_check("add_group")
        End If
        If check_done("add_sRight") = False Then
            add_sRight()
            add_check("add_sRight")
        End If
        ' Runs on every call, with no marker, after all the guarded steps.
        remove_blank_students()
        Finally
            ' Restores the caller's database path even when a step threw.
            dbname = sdbname
        End Try
    End Sub
    ''' <summary>
    ''' Creates the Structests marker table when it cannot find it. The probe looks for a row with
    ''' ID 999, the ID add_check gives every marker, so an empty table and a missing one (which
    ''' makes the query throw) both lead to the CREATE attempt.
    ''' </summary>
    Public Sub test_for_structests_table()
        Dim maxwda As New WDABase
        Dim bRes As Boolean = False
        Try
            maxwda.OpenConnection()
            maxwda.SQL = "Select * from [Structests] where [ID] = 999"
            maxwda.InitialiseCommand()
            maxwda.InitialiseDataAdapter()
            Dim dt As New DataTable
            maxwda.FillDataTable(dt)
            If dt.Rows.Count = 0 Then
                bRes = True
            End If
            maxwda.Dispose()
        Catch
            maxwda.Dispose()
            bRes = True
        End Try
        If bRes = True Then
            ' There is no test field so create it
            Try
                ' Create a test table if it doesn't exist
                Dim sTSQL As String = "CREATE TABLE Structests (ID int NOT NULL,Title nvarchar(50))"
                ' Opened directly on dbname rather than through WDABase; a failure because the
                ' table already exists is swallowed by the empty Catch.
                Dim oconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
                oconn.Open()
                Dim ocmd As New OleDbCommand(sTSQL, oconn)
                ocmd.ExecuteNonQuery()
                ocmd.Dispose()
                oconn.Close()
                oconn.Dispose()
            Catch
                ' Exceptions possible here for instance if table exists, already
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Widens the caregiver name, address and email columns to 50 characters and Class to 8, then
    ''' adds the Medical memo column. All statements share one connection. If one fails, the rest
    ''' are skipped, the Finally closes the connection and the exception reaches test_structure,
    ''' which then does not record the step.
    ''' </summary>
    Public Sub add_chars_to_emails()
        ' email needs to be a longer field
        Dim oconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        oconn.Open()
        Try
        Dim ocmd As OleDbCommand
        Dim TSQL As String = "ALTER TABLE Students ALTER COLUMN CG1Email nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG2Email nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN Class nvarchar(8)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG1Name nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG1Add1 nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG1Add2 nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG1Add3 nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG1Add4 nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG2Name nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG2Add1 nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG2Add2 nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG2Add3 nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        TSQL = "ALTER TABLE Students ALTER COLUMN CG2Add4 nvarchar(50)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        ' Runs last, so the column widening above is already applied if this ADD fails.
        TSQL = "ALTER TABLE Students ADD COLUMN Medical memo"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        Finally
            oconn.Close()
            oconn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Adds the year 14 columns to Students unless Interests14 already exists.
    ''' </summary>
    Public Sub add_year14_fields()
        ' To add year 14 fields
        Dim oconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        oconn.Open()
        Try
            Dim iTest As Integer
            ' The probe only has to succeed against the table. If Interests14 exists, the command
            ' runs, the connection is closed and the method returns. If not, it throws, the empty
            ' Catch swallows it, and the ALTERs below run on the still open connection.
            Dim TSQL As String = "Select [Interests14] from [Students]"
            Dim ocmd As OleDbCommand = New OleDbCommand(TSQL, oconn)
            iTest = ocmd.ExecuteNonQuery()
            ocmd.Dispose()
            oconn.Close()
            oconn.Dispose()
            Exit Sub
        Catch
        End Try
        Try
        ' Also widens CG1Email again before adding the columns, on the same connection.
        Dim sTSQL As String = "ALTER TABLE Students ALTER COLUMN CG1Email nvarchar(50)"
        Dim m_oCmd As OleDbCommand = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Interests14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Skills14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Favsubjects14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Bestsubjects14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Qualities14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Values14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Achievements14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Goals14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Ideas14] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        ' Dest14 is the only text column added here, at 40 characters; the rest are Memo.
        sTSQL = "Alter Table [Students] ADD COLUMN [Dest14] nVarchar(40)"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        sTSQL = "Alter Table [Students] ADD COLUMN [Yr14opts] Memo"
        m_oCmd = New OleDbCommand(sTSQL, oconn)
        m_oCmd.ExecuteNonQuery()
        m_oCmd.Dispose()
        Finally
            oconn.Close()
            oconn.Dispose()
        End Try
    End Sub
    Public Sub update_AUT()
        ' Fix AUT link entries
        Dim maxwda As New WDABase
        ' Matching uses ucase, so any casing of the name is rewritten to exactly this spelling.
        maxwda.SQL = "UPDATE [Links] Set [Description] = 'Auckland University of Technology' where ucase([Description]) = 'AUCKLAND UNIVERSITY OF TECHNOLOGY'"
        maxwda.OpenConnection()
        maxwda.InitialiseCommand()
        Dim iTest As Integer = maxwda.Command.ExecuteNonQuery()
        maxwda.Dispose()
        Dim maxwda2 As New WDABase
        maxwda2.OpenConnection()
        ' Uses the same case-insensitive match as above, so it finds the same rows whether or not
        ' the first update changed them.
        maxwda2.SQL = "UPDATE [Links] Set [Sublink] = 'Universities' where ucase([Description]) = 'AUCKLAND UNIVERSITY OF TECHNOLOGY'"
        maxwda2.InitialiseCommand()
        iTest = maxwda2.Command.ExecuteNonQuery()
        maxwda2.Dispose()
        Dim maxwda3 As New WDABase
        maxwda3.OpenConnection()
        ' Inserts one new Links row with LinkID 0 and Submitted set to True; each of the three
        ' statements uses its own WDABase that is opened and disposed in turn.
        maxwda3.SQL = "INSERT INTO [Links] ([LinkID],[Sublink],[Description],[Link],[Submitted]) VALUES (0,'Auckland Tertiary','Manukau Institue of Technology','http://www.mit.ac.nz',True)"
        maxwda3.InitialiseCommand()
        iTest = maxwda3.Command.ExecuteNonQuery()
        maxwda3.Dispose()
    End Sub
    ''' <summary>
    ''' Copies each of 17 base form defaults to eight year-specific keys, 7 to 14. For instance, the
    ''' value under "Student logon" is saved under "Student logon 7" through "Student logon 14",
    ''' which makes 136 saves in all. A base key with no row gives "" from get_default, so the year
    ''' keys are then saved as empty strings.
    ''' </summary>
    Public Sub add_year_defaults()
        ' This adds defaults for the various defaults for the data entry forms
        Dim sTemp As String
        Dim iCount As Integer
        sTemp = get_default("Student personal")
        For iCount = 7 To 14
            save_default("Student personal " & iCount.ToString, sTemp)
        Next iCount
        ' Also for logon:
        sTemp = get_default("Student logon")
        For iCount = 7 To 14
            save_default("Student logon " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student destination")
        For iCount = 7 To 14
            save_default("Student destination " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student caregivers")
        For iCount = 7 To 14
            save_default("Student caregivers " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student general")
        For iCount = 7 To 14
            save_default("Student general " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student events")
        For iCount = 7 To 14
            save_default("Student events " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student nzqa")
        For iCount = 7 To 14
            save_default("Student nzqa " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student pathways")
        For iCount = 7 To 14
            save_default("Student pathways " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student subjects")
        For iCount = 7 To 14
            save_default("Student subjects " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student years")
        For iCount = 7 To 14
            save_default("Student years " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student access 2")
        For iCount = 7 To 14
            save_default("Student access 2 " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student access 1")
        For iCount = 7 To 14
            save_default("Student access 1 " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student events update")
        For iCount = 7 To 14
            save_default("Student events update " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student pathway update")
        For iCount = 7 To 14
            save_default("Student pathway update " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student subjects update")
        For iCount = 7 To 14
            save_default("Student subjects update " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student choices update")
        For iCount = 7 To 14
            save_default("Student choices update " & iCount.ToString, sTemp)
        Next iCount
        sTemp = get_default("Student MUSAC update")
        For iCount = 7 To 14
            save_default("Student MUSAC update " & iCount.ToString, sTemp)
        Next iCount

    End Sub
    ''' <summary>
    ''' Widens Students.Destination to 100 characters; the connection is closed in the Finally even
    ''' if the ALTER fails.
    ''' </summary>
    Public Sub resize_dest()
        Dim oconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        oconn.Open()
        Try
        Dim ocmd As OleDbCommand
        Dim TSQL As String = "ALTER TABLE Students ALTER COLUMN Destination nvarchar(100)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        Finally
            oconn.Close()
            oconn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Widens Students.Logon to 30 characters, the same way resize_dest widens Destination.
    ''' </summary>
    Public Sub resize_logon()
        Dim oconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        oconn.Open()
        Try
        Dim ocmd As OleDbCommand
        Dim TSQL As String = "ALTER TABLE Students ALTER COLUMN Logon nvarchar(30)"
        ocmd = New OleDbCommand(TSQL, oconn)
        ocmd.ExecuteNonQuery()
        ocmd.Dispose()
        Finally
            oconn.Close()
            oconn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when Structests has a row whose Title equals sTest. Any exception,
    ''' including a missing table, is swallowed and gives False, so test_structure then runs the
    ''' step.
    ''' </summary>
    Public Function check_done(ByVal sTest As String) As Boolean
        ' Need to see if a test is done since not all checks execute due to whole system being checked as a group
        check_done = False
        Dim maxwda As New WDABase
        Try
            maxwda.OpenConnection()
            ' twinapostrophes doubles any quote in the name so it stays inside the SQL literal.
            maxwda.SQL = "Select * from [Structests] where [Title] = '" & twinapostrophes(sTest) & "'"
            maxwda.InitialiseCommand()
            maxwda.InitialiseDataAdapter()
            Dim dt As New DataTable
            maxwda.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                check_done = True
            End If
            maxwda.Dispose()
        Catch
            maxwda.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Records that a structure step has run by inserting a row titled sTest with ID 999. It first
    ''' counts existing rows with that title and inserts only when there are none, so calling it
    ''' twice leaves one marker. The lookup itself is outside the Try, so its exceptions pass
    ''' through unchanged.
    ''' </summary>
    Public Sub add_check(ByVal sTest As String)
        Dim maxwda As New WDABase
        Dim iTest As Integer
        maxwda.OpenConnection()
        maxwda.SQL = "Select * from [Structests] where [Title] = '" & twinapostrophes(sTest) & "'"
        maxwda.InitialiseCommand()
        maxwda.InitialiseDataAdapter()
        Dim dt As New DataTable
        maxwda.FillDataTable(dt)
        iTest = dt.Rows.Count
        maxwda.Dispose()
        If iTest = 0 Then
            Try
                'Only add if not there already
                Dim maxwda2 As New WDABase
                maxwda2.OpenConnection()
                maxwda2.SQL = "Insert Into [Structests] ([ID], [Title]) Values ('999' , '" & twinapostrophes(sTest) & "')"
                maxwda2.InitialiseCommand()
                iTest = maxwda2.Command.ExecuteNonQuery()
                maxwda2.Dispose()
            Catch ex As OleDbException
                ' The new Exception carries the message and the OleDbException's own
                ' InnerException, not the OleDbException itself.
                Throw New Exception(ex.Message, ex.InnerException)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the Value of the first Defaults row whose Description equals sWhich, or "" when
    ''' there is no such row. Only OleDbException is caught, and it is rethrown as a plain Exception
    ''' with the same message.
    ''' </summary>
    Public Function get_default(ByVal sWhich As String) As String
        'Routine to get a default or blank if not there
        Dim maxwda As New WDABase
        get_default = ""
        Try
            maxwda.OpenConnection()
            maxwda.SQL = "Select [Value] from [Defaults] where [Description] = '" & twinapostrophes(sWhich) & "'"
            maxwda.InitialiseCommand()
            maxwda.InitialiseDataAdapter()
            Dim dt As New DataTable
            maxwda.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                Dim dRow As System.Data.DataRow = dt.Rows(0)
                get_default = dRow(0)
            End If
            maxwda.Dispose()
        Catch ex As OleDbException
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
    ''' <summary>
    ''' Update-then-insert on Defaults: the UPDATE runs first, and when it affects no rows an INSERT
    ''' adds the pair. For example, the first save of "Student logon 7" updates 0 rows and inserts;
    ''' a later save updates that row and skips the insert.
    ''' </summary>
    Public Sub save_default(ByVal sWhich As String, ByVal sOput As String)
        Dim maxwda As New WDABase
        Dim iTest As Integer
        maxwda.OpenConnection()
        maxwda.SQL = "Update [Defaults] Set [Value] = '" & twinapostrophes(sOput) & "' where [Description] = '" & twinapostrophes(sWhich) & "'"
        maxwda.InitialiseCommand()
        iTest = maxwda.Command.ExecuteNonQuery()
        maxwda.Dispose()
        If iTest = 0 Then
            Try
                'Only add if not there already
                Dim maxwda2 As New WDABase
                maxwda2.OpenConnection()
                maxwda2.SQL = "Insert Into [Defaults] ([Description], [Value]) Values ('" & twinapostrophes(sWhich) & "' , '" & twinapostrophes(sOput) & "')"
                maxwda2.InitialiseCommand()
                iTest = maxwda2.Command.ExecuteNonQuery()
                maxwda2.Dispose()
            Catch ex As OleDbException
                Throw New Exception(ex.Message, ex.InnerException)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Deletes every row of sTablename whose sFieldname equals sFieldentry compared as text. Table
    ''' and field names go into brackets as given, while the value has its quotes doubled.
    ''' </summary>
    Public Sub Delete_row(ByVal sTablename As String, ByVal sFieldname As String, ByVal sFieldentry As String)
        ' Delete a given record from a given table on a given field and entry
        Dim maxwda As New WDABase
        Dim iTest As Integer
        maxwda.OpenConnection()
        maxwda.SQL = "Delete * from [" & sTablename & "] where [" & sFieldname & "] = '" & twinapostrophes(sFieldentry) & "'"
        maxwda.InitialiseCommand()
        iTest = maxwda.Command.ExecuteNonQuery()
        maxwda.Dispose()
        ' When the first delete removes no rows, the identical statement runs again on a new
        ' connection; only an OleDbException from that second run is caught and rethrown.
        If iTest = 0 Then
            Try
                Dim maxwda2 As New WDABase
                maxwda2.OpenConnection()
                maxwda2.SQL = "Delete * from [" & sTablename & "] where [" & sFieldname & "] = '" & twinapostrophes(sFieldentry) & "'"
                maxwda2.InitialiseCommand()
                iTest = maxwda2.Command.ExecuteNonQuery()
                maxwda2.Dispose()
            Catch ex As OleDbException
                Throw New Exception(ex.Message, ex.InnerException)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Follows the same update-then-insert pattern as save_default, on any table. The row is found
    ''' by sTestfield = sTestvalue. If none is updated, a new row is inserted with just those two
    ''' columns set, so the table's other columns must accept defaults or nulls.
    ''' </summary>
    Public Sub save_field(ByVal sTablename As String, ByVal sTestfield As String, ByVal sTestvalue As String, ByVal sFieldname As String, ByVal sFieldentry As String)
        ' Update a single field (by address?) where the general line exists and is to be updated
        Dim maxwda As New WDABase
        Dim iTest As Integer
        maxwda.OpenConnection()
        maxwda.SQL = "Update [" & sTablename & "] set [" & sFieldname & "] = '" & twinapostrophes(sFieldentry) & "' where [" & sTestfield & "] = '" & twinapostrophes(sTestvalue) & "'"
        maxwda.InitialiseCommand()
        iTest = maxwda.Command.ExecuteNonQuery()
        maxwda.Dispose()
        If iTest = 0 Then
            Try
                ' Add if not there already
                Dim maxwda2 As New WDABase
                maxwda2.OpenConnection()
                maxwda2.SQL = "Insert Into [" & sTablename & "] ([" & sTestfield & "], [" & sFieldname & "]) Values ('" & twinapostrophes(sTestvalue) & "' , '" & twinapostrophes(sFieldentry) & "')"
                maxwda2.InitialiseCommand()
                iTest = maxwda2.Command.ExecuteNonQuery()
                maxwda2.Dispose()
            Catch ex As OleDbException
                Throw New Exception(ex.Message, ex.InnerException)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the text of sFieldtoget from the first matching row, or "" when none matches;
    ''' further matching rows are ignored.
    ''' </summary>
    Public Function retrieve_field(ByVal sTablename As String, ByVal sFieldtoget As String, ByVal sTestfield As String, ByVal sTestentry As String) As String
        retrieve_field = ""
        Dim dt As DataTable
        Try
            Dim maxwda As New WDABase
            maxwda.OpenConnection()
            ' An ID test is compared as a number: Val turns "12" into 12, "12abc" into 12 and
            ' "abc" into 0, and the value is not quoted. Any other field is compared as quoted
            ' text.
            If sTestfield = "ID" Then
                maxwda.SQL = "Select [" & sFieldtoget & "] from [" & sTablename & "] where [" & sTestfield & "] = " & CStr(Val(sTestentry))
            Else
                maxwda.SQL = "Select [" & sFieldtoget & "] from [" & sTablename & "] where [" & sTestfield & "] = '" & twinapostrophes(sTestentry) & "'"
            End If
            maxwda.InitialiseCommand()
            maxwda.InitialiseDataAdapter()
            dt = New DataTable
            maxwda.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                Dim dRow As System.Data.DataRow = dt.Rows(0)
                ' Concatenating with "" makes the result a String, and a null column value comes
                ' back as "".
                retrieve_field = "" & dRow(0)
            End If
            maxwda.Dispose()
        Catch ex As OleDbException
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
    ''' <summary>
    ''' Fills the labels on the default frmFIError instance and shows it modelessly, so the caller
    ''' carries on without waiting for the user.
    ''' </summary>
    Public Sub show_Error(ByVal sRoutine As String, ByVal sError As String)
        ' Display an error message together with the routine it came from
        frmFIError.lblModule.Text = sRoutine
        frmFIError.lblError.Text = sError
        frmFIError.Show()
    End Sub
    ''' <summary>
    ''' Returns the last iLen characters: sRight("Hello", 3) starts Mid at 5 - 3 + 1 = 3 and gives
    ''' "llo". A zero or negative length gives "", and a length at or beyond the string's length
    ''' returns the whole string.
    ''' </summary>
    Public Function sRight(ByVal sTemp As String, ByVal iLen As Integer) As String
        ' Function to get the rightmost characters (iLen long) from a given string
        If iLen <= 0 Then
            sRight = ""
        ElseIf Len(sTemp) <= iLen Then
            sRight = sTemp
        Else
            sRight = Mid(sTemp, Len(sTemp) - iLen + 1, iLen)
        End If
    End Function
    ''' <summary>
    ''' Returns the first iLen characters with the same guards as sRight: sLeft("Hello", 2) gives
    ''' "He", and sLeft("Hello", 9) gives "Hello".
    ''' </summary>
    Public Function sLeft(ByVal sTemp As String, ByVal iLen As Integer) As String
        'Function to get the leftmost  characters from a given string
        If iLen <= 0 Then
            sLeft = ""
        ElseIf Len(sTemp) <= iLen Then
            sLeft = sTemp
        Else
            sLeft = Mid(sTemp, 1, iLen)
        End If
    End Function
    Public sAppuser As String
    ''' <summary>
    ''' Decodes at most the first 10 characters of passin, one at a time, and keeps spaces as they
    ''' are. For every other character, the low 8 bits of its code are inverted and read back in
    ''' reverse order. Then 3 times the character's position is subtracted, and the result becomes
    ''' the output character. Finally, underscores become spaces and the ends are trimmed.
    ''' </summary>
    Public Function decode_password(ByVal passin As String) As String
        ' Option strict should be off
        ' We will only take the first 10 characters - ignore the rest
        ' Function to decode a user's password in an encoded database
        Dim tempin As Integer
        Dim temponstring, miniohstring, F1sttempohstring, tempstringpart, output As String
        Dim n As Integer
        Dim oppos, i, m, tempoh, ThisOh, tempstring As Integer
        tempin = Len(passin)
        ' Later characters are ignored, so the output never comes from more than 10 input
        ' characters.
        If tempin > 10 Then tempin = 10
        output = ""
        For oppos = 1 To tempin
            tempstring = Asc(Mid(passin, oppos, 1))
            If tempstring = 32 Then
                output = output & " "
            Else
                temponstring = ""
                ' Builds an 8-character string of inverted bits, least significant bit first; Str
                ' puts a leading space before a positive digit, which the trims remove.
                For n = 1 To 8
                    tempoh = tempstring \ 2
                    ThisOh = 1 - (tempstring - (2 * tempoh))
                    temponstring = temponstring & RTrim(LTrim(Str(ThisOh)))
                    tempstring = tempoh
                Next n
                'The next line can probably be done 'faster' but we'll see...
                m = 0
                For n = 1 To 8
                    ' Reading the string left to right with weights 128 down to 1 reverses the bit
                    ' order. For "A" (65, bits 01000001) the string is "01111101", so m is 125.
                    m = m + (Val(Mid(temponstring, n, 1)) * (2 ^ (8 - n)))
                Next n
                ' Continuing the example, "A" in position 1 gives Chr(125 - 3) = "z". If m is
                ' smaller than 3 times the position, Chr receives a negative code and raises an
                ' error.
                output = output & Chr(m - (3 * oppos))
            End If
        Next oppos
        For n = 1 To 10
            ' The Mid statement replaces the character in place; checking the first 10 positions
            ' covers the whole output, since it has at most 10 characters.
            If Mid(output, n, 1) = "_" Then Mid(output, n, 1) = " "
        Next n
        ' Trimming also removes spaces that came from leading or trailing underscores or spaces.
        decode_password = Trim(output)
    End Function
    ''' <summary>
    ''' Doubles each single quote so text can sit inside an Access SQL literal: "it's" becomes
    ''' "it''s". Every quoted parameter value this module builds into SQL goes through it.
    ''' </summary>
    Public Function twinapostrophes(ByVal sText As String) As String
        ' Function to double any apostrophes to avoid problems with microsoft access
        Dim sTemp As String
        sTemp = Replace(sText, "'", "''")
        twinapostrophes = sTemp
    End Function
    'used to retrieve the user colours
    Public Sub retrieve_colours()
        ' Looks up "Colourback " and "Colourfore " followed by the current sLogon, so each logon
        ' has its own pair. A stored value is parsed with Val and used as a packed ARGB integer,
        ' and an empty entry falls back to the fixed opaque values below.
        Dim sTemp As String
        'what colours to use
        sTemp = get_default("Colourback " & sLogon)
        If sTemp <> "" Then
            lchosenbackcolour = Color.FromArgb(Val(sTemp))
        Else 'default palette colour
            lchosenbackcolour = Color.FromArgb(&HFFECE9D8)
        End If

        sTemp = get_default("Colourfore " & sLogon)
        If sTemp <> "" Then
            lchosenforecolour = Color.FromArgb(Val(sTemp))
        Else 'default black
            lchosenforecolour = Color.FromArgb(&HFF000000)
        End If
    End Sub
    Public lButtonColour, lbuttonfore As System.Drawing.Color
    Public sRights As String
    Public bFIStudent As Boolean
    Public lMainsizex As Long
    Public lMainsizey As Long
    Public lStudentpassed As Long
    Public ValtxtYear As Integer
    Public iDigits As Integer
    Public bFromAppointments As Boolean
    Public MUSACConnection2 As OleDbConnection
    Public MUSACCommand2 As OleDbCommand
    Public MUSACDataAdapter2 As OleDbDataAdapter
    Public sSQL2 As String
    Public sMainfile2 As String
    Public sAlarmadvance As String
    Public sStudentyear As String
    Public sRTFs() As String
    Public iRtfcount As Integer
    Public printbits As Long

End Module
