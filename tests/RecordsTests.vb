Imports System.Drawing
' The remaining jobs of the Students tabs (events, caregivers, destination, NZQA, appointments, work
' experience) and of Configuration's pages, each checked in the store and where the program uses it.
Public Class RecordsTests
    ''' <summary>
    ''' Instance members of any visibility are found, and names match regardless of case, so a
    ''' handler can be named here in a different case from its declaration.
    ''' </summary>
    Private Const BF As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.IgnoreCase

    ''' <summary>
    ''' Sets the module globals for a logged-on user. The "areid" logon is the one the colour test's
    ''' stored keys end with.
    ''' </summary>
    Private Shared Sub log_on()
        fi.modFI.sUsername = "Ann Reid"
        fi.modFI.sAppuser = "Ann Reid"
        fi.modFI.sLogon = "areid"
        fi.modFI.lteacherID = 1
        ' StrDup gives 100 "1" characters. The Mid statement then overwrites the 25th character in
        ' place, so the string keeps its length of 100.
        fi.modFI.sRights = StrDup(100, "1")
        Mid(fi.modFI.sRights, 25, 1) = "2"
        fi.modFI.bFIStudent = False
        fi.modFI.bFromAppointments = False
        fi.modFI.bKamar = False
        fi.modFI.sCMPath = ""
    End Sub

    ' A database with one year-12 student and the lists the students screen would otherwise ask for.
    Private Shared Function new_data(Optional ByVal bCodes As Boolean = True) As String
        ' The string new_database returns is passed back unchanged, and the tests use it as the
        ' folder where they write files.
        Dim s As String = new_database()
        fi.modFI.save_default("Events", "Assembly|Careers expo|")
        ' Passing False leaves "Subject codes" unstored, which the option-codes test needs so it
        ' can see the built-in list.
        If bCodes Then fi.modFI.save_default("Subject codes", "Science|SCI,PHY,CHE~Mathematics|MAT,MAC~")
        ' The SMS number 9000001 is the key that student_id, the photo file name and the options
        ' CSV all use to find this student.
        query("Insert Into [Students] ([Family name],[First names],[SMS Number],[Yearlevel]) Values (?,?,?,?)", "Ngata", "Aroha", "9000001", "12")
        log_on()
        fi.modFI.load_student_fieldnames()
        Return s
    End Function

    Private Shared Function student_id() As Integer
        ' Rows(0) takes the first match and throws when no row has that SMS number.
        Return CInt(query("Select [ID] from [Students] where [SMS Number] = ?", "9000001").Rows(0)(0))
    End Function

    Private Shared Sub handle(ByVal f As Object, ByVal sHandler As String, Optional ByVal oSender As Object = Nothing)
        ' The handler gets the given sender, or the form itself when none is passed, plus
        ' EventArgs.Empty. An unknown name makes GetMethod return Nothing, so the Invoke call
        ' fails.
        f.GetType().GetMethod(sHandler, BF).Invoke(f, New Object() {If(oSender, f), EventArgs.Empty})
    End Sub

    ' Enter the box, type, leave it (its own GotFocus/LostFocus handlers).
    Private Shared Sub type_in(ByVal f As Object, ByVal c As Control, ByVal sText As String)
        ' GotFocus is raised only when the form declares a handler for it. LostFocus is always
        ' invoked, so every box passed here must have a LostFocus handler.
        If f.GetType().GetMethod(c.Name & "_GotFocus", BF) IsNot Nothing Then handle(f, c.Name & "_GotFocus", c)
        c.Text = sText
        handle(f, c.Name & "_LostFocus", c)
    End Sub

    ' The students screen opened and Ngata picked from its list.
    Private Shared Function open_ngata() As fi.frmFIStudents
        ' This is the My.Forms default instance. Once it is closed, the next access builds a new
        ' form, so reopening the screen reads everything back from the store.
        Dim f As fi.frmFIStudents = fi.My.MyProject.Forms.frmFIStudents
        f.Show()
        ' Row 0 is the heading row. Column 2 holds the family name.
        For r As Integer = 1 To f.vsfStudents.Rows - 1
            If f.vsfStudents.Cell(r, 2).Text = "Ngata" Then
                ' action_this_student takes the grid row, the same as picking the student in the
                ' list.
                f.GetType().GetMethod("action_this_student", BF).Invoke(f, New Object() {r})
                Return f
            End If
        Next
        ' The form is closed before the exception so no open screen is left for later tests.
        f.Close()
        Throw New Xunit.Sdk.XunitException("Ngata is not in the list")
    End Function

    Private Shared Function row(ByVal g As FlexCell.Grid, ByVal r As Integer, ByVal c1 As Integer, ByVal c2 As Integer) As String
        ' The end column is inclusive. For example, c1 = 1 and c2 = 4 give Range(1, 4), so four
        ' cells are joined with "|".
        Return String.Join("|", Enumerable.Range(c1, c2 - c1 + 1).Select(Function(c) g.Cell(r, c).Text))
    End Function

    Private Shared Function open_config() As fi.frmFIConfig
        Dim f As fi.frmFIConfig = fi.My.MyProject.Forms.frmFIConfig
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub An_event_entered_on_the_events_tab_is_saved_and_shown_again()
        new_data()
        Dim f As fi.frmFIStudents = open_ngata()
        Try
            raise(f, "cmdEvents_Click")
            Assert.Same(f.TabPage15, f.TabControl1.SelectedTab)
            ' The default "Assembly|Careers expo|" gives exactly two choices; the empty text after
            ' the last "|" does not become an item.
            Assert.Equal({"Assembly", "Careers expo"}, f.grdEvents.ComboBox(3).Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray())
            f.grdEvents.Cell(1, 1).Text = "12"
            ' The date is typed as "5.3.2025", and the stored value checked below shows it kept as
            ' "05/03/2025".
            f.grdEvents.Cell(1, 2).Text = "5.3.2025"
            f.grdEvents.Cell(1, 3).Text = "Careers expo"
            f.grdEvents.Cell(1, 4).Text = "Met two employers"
            ' A row with no year is not kept.
            f.grdEvents.Cell(2, 3).Text = "Assembly"
            ' Leaving the grid is what stores it.
            raise(f, "grdEvents_Leave")
        Finally
            f.Close()
        End Try
        ' Each kept row is stored as its four cells joined by "|" and ended by "~". Row 2, which
        ' has no year, leaves no trace.
        Assert.Equal("12|05/03/2025|Careers expo|Met two employers~", query("Select [Events] from [Students]").Rows(0)(0))
        ' The screen is a new instance here, so the row shown comes from the store.
        f = open_ngata()
        Try
            raise(f, "cmdEvents_Click")
            Assert.Equal("12|05/03/2025|Careers expo|Met two employers", row(f.grdEvents, 1, 1, 4))
            Assert.Equal("", f.grdEvents.Cell(2, 3).Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Caregiver_and_destination_details_are_saved_and_shown_again()
        new_data()
        ' These destinations fill cmbDestination's list, so "University" can be picked below.
        fi.modFI.save_default("Destinations", "Unknown|University|Employment|")
        Dim f As fi.frmFIStudents = open_ngata()
        Try
            ' Each box goes through its own focus handlers, as on the screen. The store read after
            ' closing shows the values kept.
            type_in(f, f.txtMailto, "Mr and Mrs Ngata")
            type_in(f, f.txtCG1Name, "Hemi Ngata")
            type_in(f, f.txtCG1Add1, "4 Rata Street")
            type_in(f, f.txtCG1Hphone, "07 555 0101")
            type_in(f, f.txtCG2Email, "mere@example.nz")
            raise(f, "cmdDestination_Click")
            Assert.Same(f.TabPage23, f.TabControl1.SelectedTab)
            ' Typed with dots, the date reads back as "20/12/2025" once the box has lost focus.
            type_in(f, f.txtDateleft, "20.12.2025")
            Assert.Equal("20/12/2025", f.txtDateleft.Text)
            type_in(f, f.cmbDestination, "University")
            f.grdAchievements.Cell(1, 1).Text = "2026"
            f.grdAchievements.Cell(1, 2).Text = "Waikato University"
            f.grdAchievements.Cell(1, 3).Text = "BSc"
            ' The achievements grid is stored when it is left, as the events grid was.
            raise(f, "grdAchievements_Leave")
        Finally
            f.Close()
        End Try
        Dim r As DataRow = query("Select [Mailto],[CG1Name],[CG1Add1],[CG1Hphone],[CG2Email],[Date left],[Destination],[Achievements] from [Students]").Rows(0)
        ' Achievement rows end with Chr(241), not with the "~" the events use. Prefixing "" keeps
        ' the column order intact for the comparison.
        Assert.Equal({"Mr and Mrs Ngata", "Hemi Ngata", "4 Rata Street", "07 555 0101", "mere@example.nz", "20/12/2025", "University", "2026|Waikato University|BSc" & Chr(241)},
                     r.ItemArray.Select(Function(o) "" & o.ToString()).ToArray())
        f = open_ngata()
        Try
            Assert.Equal({"Mr and Mrs Ngata", "Hemi Ngata", "4 Rata Street", "07 555 0101", "mere@example.nz", "20/12/2025", "University"},
                         {f.txtMailto.Text, f.txtCG1Name.Text, f.txtCG1Add1.Text, f.txtCG1Hphone.Text, f.txtCG2Email.Text, f.txtDateleft.Text, f.cmbDestination.Text})
            Assert.Equal("2026|Waikato University|BSc", row(f.grdAchievements, 1, 1, 3))
        Finally
            f.Close()
        End Try
    End Sub

    ' Read-only tabs: the student's standards with their credit totals by level, and appointments.
    <Fact>
    Public Sub The_students_standards_with_credit_totals_and_appointments_are_listed()
        new_data()
        ' Rows are separated by "~" and each has nine "|" fields. Grid columns 2 to 10 show those
        ' fields in order.
        query("Update [Students] set [NZQA] = ?", "2024|AS91027|1|4|A|4|E|Mathematics|Apply algebra~2025|AS91261|2|4|M|4|E|Mathematics|Apply algebra 2~2025|US1234|2|3|N|0|I|Science|Safe lab work~")
        Dim id As Integer = student_id()
        ' The later date is inserted first, yet the list shows 03/02 before 12/03, so the listing
        ' is ordered by date, not by insertion.
        For Each s As String In {"12/03/2025|9.00am|Course choices", "03/02/2025|10.30am|Goal setting"}
            Dim a() As String = s.Split("|"c)
            query("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[Details],[Before_complete],[After_complete],[User]) Values (?,?,?,?,?,?,?,?)",
                  a(0), a(1), "Aroha Ngata", id, a(2), True, True, "Ann Reid")
        Next
        ' This row has another ID and another name, so it must not show among her appointments.
        query("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[Details]) Values (?,?,?,?,?)", "01/01/2025", "9.00am", "Someone else", id + 1, "Not hers")
        Dim f As fi.frmFIStudents = open_ngata()
        Try
            raise(f, "cmdStandards_Click")
            Assert.Same(f.TabPage14, f.TabControl1.SelectedTab)
            Assert.Equal("2024|AS91027|1|4|A|4|E|Mathematics|Apply algebra", row(f.grdUnits, 1, 2, 10))
            Assert.Equal("2025|US1234|2|3|N|0|I|Science|Safe lab work", row(f.grdUnits, 3, 2, 10))
            ' Level 1: 1 standard, 4 credits, 4 gained; level 2: 2 standards, 7 credits, 4 gained.
            Assert.Equal("1|4|4|2|7|4", row(f.grdSummary, 1, 1, 6))
            ' Three rows are the heading plus her two appointments.
            Assert.Equal(3, f.vsfApps.Rows)
            Assert.Equal("03/02/2025|10.30am|Goal setting", row(f.vsfApps, 1, 1, 3))
            Assert.Equal("12/03/2025|9.00am|Course choices", row(f.vsfApps, 2, 1, 3))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_work_experience_typed_on_the_tab_is_stored_and_listed_again()
        new_data()
        ' This is the only employer, so its ID can be read from the first row.
        query("Insert Into [Employers] ([Employer]) Values (?)", "Bay Builders")
        Dim lEmp As Integer = CInt(query("Select [ID] from [Employers]").Rows(0)(0))
        Dim f As fi.frmFIStudents = open_ngata()
        Try
            ' Raising cmdPhotos_Click is what brings up the work-experience boxes and grid used
            ' below.
            raise(f, "cmdPhotos_Click")
            type_in(f, f.txtExperience, "Building site")
            ' Once both the title and the year have been typed, the grid shows the row as year
            ' then title.
            type_in(f, f.txtStudentyear, "12")
            Assert.Equal("12|Building site", row(f.grdWork, 1, 1, 2))
        Finally
            f.Close()
        End Try
        Dim dt As DataTable = query("Select [Student ID],[Year],[Title] from [Experiences2]")
        ' Exactly one Experiences2 row is made, and it is tied to the student by [Student ID].
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal({student_id().ToString, "12", "Building site"}, dt.Rows(0).ItemArray.Select(Function(o) o.ToString()).ToArray())
        ' The employer is attached straight in the store. Reopening must then show its name, found
        ' from this ID, in column 5.
        query("Update [Experiences2] set [Employer ID] = ?", lEmp)
        f = open_ngata()
        Try
            ' Two rows are the heading plus the one experience.
            Assert.Equal(2, f.grdWork.Rows)
            Assert.Equal("12|Building site", row(f.grdWork, 1, 1, 2))
            Assert.Equal("Bay Builders", f.grdWork.Cell(1, 5).Text)
        Finally
            f.Close()
        End Try
    End Sub

    ' Globals: the message-check minutes set the main window's timer; the photo name format with the
    ' photo folder finds the student's photo.
    <Fact>
    Public Sub Global_settings_are_stored_and_used_by_the_main_window_and_the_students_screen()
        ' The photo must sit in the folder that is later stored as "PhotoDir".
        Dim sFolder As String = new_data()
        Using b As New Bitmap(4, 4)
            ' The data is PNG under a .jpg name. The file is named after the SMS number with
            ' ".jpg", which is what the "School SMS ID.jpg" format chosen below points to.
            b.Save(Path.Combine(sFolder, "9000001.jpg"), Imaging.ImageFormat.Png)
            ' For Image.FromFile: Mono's native image loader takes the "\" path literally.
            b.Save(sFolder & "\9000001.jpg", Imaging.ImageFormat.Png)
        End Using
        Dim c As fi.frmFIConfig = open_config()
        Try
            raise(c, "cmdGlobals_Click")
            ' Checking Yes and then No makes the option's handler run, and "No" is what is stored.
            c.optYes.Checked = True
            c.optNo.Checked = True
            ' The minutes are stored under "Message check" followed by the user name.
            type_in(c, c.txtMinutes, "7")
            ' Index 0 of the format list is "School SMS ID.jpg", as the stored value below shows.
            c.cmbPhotoformat.SelectedIndex = 0
        Finally
            c.Close()
            ' Setting the My.Forms entry to Nothing drops the current main-window instance, so the
            ' next access builds a new one from the stored settings.
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        Assert.Equal({"No", "7", "School SMS ID.jpg"}, {fi.modFI.get_default("Records students"), fi.modFI.get_default("Message checkAnn Reid"), fi.modFI.get_default("PhotoFormat")})
        c = open_config()
        Try
            raise(c, "cmdGlobals_Click")
            ' Opening the screen again keeps the choice (it stored "Yes" at every opening).
            Assert.True(c.optNo.Checked)
            Assert.Equal("No", fi.modFI.get_default("Records students"))
            Assert.Equal("School SMS ID.jpg", c.cmbPhotoformat.Text)
        Finally
            c.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        ' This is a new main window, so its timer settings come from the stored minutes.
        Dim main As fi.frmFIMain = fi.My.MyProject.Forms.frmFIMain
        Try
            main.Show()
            Assert.True(main.Timer3.Enabled)
            ' 7 minutes is 7 × 60 × 1000 = 420000 milliseconds.
            Assert.Equal(7 * 60 * 1000, main.Timer3.Interval)
        Finally
            main.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        ' The folder is picked in a folder dialog, which stores it so.
        fi.modFI.save_default("PhotoDir", sFolder)
        Dim f As fi.frmFIStudents = open_ngata()
        Try
            ' The photo is found only through the folder and the format stored above.
            Assert.NotNull(f.PictureBox3.Image)
        Finally
            f.Close()
        End Try
        ' The found path is kept in [Photograph], joined with "\".
        Assert.Equal(sFolder & "\9000001.jpg", query("Select [Photograph] from [Students]").Rows(0)(0))
    End Sub

    ' Option codes turn the codes of a Kamar options import into subject names.
    <Fact>
    Public Sub Option_codes_are_stored_and_convert_the_codes_of_an_options_import()
        ' No subject codes are stored, so the configuration page falls back to its built-in list.
        Dim sFolder As String = new_data(False)
        Dim c As fi.frmFIConfig = open_config()
        Try
            raise(c, "cmdOptcodes_Click")
            ' With no codes stored the built-in list is shown.
            Assert.Equal("Accounting", c.grdCodes.Cell(1, 1).Text)
            ' The Mathematics row is found by name, so its position in the list is not assumed.
            Dim r As Integer = Enumerable.Range(1, c.grdCodes.Rows - 1).First(Function(i) c.grdCodes.Cell(i, 1).Text = "Mathematics")
            Assert.Equal("11MAT,12MAT,13MAT", c.grdCodes.Cell(r, 2).Text)
            c.grdCodes.Cell(r, 2).Text = "11MAT,12MAT,12MAC"
            ' A new subject goes into the first row with an empty name.
            r = Enumerable.Range(1, c.grdCodes.Rows - 1).First(Function(i) c.grdCodes.Cell(i, 1).Text = "")
            c.grdCodes.Cell(r, 1).Text = "Robotics"
            c.grdCodes.Cell(r, 2).Text = "12ROB"
            raise(c, "grdCodes_Leave")
        Finally
            c.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        Dim sCodes As String = fi.modFI.get_default("Subject codes")
        ' Each row is stored as name, "|", then its codes each followed by a comma, ended by "~".
        ' A subject with no codes stores "|,".
        Assert.StartsWith("Accounting|11AC,12AC,13AC,~Agriculture|,~", sCodes)
        Assert.Contains("~Mathematics|11MAT,12MAT,12MAC,~", sCodes)
        Assert.EndsWith("~Robotics|12ROB,~", sCodes)
        ' The other student's number is not in the database. Ngata's codes are joined by ";", and
        ' each carries a "-n" suffix.
        File.WriteAllLines(Path.Combine(sFolder, "studentoptions.csv"), {"9000002,Other,Student,12ROB-1", "9000001,Ngata,Aroha,12MAC-1;12ROB-2;12ENG-3;12MAT-4"})
        ' The import runs with bKamar set. Finally puts it back to False, the value log_on gives.
        fi.modFI.bKamar = True
        ' The form starts as Nothing, so Finally closes it only if open_ngata got that far.
        Dim f As fi.frmFIStudents = Nothing
        Try
            f = open_ngata()
            raise(f, "cmdImp12opts_Click")
            ' 12MAC maps through the edited Mathematics codes and 12ROB through the new Robotics
            ' row. 12ENG is in no list, so it stays as its own code.
            Assert.Equal({"Mathematics", "Robotics", "12ENG"}, Enumerable.Range(1, 3).Select(Function(i) f.grd12opts.Cell(i, 2).Text).ToArray())
        Finally
            If f IsNot Nothing Then f.Close()
            fi.modFI.bKamar = False
        End Try
        ' Each imported option is stored as an empty first field, "|", the subject, and "~".
        Assert.Equal("|Mathematics~|Robotics~|12ENG~", query("Select [Yr12opts] from [Students]").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Calendar_events_are_stored_and_the_coming_ones_listed_by_the_calendar()
        ' The calendar needs no student, so only the bare database and the logon globals are set
        ' up.
        new_database()
        log_on()
        ' This user becomes one of the choices in the grid's fifth column.
        query("Insert Into [Users] ([Logon],[Password],[Rights],[User_name]) Values (?,?,?,?)", "tom", "x", "1", "Tom Hill")
        ' An event 20 days ahead counts as coming, and the 2020 one does not.
        Dim sNext As String = Format(Today.AddDays(20), "dd/MM/yyyy")
        Dim c As fi.frmFIConfig = open_config()
        Try
            raise(c, "cmdcalendar_Click")
            Assert.Contains("Tom Hill", c.grdEvents.ComboBox(5).Items.Cast(Of Object)().Select(Function(o) o.ToString()))
            c.grdEvents.Cell(1, 1).Text = "01/02/2020"
            c.grdEvents.Cell(1, 2).Text = "Old expo"
            c.grdEvents.Cell(2, 1).Text = sNext
            c.grdEvents.Cell(2, 2).Text = "Careers expo"
            c.grdEvents.Cell(2, 3).Text = "Bring a CV"
            c.grdEvents.Cell(2, 5).Text = "Tom Hill"
            c.grdEvents.Cell(3, 1).Text = sNext
            c.grdEvents.Cell(3, 2).Text = "Open day"
            raise(c, "grdEvents_Leave")
        Finally
            c.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        ' Each event is stored as date|title|notes|Yes or No|user|~. The row given a user stores
        ' "Yes", and the others store "No".
        Assert.StartsWith("01/02/2020|Old expo||No||~" & sNext & "|Careers expo|Bring a CV|Yes|Tom Hill|~" & sNext & "|Open day||No||~", fi.modFI.get_default("Calendar"))
        c = open_config()
        Try
            raise(c, "cmdcalendar_Click")
            Assert.Equal(sNext & "|Careers expo|Bring a CV|Yes|Tom Hill", row(c.grdEvents, 2, 1, 5))
        Finally
            c.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        Dim k As fi.frmFICalendar = fi.My.MyProject.Forms.frmFICalendar
        Try
            k.Show()
            Assert.Equal(sNext & "|Careers expo|Bring a CV|Yes|Tom Hill", row(k.grdcalendar, 1, 1, 5))
            Assert.Equal(sNext & "|Open day||No|", row(k.grdcalendar, 2, 1, 5))
            ' Three rows are the heading plus the two coming events. The 2020 event is left out.
            Assert.Equal(3, k.grdcalendar.Rows)
        Finally
            k.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_custom_colour_is_stored_for_the_user_and_used_at_the_next_logon()
        new_database()
        log_on()
        Dim c As fi.frmFIConfig = open_config()
        Try
            raise(c, "Button3_Click")
            ' This pair of clicks sets Khaki, and the main window's panel takes the colour at
            ' once.
            raise(c, "PictureBox5_Click")
            Assert.Equal(Color.Khaki.ToArgb(), fi.My.MyProject.Forms.frmFIMain.Panel1.BackColor.ToArgb())
        Finally
            c.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        ' The colours are stored as ARGB integers in text, under keys ending with the logon.
        Assert.Equal(Color.Khaki.ToArgb().ToString(), fi.modFI.get_default("Colourback areid"))
        Assert.Equal(Color.Black.ToArgb().ToString(), fi.modFI.get_default("Colourfore areid"))
        ' The splash's logon reads them back before the main window opens.
        fi.modFI.lchosenbackcolour = Color.Empty
        ' lchosenbackcolour is first cleared to Color.Empty, so the colour the new window shows
        ' has to come from what retrieve_colours reads.
        fi.modFI.retrieve_colours()
        Dim main As fi.frmFIMain = fi.My.MyProject.Forms.frmFIMain
        Try
            main.Show()
            Assert.Equal(Color.Khaki.ToArgb(), main.Panel1.BackColor.ToArgb())
        Finally
            main.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    ' A folder dialog for the CM, Gateway or Star path that is cancelled keeps the stored path.
    <Fact>
    Public Sub A_cancelled_path_dialog_keeps_the_stored_CM_Gateway_and_Star_paths()
        new_database()
        log_on()
        fi.modFI.save_default("CMPath", "C:\cm")
        fi.modFI.save_default("GatewayPath", "C:\gw")
        fi.modFI.save_default("StarPath", "C:\star")
        Dim c As fi.frmFIConfig = open_config()
        Try
            For Each sBox As String In {"txtCMPath_Click", "txtGatewayPath_Click", "txtStarPath_Click"}
                ' One "Cancel" is queued for each path box's dialog.
                answer("Cancel")
                raise(c, sBox)
            Next
        Finally
            c.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        ' Each key is read back through get_default, and the three values are joined in key order.
        Assert.Equal("C:\cm|C:\gw|C:\star", String.Join("|", {"CMPath", "GatewayPath", "StarPath"}.Select(AddressOf fi.modFI.get_default)))
    End Sub

    ' Student-module rights are kept per year. (Their reader, frmFIStudents.load_student_settings,
    ' acts only for a student logon, which this program never makes.)
    <Fact>
    Public Sub Student_rights_are_stored_per_year_and_shown_again_for_that_year()
        new_database()
        log_on()
        Dim c As fi.frmFIConfig = open_config()
        Try
            raise(c, "Button5_Click")
            ' The page opens on Year 12.
            Assert.Equal("Year 12", c.cmbYear.Text)
            c.RadioButton12.Checked = True
            c.RadioButton28.Checked = True
            ' Moving to the first year shows that year's own choices, not the ones just made for
            ' Year 12.
            c.cmbYear.SelectedIndex = 0
            Assert.True(c.RadioButton13.Checked)
            Assert.True(c.RadioButton9.Checked)
        Finally
            c.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
        ' Year 12 stored "2" and "0". Year 7 was never set, so its key reads as empty.
        Assert.Equal({"2", "0", ""}, {fi.modFI.get_default("Student events 12"), fi.modFI.get_default("Student pathways 12"), fi.modFI.get_default("Student events 7")})
        c = open_config()
        Try
            raise(c, "Button5_Click")
            ' Reopened on Year 12, the page shows the choices stored for it.
            Assert.True(c.RadioButton12.Checked)
            Assert.True(c.RadioButton28.Checked)
        Finally
            c.Close()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub
End Class
