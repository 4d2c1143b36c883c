' Fills the tabs of the configuration form from stored defaults read with get_default, and saves
' the CM and Gateway folder choices back with save_default. Each button switches to its own tab
' and fills it: btnTimes builds the weekly timetable grid and the schedule and alarm options,
' while btnSMS loads the CM, Star and Gateway links and the PIN options. bSetting is raised while
' controls are set from stored values and lowered afterwards. Module-level values such as sCMPath,
' sStarPath, sGatewayPath and sAlarmadvance are kept alongside their text boxes and combo box.
Imports FlexCell
Partial Public Class frmFIConfig
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub frmFIConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tab strip is given a header height of 1 pixel, so pages are chosen in code, as
        ' btnTimes (tab 2) and btnSMS (tab 1) do.
        tabConfig.SelectedIndex = 7
        tabConfig.ItemSize = New Size(90, 1)
        colour_update()
        ' The key carries sUsername, so each user has a separate setting. Val turns a missing or
        ' non-numeric value into 0, which the next line replaces with 5.
        txtMinutes.Text = Val(get_default("Message check" & sUsername)).ToString
        If txtMinutes.Text = "0" Then txtMinutes.Text = "5"
        bSetting = True
        Dim sOpening As String = get_default("Opening message check" & sUsername)
        ' Both an empty value and "0" tick the box; only a non-zero number clears it.
        If Val(sOpening) = 0 Then
            CheckBox16.Checked = True
        Else
            CheckBox16.Checked = False
        End If
        bSetting = False
    End Sub

    Private Sub frmFIConfig_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' A maximized MDI child already fills the main form; resizing it again loops on Mono.
        If Me.WindowState = FormWindowState.Maximized Then Exit Sub
        ' Pins the form to the top-left and sizes it to the main form, minus the height of that
        ' form's Panel1.
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmFIMain.Width
        Me.Height = frmFIMain.Height - frmFIMain.Panel1.Height

    End Sub

    Private Sub TabPage3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Resize
        ' Leaves a gap equal to the grid's top offset above and below it, plus 100 more.
        vsfSched.Height = TabPage1.Height - (2 * vsfSched.Top) - 100
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimes.Click
        Dim stimes, stime As String
        Dim ipos, idays, iCols As Integer
        With vsfSched
            ' The grid is reset to the single hidden column 0, and each day adds one column below,
            ' so day n lands in column n. Row 0 holds the day name, which leaves 47 rows for
            ' times.
            .Cols = 1
            .Column(0).Width = 0
            .DisplayFocusRect = False
            .Rows = 48
            stime = ""
            For idays = 1 To 7
                Select Case idays
                    Case 1
                        stime = "Monday"
                    Case 2
                        stime = "Tuesday"
                    Case 3
                        stime = "Wednesday"
                    Case 4
                        stime = "Thursday"
                    Case 5
                        stime = "Friday"
                    Case 6
                        stime = "Saturday"
                    Case 7
                        stime = "Sunday"
                End Select
                stimes = get_default(stime & " times")
                ' Only Monday to Friday get the default of 36 quarter-hour slots from 8.00am to
                ' 4.45pm. A Saturday or Sunday with nothing stored shows just its header.
                If idays < 6 And stimes = "" Then
                    stimes = "8.00am|8.15am|8.30am|8.45am|9.00am|9.15am|9.30am|9.45am|10.00am|10.15am|10.30am|10.45am|11.00am|11.15am|11.30am|11.45am|12.00pm|12.15pm|12.30pm|12.45pm|1.00pm|1.15pm|1.30pm|1.45pm|2.00pm|2.15pm|2.30pm|2.45pm|3.00pm|3.15pm|3.30pm|3.45pm|4.00pm|4.15pm|4.30pm|4.45pm|"
                End If
                .Cols = .Cols + 1
                .Cell(0, idays).Text = stime
                If stimes <> "" Then
                    iCols = 0
                    ' Only text followed by "|" becomes a cell, so anything after the last "|" is
                    ' dropped. For example, "9.00am|10.00am" fills row 1 with 9.00am and nothing
                    ' else.
                    ipos = InStr(stimes, "|")
                    Do While ipos > 0
                        iCols = iCols + 1
                        .Cell(iCols, idays).Text = sLeft(stimes, ipos - 1)
                        stimes = sRight(stimes, Len(stimes) - ipos)
                        ipos = InStr(stimes, "|")
                    Loop
                End If
            Next
        End With
        tabConfig.SelectedIndex = 2
        Dim stemp As String = get_default("Schedule display")
        ' Any value other than "Week" or "Month", including empty, selects RadioButton1.
        If stemp = "Week" Then
            RadioButton2.Checked = True
        ElseIf stemp = "Month" Then
            RadioButton3.Checked = True
        Else
            RadioButton1.Checked = True
        End If
        With cmbAlarm
            .Items.Clear()
            .Items.Add("5")
            .Items.Add("10")
            .Items.Add("15")
            .Items.Add("20")
            .Items.Add("30")
            .Items.Add("60")
            .Items.Add("120")
        End With

        ' An empty stored value falls back to 15 minutes, one of the listed choices.
        sAlarmadvance = get_default("Alarm advance")
        If sAlarmadvance = "" Then
            sAlarmadvance = "15"
        End If
        cmbAlarm.Text = sAlarmadvance
        Dim sAlarm As String = get_default("Alarm active")
        ' Only the exact value "1" ticks the alarm box.
        If sAlarm = "1" Then
            chkAlarm.Checked = True
        Else
            chkAlarm.Checked = False
        End If
    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The message ends with sDbasepath as the folder to copy the file into.
        MsgBox("KAMAR has the ability to generate an export file titled 'Selbetor.csv'." & vbCr & _
                   "Use KAMAR to make this file and copy it to your \fi directory." & vbCr & _
                   "The students in this file will then be available through Future Indicative." & vbCr & vbCr & _
                   "To generate the file follow these steps :" & vbCr & vbCr & _
                   "1. From the main menu click 'Printing'" & vbCr & _
                   "2. Select 'External programs'" & vbCr & _
                   "3. Select 'Export to Selbetor'" & vbCr & _
                   "4. Copy the file to " & sDbasepath)
    End Sub


    Private Sub btnSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMS.Click
        tabConfig.SelectedIndex = 1
        load_sms_links()
        Button1.ForeColor = Color.Black
        GroupBox1.ForeColor = lchosenforecolour
        GroupBox2.ForeColor = lchosenforecolour
        GroupBox3.ForeColor = lchosenforecolour
    End Sub
    Private Sub load_sms_links()
        bSetting = True
        txtCMPath.Text = get_default("CMPath")
        sCMPath = txtCMPath.Text
        ' "KAMAR" selects optKamar, and "Neither" or empty selects optNeither. Any other text
        ' except "Not using CM" is taken as a CM folder and selects optMUSAC. "Not using CM"
        ' itself changes no option here.
        If txtCMPath.Text = "KAMAR" Then
            optKamar.Checked = True
        ElseIf txtCMPath.Text = "Neither" Or txtCMPath.Text = "" Then
            optNeither.Checked = True
        ElseIf Not txtCMPath.Text = "" And Not txtCMPath.Text = "Not using CM" Then
            optMUSAC.Checked = True
        End If
        ' Only the text box is changed to "Not using CM"; sCMPath keeps the raw stored value
        ' copied before this step.
        If txtCMPath.Text = "KAMAR" Or txtCMPath.Text = "Neither" Or txtCMPath.Text = "" Then
            txtCMPath.Text = "Not using CM"
        End If
        sStarPath = get_default("StarPath")
        txtStarPath.Text = sStarPath
        ' An empty value and the placeholder text are treated alike, and any other text counts as
        ' a Star path in use.
        If txtStarPath.Text = "" Or txtStarPath.Text = "Not using Star" Then
            optStar2.Checked = True
        Else
            OptStar1.Checked = True
        End If
        sGatewayPath = get_default("GatewayPath")
        txtGatewayPath.Text = sGatewayPath
        If txtGatewayPath.Text = "" Or txtGatewayPath.Text = "Not using Gateway" Then
            optgateway2.Checked = True
        Else
            optGateway1.Checked = True
        End If
        ' Prefixing "" turns a missing value into an empty string, and only the exact text "True"
        ' ticks the box.
        Dim sEntry As String = "" & get_default("Entry allocate")
        If sEntry = "True" Then
            chkAllocate.Checked = True
        Else
            chkAllocate.Checked = False
        End If
        If ("" & get_default("1234")) = "True" Then
            chk1234.Checked = True
        Else
            chk1234.Checked = False
        End If
        cmbPassword.Items.Clear()
        cmbPassword.Items.Add("5 chars alphanumeric")
        cmbPassword.Items.Add("6 chars alphanumeric")
        cmbPassword.Items.Add("7 chars alphanumeric")
        cmbPassword.Items.Add("8 chars alphanumeric")
        cmbPassword.Items.Add("4 digits")
        cmbPassword.Items.Add("5 digits")
        cmbPassword.Items.Add("6 digits")
        cmbPassword.Items.Add("7 digits")
        cmbPassword.Items.Add("8 digits")
        ' The stored value is an index into the list above, so the order of the items must match
        ' what was saved: 0 is "5 chars alphanumeric" and 4 is "4 digits". An empty value gives
        ' index 0.
        cmbPassword.SelectedIndex = CInt(Val("" & get_default("Pin digits")))

        bSetting = False
    End Sub

    Private Sub txtCMPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCMPath.Click

        ' A cancelled dialog keeps the stored CMPath. Otherwise the folder must contain "\CM" in
        ' any case and hold cm.mdb, or the stored CMPath is cleared to "".
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If InStr(UCase(FolderBrowserDialog1.SelectedPath), "\CM") > 0 Then
            Dim ssel As String = FolderBrowserDialog1.SelectedPath
            ' A trailing backslash is removed first, so "C:\CM\" becomes "C:\CM" and the check
            ' below looks for "C:\CM\cm.mdb".
            If sRight(ssel, 1) = "\" Then
                ssel = sLeft(ssel, Len(ssel) - 1)
            End If
            If Dir(ssel & "\cm.mdb") <> "" Then
                txtCMPath.Text = ssel
                sCMPath = txtCMPath.Text
                save_default("CMPath", sCMPath)
                optMUSAC.Checked = True
                ' A valid CM folder also clears bKamar and selects optMUSAC.
                bKamar = False
            Else
                MsgBox("The cm database (cm.mdb) cannot be found at this path" & vbCr & "Please seek assistance from your IT person if neccesary")
                ' The text box and option buttons keep whatever they showed before, while the
                ' stored CMPath is emptied.
                sCMPath = "" : save_default("CMPath", "")
            End If
        Else
            MsgBox("Not a valid \cm path" & vbCr & "Please seek assistance from your IT person if neccesary")
            sCMPath = "" : save_default("CMPath", "")
        End If
    End Sub

    Private Sub txtGatewayPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGatewayPath.Click
        ' The database name uses the current four-digit year, so the file expected changes each
        ' calendar year.
        Dim GatewayDb As String = "\gw" & Format(Now, "yyyy") & ".mdb"
        If InStr(txtGatewayPath.Text, "\") > 0 Then

        End If
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The folder name must contain "\GW" in any case before the yearly database is looked for.
        If InStr(UCase(FolderBrowserDialog1.SelectedPath), "\GW") > 0 Then
            Dim sselect As String = FolderBrowserDialog1.SelectedPath
            If sRight(sselect, 1) = "\" Then
                sselect = sLeft(sselect, Len(sselect) - 1)
            End If

            If Dir(sselect & "\" & GatewayDb) <> "" Then
                txtGatewayPath.Text = sselect
                sGatewayPath = sselect
                optGateway1.Checked = True
            Else
                MsgBox("The Gateway database (" & GatewayDb & ") cannot be found at this path" & vbCr & "Please seek assistance from your IT person if neccesary")
                ' Storing "Not using Gateway" on a failed choice means load_sms_links later reads
                ' it back as optgateway2.
                sGatewayPath = "Not using Gateway" : optgateway2.Checked = True
            End If
        Else
            MsgBox("Not a valid \gw path" & vbCr & "Please seek assistance from your IT person if neccesary")
            sGatewayPath = "Not using Gateway" : optgateway2.Checked = True
        End If
        ' The Gateway path is saved on every outcome but a cancel, success or failure.
        save_default("GatewayPath", sGatewayPath)
    End Sub


End Class
