' Edits the appointment selected in the day grid vsfDay and lays out the week grid vsfWeek.
' display_appointment copies one grid row into the editing controls and into the shared array
' modFI.sAppDetails. Each editor records its value on GotFocus and, on change or LostFocus, writes
' the new value to its slot in the array, calls WDABase.save_appointment with the record id and a
' bracketed field name, and mirrors the value into the grid row. The flag bSetting must be True
' while code fills controls, so that those fills do not trigger saves.
Imports System.Data.OleDb
Imports System.Drawing.Printing


Partial Public Class frmFISchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds an editor's value from when it got focus, so the change handlers save only when the
    ''' text really differs from that value.
    ''' </summary>
    Dim sDatain As String
    ''' <summary>
    ''' Day dates as dd/MM/yyyy, indexed 1 (Monday) to 7 (Sunday) to match the day columns of the
    ''' week grid; index 0 is not used.
    ''' </summary>
    Dim sDaydates(7) As String
    ''' <summary>
    ''' Width of the narrow time columns in the week grid, set by setup_vsfweek and reused by
    ''' chkWeekend_CheckedChanged.
    ''' </summary>
    Dim lDatecolwidth As Long

    Friend WithEvents lblDatemade As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents chkWeekend As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents vsfWeek As FlexCell.Grid
    Friend WithEvents Timer1 As System.Windows.Forms.Timer


    ''' <summary>
    ''' Grid columns read here: 0 time, 1 student, 2 class, 3 purpose, 6 student id, 7 date made, 8
    ''' notified, 9 before, 10 details, 11 after, 12 after date, 14 record id, 15 and 16 the before
    ''' and after complete flags. clear_appointment sets bSetting itself, so bSetting is raised
    ''' again here for the fills that follow.
    ''' </summary>
    Private Sub display_appointment()
        clear_appointment()
        bSetting = True
        txtStudent.Text = vsfDay.Cell(iAppRow, 1).Text
        lblClass.Text = vsfDay.Cell(iAppRow, 2).Text
        lblDate.Text = sDatenow
        lblTime.Text = vsfDay.Cell(iAppRow, 0).Text

        lblDatemade.Text = vsfDay.Cell(iAppRow, 7).Text
        ' An appointment with no stored creation date shows today's date instead.
        If lblDatemade.Text = "" Then lblDatemade.Text = Format(Date.Today, "dd/MM/yyyy")

        cmbNotified.Text = vsfDay.Cell(iAppRow, 8).Text
        cmbPurpose.Text = vsfDay.Cell(iAppRow, 3).Text

        txtBefore.Text = vsfDay.Cell(iAppRow, 9).Text
        txtDetails.Text = vsfDay.Cell(iAppRow, 10).Text
        txtAfter.Text = vsfDay.Cell(iAppRow, 11).Text
        txtDateafter.Text = vsfDay.Cell(iAppRow, 12).Text
        ' Only the exact text "True" ticks the box; an empty or other value leaves it unticked.
        If vsfDay.Cell(iAppRow, 15).Text <> "True" Then
            Me.chkBefore.Checked = False
        Else
            chkBefore.Checked = True
        End If
        If vsfDay.Cell(iAppRow, 16).Text <> "True" Then
            Me.chkAfter.Checked = False
        Else
            chkAfter.Checked = True
        End If

        Me.txtStudent.Enabled = True
        ' An empty slot has no appointment yet, so only the student box stays usable until a
        ' student is picked in txtStudent_KeyPress.
        If txtStudent.Text = "" Then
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

        ' Val returns 0 when column 14 is empty, which is the record id an empty slot carries.
        Me.lRecid = Val(vsfDay.Cell(iAppRow, 14).Text)

        ' Slots 0 to 15 of the shared array follow a fixed layout that the save and email code
        ' relies on: 0 record id, 1 date, 2 time, 3 student, 4 student id, 5 date made, 6 purpose,
        ' 7 notified, 8 before, 9 before complete, 10 details, 11 after, 12 after date, 13 after
        ' complete, 14 user, 15 class.
        modFI.sAppDetails(0) = vsfDay.Cell(iAppRow, 14).Text
        modFI.sAppDetails(1) = lblDate.Text
        modFI.sAppDetails(2) = lblTime.Text
        modFI.sAppDetails(3) = txtStudent.Text
        modFI.sAppDetails(4) = vsfDay.Cell(iAppRow, 6).Text 'studentid
        modFI.sAppDetails(5) = Me.lblDatemade.Text
        modFI.sAppDetails(6) = Me.cmbPurpose.Text
        modFI.sAppDetails(7) = Me.cmbNotified.Text
        modFI.sAppDetails(8) = Me.txtBefore.Text
        If Me.chkBefore.Checked = True Then
            modFI.sAppDetails(9) = "True"
        Else
            modFI.sAppDetails(9) = "False"
        End If
        modFI.sAppDetails(10) = Me.txtDetails.Text
        modFI.sAppDetails(11) = Me.txtAfter.Text
        modFI.sAppDetails(12) = Me.txtDateafter.Text
        If chkAfter.Checked = True Then 'affter complete
            modFI.sAppDetails(13) = "True"
        Else
            modFI.sAppDetails(13) = "False"
        End If
        modFI.sAppDetails(14) = slUsername
        modFI.sAppDetails(15) = Me.lblClass.Text

        ' For an empty slot the grid is locked and the cursor is put in the student box, so the
        ' next letter typed starts the student search; txtStudent_KeyPress and the end of that
        ' search unlock the grid again.
        If txtStudent.Text = "" Then
            vsfDay.Enabled = False
            txtStudent.Enabled = True
            txtStudent.Focus()
            Timer1.Enabled = True
        End If

        bSetting = False
    End Sub

    ''' <summary>
    ''' Both checkboxes are reset to ticked, meaning complete. The shared array is rebuilt with
    ''' indices 0 to 17, so every slot is an empty reference until it is filled.
    ''' </summary>
    Private Sub clear_appointment()
        bSetting = True
        txtStudent.Text = ""
        cmbNotified.Text = ""
        cmbPurpose.Text = ""
        cmbOthers.Text = ""
        txtBefore.Text = ""
        txtDetails.Text = ""
        txtAfter.Text = ""
        chkAfter.Checked = True
        chkBefore.Checked = True
        lblDate.Text = ""
        lblDatemade.Text = ""
        lblClass.Text = ""
        lblTime.Text = ""
        modFI.sAppDetails = Nothing
        ReDim modFI.sAppDetails(17)
        bSetting = False
    End Sub


    Private Sub cmbPurpose_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPurpose.GotFocus
        sDatain = cmbPurpose.Text
    End Sub

    ''' <summary>
    ''' TextChanged fires on every edit, and sDatain is only set on GotFocus. While the box keeps
    ''' focus, each change that differs from the focus-time value is saved again.
    ''' </summary>
    Private Sub cmbPurpose_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPurpose.TextChanged
        If bSetting = True Then Exit Sub

        ' The array slot is filled before save_appointment is called, because that call receives
        ' only the record id and the field name.
        If Me.cmbPurpose.Text <> sDatain Then
            modFI.sAppDetails(6) = cmbPurpose.Text
            Dim odb As New WDABase
            odb.save_appointment(Me.lRecid, "[Purpose]")
            odb.Dispose()
            vsfDay.Cell(iAppRow, 3).Text = cmbPurpose.Text
        End If
    End Sub

    Private Sub cmbnotfied_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNotified.GotFocus
        sDatain = cmbNotified.Text
    End Sub

    Private Sub cmbNotified_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNotified.TextChanged
        If bSetting = True Then Exit Sub
        If Me.cmbNotified.Text <> sDatain Then
            modFI.sAppDetails(7) = Me.cmbNotified.Text
            Dim odb As New WDABase
            odb.save_appointment(Me.lRecid, "[Notified]")
            odb.Dispose()
            vsfDay.Cell(iAppRow, 8).Text = Me.cmbNotified.Text
        End If
    End Sub

    Private Sub txtBefore_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBefore.GotFocus
        sDatain = txtBefore.Text
    End Sub

    ''' <summary>
    ''' Free text is saved on LostFocus, not per keystroke, so a field is written once when the user
    ''' leaves it.
    ''' </summary>
    Private Sub txtBefore_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBefore.LostFocus
        If bSetting = True Then Exit Sub
        If txtBefore.Text <> sDatain Then
            modFI.sAppDetails(8) = Me.txtBefore.Text
            Dim odb As New WDABase
            odb.save_appointment(Me.lRecid, "[Before]")
            odb.Dispose()
            vsfDay.Cell(iAppRow, 9).Text = Me.txtBefore.Text
            ' Adding before notes to a previously empty field marks the before step as not done:
            ' the flag becomes "False", it is saved, and the grid's before marker in column 4
            ' shows "Button On".
            If sDatain = "" Then 'was empty before, consider it new detail so mark as incomplete
                chkBefore.Checked = 0
                modFI.sAppDetails(9) = "False"
                Dim odb2 As New WDABase
                odb2.save_appointment(Me.lRecid, "[Before_complete]")
                odb2.Dispose()
                vsfDay.Cell(iAppRow, 4).SetImage("Button On")
            End If
        End If
    End Sub

    Private Sub txtDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetails.GotFocus
        sDatain = txtDetails.Text
    End Sub


    Private Sub txtDetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetails.LostFocus
        If bSetting = True Then Exit Sub

        ' Comparing with the focus-time value, not with empty text, lets a cleared field be saved
        ' too.
        If Me.txtDetails.Text <> sDatain Then ' this will allow cell to be cleared by clicking off the field
            modFI.sAppDetails(10) = Me.txtDetails.Text
            Dim odb As New WDABase
            odb.save_appointment(Me.lRecid, "[Details]")
            odb.Dispose()
            vsfDay.Cell(iAppRow, 10).Text = Me.txtDetails.Text
        End If
    End Sub

    Private Sub txtAfter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAfter.GotFocus
        sDatain = txtAfter.Text
    End Sub

    Private Sub txtAfter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAfter.LostFocus
        If bSetting = True Then Exit Sub

        If Me.txtAfter.Text <> sDatain Then
            modFI.sAppDetails(11) = Me.txtAfter.Text
            Dim odb As New WDABase
            odb.save_appointment(Me.lRecid, "[After]")
            odb.Dispose()
            vsfDay.Cell(iAppRow, 11).Text = Me.txtAfter.Text
            ' Same rule as txtBefore, for the after step: new after notes set slot 13 to "False"
            ' and switch the column 5 marker to "Button On".
            If sDatain = "" Then ' was empty consider new detail so mark as incomplete
                Me.chkAfter.Checked = 0
                modFI.sAppDetails(13) = "False"
                Dim odb2 As New WDABase
                odb2.save_appointment(Me.lRecid, "[After_complete]")
                odb2.Dispose()
                vsfDay.Cell(iAppRow, 5).SetImage("Button On")
            End If

        End If
    End Sub

    Private Sub txtDateafter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateafter.GotFocus
        sDatain = txtDateafter.Text
    End Sub

    Private Sub txtDateafter_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateafter.LostFocus
        If bSetting = True Then Exit Sub
        ' The typed date goes through modFI.check_date before it is stored, so the array, the
        ' database and the grid all get the checked form.
        If Me.txtDateafter.Text <> sDatain Then
            txtDateafter.Text = modFI.check_date(txtDateafter.Text)
            modFI.sAppDetails(12) = Me.txtDateafter.Text
            Dim odb As New WDABase
            odb.save_appointment(Me.lRecid, "[After_date]")
            odb.Dispose()
            vsfDay.Cell(iAppRow, 12).Text = Me.txtDateafter.Text
        End If

    End Sub

    ''' <summary>
    ''' Unticked means outstanding and shows "Button On" in column 4; ticked means done and shows
    ''' "Button Off". The flag is saved in both cases.
    ''' </summary>
    Private Sub chkBefore_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBefore.CheckStateChanged
        If bSetting = True Then Exit Sub
        If Me.chkBefore.Checked = False Then
            modFI.sAppDetails(9) = "False"

            Me.vsfDay.Cell(iAppRow, 4).SetImage("Button On")

        Else
            modFI.sAppDetails(9) = "True"
            Me.vsfDay.Cell(iAppRow, 4).SetImage("Button Off")

        End If

        Dim odb As New WDABase
        odb.save_appointment(lRecid, "[Before_complete]")
        odb.Dispose()

    End Sub

    ''' <summary>
    ''' The student's email address and preferred name are looked up by the student id in slot 4.
    ''' The dialog opens only when the student address and both configuration defaults are present;
    ''' otherwise a message explains what is missing and nothing is sent.
    ''' </summary>
    Private Sub cmdEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEmail.Click
        Dim sEmail_provider As String
        Dim sSchoolemail As String
        Dim sStudentemail As String
        Dim sPrefname As String


        sStudentemail = modFI.retrieve_field("Students", "Email", "ID", modFI.sAppDetails(4))
        sPrefname = modFI.retrieve_field("Students", "Preferred name", "ID", modFI.sAppDetails(4))
        If sStudentemail = "" Then
            MsgBox(sPrefname & " does not have an email address")
            Exit Sub
        End If

        sEmail_provider = modFI.get_default("Provider")
        If sEmail_provider = "" Then
            MsgBox("You have not yet specified your school's email provider" & vbCr & "This can be done via Configuration / Sending emails")
            Exit Sub
        End If
        sSchoolemail = modFI.get_default("School email address")
        If sSchoolemail = "" Then
            MsgBox("You have not yet specified your school's email address" & vbCr & "This can be done via Configuration / Sending emails")
            Exit Sub
        End If

        ' Values are handed to the shared frmFIEmail instance through its fields before it is
        ' shown modally. It is then closed and disposed, so the next use starts from a fresh
        ' instance.
        frmFIEmail.Label1.Text = "Email to be sent to " & txtStudent.Text
        frmFIEmail.sSchoolemail = sSchoolemail
        frmFIEmail.sStudentemail = sStudentemail
        frmFIEmail.sProvider = sEmail_provider
        frmFIEmail.sStudentprefname = sPrefname
        frmFIEmail.sAppdate = lblDate.Text
        frmFIEmail.sApptime = lblTime.Text
        frmFIEmail.sPurpose = cmbPurpose.Text

        frmFIEmail.ShowDialog()
        frmFIEmail.Close()
        frmFIEmail.Dispose()

    End Sub

    ''' <summary>
    ''' The button caption holds the toggle state. Rows with no student in column 1 are collapsed to
    ''' height 0, starting at row 1 so the header row stays. Switching back sets every row to height
    ''' 20.
    ''' </summary>
    Private Sub cmdHide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHide.Click
        Dim i As Integer
        If cmdHide.Text = "Display only appointments" Then
            cmdHide.Text = "Display all time slots"
            For i = 1 To vsfDay.Rows - 1
                If vsfDay.Cell(i, 1).Text = "" Then
                    vsfDay.Row(i).Height = 0
                End If
            Next
        Else
            cmdHide.Text = "Display only appointments"
            For i = 1 To vsfDay.Rows - 1
                vsfDay.Row(i).Height = 20
            Next
        End If
    End Sub

    ''' <summary>
    ''' bSetting stays True while a tab loads, so setting chkWeekend from the saved default does not
    ''' save the default again or rebuild the grid.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        bSetting = True
        If Me.TabControl1.SelectedIndex = 0 Then 'day
            setup_vsfday()
            show_appointments()
        ElseIf Me.TabControl1.SelectedIndex = 1 Then 'week
            If get_default("Hide weekend") = "True" Then
                chkWeekend.Checked = True
            Else
                chkWeekend.Checked = False
            End If
            ' Finds the Monday of the week shown, using the first three letters of the day in
            ' Label2. Weekdays step back to their Monday, for example Thursday moves back 3 days.
            ' A Saturday moves forward 2 days and a Sunday forward 1, to the following Monday. Any
            ' other text leaves sMondatenow unchanged.
            Select Case sLeft(Label2.Text, 3)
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
            setup_vsfweek()
            display_week()

        ElseIf Me.TabControl1.SelectedIndex = 2 Then 'month
            setup_vsfmonth()
            display_month()
        ElseIf Me.TabControl1.SelectedIndex = 3 Then 'alarms
            load_alarms()
        End If

        bSetting = False
    End Sub


    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.TabIndexChanged

    End Sub
    Private Sub txtStudent_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStudent.GotFocus
        sDatain = txtStudent.Text
    End Sub

    ''' <summary>
    ''' Keys that compare outside "A" to "z" pass through as normal input and unlock the grid. Any
    ''' other key is swallowed and used as the first character of a modal student search.
    ''' </summary>
    Private Sub txtStudent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStudent.KeyPress
        Dim sKeyin As String
        Dim i As Integer
        Dim lRec As Long

        sKeyin = e.KeyChar
        If sKeyin < "A" Or sKeyin > "z" Then
            vsfDay.Enabled = True
            Exit Sub
        End If
        e.KeyChar = ""

        frmFISearch.sKeyin = sKeyin
        frmFISearch.ShowDialog()

        modFI.sAppDetails(3) = Me.txtStudent.Text
        modFI.sAppDetails(4) = frmFISearch.lRecid.ToString
        modFI.sAppDetails(15) = frmFISearch.sClass

        txtStudent.Text = frmFISearch.sStudentname
        ' An empty name means the search picked nobody, so the slot stays empty.
        If txtStudent.Text <> "" Then
            ' Each row from iRowFirst to iRowLast gets the same student and is saved separately.
            ' The array is refilled for every row with that row's time and its own record id.
            For i = iRowFirst To iRowLast
                vsfDay.Cell(i, 1).Text = txtStudent.Text
                vsfDay.Cell(i, 2).Text = frmFISearch.sClass
                lblClass.Text = frmFISearch.sClass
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

                modFI.sAppDetails(3) = txtStudent.Text
                modFI.sAppDetails(4) = frmFISearch.lRecid.ToString
                modFI.sAppDetails(15) = frmFISearch.sClass
                modFI.sAppDetails(9) = "True" 'before complete
                modFI.sAppDetails(13) = "True" 'after complete
                modFI.sAppDetails(14) = slUsername

                modFI.sAppDetails(1) = sDatenow
                modFI.sAppDetails(2) = vsfDay.Cell(i, 0).Text ' ok tested and has full time as per above
                Dim odb As New WDABase

                lRec = Val(vsfDay.Cell(i, 14).Text)
                ' The field name is empty and the row's stored id from column 14 is passed in.
                ' Whatever lRec holds afterwards becomes the row's id in lRecid, in column 14 and
                ' in slot 0.
                odb.save_appointment(lRec, "") 'first open the appointment (create new record)
                Me.lRecid = lRec
                odb.Dispose()
                cmbPurpose.Focus() 'this will load any purpose into the screen so the before can be saved
                vsfDay.Cell(i, 14).Text = Me.lRecid.ToString
                modFI.sAppDetails(0) = Me.lRecid.ToString
                ' A new appointment starts with both steps complete, matching slots 9 and 13 set
                ' to "True".
                vsfDay.Cell(i, 4).SetImage("Button Off")
                vsfDay.Cell(i, 5).SetImage("Button Off")
            Next
            ' After the loop the editor points at the first row of the block, and slot 2 and
            ' lRecid are reset from it, since the loop left them on the last row.
            iAppRow = iRowFirst
            modFI.sAppDetails(2) = vsfDay.Cell(iAppRow, 0).Text 'set time only for FIEmail
            lRecid = Val(vsfDay.Cell(iAppRow, 14).Text)
        End If

        frmFISearch.Close()
        frmFISearch.Dispose()
        ' Unlocks the grid that display_appointment locked for the empty slot.
        vsfDay.Enabled = True
    End Sub

    ''' <summary>
    ''' Even columns 0 to 12 are narrow time columns. Odd columns 1 to 13 hold Monday to Sunday,
    ''' each headed by Theday1 with a day offset from sMondatenow.
    ''' </summary>
    Private Sub setup_vsfweek()
        Label13.Text = Theday(CDate(sMondatenow))
        lDatecolwidth = 60
        With vsfWeek
            .Cols = 14 'one set of appointments for each day (8) plus and empty one for margin for the dates
            .LeftCol = 0
            .Cell(0, 0).Text = "Time"
            .Cell(0, 2).Text = "Time"
            .Cell(0, 4).Text = "Time"
            .Cell(0, 6).Text = "Time"
            .Cell(0, 8).Text = "Time"
            .Cell(0, 1).Text = Theday1(sMondatenow, 0) ' times for every second column, so and empty one at the end
            sDaydates(1) = Format(CDate(sMondatenow), "dd/MM/yyyy") ' set the dates for the first column so can select it
            .Cell(0, 3).Text = Theday1(sMondatenow, 1) ' here 1 is from monday
            sDaydates(2) = Format(DateAdd("d", 1, CDate(sMondatenow)), "dd/MM/yyyy") ' set the dates for the first column so can select it
            .Cell(0, 5).Text = Theday1(sMondatenow, 2)
            sDaydates(3) = Format(DateAdd("d", 2, CDate(sMondatenow)), "dd/MM/yyyy") ' set the dates for the first column so can select it
            .Cell(0, 7).Text = Theday1(sMondatenow, 3)
            sDaydates(4) = Format(DateAdd("d", 3, CDate(sMondatenow)), "dd/MM/yyyy") ' set the dates for the first column so can select it
            .Cell(0, 9).Text = Theday1(sMondatenow, 4)
            sDaydates(5) = Format(DateAdd("d", 4, CDate(sMondatenow)), "dd/MM/yyyy") ' set the dates for the first column so can select it
            ' Fill in the headings - times and weekdays.
            .FixedCols = 0
            Dim vsfDaylColWidth As Int64 ' calculate based on the day being 5 rather than 7
            Dim i As Integer
            ' With the weekend shown, day width is (page width - 70) / 7 - 60. A 1000-pixel page
            ' gives 930 / 7 - 60, about 72.86, which becomes 73 when stored in the Int64. With the
            ' weekend hidden it is (1000 - 50) / 5 - 60 = 130. Saturday and Sunday headers and
            ' dates are set only when the weekend is shown.
            If chkWeekend.Checked = False Then
                vsfDaylColWidth = (TabControl1.TabPages(2).Width - 70) / 7 - lDatecolwidth
                .Cell(0, 11).Text = Theday1(sMondatenow, 5) ' 5 is saturday
                sDaydates(6) = Format(DateAdd("d", 5, CDate(sMondatenow)), "dd/MM/yyyy") ' set the dates for the first column so can select it
                .Cell(0, 13).Text = Theday1(sMondatenow, 6)
                sDaydates(7) = Format(DateAdd("d", 6, CDate(sMondatenow)), "dd/MM/yyyy") ' set the dates for the first column so can select it
                .Cell(0, 10).Text = "Time"
                .Cell(0, 12).Text = "Time"
            Else
                vsfDaylColWidth = (TabControl1.TabPages(2).Width - 50) / 5 - lDatecolwidth
            End If

            ' Column 0 is set to 100 here, but the loop below then sizes it again as an even
            ' column.
            .Column(0).Width = 100
            For i = 0 To .Cols - 1
                ' i / 2 equals i \ 2 only when i is even, so even columns get the time width and
                ' odd columns the day width.
                If i / 2 = i \ 2 Then
                    .Column(i).Width = lDatecolwidth
                Else
                    .Column(i).Width = vsfDaylColWidth
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Ignored while bSetting is True, so only a user click saves the "Hide weekend" default and
    ''' resizes the columns. setup_vsfweek then rebuilds headers and widths for the new setting.
    ''' </summary>
    Private Sub chkWeekend_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWeekend.CheckedChanged
        Dim i As Integer
        Dim vsfDaylColWidth As Int64 ' calculate based on the day being 5 rather than 7
        If bSetting = True Then Exit Sub
        If chkWeekend.Checked = True Then
            modFI.save_default("Hide weekend", "True")
        Else
            modFI.save_default("Hide weekend", "False")
        End If
        With vsfWeek
            If chkWeekend.Checked = False Then
                vsfDaylColWidth = (TabControl1.TabPages(2).Width - 10) / 7 - lDatecolwidth
            Else
                vsfDaylColWidth = (TabControl1.TabPages(2).Width - 10) / 5 - lDatecolwidth
            End If
            For i = 0 To .Cols - 1
                If i / 2 = i \ 2 Then
                    .Column(i).Width = lDatecolwidth
                Else
                    .Column(i).Width = vsfDaylColWidth
                End If
            Next
        End With
        setup_vsfweek()
    End Sub

    ''' <summary>
    ''' Moves the shown week by seven days from the stored Monday, then rebuilds the week headers
    ''' and reloads its appointments.
    ''' </summary>
    Private Sub cmdNextWeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNextWeek.Click
        sMondatenow = DateAdd("d", 7, CDate(sMondatenow))
        setup_vsfweek()
        display_week()
    End Sub


    ''' <summary>
    ''' Same as cmdNextWeek_Click, moving back one week.
    ''' </summary>
    Private Sub cmdPrevWeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrevWeek.Click
        sMondatenow = DateAdd("d", -7, CDate(sMondatenow))
        setup_vsfweek()
        display_week()
    End Sub

End Class
