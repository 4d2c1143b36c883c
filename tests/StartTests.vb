' The start: the splash's logon runs test_structure on the copied fibase and opens the main window.
Public Class StartTests
    <Fact>
    Public Sub Logon_brings_the_database_up_to_date_and_opens_the_main_window()
        new_data_folder()
        Dim splash As fi.frmFISplash = fi.My.MyProject.Forms.frmFISplash
        splash.txtLogon.Text = "ENTRY"
        splash.txtPassword.Text = "WORS"
        raise(splash, "cmdEnter_Click")
        Dim main As fi.frmFIMain = fi.My.MyProject.Forms.frmFIMain
        Try
            Assert.True(main.Visible)
            Assert.Contains("User : " & fi.modFI.sUsername, main.Text)
            ' Every step of test_structure is recorded, so a second logon runs none again.
            Dim iDone As Integer = query("Select * from [Structests]").Rows.Count
            Assert.True(iDone > 20)
            fi.modFI.test_structure(fi.modFI.dbname)
            Assert.Equal(iDone, query("Select * from [Structests]").Rows.Count)
            ' Columns that the steps add, in the positions the code reads them by.
            Dim dt As DataTable = query("Select * from [Students]")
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
        Dim lRec As Long = -999
        fi.modFI.sDetails(1) = "1001"
        fi.modFI.sDetails(2) = "O'Brien"
        fi.modFI.sDetails(3) = "Jane"
        Dim wda As New fi.WDABase
        wda.save_student(lRec, "[SMS Number],[Family name],[First names]")
        wda.Dispose()
        Assert.True(lRec > 0)
        fi.modFI.sDetails(2) = "Brown"
        wda = New fi.WDABase
        wda.save_student(lRec, "[Family name]")
        wda.Dispose()
        wda = New fi.WDABase
        Assert.Equal("Brown", wda.retrieve_student_data(lRec, 1))
        Assert.Equal("1001", wda.retrieve_student_data(lRec, 4))
        wda.Dispose()
    End Sub
End Class
