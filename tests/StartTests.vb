' The start: the splash's logon runs test_structure on the copied fibase and opens the main window.
Public Class StartTests
    <Fact>
    Public Sub Logon_brings_the_database_up_to_date_and_opens_the_main_window()
        ' Unlike the other tests, this one starts from a data folder instead of new_database, so
        ' the logon itself brings the database up to date.
        new_data_folder()
        Dim splash As fi.frmFISplash = fi.My.MyProject.Forms.frmFISplash
        splash.txtLogon.Text = "ENTRY"
        splash.txtPassword.Text = "WORS"
        raise(splash, "cmdEnter_Click")
        Dim main As fi.frmFIMain = fi.My.MyProject.Forms.frmFIMain
        ' The Try begins once both forms are held, so the Finally closes them whichever assertion
        ' fails.
        Try
            Assert.True(main.Visible)
            Assert.Contains("User : " & fi.modFI.sUsername, main.Text)
            ' Every step of test_structure is recorded, so a second logon runs none again.
            Dim iDone As Integer = query("Select * from [Structests]").Rows.Count
            Assert.True(iDone > 20)
            ' A second run on the same database must leave the count of recorded steps unchanged.
            fi.modFI.test_structure(fi.modFI.dbname)
            Assert.Equal(iDone, query("Select * from [Structests]").Rows.Count)
            ' Work experiences of an older version are all copied to [Experiences2], those with no
            ' employer too.
            run("Insert Into [Experiences] ([Student ID],[Year],[Title],[Employer ID]) Values (?,?,?,?)", 5, "11", "Vet clinic", 3)
            run("Insert Into [Experiences] ([Student ID],[Year],[Title]) Values (?,?,?)", 6, "12", "Farm")
            ' Dropping [Experiences2] and deleting the check_experiences record lets only that
            ' step run again on the next call; both inserted rows, including the one with no
            ' [Employer ID], must reach [Experiences2].
            run("Drop Table [Experiences2]")
            run("Delete from [Structests] where [Title] = ?", "check_experiences")
            fi.modFI.test_structure(fi.modFI.dbname)
            Assert.Equal(2, query("Select * from [Experiences2]").Rows.Count)
            ' Columns that the steps add, in the positions the code reads them by.
            Dim dt As DataTable = query("Select * from [Students]")
            ' These are fixed column positions, so any added or reordered column before them
            ' breaks these checks.
            Assert.Equal("Medical", dt.Columns(130).ColumnName)
            Assert.Equal("NCEACalc", dt.Columns(145).ColumnName)
            Assert.Equal("StudentRight", dt.Columns(151).ColumnName)
            Assert.Equal(0, query("Select * from [Employers]").Rows.Count)
        Finally
            main.Close()
            splash.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_saved_student_is_read_back_by_a_new_connection()
        new_database()
        ' save_student is expected to replace the negative lRec with a positive record number; the
        ' second call reuses that number to update the same row.
        Dim lRec As Long = -999
        fi.modFI.sDetails(1) = "1001"
        ' The apostrophe checks that a quote in a name is stored and read back.
        fi.modFI.sDetails(2) = "O'Brien"
        fi.modFI.sDetails(3) = "Jane"
        Dim wda As New fi.WDABase
        wda.save_student(lRec, "[SMS Number],[Family name],[First names]")
        wda.Dispose()
        Assert.True(lRec > 0)
        fi.modFI.sDetails(2) = "Brown"
        wda = New fi.WDABase
        ' Only [Family name] is listed, so the [SMS Number] from the first save must survive, as
        ' the check on column 4 shows.
        wda.save_student(lRec, "[Family name]")
        wda.Dispose()
        ' A new WDABase reads through a fresh connection, so the values must have reached the
        ' database.
        wda = New fi.WDABase
        Assert.Equal("Brown", wda.retrieve_student_data(lRec, 1))
        Assert.Equal("1001", wda.retrieve_student_data(lRec, 4))
        wda.Dispose()
    End Sub

    <Fact>
    Public Sub Each_button_of_the_main_window_opens_its_screen()
        new_database()
        ' An events list is saved so no screen stops to ask for one in a message box.
        fi.modFI.save_default("Events", "Work day|")
        fi.modFI.sUsername = "Selbetor Software"
        fi.modFI.sRights = StrDup(100, "1")
        Dim main As fi.frmFIMain = fi.My.MyProject.Forms.frmFIMain
        main.Show()
        Try
            ' Each entry pairs a handler with the Name of the MDI child it must show, split on
            ' "|".
            For Each sButton As String In {"cmdStudents_Click|frmFIStudents", "Button4_Click|frmFIPrints", "cmdConfiguration_Click|frmFIConfig", "cmdSchedule_Click|frmFISchedule", "cmdUtilities_Click|frmFIUtils", "cmdSearch_Click|frmFIFinder", "cmdWebsites_Click|frmFIWebs", "cmdCalendar_Click|frmFICalendar"}
                Dim s() As String = sButton.Split("|"c)
                raise(main, s(0))
                ' DoEvents lets pending window messages run so the child is visible before the
                ' check.
                Application.DoEvents()
                Assert.Contains(main.MdiChildren, Function(f) f.Name = s(1) And f.Visible)
            Next
        Finally
            main.Close()
            ' Clearing the default instance makes the next test get a new main window.
            fi.My.MyProject.Forms.frmFIMain = Nothing
        End Try
    End Sub
End Class
