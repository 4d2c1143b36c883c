' Imports school results into each selected student's record from two kinds of local Access
' database files, driven by the Year 10–14 check boxes on the form. update_standards_from_MUSAC
' unpacks a student's "~"/"|" packed [NZQA] text into grdHold, merges the rows it finds in table
' Cells9 of cm.mdb, and writes the repacked text back only when something changed. cmdStar_Click
' walks the yearly star files and gathers each student's courses with unit, credit and assessment
' counts into sStar. save_star then packs sStar into sDetails(53) for saving. grdHold is shared
' between setup_grdHold and the import, and iStar/sStar are shared between cmdStar_Click and
' save_star, so save_star must run only after a student's rows are filled.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports FlexCell

Partial Public Class frmFIUtils
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Count of filled rows in sStar; rows 1..iStar are valid, and row 0 is never written.
    ''' </summary>
    Private iStar As Integer
    ''' <summary>
    ''' Course rows for the current student: column 0 course ID, 1 file year, 2 derived year level,
    ''' 3 title, 4 unit count, 5 units passed, 6 credits, 7 credits gained, 8 assessments, 9
    ''' assessments passed.
    ''' </summary>
    Private sStar(,) As String

    Private Sub update_standards_from_MUSAC()

        Dim sCode As String
        Dim sLevel As String
        Dim sTitle As String
        Dim sDomain As String
        Dim sIntext As String

        ' The connection is only built here and never opened explicitly; each adapter Fill below
        ' opens and closes it, and it is disposed after all students.
        sMainfile = sCMPath & "\cm.mdb"
        MUSACConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_MUSAC_PASSWORD")

        lst1.Items.Clear()

        Dim lChanged As Boolean
        Dim lIncluded As Boolean
        Dim lIncludeyear As Boolean
        Dim tnz As DataTable
        Dim iCount As Integer
        Dim iCount2 As Integer
        Dim lRowCounter As Integer
        Dim iColCounter As Integer
        Dim iFound As Integer
        Dim s_nzqa As String
        Dim l_nzqa As String
        Dim sValue As String
        Dim sStandard As String
        Dim sSyllabus As String
        Dim sVersion As String
        Dim sResult As String
        Dim sBroadlevel As String
        Dim iFirst As Integer
        Dim sPart As String
        Dim sHold As String
        Dim my_st As WDABase
        Dim wda_nzqa As WDABase
        Dim wda_assess As WDABase
        Dim dt_assess As DataTable
        Dim dt_st As DataTable
        Dim lID As Long
        Dim e_Assess As OleDbException
        Dim e_Cells As OleDbException

        my_st = New WDABase
        my_st.OpenConnection()
        ' Later code reads these columns by position (0 ID, 1 and 2 names, 3 year level, 4 SMS
        ' Number, 5 NZQA), so reordering the select list breaks every Item(n) below.
        my_st.SQL = "Select [ID],[Family name],[Preferred name],[Yearlevel], [SMS Number],[NZQA] from [Students] order by [Family name], [Preferred name]"
        my_st.InitialiseCommand()
        my_st.InitialiseDataAdapter()
        tnz = New DataTable
        my_st.FillDataTable(tnz)
        lRowCounter = tnz.Rows.Count
        If tnz.Rows.Count > 0 Then

            For iCount = 0 To tnz.Rows.Count - 1

                lID = Val("" & tnz.Rows(iCount).Item(0).ToString)
                sTitle = "" & tnz.Rows(iCount).Item(1) & ", " & tnz.Rows(iCount).Item(2)
                sLevel = "" & tnz.Rows(iCount).Item(3)
                ' The SMS Number is the key used to find this student's rows in Cells9.
                sValue = "" & tnz.Rows(iCount).Item(4)

                lIncluded = False
                ' Only year levels "10" to "14" with their box ticked are processed; blank or
                ' other levels fall through with lIncluded False and are skipped.
                Select Case sLevel
                    Case "10" : If chk10.Checked = True Then lIncluded = True
                    Case "11" : If chk11.Checked = True Then lIncluded = True
                    Case "12" : If chk12.Checked = True Then lIncluded = True
                    Case "13" : If chk13.Checked = True Then lIncluded = True
                    Case "14" : If chk14.Checked = True Then lIncluded = True
                End Select

                If lIncluded = False Then GoTo GoOn

                lst1.Items.Add("Checking " & sTitle & " (Yr " & sLevel & ")")
                ' Scrolls the list so that the last 20 entries stay visible while the import runs.
                If lst1.Items.Count > 20 Then lst1.TopIndex = lst1.Items.Count - 20
                lst1.Refresh()

                lChanged = False
                ' setup_grdHold wipes the previous student's rows and leaves only the header row,
                ' so each student starts from an empty grid.
                setup_grdHold()
                grdHold.Rows = 1
                sBroadlevel = "" & tnz.Rows(iCount).Item(5)
                sHold = ""
                lChanged = False
                With grdHold
                    If sBroadlevel <> "" Then
                        .Rows = 1
                        ' Records are separated by "~" and fields by "|"; any text after the last
                        ' "~" is ignored, so a string without "~" yields no rows.
                        iFirst = InStr(sBroadlevel, "~")
                        Do While iFirst > 0
                            .Rows = .Rows + 1
                            iColCounter = 1
                            ' A "|" is appended so the last field is also followed by a delimiter
                            ' and the inner loop picks it up.
                            sPart = sLeft(sBroadlevel, iFirst - 1) & "|"
                            sBroadlevel = sRight(sBroadlevel, Len(sBroadlevel) - iFirst)
                            iFirst = InStr(sPart, "|")
                            ' iColCounter starts at 1 and is raised before each write, so fields
                            ' fill columns 2 onwards; "Y|90001 x|1|4|A|4|I|D|T~" gives year Y in
                            ' column 2, code "90001" in column 3, and T in column 10.
                            Do While iFirst > 0
                                iColCounter = iColCounter + 1
                                grdHold.Cell(grdHold.Rows - 1, iColCounter).Text = sLeft(sPart, iFirst - 1)
                                ' The code column is cut back to the text before its first space.
                                If iColCounter = 3 Then
                                    If InStr(.Cell(.Rows - 1, iColCounter).Text, " ") > 0 Then
                                        grdHold.Cell(grdHold.Rows - 1, iColCounter).Text = sLeft(grdHold.Cell(grdHold.Rows - 1, iColCounter).Text, InStr(grdHold.Cell(grdHold.Rows - 1, iColCounter).Text, " ") - 1)
                                    End If
                                End If
                                sPart = sRight(sPart, Len(sPart) - iFirst)
                                iFirst = InStr(sPart, "|")
                            Loop
                            ' A record one field short leaves its last field in column 9 with
                            ' column 10 empty; that value is moved into the Title column.
                            If grdHold.Cell(grdHold.Rows - 1, 9).Text <> "" And grdHold.Cell(grdHold.Rows - 1, 10).Text = "" Then
                                grdHold.Cell(grdHold.Rows - 1, 10).Text = grdHold.Cell(grdHold.Rows - 1, 9).Text
                                grdHold.Cell(grdHold.Rows - 1, 9).Text = ""
                            End If
                            iFirst = InStr(sBroadlevel, "~")
                        Loop
                    End If
                End With

                If sCMPath <> "" Then
                    ' The ? placeholder is positional under OleDb, so the parameter name added
                    ' below is only a label.
                    sMUSACSQL = "SELECT * from [Cells9] where [Row] = ?"
                    ' Only OleDbException is caught in these two blocks; it is shown and then
                    ' rethrown as a plain Exception, which ends the whole run.
                    Try
                        MUSACCommand = New OleDbCommand(sMUSACSQL, MUSACConnection)
                        MUSACCommand.CommandType = Data.CommandType.Text
                        MUSACCommand.Parameters.AddWithValue("@Row", sValue)
                    Catch e_Assess
                        MsgBox("Error extracting from cells9")
                        Throw New Exception(e_Assess.Message, e_Assess.InnerException)
                    End Try
                    Try
                        MUSACDataAdapter = New OleDbDataAdapter
                        MUSACDataAdapter.SelectCommand = MUSACCommand
                    Catch e_Cells
                        MsgBox("Error initialising adapter")
                        Throw New Exception(e_Cells.Message, e_Cells.InnerException)
                    End Try
                    ' Any error during the fill or the merge is swallowed by the empty Catch; rows
                    ' merged before the failure still count, and lChanged still triggers the save
                    ' below.
                    Try
                        dt_st = New DataTable

                        MUSACDataAdapter.Fill(dt_st)

                        If dt_st.Rows.Count > 0 Then
                            For iCount2 = 0 To dt_st.Rows.Count - 1
                                sSyllabus = "" & dt_st.Rows(iCount2).Item(0)
                                ' The first five characters hold the standard code and the next
                                ' two the version; for "1234 02…" sCode is "1234" and Val gives
                                ' sVersion "2".
                                sCode = Trim(sLeft(sSyllabus, 5))
                                sVersion = Val(Mid(sSyllabus, 6, 2)).ToString
                                sResult = "" & dt_st.Rows(iCount2).Item(6)
                                l_nzqa = "" & dt_st.Rows(iCount2).Item(12)
                                ' A blank year in column 12 is replaced by the current year, so
                                ' every row added from here has a year and survives the repack.
                                If l_nzqa = "" Then l_nzqa = Year(Today)

                                iFound = 0
                                ' When grdHold holds the code more than once, the last matching
                                ' row wins.
                                For lRowCounter = 1 To grdHold.Rows - 1
                                    If grdHold.Cell(lRowCounter, 3).Text = sCode Then iFound = lRowCounter
                                Next
                                sIntext = ""
                                sLevel = ""
                                s_nzqa = ""
                                sTitle = ""
                                sDomain = ""
                                sStandard = ""
                                ' A code not yet in the grid is added unless its result is "X";
                                ' the row is added even when Standards has no match, with level,
                                ' credits, title, domain and I/E left blank.
                                If iFound = 0 Then
                                    If sResult <> "X" Then
                                        wda_assess = New WDABase
                                        wda_assess.OpenConnection()
                                        ' sVersion comes from Val, so it is numeric and goes in
                                        ' unquoted; apostrophes in sCode are doubled for the
                                        ' quoted literal.
                                        wda_assess.SQL = "Select [Level],[Credits],[Title],[Domain],[Intext] from [Standards] where [Code] = '" & twinapostrophes(sCode) & "' and [Version] = " & sVersion
                                        wda_assess.InitialiseCommand()
                                        wda_assess.InitialiseDataAdapter()
                                        dt_assess = New DataTable
                                        wda_assess.FillDataTable(dt_assess)
                                        lRowCounter = dt_assess.Rows.Count
                                        If dt_assess.Rows.Count > 0 Then
                                            sLevel = "" & dt_assess.Rows(0).Item(0)
                                            s_nzqa = "" & dt_assess.Rows(0).Item(1)
                                            sStandard = ""
                                            ' Credits count as gained only for results A, M or E;
                                            ' other results leave column 7 blank.
                                            If sResult = "A" Or sResult = "M" Or sResult = "E" Then sStandard = s_nzqa
                                            sTitle = "" & dt_assess.Rows(0).Item(2)
                                            sDomain = "" & dt_assess.Rows(0).Item(3)
                                            sIntext = "" & dt_assess.Rows(0).Item(4)
                                            ' An empty I/E value defaults to "I", but only when
                                            ' the standard was found.
                                            If sIntext = "" Then sIntext = "I"
                                        End If
                                        dt_assess.Dispose()
                                        wda_assess.Dispose()


                                        grdHold.Rows = grdHold.Rows + 1
                                        grdHold.Cell(grdHold.Rows - 1, 2).Text = l_nzqa
                                        grdHold.Cell(grdHold.Rows - 1, 3).Text = sCode
                                        grdHold.Cell(grdHold.Rows - 1, 4).Text = sLevel
                                        grdHold.Cell(grdHold.Rows - 1, 5).Text = s_nzqa
                                        grdHold.Cell(grdHold.Rows - 1, 6).Text = sResult
                                        grdHold.Cell(grdHold.Rows - 1, 7).Text = sStandard
                                        grdHold.Cell(grdHold.Rows - 1, 8).Text = sIntext
                                        grdHold.Cell(grdHold.Rows - 1, 9).Text = sDomain
                                        grdHold.Cell(grdHold.Rows - 1, 10).Text = sTitle
                                        lChanged = True
                                        lst1.Items.Add("    Added standard " & sCode)
                                    End If
                                Else
                                    ' An "X" result deletes the matching row from the grid, which
                                    ' drops it from the saved text.
                                    If sResult = "X" Then
                                        grdHold.RemoveItem(iFound)
                                        lChanged = True
                                    Else
                                        s_nzqa = "" & grdHold.Cell(iFound, 6).Text
                                        lIncludeyear = False
                                        If s_nzqa = "" And sResult <> "" Then
                                            lIncludeyear = True
                                        ElseIf s_nzqa <> "" And sResult <> "" Then
                                            ' A result replaces a stored one only if it sits later
                                            ' in "NAME" (N=1, A=2, M=3, E=4): stored A with
                                            ' incoming M gives 3 > 2 and is replaced, while
                                            ' incoming N over A gives 1 < 2 and is kept; a letter
                                            ' outside "NAME" scores 0 and never replaces a stored
                                            ' value that scores 1 or more.
                                            If InStr("NAME", sResult) > InStr("NAME", s_nzqa) Then lIncludeyear = True
                                        End If
                                        If lIncludeyear = True Then
                                            grdHold.Cell(iFound, 6).Text = sResult
                                            ' Credits gained are copied from the Credits column
                                            ' for A, M or E and cleared for any other result.
                                            grdHold.Cell(iFound, 7).Text = If(InStr("AME", sResult) > 0, grdHold.Cell(iFound, 5).Text, "")
                                            lChanged = True
                                            lst1.Items.Add("    Changed result from " & s_nzqa & " to " & sResult)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                        dt_st.Dispose()
                    Catch

                    End Try
                End If

                ' The string is rebuilt from the grid only when a row was added, removed or
                ' upgraded, so unchanged students cause no write.
                If lChanged = True Then
                    sHold = ""

                    With grdHold
                        For iColCounter = 1 To .Rows - 1
                            ' Rows with a blank year are left out of the rebuilt string, and
                            ' column 1 is never written, so the format stays nine fields per
                            ' record, each record ending in "~".
                            If .Cell(iColCounter, 2).Text <> "" Then
                                sHold = sHold & .Cell(iColCounter, 2).Text & "|" & .Cell(iColCounter, 3).Text & "|" & _
                                    .Cell(iColCounter, 4).Text & "|" & .Cell(iColCounter, 5).Text & "|" & _
                                    .Cell(iColCounter, 6).Text & "|" & .Cell(iColCounter, 7).Text & "|" & _
                                    .Cell(iColCounter, 8).Text & "|" & .Cell(iColCounter, 9).Text & "|" & _
                                    .Cell(iColCounter, 10).Text & "~"
                            End If
                        Next
                    End With

                    wda_nzqa = New WDABase
                    ' The packed text is quoted with its apostrophes doubled; lID is numeric and
                    ' goes in unquoted.
                    wda_nzqa.SQL = "Update [Students] Set [NZQA] = '" & twinapostrophes(sHold) & "' where [ID] = " & lID
                    wda_nzqa.InitialiseCommand()
                    wda_nzqa.ExecuteStoredProcedure()
                    wda_nzqa.Dispose()

                End If

' Target of the GoTo for students whose year level is not selected.
GoOn:
            Next iCount

        End If

        tnz.Dispose()
        my_st.Dispose()
        MUSACConnection.Dispose()

        ' Scrolls the progress list back to its first entry after the run.
        If lst1.Items.Count > 0 Then
            lst1.TopIndex = 0
            lst1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Clears the grid's current range before resizing, sets 11 columns with headers in row 0, and
    ''' shrinks it to that header row; column 0 and "Code hidden" in column 1 are never filled by
    ''' the import.
    ''' </summary>
    Private Sub setup_grdHold()

        With grdHold
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 11
            .AllowUserSort = True
            .Cell(0, 1).Text = "Code hidden"
            .Cell(0, 2).Text = "Year"
            .Cell(0, 3).Text = "Code"
            .Cell(0, 4).Text = "Level"
            .Cell(0, 5).Text = "Credits"
            .Cell(0, 6).Text = "Result"
            .Cell(0, 7).Text = "Credits" & vbCr & "gained"
            .Cell(0, 8).Text = "I/E"
            .Cell(0, 9).Text = "Domain"
            .Cell(0, 10).Text = "Title"
            .Rows = 1
        End With

    End Sub

''' <summary>
''' Builds course summaries for every selected student from each yearly star file that exists, then
''' saves them through save_star.
''' </summary>
Private Sub cmdStar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStar.Click

        Dim lAdding As Boolean
        Dim lAdd As Boolean

        lAdding = False
        Cursor.Current = Cursors.WaitCursor
        Dim dt As DataTable
		Dim I As Integer
		Dim J As Integer
		Dim K As Integer
		Dim L As Integer
		Dim M As Integer
		Dim N As Integer
        Dim iCredits As Integer
        Dim iCreditsGained As Integer
        Dim iAssessments As Integer
        Dim iAssessmentsPassed As Integer
		Dim dRecord As Long
        Dim my_st As WDABase
        Dim STARConnection As OleDbConnection
        Dim STARCommand As OleDbCommand
        Dim STARDataAdapter As OleDbDataAdapter
        Dim sSTARSQL As String
        Dim ssCommand As OleDbCommand
        Dim ssDataAdapter As OleDbDataAdapter
        Dim ssSQL As String
        Dim sssCommand As OleDbCommand
        Dim sssDataAdapter As OleDbDataAdapter
        Dim sssSQL As String
        my_st = New WDABase
        my_st.OpenConnection()
        ' Column 4 (SMS Number) serves as the student ID within the star files; Item(n) reads
        ' depend on this column order.
        my_st.SQL = "Select [ID],[Family name], [Preferred name], [Yearlevel], [SMS Number] from [Students] order by [Family name],[Preferred name]"
        my_st.InitialiseCommand()
        my_st.InitialiseDataAdapter()
        dt = New DataTable
        my_st.FillDataTable(dt)
        Dim iCount_2 As Integer
        Dim v As String
        Dim n_s As String
        Dim ss As String = ""
        Dim sl As String = ""

        ' With no students the method jumps straight to restoring the cursor.
        If dt.Rows.Count <= 0 Then
            GoTo nxt
        End If

        For iCount_2 = 0 To dt.Rows.Count - 1
            ' sStar is rebuilt for each student. Row 0 is unused, and the array is enlarged when
            ' one student has more courses across all years than it holds.
            iStar = 0
            sStar = Nothing
            ReDim sStar(20, 10)

            ' sDetails is reset for each student so nothing carries over; slot 1 holds the student
            ' ID for the Results lookups, and save_star fills slot 53.
            sDetails = Nothing
            ReDim sDetails(53)
            ss = "" & dt.Rows(iCount_2).Item(4)
            sDetails(1) = ss
            dRecord = Val("" & dt.Rows(iCount_2).Item(0).ToString)
            n_s = "" & dt.Rows(iCount_2).Item(1) & ", " & dt.Rows(iCount_2).Item(2)
            sl = "" & dt.Rows(iCount_2).Item(3)
            lAdd = False

            Select Case sl
                Case "10" : If chk10.Checked = True Then lAdd = True
                Case "11" : If chk11.Checked = True Then lAdd = True
                Case "12" : If chk12.Checked = True Then lAdd = True
                Case "13" : If chk13.Checked = True Then lAdd = True
                Case "14" : If chk14.Checked = True Then lAdd = True
            End Select

            If lAdd = True Then
                ' Students without an SMS Number are skipped even when their year level is ticked,
                ' and are not listed.
                If ss = "" Then GoTo GoOn
                lstStar.Items.Add("Checking " & n_s & " (Yr " & sl & ")")
                If lstStar.Items.Count > 20 Then lstStar.TopIndex = lstStar.Items.Count - 20
                lstStar.Refresh()
                ' Every year from 2006 to the current year is tried, and Dir skips years whose
                ' file is missing.
                For I = 2006 To Val(Year(Today))
                    ' L marks the last row before this year's courses, so the title and count
                    ' loops below only touch rows added from this year's file.
                    L = iStar
                    If Dir(sStarPath & "\star" & I.ToString & ".mdb") <> "" Then
                        v = sStarPath & "\star" & I.ToString & ".mdb"
                        STARConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & v & ";Jet OLEDB:database Password=YOUR_STAR_PASSWORD;")
                        sSTARSQL = "Select [Course ID] from [Student Courses] where [Student ID] = ?"
                        STARCommand = New OleDbCommand(sSTARSQL, STARConnection)
                        STARCommand.CommandType = Data.CommandType.Text
                        STARCommand.Parameters.AddWithValue("@StudentID", ss)
                        STARDataAdapter = New OleDbDataAdapter(STARCommand)
                        Dim dts As DataTable
                        dts = New DataTable
                        STARDataAdapter.Fill(dts)
                        If dts.Rows.Count > 0 Then
                            For M = 0 To dts.Rows.Count - 1
                                iStar = iStar + 1
                                ' When the next row index passes the array's first bound,
                                ' grow_rows is called with that index and its result replaces
                                ' sStar.
                                If iStar > UBound(sStar, 1) Then sStar = grow_rows(sStar, iStar)
                                sStar(iStar, 1) = I.ToString
                                ' The level is the student's current year level minus the years
                                ' elapsed; a Year 13 student, for the file two years before the
                                ' current one, gets 13 − 2 = 11.
                                sStar(iStar, 2) = (Val(sl) + I - (Val(Year(Today)))).ToString
                                sStar(iStar, 0) = dts.Rows(M).Item(0).ToString
                            Next
                        End If
                        dts.Dispose()
                        STARCommand.Dispose()
                        ' Courses whose code has no match in Courses keep an empty title and are
                        ' not listed.
                        For M = L + 1 To iStar
                            sSTARSQL = "Select [Title] from [Courses] where [Code] = ?"
                            STARCommand = New OleDbCommand(sSTARSQL, STARConnection)
                            STARCommand.CommandType = Data.CommandType.Text
                            STARCommand.Parameters.AddWithValue("@Code", sStar(M, 0))
                            STARDataAdapter = New OleDbDataAdapter(STARCommand)
                            Dim dtt As DataTable
                            dtt = New DataTable
                            STARDataAdapter.Fill(dtt)
                            If dtt.Rows.Count > 0 Then
                                lstStar.Items.Add("   Added " & dtt.Rows(0).Item(0))
                                If lstStar.Items.Count > 20 Then lstStar.TopIndex = lstStar.Items.Count - 20
                                lstStar.Refresh()
                                sStar(M, 3) = dtt.Rows(0).Item(0)
                            End If
                            dtt.Dispose()
                            STARCommand.Dispose()
                        Next
                        ' For each course, K counts its units, J the units passed, and iCredits
                        ' and iCreditsGained total their credits; only results A or M count as
                        ' passed here, not E.
                        For M = L + 1 To iStar
                            K = 0
                            J = 0
                            iCredits = 0
                            iCreditsGained = 0
                            iAssessments = 0
                            iAssessmentsPassed = 0
                            sSTARSQL = "Select [Code], [Credits], [Level], [Domain], [Title] from [Course Units] where [Course ID] = ?"
                            STARCommand = New OleDbCommand(sSTARSQL, STARConnection)
                            STARCommand.CommandType = Data.CommandType.Text
                            STARCommand.Parameters.AddWithValue("@CourseID", sStar(M, 0))
                            STARDataAdapter = New OleDbDataAdapter(STARCommand)
                            Dim dtu As DataTable
                            dtu = New DataTable
                            STARDataAdapter.Fill(dtu)
                            If dtu.Rows.Count > 0 Then
                                For N = 0 To dtu.Rows.Count - 1
                                    K = K + 1
                                    ' Val turns a blank or non-numeric credit value into 0, so
                                    ' such units add nothing.
                                    iCredits = iCredits + Val("" & dtu.Rows(N).Item(1))

                                    ssSQL = "Select [Result] from [Results] where [Code] = ? and [Student ID] = ?"
                                    ssCommand = New OleDbCommand(ssSQL, STARConnection)
                                    ssCommand.CommandType = Data.CommandType.Text
                                    ssCommand.Parameters.AddWithValue("@Code", "" & dtu.Rows(N).Item(0))
                                    ssCommand.Parameters.AddWithValue("@StudentID", sDetails(1))
                                    ssDataAdapter = New OleDbDataAdapter(ssCommand)
                                    Dim dta As DataTable
                                    dta = New DataTable
                                    ssDataAdapter.Fill(dta)
                                    If dta.Rows.Count > 0 Then
                                        ' Only the first Results row for the code and student is
                                        ' checked.
                                        If "" & dta.Rows(0).Item(0) = "A" Or "" & dta.Rows(0).Item(0) = "M" Then
                                            J = J + 1
                                            iCreditsGained = iCreditsGained + Val("" & dtu.Rows(N).Item(1))
                                        End If
                                    End If
                                    dta.Dispose()
                                    ssDataAdapter.Dispose()
                                    ssCommand.Dispose()
                                Next
                            End If
                            dtu.Dispose()
                            STARCommand.Dispose()
                            sSTARSQL = "Select [Certificate], [Abbreviation] from [Course Assessments] where [Course ID] = ?"
                            STARCommand = New OleDbCommand(sSTARSQL, STARConnection)
                            STARCommand.CommandType = Data.CommandType.Text
                            STARCommand.Parameters.AddWithValue("@CourseID", sStar(M, 0))
                            STARDataAdapter = New OleDbDataAdapter(STARCommand)
                            Dim dte As DataTable
                            dte = New DataTable
                            STARDataAdapter.Fill(dte)
                            ' Assessments are matched to Results through their Abbreviation, and
                            ' only a "Y" result counts as passed.
                            If dte.Rows.Count > 0 Then
                                For N = 0 To dte.Rows.Count - 1
                                    iAssessments = iAssessments + 1
                                    sssSQL = "Select [Result] from [Results] where [Code] = ? and [Student ID] = ?"
                                    sssCommand = New OleDbCommand(sssSQL, STARConnection)
                                    sssCommand.CommandType = Data.CommandType.Text
                                    sssCommand.Parameters.AddWithValue("@Code", "" & dte.Rows(N).Item(1))
                                    sssCommand.Parameters.AddWithValue("@StudentID", sDetails(1))
                                    sssDataAdapter = New OleDbDataAdapter(sssCommand)
                                    Dim dta As DataTable
                                    dta = New DataTable
                                    sssDataAdapter.Fill(dta)
                                    If dta.Rows.Count > 0 Then
                                        If "" & dta.Rows(0).Item(0) = "Y" Then
                                            iAssessmentsPassed = iAssessmentsPassed + 1
                                        End If
                                    End If
                                    dta.Dispose()
                                    sssDataAdapter.Dispose()
                                    sssCommand.Dispose()
                                Next
                            End If
                            dtu.Dispose()
                            STARCommand.Dispose()
                            ' Counts are stored as text in columns 4 to 9 to match the string
                            ' array.
                            sStar(M, 4) = K.ToString
                            sStar(M, 5) = J.ToString
                            sStar(M, 6) = iCredits.ToString
                            sStar(M, 7) = iCreditsGained.ToString
                            sStar(M, 8) = iAssessments.ToString
                            sStar(M, 9) = iAssessmentsPassed.ToString
                        Next
                        ' Each year's file gets its own connection, closed once all of its courses
                        ' are done.
                        STARConnection.Close()
                        STARConnection.Dispose()
                    End If
                Next
                ' Called for every included student after all years, even with no courses, in
                ' which case an empty string is saved.
                save_star(dRecord)
            End If
GoOn:
        Next iCount_2
nxt:
        Cursor.Current = Cursors.Arrow
        If lstStar.Items.Count > 0 Then lstStar.TopIndex = 0
        lstStar.Refresh()
    End Sub
	
	''' <summary>
	''' Packs rows 1..iStar into "~"-separated records of nine "|"-separated fields and hands them
	''' to save_student with the record ID and the [Star] field name.
	''' </summary>
	Private Sub save_star(ByVal lStudentRec As Long)

        Dim v As String = ""
        Dim M As Integer
        Dim N As Integer
        Dim wda As WDABase

        For M = 1 To iStar
            ' Rows with no year are skipped; column 0, the course ID, is never written out.
            If sStar(M, 1) <> "" Then
                For N = 1 To 9
                    ' A "|" inside a value becomes "/" so it cannot split the field; nine fields
                    ' 5, 4… become "Y|11|Maths|5|4|20|16|2|1|".
                    v = v & Replace(sStar(M, N), "|", "/") & "|"
                Next N
                ' The trailing "|" of the record is overwritten in place with "~", turning "…|1|"
                ' into "…|1~".
                Mid(v, Len(v), 1) = "~"
            End If
        Next M
        ' The packed text goes into slot 53 of sDetails before the save call below.
        sDetails(53) = v
        
        wda = New WDABase
        wda.save_student(lStudentRec, "[Star]")
        wda.Dispose()

    End Sub
End Class
