' Utilities (frmFIUtils): audit trail view, global data entry selection, global emails list, and the
' MUSAC, STAR and Gateway updates, on databases the tests make.
Imports Mono.Data.Sqlite

Public Class ToolsTests

    ''' <summary>
    ''' Inserts one student with the given family name, first name (also stored as the preferred
    ''' name), year level and SMS number, plus sText in the column named by sField, and returns the
    ''' new row's ID. The column name is spliced into the SQL, so it must be an existing [Students]
    ''' column, and the six values go to the "?" markers in this order.
    ''' </summary>
    Private Shared Function student(ByVal sFamily As String, ByVal sFirst As String, ByVal sYear As String, ByVal sSMS As String, ByVal sField As String, ByVal sText As String) As Long
        run("Insert Into [Students] ([Family name],[First names],[Preferred name],[Yearlevel],[SMS Number],[" & sField & "]) Values (?,?,?,?,?,?)",
            sFamily, sFirst, sFirst, sYear, sSMS, sText)
        ' The ID is found again by family name, so each test gives its students distinct family
        ' names; with two equal ones the first row returned would be taken.
        Return query("Select [ID] from [Students] where [Family name] = ?", sFamily).Rows(0)(0)
    End Function

    Private Shared Function field(ByVal lID As Long, ByVal sField As String) As String
        ' Concatenating with "" turns a DBNull into an empty string, so a field that was emptied
        ' or never set compares equal to "".
        Return "" & query("Select [" & sField & "] from [Students] where [ID] = ?", lID).Rows(0)(0)
    End Function

    ' Another system's database (an SQLite file, as the Jet stand-in reads): one statement a line.
    Private Shared Sub make_db(ByVal sFile As String, ByVal sSQL As String)
        ' Opening a connection to a file that does not exist yet creates it as an empty SQLite
        ' database, so the caller only names the file.
        Using c As New SqliteConnection("Data Source=" & sFile)
            c.Open()
            ' Statements are split on line feeds only, so each must fit on one line;
            ' RemoveEmptyEntries drops the empty piece after the final vbLf, and a table must be
            ' created on an earlier line than the rows inserted into it.
            For Each s As String In sSQL.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Using cmd As New SqliteCommand(s, c)
                    ' A failing statement throws here and fails the test before any form code
                    ' runs.
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Private Shared Function open_utils() As fi.frmFIUtils
        ' The logon globals of a user with teacher ID 0 and every right set: sRights is 100 "1"
        ' characters.
        fi.modFI.sUsername = "Selbetor Software"
        fi.modFI.lteacherID = 0
        fi.modFI.sRights = StrDup(100, "1")
        ' Student field names are loaded before the form opens, as after a logon.
        fi.modFI.load_student_fieldnames()
        ' The main form's default instance is created with a fixed 1280 by 1024 size before the
        ' utilities form opens; close_utils clears that instance again.
        fi.My.MyProject.Forms.frmFIMain.SetBounds(0, 0, 1280, 1024)
        ' The default instance is used, so close_utils must dispose it; the next access through
        ' My.Forms then builds a fresh form.
        Dim f As fi.frmFIUtils = fi.My.MyProject.Forms.frmFIUtils
        f.Show()
        Return f
    End Function

    Private Shared Sub close_utils(ByVal f As fi.frmFIUtils)
        f.Dispose()
        ' Setting the default instance to Nothing lets the next test start with a new main form.
        fi.My.MyProject.Forms.frmFIMain = Nothing
        ' ReDim without Preserve replaces the shared sDetails array with 203 empty elements
        ' (indices 0 to 202), so no student details carry into the next test.
        ReDim fi.modFI.sDetails(202)
    End Sub

    ' A left mouse press on a grid cell through the grid's own mouse handling.
    Private Shared Sub press(ByVal g As FlexCell.Grid, ByVal r As Integer, ByVal c As Integer)
        ' Unlike click in TestSupport, x starts at the middle of the column rather than at most 10
        ' pixels in. The offsets add the grid's current sizes, so a row hidden with height 0 adds
        ' nothing: pressing row 4 after row 1 is hidden still lands on row 4.
        Dim x As Integer = g.Column(c).Width \ 2, y As Integer = g.Row(r).Height \ 2
        For i As Integer = 0 To c - 1 : x += g.Column(i).Width : Next
        For i As Integer = 0 To r - 1 : y += g.Row(i).Height : Next
        ' Only OnMouseDown is raised, with no mouse up or click; it is protected, hence the
        ' NonPublic lookup by reflection.
        GetType(FlexCell.Grid).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ' A logged-on student adds a category and an entry in the selection list; each is audited and
    ' the audit trail view lists them.
    <Fact>
    Public Sub Audit_trail_shows_what_a_logged_on_student_added_to_a_selection_list()
        new_database()
        ' A default keyed by year level 11, the same year the student form below is given.
        fi.modFI.save_default("Student choices update 11", "2")
        ' The student form's default instance is created and its year box set to 11; Finally
        ' disposes it and clears the instance.
        Dim stu As fi.frmFIStudents = fi.My.MyProject.Forms.frmFIStudents
        stu.txtYear.Text = "11"
        Dim sel As New fi.frmFISelection
        Dim f As fi.frmFIUtils = Nothing
        Try
            ' These globals make the selection form act for a logged-on student whose ID is 7; the
            ' audit row checked below must carry that ID.
            fi.modFI.bFIStudent = True
            fi.modFI.lStudentpassed = 7
            fi.modFI.sUsername = "Jane Brown"
            sel.sSource = "Interests"
            sel.Show()
            sel.txtcategory.Text = "Sport"
            ' Enter in the category box adds the category; raise passes the KeyEventArgs as the
            ' control's KeyDown would.
            raise(sel, "txtcategory_KeyDown", New KeyEventArgs(Keys.Enter))
            ' Index 0 is chosen so the entry typed next is added under a category.
            sel.ListBox2.SelectedIndex = 0
            sel.txtEntry.Text = "Rugby"
            raise(sel, "txtEntry_KeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("7", "" & query("Select [Student_ID] from [Audit_Trail]").Rows(0)(0))
            ' open_utils sets sUsername to another account, so the name in the grid below can only
            ' come from the stored audit rows.
            f = open_utils()
            raise(f, "cmdAudit_Click")
            ' A header row plus one row for each of the two audited actions.
            Assert.Equal(3, f.grdAudit.Rows)
            ' Column 1 holds today's date as dd/MM/yyyy and column 2 an hours:minutes time.
            Assert.Equal(Format(Today, "dd/MM/yyyy"), f.grdAudit.Cell(1, 1).Text)
            Assert.Matches("^\d\d:\d\d$", f.grdAudit.Cell(1, 2).Text)
            Assert.Equal("Jane Brown", f.grdAudit.Cell(1, 3).Text)
            Assert.Equal("Added new category Sport under Interests", f.grdAudit.Cell(1, 4).Text)
            Assert.Equal("Added Rugby to Sport under Interests", f.grdAudit.Cell(2, 4).Text)
            ' Showing the audit trail switches the tab control to its fourth page (index 3).
            Assert.Equal(3, f.tabUtils.SelectedIndex)
        Finally
            ' Shared module globals and default form instances are reset even after a failed
            ' assert, so later tests do not run as a logged-on student.
            fi.modFI.bFIStudent = False
            sel.Dispose()
            stu.Dispose()
            fi.My.MyProject.Forms.frmFIStudents = Nothing
            If f IsNot Nothing Then close_utils(f)
        End Try
    End Sub

    ' A category chosen without a click (by the keyboard) lists its own entries, so a new entry
    ' is saved with them (the list is kept sorted) and not with the previous category's.
    <Fact>
    Public Sub A_category_chosen_by_keyboard_in_the_selection_list_gets_the_new_entry_added_to_its_own_entries()
        new_database()
        ' Selection lists live in defaults as pipe-terminated strings: "Interests" holds the
        ' categories and "Interests <category>" the entries of each.
        fi.modFI.save_default("Interests", "Music|Sport|")
        fi.modFI.save_default("Interests Music", "Piano|")
        fi.modFI.save_default("Interests Sport", "Rugby|")
        Dim sel As New fi.frmFISelection
        Try
            fi.modFI.bFIStudent = False
            sel.sSource = "Interests"
            sel.Show()
            sel.ListBox2.SelectedIndex = 0
            ' A real click on index 0 (Music) loads that category's entries.
            raise(sel, "ListBox2_Click")
            ' The index then moves to 1 (Sport) with no Click raised, as an arrow key would; the
            ' entry typed next must go to Sport, not to Music whose entries were last loaded.
            sel.ListBox2.SelectedIndex = 1
            sel.txtEntry.Text = "Netball"
            raise(sel, "txtEntry_KeyDown", New KeyEventArgs(Keys.Enter))
        Finally
            sel.Dispose()
        End Try
        ' Netball sorts before Rugby, and the other category's list is left as it was.
        Assert.Equal("Netball|Rugby|", fi.modFI.get_default("Interests Sport"))
        Assert.Equal("Piano|", fi.modFI.get_default("Interests Music"))
    End Sub

    ' Global data entry's choice of students: the year filter hides rows, a click on a Class cell
    ' ticks every student of that class (hidden ones too), and only shown ticked rows are counted.
    <Fact>
    Public Sub Global_entry_selects_a_whole_class_and_counts_only_the_shown_students()
        new_database()
        ' Fields are family|first|year|class: three of the four share class 11AB, including both
        ' year 11 students.
        For Each s As String In {"Smith|Ann|12|11AB", "Brown|Jane|11|11AB", "Hill|Tom|12|12CD", "Ngata|Aroha|11|11AB"}
            Dim a() As String = s.Split("|"c)
            student(a(0), a(1), a(2), "", "Class", a(3))
        Next
        Dim f As fi.frmFIUtils = open_utils()
        Try
            raise(f, "cmdGlobals_Click")
            ' Header plus four students sorted by family name, so the 12CD student is row 2 and
            ' the year 12 student of 11AB is row 4; column 0 holds the student's ID.
            Assert.Equal(5, f.grdSelect.Rows)
            Assert.Equal("Brown, Jane", f.grdSelect.Cell(1, 2).Text)
            Assert.Equal("Smith, Ann", f.grdSelect.Cell(4, 2).Text)
            Assert.Equal(CStr(query("Select [ID] from [Students] where [Family name] = 'Smith'").Rows(0)(0)), f.grdSelect.Cell(4, 0).Text)
            ' This year filter hides the year 11 rows (1 and 3) by giving them zero height.
            f.CheckBox29.Checked = True
            Assert.Equal(0, f.grdSelect.Row(1).Height)
            ' Column 4 of row 4 is a class cell holding 11AB; the press ticks rows 1, 3 and 4, but
            ' only row 4 is shown, so the count is 1.
            press(f.grdSelect, 4, 4)
            Assert.Equal("Students selected : 1", f.lblSelected.Text)
            ' Hidden row 1 is ticked too; row 2, of class 12CD, is not.
            Assert.Equal("Button On", f.grdSelect.Cell(1, 1).ImageKey)
            Assert.NotEqual("Button On", f.grdSelect.Cell(2, 1).ImageKey)
            ' With the filter off the two hidden ticked rows count again: 1 + 2 = 3.
            f.CheckBox29.Checked = False
            Assert.Equal("Students selected : 3", f.lblSelected.Text)
        Finally
            close_utils(f)
        End Try
    End Sub

    ' Global data entry with an archive open lists the archive's students, where cmdProceed writes.
    <Fact>
    Public Sub Global_entry_lists_the_students_of_the_open_archive()
        ' The one student is saved in fi.mdb before the file is copied, so both databases hold the
        ' same row.
        Dim sFolder As String = new_database()
        student("Smith", "Ann", "12", "", "Class", "12AB")
        File.Copy(Path.Combine(sFolder, "fi.mdb"), Path.Combine(sFolder, "fiarchive2023.mdb"))
        ' From here query and run go to the archive copy, since the data access reads
        ' modFI.dbname; the rename below changes only the archive, so the name in the grid shows
        ' which file was read.
        fi.modFI.dbname = sFolder & "\fiarchive2023.mdb"
        run("Update [Students] Set [Family name] = ?, [First names] = ?", "Brown", "Jane")
        Dim f As fi.frmFIUtils = open_utils()
        Try
            raise(f, "cmdGlobals_Click")
            ' Header plus the single archived student.
            Assert.Equal(2, f.grdSelect.Rows)
            Assert.Equal("Brown, Jane", f.grdSelect.Cell(1, 2).Text)
        Finally
            close_utils(f)
        End Try
    End Sub

    ' Global emails: students with any address are listed with their addresses; a column's "Select
    ' all" ticks the shown rows that have an address, and the count follows the year filter; a second
    ' opening starts again with nothing chosen.
    <Fact>
    Public Sub Global_emails_lists_students_with_an_address_and_counts_the_chosen_shown_ones()
        new_database()
        fi.modFI.save_default("School email address", "careers@school.nz")
        ' lJane has a student and a first caregiver address, lTom a first and second caregiver
        ' address, and the third student has none, so she is not listed.
        Dim lJane As Long = student("Brown", "Jane", "11", "", "Email", "jane@school.nz")
        run("Update [Students] Set [CG1Email] = ? where [ID] = ?", "mum@home.nz", lJane)
        Dim lTom As Long = student("Hill", "Tom", "12", "", "CG1Email", "dad@home.nz")
        run("Update [Students] Set [CG2Email] = ? where [ID] = ?", "gran@home.nz", lTom)
        student("Smith", "Ann", "11", "", "Email", "")
        Dim f As fi.frmFIUtils = open_utils()
        Try
            raise(f, "cmdEmails_Click")
            Assert.Equal(2, f.tabUtils.SelectedIndex)
            ' Header plus the two students with an address.
            Assert.Equal(3, f.grdEmails.Rows)
            Assert.Equal("Brown, Jane", f.grdEmails.Cell(1, 2).Text)
            Assert.Equal("11", f.grdEmails.Cell(1, 3).Text)
            ' Columns 8, 9 and 10 hold the student's, first caregiver's and second caregiver's
            ' addresses, joined here with | so an empty cell shows as nothing between separators.
            Assert.Equal("jane@school.nz|mum@home.nz|", f.grdEmails.Cell(1, 8).Text & "|" & f.grdEmails.Cell(1, 9).Text & "|" & f.grdEmails.Cell(1, 10).Text)
            Assert.Equal("|dad@home.nz|gran@home.nz", f.grdEmails.Cell(2, 8).Text & "|" & f.grdEmails.Cell(2, 9).Text & "|" & f.grdEmails.Cell(2, 10).Text)
            raise(f, "cmdSelect4_Click")
            ' Both listed rows have an address in this button's column, so both count.
            Assert.Equal("Number of emails selected : 2", f.lblEmailcount.Text)
            f.CheckBox19.Checked = True
            ' The year filter hides one of the two rows, and hidden ticks are not counted.
            Assert.Equal("Number of emails selected : 1", f.lblEmailcount.Text)
            raise(f, "cmdSelect5_Click")
            raise(f, "cmdSelect3_Click")
            Assert.Equal("Number of emails selected : 2", f.lblEmailcount.Text)
            Assert.Equal("Emailsoff", f.grdEmails.Cell(2, 7).ImageKey)
            ' A second opening clears every tick and the count, and each button caption returns to
            ' "Select all".
            raise(f, "cmdEmails_Click")
            Assert.Equal("Number of emails selected : 0", f.lblEmailcount.Text)
            Assert.Equal("Select all|Select all|Select all", f.cmdSelect3.Text & "|" & f.cmdSelect4.Text & "|" & f.cmdSelect5.Text)
        Finally
            close_utils(f)
        End Try
    End Sub

    ' NZQA standards: the import (which ends in a message box) is offered only when standards.txt
    ' is dated other than the "Units date" of the last import (here 20240101, from the file's header),
    ' and never when there is no standards.txt.
    <Fact>
    Public Sub Standards_check_offers_the_import_only_for_a_file_not_yet_imported()
        ' new_database writes standards.txt with a header ending in 20240101 and gives it the
        ' current write time, so the first check sees a file dated otherwise and offers the
        ' import.
        Dim sFolder As String = new_database()
        Dim f As fi.frmFIUtils = open_utils()
        Try
            raise(f, "cmdStandards_Click")
            Assert.True(f.Button5.Enabled)
            Assert.False(f.grpDone.Visible)
            ' The write date is moved to 1 January 2024, matching the header date, so the import
            ' is no longer offered and the done panel shows.
            File.SetLastWriteTime(Path.Combine(sFolder, "standards.txt"), New Date(2024, 1, 1, 9, 0, 0))
            raise(f, "cmdStandards_Click")
            Assert.StartsWith("The file 'standards.txt' dated ", f.Label36.Text)
            Assert.False(f.Button5.Enabled)
            Assert.True(f.grpDone.Visible)
            ' The check shows the sixth tab (index 5).
            Assert.Equal(5, f.tabUtils.SelectedIndex)
            ' With the file gone the label switches to its "is NOT" text and the button stays
            ' disabled.
            File.Delete(Path.Combine(sFolder, "standards.txt"))
            raise(f, "cmdStandards_Click")
            Assert.StartsWith("The file 'standards.txt' is NOT", f.Label36.Text)
            Assert.False(f.Button5.Enabled)
        Finally
            close_utils(f)
        End Try
    End Sub

    ' MUSAC update from cm.mdb [Cells9]: a new standard is looked up in Standards, a better result
    ' replaces a worse one, X removes a standard (stored with its title after the code too), and
    ' years not ticked are left alone.
    <Fact>
    Public Sub Musac_update_merges_the_cells9_results_into_each_students_record()
        ' Two standards.txt lines, fields split by *, give the codes and titles that new results
        ' are looked up in.
        Dim sFolder As String = new_database("91001*2*Mathematics*Apply numeric reasoning*1*4*I*x*x*x*x*Mathematics*" & vbCrLf &
                                             "90925*3*English*Read texts*1*3*E*x*x*x*x*English*" & vbCrLf)
        ' Results are ~-terminated records of |-separated fields; lJane starts with 90925 at A,
        ' and lTom's record has a title after the code in its code field.
        Dim lJane As Long = student("Brown", "Jane", "12", "1001", "NZQA", "2022|90925|1|3|A|3|E|English|Read texts~")
        Dim lTom As Long = student("Hill", "Tom", "12", "1002", "NZQA", "2022|91003 Old|1|4|N||I|Science|Old~")
        Dim lAnn As Long = student("Smith", "Ann", "13", "1003", "NZQA", "")
        ' Only Syllabus, Row, Result and Year get values; Row matches a student's SMS number
        ' (1001, 1002, 1003 as passed above).
        Dim sCells As String = "CREATE TABLE [Cells9] ([Syllabus] TEXT, [Row] TEXT, [c2] TEXT, [c3] TEXT, [c4] TEXT, [c5] TEXT, [Result] TEXT, [c7] TEXT, [c8] TEXT, [c9] TEXT, [c10] TEXT, [c11] TEXT, [Year] TEXT)" & vbLf
        ' Each item is syllabus,row,result,year: lJane gets an M with year 2023 and an E with no
        ' year, lTom an X, and lAnn an A.
        For Each s As String In {"9100102,1001,M,2023", "9092503,1001,E,", "9100301,1002,X,", "9100102,1003,A,2023"}
            Dim a() As String = s.Split(","c)
            sCells &= "INSERT INTO [Cells9] ([Syllabus],[Row],[Result],[Year]) VALUES ('" & a(0) & "','" & a(1) & "','" & a(2) & "','" & a(3) & "')" & vbLf
        Next
        ' Named cm.mdb in the folder that sCMPath points to, where the update reads it.
        make_db(Path.Combine(sFolder, "cm.mdb"), sCells)
        ' bKamar False makes the update read this table rather than the CSV export.
        fi.modFI.bKamar = False
        fi.modFI.sCMPath = sFolder
        Dim f As fi.frmFIUtils = open_utils()
        Try
            ' Year 13 is unticked, so lAnn's A is ignored and her field stays empty.
            f.chk13.Checked = False
            raise(f, "cmdNZQA_Click")
            ' The A becomes E and keeps its year 2022; the new standard is appended with 2023 and
            ' the title and other fields from standards.txt.
            Assert.Equal("2022|90925|1|3|E|3|E|English|Read texts~2023|91001|1|4|M|4|I|Mathematics|Apply numeric reasoning~", field(lJane, "NZQA"))
            ' The X removes lTom's only record even though its code field holds a title after the
            ' code, leaving an empty string.
            Assert.Equal("", field(lTom, "NZQA"))
            Assert.Equal("", field(lAnn, "NZQA"))
            Assert.Contains("    Changed result from A to E", f.lst1.Items.Cast(Of String))
            Assert.Contains("    Added standard 91001", f.lst1.Items.Cast(Of String))
        Finally
            ' Globals pointing into the temporary folder are cleared for later tests.
            fi.modFI.sCMPath = ""
            close_utils(f)
        End Try
    End Sub

    ' STAR update: each year's star<YYYY>.mdb gives the student's courses with units, credits and
    ' assessments passed, at the year level of that year.
    <Fact>
    Public Sub Star_update_rebuilds_each_ticked_students_courses_from_every_years_file()
        Dim sFolder As String = new_database()
        ' Files are named after the current year and the year before.
        Dim iY As Integer = Year(Today)
        ' Both start with "old" so an untouched field stays recognisable.
        Dim lJane As Long = student("Brown", "Jane", "13", "1001", "Star", "old")
        Dim lTom As Long = student("Hill", "Tom", "11", "1002", "Star", "old")
        Dim sTables As String = "CREATE TABLE [Student Courses] ([Student ID] TEXT, [Course ID] TEXT)" & vbLf &
            "CREATE TABLE [Courses] ([Code] TEXT, [Title] TEXT)" & vbLf &
            "CREATE TABLE [Course Units] ([Course ID] TEXT, [Code] TEXT, [Credits] TEXT, [Level] TEXT, [Domain] TEXT, [Title] TEXT)" & vbLf &
            "CREATE TABLE [Results] ([Code] TEXT, [Student ID] TEXT, [Result] TEXT)" & vbLf &
            "CREATE TABLE [Course Assessments] ([Course ID] TEXT, [Certificate] TEXT, [Abbreviation] TEXT)" & vbLf
        ' Last year's file: both students take C1 with units of 4, 3 and 5 credits; 1001 has A, M
        ' and N on the units and Y and N on the two assessments.
        make_db(Path.Combine(sFolder, "star" & (iY - 1) & ".mdb"), sTables &
            "INSERT INTO [Student Courses] VALUES ('1001','C1'),('1002','C1')" & vbLf &
            "INSERT INTO [Courses] VALUES ('C1','Year 12 Maths')" & vbLf &
            "INSERT INTO [Course Units] ([Course ID],[Code],[Credits]) VALUES ('C1','U1','4'),('C1','U2','3'),('C1','U3','5')" & vbLf &
            "INSERT INTO [Results] VALUES ('U1','1001','A'),('U2','1001','M'),('U3','1001','N'),('AS1','1001','Y'),('AS2','1001','N')" & vbLf &
            "INSERT INTO [Course Assessments] VALUES ('C1','Cert','AS1'),('C1','Cert','AS2')" & vbLf)
        ' This year's file: only 1001 takes C2, one 6-credit unit passed with A.
        make_db(Path.Combine(sFolder, "star" & iY & ".mdb"), sTables &
            "INSERT INTO [Student Courses] VALUES ('1001','C2')" & vbLf &
            "INSERT INTO [Courses] VALUES ('C2','Year 13 Physics')" & vbLf &
            "INSERT INTO [Course Units] ([Course ID],[Code],[Credits]) VALUES ('C2','P1','6')" & vbLf &
            "INSERT INTO [Results] VALUES ('P1','1001','A')" & vbLf)
        fi.modFI.sStarPath = sFolder
        Dim f As fi.frmFIUtils = open_utils()
        Try
            ' Year 11 is unticked, so 1002 keeps "old" though last year's file lists him.
            f.chk11.Checked = False
            raise(f, "cmdStar_Click")
            ' Traced for last year: year level 13 - 1 = 12, 3 units with 2 passed (A, M), 4 + 3 +
            ' 5 = 12 credits with 4 + 3 = 7 passed, 2 assessments with 1 passed; this year gives
            ' 1|1|6|6|0|0 at level 13.
            Assert.Equal((iY - 1) & "|12|Year 12 Maths|3|2|12|7|2|1~" & iY & "|13|Year 13 Physics|1|1|6|6|0|0~", field(lJane, "Star"))
            Assert.Equal("old", field(lTom, "Star"))
            Assert.Equal("Checking Brown, Jane (Yr 13)", f.lstStar.Items(0))
        Finally
            fi.modFI.sStarPath = ""
            close_utils(f)
        End Try
    End Sub

    ' Gateway update: placements (withdrawn ones marked) and courses found through the student's
    ' NSN in gw<YYYY>.mdb, with units, credits and other assessments passed.
    <Fact>
    Public Sub Gateway_update_rebuilds_placements_and_courses_found_by_the_students_NSN()
        Dim sFolder As String = new_database()
        Dim iY As Integer = Year(Today)
        ' lJane's NSID is NSN1, which is ID 5 in the gw file; lTom is given NSN2 (ID 6) below.
        Dim lJane As Long = student("Brown", "Jane", "13", "1001", "NSID", "NSN1")
        Dim lTom As Long = student("Hill", "Tom", "11", "1002", "Gateway", "old")
        run("Update [Students] Set [NSID] = 'NSN2' where [ID] = ?", lTom)
        ' Placements 20 and 21 belong to ID 5, and 21 is withdrawn; 22 belongs to ID 6.
        make_db(Path.Combine(sFolder, "gw" & iY & ".mdb"),
            "CREATE TABLE [Students] ([ID] INTEGER, [NSN] TEXT)" & vbLf &
            "CREATE TABLE [Placements] ([ID] INTEGER, [Student ID] INTEGER, [Title] TEXT, [Area of Study] TEXT, [Withdrawn] INTEGER)" & vbLf &
            "CREATE TABLE [Placement Units] ([Placement ID] INTEGER, [Student ID] INTEGER, [Credits] TEXT, [Result] TEXT, [Unit] TEXT, [Level] TEXT, [Title] TEXT)" & vbLf &
            "CREATE TABLE [Student courses] ([Student ID] INTEGER, [Course ID] INTEGER)" & vbLf &
            "CREATE TABLE [Courses] ([ID] INTEGER, [Course] TEXT)" & vbLf &
            "CREATE TABLE [Course Units] ([Course ID] INTEGER, [Unit] TEXT, [Credits] TEXT)" & vbLf &
            "CREATE TABLE [Student course units] ([Unit] TEXT, [Student ID] INTEGER, [Credits] TEXT, [Result] TEXT, [Level] TEXT, [Title] TEXT)" & vbLf &
            "CREATE TABLE [Course others] ([Course ID] INTEGER, [Abbreviation] TEXT)" & vbLf &
            "CREATE TABLE [Student course others] ([Abbreviation] TEXT, [Student ID] INTEGER, [Result] TEXT)" & vbLf &
            "INSERT INTO [Students] VALUES (5,'NSN1'),(6,'NSN2')" & vbLf &
            "INSERT INTO [Placements] VALUES (20,5,'Vet clinic','Animal care',0),(21,5,'Garage','Automotive',1),(22,6,'Farm','Agriculture',0)" & vbLf &
            "INSERT INTO [Placement Units] ([Placement ID],[Student ID],[Credits],[Result]) VALUES (20,5,'4','A'),(20,5,'3','N'),(21,5,'2','E')" & vbLf &
            "INSERT INTO [Student courses] VALUES (5,30)" & vbLf &
            "INSERT INTO [Courses] VALUES (30,'Small animals')" & vbLf &
            "INSERT INTO [Course Units] VALUES (30,'CU1','5'),(30,'CU2','2')" & vbLf &
            "INSERT INTO [Student course units] ([Unit],[Student ID],[Result]) VALUES ('CU1',5,'M'),('CU2',5,'N')" & vbLf &
            "INSERT INTO [Course others] VALUES (30,'FA'),(30,'LIC')" & vbLf &
            "INSERT INTO [Student course others] VALUES ('FA',5,'Y'),('LIC',5,'N')" & vbLf)
        fi.modFI.sGatewayPath = sFolder
        Dim f As fi.frmFIUtils = open_utils()
        Try
            ' Year 11 is unticked, so lTom keeps "old" even though placement 22 is his.
            f.chk11.Checked = False
            raise(f, "cmdGateway_Click")
            ' Placement 20 gives 2 units, 1 passed, 4 + 3 = 7 credits, 4 passed; 21 gets
            ' (Withdrawn) in its title and 1|1|2|2; Chr(241) separates placements from courses,
            ' where the course gives 2 units, 1 passed, 7 credits, 5 passed, and 2 others with 1
            ' passed.
            Assert.Equal(iY & "|13|Vet clinic|Animal care|2|1|7|4~" & iY & "|13|Garage (Withdrawn)|Automotive|1|1|2|2~" & Chr(241) &
                         iY & "|13|Small animals|2|1|7|5|2|1~", field(lJane, "Gateway"))
            Assert.Equal("old", field(lTom, "Gateway"))
            Assert.Contains("   Adding Small animals", f.lstGateway.Items.Cast(Of String))
        Finally
            ' Globals pointing into the temporary folder are cleared for later tests.
            fi.modFI.sGatewayPath = ""
            close_utils(f)
        End Try
    End Sub
End Class
