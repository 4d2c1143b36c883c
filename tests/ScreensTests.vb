' The small screens: the entry score calculator, a mail-merged print, messages and the calendar.
Public Class ScreensTests

    ' Types E, M, A credits into subject rows 1 to 5 and leaves the cell, as the user does.
    Private Shared Function score(ByVal f As fi.frmFICalculator, ByVal ParamArray iCredits() As Integer) As String
        For r As Integer = 1 To 5
            For c As Integer = 2 To 4
                Dim i As Integer = (r - 1) * 3 + c - 2
                f.grdCalc.Cell(r, c).Text = If(i < iCredits.Length, iCredits(i).ToString, "")
            Next
        Next
        raise(f, "grdCalc_LeaveCell", New FlexCell.Grid.LeaveCellEventArgs(1, 2))
        Return f.Label3.Text
    End Function

    <Fact>
    Public Sub Calculator_restores_scores_recalculates_on_leaving_a_cell_and_hands_the_grid_back()
        Dim f As fi.frmFICalculator = fi.My.MyProject.Forms.frmFICalculator
        Try
            ' As saved in Students.[NCEACalc]: row 2 has no subject; rows 3 to 5 were never filled.
            f.sData = "English|10|6|4||0|0|12|"
            f.Show()
            Assert.Equal("Select a subject...", f.grdCalc.Cell(2, 1).Text)
            Assert.Equal("Your Entry Score is : 90 pts", f.Label3.Text)
            f.grdCalc.Cell(3, 1).Text = "Physics"
            f.grdCalc.Cell(3, 2).Text = "8"
            raise(f, "grdCalc_LeaveCell", New FlexCell.Grid.LeaveCellEventArgs(3, 2))
            Assert.Equal("Your Entry Score is : 122 pts", f.Label3.Text)
            Assert.Equal("18", f.grdCalc.Cell(7, 2).Text)
            raise(f, "cmdClose_Click")
            Assert.Equal("English|10|6|4|Select a subject...|0|0|12|Physics|8|||" & "Select a subject...||||Select a subject...||||", f.sData)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Calculator_counts_24_credits_a_subject_and_the_best_80_in_all()
        Dim f As fi.frmFICalculator = fi.My.MyProject.Forms.frmFICalculator
        Try
            f.sData = ""
            f.Show()
            ' 24 a subject, E first: 30 E gives 24; 20 E + 5 M gives 4 M; 10 E + 10 M + 5 A gives 4 A.
            Assert.Equal("Your Entry Score is : 266 pts", score(f, 30, 5, 0, 20, 5, 3, 10, 10, 5))
            Assert.Equal("60", f.grdCalc.Cell(6, 2).Text)
            ' 80 in all, E first: 72 E leave 8 of 20 M and none of 20 A.
            Assert.Equal("Your Entry Score is : 312 pts", score(f, 24, 0, 0, 24, 0, 0, 24, 0, 0, 0, 20, 0, 0, 0, 20))
            ' 72 E and 4 M leave 4 of 20 A; 96 E are cut to 80.
            Assert.Equal("Your Entry Score is : 308 pts", score(f, 24, 0, 0, 24, 0, 0, 24, 0, 0, 0, 4, 20))
            Assert.Equal("Your Entry Score is : 320 pts", score(f, 24, 0, 0, 24, 0, 0, 24, 0, 0, 24, 0, 0, 0, 10, 10))
            Assert.Equal("80", f.grdCalc.Cell(7, 2).Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Printing screen, Document Printing: a letter with the entry score table for every student.
    <Fact>
    Public Sub Document_printing_puts_each_students_letter_and_entry_score_on_the_pages()
        new_database()
        run("Insert Into [Students] ([Family name],[First names],[Yearlevel],[NCEACalc]) Values (?,?,?,?)", "Brown", "Jane", "13", "English|20|4|0|Biology|10|6|8|")
        run("Insert Into [Students] ([Family name],[First names],[Yearlevel],[NCEACalc]) Values (?,?,?,?)", "Ngata", "Aroha", "13", "History|0|0|24|")
        ' Jane turns 16 tomorrow. Her results, both level 2: 1 reading credit in an earlier year and
        ' 5 reading and writing credits this year.
        run("Update [Students] Set [Date of Birth] = ?, [NZQA] = ? Where [Family name] = ?", Format(Today.AddDays(1).AddYears(-16), "dd/MM/yyyy"),
            "2020|90724 Reading|2|1|A|~" & Today.Year & "|90721 Reading and writing|2|5|M|~", "Brown")
        run("Update [Students] Set [Goals14] = ? Where [Family name] = ?", "01/02/2026|Get a part-time job|01/06/2026||Going well" & ChrW(241), "Brown")
        run("Insert Into [Documents] ([Title],[Type],[Contents],[Logo],[Position],[Size],[Format]) Values (?,?,?,?,?,?,?)", "Entry score letter", "Student",
            "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}}\viewkind4\uc1\pard\fs20\par Entry score report for \{Spec.col(102)\} \{Spec.col(101)\} \par Age \{Spec.col(299)\} \par\{Spec.table(113)\} \par\{Spec.table(110)\} \par\{Spec.table(112)\} \par Careers Adviser\par\{Spec.table(201)\} \par}",
            "", "0", "1", 0)
        Dim f As fi.frmFIPrints = fi.My.MyProject.Forms.frmFIPrints
        Try
            f.Show()
            raise(f, "cmdDocPrinting_Click")
            f.lstDocs.SelectedIndex = f.lstDocs.Items.IndexOf("Entry score letter")
            raise(f, "lstDocs_Click")
            Assert.Equal("Brown, Jane", f.grdStudents.Cell(1, 1).Text)
            raise(f, "cmdSelect_Click")
            raise(f, "cmdProcPrint_Click")
            ' The merge puts a space before each value (modFI.Join), so runs of spaces count as one.
            Dim pages As List(Of String) = TestSupport.pages(f)
            Assert.Equal(2, pages.Count)
            Assert.Contains("Entry score report for Jane Brown", pages(0))
            Assert.Contains("NCEA Entry Score calculation", pages(0))
            Assert.Contains("Biology", pages(0))
            Assert.Contains("166 pts", pages(0))
            Assert.Contains("Careers Adviser", pages(0))
            Assert.Contains("Jane Brown Age 15 ", pages(0))
            ' Spec.table(110) counts both years; the reading credit borrowed from the combined ones
            ' leaves 2, too few for writing.
            Assert.Contains("Standards Summary (All years) Level Standards Taken Standards Achieved Credits Taken Credits Achieved 1 2 2 2 6 6 3 4 5", pages(0))
            Assert.Contains("Level 2 Reading Passed Level 2 Writing UE Numeracy", pages(0))
            ' In a student document 201 is Goals 14.
            Assert.Contains("Year 14 Goals", pages(0))
            Assert.Contains("Get a part-time job", pages(0))
            Assert.Contains("Entry score report for Aroha Ngata", pages(1))
            Assert.Contains("48 pts", pages(1))
            Assert.DoesNotContain("Jane", pages(1))
        Finally
            f.Dispose()
            ' The hidden main window that lstDocs_Click used: its message timer must not outlive the test.
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    ' Merging two RTF pieces joins their font tables; the second piece's fonts point at the joined
    ' table, each font once, even where one font's new number is another's old one.
    <Fact>
    Public Sub Merged_rtf_pieces_keep_each_texts_own_font()
        Dim s As String = fi.modFI.Join("{\rtf1{\fonttbl{\f0\fnil Arial;}}\f0 One}", "{\rtf1{\fonttbl{\f0\fnil Times;}{\f1\fnil Arial;}}\f0 Two \f1 Three}}")
        Assert.Contains("{\fonttbl{\f0\fnil Arial;}{\f1\fnil Times;}}", s)
        Assert.EndsWith("\f1 Two \f0 Three}", s)
    End Sub

    ' Employer letters: the highlighted employers' placements are listed, and each selected one gets a letter.
    <Fact>
    Public Sub Document_printing_for_employers_prints_one_letter_for_each_selected_placement()
        new_database()
        For Each sName As String In {"Brown|Jane|Acme", "Ngata|Aroha|Kiwi Builders"}
            Dim s() As String = sName.Split("|"c)
            run("Insert Into [Students] ([Family name],[First names],[Preferred name]) Values (?,?,?)", s(0), s(1), s(1))
            run("Insert Into [Employers] ([Employer]) Values (?)", s(2))
            run("Insert Into [Experiences2] ([Student ID],[Title],[Employer ID]) Select s.[ID], 'Placement', e.[ID] From [Students] s, [Employers] e Where s.[Family name] = ? And e.[Employer] = ?", s(0), s(2))
        Next
        run("Insert Into [Documents] ([Title],[Type],[Contents],[Logo],[Position],[Size],[Format]) Values (?,?,?,?,?,?,?)", "Placement letter", "Employer",
            "{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Arial;}}\viewkind4\uc1\pard\fs20\par Placement letter for \{Spec.col(102)\} \{Spec.col(101)\} \par\{Spec.table(201)\} \par}",
            "", "0", "1", 0)
        Dim f As fi.frmFIPrints = fi.My.MyProject.Forms.frmFIPrints
        Try
            f.Show()
            raise(f, "cmdDocPrinting_Click")
            f.lstDocs.SelectedIndex = f.lstDocs.Items.IndexOf("Placement letter")
            raise(f, "lstDocs_Click")
            click(f.grdStudents, 1, 1)
            click(f.grdStudents, 2, 1)
            Assert.Equal(2, f.lstStudents.Items.Count)
            f.lstStudents.SetSelected(0, True)
            f.lstStudents.SetSelected(1, True)
            raise(f, "cmdProcPrint_Click")
            Dim pages As List(Of String) = TestSupport.pages(f)
            Assert.Equal(2, pages.Count)
            Assert.Contains("Placement letter for Jane Brown", pages(0))
            ' In an employer letter 201 is the personal qualities table.
            Assert.Contains("Personal Qualities", pages(0))
            Assert.Contains("Placement letter for Aroha Ngata", pages(1))
        Finally
            f.Dispose()
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Messages_lists_the_users_messages_and_deletes_the_ticked_ones()
        new_database()
        fi.modFI.lteacherID = 7
        run("Insert Into [Messages] ([Date],[Student],[Year],[Teacher],[Message]) Values (?,?,?,?,?)", New DateTime(2025, 3, 4, 9, 30, 0), "Jane Brown", "12", 7, "Please call me")
        run("Insert Into [Messages] ([Date],[Student],[Year],[Teacher],[Message]) Values (?,?,?,?,?)", New DateTime(2025, 3, 5, 10, 0, 0), "Tom Hill", "11", 8, "Not yours")
        run("Insert Into [Messages] ([Date],[Student],[Year],[Teacher],[Message]) Values (?,?,?,?,?)", New DateTime(2025, 3, 6, 11, 0, 0), "Aroha Ngata", "13", 7, "Keep this one")
        Dim f As fi.frmFIMessages = fi.My.MyProject.Forms.frmFIMessages
        Try
            f.display()
            Assert.Equal(3, f.grdMessages.Rows)
            Assert.Equal("Jane Brown", f.grdMessages.Cell(1, 3).Text)
            Assert.Equal("12", f.grdMessages.Cell(1, 4).Text)
            Assert.Equal("Please call me", f.grdMessages.Cell(1, 5).Text)
            Assert.Equal("Keep this one", f.grdMessages.Cell(2, 5).Text)
            f.grdMessages.Cell(1, 1).Text = "1"
            raise(f, "Button6_Click")
            Assert.Equal(2, f.grdMessages.Rows)
            Assert.Equal("Aroha Ngata", f.grdMessages.Cell(1, 3).Text)
            Dim dt As DataTable = query("Select [Student] from [Messages] order by [ID]")
            Assert.Equal(2, dt.Rows.Count)
            Assert.Equal("Tom Hill", dt.Rows(0)(0))
            Assert.Equal("Aroha Ngata", dt.Rows(1)(0))
        Finally
            f.Dispose()
        End Try
    End Sub

    ' "Message check" 0 keeps the main window's message timer off; n minutes ask every n minutes.
    <Fact>
    Public Sub Main_window_asks_about_messages_again_only_when_the_users_minutes_are_set()
        new_database()
        fi.modFI.sUsername = "Ann Reid"
        fi.modFI.lteacherID = 7
        fi.modFI.sRights = StrDup(100, "1")
        For Each sMinutes As String In {"0", "1"}
            fi.modFI.save_default("Message checkAnn Reid", sMinutes)
            Dim main As fi.frmFIMain = fi.My.MyProject.Forms.frmFIMain
            Try
                main.Show()
                raise(main, "frmFIMain_Activated")
                Assert.Equal(sMinutes = "1", main.Timer3.Enabled)
                raise(main, "Timer3_Tick")
                Assert.Equal(sMinutes = "1", main.Timer3.Enabled)
                If sMinutes = "1" Then Assert.Equal(60000, main.Timer3.Interval)
            Finally
                main.Close()
                fi.My.MyProject.Forms.frmFIMain = Nothing
            End Try
        Next
    End Sub

    <Fact>
    Public Sub Calendar_lists_todays_and_later_events_and_skips_past_ones()
        new_database()
        Dim d As Func(Of Integer, String) = Function(n) Format(Today.AddDays(n), "dd/MM/yyyy")
        ' The config screen saves a row without a date as a bare "~"; the events after it still show.
        fi.modFI.save_default("Calendar", d(-3) & "|Past trip|Gone|Yes|Ms Old|~" &
            d(0) & "|Careers expo|Hall|Yes|Mr Reid|~" &
            "~" &
            d(30) & "|Open day|Library|Yes|No requests via student module|~")
        Dim f As fi.frmFICalendar = fi.My.MyProject.Forms.frmFICalendar
        Try
            f.Show()
            Dim g As FlexCell.Grid = f.grdcalendar
            Assert.Equal(3, g.Rows)
            Assert.Equal(d(0), g.Cell(1, 1).Text)
            Assert.Equal("Careers expo", g.Cell(1, 2).Text)
            Assert.Equal("Hall", g.Cell(1, 3).Text)
            Assert.Equal("Yes", g.Cell(1, 4).Text)
            Assert.Equal("Mr Reid", g.Cell(1, 5).Text)
            Assert.Equal("Open day", g.Cell(2, 2).Text)
            Assert.Equal("No", g.Cell(2, 4).Text)
            Assert.Equal("", g.Cell(2, 5).Text)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
