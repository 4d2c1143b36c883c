' Runs three maintenance jobs from this form: a Gateway collector, a desktop copy of the database
' with printed sending instructions, and a backup followed by a compact of the main database. The
' collector reads students from the main database and scans the yearly gw<year>.mdb files from
' 2007 to the current year for each selected student's placements and courses. It gathers them in
' the shared sStar table, with iStar counting the rows in use. save_gateway_placements turns that
' table into a placement string kept in sGwhold. save_gateway_courses then joins it with the
' course string in sDetails(54) and saves the student, so placements must be captured before the
' table is reused for courses. The compact path copies the database to backup.mdb and leaves
' Timer2 to compact that copy into test.mdb on its next tick.
Imports System
Imports System.Data.OleDb
Imports System.Reflection.Assembly
Imports System.Drawing.Printing
Imports System.IO
Imports C1.C1PrintDocument
Partial Public Class frmFIUtils
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Placement string built by save_gateway_placements. save_gateway_courses puts it in front of
    ''' the course string, so it is cleared for each student before any save.
    ''' </summary>
    Private sGwhold As String
    ''' <summary>
    ''' Set only after Button2 has copied the database to the desktop. Button3_Click_1 reads it to
    ''' choose which instructions to print.
    ''' </summary>
    Private bFilecopied As Boolean
    ''' <summary>
    ''' Letters-only, lowercase name of the desktop copy, without its ".txt" extension. It is shared
    ''' by the copy and the printed instructions.
    ''' </summary>
    Private sFilename As String
    ''' <summary>
    ''' Format string for the megabyte figures shown by both compact handlers.
    ''' </summary>
    Dim style1 As String

    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents chkAppointments As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' For each student in the main database whose year level box is ticked, this rebuilds the
    ''' Gateway field. It runs two passes over every yearly Gateway file: placements first, saved
    ''' into sGwhold, then courses. The second save_gateway_courses call writes both to the student.
    ''' </summary>
    Private Sub cmdGateway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGateway.Click

        Dim bSave As Boolean
        Dim bPref As Boolean = False
        Cursor.Current = Cursors.WaitCursor
        Dim connect As OleDbConnection
        Dim command As OleDbCommand
        Dim adapter As OleDbDataAdapter
        Dim dt As DataTable
        Dim dtGw As DataTable
        Dim sSQL As String
        Dim j4, j, k, l As Integer
        Dim lStuid As Long
        Dim sPath, sName As String
        Dim sYr, sRow As String
        sRow = ""
        sYr = ""
        Dim mda As New WDABase
        Dim iPrev As Integer
        Dim j9, j10, j11, j12, j13, j14 As Integer

        mda.OpenConnection()
        'create lookup table
        mda.SQL = "Select [ID],[Family name], [Preferred name], [Yearlevel], [SMS Number],[NSID]  from [Students] order by [Family name],[Preferred name]"
        mda.InitialiseCommand()
        mda.InitialiseDataAdapter()
        ' Columns are read by position below: 0 ID, 1 family name, 2 preferred name, 3 year level,
        ' 4 SMS number, 5 NSID.
        dt = New DataTable
        mda.FillDataTable(dt)
        mda.Dispose()

        If dt.Rows.Count > 0 Then
            For j4 = 0 To dt.Rows.Count - 1
                ' Reset for each student. sStar gets 21 rows by 11 columns and is filled from row
                ' 1 up. sDetails gets indices 0 to 54, of which 1, 14 and 54 are set here.
                ReDim sStar(20, 10)
                sGwhold = ""
                iStar = 0
                ReDim sDetails(54)
                sRow = "" & dt.Rows(j4).Item(4)
                sDetails(1) = sRow
                ' Val turns the ID text into a number; text that does not start with digits gives
                ' 0.
                lStuid = Val("" & dt.Rows(j4).Item(0).ToString)
                sName = "" & dt.Rows(j4).Item(1) & ", " & dt.Rows(j4).Item(2)
                sYr = "" & dt.Rows(j4).Item(3)
                ' The NSID is kept in sDetails(14) and is matched against the NSN column of each
                ' Gateway file.
                sDetails(14) = "" & dt.Rows(j4).Item(5)
                bSave = False
                ' Only the year strings "10" to "14" can be selected. Any other value, including
                ' an empty one, leaves bSave False and the student untouched.
                Select Case sYr
                    Case "10"
                        If chk10.Checked Then bSave = True
                    Case "11"
                        If chk11.Checked Then bSave = True
                    Case "12"
                        If chk12.Checked Then bSave = True
                    Case "13"
                        If chk13.Checked Then bSave = True
                    Case "14"
                        If chk14.Checked Then bSave = True
                End Select

                If bSave Then
                    sGwhold = ""
                    iStar = 0
                    ' With iStar at 0 this saves the student with an empty sDetails(54) before the
                    ' NSID and SMS checks. A student who fails those checks is therefore still
                    ' saved, with an empty Gateway value.
                    Call save_gateway_courses(lStuid)
                    If "" & sDetails(14) <> "" Then
                        ' The scan runs only when both the NSID and the SMS number are non-empty.
                        If sRow <> "" Then
                            lstGateway.Items.Add("Checking " & sName & " (Yr " & sYr & ")")
                            ' Keeps the newest 20 entries in view: with 25 items, TopIndex becomes
                            ' 5.
                            If lstGateway.Items.Count > 20 Then lstGateway.TopIndex = lstGateway.Items.Count - 20
                            lstGateway.Refresh()
                            dtGw = New DataTable
                            iStar = 0
                            ReDim sStar(20, 10)
                            Cursor.Current = Cursors.WaitCursor
                            'open all gateway database and find  out all placements
                            For j = 2007 To Val(Year(Today))
                                ' iPrev marks where this file's rows begin. The unit pass below
                                ' then touches only rows taken from this file, whose IDs belong to
                                ' this connection.
                                iPrev = iStar
                                If Dir(sGatewayPath & "\gw" & j.ToString & ".mdb") <> "" Then
                                    sPath = sGatewayPath & "\gw" & j.ToString & ".mdb"
                                    'open the database
                                    connect = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sPath & ";Jet OLEDB:database Password=DB_PASSWORD;")
                                    'find the student in the student file
                                    sSQL = "Select [ID] from [Students] where [NSN] = ?"
                                    command = New OleDbCommand(sSQL, connect)
                                    command.CommandType = CommandType.Text
                                    command.Parameters.AddWithValue("@NSN", sDetails(14))
                                    adapter = New OleDbDataAdapter(command)
                                    ' Fill the dataset.
                                    Dim dtS As New DataTable
                                    adapter.Fill(dtS)
                                    Dim strStuid As String = ""
                                    ' Each Gateway file has its own student IDs, so the student is
                                    ' found by NSN and only the first match is used. A student
                                    ' missing from a file skips that file.
                                    If dtS.Rows.Count > 0 Then
                                        strStuid = dtS.Rows(0).Item(0)
                                    End If
                                    dtS.Dispose()
                                    command.Dispose()
                                    If strStuid <> "" Then
                                        'find the placements
                                        sSQL = "Select [ID], [Title], [Area of Study], [Withdrawn] from [Placements] where [Student ID] = " & strStuid
                                        command = New OleDbCommand(sSQL, connect)
                                        command.CommandType = CommandType.Text
                                        adapter = New OleDbDataAdapter(command)
                                        ' Fill the dataset.
                                        Dim dtP As New DataTable
                                        adapter.Fill(dtP)
                                        ' Placement row layout: 0 placement ID, 1 file year, 2
                                        ' year level then, 3 title, 4 area of study. Columns 5 to
                                        ' 8 are filled by the unit pass.
                                        If dtP.Rows.Count > 0 Then
                                            For k = 0 To dtP.Rows.Count - 1
                                                iStar = iStar + 1
                                                ' Rows beyond the initial 20 are handed to grow_rows
                                                ' with the new row count.
                                                If iStar > UBound(sStar, 1) Then sStar = grow_rows(sStar, iStar)
                                                sStar(iStar, 0) = dtP.Rows(k).Item(0).ToString
                                                sStar(iStar, 1) = j.ToString
                                                ' Year level at the time of that file, counted back
                                                ' from now. A Yr 13 student seen in the file from
                                                ' two years ago gets 11.
                                                sStar(iStar, 2) = (Val(sYr) - Val(Year(Today)) + j).ToString
                                                sStar(iStar, 3) = dtP.Rows(k).Item(1).ToString
                                                sStar(iStar, 4) = dtP.Rows(k).Item(2).ToString
                                                ' A withdrawn flag of "1" only adds a suffix to the
                                                ' title. The placement is still kept and its units
                                                ' still counted.
                                                If dtP.Rows(k).Item(3).ToString = "1" Then
                                                    sStar(iStar, 3) = sStar(iStar, 3) & " (Withdrawn)"
                                                End If
                                                lstGateway.Items.Add("   Adding " & dtP.Rows(k).Item(1).ToString)
                                                If lstGateway.Items.Count > 20 Then lstGateway.TopIndex = lstGateway.Items.Count - 20
                                                lstGateway.Refresh()
                                            Next
                                        End If
                                        dtP.Dispose()
                                        'units
                                        For k = iPrev + 1 To iStar
                                            sSQL = "Select [Credits], [Result], [Unit], [Level], [Title] from [Placement Units] where [Placement ID] = " & sStar(k, 0) & " and [Student ID] = " & strStuid
                                            command = New OleDbCommand(sSQL, connect)
                                            command.CommandType = CommandType.Text
                                            adapter = New OleDbDataAdapter(command)
                                            ' Fill the dataset.
                                            Dim dtU As New DataTable
                                            adapter.Fill(dtU)
                                            j9 = 0
                                            j10 = 0
                                            j11 = 0
                                            j12 = 0
                                            If dtU.Rows.Count > 0 Then
                                                For l = 0 To dtU.Rows.Count - 1
                                                    j9 = j9 + 1
                                                    j11 = j11 + Val(dtU.Rows(l).Item(0))
                                                    If ("" & dtU.Rows(l).Item(1) = "A" Or "" & dtU.Rows(l).Item(1) = "M" Or "" & dtU.Rows(l).Item(1) = "E") Then
                                                        j10 = j10 + 1
                                                        j12 = j12 + Val(dtU.Rows(l).Item(0))
                                                    End If
                                                Next
                                            End If
                                            dtU.Dispose()
                                            command.Dispose()
                                            ' Stored in the order count, achieved count, credits,
                                            ' achieved credits, which becomes columns 5 to 8 of
                                            ' the placement string.
                                            sStar(k, 5) = j9.ToString
                                            sStar(k, 6) = j10.ToString
                                            sStar(k, 7) = j11.ToString
                                            sStar(k, 8) = j12.ToString
                                        Next
                                        adapter.Dispose()
                                        command.Dispose()
                                    End If
                                    ' Each file's connection is closed before the next year is
                                    ' tried.
                                    connect.Close()
                                    connect.Dispose()
                                End If
                            Next
                            ' The placements must be captured into sGwhold here, because sStar and
                            ' iStar are reset for the course pass next.
                            Call save_gateway_placements()
                            ReDim sStar(20, 10)
                            iStar = 0
                            'open all gateway database and find  out all courses
                            For j = 2007 To Val(Year(Today))
                                iPrev = iStar
                                If Dir(sGatewayPath & "\gw" & j.ToString & ".mdb") <> "" Then
                                    sPath = sGatewayPath & "\gw" & j.ToString & ".mdb"
                                    'open the database
                                    connect = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sPath & ";Jet OLEDB:database Password=DB_PASSWORD;")
                                    'find the student in the student file
                                    sSQL = "Select [ID] from [Students] where [NSN] = ?"
                                    command = New OleDbCommand(sSQL, connect)
                                    command.CommandType = CommandType.Text
                                    command.Parameters.AddWithValue("@NSN", sDetails(14))
                                    adapter = New OleDbDataAdapter(command)
                                    ' Fill the dataset.
                                    Dim dtS As New DataTable
                                    adapter.Fill(dtS)
                                    Dim strStuid As String = ""
                                    If dtS.Rows.Count > 0 Then
                                        strStuid = dtS.Rows(0).Item(0)
                                    End If
                                    dtS.Dispose()
                                    command.Dispose()
                                    If strStuid <> "" Then
                                        'find the stu courses
                                        sSQL = "Select [Course ID] from [Student courses] where [Student ID] = " & strStuid
                                        command = New OleDbCommand(sSQL, connect)
                                        command.CommandType = CommandType.Text
                                        adapter = New OleDbDataAdapter(command)
                                        ' Fill the dataset.
                                        Dim dtC As New DataTable
                                        adapter.Fill(dtC)
                                        ' Course row layout: 0 course ID, 1 file year, 2 year
                                        ' level then. The passes below add the course code and the
                                        ' unit totals.
                                        If dtC.Rows.Count > 0 Then
                                            For k = 0 To dtC.Rows.Count - 1
                                                iStar = iStar + 1
                                                If iStar > UBound(sStar, 1) Then sStar = grow_rows(sStar, iStar)
                                                sStar(iStar, 0) = dtC.Rows(k).Item(0).ToString
                                                sStar(iStar, 1) = j.ToString
                                                sStar(iStar, 2) = (Val(sYr) - Val(Year(Today)) + j).ToString
                                            Next
                                        End If
                                        dtC.Dispose()
                                        'find the course code
                                        For k = iPrev + 1 To iStar
                                            sSQL = "Select [Course] from [Courses] where [ID] = " & sStar(k, 0)
                                            command = New OleDbCommand(sSQL, connect)
                                            command.CommandType = CommandType.Text
                                            adapter = New OleDbDataAdapter(command)
                                            ' Fill the dataset.
                                            Dim dtCourse As New DataTable
                                            adapter.Fill(dtCourse)
                                            If dtCourse.Rows.Count > 0 Then
                                                sStar(k, 3) = dtCourse.Rows(0).Item(0)
                                                lstGateway.Items.Add("   Adding " & dtCourse.Rows(0).Item(0).ToString)
                                                If lstGateway.Items.Count > 20 Then lstGateway.TopIndex = lstGateway.Items.Count - 20
                                                lstGateway.Refresh()
                                            End If
                                            dtCourse.Dispose()
                                            command.Dispose()
                                        Next
                                        'find the units
                                        For k = iPrev + 1 To iStar
                                            'credits
                                            j9 = 0
                                            j10 = 0
                                            j11 = 0
                                            j12 = 0
                                            j13 = 0
                                            j14 = 0
                                            sSQL = "Select [Unit], [Credits] from [Course Units] where [Course ID] = " & sStar(k, 0)
                                            command = New OleDbCommand(sSQL, connect)
                                            command.CommandType = CommandType.Text
                                            adapter = New OleDbDataAdapter(command)
                                            Dim dtU As New DataTable
                                            adapter.Fill(dtU)
                                            If dtU.Rows.Count > 0 Then
                                                Dim strPname As String
                                                Dim command3 As OleDbCommand
                                                Dim adapter3 As OleDbDataAdapter
                                                For l = 0 To dtU.Rows.Count - 1
                                                    j9 = j9 + 1
                                                    j11 = j11 + Val(dtU.Rows(l).Item(1))
                                                    ' The unit code goes in as a parameter, and the
                                                    ' Gateway student ID is appended to the query text.
                                                    strPname = "Select [Credits], [Result], [Unit], [Level], [Title] from [Student course units] where [Unit] = ? and [Student ID] = " & strStuid

                                                    command3 = New OleDbCommand(strPname, connect)
                                                    command3.CommandType = CommandType.Text
                                                    command3.Parameters.AddWithValue("@Unit", dtU.Rows(l).Item(0).ToString)
                                                    adapter3 = New OleDbDataAdapter(command3)
                                                    ' Fill the dataset.
                                                    Dim dtP As New DataTable
                                                    adapter3.Fill(dtP)
                                                    If dtP.Rows.Count > 0 Then
                                                        If ("" & dtP.Rows(0).Item(1) = "A" Or "" & dtP.Rows(0).Item(1) = "M" Or "" & dtP.Rows(0).Item(1) = "E") Then
                                                            j10 = j10 + 1
                                                            j12 = j12 + Val(dtU.Rows(l).Item(1))
                                                        End If
                                                    End If
                                                    dtP.Dispose()
                                                    adapter3.Dispose()
                                                    command3.Dispose()
                                                Next
                                            End If
                                            dtU.Dispose()
                                            command.Dispose()
                                            'others
                                            sSQL = "Select [Abbreviation] from [Course others] where [Course ID] = " & sStar(k, 0)
                                            command = New OleDbCommand(sSQL, connect)
                                            command.CommandType = CommandType.Text
                                            adapter = New OleDbDataAdapter(command)
                                            Dim dtU2 As New DataTable
                                            adapter.Fill(dtU2)
                                            If dtU2.Rows.Count > 0 Then
                                                For l = 0 To dtU2.Rows.Count - 1
                                                    j13 = j13 + 1
                                                    Dim strPname2 As String
                                                    Dim command4 As OleDbCommand
                                                    Dim adapter4 As OleDbDataAdapter
                                                    Dim dtP2 As DataTable

                                                    strPname2 = "Select [Result] from [Student course others] where [Abbreviation] = ? and [Student ID] = " & strStuid
                                                    command4 = New OleDbCommand(strPname2, connect)
                                                    command4.CommandType = CommandType.Text
                                                    command4.Parameters.AddWithValue("@Abbreviation", dtU2.Rows(l).Item(0).ToString)
                                                    adapter4 = New OleDbDataAdapter(command4)
                                                    dtP2 = New DataTable
                                                    adapter4.Fill(dtP2)
                                                    If dtP2.Rows.Count > 0 Then
                                                        If ("" & dtP2.Rows(0).Item(0) = "Y") Then
                                                            j14 = j14 + 1
                                                        End If
                                                    End If
                                                    dtP2.Dispose()
                                                    adapter4.Dispose()
                                                    command4.Dispose()
                                                Next
                                            End If
                                            dtU2.Dispose()
                                            command.Dispose()
                                            ' Course columns 4 to 9 are unit count, achieved
                                            ' units, total credits, achieved credits, other items
                                            ' and other items with "Y".
                                            sStar(k, 4) = j9.ToString
                                            sStar(k, 5) = j10.ToString
                                            sStar(k, 6) = j11.ToString
                                            sStar(k, 7) = j12.ToString
                                            sStar(k, 8) = j13.ToString
                                            sStar(k, 9) = j14.ToString
                                        Next
                                    End If
                                    connect.Close()
                                    connect.Dispose()
                                End If
                            Next
                            ' Now iStar covers the course rows and sGwhold holds the placements,
                            ' so sDetails(54) gets the placement block followed by the course
                            ' block.
                            Call save_gateway_courses(lStuid)
                            Cursor.Current = Cursors.Arrow
                        End If
                    End If
                End If
            Next
        End If
        ' After all students are done, the list scrolls back to its first entry.
        If lstGateway.Items.Count > 0 Then lstGateway.TopIndex = 0
        lstGateway.Refresh()
        Cursor.Current = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Joins columns 1 to 8 of each used sStar row with "|" and ends each row with "~". Two rows
    ''' give "2010|11|Title|Area|3|2|12|9~" followed by the second row, and Chr(241) is added at the
    ''' end. An empty table yields just Chr(241).
    ''' </summary>
    Private Sub save_gateway_placements()
        'placements
        Dim j As Integer
        Dim j2 As Integer
        Dim sHoldme As String
        sHoldme = ""
        For j = 1 To iStar
            ' Rows with an empty year column are left out.
            If sStar(j, 1) <> "" Then
                For j2 = 1 To 8
                    sHoldme = sHoldme & sStar(j, j2) & "|"
                Next
                ' Overwrites the last character, which is the "|" just added, so each row ends in
                ' "~" instead.
                Mid(sHoldme, Len(sHoldme), 1) = "~"
            End If
        Next
        ' Added even when there are no rows, so the placement block is always closed before the
        ' course rows that save_gateway_courses appends.
        sHoldme = sHoldme & Chr(241)
        sGwhold = sHoldme

    End Sub
    ''' <summary>
    ''' Builds the course block the same way, but with columns 1 to 9 and no closing character. It
    ''' stores sGwhold followed by that block in sDetails(54), then saves the student record lrec
    ''' through save_student with "[Gateway]".
    ''' </summary>
    Private Sub save_gateway_courses(ByVal lrec As Long)
        'sdetails(54)
        Dim j As Integer
        Dim j2 As Integer
        Dim sHoldme As String
        Dim msda As WDABase
        sHoldme = ""
        For j = 1 To iStar
            If sStar(j, 1) <> "" Then
                For j2 = 1 To 9
                    sHoldme = sHoldme & sStar(j, j2) & "|"
                Next
                Mid(sHoldme, Len(sHoldme), 1) = "~"
            End If
        Next
        ' On the first call for a student, sGwhold and the course block are both empty, so an
        ' empty value is saved.
        sDetails(54) = sGwhold & sHoldme
        msda = New WDABase
        msda.save_student(lrec, "[Gateway]")
        msda.Dispose()
    End Sub
    Private Sub lstGlobals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGlobals.Click

        ' The tab shown is the one whose index matches the position of the selected list entry.
        TabControl1.SelectedIndex = lstGlobals.SelectedIndex

    End Sub

    Private Sub cmdSenddb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSenddb.Click

        ' Clears the other buttons' highlight before marking this one and showing tab page 7.
        Call clear_buttons()
        cmdSenddb.ForeColor = System.Drawing.Color.White
        cmdSenddb.BackColor = Color.FromArgb(255, 0, 105, 255)
        tabUtils.SelectedIndex = 7

    End Sub

    ''' <summary>
    ''' Copies fi.mdb from the database folder to the desktop under the site name with a ".txt"
    ''' extension, then records the copy for the printed instructions.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Label the file with the name of the site and the extension of .txt
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer
        Dim Sitename As String
        Sitename = LCase(sSitename)
        sFilename = ""
        ' Keeps only the letters a to z of the lowercased site name, so "St Mary's 2" becomes
        ' "stmarys". A name with no letters gives just ".txt".
        For i = 1 To Len(Sitename)
            'Check to see if a lower case letter has been found
            If InStr("abcdefghijklmnopqrstuvwxyz", Mid(Sitename, i, 1)) > 0 Then
                'It's a lower case letter - keep the character
                sFilename = sFilename & Mid(Sitename, i, 1)
            End If
        Next i
        ' The variable now holds the desktop path, not the site name.
        Sitename = My.Computer.FileSystem.SpecialDirectories.Desktop
        FileCopy(sDbasepath & "\fi.mdb", Sitename & "\" & sFilename & ".txt")
        Application.DoEvents()
        lblFilename.Text = "Copied file name : " & sFilename & ".txt"
        Cursor.Current = Cursors.Arrow
        bFilecopied = True
    End Sub

    ''' <summary>
    ''' Prints sending instructions with the C1PrintDocument component. When bFilecopied is set,
    ''' they give the desktop copy's name and folder; otherwise they ask for a manual copy from
    ''' sApppath.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim oC1Doc As New C1.C1PrintDocument.C1PrintDocument()
        oC1Doc.StartDoc()
        Call oC1Doc.RenderBlockText("Instructions for sending a backup of fi.mdb to Contoso Labs" & vbCr)
        Call oC1Doc.RenderBlockText("The task is to email a renamed and compressed copy of the database." & vbCr)
        If bFilecopied Then
            Call oC1Doc.RenderBlockText("The first two steps (to copy the file to the user's desktop and to rename it) have been done." & vbCr)
            Call oC1Doc.RenderBlockText("The file is named : " & sFilename & " and it is in the directory : " & My.Computer.FileSystem.SpecialDirectories.Desktop & vbCr)
        Else
            Call oC1Doc.RenderBlockText("The file has not yet been copied or renamed." & vbCr & "The database (fi.mdb) is in the directory : " & sApppath & vbCr & "Please copy the database and rename it to e.g. 'schoolname.txt'" & vbCr)
            Call oC1Doc.RenderBlockText("")
        End If

        Call oC1Doc.RenderBlockText(vbCr & vbCr)
        Call oC1Doc.RenderBlockText("Please then zip (compress) the file and email it to " & vbCr)
        Call oC1Doc.RenderBlockText("    support@contoso.example" & vbCr & vbCr)
        Call oC1Doc.RenderBlockText("Remember to include in the email a reminder as to why you are sending the backup" & vbCr & "along with the name of any student or any other relevant details to enable us to" & vbCr & "reproduce the problem.")
        Call oC1Doc.RenderBlockText(vbCr & vbCr)
        Call oC1Doc.RenderBlockText("If necessary either the repaired database or a new copy of the program (fi.exe) will be sent to you in due course." & vbCr)
        oC1Doc.EndDoc()
        oC1Doc.Print(True)
    End Sub

    Private Sub cmdCompact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompact.Click
        Dim fsize As Single
        ' Shows the current database size in megabytes by dividing the byte count by 1,000,000:
        ' 2,500,000 bytes gives 2.5 before formatting with style1.
        fsize = FileLen(dbname)
        fsize = fsize / 1000000
        Label60.Visible = True
        Label60.Text = Format(fsize, style1) & " Meg"
        Call clear_buttons()
        cmdCompact.ForeColor = System.Drawing.Color.White
        cmdCompact.BackColor = Color.FromArgb(255, 0, 105, 255)
        tabUtils.SelectedIndex = 8

    End Sub
    ''' <summary>
    ''' Optionally removes old appointments, then copies the database to backup.mdb and leaves the
    ''' compact to Timer2. The button stays disabled after this handler in every path shown.
    ''' </summary>
    Private Sub cmdCompactRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompactRepair.Click

        Dim sSQL As String
        Dim sDateModified As String
        Dim fsize As Single
        cmdCompactRepair.Enabled = False
        ' Years are compared as four-character text, so every appointment dated in an earlier year
        ' is deleted before the copy and is absent from backup.mdb.
        If chkAppointments.Checked = True Then
            sDateModified = Format(Today, "yyyy")
            sSQL = "Delete * from [Appointments] where format('' & [Appointment_date],'yyyy') < '" & sDateModified & "'"
            Dim zda As New WDABase
            zda.update(sSQL)
            zda.Dispose()
        End If
        Try
            ' If this copy fails, the handler returns before Timer2 is enabled, so no compact
            ' runs.
            FileCopy(dbname, sApppath & "\backup.mdb")
        Catch
            MsgBox("Copying original database failed. Process terminated")
            Label53.Visible = True
            Exit Sub
        End Try
        Label54.Visible = True
        Label58.Visible = True
        ' The size shown now is that of backup.mdb.
        fsize = FileLen(sApppath & "\backup.mdb")
        fsize = fsize / 1000000
        Label60.Text = Format(fsize, style1) & " Meg"
        Label60.Visible = True
        ' The compact happens in Timer2_Tick, which runs on the form's thread only after this
        ' handler returns. The labels and the extrabackup.mdb copy therefore come first.
        Timer2.Enabled = True
        Try
            ' A second copy whose errors are ignored, so its failure does not stop the compact.
            FileCopy(dbname, sApppath & "\extrabackup.mdb")
        Catch
        End Try

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Disabled at once so the compact runs only once per enable.
        Timer2.Enabled = False
        Dim sdb1 As String
        Dim Conn As String
        Dim JE As JRO.JetEngine
        Try
            sdb1 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sApppath & "\backup.mdb;Jet OLEDB:Database Password='DB_PASSWORD'"
            Conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sApppath & "\test.mdb;Jet OLEDB:Database Password='DB_PASSWORD'"
            JE = New JRO.JetEngine
            ' Compacts backup.mdb into test.mdb; dbname itself is not opened here.
            JE.CompactDatabase(sdb1, Conn)
        Catch
            MsgBox("Compact and Repair process failed. Process terminated")
            ' Both clean-up deletes ignore errors, so a missing file does not stop the failure
            ' path.
            Try
                Kill(sApppath & "\backup.mdb")
            Catch
            End Try
            Try
                Kill(sApppath & "\test.mdb")
            Catch
            End Try
            Label53.Visible = True
            Exit Sub
        Finally
            Label59.Visible = True
            Timer3.Enabled = True
        End Try

    End Sub

End Class
