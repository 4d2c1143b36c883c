' Prints the week, day, single-appointment and alarm views, builds the alarm list and user list,
' and handles jumps to the student form for the appointment schedule form. The four print handlers
' each build a C1PrintDocument with the same millimetre page setup, site-name header and
' printing-date footer, render plain text lines between StartDoc and EndDoc, and then call Print.
' Much of the state is shared with the rest of the form: slUsername selects whose appointments are
' read, sAppDetails holds the current appointment's fields, iRowFirst and iRowLast mark the
' selected day rows, and bSetting is set around programmatic changes so that the TextChanged
' handlers ignore them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview 'at the top with the other imports
Imports C1.Common
Imports System.Data

Partial Public Class frmFISchedule
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents Label12 As System.Windows.Forms.Label
#End Region 
	
	''' <summary>
	''' Record id of the current appointment; cmbOthers_TextChanged sets it after each save and
	''' copies it into day-grid column 14 and sAppDetails(0).
	''' </summary>
	Public lRecid As Object
	
    ''' <summary>
    ''' The week grid keeps two columns per day, so for day J the time is in column 2J-2 and the
    ''' appointment text in 2J-1 (J=3 uses columns 4 and 5). A day's heading comes from row 0 of its
    ''' text column and is printed only once, and only if that day has at least one non-blank
    ''' appointment; bprint tracks this per day.
    ''' </summary>
    Private Sub cmdPrintweek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintweek.Click
        Dim sline As String
        Dim I, J As Integer
        Dim bprint As Boolean
        Dim cp As C1PrintDocument
        cp = New C1PrintDocument
        ' A site name whose first 22 characters match the demonstration name blocks printing
        ' before any document setup is done.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not send emails from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            Exit Sub
        End If
        ' Every length set after this line is in millimetres, so header and footer are each 20 mm
        ' high.
        cp.DefaultUnit = UnitTypeEnum.Mm
        cp.PageHeader.Height = 20
        cp.PageFooter.Height = 20
        cp.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cp.PageHeader.RenderText.Text = sSitename
        cp.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cp.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center
        cp.PageFooter.RenderText.Text = "Date of printing : " & Format(Date.Today, "dd/MM/yyyy")
        cp.StartDoc()
        sline = "The following list is of appointments for the week beginning " & Label13.Text & " for " & slUsername
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        cp.RenderBlockText(" ")
        For J = 1 To 7
            bprint = False
            For I = 1 To vsfWeek.Rows - 1
                If vsfWeek.Cell(I, (2 * J) - 1).Text <> "" Then
                    If bprint = False Then
                        bprint = True
                        sline = vsfWeek.Cell(0, (2 * J) - 1).Text
                        cp.RenderBlockText(sline)
                        cp.RenderBlockText(" ")
                    End If
                    ' The time is padded to exactly 15 characters by appending 15 spaces and
                    ' keeping the left 15, so "09:00" becomes "09:00" followed by 10 spaces before
                    ' the appointment text.
                    sline = sLeft(vsfWeek.Cell(I, (2 * J) - 2).Text & Space(15), 15) & vsfWeek.Cell(I, (2 * J) - 1).Text
                    cp.RenderBlockText(sline)
                End If
            Next I
            If bprint = True Then cp.RenderBlockText(" ")
        Next J

        cp.RenderBlockText(" ")
        ' Keeps Label12's text up to and including its first space, so a label reading "5
        ' appointments" contributes "5 ".
        sline = "Number of appointments : " & sLeft(Label12.Text, InStr(Label12.Text, " "))

        cp.RenderBlockText(sline)
        cp.EndDoc()
        cp.Print(True)
    End Sub

    ''' <summary>
    ''' Prints the day grid, where column 0 is the time, column 1 the name and column 2 the class;
    ''' rows with a blank name are skipped, and the total comes from lblCount the same way the week
    ''' printout uses Label12.
    ''' </summary>
    Private Sub cmdPrintday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintday.Click
        Dim sline As String
        Dim I As Integer
        Dim cp As C1PrintDocument
        cp = New C1PrintDocument
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            Exit Sub
        End If
        cp.DefaultUnit = UnitTypeEnum.Mm
        cp.PageHeader.Height = 20
        cp.PageFooter.Height = 20
        cp.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cp.PageHeader.RenderText.Text = sSitename
        cp.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cp.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center
        cp.PageFooter.RenderText.Text = "Date of printing : " & Format(Date.Today, "dd/MM/yyyy")
        cp.StartDoc()
        sline = "The following list is of appointments for " & Label2.Text & " for " & slUsername
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        cp.RenderBlockText(" ")
        For I = 1 To vsfDay.Rows - 1
            If vsfDay.Cell(I, 1).Text <> "" Then
                sline = sLeft(vsfDay.Cell(I, 0).Text & Space(15), 15) & vsfDay.Cell(I, 1).Text & "  " & vsfDay.Cell(I, 2).Text
                cp.RenderBlockText(sline)
            End If
        Next I

        cp.RenderBlockText(" ")
        sline = "Number of appointments : " & sLeft(lblCount.Text, InStr(lblCount.Text, " "))
        cp.RenderBlockText(sline)
        cp.EndDoc()
        cp.Print(True)
    End Sub

    ''' <summary>
    ''' Prints one appointment from the edit controls in a fixed order: header fields, then prior
    ''' arrangements with chkBefore's completion, details, and follow-up with its due date and
    ''' chkAfter's completion.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim sline As String
        Dim cp As C1PrintDocument
        cp = New C1PrintDocument
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not send emails from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            Exit Sub
        End If
        cp.DefaultUnit = UnitTypeEnum.Mm
        cp.PageHeader.Height = 20
        cp.PageFooter.Height = 20
        cp.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cp.PageHeader.RenderText.Text = sSitename
        cp.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cp.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center
        cp.PageFooter.RenderText.Text = "Date of printing : " & Format(Date.Today, "dd/MM/yyyy")

        cp.StartDoc()
        sline = "Appointment details for " & slUsername
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        sline = "Student : " & txtStudent.Text
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        sline = "Class : " & lblClass.Text
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        sline = "Date : " & lblDate.Text
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        sline = "Time : " & lblTime.Text
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        sline = "Purpose : " & cmbPurpose.Text
        cp.RenderBlockText(sline)
        sline = "Notified : " & cmbNotified.Text
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        sline = "Prior Arrangements : "
        cp.RenderBlockText(sline)
        ' Section headings always print, but an empty text box adds no body line beneath its
        ' heading.
        If txtBefore.Text <> "" Then
            sline = txtBefore.Text
            cp.RenderBlockText(sline)
        End If
        cp.RenderBlockText(" ")
        If chkBefore.Checked Then
            sline = "Complete : Yes"
        Else
            sline = "Complete : No"
        End If
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        sline = "Appointment details : "
        cp.RenderBlockText(sline)
        If txtDetails.Text <> "" Then
            sline = txtDetails.Text
            cp.RenderBlockText(sline)
        End If
        cp.RenderBlockText(" ")
        sline = "Follow up details : "
        cp.RenderBlockText(sline)
        If txtAfter.Text <> "" Then
            sline = txtAfter.Text
            cp.RenderBlockText(sline)
        End If
        cp.RenderBlockText(" ")
        sline = "Date due : " & txtDateafter.Text
        cp.RenderBlockText(sline)
        If chkAfter.Checked Then
            sline = "Complete : Yes"
        Else
            sline = "Complete : No"
        End If
        cp.RenderBlockText(sline)
        cp.EndDoc()

        cp.Print(True)
    End Sub

    ''' <summary>
    ''' Rebuilds grdAlarms from the current user's appointments that have an incomplete before or
    ''' after task. Each record is checked twice, independently, so one appointment can add up to
    ''' two grid rows, one marked "Before : " and one "After : ".
    ''' </summary>
    Private Sub load_alarms()
        Dim iRows As Integer
        Dim ds As DataTable
        Dim dDatein As Date
        Dim iDue As Integer

        With grdAlarms
            ' The grid is cleared at its current size before the column count is reset to six.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Cell(0, 1).Text = "Student"
            .Cell(0, 2).Text = "Class"
            .Cell(0, 3).Text = "Appt Date"
            .Cell(0, 4).Text = "Due Date"
            .Cell(0, 5).Text = "Detail"
            ' Column 0 is zero-width but holds the student index that grdAlarms_DoubleClick reads.
            .Column(0).Width = 0
            .Column(1).Width = 160
            .Column(2).Width = 60
            .Column(3).Width = 100
            .Column(4).Width = 100
            .Column(5).Width = 220
            .ExtendLastCol = True
            ' Only the header row is kept; each qualifying task below appends one row.
            .Rows = 1
        End With

        Dim sWhen As String
        ' A blank stored setting falls back to a 7-day window; the value is also shown in txtDays.
        sWhen = get_default("Alarm days")
        If sWhen = "" Then sWhen = "7"
        txtDays.Text = sWhen


        Dim db As WDABase
        db = New WDABase
        db.OpenConnection()
        ' The username is passed through twinapostrophes before being placed inside the quoted SQL
        ' literal.
        db.SQL = "Select * from [Appointments] where [User] = '" & twinapostrophes(slUsername) & "' and ([Before_complete] = False or [After_complete] = False)"

        db.InitialiseCommand()
        db.InitialiseDataAdapter()

        ds = New DataTable
        db.FillDataTable(ds)
        If ds.Rows.Count > 0 Then
            For iRows = 0 To ds.Rows.Count - 1
                ' The before task's due date is the appointment date itself, so its Appt Date and
                ' Due Date columns show the same value.
                If ds.Rows(iRows).Item(9) = False Then 'before arranged
                    If "" & ds.Rows(iRows).Item(1) <> "" Then
                        ' With Option Strict Off the text is converted to a Date implicitly, and
                        ' text that cannot be read as a date throws here.
                        dDatein = "" & ds.Rows(iRows).Item(1)
                        iDue = DateDiff("d", Date.Today, dDatein)
                        ' A task is listed only when it is due from today through sWhen days ahead
                        ' inclusive: with sWhen "7", a date 5 days ahead gives iDue 5 and is
                        ' listed, yesterday gives -1 and is not, and 8 days ahead is not.
                        ' Non-numeric sWhen makes Val return 0, leaving only tasks due today.
                        If iDue <= Val(sWhen) And iDue > -1 Then
                            grdAlarms.Rows = grdAlarms.Rows + 1
                            grdAlarms.Cell(grdAlarms.Rows - 1, 0).Text = "" & ds.Rows(iRows).Item(4) 'student index
                            grdAlarms.Cell(grdAlarms.Rows - 1, 1).Text = "" & ds.Rows(iRows).Item(3) 'student name
                            grdAlarms.Cell(grdAlarms.Rows - 1, 2).Text = "" & ds.Rows(iRows).Item(16) 'student class
                            grdAlarms.Cell(grdAlarms.Rows - 1, 3).Text = "" & ds.Rows(iRows).Item(1) 'appointment date
                            grdAlarms.Cell(grdAlarms.Rows - 1, 4).Text = "" & ds.Rows(iRows).Item(1) 'appointment due date
                            grdAlarms.Cell(grdAlarms.Rows - 1, 5).Text = "Before : " & ds.Rows(iRows).Item(8) 'appointment detail
                        End If
                    End If
                End If
                ' The after task has its own flag (13), due date (12) and detail (11), while
                ' student and appointment date come from the same columns as the before task.
                If ds.Rows(iRows).Item(13) = False Then 'after arranged
                    If "" & ds.Rows(iRows).Item(12) <> "" Then
                        dDatein = "" & ds.Rows(iRows).Item(12)
                        iDue = DateDiff("d", Date.Today, dDatein)
                        If iDue <= Val(sWhen) And iDue > -1 Then
                            grdAlarms.Rows = grdAlarms.Rows + 1
                            grdAlarms.Cell(grdAlarms.Rows - 1, 0).Text = "" & ds.Rows(iRows).Item(4) 'student index
                            grdAlarms.Cell(grdAlarms.Rows - 1, 1).Text = "" & ds.Rows(iRows).Item(3) 'student name
                            grdAlarms.Cell(grdAlarms.Rows - 1, 2).Text = "" & ds.Rows(iRows).Item(16) 'student class
                            grdAlarms.Cell(grdAlarms.Rows - 1, 3).Text = "" & ds.Rows(iRows).Item(1) 'appointment date
                            grdAlarms.Cell(grdAlarms.Rows - 1, 4).Text = "" & ds.Rows(iRows).Item(12) 'appointment due date
                            grdAlarms.Cell(grdAlarms.Rows - 1, 5).Text = "After : " & ds.Rows(iRows).Item(11) 'appointment detail
                        End If
                    End If
                End If
            Next iRows
        End If
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Fills cmbUsers from column 4 of every Users row, then shows the current user.
    ''' </summary>
    Private Sub load_users()
        cmbUsers.Items.Clear()
        Dim ds As DataTable
        Dim iRows As Integer
        Dim db As WDABase
        db = New WDABase
        db.OpenConnection()
        db.SQL = "Select * from [Users]"
        db.InitialiseCommand()
        db.InitialiseDataAdapter()
        ds = New DataTable
        db.FillDataTable(ds)
        If ds.Rows.Count > 0 Then
            For iRows = 0 To ds.Rows.Count - 1
                cmbUsers.Items.Add(ds.Rows(iRows).Item(4))
            Next iRows
        End If
        db.Dispose()
        ' Setting the combo text raises cmbUsers_TextChanged; bSetting makes that handler return
        ' at once, so loading the list does not trigger a user switch.
        bSetting = True
        cmbUsers.Text = slUsername 'load starting text
        bSetting = False
    End Sub

    ''' <summary>
    ''' The new day count is saved before load_alarms runs, because load_alarms reads the window
    ''' back through get_default rather than from txtDays.
    ''' </summary>
    Private Sub txtDays_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDays.LostFocus
        save_default("Alarm days", txtDays.Text)
        load_alarms()
    End Sub

    ''' <summary>
    ''' Prints the alarm grid as currently loaded, with the heading using the day count from
    ''' txtDays.
    ''' </summary>
    Private Sub cmdPrintAlarms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintAlarms.Click
        Dim sline As String
        Dim cp As C1PrintDocument
        cp = New C1PrintDocument
        cp.DefaultUnit = UnitTypeEnum.Mm
        cp.PageHeader.Height = 20
        cp.PageFooter.Height = 20
        cp.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cp.PageHeader.RenderText.Text = sSitename
        cp.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cp.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center
        cp.PageFooter.RenderText.Text = "Date of printing : " & Format(Date.Today, "dd/MM/yyyy")
        cp.StartDoc()
        sline = "The following list is of tasks due within the next " & txtDays.Text & " days for " & slUsername
        cp.RenderBlockText(sline)
        cp.RenderBlockText(" ")
        cp.RenderBlockText(" ")
        ' The grid control is rendered directly, so the printout follows grdAlarms' current rows
        ' and columns rather than re-querying the database.
        cp.RenderBlockControlSmart(grdAlarms)
        cp.RenderBlockText(" ")
        cp.EndDoc()
        cp.Print(True)
    End Sub

    Private Sub vsfmonth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsfmonth.Load

    End Sub

    ''' <summary>
    ''' The popup's purpose and list must be set before setup and ShowDialog; the edited list is
    ''' read back only after the modal dialog closes and is then used to reload the others list.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        frmFIPopup.sPurpose = "Others"
        frmFIPopup.sList = sOthers
        frmFIPopup.setup()
        frmFIPopup.ShowDialog()
        sOthers = frmFIPopup.sList
        load_others()
    End Sub

    Private Sub cmbOthers_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOthers.DropDownClosed

    End Sub
    Private Sub cmbOthers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOthers.GotFocus
        ' Records the name shown when the combo gains focus, so cmbOthers_TextChanged acts only
        ' when the text moves away from it.
        sDatain = txtStudent.Text
    End Sub

    ''' <summary>
    ''' Assigns a non-student name to every selected day row from iRowFirst to iRowLast, saving one
    ''' appointment per row. The student index is set to "-888", which is not above zero, so
    ''' cmdJump_Click and grdAlarms_DoubleClick will not open a student form for these appointments.
    ''' </summary>
    Private Sub cmbOthers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOthers.TextChanged
        Dim I, J As Integer
        If bSetting = False Then
            If cmbOthers.Text <> sDatain Then
                sAppDetails(3) = cmbOthers.Text
                sAppDetails(4) = "-888"
                sAppDetails(15) = ""
                txtStudent.Text = cmbOthers.Text
                If txtStudent.Text <> "" Then
                    For J = iRowFirst To iRowLast
                        vsfDay.Cell(J, 1).Text = txtStudent.Text
                        vsfDay.Cell(J, 2).Text = ""
                        ' The class is cleared because the name typed here is not a student
                        ' record.
                        lblClass.Text = ""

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
                        sAppDetails(3) = txtStudent.Text
                        sAppDetails(4) = "-888"
                        sAppDetails(9) = "True"
                        sAppDetails(13) = "True"
                        sAppDetails(14) = slUsername
                        sAppDetails(15) = ""
                        sAppDetails(1) = sDatenow
                        sAppDetails(2) = vsfDay.Cell(J, 0).Text
                        Dim db As New WDABase
                        Dim idx As Long
                        ' An existing record id is taken from column 14; a blank cell gives 0
                        ' through Val.
                        idx = Val(vsfDay.Cell(J, 14).Text)
                        db.save_appointment(idx, "[Student]")
                        ' Whatever value idx holds after the save is used as the row's record id
                        ' and written back to column 14.
                        lRecid = idx
                        db.Dispose()
                        cmbPurpose.Focus()
                        vsfDay.Cell(J, 14).Text = lRecid.ToString
                        sAppDetails(0) = lRecid.ToString
                        ' Both status cells of the row are reset to the off image, matching the
                        ' before and after flags stored as "True" above.
                        vsfDay.Cell(J, 4).SetImage("Button Off")
                        vsfDay.Cell(J, 5).SetImage("Button Off")
                    Next J
                    ' After the loop the first selected row becomes the current appointment, so
                    ' its time and record id are loaded back into the shared state.
                    iAppRow = iRowFirst
                    sAppDetails(2) = vsfDay.Cell(iAppRow, 0).Text
                    lRecid = Val(vsfDay.Cell(iAppRow, 14).Text)
                End If
            End If
        End If
        ' The day grid is re-enabled whichever branch ran, including when bSetting was set or the
        ' text was unchanged.
        vsfDay.Enabled = True
    End Sub

    Private Sub grdAlarms_DoubleClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdAlarms.DoubleClick
        ' The row under the mouse is used; the header row has an empty column 0, which Val reads
        ' as 0, so double-clicking it does nothing.
        Dim M As Integer = grdAlarms.MouseRow

        If grdAlarms.Cell(M, 1).Text <> "" Then
            Dim sIdent As String
            sIdent = grdAlarms.Cell(M, 0).Text
            ' Only a positive index opens a student, so "Others" entries stored with -888 are
            ' ignored.
            If Val(sIdent) > 0 Then
                bFromAppointments = True
                frmFIStudents.lStudentrec = Val(sIdent)
                lStudentpassed = Val(sIdent)
                frmFIStudents.MdiParent = frmFIMain
                frmFIStudents.WindowState = FormWindowState.Maximized
                frmFIStudents.Show()
                ' Once the student form is shown, this form is closed and disposed, and the jump
                ' is flagged in bFromAppointments.
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim sInstructions As String
        sInstructions = "You can double-click on the name of a student to jump directly to their data screen."
        MsgBox(sInstructions)
    End Sub

    ''' <summary>
    ''' Switches the whole schedule to the user chosen in cmbUsers and reloads only the view on the
    ''' selected tab: day, week, month or alarms.
    ''' </summary>
    Private Sub cmbUsers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUsers.TextChanged
        Static sUsertext As String
        ' Set while load_users or this handler change the text programmatically, so those changes
        ' never start a reload.
        If bSetting = True Then Exit Sub
        If sUsertext = slUsername Then Exit Sub
        slUsername = cmbUsers.Text
        sAppuser = slUsername
        Label1.Text = "Appointment Schedule for " & slUsername
        Label1.Refresh()
        ' bSetting stays set while the views reload, so TextChanged events raised by that
        ' reloading are ignored until the final reset.
        bSetting = True
        If TabControl1.SelectedIndex = 0 Then
            clear_appointment()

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

            setup_vsfday()
            show_appointments()
        ElseIf TabControl1.SelectedIndex = 1 Then
            If get_default("Hide weekend") = "True" Then
                chkWeekend.Checked = True
            Else
                chkWeekend.Checked = False
            End If
            Dim sDay As String
            ' Works out the Monday used by the week view from the three-letter day name at the
            ' start of Label2. Weekdays step back to that week's Monday (Thursday goes back 3
            ' days), while Saturday goes forward 2 days and Sunday 1 day, to the following Monday.
            ' If the prefix matches none of these, sMondatenow keeps its previous value.
            sDay = sLeft(Label2.Text, 3)
            If sDay = "Mon" Then
                sMondatenow = sDatenow
            ElseIf sDay = "Tue" Then
                sMondatenow = DateAdd("d", -1, CDate(sDatenow))
            ElseIf sDay = "Wed" Then
                sMondatenow = DateAdd("d", -2, CDate(sDatenow))
            ElseIf sDay = "Thu" Then
                sMondatenow = DateAdd("d", -3, CDate(sDatenow))
            ElseIf sDay = "Fri" Then
                sMondatenow = DateAdd("d", -4, CDate(sDatenow))
            ElseIf sDay = "Sat" Then
                sMondatenow = DateAdd("d", 2, CDate(sDatenow))
            ElseIf sDay = "Sun" Then
                sMondatenow = DateAdd("d", 1, CDate(sDatenow))
            End If
            setup_vsfweek()
            display_week()
        ElseIf TabControl1.SelectedIndex = 2 Then
            setup_vsfmonth()
            display_month()

        ElseIf TabControl1.SelectedIndex = 3 Then
            load_alarms()
        End If
        bSetting = False
    End Sub

    Private Sub Panel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel4.Resize
        ' Keeps the day grid the same height as its panel whenever the panel resizes.
        vsfDay.Height = Panel4.Height
    End Sub

    Private Sub cmdJump_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdJump.Click
        ' sAppDetails(4) holds the current appointment's student index; a blank value or the -888
        ' used for non-student names fails this test and only shows the message.
        If Val(sAppDetails(4)) > 0 Then
            bFromAppointments = True
            frmFIStudents.lStudentrec = Val(sAppDetails(4))
            lStudentpassed = Val(sAppDetails(4))
            frmFIStudents.MdiParent = frmFIMain
            frmFIStudents.WindowState = FormWindowState.Maximized
            frmFIStudents.Show()
            Me.Close()
            Me.Dispose()
        Else
            MsgBox("No appointment selected")
        End If
    End Sub
End Class
