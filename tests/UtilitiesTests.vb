' Search (frmFIFinder) and Utilities (frmFIUtils): archive transfer, the KAMAR NZQA results update
' and the compact job.
Public Class UtilitiesTests

    ''' <summary>
    ''' Inserts a student with gender and ethnicity and derives the contact fields: the SMS number
    ''' is the family name with "1" appended, the email is built from the lower-cased first name,
    ''' and the cell phone is "021 " and the year; sText goes in the column sField.
    ''' </summary>
    Private Shared Function student(ByVal sFamily As String, ByVal sFirst As String, ByVal sYear As String, ByVal sGender As String, ByVal sEthnicity As String, ByVal sField As String, ByVal sText As String) As Long
        run("Insert Into [Students] ([Family name],[First names],[Yearlevel],[Gender],[Ethnicity],[SMS Number],[Email],[Cell phone],[" & sField & "]) Values (?,?,?,?,?,?,?,?,?)",
            sFamily, sFirst, sYear, sGender, sEthnicity, sFamily & "1", LCase(sFirst) & "@school.nz", "021 " & sYear, sText)
        ' The ID is found by family name, so family names are kept distinct within each test.
        Return query("Select [ID] from [Students] where [Family name] = ?", sFamily).Rows(0)(0)
    End Function

    ' The logon's globals for the ENTRY account (frmFISplash.cmdEnter_Click).
    Private Shared Sub logon()
        fi.modFI.sUsername = "Selbetor Software"
        fi.modFI.lteacherID = 0
        fi.modFI.sRights = StrDup(100, "1")
        ' The Mid$ statement overwrites the 25th character (1-based) of the rights string with
        ' "2"; the other 99 stay "1".
        Mid$(fi.modFI.sRights, 25, 1) = "2"
        fi.modFI.load_student_fieldnames()
    End Sub

    ''' <summary>
    ''' Collects the name cell of every data row, each followed by ";"; row 0 is the header, so an
    ''' empty result gives "".
    ''' </summary>
    Private Shared Function found(ByVal f As fi.frmFIFinder) As String
        Dim s As String = ""
        For r As Integer = 1 To f.grdFound.Rows - 1
            s &= f.grdFound.Cell(r, 1).Text & ";"
        Next
        Return s
    End Function

    <Fact>
    Public Sub Search_lists_the_students_of_the_chosen_years_whose_entry_holds_the_word()
        new_database()
        logon()
        ' Three of the four hold the word in Interests10, in different cases; the fourth has it
        ' only in Interests9.
        student("Brown", "Jane", "11", "F", "NZ European", "Interests10", "Likes engineering|and design~")
        student("Ngata", "Aroha", "12", "F", "Maori", "Interests10", "ENGINEERING club")
        student("Hill", "Tom", "13", "M", "European", "Interests10", "engineering")
        student("Smith", "Ann", "11", "F", "European", "Interests9", "engineering")
        Dim f As fi.frmFIFinder = fi.My.MyProject.Forms.frmFIFinder
        Try
            f.Show()
            ' Clearing these four ticks leaves years 11 and 12 searched, so the year 13 student is
            ' left out.
            For Each c As CheckBox In {f.chk9, f.chk10, f.chk13, f.chk14}
                c.Checked = False
            Next
            ' Area 0 and year entry 3 choose the Interests (Yr 10) column, as the found text's
            ' label shows.
            f.lstAreas.SetSelected(0, True)
            f.lstYears.SetSelected(3, True)
            f.txtlook1.Text = "engineering"
            raise(f, "Button1_Click")
            ' The match ignores case; the year 11 student with the word only in Interests9 is not
            ' found.
            Assert.Equal("Brown, Jane;Ngata, Aroha;", found(f))
            Assert.Equal("11", f.grdFound.Cell(1, 2).Text)
            ' The shown text is the label followed by the entry with each | and ~ turned into a
            ' space, hence the trailing space.
            Assert.Equal("Interests (Yr 10) : Likes engineering and design ", f.grdFound.Cell(1, 3).Text)
            Assert.Equal("021 11", f.grdFound.Cell(1, 4).Text)
            Assert.Equal("jane@school.nz", f.grdFound.Cell(1, 5).Text)
            ' The full entry that a click on the row shows (in a message box, so not clicked here).
            Assert.Equal("Likes engineering|and design~", f.grdFound.Cell(1, 6).Text)
            Assert.Equal("12", f.grdFound.Cell(2, 2).Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Search_with_two_words_uses_And_or_Or_and_leaves_out_unticked_genders_and_ethnic_groups()
        new_database()
        logon()
        student("Brown", "Jane", "12", "F", "NZ European", "General_notes", "Wants to be a nurse at the hospital")
        student("Hill", "Tom", "12", "M", "European", "General_notes", "Nurse")
        student("Ngata", "Aroha", "12", "Female", "Maori", "General_notes", "Hospital porter")
        student("Tuilagi", "Sam", "12", "Male", "Samoan", "General_notes", "hospital nurse")
        Dim f As fi.frmFIFinder = fi.My.MyProject.Forms.frmFIFinder
        Try
            f.Show()
            ' Area 13 is the General notes column, as the found text shows.
            f.lstAreas.SetSelected(13, True)
            f.txtlook1.Text = "nurse"
            f.txtLook2.Text = "hospital"
            ' With And both words must appear: the first and fourth students have both, the second
            ' only nurse and the third only hospital.
            f.optLogicand.Checked = True
            raise(f, "Button1_Click")
            Assert.Equal("Brown, Jane;Tuilagi, Sam;", found(f))
            Assert.Equal("General notes : Wants to be a nurse at the hospital", f.grdFound.Cell(1, 3).Text)
            ' Unticking Pasifika drops the Samoan student.
            f.chkPasifika.Checked = False
            raise(f, "Button1_Click")
            Assert.Equal("Brown, Jane;", found(f))
            ' With Or either word suffices, so the third student (Maori, "Female") joins;
            ' unticking males drops the "M" student, and the "Male" one is already out with
            ' Pasifika unticked.
            f.optlogicor.Checked = True
            f.chkMales.Checked = False
            raise(f, "Button1_Click")
            Assert.Equal("Brown, Jane;Ngata, Aroha;", found(f))
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Logs on before the default instance opens; no main form sizing is done here.
    ''' </summary>
    Private Shared Function open_utils() As fi.frmFIUtils
        logon()
        Dim f As fi.frmFIUtils = fi.My.MyProject.Forms.frmFIUtils
        f.Show()
        Return f
    End Function

    Private Shared Sub close_utils(ByVal f As fi.frmFIUtils)
        f.Dispose()
        fi.My.MyProject.Forms.frmFIMain = Nothing
    End Sub

    ' A query on another database of the data folder.
    Private Shared Function query_in(ByVal sFile As String, ByVal sSQL As String, ByVal ParamArray oValues() As Object) As DataTable
        ' query's data access opens the database named in modFI.dbname, so the name is swapped for
        ' the call and put back in Finally, even when the query throws.
        Dim sMain As String = fi.modFI.dbname
        fi.modFI.dbname = fi.modFI.sDbasepath & "\" & sFile
        Try
            Return query(sSQL, oValues)
        Finally
            fi.modFI.dbname = sMain
        End Try
    End Function

    ' The number of files of this process that are open .mdb databases in sFolder.
    Private Shared Function open_databases(ByVal sFolder As String) As Integer
        ' bash -c runs as a child of this process, so $PPID names it; ls -l of /proc/<pid>/fd
        ' lists each open file descriptor with its target path, which needs Linux's /proc.
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", "-c ""ls -l /proc/$PPID/fd""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim s As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' Counts lines whose target lies in sFolder and ends in .mdb; one file opened twice counts
        ' twice.
        Return s.Split(ChrW(10)).Count(Function(x) x.Contains(sFolder) AndAlso x.EndsWith(".mdb"))
    End Function

    <Fact>
    Public Sub Archive_transfer_moves_the_ticked_shown_students_and_their_appointments_out_of_fi_mdb()
        Dim sFolder As String = new_database()
        ' A second copy of the build's database is put in the folder as fibase.mdb, beside fi.mdb.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(UtilitiesTests).Assembly.Location), "fibase.mdb"), Path.Combine(sFolder, "fibase.mdb"))
        Dim lJane As Long = student("Brown", "Jane", "13", "F", "NZ European", "Interests13", "Nursing")
        student("Hill", "Tom", "12", "M", "European", "Interests12", "Rugby")
        ' lJane's appointment, with Before_complete True and the date as text, is expected to move
        ' with her.
        run("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[Purpose],[Before_complete]) Values (?,?,?,?,?,?)",
            "12/03/2025", "10:00", "Jane Brown", lJane, "Course planning", True)
        ' The archive is named after last year.
        Dim sArchive As String = "fiarchive" & (Year(Today) - 1) & ".mdb"
        Dim f As fi.frmFIUtils = open_utils()
        Try
            raise(f, "cmdArchives_Click")
            Assert.Contains(sArchive, f.cmbDBase2.Items.Cast(Of String))
            ' The text must equal the combo item exactly as it stands.
            f.cmbDBase1.Text = "fi.mdb (The main dabase)"
            f.cmbDBase2.Text = sArchive
            ' Choosing the archive name creates its file.
            Assert.True(File.Exists(Path.Combine(sFolder, sArchive)))
            Assert.Equal(3, f.grdDbase1.Rows)
            ' Year 13 shown only, all shown ticked, transfer to the right.
            f.CheckBox7.Checked = True
            raise(f, "cmdSelect1_Click")
            ' Connections left from earlier steps are finalised before the baseline count, so the
            ' comparison sees only what the transfer leaves open.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            Dim iOpen As Integer = open_databases(sFolder)
            raise(f, "Button1_Click")
            ' Every connection that the transfer opened is closed again.
            Assert.True(open_databases(sFolder) <= iOpen)
            ' Header plus the year 12 student left in fi.mdb.
            Assert.Equal(2, f.grdDbase1.Rows)
            Assert.Equal("Hill, Tom", f.grdDbase1.Cell(1, 2).Text)
            Assert.Equal("Brown, Jane", f.grdDbase2.Cell(1, 2).Text)
            Dim dt As DataTable = query_in(sArchive, "Select [ID],[SMS Number],[Interests13] from [Students]")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("Brown1", dt.Rows(0)(1))
            Assert.Equal("Nursing", dt.Rows(0)(2))
            Dim dtA As DataTable = query_in(sArchive, "Select [Student_ID],[Purpose],[Before_complete],[Appointment_date] from [Appointments]")
            Assert.Equal(1, dtA.Rows.Count)
            ' The appointment is compared with the archive row's ID rather than lJane, so it must
            ' point at the student as stored in the archive.
            Assert.Equal(CInt(dt.Rows(0)(0)), CInt(dtA.Rows(0)(0)))
            Assert.Equal("Course planning", dtA.Rows(0)(1))
            Assert.Equal(True, dtA.Rows(0)(2))
            Assert.Equal("12/03/2025", dtA.Rows(0)(3))
            ' fi.mdb keeps neither the moved student nor her appointment, and the year 12 student
            ' stays.
            Assert.Equal(0, query("Select * from [Students] where [ID] = ?", lJane).Rows.Count)
            Assert.Equal(0, query("Select * from [Appointments]").Rows.Count)
            Assert.Equal(1, query("Select * from [Students]").Rows.Count)
        Finally
            close_utils(f)
        End Try
    End Sub

    ' NZQA update from KAMAR's selbetor.csv (utils.md 4): new results are looked up in Standards,
    ' better results replace worse ones, X removes a standard (stored with its title after the code
    ' too), and years not ticked are left alone.
    <Fact>
    Public Sub Kamar_NZQA_update_merges_the_export_results_into_each_students_record()
        Dim sFolder As String = new_database("91001*2*Mathematics*Apply numeric reasoning*1*4*I*x*x*x*x*Mathematics*" & vbCrLf &
                                             "90925*3*English*Read texts*1*3*E*x*x*x*x*English*" & vbCrLf)
        ' lJane starts with 90925 at A and a 91003 record whose code field carries a title.
        Dim lJane As Long = student("Smith", "Jane", "12", "F", "NZ European", "NZQA", "2022|90925|1|3|A|3|E|English|Read texts~2022|91003 Old|1|4|N||I|Science|Old~")
        Dim lTom As Long = student("Brown", "Tom", "11", "M", "European", "NZQA", "")
        Dim lAnn As Long = student("Hill", "Ann", "13", "F", "European", "NZQA", "")
        ' S lines start a student, matched by their second field to the SMS number (family name
        ' plus "1") with the year level last; the R lines after one give a standard, result and
        ' date, whose year is stored.
        File.WriteAllText(Path.Combine(sFolder, "selbetor.csv"),
            "S,Smith1,x,Smith,x,Jane,x,x,x,x,x,x,12" & vbCrLf &
            "R,x,91001,2,M,12/11/2023" & vbCrLf &
            "R,x,90925,3,E,12/11/2023" & vbCrLf &
            "R,x,91003,1,X,12/11/2023" & vbCrLf &
            "S,Hill1,x,Hill,x,Ann,x,x,x,x,x,x,13" & vbCrLf &
            "R,x,91001,2,A,12/11/2023" & vbCrLf &
            "S,Brown1,x,Brown,x,Tom,x,x,x,x,x,x,11" & vbCrLf &
            "R,x,90925,3,N,20/11/2024" & vbCrLf)
        Dim f As fi.frmFIUtils = Nothing
        ' bKamar True makes the update read selbetor.csv rather than cm.mdb; Finally resets it.
        fi.modFI.bKamar = True
        Try
            f = open_utils()
            ' Year 13 is unticked, so lAnn's A is skipped.
            f.chk13.Checked = False
            raise(f, "cmdNZQA_Click")
            ' Concatenating with "" turns a DBNull into "".
            Dim nzqa As Func(Of Long, String) = Function(l) CStr(query("Select [NZQA] from [Students] where [ID] = ?", l).Rows(0)(0) & "")
            ' M is added with year 2023 from its date, A is raised to E keeping 2022, and the X
            ' removes the 91003 record; an N, as in lTom's record, leaves empty the field that
            ' holds 4 after the M.
            Assert.Equal("2022|90925|1|3|E|3|E|English|Read texts~2023|91001|1|4|M|4|I|Mathematics|Apply numeric reasoning~", nzqa(lJane))
            Assert.Equal("", nzqa(lAnn))
            ' The last student of the file is saved too.
            Assert.Equal("2024|90925|1|3|N||E|English|Read texts~", nzqa(lTom))
            Assert.Contains("    Changed result from A to E", f.lst1.Items.Cast(Of String))
        Finally
            fi.modFI.bKamar = False
            If f IsNot Nothing Then close_utils(f)
        End Try
    End Sub

    ' Duplicate removal: of two rows for one student, one stays even when both hold the exported
    ' SMS number; rows that don't hold it are not counted as removed.
    <Fact>
    Public Sub Duplicate_removal_keeps_one_row_of_each_student_and_counts_only_rows_removed()
        Dim sFolder As String = new_database()
        ' Two identical rows with SMS 555 and two with no SMS, all with one date of birth.
        For Each s As String In {"Ngata|Aroha|555", "Ngata|Aroha|555", "Hill|Tom|", "Hill|Tom|"}
            run("Insert Into [Students] ([Family name],[First names],[Date of Birth],[SMS Number]) Values (?,?,?,?)", s.Split("|"c)(0), s.Split("|"c)(1), "01/02/2008", s.Split("|"c)(2))
        Next
        ' Each S line carries an SMS number, family and first names and a date of birth that match
        ' one pair.
        File.WriteAllText(Path.Combine(sFolder, "selbetor.csv"),
            "S,555,x,Ngata,x,x,x,Aroha,x,x,x,x,x,x,x,x,01/02/2008" & vbCrLf & "S,777,x,Hill,x,x,x,Tom,x,x,x,x,x,x,x,x,01/02/2008" & vbCrLf)
        Dim f As fi.frmFIUtils = open_utils()
        Try
            ' The timer is started before the click because the routine shows a modal message box
            ' that would block raise until OK is pressed.
            answer("OK")
            raise(f, "cmdTelriza_Click")
            Assert.Equal(1, query("Select [ID] from [Students] where [Family name] = ?", "Ngata").Rows.Count)
            ' Both rows without an SMS number now hold 777 and both stay, so neither counts as
            ' removed.
            Assert.Equal(2, query("Select [ID] from [Students] where [SMS Number] = ?", "777").Rows.Count)
            ' Exactly one removal is logged, for the pair with 555.
            Assert.Equal(1, f.lst1.Items.Cast(Of String).Count(Function(s) s = "Duplicate removed"))
        Finally
            close_utils(f)
        End Try
    End Sub

    ' Compact and repair: old appointments go, fi.mdb is swapped for its compacted copy (Timer2-4
    ' run one after another), the backups stay.
    <Fact>
    Public Sub Compact_removes_past_years_appointments_and_puts_the_compacted_copy_in_place()
        Dim sFolder As String = new_database()
        Dim lJane As Long = student("Brown", "Jane", "12", "F", "NZ European", "Interests12", "Nursing")
        ' One appointment on 15 June of last year and one of this year.
        For Each iYear As Integer In {Year(Today) - 1, Year(Today)}
            run("Insert Into [Appointments] ([Appointment_date],[Appointment_time],[Student],[Student_ID],[Purpose]) Values (?,?,?,?,?)",
                "15/06/" & iYear, "10:00", "Jane Brown", lJane, "Visit " & iYear)
        Next
        Dim f As fi.frmFIUtils = open_utils()
        Try
            ' Both buttons are raised and the three timer ticks called directly in order, instead
            ' of waiting for the timers.
            raise(f, "cmdCompact_Click")
            raise(f, "cmdCompactRepair_Click")
            raise(f, "Timer2_Tick")
            raise(f, "Timer3_Tick")
            raise(f, "Timer4_Tick")
            ' The compacted copy no longer exists as test.mdb once swapped in, and both backups
            ' remain.
            Assert.False(File.Exists(Path.Combine(sFolder, "test.mdb")))
            Assert.True(File.Exists(Path.Combine(sFolder, "backup.mdb")))
            Assert.True(File.Exists(Path.Combine(sFolder, "extrabackup.mdb")))
            Dim dt As DataTable = query("Select [Purpose] from [Appointments]")
            ' Only this year's appointment stays, and the student data below survives the swap.
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("Visit " & Year(Today), dt.Rows(0)(0))
            Assert.Equal("Nursing", query("Select [Interests12] from [Students]").Rows(0)(0))
            Assert.EndsWith(" Meg", f.Label61.Text)
        Finally
            close_utils(f)
        End Try
    End Sub
End Class
