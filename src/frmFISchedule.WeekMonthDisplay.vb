' Drives the week and month calendar views of the appointment form and links them to the day view.
' display_week fills vsfWeek with each weekday's configured time slots, a time column followed by
' a student column, then places the current user's appointments for the week starting at
' sMondatenow. setup_vsfmonth lays out the month grid and records where each day's text cell sits
' in iMonthslots. display_month, display_day and vsfmonth_DoubleClick read those positions back,
' so setup_vsfmonth must run first whenever the month changes. Week and month clicks set sDatenow,
' cDatenow and sThiskid, switch to the day tab and call setup_vsfday and show_appointments. The
' checkbox and delete handlers write changes for the selected appointment (lRecid, iAppRow)
' through WDABase.
Imports System.Data
Imports System.Data.OleDb
Imports C1.C1PrintDocument
Imports System.Drawing.Printing
Imports System.Text ' for the stringbuilder 
Imports System.net.mail
Imports VB = Microsoft.VisualBasic


Partial Public Class frmFISchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on the first display_week call; every later call keeps the time columns already built
    ''' and only blanks the student columns.
    ''' </summary>
    Dim bInit As Boolean
    ''' <summary>
    ''' Indexed by day of month 1 to 31, with index 0 unused: (d, 0) is the grid row holding day d's
    ''' appointment text, and (d, 1) is its column. Rebuilt by every setup_vsfmonth call.
    ''' </summary>
    Dim iMonthslots(31, 1) As Integer

#Region " display_week "
    ''' <summary>
    ''' Builds or refreshes the week grid, then matches each appointment to a slot by weekday and
    ''' time and writes the student name into the cell beside that time.
    ''' </summary>
    Private Sub display_week()

        Dim rowloop As Integer
        Dim iNumberofrows As Integer
        Dim colloop As Integer
        Dim colsloop As Integer
        Dim rowa As Integer
        Dim sourceline As String
        Dim bMatch As Boolean
        Dim iappno As Integer = 0
        Dim iRow As Integer
        Dim iCol As Integer
        Dim sDatedisplayed As String
        ' The time-slot layout is built once; later refreshes only clear columns 1, 3, ... 13.
        If Not bInit Then
            bInit = True ' We have to do this else it loops back to here
            iNumberofrows = 0

            Cursor.Current = Cursors.WaitCursor
            Dim btimes As String
            ' Even columns 0 to 12 hold the times for Monday to Sunday, and colloop / 2 is the day
            ' offset. For example, colloop 4 is Wednesday, which is sMondatenow plus 2 days.
            For colloop = 0 To vsfWeek.Cols - 1 Step 2
                sDatedisplayed = Format(DateAdd("d", Int(colloop / 2), CDate(sMondatenow)), "dd/MM/yyyy")
                ' Rows are reset to 100 before each day's list is written, and the check inside
                ' the loop adds one row at a time if a day has more entries than that.
                vsfWeek.Rows = 100
                btimes = ""
                Select Case colloop
                    Case 0 : btimes = get_default("Monday times")
                    Case 2 : btimes = get_default("Tuesday times")
                    Case 4 : btimes = get_default("Wednesday times")
                    Case 6 : btimes = get_default("Thursday times")
                    Case 8 : btimes = get_default("Friday times")
                    Case 10 : btimes = get_default("Saturday times")
                    Case 12 : btimes = get_default("Sunday times")
                End Select
                rowa = 0
                If btimes = "" Then
                Else
                    ' The configured times are pipe-terminated entries. "09:00|09:30|" fills rows
                    ' 1 and 2, and any text after the last pipe is never written.
                    iRow = InStr(btimes, "|")
                    Do While iRow > 0
                        rowa = rowa + 1
                        If rowa > iNumberofrows Then
                            ' Tracks the longest day's list so the grid can be cut down to fit it
                            ' afterwards.
                            iNumberofrows = rowa ' I use this to determine the largest number of rows required.
                        End If
                        If vsfWeek.Rows < rowa + 1 Then
                            vsfWeek.Rows = vsfWeek.Rows + 1
                        End If
                        sourceline = sLeft(btimes, iRow - 1)
                        vsfWeek.Cell(rowa, colloop).Text = sourceline
                        btimes = sRight(btimes, Len(btimes) - iRow)
                        iRow = InStr(btimes, "|")
                    Loop
                End If
            Next
            ' Trims the grid to the longest list plus header row 0.
            vsfWeek.Rows = iNumberofrows + 1
        Else
            For colloop = 1 To 13 Step 2
                For colsloop = 1 To vsfWeek.Rows - 1
                    vsfWeek.Cell(colsloop, colloop).Text = ""
                Next
            Next
        End If


        ' Both bounds are exclusive: the day before Monday and Monday plus 7. With strict > and <
        ' the query covers Monday to Sunday, and yyyyMMdd text compares in date order.
        Dim sBday As String = Format(DateAdd("d", -1, CDate(sMondatenow)), "yyyyMMdd")
        Dim sEday As String = Format(DateAdd("d", 7, CDate(sMondatenow)), "yyyyMMdd")

        Dim odata4 As WDABase = New WDABase
        Try
            odata4.OpenConnection()
            ' Only appointments whose [User] matches slUsername are fetched.
            odata4.SQL = "Select [Appointment_date],[Appointment_time],[Student] from [Appointments] where format([Appointment_date],'yyyyMMdd') > '" & sBday & "' and format([Appointment_date],'yyyyMMdd') < '" & sEday & "' and [User] = '" & twinapostrophes(slUsername) & "'"

            odata4.InitialiseCommand()
            odata4.InitialiseDataAdapter()
            Dim oDatatable4 As DataTable = New DataTable
            Dim oDatarow4 As DataRow
            odata4.FillDataTable(oDatatable4)
            If oDatatable4.Rows.Count > 0 Then
                For rowloop = 0 To oDatatable4.Rows.Count - 1
                    oDatarow4 = oDatatable4.Rows(rowloop)
                    bMatch = False
                    For colloop = 1 To 7
                        ' sDaydates(1..7) is compared with the appointment date. A match at index
                        ' colloop means the times are in column 2 * colloop - 2 and the student
                        ' goes in column 2 * colloop - 1. For example, index 3 uses columns 4 and
                        ' 5.
                        If oDatarow4.Item(0) = sDaydates(colloop) Then
                            For rowa = 1 To vsfWeek.Rows - 1
                                ' The first slot whose trimmed text equals the trimmed appointment
                                ' time receives the name. An appointment whose time matches no
                                ' configured slot is neither shown nor counted.
                                If Trim(CStr(oDatarow4.Item(1))) = Trim(vsfWeek.Cell(rowa, 2 * colloop - 2).Text) Then
                                    vsfWeek.Cell(rowa, 2 * colloop - 1).Text = "" & oDatarow4.Item(2)
                                    iappno = iappno + 1
                                    bMatch = True
                                    Exit For
                                End If
                                If bMatch Then
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                Next
            End If
            ' The data object is disposed on both paths. An exception part way through leaves the
            ' rows already placed and the count reached so far.
            odata4.Dispose()
        Catch
            odata4.Dispose()
        End Try
        ' The count covers only the appointments that were placed in a slot.
        Label12.Text = "" & iappno & " appointments"
        Cursor.Current = Cursors.Arrow
        vsfWeek.TopRow = 1

    End Sub
#End Region

#Region " vsfWeek_MouseDown "
    ''' <summary>
    ''' Selects the day for the clicked column pair and, when a student cell is clicked, builds
    ''' sThiskid; it then opens the day tab with the editing controls enabled only when a student
    ''' was picked.
    ''' </summary>
    Private Sub vsfWeek_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsfWeek.MouseDown
        Dim ioldRow As Integer
        Dim tempkid As String
        Dim iRow As Integer
        Dim iCol As Integer
        ioldRow = vsfWeek.MouseRow
        iCol = vsfWeek.MouseCol
        Select Case iCol
            ' Columns 2k-2 and 2k-1 both map to sDaydates(k). A column outside 0 to 13 falls back
            ' to Monday.
            Case 0, 1
                sDatenow = sDaydates(1)
            Case 2, 3
                sDatenow = sDaydates(2)
            Case 4, 5
                sDatenow = sDaydates(3)
            Case 6, 7
                sDatenow = sDaydates(4)
            Case 8, 9
                sDatenow = sDaydates(5)
            Case 10, 11
                sDatenow = sDaydates(6)
            Case 12, 13
                sDatenow = sDaydates(7)
            Case Else
                sDatenow = sDaydates(1)
        End Select
        Label2.Text = Theday(CDate(sDatenow)).ToString
        cDatenow = CDate(sDatenow)
        ' Clicking the header row leaves sThiskid as it was.
        If ioldRow <> 0 Then
            sThiskid = ""
            Dim smycell As String
            smycell = vsfWeek.Cell(ioldRow, iCol).Text
            If smycell <> "" Then
                ' Text that starts with a digit is taken as a time cell, so no student is chosen.
                ' Otherwise sThiskid is the time to the left plus the name: clicking "Smith" in
                ' column 5 with "10:00" in column 4 gives "10:00 Smith".
                If InStr("0123456789", sLeft(smycell, 1)) = 0 Then
                    sThiskid = vsfWeek.Cell(ioldRow, iCol - 1).Text & " " & smycell
                End If
            End If
        End If
        ' Copied before setup_vsfday and show_appointments are called, and that copy decides which
        ' controls are enabled.
        tempkid = sThiskid
        TabControl1.SelectedTab = TabPage1
        setup_vsfday()
        show_appointments()
        If tempkid = "" Then
            txtStudent.Enabled = False
            cmbNotified.Enabled = False
            cmbPurpose.Enabled = False
            txtBefore.Enabled = False
            txtAfter.Enabled = False
            txtDetails.Enabled = False
            chkAfter.Enabled = False
            chkBefore.Enabled = False
            cmdEmail.Enabled = False
            cmdPrint.Enabled = False
            cmdDelete.Enabled = False
            txtDateafter.Enabled = False
        Else
            cmbNotified.Enabled = True
            cmbPurpose.Enabled = True
            txtBefore.Enabled = True
            txtAfter.Enabled = True
            txtDetails.Enabled = True
            chkAfter.Enabled = True
            chkBefore.Enabled = True
            cmdEmail.Enabled = True
            cmdPrint.Enabled = True
            cmdDelete.Enabled = True
            txtDateafter.Enabled = True
        End If
    End Sub
#End Region

#Region " setup_vsfmonth "
    ''' <summary>
    ''' Lays out the month containing cDatenow. Row 0 holds the weekday headings and column 0 is
    ''' hidden. Rows 1, 3, 5, 7 and 9 carry day-number images, and the even row below each image
    ''' holds that day's appointment text.
    ''' </summary>
    Private Sub setup_vsfmonth()
        Label16.Text = TheMonth(cDatenow)
        Dim imonth As Integer
        Dim iyear As Integer
        Dim iFirstdayofweek As Integer
        Dim iMonthdayloop As Integer
        Dim iFirstdayofmonth As Integer
        Dim iWeekrowpos1 As Integer
        Dim imonthendrowloop As Integer
        Dim irowloop As Integer
        Dim icolloop As Integer
        Dim irow As Integer
        Dim icol As Integer
        Dim i As Integer
        Dim iwidth As Long
        Dim iheight As Long
        Dim myLeft As Integer
        Dim myTop As Integer

        ' Clears the day positions from the previously displayed month.
        ReDim iMonthslots(31, 1)
        Dim oGrid As FlexCell.Grid = vsfmonth
        oGrid.Width = 0.8 * Panel9.Width
        lstApps2.Width = 0.19 * Panel9.Width

        ' The width is split evenly over 7 columns. For height, 30 for the header, five image rows
        ' of 20 (100) and a 10 margin are subtracted, and the rest is shared by the five text
        ' rows.
        iwidth = (oGrid.Width - 10) / 7
        iheight = (oGrid.Height - 100 - 30 - 10) / 5
        ' Clears the old contents across the current size before the grid is resized, so no text
        ' or image from the previous month stays.
        oGrid.Range(0, 0, oGrid.Rows - 1, oGrid.Cols - 1).ClearAll()
        oGrid.Rows = 11
        oGrid.Cols = 8
        oGrid.Column(0).Width = 0
        oGrid.Cell(0, 1).Text = "         Monday"
        oGrid.Cell(0, 2).Text = "         Tuesday"
        oGrid.Cell(0, 3).Text = "         Wednesday"
        oGrid.Cell(0, 4).Text = "         Thursday"
        oGrid.Cell(0, 5).Text = "         Friday"
        oGrid.Cell(0, 6).Text = "         Saturday"
        oGrid.Cell(0, 7).Text = "         Sunday"
        oGrid.DisplayFocusRect = False
        ' Images monthcell1 to monthcell31 are loaded from the images folder under sApppath and
        ' keyed "Monthcell" plus the day number.
        For i = 1 To 31
            oGrid.Images.Add(sApppath & "\images\monthcell" & i.ToString & ".jpg", "Monthcell" & i.ToString)
        Next
        For icolloop = 1 To 7
            oGrid.Column(icolloop).Width = iwidth
            oGrid.Column(icolloop).Alignment = 6
        Next
        For irow = 0 To 10
            Select Case irow
                Case 0
                    oGrid.Row(irow).Height = 30
                Case 1, 3, 5, 7, 9
                    oGrid.Row(irow).Height = 20
                Case Else
                    oGrid.Row(irow).Height = iheight
            End Select
        Next

        iWeekrowpos1 = 1

        iyear = Val(Format(cDatenow, "yyyy"))
        imonth = Val(Format(cDatenow, "MM"))
        imonthendrowloop = DateTime.DaysInMonth(iyear, imonth)
        ' DayOfWeek counts Sunday as 0, so subtracting 1 makes Monday 0. Sunday's -1 becomes 6,
        ' and the column is this value plus 1.
        iFirstdayofmonth = CDate("01" & "/" & CStr(imonth) & "/" & CStr(iyear)).DayOfWeek - 1
        If iFirstdayofmonth = -1 Then
            iFirstdayofmonth = 6
        End If

        ' Each day gets its image in the current image row, and its text cell is recorded as the
        ' row below. After column 7 the next day wraps to column 1 two rows down. Row 11 wraps
        ' back to row 1, so a 31-day month starting on Saturday puts day 31 in row 1, column 1,
        ' with its text in row 2.
        For iMonthdayloop = 1 To imonthendrowloop
            oGrid.Cell(iWeekrowpos1, iFirstdayofmonth + 1).SetImage("Monthcell" & iMonthdayloop.ToString)
            iMonthslots(iMonthdayloop, 0) = iWeekrowpos1 + 1
            iMonthslots(iMonthdayloop, 1) = iFirstdayofmonth + 1
            iFirstdayofmonth = iFirstdayofmonth + 1
            If iFirstdayofmonth = 7 Then
                iFirstdayofmonth = 0
                iWeekrowpos1 = iWeekrowpos1 + 2
                If iWeekrowpos1 = 11 Then iWeekrowpos1 = 1
            End If
        Next iMonthdayloop
        oGrid = Nothing
    End Sub
#End Region

#Region " display_month "
    ''' <summary>
    ''' Loads the whole month's appointments for the current user and appends one "time student"
    ''' line, ending in CR LF, to each day's text cell found through iMonthslots.
    ''' </summary>
    Private Sub display_month()
        Dim rowloop As Integer
        Dim iappno As Integer = 0
        Dim rowa As Integer
        Dim sourceline As String
        Dim bMatch As Boolean
        Cursor.Current = Cursors.WaitCursor
        Dim iCurrentMonth As Integer
        Dim iCurrentYear As Integer = Val(Format(cDatenow, "yyyy"))
        Dim iMonthStartDate As String
        Dim iMonthStartDate2 As String
        Dim iMonthStarttime As Integer
        Dim iEnddateofmonth As Integer
        Dim rowS As Integer
        Dim thisdate As String
        Dim icolloop As Integer
        Dim irowloop As Integer
        iCurrentMonth = Val(Format(cDatenow, "MM"))
        ' February uses DaysInMonth so that leap years give 29.
        Select Case iCurrentMonth
            Case 4, 6, 9, 11
                iEnddateofmonth = 30
            Case 2
                iEnddateofmonth = DateTime.DaysInMonth(iCurrentYear, iCurrentMonth)
            Case Else
                iEnddateofmonth = 31
        End Select
        ' Both bounds are inclusive (>= and <=), from the 1st to the last day of the month.
        iMonthStartDate = Format(CDate("01" & "/" & CStr(iCurrentMonth) & "/" & CStr(iCurrentYear)), "yyyyMMdd")
        iMonthStartDate2 = Format(CDate("" & (iEnddateofmonth).ToString & "/" & CStr(iCurrentMonth) & "/" & CStr(iCurrentYear)), "yyyyMMdd")

        Dim odata As WDABase = New WDABase
        Dim oDatatable As DataTable = New DataTable
        Dim oDatarow As DataRow
        Try
            odata.OpenConnection()
            odata.SQL = "Select [Appointment_date],[Appointment_time],[Student] from [Appointments] where format([Appointment_date],'yyyyMMdd') >= '" & iMonthStartDate & "' and format([Appointment_date],'yyyyMMdd') <= '" & iMonthStartDate2 & "' and [User] = '" & twinapostrophes(slUsername) & "'"

            odata.InitialiseCommand()
            odata.InitialiseDataAdapter()
            odata.FillDataTable(oDatatable)
            If oDatatable.Rows.Count > 0 Then
                For rowloop = 0 To oDatatable.Rows.Count - 1
                    oDatarow = oDatatable.Rows(rowloop)
                    bMatch = False
                    thisdate = oDatarow.Item(0)
                    ' The day of month is read from the first two characters of the date's text,
                    ' so that text must start with a two-digit day. For example, "07/..." gives 7.
                    iMonthStarttime = Val(Mid(thisdate, 1, 2))
                    ' The existing cell text is kept, so several appointments on one day pile up
                    ' in the order the query returns them.
                    sourceline = vsfmonth.Cell(iMonthslots(iMonthStarttime, 0), iMonthslots(iMonthStarttime, 1)).Text & oDatarow.Item(1) & " " & oDatarow.Item(2) & Chr(13) & Chr(10)
                    vsfmonth.Cell(iMonthslots(iMonthStarttime, 0), iMonthslots(iMonthStarttime, 1)).Text = sourceline
                    vsfmonth.Cell(iMonthslots(iMonthStarttime, 0), iMonthslots(iMonthStarttime, 1)).WrapText = True
                    iappno = iappno + 1
                Next rowloop
            End If
            odata.Dispose()
        Catch
            odata.Dispose()
        End Try
        Label15.Text = "" & iappno & " appointments"
        Cursor.Current = Cursors.Arrow
        ' The day list is emptied because it belonged to the previously shown month; clicking a
        ' day refills it.
        lstApps2.Items.Clear()
    End Sub
#End Region

#Region " cmdLastmonth_Click "
    Private Sub cmdLastmonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLastmonth.Click
        ' DateAdd by month keeps the day where it can and otherwise moves to the last day of the
        ' target month. The grid is rebuilt before it is filled because display_month needs the
        ' new iMonthslots.
        cDatenow = DateAdd(DateInterval.Month, -1, cDatenow)
        setup_vsfmonth()
        display_month()
    End Sub
#End Region

#Region " cmdNextmonth_Click "
    Private Sub cmdNextmonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNextmonth.Click
        ' Same sequence as the previous-month handler, one month forward.
        cDatenow = DateAdd(DateInterval.Month, 1, cDatenow)
        setup_vsfmonth()
        display_month()
    End Sub
#End Region

#Region " display_day "
    ''' <summary>
    ''' Splits the clicked cell's CR LF lines into lstApps and copies them into lstApps2. It also
    ''' shows in Label17 the date of the day whose text cell is at (iRow, iCol).
    ''' </summary>
    Private Sub display_day(ByVal iRow As Integer, ByVal iCol As Integer)
        Dim rowloop As Integer
        Dim iappno As Integer = 0

        lstApps.Items.Clear()
        Dim iyear As Integer
        Dim imonth As Integer
        Dim iline As Integer
        Dim sline As String
        Dim sentry As String
        Dim i As Integer
        iyear = Val(Format(cDatenow, "yyyy"))
        imonth = Val(Format(cDatenow, "MM"))
        sentry = vsfmonth.Cell(iRow, iCol).Text
        iline = InStr(sentry, Chr(13) & Chr(10))
        Do While iline > 0
            sline = sLeft(sentry, iline - 1)
            ' Lines starting with 8 or 9 get a leading "0", and lines starting "1." to "5." get a
            ' leading "x". For example, "9.30 Smith" becomes "09.30 Smith" in lstApps.
            If sLeft(sline, 1) = "8" Or sLeft(sline, 1) = "9" Then
                sline = "0" & sline
            ElseIf sLeft(sline, 2) = "1." Or sLeft(sline, 2) = "2." Or sLeft(sline, 2) = "3." Or sLeft(sline, 2) = "4." Or sLeft(sline, 2) = "5." Then
                sline = "x" & sline
            End If
            lstApps.Items.Add(sline)
            ' Drops the line and its two-character CR LF. Any text after the last CR LF is
            ' ignored, but display_month ends every line with one.
            sentry = sRight(sentry, Len(sentry) - iline - 1)
            iline = InStr(sentry, Chr(13) & Chr(10))
        Loop
        lstApps2.Items.Clear()
        For rowloop = 0 To lstApps.Items.Count - 1
            sentry = lstApps.Items(rowloop)
            ' The added "0" or "x" is removed again, so lstApps2 shows the original text in
            ' lstApps's order: "09.30 Smith" becomes "9.30 Smith".
            If sLeft(sentry, 1) = "0" Or sLeft(sentry, 1) = "x" Then
                lstApps2.Items.Add(sRight(sentry, Len(sentry) - 1))
            Else
                lstApps2.Items.Add(sentry)
            End If
        Next rowloop
        sentry = "Date"
        For i = 1 To 31
            ' Only a text cell matches a stored position. Clicking an image row or an empty cell
            ' leaves Label17 as it was.
            If iMonthslots(i, 0) = iRow And iMonthslots(i, 1) = iCol Then
                sentry = CStr(i) & "/" & CStr(imonth) & "/" & CStr(iyear)
                sentry = Format(CDate(sentry), "dd/MM/yyyy")
                Me.Label17.Text = sentry
                Exit For
            End If
        Next i

    End Sub
#End Region

#Region " lstApps2_Click "
    ''' <summary>
    ''' The chosen list line becomes sThiskid. The date comes from Label17, which display_day set
    ''' for the day last clicked.
    ''' </summary>
    Private Sub lstApps2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstApps2.Click
        sThiskid = lstApps2.SelectedItem
        If sThiskid <> "" Then
            sDatenow = Label17.Text
            cDatenow = CDate(sDatenow)
            TabControl1.SelectedTab = TabPage1
            setup_vsfday()
            show_appointments()
            cmbNotified.Enabled = True
            cmbPurpose.Enabled = True
            txtBefore.Enabled = True
            txtAfter.Enabled = True
            txtDetails.Enabled = True
            chkAfter.Enabled = True
            chkBefore.Enabled = True
            cmdEmail.Enabled = True
            cmdPrint.Enabled = True
            cmdDelete.Enabled = True
            txtDateafter.Enabled = True
        End If
    End Sub
#End Region

#Region " cmdhelp1_Click "
    ''' <summary>
    ''' Chr(13) breaks the message box text into lines, and empty strings add blank lines between
    ''' topics.
    ''' </summary>
    Private Sub cmdhelp1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdhelp1.Click
        Dim sHMessage As String = ""
        sHMessage = sHMessage & "Click the blue arrow buttons above left to change days" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "The time slots for each day are set up via 'Configuration'" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)

        sHMessage = sHMessage & "Select a time slot and the cursor will jump to the student name" & Chr(13)
        sHMessage = sHMessage & "Begin typing the student's name and select them from the list" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "Complete the required details of the appointment" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "To edit an existing appointment click on the one you wish to edit" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "The red dots indicate that something to do either prior to" & Chr(13)
        sHMessage = sHMessage & "or after the appointmnent has not yet beeen done" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "You can email a reminder of the appointment to the student using the 'Email' button" & Chr(13)
        sHMessage = sHMessage & "You can print details of the appointement using the 'Print' button" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "Right-click on an appointment if you wish to delete it" & Chr(13)

        MsgBox(sHMessage)
    End Sub
#End Region

#Region " cmdHelp2_Click "
    ''' <summary>
    ''' Help for the week tab, built the same way as the day help.
    ''' </summary>
    Private Sub cmdHelp2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp2.Click
        Dim sHMessage As String = ""
        sHMessage = sHMessage & "Click the blue arrow buttons above left to change weeks" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "The time slots for each day are set up via 'Configuration'" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "Click on a student's name to jump to their appointment details" & Chr(13)
        sHMessage = sHMessage & "on the 'Day view' screen" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "Use the check box above to either hide or display the weekend days" & Chr(13)
        MsgBox(sHMessage)
    End Sub
#End Region

#Region " cmdHelp3_Click "
    ''' <summary>
    ''' Help for the month tab, built the same way.
    ''' </summary>
    Private Sub cmdHelp3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp3.Click
        Dim sHMessage As String = ""
        sHMessage = sHMessage & "Click the blue arrow buttons above left to change months" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "On the left hand side of the screen you can" & Chr(13)
        sHMessage = sHMessage & "click on a day to display the day's list (on the right hand side)" & Chr(13)
        sHMessage = sHMessage & "or double-click to go to 'Day view' for the day concerned" & Chr(13)

        sHMessage = sHMessage & "(Hint : You might have to click once before double-clicking)" & Chr(13)
        sHMessage = sHMessage & "" & Chr(13)
        sHMessage = sHMessage & "On the right hand side of the screen you can click on a" & Chr(13)
        sHMessage = sHMessage & "student to jump to their appointment on the 'Day View' screen" & Chr(13)

        MsgBox(sHMessage)
    End Sub
#End Region

#Region " chkBefore_CheckedChanged "
    ''' <summary>
    ''' Returns at once while bSetting is set, so those check changes are never saved. Otherwise it
    ''' stores the new state as "True" or "False" in sAppDetails(9), saves the [Before_complete]
    ''' field for record lRecid, and updates grid row iAppRow.
    ''' </summary>
    Private Sub chkBefore_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBefore.CheckedChanged
        If bSetting Then Exit Sub
        If chkBefore.Checked = False Then
            sAppDetails(9) = "False"
            Dim odb As WDABase = New WDABase

            odb.save_appointment(lRecid, "[Before_complete]")
            odb.Dispose()
            ' Column 4 shows "Button On" while the task is not done, and column 15 keeps the flag
            ' as text.
            vsfDay.Cell(iAppRow, 4).SetImage("Button On")
            vsfDay.Cell(iAppRow, 15).Text = "False"
        Else
            sAppDetails(9) = "True"
            Dim odb As WDABase = New WDABase

            odb.save_appointment(lRecid, "[Before_complete]")
            odb.Dispose()
            vsfDay.Cell(iAppRow, 4).SetImage("Button Off")
            vsfDay.Cell(iAppRow, 15).Text = "True"
        End If
        ' Alarms are reloaded after every save so they reflect the new state.
        load_alarms()
    End Sub
#End Region

#Region " chkAfter_CheckStateChanged "
    ''' <summary>
    ''' Same pattern as chkBefore, using sAppDetails(13), image column 5, text column 16 and the
    ''' [After_complete] field. Here the grid is updated before the save.
    ''' </summary>
    Private Sub chkAfter_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAfter.CheckStateChanged
        If bSetting Then Exit Sub
        If chkAfter.Checked = False Then
            sAppDetails(13) = "False"
            vsfDay.Cell(iAppRow, 5).SetImage("Button On")
            vsfDay.Cell(iAppRow, 16).Text = "False"
        Else
            sAppDetails(13) = "True"
            vsfDay.Cell(iAppRow, 5).SetImage("Button Off")
            vsfDay.Cell(iAppRow, 16).Text = "True"
        End If
        Dim odb As WDABase = New WDABase

        odb.save_appointment(lRecid, "[After_complete]")
        odb.Dispose()
        load_alarms()
    End Sub
#End Region

#Region " vsfmonth_Click "
    ''' <summary>
    ''' Shows the clicked day's appointment lines in the right-hand lists.
    ''' </summary>
    Private Sub vsfmonth_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles vsfmonth.Click
        Dim iRow As Integer
        Dim iCol As Integer
        iRow = vsfmonth.MouseRow
        iCol = vsfmonth.MouseCol()
        display_day(iRow, iCol)
    End Sub
#End Region

#Region " vsfmonth_DoubleClick "
    Private Sub vsfmonth_DoubleClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles vsfmonth.DoubleClick
        Dim iCol As Integer
        Dim iRow As Integer
        Dim i As Integer
        Dim iyear As Integer
        Dim imonth As Integer
        iyear = Val(Format(cDatenow, "yyyy"))
        imonth = Val(Format(cDatenow, "MM"))
        iRow = vsfmonth.MouseRow
        ' An odd-row click lands on a day-number image, so it is moved to the text row below,
        ' which is the row stored in iMonthslots.
        If iRow = 1 Then
            iRow = 2
        ElseIf iRow = 3 Then
            iRow = 4
        ElseIf iRow = 5 Then
            iRow = 6
        ElseIf iRow = 7 Then
            iRow = 8
        ElseIf iRow = 9 Then
            iRow = 10
        End If
        iCol = vsfmonth.MouseCol()
        ' If the cell belongs to no day, sDatenow keeps its previous value and that day opens.
        For i = 1 To 31
            If iMonthslots(i, 0) = iRow And iMonthslots(i, 1) = iCol Then
                sDatenow = CStr(i) & "/" & CStr(imonth) & "/" & CStr(iyear)
                sDatenow = Format(CDate(sDatenow), "dd/MM/yyyy")
                Exit For
            End If
        Next i
        cDatenow = CDate(sDatenow)
        Label17.Text = sDatenow
        TabControl1.SelectedTab = TabPage1
        setup_vsfday()
        show_appointments()
        ' No student is chosen from a double-click, so every editing control starts disabled.
        txtStudent.Enabled = False
        cmbNotified.Enabled = False
        cmbPurpose.Enabled = False
        txtBefore.Enabled = False
        txtAfter.Enabled = False
        txtDetails.Enabled = False
        chkAfter.Enabled = False
        chkBefore.Enabled = False
        cmdEmail.Enabled = False
        cmdPrint.Enabled = False
        cmdDelete.Enabled = False
        txtDateafter.Enabled = False
    End Sub
#End Region

#Region " vsfmonth_Enter "
    Private Sub vsfmonth_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles vsfmonth.Enter
        Dim iCol As Integer
        Dim iRow As Integer
        iRow = vsfmonth.ActiveCell.Row
        iCol = vsfmonth.ActiveCell.Col
        ' Refreshes the lists only when the active cell holds more than three characters of text.
        If Len(vsfmonth.Cell(iRow, iCol).Text) > 3 Then
            display_day(iRow, iCol)
        End If
    End Sub
#End Region

#Region " update_colours "
    ''' <summary>
    ''' Applies the chosen back colour to the form and its three tab pages, and the chosen fore
    ''' colour to Label1.
    ''' </summary>
    Private Sub update_colours()
        Me.BackColor = lchosenbackcolour
        Label1.ForeColor = lchosenforecolour
        TabPage1.BackColor = lchosenbackcolour
        TabPage2.BackColor = lchosenbackcolour
        TabPage3.BackColor = lchosenbackcolour

    End Sub
#End Region

#Region " cmdDelete_Click "
    ''' <summary>
    ''' After confirmation, deletes the selected appointment's rows starting at iAppRow. Each
    ''' following row whose column 1 still holds the same student name is also deleted, and the loop
    ''' stops at the first other name or the grid's last row. For example, with iAppRow 3, "Smith"
    ''' in rows 3 and 4 and another name in row 5, the record ids in column 14 of rows 3 and 4 are
    ''' deleted and both rows are blanked.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim rowloop As Integer
        Dim colloop As Integer
        Dim istillthere As Integer
        Dim irowa As Integer
        Dim imsg As Integer
        Dim sStudent As String
        If txtStudent.Text = "" Then Exit Sub
        sStudent = txtStudent.Text
        istillthere = 0
        imsg = MsgBox("Are you SURE that you wish to delete this appointment for " & txtStudent.Text, MsgBoxStyle.YesNo)
        If imsg = MsgBoxResult.Yes Then
            Try
                istillthere = 0
                irowa = iAppRow - 1
                Do While istillthere = 0
                    irowa = irowa + 1
                    If vsfDay.Cell(irowa, 1).Text = sStudent Then
                        Dim odata As WDABase = New WDABase
                        odata.delete_appointment(Val(vsfDay.Cell(irowa, 14).Text))
                        odata.Dispose()
                        For colloop = 1 To vsfDay.Cols - 1
                            vsfDay.Cell(irowa, colloop).Text = ""
                        Next
                    Else
                        istillthere = -1
                    End If
                    If irowa = vsfDay.Rows - 1 Then
                        istillthere = -1
                    End If
                Loop
                ' After deletion nothing is selected, so the editing controls are disabled.
                clear_appointment()
                iAppRow = 0
                sThiskid = ""
                txtStudent.Enabled = False
                cmbNotified.Enabled = False
                cmbPurpose.Enabled = False
                txtBefore.Enabled = False
                txtAfter.Enabled = False
                txtDetails.Enabled = False
                chkAfter.Enabled = False
                chkBefore.Enabled = False
                cmdEmail.Enabled = False
                cmdPrint.Enabled = False
                cmdDelete.Enabled = False
                txtDateafter.Enabled = False
                vsfDay.Enabled = False
                vsfDay.Enabled = True
            Catch
                ' Any failure shows a message and leaves the selection and controls as they were.
                MsgBox("An error occured in attempting to delete this appointment")
            End Try
        End If
    End Sub
#End Region

#Region " Timer1_Tick "
    ''' <summary>
    ''' Runs once per start: it turns itself off and re-enables vsfDay.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        vsfDay.Enabled = True
    End Sub
#End Region
End Class
