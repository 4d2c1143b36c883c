' Students screen: details typed into its boxes are saved as each box is left, and come back when the
' screen is opened again and the student is picked from the list.
Public Class StudentsTests
    ' A staff logon as the splash sets it; the screen shown non-modally (without the main window).
    Private Function open_students() As fi.frmFIStudents
        fi.modFI.sUsername = "Selbetor Software"
        fi.modFI.lteacherID = 0
        fi.modFI.sRights = StrDup(100, "1")
        Mid$(fi.modFI.sRights, 25, 1) = "2"
        fi.modFI.bFIStudent = False
        fi.modFI.bFromAppointments = False
        fi.modFI.load_student_fieldnames()
        Dim f As fi.frmFIStudents = fi.My.MyProject.Forms.frmFIStudents
        f.Show()
        Return f
    End Function

    Private Sub handle(ByVal f As Object, ByVal sHandler As String, ByVal oSender As Object)
        f.GetType().GetMethod(sHandler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {oSender, EventArgs.Empty})
    End Sub

    ' Enter the box, type, leave it (the box's own GotFocus/LostFocus handlers, or sLost).
    Private Sub type_in(ByVal f As fi.frmFIStudents, ByVal c As Control, ByVal sText As String, Optional ByVal sLost As String = Nothing)
        If f.GetType().GetMethod(c.Name & "_GotFocus", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) IsNot Nothing Then handle(f, c.Name & "_GotFocus", c)
        c.Text = sText
        handle(f, If(sLost, c.Name & "_LostFocus"), c)
    End Sub

    ' A click on the student's row of the list.
    Private Sub pick(ByVal f As fi.frmFIStudents, ByVal sFamily As String)
        For r As Integer = 1 To f.vsfStudents.Rows - 1
            If f.vsfStudents.Cell(r, 2).Text = sFamily Then
                f.GetType().GetMethod("action_this_student", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {r})
                Return
            End If
        Next
        Throw New Xunit.Sdk.XunitException(sFamily & " is not in the list")
    End Sub

    Private Function new_data() As String
        Dim s As String = new_database()
        ' With no events list or subject codes, the screen asks for them in message boxes.
        fi.modFI.save_default("Events", "Assembly|Careers expo|")
        fi.modFI.save_default("Subject codes", "Science|SCI,PHY,CHE~Mathematics|MAT,MAC~")
        Return s
    End Function

    <Fact>
    Public Sub A_student_added_on_the_screen_is_stored_and_shown_again()
        new_data()
        fi.modFI.save_default("Max SMS", "9000041")
        Dim f As fi.frmFIStudents = open_students()
        Try
            raise(f, "cmdAdd_Click")
            type_in(f, f.txtFamilyname, "O'Brien")
            type_in(f, f.txtFirstnames, "Jane Mary")
            type_in(f, f.txtYear, "10")
            type_in(f, f.txtClass, "10B")
            Assert.Equal("9000042", f.lblSMSNumber.Text)
            Assert.Equal("O'Brien", f.vsfStudents.Cell(1, 2).Text)
            Assert.Equal("10", f.vsfStudents.Cell(1, 4).Text)
            ' An edit goes to the same record.
            type_in(f, f.txtClass, "10C")
        Finally
            f.Close()
        End Try
        Dim dt As DataTable = query("Select * from [Students]")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("9000042", "" & dt.Rows(0).Item(4))
        Assert.Equal("Jane Mary", "" & dt.Rows(0).Item(2))
        Assert.Equal("10C", "" & dt.Rows(0).Item(7))
        f = open_students()
        Try
            Assert.Equal("", f.txtFamilyname.Text)
            pick(f, "O'Brien")
            Assert.Equal("O'Brien", f.txtFamilyname.Text)
            Assert.Equal("Jane Mary", f.txtFirstnames.Text)
            Assert.Equal("10", f.txtYear.Text)
            Assert.Equal("10C", f.txtClass.Text)
            Assert.Equal("9000042", f.lblSMSNumber.Text)
            Assert.Equal("9000042", fi.modFI.get_default("Max SMS"))
            ' Adding after viewing a student makes a second student, with the next number.
            raise(f, "cmdAdd_Click")
            type_in(f, f.txtFamilyname, "Aaron")
            Assert.Equal("9000043", f.lblSMSNumber.Text)
            Assert.Equal("Aaron", f.vsfStudents.Cell(1, 2).Text)
            Assert.Equal("O'Brien", f.vsfStudents.Cell(2, 2).Text)
        Finally
            f.Close()
        End Try
        Assert.Equal("O'Brien Jane Mary 10C", String.Join(" ", query("Select [Family name],[First names],[Class] from [Students] where [SMS Number]=?", "9000042").Rows(0).ItemArray))
    End Sub

    ' Issue 10: the boxes that had no saving handler.
    <Fact>
    Public Sub Gender_phone_address_password_year7_and_notes_are_saved_and_shown_again()
        new_data()
        ' A year-7 list, as the list's selection dialog stores it.
        query("Insert Into [Students] ([Family name],[First names],[SMS Number],[Yearlevel],[Interests7]) Values (?,?,?,?,?)", "Ngata", "Aroha", "9000001", "7", "Music|Sport|")
        Dim f As fi.frmFIStudents = open_students()
        Try
            pick(f, "Ngata")
            Assert.Equal({"Music", "Sport"}, f.lstInterests7.Items.Cast(Of String)().ToArray())
            type_in(f, f.cmbGender, "Female")
            type_in(f, f.txtCellphone, "021 555 123")
            type_in(f, f.txtAddress1, "12 Kauri Road", "txtAddress_LostFocus")
            type_in(f, f.txtAddress2, "Riverside")
            type_in(f, f.txtPassword, "kiwi42")
            type_in(f, f.txtQualities7, "Patient")
            type_in(f, f.txtIdeas7, "Vet nurse")
            type_in(f, f.rtbGeneralNotes, "Met caregivers")
            ' Text typed into the year-9 achievements box that matches no achievement saves nothing.
            f.cmbAch9.Text = "S"
        Finally
            f.Close()
        End Try
        Dim dt As DataTable = query("Select * from [Students]")
        Assert.Equal(1, dt.Rows.Count)
        Dim sEnc As String = "" & dt.Rows(0).Item(12)
        Assert.NotEqual("kiwi42", sEnc)
        Assert.Equal("kiwi42", fi.modFI.decode_password(sEnc))
        Assert.Equal("", "" & dt.Rows(0).Item("Achievements9"))
        f = open_students()
        Try
            pick(f, "Ngata")
            Assert.Equal("Female", f.cmbGender.Text)
            Assert.Equal("021 555 123", f.txtCellphone.Text)
            Assert.Equal("12 Kauri Road", f.txtAddress1.Text)
            Assert.Equal("Riverside", f.txtAddress2.Text)
            Assert.Equal("kiwi42", f.txtPassword.Text)
            Assert.Equal(sEnc, f.lblPassword.Text)
            Assert.Equal("Patient", f.txtQualities7.Text)
            Assert.Equal("Vet nurse", f.txtIdeas7.Text)
            Assert.Equal("Met caregivers", f.rtbGeneralNotes.Text)
            Assert.Equal("Aroha", f.txtFirstnames.Text)
        Finally
            f.Close()
        End Try
    End Sub

    ' The search closed with its Cancel button leaves the open student as the one edited.
    <Fact>
    Public Sub A_search_cancelled_without_a_choice_leaves_the_open_student_to_be_edited()
        new_data()
        run("Insert Into [Students] ([Family name],[First names],[SMS Number],[Yearlevel]) Values (?,?,?,?)", "Ngata", "Aroha", "9000001", "11")
        Dim f As fi.frmFIStudents = open_students()
        Try
            pick(f, "Ngata")
            Dim s As fi.frmFISearch = fi.My.MyProject.Forms.frmFISearch
            AddHandler s.Shown, Sub() raise(s, "Button1_Click")
            raise(f, "Button8_Click")
            type_in(f, f.txtFirstnames, "Mere")
        Finally
            f.Close()
        End Try
        Dim dt As DataTable = query("Select [First names] from [Students]")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Mere", "" & dt.Rows(0).Item(0))
    End Sub

    ' "Update students from Kamar" with a student open on the screen. Each student of
    ' selbetor.csv gets its own options from studentoptions.csv; the student on the screen, not in
    ' the file (so listed as a leaver and kept), keeps its SMS number and options.
    <Fact>
    Public Sub A_Kamar_update_with_a_student_open_gives_each_imported_student_its_own_options_and_the_Subjects_Import_the_open_students()
        Dim sFolder As String = new_data()
        run("Insert Into [Students] ([Family name],[First names],[SMS Number],[NSID],[Yearlevel],[Yr11opts],[Yr12opts]) Values (?,?,?,?,?,?,?)", "Hill", "Tom", "9000002", "222", "12", "|Science~", "|Mathematics~")
        run("Insert Into [Students] ([Family name],[First names],[SMS Number],[NSID],[Yearlevel]) Values (?,?,?,?,?)", "Ngata", "Aroha", "9000001", "111", "11")
        File.WriteAllLines(Path.Combine(sFolder, "selbetor.csv"), {"S,9000001,111,x,Ngata,,Aroha,,Aroha,11A,,x,11", "S,9000003,333,x,Tipene,,Wiremu,,Wiremu,10B,,x,10"})
        File.WriteAllLines(Path.Combine(sFolder, "studentoptions.csv"), {"S,B1003,Chan,,MAT-12", "9000001,Ngata,Aroha,MAT-1;SCI-2", "S,9000003,Tipene,Wiremu,CHE-1", "S,9000002,Hill,Tom,PHY-1"})
        fi.modFI.bKamar = True
        Dim l As fi.frmFILeavers = fi.My.MyProject.Forms.frmFILeavers
        AddHandler l.Shown, Sub() raise(l, "cmdCancel_Click")
        Dim f As fi.frmFIStudents = open_students()
        Try
            pick(f, "Hill")
            raise(f, "cmdImport_Click")
            ' The Subjects page's Import button brings in the open student's S-line.
            pick(f, "Hill")
            raise(f, "cmdImp12opts_Click")
        Finally
            fi.modFI.bKamar = False
            f.Close()
        End Try
        Dim opts As Func(Of String, String) = Function(s) String.Join(" ", query("Select [SMS Number],[Yr10opts],[Yr11opts],[Yr12opts] from [Students] where [Family name] = ?", s).Rows(0).ItemArray)
        Assert.Equal("9000002  |Science~ |Science~", opts("Hill"))
        Assert.Equal("9000001  |Mathematics~|Science~ ", opts("Ngata"))
        Assert.Equal("9000003 |Science~  ", opts("Tipene"))
    End Sub

    ' A selbetor.csv of plain rows (SMS number first, no record-type letter) updates the student
    ' with that SMS number, keeping its logon. Commas inside a quoted field don't split it.
    <Fact>
    Public Sub A_Kamar_update_from_plain_rows_updates_the_student_with_the_same_SMS_number_and_keeps_its_logon()
        Dim sFolder As String = new_data()
        run("Insert Into [Students] ([Family name],[First names],[SMS Number],[Yearlevel],[Logon]) Values (?,?,?,?,?)", "Ngata", "Aroha", "9000001", "11", "angata")
        File.WriteAllLines(Path.Combine(sFolder, "selbetor.csv"), {"9000001,Ngata,""x, y, z"",Aroha,Aroha,11A,,,11"})
        fi.modFI.bKamar = True
        Dim l As fi.frmFILeavers = fi.My.MyProject.Forms.frmFILeavers
        AddHandler l.Shown, Sub() raise(l, "cmdCancel_Click")
        Dim f As fi.frmFIStudents = open_students()
        Try
            raise(f, "cmdImport_Click")
        Finally
            fi.modFI.bKamar = False
            f.Close()
        End Try
        Dim dt As DataTable = query("Select [Class],[Logon] from [Students]")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("11A angata", String.Join(" ", dt.Rows(0).ItemArray))
    End Sub

    ' The CV export writes each goal's fields on their own lines, Year 14's as the other years'.
    <Fact>
    Public Sub CV_export_lists_each_year_14_goal_field_on_its_own_line()
        Dim sFolder As String = new_data()
        run("Insert Into [Students] ([Family name],[First names],[Yearlevel],[Goals14]) Values (?,?,?,?)", "Hill", "Tom", "14", "01/02/2026|Get a part-time job|01/06/2026||Going well" & ChrW(241))
        Dim f As fi.frmFIStudents = open_students()
        Try
            pick(f, "Hill")
            f.sfd1.InitialDirectory = sFolder
            answer("Save")
            answer("OK")
            raise(f, "cmdExport4CV_Click")
        Finally
            f.Close()
        End Try
        Dim sText As String = File.ReadAllText(Path.Combine(sFolder, "hillt.txt"))
        Assert.Contains("Year 14 Goals : " & vbCrLf & vbCrLf & "   Date 01/02/2026" & vbCrLf & "   Goal Get a part-time job" & vbCrLf, sText)
    End Sub
End Class
