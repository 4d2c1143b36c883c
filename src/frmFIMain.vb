' Acts as the main window that hosts the other forms as maximized children, with a row of buttons
' that each close every other open form, reset all button colours, highlight the pressed button
' and show one child form. On load it reads settings through get_default into shared variables,
' builds the archive menu from the fiarchive????.mdb files in sDbasepath, and sets up the timers.
' Timer1 closes the splash form, Timer2 reruns check_schedule for appointment alerts, and Timer3
' reruns check_for_messages at the user's chosen interval. ArchiveSelect rewrites the shared
' dbname and closes the child forms, so no form stays open across a database switch.
Option Explicit On

Public Class frmFIMain
    ' The user's "Message check" minutes; 0 keeps Timer3 off.
    Private iIntervalmax As Integer

    Private Sub cmdStudents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStudents.Click
        ' Each navigation handler follows the same order: close the other forms, reset every
        ' button, highlight this one in the fixed blue with white text, then show the child
        ' maximized inside this window.
        Cursor.Current = Cursors.WaitCursor
        unload_others()
        clear_buttons()
        cmdStudents.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdStudents.ForeColor = Color.White
        frmFIStudents.MdiParent = Me
        frmFIStudents.WindowState = FormWindowState.Maximized
        frmFIStudents.Show()
    End Sub

    ''' <summary>
    ''' Unlike the other buttons this handler does not call unload_others, so the print form opens
    ''' on top of whatever child forms are already showing.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        clear_buttons()
        cmdPrint.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdPrint.ForeColor = Color.White
        frmFIPrints.MdiParent = Me
        frmFIPrints.WindowState = FormWindowState.Maximized
        frmFIPrints.Show()

    End Sub

    ''' <summary>
    ''' The button is highlighted and then End stops the whole process at once, without raising the
    ''' closing events of any open form.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        clear_buttons()
        cmdExit.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdExit.ForeColor = Color.White
        End

    End Sub

    ''' <summary>
    ''' Runs on every activation, including when a modal dialog such as the messages form closes, so
    ''' Timer3 resumes here only when a positive interval was configured.
    ''' </summary>
    Private Sub frmFIMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Timer1.Enabled = True
        Timer3.Enabled = iIntervalmax > 0

    End Sub

    Private Sub cmdConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfiguration.Click
        unload_others()
        clear_buttons()
        cmdConfiguration.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdConfiguration.ForeColor = Color.White
        frmFIConfig.MdiParent = Me
        frmFIConfig.WindowState = FormWindowState.Maximized
        frmFIConfig.Show()

    End Sub

    Private Sub cmdSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSchedule.Click
        unload_others()
        clear_buttons()
        cmdSchedule.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdSchedule.ForeColor = Color.White
        frmFISchedule.MdiParent = Me
        frmFISchedule.WindowState = FormWindowState.Maximized
        frmFISchedule.Show()

    End Sub

    ''' <summary>
    ''' Fires once after the main form is activated, then disables itself; later activations
    ''' re-enable Timer1, which calls Close and Dispose on frmFISplash again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        frmFISplash.Close()
        frmFISplash.Dispose()
        Timer1.Enabled = False
    End Sub
    Private Sub unload_others()
        Dim frm As Form
        ' Counts down because each Close removes the form from OpenForms, which would shift the
        ' indexes of a forward loop and skip forms.
        For i As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
            frm = My.Application.OpenForms.Item(i)
            ' The main form is recognised by its Name and left open; every other open form is
            ' closed and disposed, including any dialogs.
            If frm.Name = "frmFIMain" Then
                'Do Nothing special
            Else
                frm.Close()
                frm.Dispose()
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Resets all ten buttons to the shared lButtonColour and lbuttonfore, so that afterwards only
    ''' the button the caller highlights stands out.
    ''' </summary>
    Private Sub clear_buttons()
        cmdConfiguration.BackColor = lButtonColour
        cmdExit.BackColor = lButtonColour
        cmdSearch.BackColor = lButtonColour
        cmdPrint.BackColor = lButtonColour
        cmdSchedule.BackColor = lButtonColour
        cmdStudents.BackColor = lButtonColour
        cmdUtilities.BackColor = lButtonColour
        cmdWebsites.BackColor = lButtonColour
        cmdManual.BackColor = lButtonColour
        cmdCalendar.BackColor = lButtonColour
        cmdConfiguration.ForeColor = lbuttonfore
        cmdSearch.ForeColor = lbuttonfore
        cmdExit.ForeColor = lbuttonfore
        cmdPrint.ForeColor = lbuttonfore
        cmdSchedule.ForeColor = lbuttonfore
        cmdStudents.ForeColor = lbuttonfore
        cmdUtilities.ForeColor = lbuttonfore
        cmdWebsites.ForeColor = lbuttonfore
        cmdManual.ForeColor = lbuttonfore
        cmdCalendar.ForeColor = lbuttonfore
    End Sub

    Private Sub frmFIMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sCMPathtext As String
        Dim aItem As ToolStripMenuItem
        Dim YearItem As ToolStripMenuItem

        Panel1.BackColor = lchosenbackcolour
        'Following is an internal check - not normally shown
        Try
            ' A failure here only shows a message and the rest of the load still runs.
            load_student_fieldnames()
        Catch
            MsgBox("Failed trying to load field names")
        End Try
        Try
            sCMPathtext = get_default("CMPath")
            ' Cleared first so that a value which is neither the special marker nor a path
            ' containing \CM leaves sCMPath empty.
            sCMPath = ""
            If sCMPathtext = "KAMAR" Then
                bKamar = True
            Else
                bKamar = False
                ' UCase lets the binary compare also match a lower-case \cm anywhere in the
                ' setting.
                If InStr(UCase(sCMPathtext), "\CM", CompareMethod.Binary) > 0 Then
                    'Only set when it is in fact pointing to a path
                    sCMPath = sCMPathtext
                End If
            End If
            sStarPath = get_default("StarPath")
            sGatewayPath = get_default("GatewayPath")
        Catch
            MsgBox("Failed trying to load paths" & vbCr & "sCMPath = " & sCMPath & vbCr & "Star path = " & sStarPath & vbCr & "Gateway path = " & sGatewayPath)
        End Try
        Try
            'Go through the list of archived databases and display them as a menu item
            'Original item is the database
            YearItem = New ToolStripMenuItem
            ' The main database item is added first so it heads the drop-down, and ArchiveSelect
            ' maps this label back to fi.mdb.
            YearItem.Text = "fi.mdb (The main database)"
            SwitchToArchive.DropDownItems.Add(YearItem)
            AddHandler YearItem.Click, AddressOf ArchiveSelect

            ' Dir with a pattern returns the first match, and each later Dir() call returns the
            ' next one until an empty string ends the loop; each ???? stands for exactly one
            ' character, so only names with four characters after fiarchive are listed.
            sCMPathtext = Dir(sDbasepath & "\fiarchive????.mdb")
            Do While sCMPathtext <> ""
                aItem = New ToolStripMenuItem
                aItem.Text = sCMPathtext
                SwitchToArchive.DropDownItems.Add(aItem)
                AddHandler aItem.Click, AddressOf ArchiveSelect
                sCMPathtext = Dir()
            Loop
        Catch
            MsgBox("Failed trying to load archives list")
        End Try
        lblYear.Visible = False
        Try
            ' The width and the height left under Panel1 are stored in shared variables for use by
            ' other code.
            lMainsizex = Width
            lMainsizey = Height - Panel1.Height
        Catch
            MsgBox("Failed adjusting main screen sizes" & vbCr & " Width : " & Me.Width & vbCr & "Height : " & Height & vbCr & "panel height : " & Panel1.Height)
        End Try

        bFIStudent = False
        ' The title shows the site name, the user and the Major.Minor.Build parts of the assembly
        ' version, spaced apart with runs of blanks.
        Me.Text = "Future Indicative" & _
            "                  " & sSitename & _
            "             User : " & sUsername & _
            "             Version : " & _
            My.Application.Info.Version.Major.ToString & "." & _
            My.Application.Info.Version.Minor.ToString & "." & _
            My.Application.Info.Version.Build.ToString
        ' If Alarm active then get the standard advance and start walking the schedule
        If get_default("Alarm active") = "1" Then
            'If the alarm condition is set allow an advance and check schedule every 5 minutes
            sAlarmadvance = get_default("Alarm advance")
            check_schedule()
            Timer2.Enabled = True
            If sAlarmadvance = "" Then
                sAlarmadvance = "15"
            End If
            ' 15000 ms times 20 is 300000 ms, so the schedule check repeats every 5 minutes.
            Timer2.Interval = 15000 * 20
        Else
            'Otherwise make sure the timer is disabled.
            Timer2.Enabled = False
        End If
        ' If opening message check is required then run it
        sCMPathtext = get_default("Opening message check" & sUsername)
        ' Val of a missing or non-numeric setting is 0, so the opening message check runs unless
        ' the user's setting holds a nonzero number.
        If Val(sCMPathtext) = 0 Then check_for_messages()
        ' Check if set how often messages are checked
        iIntervalmax = CInt(Int(Val(get_default("Message check" & sUsername)).ToString))
        If iIntervalmax > 0 Then
            ' Minutes to milliseconds: a setting of 10 gives 10 * 60 * 1000 = 600000.
            Timer3.Interval = iIntervalmax * 60 * 1000
            Timer3.Enabled = True
        Else
            Timer3.Enabled = False
        End If
        ' Check whether or not administration functions can be accessed and control buttons accordingly
        If Mid(sRights, 25, 1) = "1" Then cmdConfiguration.Visible = False
    End Sub

    Private Sub cmdWebsites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWebsites.Click
        unload_others()
        clear_buttons()
        cmdWebsites.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdWebsites.ForeColor = Color.White
        frmFIWebs.MdiParent = Me
        frmFIWebs.WindowState = FormWindowState.Maximized
        frmFIWebs.Show()
    End Sub
    ''' <summary>
    ''' Shared Click handler for every archive menu item, both those added at load and those added
    ''' later by test_archives.
    ''' </summary>
    Private Sub ArchiveSelect(ByVal sender As System.Object, ByVal args As System.EventArgs)
        Dim RequiredDB As String
        Dim CurrentDB As String
        Dim answer As Integer

        CurrentDB = dbname
        ' ToString on a ToolStripMenuItem returns its Text, which is the bare file name for
        ' archive items.
        RequiredDB = sender.ToString
        If RequiredDB = "fi.mdb (The main database)" Then
            RequiredDB = "fi.mdb"
        End If
        ' dbname holds a full path, so the chosen file is joined to sDbasepath before comparing.
        If CurrentDB = sDbasepath & "\" & RequiredDB Then
            MsgBox("You are already accessing " & sender.ToString)
        Else
            answer = MsgBox("Are you sure that you wish to switch to " & sender.ToString & "?", MsgBoxStyle.YesNo)
            If answer = MsgBoxResult.Yes Then
                dbname = sDbasepath & "\" & RequiredDB
                unload_others()
                clear_buttons()
                ' Child forms are closed before test_structure runs on the new path, so none of
                ' them is left open on the previous database.
                test_structure(dbname)
                If RequiredDB = "fi.mdb" Then
                    lblYear.Text = ""
                    lblYear.Visible = False
                Else
                    ' "fiarchive" is nine characters long, so characters 10 to 13 are the four
                    ' characters matched by ???? in the file name.
                    lblYear.Text = "Archive for year : " & Mid(RequiredDB, 10, 4)
                    lblYear.Visible = True

                End If
            End If
        End If
    End Sub

    Private Sub cmdUtilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUtilities.Click
        unload_others()
        clear_buttons()
        cmdUtilities.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdUtilities.ForeColor = Color.White
        frmFIUtils.MdiParent = Me
        frmFIUtils.WindowState = FormWindowState.Maximized
        frmFIUtils.Show()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        unload_others()
        clear_buttons()
        cmdSearch.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdSearch.ForeColor = Color.White
        frmFIFinder.MdiParent = Me
        frmFIFinder.WindowState = FormWindowState.Maximized
        frmFIFinder.Show()
    End Sub

    ''' <summary>
    ''' The three help menu handlers reuse the single frmFIBrowser child and set its address only
    ''' after Show, so a form already on screen simply navigates again.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        unload_others()
        clear_buttons()
        frmFIBrowser.MdiParent = Me
        frmFIBrowser.WindowState = FormWindowState.Maximized
        frmFIBrowser.Show()
        frmFIBrowser.WebBrowser1.Url = New System.Uri("http://www.selbetorsoftware.example")
    End Sub

    Private Sub ViewNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewNotesToolStripMenuItem.Click
        unload_others()
        clear_buttons()
        frmFIBrowser.MdiParent = Me
        frmFIBrowser.WindowState = FormWindowState.Maximized
        frmFIBrowser.Show()
        frmFIBrowser.WebBrowser1.Url = New System.Uri("http://www.selbetorsoftware.example/WSFINotes.html")
    End Sub

    Private Sub DownloadInstructionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadInstructionsToolStripMenuItem.Click
        unload_others()
        clear_buttons()
        frmFIBrowser.MdiParent = Me
        frmFIBrowser.WindowState = FormWindowState.Maximized
        frmFIBrowser.Show()
        frmFIBrowser.WebBrowser1.Url = New System.Uri("http://www.selbetorsoftware.example/WSFIHowtoinstall.html")
    End Sub

    Private Sub DownloadLatestVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadLatestVersionToolStripMenuItem.Click
        unload_others()
        clear_buttons()
        ' Navigates the WebBrowser1 control on this form itself, not frmFIBrowser, after closing
        ' all child forms.
        WebBrowser1.Url = New System.Uri("http://www.selbetorsoftware.example/Downloads/FIUpdate.msi")
    End Sub

    Private Sub OpeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpeToolStripMenuItem.Click
        unload_others()
        clear_buttons()
        WebBrowser1.Url = New System.Uri("http://www.selbetorsoftware.example/Downloads/fimanual.zip")

    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        MsgBox("Please refer to the package manual which is on the package CD" + vbCr + "and can be downloaded from the website")
    End Sub
    ''' <summary>
    ''' Alerts the user to today's appointments that start within the next sAlarmadvance minutes,
    ''' comparing times as seconds since midnight.
    ''' </summary>
    Private Sub check_schedule()
        Dim dtAppointments As DataTable
        Dim i As Integer
        Dim iHpoint As Integer
        Dim iAlarmtime As Long
        Dim iClocktime As Long
        Dim iApptime As Long
        Dim sTime As String
        Dim odb As New WDABase

        'Open an appointments reader
        odb.OpenConnection()
        ' The user name goes through twinapostrophes before being placed in quotes, and the date
        ' is matched as text in dd/MM/yyyy form.
        odb.SQL = "Select * from [Appointments] where [User] = '" & twinapostrophes(sUsername) & "' and '' & [Appointment_date] = '" & _
        Format(Today(), "dd/MM/yyyy").ToString & "'"
        odb.InitialiseCommand()
        odb.InitialiseDataAdapter()
        dtAppointments = New DataTable
        odb.FillDataTable(dtAppointments)

        'Walk through list of appointments for the day
        If dtAppointments.Rows.Count > 0 Then
            'Set the time of the alarm to be activated
            'First calculate the time for the alarm and the current clock time
            iAlarmtime = CLng(60 * Val(sAlarmadvance))
            sTime = Format(Now(), "HH:mm")
            iHpoint = InStr(sTime, ":")
            ' The current time is turned into seconds since midnight, for example 14:20 gives
            ' 3600*14 + 60*20 = 51600.
            iClocktime = CLng(3600 * Val(sLeft(sTime, iHpoint - 1)) + 60 * Val(sRight(sTime, Len(sTime) - iHpoint)))
            'For each appointment covered in the day then display it alert if within the "alarm time" of now
            For i = 0 To dtAppointments.Rows.Count - 1
                'Get the time of the appointment in am/pm and convert to seconds
                sTime = CType(dtAppointments.Rows(i).Item(2), String)
                ' Column 2 holds times such as "2.30pm"; a trailing "am" starts from 0 and
                ' anything else from 43200 seconds (noon).
                If sRight(sTime, 2) = "am" Then
                    iApptime = 0
                Else
                    iApptime = 43200
                End If
                sTime = sLeft(sTime, Len(sTime) - 2)
                iHpoint = InStr(sTime, ".")
                ' The hour is taken Mod 12 so that 12 counts as 0: "2.30pm" gives 43200 + 7200 +
                ' 1800 = 52200 and "12.15pm" gives 43200 + 0 + 900 = 44100. With an advance of 15
                ' (900 seconds) and a clock of 51600, 52200 lies strictly between 51600 and 52500,
                ' so it alerts.
                iApptime = CLng(iApptime + 3600 * (Val(sLeft(sTime, iHpoint - 1)) Mod 12) + 60 * Val(sRight(sTime, Len(sTime) - iHpoint)))
                'If the appointment is within the alarm advance time and has not expired then show it
                If iApptime > iClocktime And iApptime < iClocktime + iAlarmtime Then
                    MsgBox("You have a scheduled appointment with " & dtAppointments.Rows(i).Item(3) & " (" & dtAppointments.Rows(i).Item(16) & ")  at " & dtAppointments.Rows(i).Item(2))
                End If
            Next i
        End If
        odb.Dispose()
        ' Timer2 is restarted only after the alert boxes are dismissed, because Timer2_Tick turns
        ' the timer off before calling this method, so checks never overlap.
        Timer2.Enabled = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Stopping the timer first keeps a further tick from arriving while a message box inside
        ' check_schedule is still open.
        Timer2.Enabled = False
        check_schedule()
    End Sub
    ''' <summary>
    ''' Public so that other code can call it after creating an archive; it adds any
    ''' fiarchive????.mdb file whose name is not already the text of a menu item.
    ''' </summary>
    Public Sub test_archives()
        Dim CMPthread As String
        Dim i As Integer
        Dim aitem As ToolStripMenuItem
        Dim foundit As Boolean
        ' Added following to see if any archives have been added while 
        ' this application is executing
        ' Go through the contents of the archives on the archive directory and check against the list in the drop down menu
        ' If any not found then add to menu
        CMPthread = Dir(sDbasepath & "\fiarchive????.mdb")
        Do While CMPthread <> ""
            ' Check and see if in the list
            foundit = False
            For i = 0 To SwitchToArchive.DropDownItems.Count - 1
                ' Every existing item is scanned; the main database item never matches a file name
                ' because its text carries the descriptive label.
                If SwitchToArchive.DropDownItems.Item(i).Text = CMPthread Then foundit = True
            Next
            If foundit = False Then
                aitem = New ToolStripMenuItem
                aitem.Text = CMPthread
                SwitchToArchive.DropDownItems.Add(aitem)
                AddHandler aitem.Click, AddressOf ArchiveSelect
            End If
            CMPthread = Dir()
        Loop
    End Sub

    Private Sub cmdManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManual.Click
        Dim response As Integer

        ' Asks for confirmation first; choosing No leaves the open forms and button colours
        ' unchanged.
        response = MsgBox("This option is only available if you are connected to the internet." + vbCr + "Proceed?", MsgBoxStyle.YesNo)
        If response = MsgBoxResult.Yes Then
            unload_others()
            clear_buttons()
            cmdManual.BackColor = Color.FromArgb(255, 0, 105, 255)
            cmdManual.ForeColor = Color.White
            WebBrowser1.Url = New System.Uri("http://www.selbetorsoftware.example/Downloads/fimanual.zip")
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        check_for_messages()
    End Sub

    ''' <summary>
    ''' Counts the rows in Messages for lteacherID and offers to open frmFIMessages as a modal
    ''' dialog when there is at least one.
    ''' </summary>
    Private Sub check_for_messages()
        Static entered As Boolean

        ' The Static flag keeps its value between calls, so a Timer3 tick or an activation that
        ' arrives while this check is still running returns at once instead of opening a second
        ' check.
        If entered Then Exit Sub
        entered = True

        ' Stop the timer until it is restarted
        Timer3.Enabled = False
        ' Open the database
        Dim odb As New WDABase
        Dim response As Integer
        Dim dtMessages As DataTable

        ' Check messages for this teacher, result is count of them
        odb.OpenConnection()
        odb.SQL = "Select * from [Messages] where [Teacher] = " & lteacherID
        odb.InitialiseCommand()
        odb.InitialiseDataAdapter()
        dtMessages = New DataTable
        odb.FillDataTable(dtMessages)

        ' Show dialogue if more than one message and offer to display
        If dtMessages.Rows.Count > 0 Then
            ' The count is the number of rows returned for this teacher, so a single message also
            ' triggers the prompt.
            response = MsgBox("You have " & dtMessages.Rows.Count & " messages" + vbCr + "Do you wish to see them now?", MsgBoxStyle.YesNo)
            ' Display the messages if requested.
            If response = MsgBoxResult.Yes Then
                ' display is called before ShowDialog, and the dialog blocks here until it is
                ' closed.
                frmFIMessages.display()
                frmFIMessages.ShowDialog()
            End If
        End If
        ' Start the timer if repeating is programmed
        odb.CloseConnection()
        odb.Dispose()
        ' Timer3 restarts only when a positive interval was configured, matching the rule used in
        ' Load and Activated.
        If iIntervalmax > 0 Then Timer3.Enabled = True
        ' Cleared last so that later calls are accepted again only after the connection has been
        ' closed and the timer restored.
        entered = False

    End Sub

    ''' <summary>
    ''' Same pattern as the other navigation buttons, this time opening the calendar child form.
    ''' </summary>
    Private Sub cmdCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalendar.Click
        unload_others()
        clear_buttons()
        cmdCalendar.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdCalendar.ForeColor = Color.White
        frmFICalendar.MdiParent = Me
        frmFICalendar.WindowState = FormWindowState.Maximized
        frmFICalendar.Show()
    End Sub
End Class
