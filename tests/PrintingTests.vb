' The Printing screen: pre-designed lists and analyses, document design and the student data export.
Public Class PrintingTests
    ''' <summary>
    ''' Preferred name is given the first name too, and the one per-year field named by sColumn,
    ''' such as Dest10 or Interests9, gets sValue; gender and ethnicity are optional.
    ''' </summary>
    Private Shared Sub student(ByVal sFamily As String, ByVal sFirst As String, ByVal sYear As String, ByVal sClass As String, ByVal sColumn As String, ByVal sValue As String, Optional ByVal sGender As String = "", Optional ByVal sEthnicity As String = "")
        query("Insert Into [Students] ([Family name],[First names],[Preferred name],[Yearlevel],[Class],[Gender],[Ethnicity],[" & sColumn & "]) Values (?,?,?,?,?,?,?,?)", sFamily, sFirst, sFirst, sYear, sClass, sGender, sEthnicity, sValue)
    End Sub

    Private Shared Function open_prints() As fi.frmFIPrints
        ' The site name heads each printed page, as the destinations test shows; callers add their
        ' students after this call and before Show.
        new_database()
        fi.modFI.sSitename = "Kowhai High School"
        Return fi.My.MyProject.Forms.frmFIPrints
    End Function

    Private Shared Sub pick(ByVal l As ListBox, ByVal ParamArray sItems() As String)
        For Each s As String In sItems
            ' Each item is added to the selection, so several years stay chosen together; a name
            ' not in the list gives IndexOf -1 and SetSelected throws.
            l.SetSelected(l.Items.IndexOf(s), True)
        Next
    End Sub

    <Fact>
    Public Sub Destinations_by_year_print_each_chosen_year_on_its_own_page_with_this_years_destination()
        Dim f As fi.frmFIPrints = open_prints()
        ' Each student's destination is stored in the column for that student's own year, which is
        ' the one this list prints.
        student("Brown", "Ann", "10", "10A", "Dest10", "University")
        student("Ngata", "Aroha", "12", "12B", "Dest12", "Polytech")
        student("Hill", "Tom", "12", "12C", "Dest12", "Apprenticeship")
        student("Smith", "Zoe", "11", "11A", "Dest11", "Army")
        Try
            f.Show()
            raise(f, "cmdPredesignedlists_Click")
            f.lstLists.SelectedIndex = 2
            f.optFormat1.Checked = True
            f.optFormat2.Checked = True
            f.optDest1.Checked = True
            ' Year 12 is picked first, yet the pages come out year 10 then year 12; year 11 is not
            ' picked, so its student is absent.
            pick(f.lstYears, "Year 12", "Year 10")
            raise(f, "cmdPrintLists_Click")
            Dim p = pages(f)
            Assert.Equal(2, p.Count)
            Assert.Contains("Kowhai High School Student destinations Student destinations for year 10 Student Class Destination Brown, Ann 10A University Students : 1", p(0))
            ' Within a year, students are sorted by family name, and each page ends with its own
            ' count.
            Assert.Contains("Student destinations for year 12 Student Class Destination Hill, Tom 12C Apprenticeship Ngata, Aroha 12B Polytech Students : 2", p(1))
            Assert.DoesNotContain("Smith", String.Join(" ", p))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Interests_analysis_counts_each_years_entries_by_ethnicity_and_gender_on_landscape_pages()
        Dim f As fi.frmFIPrints = open_prints()
        student("Brown", "Ann", "9", "9A", "Interests9", "Music|Art|", "Female", "NZ European")
        student("Ngata", "Rewi", "9", "9A", "Interests9", "Music|", "Male", "Maori")
        student("Tui", "Sione", "10", "10A", "Interests10", "Music|", "Male", "Samoan")
        ' The only year 11 student is outside the chosen years, so "Sport" never appears on any
        ' page.
        student("Smith", "Zoe", "11", "11A", "Interests11", "Sport|", "Female", "NZ European")
        Try
            f.Show()
            raise(f, "cmdPredesignedanalyses_Click")
            f.lstAnalyses.SelectedIndex = 0
            f.optInterests.Checked = True
            pick(f.lstYears2, "Year 9", "Year 10")
            raise(f, "cmdPrintAnalyses_Click")
            ' Columns: European, Maori, Pasifika, Asian, Other (male, female, total each), then all.
            Dim p = f.cpd1.Pages.Select(Function(x) x.Text.Replace(vbCrLf, "|")).ToList()
            Assert.Equal(3, p.Count)
            Assert.True(f.cpd1.Pages.All(Function(x) x.Landscape))
            Assert.Contains("Analysis of student entries under interests for Year 9", p(0))
            ' Entries are counted, not students: Art gives 1 under European female and the
            ' all-groups female and total; Music adds a Maori male; so the Totals are European
            ' female 2, Maori male 1, and all 1 male, 2 female, 3.
            Assert.Contains("|Art||1|1||||||||||||||1|1|Music||1|1|1||1||||||||||1|1|2|Totals||2|2|1||1||||||||||1|2|3|", p(0))
            Assert.Contains("for Year 10", p(1))
            ' The Samoan student counts under Pasifika: male 1, total 1.
            Assert.Contains("|Music|||||||1||1|||||||1||1|Totals|", p(1))
            Assert.Contains("for Year All", p(2))
            ' The third page sums both years: European female 2, Maori male 1, Pasifika male 1,
            ' and all 2 male, 2 female, 4.
            Assert.Contains("|Totals||2|2|1||1|1||1|||||||2|2|4|", p(2))
            Assert.DoesNotContain("Sport", String.Join("", p))
        Finally
            f.Dispose()
        End Try
    End Sub

    ' The staff/student appointments analysis for March 2025, all advisors, by the chosen option.
    Private Shared Sub print_appointments_analysis(ByVal f As fi.frmFIPrints, ByVal o As RadioButton)
        ' Picks the fourth analysis, the chosen breakdown, one whole month and every advisor
        ' before printing, so the tests differ only in their data and option.
        f.Show()
        raise(f, "cmdPredesignedanalyses_Click")
        f.lstAnalyses.SelectedIndex = 3
        o.Checked = True
        f.dtp1.Value = New Date(2025, 3, 1)
        f.dtp2.Value = New Date(2025, 3, 31)
        f.cmbUsers.Text = "All advisors"
        raise(f, "cmdPrintAnalyses_Click")
    End Sub

    ' Appointments analysis: a student seen on two days counts twice, under the ethnic group that
    ' the student's Kamar ethnicity belongs to.
    <Fact>
    Public Sub Appointments_analysis_counts_a_students_appointments_on_two_days_under_the_students_ethnic_group()
        Dim f As fi.frmFIPrints = open_prints()
        ' An ethnicity of "Khmer" is counted under the Asian group, and gender "M" as male.
        student("Brown", "Tom", "10", "10A", "Dest10", "", "M", "Khmer")
        For Each sDate As String In {"03/03/2025", "04/03/2025"}
            ' Insert ... Select copies the ID of each student row; only one student exists yet, so
            ' each of the two days gets one appointment linked to that student.
            query("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[User]) Select ?, '9.00am', 'Brown, Tom', [ID], 'x' From [Students]", sDate)
        Next
        ' A year 11 student whose gender and ethnicity were never entered.
        run("Insert Into [Students] ([Family name],[First names],[Yearlevel]) Values (?,?,?)", "Lee", "Sam", "11")
        ' The Where limits this Select to the student added just above, whose blank gender and
        ' ethnicity and other year keep the appointment out of the checked cell.
        query("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[User]) Select '05/03/2025', '9.00am', 'Lee, Sam', [ID], 'x' From [Students] Where [Family name] = 'Lee'")
        Try
            print_appointments_analysis(f, f.optGender)
            ' Year 10 is grid column 5; Asian males are row 10.
            Assert.Equal("2", f.grdAnalysis.Cell(5, 10).Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Analysis by purpose: an appointment whose student is no longer on file counts as non-student.
    <Fact>
    Public Sub Appointments_analysis_by_purpose_counts_a_removed_students_appointment_as_non_student()
        Dim f As fi.frmFIPrints = open_prints()
        ' Tom's ethnicity was never entered.
        run("Insert Into [Students] ([Family name],[First names],[Yearlevel],[Gender]) Values (?,?,?,?)", "Brown", "Tom", "10", "M")
        query("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[Purpose],[User]) Select '03/03/2025', '9.00am', 'Brown, Tom', [ID], 'Initial interview', 'x' From [Students]")
        ' Student_ID 999 matches no student row, which makes this the non-student appointment.
        query("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[Purpose],[User]) Values ('04/03/2025', '9.00am', 'Lee, Sam', 999, 'Initial interview', 'x')")
        Try
            print_appointments_analysis(f, f.optPurpose)
            ' Year 10 males are column 10, non-students column 28.
            Assert.Equal("Initial interview|1|1", String.Join("|", {0, 10, 28}.Select(Function(c) f.grdAnalysis.Cell(2, c).Text)))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Student_export_after_user_designed_lists_shows_the_groups_and_writes_a_text_file_for_each_student_of_the_chosen_year()
        Dim f As fi.frmFIPrints = open_prints()
        student("Hill", "Tom", "12", "Kowhai", "Interests12", "Music|Art|")
        student("Smith", "Zoe", "11", "Rata", "Interests11", "Sport|")
        ' Two year 12 students share family and first name apart from the "2"; both files start
        ' "hilltom" but must differ, so neither overwrites the other.
        student("Hill", "Tom 2", "12", "Kowhai", "Interests12", "Sport|")
        Dim sFolder As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, "Individual student exports")
        Try
            f.Show()
            raise(f, "Button2_Click")
            ' The export button is reached from the user-designed lists pane and shows the group
            ' list.
            raise(f, "cmdExport_Click")
            Assert.True(f.lstPrintGroup.Visible)
            f.optYearAll.Checked = True
            pick(f.lstPrintGroup, "Year 12")
            ' Button7_Click writes one text file per student of the chosen group, named from
            ' family name then first name in lower case.
            raise(f, "Button7_Click")
            Dim sText As String = File.ReadAllText(Path.Combine(sFolder, "hilltom.txt"))
            Assert.StartsWith("Student : Tom Hill", sText)
            Assert.Contains("Year 12 Interests : Music", sText)
            Assert.DoesNotContain("Year 11", sText)
            Dim sSame As String = Directory.GetFiles(sFolder, "hilltom*.txt").Single(Function(x) Path.GetFileName(x) <> "hilltom.txt")
            Assert.Contains("Year 12 Interests : Sport", File.ReadAllText(sSame))
            ' The year 11 student is outside the group, so no file is made for that student.
            Assert.False(File.Exists(Path.Combine(sFolder, "smithzoe.txt")))
            ' The year option is stored as a default, "All" for optYearAll.
            Assert.Equal("All", fi.modFI.get_default("Which Year to Export"))
        Finally
            f.Dispose()
            ' File.Delete does not throw for a missing file, so the cleanup also runs when a file
            ' was never written.
            For Each sFile As String In Directory.GetFiles(sFolder, "hilltom*.txt")
                File.Delete(sFile)
            Next
            File.Delete(Path.Combine(sFolder, "smithzoe.txt"))
        End Try
    End Sub

    ' User-designed lists: a new list's field is saved as it is clicked, then printed by class.
    <Fact>
    Public Sub User_designed_list_printed_by_class_holds_only_the_students_of_the_chosen_class()
        Dim f As fi.frmFIPrints = open_prints()
        student("Brown", "Ann", "10", "10A", "Dest10", "")
        ' The two classes share a prefix, so picking 10AB shows that only an exact class match is
        ' printed.
        student("Ngata", "Aroha", "10", "10AB", "Dest10", "")
        Try
            f.Show()
            raise(f, "Button2_Click")
            f.txtListtitle.Text = "Class list"
            ' Clicking the first cell of the field grid adds that field to the new list and saves
            ' it at once.
            click(f.grdFields, 1, 1)
            f.optBy_class.Checked = True
            pick(f.lstClass, "10AB")
            raise(f, "cmdGenerate_Click")
            Dim p = pages(f)
            Assert.DoesNotContain("Brown", String.Join(" ", p))
            Assert.Contains("Kowhai High School Class list Family name Ngata", p(0))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Literacy_numeracy_list_by_year_counts_results_stored_with_their_titles()
        Dim f As fi.frmFIPrints = open_prints()
        ' AppendAllText creates standards.txt if it is missing; each "*"-separated line adds a
        ' standard whose number matches a result in the NZQA fields below.
        File.AppendAllText(Path.Combine(fi.modFI.sDbasepath, "standards.txt"), "90001*1*English*Read texts*1*6*Y*I*x*x*x*English*" & vbCrLf & "90002*1*English*Write texts*1*5*Y*I*x*x*x*English*" & vbCrLf)
        ' NZQA results end in "~" and split at "|"; the second field is the standard number, alone
        ' or followed by its title.
        student("Hill", "Tom", "11", "11C", "NZQA", "English|90001 Read texts|1|6|M|6~English|90002|1|5|A|5~")
        student("Ngata", "Aroha", "12", "12B", "NZQA", "English|90002 Write texts|1|5|E|5~English|90724|2|1|A|1~English|90721|2|3|A|3~English|90720|2|2|A|2~")
        ' Each year's page lists its own students; results stored with a title count (6 + 5).
        ' Aroha's reading passes with elements 5 and 7 (1 + 3), so none are left for writing (2).
        Try
            f.Show()
            raise(f, "cmdPredesignedlists_Click")
            f.lstLists.SelectedIndex = 1
            f.optFormat1.Checked = True
            f.optFormat2.Checked = True
            pick(f.lstYears, "Year 11", "Year 12")
            raise(f, "cmdPrintLists_Click")
            Dim p = pages(f)
            Assert.Equal(2, p.Count)
            Assert.Contains("details for year 11", p(0))
            Assert.Contains("Hill, Tom 11C 11 Passed Students : 1", p(0))
            Assert.Contains("details for year 12", p(1))
            Assert.Contains("Ngata, Aroha 12B 5 1 2 3 Passed Students : 1", p(1))
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Appointments list by year: a student whose year was never entered is left out of the chosen year.
    <Fact>
    Public Sub Appointments_list_by_year_prints_only_the_chosen_years_appointments()
        Dim f As fi.frmFIPrints = open_prints()
        run("Insert Into [Students] ([Family name],[First names],[Yearlevel]) Values (?,?,?)", "Brown", "Tom", "10")
        ' This student has no Yearlevel at all, so picking Year 10 must leave the appointment out.
        run("Insert Into [Students] ([Family name],[First names]) Values (?,?)", "Lee", "Sam")
        ' One appointment per student, with the family name as the Student text; "x" is the user
        ' shown after the name.
        query("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[Purpose],[User]) Select '03/03/2025', '9.00am', [Family name], [ID], 'Course planning', 'x' From [Students]")
        Try
            f.Show()
            raise(f, "cmdPredesignedlists_Click")
            f.lstLists.SelectedIndex = 3
            f.optFormat2.Checked = True
            pick(f.lstYears, "Year 10")
            f.dtp3.Value = New Date(2025, 3, 1)
            f.dtp4.Value = New Date(2025, 3, 31)
            raise(f, "cmdPrintLists_Click")
            Dim p = pages(f)
            Assert.Contains("Brown x 10 03/03/2025 9.00am Course planning Students : 1", p(0))
            Assert.DoesNotContain("Lee", String.Join(" ", p))
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Level 2 writing (198) takes list 6 credits plus what lists 5 and 7 leave after reading's 4.
    <Fact>
    Public Sub Level_2_writing_counts_only_the_reading_credits_left_over()
        Dim f As fi.frmFIPrints = open_prints()
        Try
            ' The private calculation is called directly with a results string and a code, without
            ' going through the form's lists.
            Dim m As Reflection.MethodInfo = f.GetType().GetMethod("calculate_literacy_and_numeracy", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            ' Three "~"-terminated results with credits 1, 3 and 2 in the fourth field.
            Dim sPassed As String = "x|90724|y|1|A~x|90721|y|3|A~x|90720|y|2|A~"
            ' Both results are joined with a space for one assertion: the first code gives
            ' "Passed" and 198 gives "No".
            Assert.Equal("Passed No", m.Invoke(f, {sPassed, 197}) & " " & m.Invoke(f, {sPassed, 198}))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Interests_analysis_counts_favourite_and_best_subjects()
        Dim f As fi.frmFIPrints = open_prints()
        student("Brown", "Ann", "9", "9A", "Favsubjects9", "Maths|", "Female", "NZ European")
        ' Each student has entries in only one of the two fields, so each option must read its own
        ' field: Maths for favourites, Art for best.
        student("Ngata", "Rewi", "9", "9A", "Bestsubjects9", "Art|", "Male", "Maori")
        Try
            f.Show()
            raise(f, "cmdPredesignedanalyses_Click")
            f.lstAnalyses.SelectedIndex = 0
            pick(f.lstYears2, "Year 9")
            f.optFavsubs.Checked = True
            raise(f, "cmdPrintAnalyses_Click")
            Dim p As String = String.Join("", f.cpd1.Pages.Select(Function(x) x.Text.Replace(vbCrLf, "|")))
            Assert.Contains("Analysis of student entries under favourite subjects for Year 9", p)
            Assert.Contains("|Maths||1|1||||||||||||||1|1|", p)
            Assert.DoesNotContain("Art", p)
            f.optBestsubs.Checked = True
            ' Printing again replaces the earlier pages, so Maths is gone from the second text.
            raise(f, "cmdPrintAnalyses_Click")
            p = String.Join("", f.cpd1.Pages.Select(Function(x) x.Text.Replace(vbCrLf, "|")))
            Assert.Contains("under best subjects for Year 9", p)
            ' Art from the Maori male lands in the Maori male and total cells and in the
            ' all-groups male and total.
            Assert.Contains("|Art||||1||1||||||||||1||1|", p)
            Assert.DoesNotContain("Maths", p)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Document_design_saves_a_clicked_field_and_table_placeholder_in_the_document()
        Dim f As fi.frmFIPrints = open_prints()
        Try
            f.Show()
            raise(f, "cmdDocdesign_Click")
            ' A new document is made and saved under the title "Title", which the queries below
            ' read back.
            raise(f, "cmdNewdoc_Click")
            ' The stored Contents is RTF, so a RichTextBox parses it back into plain lines.
            Dim r As New RichTextBox
            ' Clicking a field in grdData puts its placeholder into the document and saves it at
            ' once.
            click(f.grdData, 2, 1)
            r.Rtf = query("Select [Contents] from [Documents] Where [Title] = ?", "Title").Rows(0)(0).ToString
            Assert.Equal("{Spec.col(102)} ", r.Lines(0))
            ' The table placeholder replaces the selected text. Each is checked alone on its line:
            ' Mono's RTF writer leaves a line's last "}" unescaped when the line holds several braces.
            f.rtbDoc.SelectAll()
            click(f.grdTables, 2, 1)
            r.Rtf = query("Select [Contents] from [Documents] Where [Title] = ?", "Title").Rows(0)(0).ToString
            Assert.Equal("{Spec.table(95)} ", r.Lines(0))
            ' A click below the documents keeps the loaded one, so its type is still saved.
            click(f.grdDocs, -1, 1)
            ' Checking the option writes the type straight to the stored document.
            f.optEmployer.Checked = True
            Assert.Equal("Employer", query("Select [Type] from [Documents] Where [Title] = ?", "Title").Rows(0)(0))
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
