' Shows one user's appointments for a single day in a grid whose rows are time slots, and lets the
' user step from day to day, pick a slot to view or enter an appointment, and delete appointments.
' Load fixes the day and its week's Monday, reads stored defaults for the slot times and the
' pipe-separated option lists, fills the combo boxes and disables the entry controls until a slot
' is chosen. setup_vsfday rebuilds the grid rows from the day's configured times, and
' show_appointments then fills the matching rows from the Appointments table; each caller here
' runs them in that order. Form-level fields hold the displayed day, the selected row that
' display_appointment reads, and the span of a mouse drag.
Imports System.Data.OleDb

Partial Public Class frmFISchedule
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdHide As System.Windows.Forms.Button
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdEmail As System.Windows.Forms.Button
    Friend WithEvents txtDateafter As System.Windows.Forms.TextBox
    Friend WithEvents chkAfter As System.Windows.Forms.CheckBox
    Friend WithEvents chkBefore As System.Windows.Forms.CheckBox
    Friend WithEvents cmbNotified As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPurpose As System.Windows.Forms.ComboBox
    Friend WithEvents txtAfter As System.Windows.Forms.TextBox
    Friend WithEvents txtBefore As System.Windows.Forms.TextBox
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents txtStudent As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents vsfDay As FlexCell.Grid
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents grdAlarms As FlexCell.Grid
    Friend WithEvents txtDays As System.Windows.Forms.TextBox
    Friend WithEvents cmbOthers As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbUsers As System.Windows.Forms.ComboBox
    Friend WithEvents cmdJump As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents cmdRepeat As System.Windows.Forms.Button

    ''' <summary>
    ''' cDatenow is the day on screen; sDatenow is the same day as dd/MM/yyyy text, which is what
    ''' the appointment query matches.
    ''' </summary>
    Dim cDatenow As Date
    ''' <summary>
    ''' sMondatenow holds the Monday of today's week, or the following Monday when today is a
    ''' weekend.
    ''' </summary>
    Dim sDatenow, sMondatenow As String
    ''' <summary>
    ''' Option lists are kept as text in which each item is followed by a pipe, for example "By
    ''' email|By phone|".
    ''' </summary>
    Dim sPurposes, sNotified, sOthers As String
    ''' <summary>
    ''' Grid row that display_appointment shows; set before each call to it.
    ''' </summary>
    Dim iAppRow As Integer
    ''' <summary>
    ''' Raised only around the display_appointment calls made from a grid click.
    ''' </summary>
    Dim bSetting As Boolean
    ''' <summary>
    ''' When not empty, show_appointments opens the slot whose time text begins this value, then
    ''' clears it.
    ''' </summary>
    Dim sThiskid As String
    Dim slUsername As String
    ''' <summary>
    ''' iRowFirst is set on mouse down and iRowLast on mouse up; either can be -1 when the pointer
    ''' is outside the rows.
    ''' </summary>
    Dim iRowFirst, iRowLast As Integer

    Private Sub frmFISchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form always opens on today, whatever day was shown before.
        cDatenow = Date.Today
        ' Get username
        slUsername = sUsername
        ' The shared sAppuser is pointed at the same user as this form.
        sAppuser = slUsername
        Me.Label1.Text = "Appointment Schedule for " & slUsername

        ' The first three characters of this label are matched against "Mon" to "Sun" here and
        ' again in setup_vsfday, so the day text must begin with that abbreviation.
        Me.Label2.Text = Theday(cDatenow)
        sDatenow = Format(cDatenow, "dd/MM/yyyy").ToString

        ' Steps back to Monday on weekdays, for example Wednesday minus 2 days; Saturday plus 2
        ' and Sunday plus 1 give the next Monday. Text matching no case leaves sMondatenow
        ' unchanged.
        Select Case sLeft(Me.Label2.Text, 3)
            Case "Mon"
                sMondatenow = sDatenow
            Case "Tue"
                sMondatenow = DateAdd("d", -1, CDate(sDatenow))
            Case "Wed"
                sMondatenow = DateAdd("d", -2, CDate(sDatenow))
            Case "Thu"
                sMondatenow = DateAdd("d", -3, CDate(sDatenow))
            Case "Fri"
                sMondatenow = DateAdd("d", -4, CDate(sDatenow))
            Case "Sat"
                sMondatenow = DateAdd("d", 2, CDate(sDatenow))
            Case "Sun"
                sMondatenow = DateAdd("d", 1, CDate(sDatenow))
        End Select

        ' Only the Day choice builds and fills the day grid here; the Week and Month choices just
        ' select their tab.
        Select Case get_default("Schedule display")
            Case "Week"
                TabControl1.SelectedTab = TabPage2
            Case "Month"
                TabControl1.SelectedTab = TabPage3
            Case Else
                TabControl1.SelectedTab = TabPage1
                setup_vsfday()
                show_appointments()
        End Select

        sPurposes = get_default("Purposes")
        ' An empty stored list falls back to a built-in one, written with a trailing pipe so the
        ' loader can split it.
        If sPurposes = "" Then
            sPurposes = "Initial interview" & "|"
        End If
        load_purposes()
        sNotified = get_default("Notified")
        If sNotified = "" Then
            sNotified = "By email" & "|" & "By phone" & "|" & "In person" & "|" & "Not notified" & "|"
        End If
        load_notified()
        sOthers = get_default("Others")
        If sOthers = "" Then
            sOthers = "Planning meeting" & "|"
        End If
        load_others()
        ' Entry controls stay disabled until a slot is clicked.
        clear_appointment()
        Me.txtStudent.Enabled = False
        Me.cmbNotified.Enabled = False
        Me.cmbPurpose.Enabled = False
        Me.txtBefore.Enabled = False
        Me.txtAfter.Enabled = False
        Me.txtDetails.Enabled = False
        Me.chkAfter.Enabled = False
        Me.chkBefore.Enabled = False
        Me.cmdEmail.Enabled = False
        Me.cmdPrint.Enabled = False
        Me.cmdDelete.Enabled = False
        Me.txtDateafter.Enabled = False

        update_colours()

        load_alarms()

        ' The 22nd character of sRights (Mid counts from 1) decides whether the user list is
        ' offered.
        If Mid(sRights, 22, 1) = "1" Then
            load_users()
        Else
            Me.cmbUsers.Visible = False
            Me.Label20.Visible = False
        End If

        ' Remove any dummy appointment
        Dim appearance As New WDABase
        appearance.SQL = "Delete * from [Appointments] where [Student_ID] = -999"
        appearance.InitialiseCommand()
        appearance.ExecuteStoredProcedure()
        appearance.Dispose()

        ' More than one row means load_alarms left at least one row below the first, which
        ' triggers the prompt.
        If Me.grdAlarms.Rows > 1 Then
            Dim Reply As Integer
            Reply = MsgBox("One or more tasks are due within the next " & txtDays.Text & " days." & Chr(13) & "Do you wish to view them?", MsgBoxStyle.YesNo)
            If Reply = MsgBoxResult.Yes Then
                Me.TabControl1.SelectedTab = Me.TabPage4
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called on every size change, including the ones this handler causes itself.
    ''' </summary>
    Private Sub frmFISchedule_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Position and size come only from frmFIMain, so any resize by the user is undone and the
        ' form stays at the top left.
        ' A maximized MDI child already fills the main form; resizing it again loops on Mono.
        If Me.WindowState = FormWindowState.Maximized Then Exit Sub
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmFIMain.Width - 10
        ' The height leaves room for the main form's top panel and menu strip plus a 40-pixel
        ' margin.
        Me.Height = frmFIMain.Height - frmFIMain.Panel1.Height - frmFIMain.MenuStrip1.Height - 40
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Moves forward one day; the string form must be refreshed as well because the query uses
        ' sDatenow, not cDatenow.
        cDatenow = DateAdd(DateInterval.Day, 1, cDatenow)
        sDatenow = Format(cDatenow, "dd/MM/yyyy").ToString
        Me.Label2.Text = Theday(cDatenow)
        setup_vsfday()
        show_appointments()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Moves back one day, keeping cDatenow, sDatenow and the label in step before the grid is
        ' rebuilt.
        cDatenow = DateAdd(DateInterval.Day, -1, cDatenow)
        sDatenow = Format(cDatenow, "dd/MM/yyyy").ToString
        Me.Label2.Text = Theday(cDatenow)

        setup_vsfday()
        show_appointments()
    End Sub

    ''' <summary>
    ''' Rebuilds the day grid, leaving one empty row per configured time for show_appointments to
    ''' fill.
    ''' </summary>
    Private Sub setup_vsfday()
        'Setup vsFlex grid for day display
        Dim i, k As Integer
        Dim sLine As String

        With vsfDay
            ' Wipes every cell, text and images, so no appointment from the previous day survives.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()

            ' Load button graphics
            .Images.Add(PictureBox1.Image, "Button On")
            .Images.Add(PictureBox2.Image, "Button Off")

            ' Column widths
            .Cols = 18
            .Column(0).Width = 100
            .Column(1).Width = 460
            .Column(2).Width = 70
            .Column(3).Width = 200
            .Column(4).Width = 65
            .Column(5).Width = 65
            For i = 6 To 17
                .Column(i).Width = 0
            Next i
            Me.vsfDay.Width = 1014

            ' Adjust width of grid to fit form if the form is narrower
            If Me.vsfDay.Width > Me.Width Then
                Me.vsfDay.Width = Me.Width - 20
            End If

            ' Centre 'before' and 'after' columns
            .Column(4).Alignment = FlexCell.AlignmentEnum.CenterCenter
            .Column(5).Alignment = FlexCell.AlignmentEnum.CenterCenter
            For i = 6 To 17
                .Column(i).Width = 0
            Next i

            ' Add the column headings
            .Cell(0, 0).Text = "Time"
            .Cell(0, 1).Text = "Student"
            .Cell(0, 2).Text = "Class"
            .Cell(0, 3).Text = "Purpose"
            .Cell(0, 4).Text = "Before"
            .Cell(0, 5).Text = "After"

            ' Setup the list of times

            ' Get the appropriate times for the specific day
            sLine = ""
            ' Only the heading row is kept; the loop below adds one row per time.
            .Rows = 1
            Select Case sLeft(Me.Label2.Text, 3)
                Case "Mon"
                    sLine = get_default("Monday times")
                Case "Tue"
                    sLine = get_default("Tuesday times")
                Case "Wed"
                    sLine = get_default("Wednesday times")
                Case "Thu"
                    sLine = get_default("Thursday times")
                Case "Fri"
                    sLine = get_default("Friday times")
                Case "Sat"
                    sLine = get_default("Saturday times")
                Case "Sun"
                    sLine = get_default("Sunday times")
            End Select

            ' No configured times for this day leaves a grid holding only the heading row.
            If sLine = "" Then GoTo setup_vsfday_end
            ' Splits on pipes, for example "09:00|09:30|" gives rows "09:00" and "09:30"; any text
            ' after the last pipe is not added.
            k = InStr(sLine, "|")
            Do While k > 0
                .Rows = .Rows + 1
                .Cell(.Rows - 1, 0).Text = sLeft(sLine, k - 1)
                sLine = sRight(sLine, Len(sLine) - k)
                k = InStr(sLine, "|")
            Loop
setup_vsfday_end:
        End With
        ' Scrolls back to the first time slot.
        vsfDay.TopRow = 1
    End Sub

    ''' <summary>
    ''' Fills the prepared slot rows with the current user's appointments for sDatenow, then updates
    ''' the count and the optional hiding of empty slots.
    ''' </summary>
    Private Sub show_appointments()
        'At this point show any appointments for today
        Dim i, x, iRow, iCount As Integer
        Dim sCostaid As String
        Dim appearances As New WDABase
        Dim appearance As DataTable
        Dim thisAppearance As DataRow

        Label2.Text = Theday(cDatenow)

        iCount = 0
        Try
            appearances.OpenConnection()
            ' Both the date and the user name must match exactly as text; the name has its
            ' apostrophes doubled.
            appearances.SQL = "Select * from [Appointments] where [Appointment_date] = '" & Me.sDatenow & "' and [User] = '" & twinapostrophes(slUsername) & "'"
            appearances.InitialiseCommand()
            appearances.InitialiseDataAdapter()
            appearance = New DataTable
            appearances.FillDataTable(appearance)
            If appearance.Rows.Count > 0 Then
                iCount = appearance.Rows.Count
                For x = 0 To appearance.Rows.Count - 1
                    thisAppearance = appearance.Rows(x)
                    For iRow = 1 To Me.vsfDay.Rows - 1
                        ' An appointment goes into every row whose trimmed time equals the
                        ' record's time field; a record whose time matches no slot is still
                        ' counted but not shown.
                        If Trim(Me.vsfDay.Cell(iRow, 0).Text) = Trim("" & thisAppearance(2)) Then
                            Me.vsfDay.Cell(iRow, 0).Text = "" & thisAppearance(2)
                            Me.vsfDay.Cell(iRow, 1).Text = "" & thisAppearance(3)
                            Me.vsfDay.Cell(iRow, 2).Text = "" & thisAppearance(16)
                            Me.vsfDay.Cell(iRow, 3).Text = "" & thisAppearance(6)
                            ' The "Button On" image marks a Before or After flag whose text is
                            ' "False"; any other value leaves the cell without an image.
                            If "" & thisAppearance(9).ToString = "False" Then
                                Me.vsfDay.Cell(iRow, 4).SetImage("Button On")
                            End If
                            If "" & thisAppearance(13).ToString = "False" Then
                                Me.vsfDay.Cell(iRow, 5).SetImage("Button On")
                            End If
                            ' Hidden columns keep the raw fields: 14 holds field 0, the id used
                            ' when deleting, and 15 and 16 hold the two flags as text.
                            Me.vsfDay.Cell(iRow, 6).Text = "" & thisAppearance(4).ToString
                            Me.vsfDay.Cell(iRow, 7).Text = "" & thisAppearance(5)
                            Me.vsfDay.Cell(iRow, 8).Text = "" & thisAppearance(7)
                            Me.vsfDay.Cell(iRow, 9).Text = "" & thisAppearance(8)
                            Me.vsfDay.Cell(iRow, 10).Text = "" & thisAppearance(10)
                            Me.vsfDay.Cell(iRow, 11).Text = "" & thisAppearance(11)
                            Me.vsfDay.Cell(iRow, 12).Text = "" & thisAppearance(12)
                            Me.vsfDay.Cell(iRow, 13).Text = "" & thisAppearance(1)
                            Me.vsfDay.Cell(iRow, 14).Text = "" & thisAppearance(0).ToString
                            Me.vsfDay.Cell(iRow, 15).Text = "" & thisAppearance(9).ToString
                            Me.vsfDay.Cell(iRow, 16).Text = "" & thisAppearance(13).ToString
                        End If
                    Next
                Next
            End If
            appearances.Dispose()
        Catch exOLEDb As OleDbException
            ' OleDb errors are rethrown as a plain Exception with the same message and inner
            ' exception.
            Throw New Exception(exOLEDb.Message, exOLEDb.InnerException)
        End Try

        ' The count is the number of records returned, not the number of rows filled.
        Me.lblCount.Text = "" & iCount.ToString & " interviews listed"

        ' While the button offers "Display all time slots", empty slots are collapsed to height 0;
        ' with no appointments, row heights are left as they are.
        If Me.cmdHide.Text = "Display all time slots" And iCount > 0 Then
            For i = 1 To Me.vsfDay.Rows - 1
                If Me.vsfDay.Cell(i, 1).Text = "" Then
                    Me.vsfDay.Row(i).Height = 0
                Else
                    Me.vsfDay.Row(i).Height = 20
                End If
            Next i
        End If

        ' The entry panel is cleared before any slot is reselected.
        clear_appointment()
        x = 0
        If sThiskid <> "" Then
            ' Make sure the system doesn't fall over if the parameter isn't set (because there are no appointments)
            For i = 1 To vsfDay.Rows - 1
                sCostaid = Me.vsfDay.Cell(i, 0).Text
                ' A slot matches when its time text equals the start of sThiskid, for example slot
                ' "10:00" against a value beginning "10:00"; the first match wins.
                If sCostaid = sLeft(sThiskid, Len(sCostaid)) Then
                    x = i
                    GoTo show_appointments_setup
                End If
            Next i
        End If
show_appointments_setup:
        ' With no match x stays 0, nothing is opened and sThiskid keeps its value.
        If x > 0 Then
            iAppRow = x
            display_appointment()
            sThiskid = ""
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Add, change or delete purposes
        frmFIPopup.sPurpose = "Purposes"
        frmFIPopup.sList = sPurposes
        frmFIPopup.setup()
        frmFIPopup.ShowDialog()
        sPurposes = frmFIPopup.sList
        load_purposes()
    End Sub

    ''' <summary>
    ''' Fills the purpose box from sPurposes with the same pipe split as the time slots, so an item
    ''' after the last pipe is left out.
    ''' </summary>
    Private Sub load_purposes()
        Dim k As Integer
        Dim sLine As String

        With cmbPurpose
            .Items.Clear()
            sLine = sPurposes
            k = InStr(sLine, "|")
            Do While k > 0
                .Items.Add(sLeft(sLine, k - 1))
                sLine = sRight(sLine, Len(sLine) - k)
                k = InStr(sLine, "|")
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Same pipe split as load_purposes, applied to sOthers.
    ''' </summary>
    Private Sub load_others()
        Dim k As Integer
        Dim sLine As String

        With cmbOthers
            .Items.Clear()
            sLine = sOthers
            k = InStr(sLine, "|")
            Do While k > 0
                .Items.Add(sLeft(sLine, k - 1))
                sLine = sRight(sLine, Len(sLine) - k)
                k = InStr(sLine, "|")
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Same pipe split as load_purposes, applied to sNotified.
    ''' </summary>
    Private Sub load_notified()
        Dim k As Integer
        Dim sLine As String

        With cmbNotified
            .Items.Clear()
            sLine = sNotified
            k = InStr(sLine, "|")
            Do While k > 0
                .Items.Add(sLeft(sLine, k - 1))
                sLine = sRight(sLine, Len(sLine) - k)
                k = InStr(sLine, "|")
            Loop
        End With
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Add, change or delete notifications
        frmFIPopup.sPurpose = "Notifications"
        frmFIPopup.sList = sNotified
        frmFIPopup.setup()
        frmFIPopup.ShowDialog()
        sNotified = frmFIPopup.sList
        load_notified()

    End Sub

    ''' <summary>
    ''' MouseRow is -1 when the press is below or outside the rows.
    ''' </summary>
    Private Sub vsfDay_MouseDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsfDay.MouseDown
        ' Default is to select a row to display/input data to 
        iRowFirst = vsfDay.MouseRow
    End Sub

    Private Sub vsfDay_MouseUp(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsfDay.MouseUp
        Dim bDone As Boolean
        Dim i As Integer
        Dim k As Integer
        Dim iRow As Integer
        Dim lTempAppID As Long
        Dim iHold As Integer

        ' A right click deletes; any other button selects.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'Delete the appointment
            iRow = vsfDay.MouseRow
            If iRow > 0 Then
                ' Hidden column 14 holds the appointment id; an empty or zero value means the slot
                ' is free, so nothing happens.
                lTempAppID = Val(vsfDay.Cell(iRow, 14).Text)
                If lTempAppID > 0 Then
                    Dim Reply As Integer
                    Reply = MsgBox("Delete this appointment for " & vsfDay.Cell(iRow, 1).Text & "?", MsgBoxStyle.YesNo)
                    If Reply = MsgBoxResult.Yes Then
                        Dim sStudent As String
                        sStudent = vsfDay.Cell(iRow, 1).Text
                        ' Starts one row above, so the first pass of the loop tests the clicked
                        ' row itself.
                        i = iRow - 1
                        bDone = False
                        Do Until bDone
                            i = i + 1
                            ' Deletion runs from the clicked row down through consecutive rows
                            ' of the clicked row's student. It stops at the first different row
                            ' or the grid's last row.
                            If vsfDay.Cell(i, 1).Text = sStudent Then
                                Dim app As New WDABase
                                ' Each row is deleted by its own id, for example rows 10:00 and
                                ' 10:30 for the same student are both removed, and the loop stops
                                ' at an 11:00 row for someone else.
                                app.delete_appointment(Val(vsfDay.Cell(i, 14).Text))
                                app.Dispose()
                                ' Column 0 is left alone, so the time slot stays and only its
                                ' appointment is blanked.
                                For k = 1 To vsfDay.Cols - 1
                                    vsfDay.Cell(i, k).Text = ""
                                Next k
                            Else
                                bDone = True
                            End If
                            If i = vsfDay.Rows - 1 Then
                                bDone = True
                            End If

                        Loop
                        clear_appointment()
                    End If
                End If
            End If
        Else
            ' Clicked on a row so display the appointment for that line if any
            iRowLast = vsfDay.MouseRow
            ' A MouseRow of -1 is treated as the last row, so a drag pressed or released below the
            ' grid runs to the end.
            If iRowLast = -1 Then
                iRowLast = vsfDay.Rows - 1
            End If
            If iRowFirst = -1 Then iRowFirst = vsfDay.Rows - 1
            ' A drag made upward is swapped, for example pressed on 7 and released on 3 becomes 3
            ' to 7.
            If iRowLast < iRowFirst Then
                iHold = iRowFirst
                iRowFirst = iRowLast
                iRowLast = iHold
            End If
            If iRowFirst = iRowLast Then
                ' Single row selected
                iRow = iRowFirst
                bSetting = True
                ' Row 0 is the heading row, so a click there shows nothing.
                If iRow > 0 Then
                    iAppRow = iRow
                    ' Tell the entry routine to call this row
                    display_appointment()
                    If txtStudent.Text = "" Then
                        txtStudent.Focus()
                    End If
                End If
                bSetting = False
            Else
                ' Multiple rows selected
                ' Look for a line with an appointment on it
                bDone = False
                ' The first row in the range that has a student is shown, and the range collapses
                ' to that single row.
                For i = iRowFirst To iRowLast
                    If "" & vsfDay.Cell(i, 1).Text <> "" Then
                        iRow = i
                        bSetting = True
                        If iRow > 0 Then
                            iAppRow = iRow
                            ' Tell the entry routine to call this row
                            display_appointment()
                            If txtStudent.Text = "" Then
                                txtStudent.Focus()
                            End If
                        End If
                        bSetting = False
                        bDone = True
                        Exit For
                    End If
                Next
                If bDone Then
                    iRowFirst = iRow
                    iRowLast = iRow
                Else
                    ' Set focus to the student name field if the time slot is empty
                    iAppRow = iRowFirst
                    display_appointment()
                    Me.txtStudent.Enabled = True
                    Me.txtStudent.Focus()
                End If
            End If
        End If
    End Sub

End Class
