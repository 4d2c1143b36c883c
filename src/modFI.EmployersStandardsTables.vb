' Moves data between Access databases through the Jet OLE DB provider and the project's WDABase
' helper. One routine copies [Employers] rows from the gateway database for the current calendar
' year. Another builds an [Experiences] table and unpacks each student's tilde- and pipe-delimited
' experience text into its rows, looking up employer names in [Employers] to get their IDs, so
' employers must already be loaded or the IDs stay 0. Other routines build [Standards] and load it
' from the asterisk-delimited standards.txt using sChop and choppit. add_intext then marks each
' standard and each student's results as internal or external. The routines share the module-level
' paths dbname, sDbasepath and sGatewayPath, the array sExpDetails and the splash label on
' frmFISplash.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Module modFI


    ''' <summary>
    ''' Copies every row of the gateway database's [Employers] table into the local [Employers]
    ''' table. The gateway file name is "gw" followed by the current year, so a file named for any
    ''' other year is ignored. Each row gets its own WDABase command, connection and insert.
    ''' </summary>
    Private Sub import_employers()
        Dim sql As String
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim dbcon As System.Data.OleDb.OleDbConnection
        Dim dbAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim dfound As Boolean = False
        Dim cdbname As String
        Dim i As Integer
        Dim p As Integer
        Dim ssql As String
        Dim istr As String
        Dim sparams As String
        Dim wdal As WDABase
        Dim rows As Object
        Dim sheadings As String

        ' Dir$ returns an empty string when the file is absent, so a missing gateway database
        ' skips the whole import without an error.
        If Dir$(sGatewayPath & "\gw" & Year(Today).ToString & ".mdb") <> "" Then
            cdbname = sGatewayPath & "\gw" & Year(Today).ToString & ".mdb"
            ' This connection is never opened explicitly because OleDbDataAdapter.Fill opens a
            ' closed connection itself and closes it again afterwards.
            dbcon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & cdbname & _
                                        ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
            sql = "Select * from [Employers]"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.CommandType = CommandType.Text
            dbAdapter = New OleDbDataAdapter(cmd)
            dt = New DataTable
            dbAdapter.Fill(dt)

            If dt.Rows.Count > 0 Then
                ' sheadings is used twice: as the column list of the INSERT and as a token list
                ' walked below to add parameters. OLE DB "?" parameters bind by position, not by
                ' name, so the order of headings must match both the placeholders and the source
                ' column indexes 0 to 15.
                sheadings = "[ID]" & _
                            ",[Employer]" & _
                            ",[Contact]" & _
                            ",[Address1]" & _
                            ",[Address2]" & _
                            ",[Address3]" & _
                            ",[Address4]" & _
                            ",[Phone]" & _
                            ",[Cell]" & _
                            ",[Email]" & _
                            ",[Note]" & _
                            ",[Address21]" & _
                            ",[Address22]" & _
                            ",[Address23]" & _
                            ",[Address24]" & _
                            ",[Website]"

                ' There are sixteen placeholders, one per heading. A new column needs a heading,
                ' another "?" and another Case, all kept in the same order.
                sparams = "(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                For i = 0 To dt.Rows.Count - 1
                    ' ssql is consumed token by token for each row, so it is reset here from
                    ' sheadings.
                    ssql = sheadings
                    wdal = New WDABase
                    wdal.SQL = "INSERT INTO [Employers] (" & sheadings & ") VALUES " & sparams
                    wdal.InitialiseCommand()
                    ' Appending a comma lets the InStr loop also split off the final heading
                    ' "[Website]". Without it, that heading would never be reached and its
                    ' parameter would be missing.
                    ssql = ssql & ","
                    p = InStr(ssql, ",")
                    Do While p > 0
                        istr = sLeft(ssql, p - 1)
                        ssql = sRight(ssql, Len(ssql) - p)
                        Select Case istr
                            Case "[ID]"
                                ' Prefixing "" turns DBNull into an empty string, so every value,
                                ' including the ID, is sent as a String and source nulls arrive as
                                ' empty text.
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(0))
                            Case "[Employer]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(1))
                            Case "[Contact]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(2))
                            Case "[Address1]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(3))
                            Case "[Address2]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(4))
                            Case "[Address3]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(5))
                            Case "[Address4]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(6))
                            Case "[Phone]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(7))
                            Case "[Cell]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(8))
                            Case "[Email]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(9))
                            Case "[Note]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(10))
                            Case "[Address21]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(11))
                            Case "[Address22]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(12))
                            Case "[Address23]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(13))
                            Case "[Address24]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(14))
                            Case "[Website]"
                                wdal.Command.Parameters.AddWithValue(istr, "" & dt.Rows(i).Item(15))
                        End Select
                        p = InStr(ssql, ",")
                    Loop
                    ' No Try surrounds the execution, so a failing insert, such as a duplicate ID,
                    ' ends the sub with the exception while the rows already inserted remain.
                    wdal.OpenConnection()
                    rows = wdal.Command.ExecuteNonQuery()
                    wdal.CloseConnection()
                    wdal.Dispose()

                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Creates and fills [Experiences] from the packed [Students].[Experiences] text, but only when
    ''' the table is empty or cannot be read. A table that already has rows is left untouched.
    ''' </summary>
    Private Sub create_experiences()
        Dim cmd As OleDbCommand
        Dim dbcon As OleDbConnection
        Dim dfound As Boolean = False
        Dim sql As String
        Dim dterror As DataTable
        Dim dtstud As DataTable
        Dim dtemp As DataTable
        Dim rows As Object
        Dim i As Integer
        Dim y As Integer
        Dim p As Integer
        Dim svalues As String
        Dim sTemp As String
        Dim sTemp2 As String
        Dim iID As Long
        Dim iEmp As Long

        Dim wdat As New WDABase
        dfound = False
        Try
            wdat.OpenConnection()
            wdat.SQL = "Select * from [Experiences]"
            wdat.InitialiseCommand()
            wdat.InitialiseDataAdapter()
            dterror = New DataTable
            wdat.FillDataTable(dterror)
            ' An empty but existing table also sets dfound. In that case CREATE TABLE fails, the
            ' empty Catch skips every ALTER, and the student conversion below still runs against
            ' the existing columns.
            If dterror.Rows.Count = 0 Then dfound = True
            wdat.Dispose()
        Catch
            wdat.Dispose()
            dfound = True
        End Try
        If dfound = True Then
            dbcon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
            Try
                ' The table is created bare and then gets one column per ALTER. Any failure jumps
                ' to the empty Catch, so the remaining columns are not added.
                sql = "CREATE TABLE Experiences"
                dbcon.Open()
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()

                ' COUNTER is Jet's auto-increment type, which is why [ID] is left out of the
                ' INSERT column list further down.
                sql = "Alter Table [Experiences] ADD COLUMN [ID] COUNTER"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Student ID] long"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Year] nvarchar(2)"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Title] nvarchar(50)"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Category] nvarchar(50)"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Employer ID] Long"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Startdate] nvarchar(10)"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Enddate] nvarchar(10)"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Hoursperweek] nvarchar(5)"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Weeks] nvarchar(3)"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Timesnote] nvarchar(100)"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
                sql = "Alter Table [Experiences] ADD COLUMN [Comment] memo"
                cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
                rows = cmd.ExecuteNonQuery()
                cmd.Dispose()
            Catch
            End Try

            Try
                Dim wda As New WDABase
                wda.OpenConnection()
                ' In Jet, '' & [Experiences] turns Null into an empty string, so rows whose
                ' Experiences are Null and rows whose Experiences are empty are both excluded.
                wda.SQL = "Select [ID], [Experiences] from [Students] where '' & [Experiences] <> ''"
                wda.InitialiseCommand()
                wda.InitialiseDataAdapter()
                dtstud = New DataTable
                wda.FillDataTable(dtstud)
                If dtstud.Rows.Count > 0 Then
                    For i = 0 To dtstud.Rows.Count - 1
                        iID = Val("" & dtstud.Rows(i).Item(0))
                        sTemp = "" & dtstud.Rows(i).Item(1)
                        ' The shared array sExpDetails is re-created per student with slots 0 to
                        ' 11. Only slots 2 to 11 are filled and read.
                        ReDim sExpDetails(11)
                        ' Entries are separated by "~" and each one must end with "~"; any text
                        ' after the last "~" is never read.
                        y = InStr(sTemp, "~")
                        Do While y > 0
                            sTemp2 = iID.ToString & ","
                            p = 1
                            ' The appended "|" lets the inner loop also split off the last field.
                            ' Because p starts at 1 and is incremented first, the first field
                            ' lands in slot 2; for example "11|Tutor|Paid|Shop" fills slot 2 with
                            ' "11", slot 3 with "Tutor", slot 4 with "Paid" and slot 5 with
                            ' "Shop".
                            svalues = sLeft(sTemp, y - 1) & "|"
                            sTemp = sRight(sTemp, Len(sTemp) - y)
                            y = InStr(svalues, "|")
                            ' An entry with more than ten fields writes past slot 11 and throws,
                            ' which the outer empty Catch swallows, ending the conversion for all
                            ' remaining students.
                            Do While y > 0
                                p += 1
                                sExpDetails(p) = sLeft(svalues, y - 1)
                                svalues = sRight(svalues, Len(svalues) - y)
                                y = InStr(svalues, "|")
                            Loop
                            iEmp = 0
                            Dim wdal As WDABase = New WDABase
                            wdal.OpenConnection()
                            ' Slot 5 holds the employer name, which is matched exactly, with
                            ' twinapostrophes handling quotes. If no employer matches, iEmp stays
                            ' 0; if several match, the first row's ID is used.
                            wdal.SQL = "Select [ID] from [Employers] where [Employer] = '" & twinapostrophes(sExpDetails(5)) & "'"
                            wdal.InitialiseCommand()
                            wdal.InitialiseDataAdapter()
                            dtemp = New DataTable
                            wdal.FillDataTable(dtemp)
                            If dtemp.Rows.Count > 0 Then iEmp = Val("" & dtemp.Rows(0).Item(0))

                            dtemp.Dispose()
                            wdal.Dispose()
                            ' Slots 2 to 11 map in order to the columns after [Student ID] in the
                            ' INSERT. Slot 2 is passed through Val, so "11a" is stored as '11'.
                            ' Slot 5 is replaced by the numeric employer ID without quotes, and
                            ' every other slot is quoted text.
                            For p = 2 To 11
                                If p = 5 Then
                                    sTemp2 = sTemp2 & iEmp.ToString & ","
                                Else
                                    If p = 2 Then
                                        sTemp2 = sTemp2 & "'" & Val(sExpDetails(p)).ToString & "',"
                                    Else
                                        If sExpDetails(p) <> "" Then
                                            sTemp2 = sTemp2 & "'" & twinapostrophes(sExpDetails(p)) & "',"
                                        Else
                                            sTemp2 = sTemp2 & "'',"
                                        End If
                                    End If
                                End If
                            Next
                            ' Removes the trailing comma left by the loop.
                            sTemp2 = sLeft(sTemp2, Len(sTemp2) - 1)
                            wdal = New WDABase
                            wdal.OpenConnection()
                            wdal.SQL = "Insert into [Experiences] ([Student ID],[Year],[Title],[Category],[Employer ID],[Startdate],[Enddate],[Hoursperweek],[Weeks],[Timesnote],[Comment]) VALUES (" & sTemp2 & ")"
                            wdal.InitialiseCommand()
                            rows = wdal.Command.ExecuteNonQuery()
                            wdal.Command.Dispose()
                            wdal.Dispose()

                            y = InStr(sTemp, "~")
                        Loop

                    Next
                    dtstud.Dispose()
                    wda.Dispose()
                Else
                    wda.Dispose()
                End If
            Catch
            End Try
            dbcon.Close()
            dbcon.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Builds [Standards] only when it cannot be read. These statements have no Catch, so an
    ''' error reaches the caller.
    ''' </summary>
    Private Sub create_standards()
        Dim cmd As OleDbCommand
        Dim dbcon As OleDbConnection
        Dim wda As New WDABase
        Dim dterror As DataTable
        Dim dfound As Boolean = False
        Dim sql As String

        ' Only an exception, such as a missing table, sets dfound. Unlike [Experiences], an empty
        ' [Standards] table is not rebuilt.
        dfound = False
        Try
            wda.OpenConnection()
            wda.SQL = "Select [ID] from [Standards]"
            wda.InitialiseCommand()
            wda.InitialiseDataAdapter()
            dterror = New DataTable
            wda.FillDataTable(dterror)
            wda.Dispose()
        Catch
            wda.Dispose()
            dfound = True
        End Try
        If dfound = True Then
            sql = "CREATE TABLE Standards"
            dbcon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
            ' The Finally closes the connection even when an ALTER fails. The table then keeps
            ' only the columns added before the failure.
            Try
            dbcon.Open()
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            sql = "Alter Table [Standards] ADD COLUMN [ID] COUNTER"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            sql = "Alter Table [Standards] ADD COLUMN [Code] nvarchar(5)"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            sql = "Alter Table [Standards] ADD COLUMN [Version] Integer"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            sql = "Alter Table [Standards] ADD COLUMN [Level] Integer"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            sql = "Alter Table [Standards] ADD COLUMN [Credits] Integer"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            sql = "Alter Table [Standards] ADD COLUMN [Title] nvarchar(140)"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            sql = "Alter Table [Standards] ADD COLUMN [Domain] nvarchar(60)"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            sql = "Alter Table [Standards] ADD COLUMN [Intext] nvarchar(1)"
            cmd = New OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Finally
            dbcon.Close()
            dbcon.Dispose()
            End Try
        End If
    End Sub

    Private Sub add_intext()
        'this adds a flag to students'  NZQA results indicating as to whether they are internal or external standards
        Dim cmd As OleDbCommand
        Dim dbcon As OleDbConnection
        Dim wdal As WDABase
        Dim wdaupd As WDABase
        Dim dt As DataTable
        Dim dfound As Boolean = False
        Dim i As Integer
        Dim y As Integer
        Dim x As Integer
        Dim srec As String
        Dim sRes As String
        Dim sres2 As String
        Dim s1 As String
        Dim s1a As String
        Dim s2 As String
        Dim sql As String
        Dim rows As Integer
        Dim sfile As String
        Dim objReader As StreamReader

        Try
            dbcon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
            dbcon.Open()
            sql = "Alter Table [Standards] ADD COLUMN [Intext] nvarchar(1)"
            cmd = New System.Data.OleDb.OleDbCommand(sql, dbcon)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            dbcon.Close()
            dbcon.Dispose()
        Catch
        End Try

        ' s1 collects codes as "|code|code|...|" so that a lookup wrapped in "|" matches whole
        ' codes only; for example "|9101|" is not found inside "|91011|".
        s1 = "|"
        sfile = sDbasepath & "\standards.txt"
        objReader = New StreamReader(sfile)
        ' The first line of the file is a header and is skipped here; get_nzqa reads its date from
        ' the same line.
        s2 = objReader.ReadLine
        x = 0

        Do While objReader.EndOfStream = False
            s2 = objReader.ReadLine
            ' For a line containing "*E*", the text before its first "*" is taken as the code. x
            ' counts these codes and is later shown counting down on the splash label.
            If InStr(s2, "*E*") > 0 Then
                s1 = s1 & sLeft(s2, InStr(s2, "*") - 1) & "|"
                x += 1
            End If
        Loop
        objReader.Close()

        wdal = New WDABase
        wdal.OpenConnection()
        ' Val([Code]) > 90000 selects only numeric codes above 90000. If none exist, get_nzqa
        ' reloads the whole table, setting [Intext] itself, and the flagging below is skipped.
        wdal.SQL = "Select [Code],[Intext] from [Standards] where val([Code]) > 90000"
        wdal.InitialiseCommand()
        dt = New DataTable
        wdal.FillDataTable(dt)

        dfound = False
        If dt.Rows.Count = 0 Then
            frmFISplash.LblPause.Text = "Importing NZQA standards : 65"
            frmFISplash.LblPause.Refresh()
            get_nzqa()
        Else
            frmFISplash.LblPause.Text = "Adding internal/external NZQA flag"
            frmFISplash.LblPause.Refresh()
            wdaupd = New WDABase
            wdaupd.OpenConnection()
            ' Every row with a code is first set to 'I', then codes listed as external are
            ' switched to 'E'. A code absent from the file, or not above 90000, therefore stays
            ' 'I'.
            wdaupd.SQL = "Update [Standards] set [Intext] = 'I' where [Code] <> ''"
            wdaupd.InitialiseCommand()
            rows = wdaupd.Command.ExecuteNonQuery
            wdaupd.Command.Dispose()
            wdaupd.Dispose()

            For i = 0 To dt.Rows.Count - 1
                If InStr(s1, "|" & dt.Rows(i).Item(0) & "|") > 0 Then
                    x -= 1
                    frmFISplash.LblPause.Text = "Adding external NZQA flag : " & x.ToString
                    frmFISplash.LblPause.Refresh()
                    wdaupd = New WDABase()
                    wdaupd.OpenConnection()
                    wdaupd.SQL = "Update [Standards] set [Intext] = 'E' where [Code] = '" & twinapostrophes("" & dt.Rows(i).Item(0)) & "'"
                    wdaupd.InitialiseCommand()
                    rows = wdaupd.Command.ExecuteNonQuery
                    wdaupd.Command.Dispose()
                    wdaupd.Dispose()
                End If
            Next
        End If
        dt.Dispose()
        wdal.Dispose()

        frmFISplash.LblPause.Text = "Adding I/E flag to students' NZQA results"
        frmFISplash.LblPause.Refresh()
        wdal = New WDABase
        wdal.OpenConnection()
        ' A Null [NZQA] does not satisfy <> '', so only students with non-empty results are read.
        wdal.SQL = "Select [ID], [NZQA], [Family name] from [Students] where [NZQA] <> ''"
        wdal.InitialiseCommand()
        dt = New DataTable
        wdal.FillDataTable(dt)
        dfound = False
        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                frmFISplash.LblPause.Text = "Adding I/E flag to students' NZQA results " & dt.Rows(i).Item(2)
                frmFISplash.LblPause.Refresh()
                ' Each result entry ends with "~"; the rebuilt text keeps that form, and any text
                ' after the last "~" is dropped.
                srec = dt.Rows(i).Item(1)
                sres2 = ""
                y = InStr(srec, "~")
                Do While y > 0
                    sRes = sLeft(srec, y - 1)
                    srec = sRight(srec, Len(srec) - y)

                    ' The last two "|" fields are taken off the end and the flag is inserted
                    ' before them; for example "A|B|C|D" becomes "A|B|E|C|D" or "A|B|I|C|D". The
                    ' flag is inserted rather than replaced, so each run adds another field.
                    y = InStrRev(sRes, "|")
                    s2 = sRight(sRes, Len(sRes) - y)
                    sRes = sLeft(sRes, y - 1)
                    y = InStrRev(sRes, "|")
                    s2 = sRight(sRes, Len(sRes) - y) & "|" & s2
                    sRes = sLeft(sRes, y - 1)
                    ' Characters 6 to 10 of what remains, trimmed, are taken as the standard code
                    ' and then looked up in s1.
                    s1a = Trim(Mid(sRes, 6, 5))

                    'find out whether internal or external

                    If InStr(s1, "|" & s1a & "|") > 0 Then
                        s2 = sRes & "|E|" & s2
                    Else
                        s2 = sRes & "|I|" & s2
                    End If
                    sres2 = sres2 & s2 & "~"
                    y = InStr(srec, "~")
                Loop
                wdaupd = New WDABase
                wdaupd.OpenConnection()
                ' The student ID is concatenated without quotes because it is compared as a
                ' number. DoEvents keeps the splash screen responsive between students.
                wdaupd.SQL = "Update [Students] set [NZQA] = '" & twinapostrophes(sres2) & "' where [ID] = " & dt.Rows(i).Item(0)
                wdaupd.InitialiseCommand()
                rows = wdaupd.Command.ExecuteNonQuery
                wdaupd.Command.Dispose()
                wdaupd.Dispose()
                Application.DoEvents()
            Next
        End If
        dt.Dispose()
        wdal.Dispose()
        s1 = ""
    End Sub

    ''' <summary>
    ''' Empties [Standards] and reloads it from standards.txt. The delete runs before the file is
    ''' opened, so a missing file leaves the table empty. The header's last eight characters are
    ''' saved as "Units date" only after the whole file has been read; if reading fails, the Finally
    ''' blocks close the file and the connection without saving.
    ''' </summary>
    Public Sub get_nzqa()
        Dim i As Integer
        Dim x As Integer
        Dim sTemp As String
        Dim cmd As OleDbCommand
        Dim countr As Long
        Dim cid As Integer
        Dim dbcon As OleDbConnection
        Dim sCode As String
        Dim sVersion As String
        Dim sIntex As String
        Dim sDomain As String
        Dim sLevel As String
        Dim sCredits As String
        Dim sTitle As String
        Dim sDate As String
        Dim sql As String
        Dim wdal As WDABase

        wdal = New WDABase
        wdal.OpenConnection()
        wdal.SQL = "Delete * from [Standards]"
        wdal.InitialiseCommand()
        wdal.Command.ExecuteNonQuery()
        wdal.Dispose()

        dbcon = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & _
        ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        dbcon.Open()
        Try

        ' FreeFile supplies an unused file number for the Visual Basic FileOpen, LineInput and EOF
        ' functions.
        cid = FreeFile()
        FileOpen(cid, sDbasepath & "\standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Try

        sTemp = LineInput(cid)
        sDate = sRight(sTemp, 8)

        Do Until EOF(cid)
            sTemp = LineInput(cid)
            If Trim(sTemp) = "" Then GoTo jump_this
            ' A line is internal only when it contains "*I*"; otherwise it is marked 'E'.
            ' add_intext instead treats only "*E*" lines as external, so a line with neither
            ' marker gets different flags from the two routines.
            If InStr(sTemp, "*I*") > 0 Then sIntex = "I" Else sIntex = "E"
            ' sChop consumes fields from the left. Field 1 is the code, field 2 the version, field
            ' 3 is discarded, field 4 the title, fields 5 and 6 the level and credits, and the
            ' loop below leaves field 12 as the domain.
            sCode = sChop(sTemp)
            sVersion = sChop(sTemp)

            sDomain = choppit(sChop(sTemp), 60)
            sTitle = choppit(sChop(sTemp), 140)

            sLevel = sChop(sTemp)
            sCredits = sChop(sTemp)
            For i = 1 To 6
                sDomain = sChop(sTemp)
            Next i
            sDomain = choppit(sDomain, 60)

            ' sChop returns "" once no "*" remains, so a line with fewer than twelve
            ' asterisk-terminated fields has an empty domain and is not inserted.
            If sDomain <> "" Then
                countr += 1
                sql = "INSERT INTO [Standards] ([Code],[Version],[Level],[Credits],[Title],[Domain],[Intext]) " & _
                      "VALUES ('" & twinapostrophes(sCode) & "','" & twinapostrophes(sVersion) & "','" & twinapostrophes(sLevel) & _
                      "','" & twinapostrophes(sCredits) & "','" & twinapostrophes(sTitle) & "','" & twinapostrophes(sDomain) & "','" & sIntex & "')"
                cmd = New OleDbCommand(sql, dbcon)
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
                ' Integer and real division agree only at multiples of 1000, so the label updates
                ' once per thousand inserts, counting down from 64 after add_intext has shown 65.
                If countr / 1000 = countr \ 1000 Then
                    x += 1
                    frmFISplash.LblPause.Text = "Importing NZQA standards : " & (64 - x).ToString
                    frmFISplash.LblPause.Refresh()
                End If
            End If
jump_this:
        Loop

        Finally
        FileClose(cid)
        End Try
        Call save_default("Units date", sDate)

        Finally
        dbcon.Close()
        dbcon.Dispose()
        End Try
        frmFISplash.LblPause.Text = "Importing process complete"
        frmFISplash.LblPause.Refresh()
    End Sub

    ''' <summary>
    ''' Returns the text before the first "*" and removes it, together with that "*", from the
    ''' caller's string through ByRef. For example, "91234*2*Maths*" returns "91234" and leaves
    ''' "2*Maths*". When no "*" remains, it returns "" and leaves the string unchanged, so a final
    ''' field needs a trailing "*" to be read.
    ''' </summary>
    Public Function sChop(ByRef sTemp As String) As String

        Dim y As Integer
        Dim s1 As String

        sChop = ""
        If Trim(sTemp) = "" Then Exit Function
        y = InStr(sTemp, "*")
        If y <= 0 Then Exit Function
        s1 = sLeft(sTemp, y - 1)
        sTemp = sRight(sTemp, Len(sTemp) - InStr(sTemp, "*"))
        sChop = s1
    End Function

    ''' <summary>
    ''' Pads the text with spaces to iLen, keeps the first iLen characters and trims them, so the
    ''' result never exceeds iLen and fits the nvarchar(60) and nvarchar(140) columns; for example "
    ''' Algebra" with iLen 4 gives "Al". Double quotes are removed after truncation, so the result
    ''' can be shorter still.
    ''' </summary>
    Public Function choppit(stext As String, iLen As Integer) As String

        Dim s1 As String
        Dim y As Integer
        s1 = Trim(sLeft(stext & Space(iLen), iLen))
        y = InStr(s1, Chr(34))
        Do While y > 0
            s1 = sLeft(s1, y - 1) & sRight(s1, Len(s1) - y)
            y = InStr(s1, Chr(34))
        Loop
        choppit = s1
    End Function

End Module
