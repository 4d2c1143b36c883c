' The Appointments screen (month and day views) and Configuration (users, the schedule settings).
Public Class ScheduleTests
    ''' <summary>
    ''' The order starts with Monday, and each name followed by " times" is a stored key.
    ''' </summary>
    Private Shared ReadOnly sDays() As String = {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"}

    ' The globals that the splash's logon sets, for a user with every right but Configuration's.
    Private Shared Sub log_on(ByVal sName As String)
        ' Unlike the other test class, no logon code is set; only the name, ID, rights and CM path
        ' are.
        fi.modFI.sUsername = sName
        fi.modFI.sAppuser = sName
        fi.modFI.lteacherID = 1
        fi.modFI.sRights = StrDup(100, "1")
        Mid(fi.modFI.sRights, 25, 1) = "2"
        fi.modFI.sCMPath = ""
    End Sub

    ' An appointment with nothing left to do (an open task would make the schedule ask at opening).
    Private Shared Sub book(ByVal sDate As String, ByVal sTime As String, ByVal sStudent As String, Optional ByVal sUser As String = "Ann Reid")
        ' Every booking uses student ID 5, and both completion flags are True.
        run("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[Before_complete],[After_complete],[User]) Values (?,?,?,?,?,?,?)",
            sDate, sTime, sStudent, 5, True, True, sUser)
    End Sub

    ' The schedule's Resize fits it to the main window, here as big as the screen.
    Private Shared Function open_schedule() As fi.frmFISchedule
        ' The main window is given its size before the schedule opens, so the schedule fits itself
        ' to 1280 × 1024.
        fi.My.MyProject.Forms.frmFIMain.SetBounds(0, 0, 1280, 1024)
        Dim f As fi.frmFISchedule = fi.My.MyProject.Forms.frmFISchedule
        f.Show()
        Return f
    End Function

    ' The month grid's cell for a day: Monday first, five week rows under date strips, a sixth week
    ' back in the first row.
    Private Shared Function month_cell(ByVal d As Date) As Integer()
        ' n is the day's offset from the Monday of the grid's first row. (DayOfWeek + 6) Mod 7
        ' maps Sunday to 6 and Monday to 0. For 30 April 2025, the 1st is a Tuesday, giving 1, so
        ' n = 1 + 29 = 30. That is row 2 + 2 × (4 Mod 5) = 10 and column 30 Mod 7 + 1 = 3, a
        ' Wednesday.
        Dim n As Integer = (CInt(New Date(d.Year, d.Month, 1).DayOfWeek) + 6) Mod 7 + d.Day - 1
        Return {2 + 2 * ((n \ 7) Mod 5), n Mod 7 + 1}
    End Function

    Private Shared Function items(ByVal l As ListBox) As String()
        Return l.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub Schedule_opens_on_the_month_lists_a_day_and_keeps_an_entry_booked_in_the_day_view()
        new_database()
        log_on("Ann Reid")
        fi.modFI.save_default("Schedule display", "Month")
        ' Every day of the week gets the same five slots.
        For Each s As String In sDays
            fi.modFI.save_default(s & " times", "9.00am|10.30am|11.00am|1.15pm|2.00pm|")
        Next
        Dim sToday As String = Format(Today, "dd/MM/yyyy")
        book(sToday, "2.00pm", "Tom Hill")
        book(sToday, "9.00am", "Jane Brown")
        book(sToday, "1.15pm", "Aroha Ngata")
        ' This booking belongs to another user, and next month's falls outside the month shown.
        ' Neither is counted in the figures below.
        book(sToday, "10.30am", "Sam Lee", "Bob King")
        book(Format(Today.AddMonths(1), "dd/MM/yyyy"), "9.00am", "Next month")
        Dim rc() As Integer = month_cell(Today)
        Dim f As fi.frmFISchedule = open_schedule()
        Try
            ' Index 2 is the month view, picked by the stored "Month" display.
            Assert.Equal(2, f.TabControl1.SelectedIndex)
            Assert.Equal("3 appointments", f.Label15.Text)
            Assert.Contains("Jane Brown", f.vsfmonth.Cell(rc(0), rc(1)).Text)
            click(f.vsfmonth, rc(0), rc(1))
            Assert.Equal(sToday, f.Label17.Text)
            ' The day list is sorted by time, not by booking order, and leaves out the other
            ' user's 10.30am.
            Assert.Equal({"9.00am Jane Brown", "1.15pm Aroha Ngata", "2.00pm Tom Hill"}, items(f.lstApps2))
            ' A double-click opens the day; the free 11.00am slot is booked for a non-student entry.
            click(f.vsfmonth, rc(0), rc(1), True)
            Assert.Equal(0, f.TabControl1.SelectedIndex)
            Assert.Equal("3 interviews listed", f.lblCount.Text)
            ' A drag pressed below the slots and released on the first shows the range's first booking.
            For Each s As String In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
                ' The grid's protected mouse methods are called directly. The press is at y =
                ' 5000, below every slot. The move and the release are just inside the first slot
                ' row, under row 0's height.
                GetType(FlexCell.Grid).GetMethod(s, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.vsfDay, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 10, If(s = "OnMouseDown", 5000, f.vsfDay.Row(0).Height + 5), 0)})
            Next
            Assert.Equal("Jane Brown", f.txtStudent.Text)
            ' Row 3 is the free 11.00am slot.
            click(f.vsfDay, 3, 1)
            f.cmbOthers.Text = "Planning meeting"
        Finally
            f.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        Dim dt As DataTable = query("Select [Appointment_date],[Appointment_time],[Student_ID],[User],[After_complete] from [Appointments] where [Student] = ?", "Planning meeting")
        Assert.Equal(1, dt.Rows.Count)
        ' A non-student entry is stored with student ID -888 and marked complete after the
        ' meeting.
        Assert.Equal({sToday, "11.00am", "-888", "Ann Reid", "True"}, dt.Rows(0).ItemArray.Select(Function(o) o.ToString()).ToArray())
        f = open_schedule()
        Try
            Assert.Equal("4 appointments", f.Label15.Text)
            f.TabControl1.SelectedTab = f.TabPage1
            Assert.Equal("4 interviews listed", f.lblCount.Text)
            ' The 10.30am row stays empty because that booking is the other user's.
            Assert.Equal("11.00am", f.vsfDay.Cell(3, 0).Text)
            Assert.Equal("Planning meeting", f.vsfDay.Cell(3, 1).Text)
            Assert.Equal("Jane Brown", f.vsfDay.Cell(1, 1).Text)
            Assert.Equal("", f.vsfDay.Cell(2, 1).Text)
        Finally
            f.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Month_view_after_a_31_day_month_finds_no_day_31_in_a_30_day_month()
        new_database()
        log_on("Ann Reid")
        fi.modFI.save_default("Schedule display", "Month")
        book("31/03/2025", "9.00am", "Staff meeting")
        book("30/04/2025", "10.30am", "Jane Brown")
        Dim f As fi.frmFISchedule = open_schedule()
        Try
            ' n is the number of months from March 2025 to today. For example, June 2025 gives 3,
            ' which means three steps back.
            Dim n As Integer = (Today.Year - 2025) * 12 + Today.Month - 3
            For i As Integer = 1 To Math.Abs(n)
                raise(f, If(n > 0, "cmdLastmonth_Click", "cmdNextmonth_Click"))
            Next
            ' March 2025 starts on a Saturday, so its 31st is back in the first row's Monday.
            Assert.Equal("March 2025", f.Label16.Text)
            ' By month_cell, 31 March lands at row 2, column 1.
            click(f.vsfmonth, 2, 1)
            Assert.Equal("31/03/2025", f.Label17.Text)
            Assert.Equal({"9.00am Staff meeting"}, items(f.lstApps2))
            raise(f, "cmdNextmonth_Click")
            ' April holds only the 30 April booking.
            Assert.Equal("1 appointments", f.Label15.Text)
            Dim rc() As Integer = month_cell(New Date(2025, 4, 30))
            click(f.vsfmonth, rc(0), rc(1))
            Assert.Equal("30/04/2025", f.Label17.Text)
            Assert.Equal({"10.30am Jane Brown"}, items(f.lstApps2))
            ' April starts on a Tuesday: its first Monday is no day at all.
            click(f.vsfmonth, 2, 1)
            Assert.Empty(f.lstApps2.Items)
            ' Clicking a cell with no day keeps the date label as it was.
            Assert.Equal("30/04/2025", f.Label17.Text)
        Finally
            f.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Configuration_adds_a_user_who_then_logs_on_through_the_splash()
        new_database()
        log_on("Selbetor Software")
        Dim f As fi.frmFIConfig = fi.My.MyProject.Forms.frmFIConfig
        Try
            f.Show()
            raise(f, "cmdUsers_Click")
            raise(f, "cmdAdd_Click")
            f.txtName.Text = "Ann Reid"
            ' Each box is committed through its own LostFocus handler, as when leaving it on the
            ' screen.
            raise(f, "txtName_LostFocus")
            f.txtEntrycode.Text = "areid"
            raise(f, "txtEntrycode_LostFocus")
            f.txtPassword.Text = "kowhai"
            raise(f, "txtPassword_LostFocus")
            f.chkSchedules.Checked = True
            Assert.Equal("Ann Reid", f.grdUsers.Cell(1, 4).Text)
        Finally
            f.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        ' The new logon must appear exactly once in the store.
        Dim dt As DataTable = query("Select [Password] from [Users] where [Logon] = ?", "areid")
        Assert.Equal(1, dt.Rows.Count)
        ' Checked first as the splash compares it: a wrong password would stop it on a message box.
        Assert.Equal("KOWHAI", UCase(fi.modFI.decode_password(Left(dt.Rows(0)(0) & Space(10), 10))))
        ' The splash is cleared first, so a new instance handles the logon.
        fi.My.MyProject.Forms.frmFISplash = Nothing
        Dim splash As fi.frmFISplash = fi.My.MyProject.Forms.frmFISplash
        Try
            splash.txtLogon.Text = "areid"
            splash.txtPassword.Text = "kowhai"
            raise(splash, "cmdEnter_Click")
            Dim main As fi.frmFIMain = fi.My.MyProject.Forms.frmFIMain
            Assert.True(main.Visible)
            Assert.Contains("User : Ann Reid", main.Text)
            Assert.Equal("Ann Reid", fi.modFI.sAppuser)
            ' The ticked schedules box shows as "1" at position 22 of the new user's rights.
            Assert.Equal("1", Mid(fi.modFI.sRights, 22, 1))
            ' Not given "Can alter configuration settings".
            Assert.False(main.cmdConfiguration.Visible)
        Finally
            splash.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Configuration_saves_the_slot_times_and_month_display_the_schedule_opens_with()
        new_database()
        log_on("Ann Reid")
        ' d is today's column, counting Monday as 1 and Sunday as 7. For example, Wednesday
        ' (DayOfWeek 3) gives (3 + 6) Mod 7 + 1 = 3.
        Dim d As Integer = (CInt(Today.DayOfWeek) + 6) Mod 7 + 1
        Dim sTimes As New List(Of String)
        Dim f As fi.frmFIConfig = fi.My.MyProject.Forms.frmFIConfig
        Try
            f.Show()
            raise(f, "Button1_Click_1")
            Assert.Equal("8.00am", f.vsfSched.Cell(1, 1).Text)
            ' A right-click on Monday's heading changes nothing; one on a time puts a blank above it.
            click(f.vsfSched, 0, 1, oButton:=MouseButtons.Right)
            click(f.vsfSched, 1, 1, oButton:=MouseButtons.Right)
            Assert.Equal("|8.00am", f.vsfSched.Cell(1, 1).Text & "|" & f.vsfSched.Cell(2, 1).Text)
            ' Today's first slot changed, its second cleared: the gap closes up.
            f.vsfSched.Cell(1, d).Text = "7.45am"
            f.vsfSched.Cell(2, d).Text = ""
            ' The filled cells are read top to bottom, which gives the slot list expected once the
            ' gap has closed.
            For r As Integer = 1 To 47
                If f.vsfSched.Cell(r, d).Text <> "" Then sTimes.Add(f.vsfSched.Cell(r, d).Text)
            Next
            ' Leaving the grid stores the times. RadioButton3 picks the month display, which the
            ' schedule opens on below.
            raise(f, "vsfSched_Leave")
            f.RadioButton3.Checked = True
        Finally
            f.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        Dim s As fi.frmFISchedule = open_schedule()
        Try
            Assert.Equal(2, s.TabControl1.SelectedIndex)
            s.TabControl1.SelectedTab = s.TabPage1
            ' The row count is one per kept slot plus the heading.
            Assert.Equal(sTimes.Count + 1, s.vsfDay.Rows)
            For r As Integer = 1 To sTimes.Count
                Assert.Equal(sTimes(r - 1), s.vsfDay.Cell(r, 0).Text)
            Next
        Finally
            s.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Importing_a_staff_member_gives_the_ticked_rights_and_leaves_the_users_own()
        Dim sFolder As String = new_database()
        log_on("Selbetor Software")
        ' The user's own rights are kept to check afterwards that the import left them unchanged.
        Dim sMine As String = fi.modFI.sRights
        Directory.CreateDirectory(Path.Combine(sFolder, "cm"))
        ' Mono.Data.Sqlite writes the staff file, named staff.mdb, with one teacher.
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(sFolder, "cm", "staff.mdb"))
            c.Open()
            Using k As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE [Teachers] ([Teachersurname] TEXT(50), [Teacherfirstnames] TEXT(50), [Entry_code] TEXT(10)); " &
                                                          "INSERT INTO [Teachers] VALUES ('Reid', 'Ann', 'ar01')", c)
                k.ExecuteNonQuery()
            End Using
        End Using
        ' The path is built with "\" like the other stored paths, and Finally clears it again.
        fi.modFI.sCMPath = sFolder & "\cm"
        Dim f As fi.frmFIConfig = fi.My.MyProject.Forms.frmFIConfig
        Try
            f.Show()
            raise(f, "cmdUsers_Click")
            Assert.Equal("Reid", f.grdStaff.Cell(1, 1).Text)
            f.chkSchedules.Checked = True
            ' Clicking the teacher imports them and removes them from the staff grid, which leaves
            ' only the heading row.
            click(f.grdStaff, 1, 1)
            Assert.Equal(1, f.grdStaff.Rows)
            Assert.Equal("Ann Reid", f.grdUsers.Cell(1, 4).Text)
        Finally
            f.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
            fi.modFI.sCMPath = ""
        End Try
        Dim dt As DataTable = query("Select [Logon],[Password],[Rights] from [Users] where [User_name] = ?", "Ann Reid")
        Assert.Equal(1, dt.Rows.Count)
        ' The logon is the teacher's entry code, and so is the password.
        Assert.Equal("ar01", dt.Rows(0)(0))
        Assert.Equal("AR01", UCase(fi.modFI.decode_password(Left(dt.Rows(0)(1) & Space(10), 10))))
        ' The ticked schedules box gives "1" at position 22, followed by "2" at 23.
        Assert.Equal("12", Mid(dt.Rows(0)(2), 22, 2))
        Assert.Equal(sMine, fi.modFI.sRights)
    End Sub
End Class
