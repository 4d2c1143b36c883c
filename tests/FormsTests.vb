' The dialogs of issue 8, driven on their form instances the way their callers' ShowDialog would,
' then the caller's own code that reads what they hand back.
Public Class FormsTests
    Private Const BF As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public

    ' A staff logon as the splash's cmdEnter_Click sets it.
    Private Shared Sub log_on()
        fi.modFI.sUsername = "Ann Reid"
        fi.modFI.sAppuser = "Ann Reid"
        fi.modFI.lteacherID = 1
        fi.modFI.sRights = StrDup(100, "1")
        ' The Mid statement overwrites one character in place (1-based), so sRights stays 100
        ' characters long and reads "1" everywhere except "2" at position 25.
        Mid(fi.modFI.sRights, 25, 1) = "2"
        fi.modFI.bFIStudent = False
        fi.modFI.bFromAppointments = False
        fi.modFI.sCMPath = ""
    End Sub

    Private Shared Function call_private(ByVal o As Object, ByVal sName As String, ByVal ParamArray args() As Object) As Object
        ' GetMethod matches by name alone: a name with no such method gives Nothing and Invoke
        ' then throws NullReferenceException, while overloads of one name throw
        ' AmbiguousMatchException. A Sub gives Nothing back.
        Return o.GetType().GetMethod(sName, BF).Invoke(o, args)
    End Function

    Private Shared Function items(ByVal o As Object) As String()
        ' Items is reached late-bound, so one helper reads a ListBox or a ComboBox; each entry's
        ' ToString is taken, in order, and Assert.Equal compares the arrays position by position.
        Return CType(o.Items, IEnumerable).Cast(Of Object)().Select(Function(x) x.ToString()).ToArray()
    End Function

    ' A database with the lists the students screen would otherwise ask for.
    Private Shared Sub new_students_data()
        new_database()
        fi.modFI.save_default("Events", "Assembly|")
        ' Each "Subject codes" entry ends with "~" and holds a subject name, "|", then its codes
        ' separated by commas; the single event likewise ends with "|".
        fi.modFI.save_default("Subject codes", "Science|SCI,PHY,CHE~Mathematics|MAT,MAC~")
        log_on()
        fi.modFI.load_student_fieldnames()
    End Sub

    Private Shared Function open_students() As fi.frmFIStudents
        ' My.Forms gives the default instance and makes a new one once the old is disposed, so a
        ' second open_students after Close builds the screen afresh from the database.
        Dim f As fi.frmFIStudents = fi.My.MyProject.Forms.frmFIStudents
        f.Show()
        Return f
    End Function

    Private Shared Sub pick(ByVal f As fi.frmFIStudents, ByVal sFamily As String)
        ' Row 0 is the header, so rows 1 to Rows - 1 are searched; the first whose column 2 equals
        ' the family name is acted on as if clicked, and no match fails the test with a message.
        For r As Integer = 1 To f.vsfStudents.Rows - 1
            If f.vsfStudents.Cell(r, 2).Text = sFamily Then
                call_private(f, "action_this_student", r)
                Return
            End If
        Next
        Throw New Xunit.Sdk.XunitException(sFamily & " is not in the list")
    End Sub

    ' grdGoals7_MouseClick on a comment cell: the dialog's answer goes into the cell unless it is "Cancel".
    Private Shared Sub edit_comment(ByVal f As fi.frmFIStudents, ByVal sNew As String, ByVal sButton As String)
        Dim c As fi.frmFIComment = fi.My.MyProject.Forms.frmFIComment
        Try
            ' sComment is both the dialog's input and its output: the cell text goes in, setup
            ' copies it to txtComment, and the button handler leaves either the box's text or
            ' "Cancel" in it.
            c.sComment = f.grdGoals7.Cell(1, 5).Text
            c.setup()
            Assert.Equal(f.grdGoals7.Cell(1, 5).Text, c.txtComment.Text)
            c.txtComment.Text = sNew
            raise(c, sButton)
            If Not c.sComment = "Cancel" Then f.grdGoals7.Cell(1, 5).Text = c.sComment
            c.Close()
        Finally
            c.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub A_goal_comment_edited_in_the_comment_dialog_is_saved_and_shown_again()
        new_students_data()
        ' Goals7 holds records ending in Chr(241), each split at "|"; the grid shows the second
        ' field in column 2 and the fifth in column 5 of row 1, while the third and fourth are
        ' empty here.
        query("Insert Into [Students] ([Family name],[First names],[SMS Number],[Yearlevel],[Goals7]) Values (?,?,?,?,?)", "Ngata", "Aroha", "9000001", "7", "01/02/2024|Find a job|||Started well" & Chr(241))
        Dim f As fi.frmFIStudents = open_students()
        Try
            pick(f, "Ngata")
            Assert.Equal("Started well", f.grdGoals7.Cell(1, 5).Text)
            ' Cancel must leave the cell unchanged even though the text box was edited; OK then
            ' writes the new text into it.
            edit_comment(f, "Typed then cancelled", "cmdCancel_Click")
            Assert.Equal("Started well", f.grdGoals7.Cell(1, 5).Text)
            edit_comment(f, "Now works Saturdays", "cmdOK_Click")
            ' The grid's Leave handler writes the rows back to Goals7; the stored record checked
            ' after Close keeps every field but the fifth and still ends in Chr(241).
            raise(f, "grdGoals7_Leave")
        Finally
            f.Close()
        End Try
        Assert.Equal("01/02/2024|Find a job|||Now works Saturdays" & Chr(241), query("Select [Goals7] from [Students]").Rows(0)(0))
        f = open_students()
        Try
            pick(f, "Ngata")
            Assert.Equal("Now works Saturdays", f.grdGoals7.Cell(1, 5).Text)
            Assert.Equal("Find a job", f.grdGoals7.Cell(1, 2).Text)
        Finally
            f.Close()
        End Try
    End Sub

    ' The schedule's Notifications button (Button4_Click): the list is stored under "Notified", which
    ' the schedule reads when it opens.
    <Fact>
    Public Sub A_list_edited_in_the_popup_is_shown_by_the_schedule_now_and_next_time()
        new_database()
        log_on()
        fi.modFI.save_default("Schedule display", "Month")
        fi.My.MyProject.Forms.frmFIMain.SetBounds(0, 0, 1280, 1024)
        Dim f As fi.frmFISchedule = fi.My.MyProject.Forms.frmFISchedule
        Dim p As fi.frmFIPopup = fi.My.MyProject.Forms.frmFIPopup
        Dim sExpected() As String = {"By text", "By phone", "In person", "Not notified", "By letter"}
        Try
            f.Show()
            ' sNotified is private; it is read here and written back below by reflection, doing
            ' what Button4_Click does around the popup.
            Dim fNotified As Reflection.FieldInfo = f.GetType().GetField("sNotified", BF)
            p.sPurpose = "Notifications"
            p.sList = fNotified.GetValue(f)
            p.setup()
            Assert.Equal({"By email", "By phone", "In person", "Not notified"}, items(p.lstItems))
            p.txtItem.Text = "By letter"
            raise(p, "cmdAdd_Click")
            ' Change replaces the selected entry, index 0, with the box's text, while Add appended
            ' "By letter" at the end, which gives sExpected's order.
            p.lstItems.SelectedIndex = 0
            p.txtItem.Text = "By text"
            raise(p, "cmdChange_Click")
            raise(p, "cmdClose_Click")
            fNotified.SetValue(f, p.sList)
            ' load_notified refills cmbNotified from the new sNotified, giving the list the
            ' schedule shows at once.
            call_private(f, "load_notified")
            Assert.Equal(sExpected, items(f.cmbNotified))
            f.Close()
            ' After Close the default instance is disposed, so this opens a new schedule, which
            ' must find the edited list in the database to show the same five entries.
            f = fi.My.MyProject.Forms.frmFISchedule
            f.Show()
            Assert.Equal(sExpected, items(f.cmbNotified))
        Finally
            p.Dispose()
            f.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    ' Web sites from the main window: test_structure's seeded links by provider, opened in the
    ' browser window, which the main window's web menu also opens as its child.
    <Fact>
    Public Sub Web_sites_list_the_seeded_links_and_open_them_in_the_browser_window()
        new_database()
        log_on()
        Dim main As fi.frmFIMain = fi.My.MyProject.Forms.frmFIMain
        Try
            main.Show()
            raise(main, "cmdWebsites_Click")
            Dim w As fi.frmFIWebs = fi.My.MyProject.Forms.frmFIWebs
            Assert.Contains("Universities", items(w.lstProviders))
            ' Selecting the provider by its index loads that provider's links into lstLinks; a
            ' name not in the list would give -1 and clear the selection.
            w.lstProviders.SelectedIndex = w.lstProviders.Items.IndexOf("West Coast Tertiary")
            Assert.Equal({"Karoro Learning", "Taipotini Polytechnic"}, items(w.lstLinks))
            w.lstLinks.SelectedIndex = 1
            Assert.Equal("http://www.tppweb.ac.nz", w.lblLink.Text)
            raise(w, "cmdOpen_Click")
            Dim b As fi.frmFIBrowser = fi.My.MyProject.Forms.frmFIBrowser
            Assert.Same(main, b.MdiParent)
            Assert.True(b.Visible)
            ' (Mono's WebBrowser has no engine, so its Url is not read back here.)
            raise(main, "ViewNotesToolStripMenuItem_Click")
            Assert.False(w.Visible)
            Assert.Contains(fi.My.MyProject.Forms.frmFIBrowser, main.MdiChildren)
        Finally
            main.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    ' The work experience tab's "update employers" button (Button4_Click_1): after the dialog the
    ' tab reloads its employer list, and picks details out of Select * by position (grdWork_Click).
    <Fact>
    Public Sub Employers_added_and_changed_in_the_dialog_are_listed_by_the_work_experience_tab()
        new_students_data()
        Dim f As fi.frmFIStudents = open_students()
        Dim d As fi.frmFIEmployers = fi.My.MyProject.Forms.frmFIEmployers
        Try
            d.Show()
            ' The spaces around the name are dropped on save: the reselected item and the stored
            ' row both match the name without them.
            d.txtEmployer.Text = " Bay Builders "
            d.txtContact.Text = "Sam Lee"
            d.txtPhone.Text = "07 555 1234"
            d.txtWebsite.Text = "baybuilders.example"
            raise(d, "cmdSave_Click")
            ' Reselected, so the next save changes it (a second "Bay Builders" would stop at a message box).
            Assert.Equal("Bay Builders", d.lstEmployers.SelectedItem)
            d.txtContact.Text = "Mere Smith"
            raise(d, "cmdSave_Click")
            raise(d, "cmdNew_Click")
            d.txtEmployer.Text = "Alpha Motors"
            raise(d, "cmdSave_Click")
            ' The list is in name order, so the employer saved last is listed first.
            Assert.Equal({"Alpha Motors", "Bay Builders"}, items(d.lstEmployers))
            d.lstEmployers.SelectedIndex = 1
            Assert.Equal("Mere Smith", d.txtContact.Text)
            raise(d, "cmdClose_Click")
            call_private(f, "load_employers")
            Assert.Equal({"Alpha Motors", "Bay Builders"}, items(f.cmbEmployer))
        Finally
            d.Dispose()
            f.Close()
        End Try
        Dim r As DataRow = query("Select * from [Employers] where [Employer] = ?", "Bay Builders").Rows(0)
        ' Columns 2, 7 and 15 of Select * are the contact, phone and web site; grdWork_Click reads
        ' them by position, so moving a column in Employers would break both.
        Assert.Equal({"Mere Smith", "07 555 1234", "baybuilders.example"}, {r(2), r(7), r(15)})
        Assert.Equal(2, query("Select * from [Employers]").Rows.Count)
    End Sub

    ' cmdImport_Click reads iWhich; the import's leaver step reads sFile, takes the year from
    ' characters 10-13 and makes the archive that the main window lists as fiarchive????.mdb.
    <Fact>
    Public Sub Import_and_leavers_dialogs_hand_back_the_choice_and_archive_that_the_import_reads()
        Dim imp As fi.frmFIImport = fi.My.MyProject.Forms.frmFIImport
        Try
            ' Each string is a handler name and, after "|", the iWhich it must leave: new 1, full
            ' 2, cancel 0; the same dialog instance is reused for all three.
            For Each s As String In {"cmdNew_Click|1", "cmdFull_Click|2", "cmdCancel_Click|0"}
                raise(imp, s.Split("|"c)(0))
                Assert.Equal(CInt(s.Split("|"c)(1)), imp.iWhich)
            Next
        Finally
            imp.Dispose()
        End Try
        Dim l As fi.frmFILeavers = fi.My.MyProject.Forms.frmFILeavers
        Try
            l.lLeavers = 3
            l.Show()
            Assert.StartsWith("3 students", l.lblLeavers.Text)
            Assert.Equal((Year(Now) - 1).ToString, l.txtYear.Text)
            l.txtYear.Text = "2023"
            raise(l, "cmdMove_Click")
            ' Like's "?" matches one character, so the name is "fiarchive", four characters and
            ' ".mdb"; "fiarchive" is nine long, so Mid from 10 for 4 gives "2023", the year typed.
            Assert.True(l.sFile Like "fiarchive????.mdb")
            Assert.Equal("2023", Mid(l.sFile, 10, 4))
        Finally
            l.Dispose()
        End Try
        ' The dialog was disposed, so this is a new instance whose sFile no move has set; Cancel
        ' must leave it empty.
        l = fi.My.MyProject.Forms.frmFILeavers
        Try
            l.Show()
            raise(l, "cmdCancel_Click")
            Assert.Equal("", l.sFile)
        Finally
            l.Dispose()
        End Try
    End Sub

    ' The calendar's click on a staff name (frmFICalendar.grdcalendar_Click) fills the booking dialog;
    ' Send leaves the request in that staff member's messages.
    <Fact>
    Public Sub A_booking_request_appears_in_the_named_staff_members_messages()
        new_database()
        log_on()
        run("Insert Into [Users] ([Logon],[Password],[Rights],[User_name]) Values (?,?,?,?)", "tom", "x", "1", "Tom Hill")
        Dim b As fi.frmFIBooking = fi.My.MyProject.Forms.frmFIBooking
        Dim m As fi.frmFIMessages = fi.My.MyProject.Forms.frmFIMessages
        Try
            ' These fields are set as the calendar's click sets them; setup then builds txtMessage
            ' from smessagepassed and the event date.
            b.sStudentpassed = fi.modFI.sUsername
            b.smessagepassed = "Please make a booking for " & fi.modFI.sUsername & " to attend the event Careers expo"
            b.sYearpassed = ""
            b.sTeacher = "Tom Hill"
            b.sEvent = "Careers expo"
            b.sEventdate = "20/03/2027"
            b.setup()
            b.txtMessage.Text &= " (two places)"
            raise(b, "cmdSend_Click")
            ' Switching lteacherID to the new user's ID makes display list that user's messages
            ' rather than the logged-on user's.
            fi.modFI.lteacherID = CLng(query("Select [ID] from [Users] where [Logon] = 'tom'").Rows(0)(0))
            m.display()
            ' Rows counts the header row, so 2 means exactly one message; column 3 holds the
            ' sender, the logged-on user, and column 5 the text, where " on " and the event date
            ' come before the typed " (two places)".
            Assert.Equal(2, m.grdMessages.Rows)
            Assert.Equal("Ann Reid", m.grdMessages.Cell(1, 3).Text)
            Assert.Equal("Please make a booking for Ann Reid to attend the event Careers expo on 20/03/2027 (two places)", m.grdMessages.Cell(1, 5).Text)
        Finally
            b.Dispose()
            m.Dispose()
        End Try
    End Sub
End Class
