' Lets the user pick a stored document and the students or employers it is printed for, then
' prints one letter per chosen recipient. Picking a document in lstDocs loads its RTF into rtbDoc
' and into rtb1 and rtb2 on frmFIMain, sets iFormat from its orientation, and fills grdStudents
' with students or employers. A row of grdStudents counts as selected only while its column 1 back
' colour is LightBlue, and the year check boxes hide rows by setting their height to 0.
' cmdProcPrint_Click goes through the LightBlue rows and calls generate_document_main once per
' letter, using the form fields bDocstarted and iFormat, with rtb2 kept as the template.
Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills grdData and grdTables as two-column lists. Column 0 has width 0 and holds a numeric
    ''' code; column 1 shows the label. The codes do not follow row order (row 10 has 415 and row 15
    ''' has 410), so any lookup must go by the code and not by the row. "Current date" with code 92
    ''' is in both grids.
    ''' </summary>
    Private Sub load_employer_fields()
        With grdData
            ' Clears every cell of the grid at its current size before the column and row counts
            ' are changed.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 2
            .Column(0).Width = 0
            .ExtendLastCol = True
            ' Shrinking to one row and giving row 0 a height of 0 hides the header. Growing to 44
            ' then leaves rows 1 to 43 for the 43 entries below.
            .Rows = 1
            .Row(0).Height = 0
            .Rows = 44
            .Cell(1, 1).Text = "Employer"
            .Cell(1, 0).Text = "401"
            .Cell(2, 1).Text = "Contact"
            .Cell(2, 0).Text = "402"
            .Cell(3, 1).Text = "Address 1"
            .Cell(3, 0).Text = "403"
            .Cell(4, 1).Text = "Address 2"
            .Cell(4, 0).Text = "404"
            .Cell(5, 1).Text = "Address 3"
            .Cell(5, 0).Text = "405"
            .Cell(6, 1).Text = "Address 4"
            .Cell(6, 0).Text = "406"
            .Cell(7, 1).Text = "Phone"
            .Cell(7, 0).Text = "407"
            .Cell(8, 1).Text = "Cell"
            .Cell(8, 0).Text = "408"
            .Cell(9, 1).Text = "Email"
            .Cell(9, 0).Text = "409"
            .Cell(10, 1).Text = "Website"
            .Cell(10, 0).Text = "415"
            .Cell(11, 1).Text = "Address 1"
            .Cell(11, 0).Text = "411"
            .Cell(12, 1).Text = "Address 2"
            .Cell(12, 0).Text = "412"
            .Cell(13, 1).Text = "Address 3"
            .Cell(13, 0).Text = "413"
            .Cell(14, 1).Text = "Address 4"
            .Cell(14, 0).Text = "414"
            .Cell(15, 1).Text = "Note"
            .Cell(15, 0).Text = "410"
            .Cell(16, 1).Text = "Student surname"
            .Cell(16, 0).Text = "501"
            .Cell(17, 1).Text = "Student first names"
            .Cell(17, 0).Text = "502"
            .Cell(18, 1).Text = "Student preferred name"
            .Cell(18, 0).Text = "503"
            .Cell(19, 1).Text = "Student Address1"
            .Cell(19, 0).Text = "513"
            .Cell(20, 1).Text = "Student Address2"
            .Cell(20, 0).Text = "514"
            .Cell(21, 1).Text = "Student Address3"
            .Cell(21, 0).Text = "515"
            .Cell(22, 1).Text = "Student Address4"
            .Cell(22, 0).Text = "516"
            .Cell(23, 1).Text = "Student Postcode"
            .Cell(23, 0).Text = "517"
            .Cell(24, 1).Text = "Student Home phone"
            .Cell(24, 0).Text = "518"
            .Cell(25, 1).Text = "Student Cell phone"
            .Cell(25, 0).Text = "519"
            .Cell(26, 1).Text = "Student Email"
            .Cell(26, 0).Text = "520"
            .Cell(27, 1).Text = "Emergency contact"
            .Cell(27, 0).Text = "606"
            .Cell(28, 1).Text = "Emergency Phone"
            .Cell(28, 0).Text = "522"
            .Cell(29, 1).Text = "Emergency Mobile"
            .Cell(29, 0).Text = "524"
            .Cell(30, 1).Text = "Emergency Relationship"
            .Cell(30, 0).Text = "646"
            .Cell(31, 1).Text = "Doctor"
            .Cell(31, 0).Text = "648"
            .Cell(32, 1).Text = "Doctor phone"
            .Cell(32, 0).Text = "649"
            .Cell(33, 1).Text = "Medical Notes"
            .Cell(33, 0).Text = "630"
            .Cell(34, 1).Text = "Experience"
            .Cell(34, 0).Text = "703"
            .Cell(35, 1).Text = "Student year"
            .Cell(35, 0).Text = "702"
            .Cell(36, 1).Text = "Category"
            .Cell(36, 0).Text = "704"
            .Cell(37, 1).Text = "Start date"
            .Cell(37, 0).Text = "706"
            .Cell(38, 1).Text = "End Date"
            .Cell(38, 0).Text = "707"
            .Cell(39, 1).Text = "Hours per week"
            .Cell(39, 0).Text = "708"
            .Cell(40, 1).Text = "Weeks"
            .Cell(40, 0).Text = "709"
            .Cell(41, 1).Text = "Times note"
            .Cell(41, 0).Text = "710"
            .Cell(42, 1).Text = "Comment"
            .Cell(42, 0).Text = "711"
            .Cell(43, 1).Text = "Current date"
            .Cell(43, 0).Text = "92"

        End With

        ' Same layout as grdData. Setting 11 rows gives rows 1 to 10 for the ten entries.
        With grdTables
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 2
            .Column(0).Width = 0
            .ExtendLastCol = True
            .Rows = 1
            .Row(0).Height = 0
            .Rows = 11
            .Cell(1, 1).Text = "Logo on the left"
            .Cell(1, 0).Text = "95"
            .Cell(2, 1).Text = "Logo in the centre"
            .Cell(2, 0).Text = "94"
            .Cell(3, 1).Text = "Logo on the right"
            .Cell(3, 0).Text = "93"
            .Cell(4, 1).Text = "Tick box left"
            .Cell(4, 0).Text = "99"
            .Cell(5, 1).Text = "Tick box centre"
            .Cell(5, 0).Text = "98"
            .Cell(6, 1).Text = "Tick box right"
            .Cell(6, 0).Text = "97"
            .Cell(7, 1).Text = "New page"
            .Cell(7, 0).Text = "96"
            .Cell(8, 1).Text = "Current date"
            .Cell(8, 0).Text = "92"
            .Cell(9, 1).Text = "Personal Qualities table"
            .Cell(9, 0).Text = "201"
            .Cell(10, 1).Text = "Vocation details table"
            .Cell(10, 0).Text = "202"

        End With


    End Sub
    ''' <summary>
    ''' Runs when focus leaves the editor, and only while a document row is current (iDocrow is not
    ''' -1). The edited RTF goes into column 3 of grdDocs before load_docdetails is called and
    ''' before save_document receives lDocrec and the bracketed name "[Contents]".
    ''' </summary>
    Private Sub rtbDoc_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbDoc.Leave
        If iDocrow > -1 Then
            grdDocs.Cell(iDocrow, 3).Text = rtbDoc.Rtf
            load_docdetails()

            Dim UDA As New WDABase
            UDA.save_document(lDocrec, "[Contents]")
            UDA.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Deletes by title and not by record ID, so every [Documents] row with the same title is
    ''' removed. With an empty title nothing runs and a message is shown.
    ''' </summary>
    Private Sub cmdDeldoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeldoc.Click
        If txtTitle.Text <> "" Then
            Dim sResponse As Integer
            Dim UDA As WDABase

            sResponse = MsgBox("Are you sure that you wish to delete the document : " & txtTitle.Text, MsgBoxStyle.YesNo)
            ' 6 is the value of MsgBoxResult.Yes, so only a Yes answer goes on to the delete.
            If sResponse = 6 Then
                UDA = New WDABase
                ' The title is passed through twinapostrophes before it is placed inside the
                ' quoted SQL literal.
                UDA.SQL = "Delete * from [Documents] where [Title] = '" & twinapostrophes(txtTitle.Text) & "'"
                UDA.InitialiseCommand()
                UDA.ExecuteStoredProcedure()

                UDA.Dispose()

                ' Reloads the document list so the deleted title no longer appears in it.
                load_documents()
            End If

        Else
            MsgBox("No document currently selected")
        End If
    End Sub

    ''' <summary>
    ''' Switches the form into document printing mode. It resets the other buttons with
    ''' clear_buttons, sets iPurpose to -1, highlights this button and shows tab 7.
    ''' </summary>
    Private Sub cmdDocPrinting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDocPrinting.Click
        clear_buttons()
        iPurpose = -1
        cmdDocPrinting.ForeColor = Color.White
        cmdDocPrinting.BackColor = Color.FromArgb(255, 0, 105, 255)
        TabControl1.SelectedIndex = 7
        Label1.Text = "Document Printing"

        load_documents()
        ' Lets pending window messages run, so the refreshed list can paint before grdStudents is
        ' reset for students.
        Application.DoEvents()
        setup_grdstudents("Students")

    End Sub

    ''' <summary>
    ''' Loads the chosen document by title. The columns are read by position: 0 is the record ID, 1
    ''' the title, 2 the recipient type, 3 the RTF and 7 the orientation. If no row matches, no
    ''' field is changed, but lstStudents has already been emptied.
    ''' </summary>
    Private Sub lstDocs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDocs.Click
        If lstDocs.SelectedIndex > -1 Then
            Dim dtTEMP As DataTable
            Dim UDA As WDABase

            sDocument = lstDocs.SelectedItem
            lstStudents.Items.Clear()

            Cursor.Current = Cursors.WaitCursor

            UDA = New WDABase
            UDA.OpenConnection()
            UDA.SQL = "Select * from [Documents] where [Title] = '" & twinapostrophes(lstDocs.SelectedItem) & "'"
            UDA.InitialiseCommand()
            UDA.InitialiseDataAdapter()

            dtTEMP = New DataTable
            UDA.FillDataTable(dtTEMP)
            If dtTEMP.Rows.Count > 0 Then
                ' bLoading stays True while the title, editors and option buttons are set, and is
                ' set back to False once they are done.
                bLoading = True
                iType = 0
                lDocrec = Val("" & dtTEMP.Rows(0).Item(0).ToString)


                txtTitle.Text = "" & dtTEMP.Rows(0).Item(1).ToString
                iType = 0
                Label16.Visible = True
                Label17.Visible = True
                Panel10.Refresh()

                ' The same RTF goes into both editors on frmFIMain. rtb2 keeps the unchanged
                ' template, and cmdProcPrint_Click copies it back into rtb1 before each letter.
                My.Forms.frmFIMain.rtb1.Rtf = "" & dtTEMP.Rows(0).Item(3).ToString
                My.Forms.frmFIMain.rtb2.Rtf = "" & dtTEMP.Rows(0).Item(3).ToString

                rtbDoc.Rtf = "" & dtTEMP.Rows(0).Item(3).ToString

                ' A stored 0 selects portrait. Any other number, including the 0 that Val returns
                ' for non-numeric text, has this meaning: non-zero selects landscape. iFormat is
                ' later passed to setup_printer.
                iFormat = Val("" & dtTEMP.Rows(0).Item(7).ToString)
                If iFormat = 0 Then
                    optPortrait.Checked = True
                Else
                    optLandscape.Checked = True
                End If


                ' Only the exact text "Student" loads the student list. Any other value, including
                ' an empty one, loads employers.
                If "" & dtTEMP.Rows(0).Item(2) = "Student" Then
                    load_students()
                    optStudent.Checked = True
                Else
                    load_employers()
                    optEmployer.Checked = True

                End If

                bLoading = False
            End If

            dtTEMP.Dispose()
            UDA.CloseConnection()
            UDA.Dispose()
        End If

        ' Runs whether or not an item was selected.
        Cursor.Current = Cursors.Arrow

    End Sub
    ''' <summary>
    ''' Resets grdStudents for students, then adds one row per student in family name and first
    ''' names order. The columns are: 0 ID, 1 display name, 2 year level, 3 class, 4 SMS number, 5
    ''' NSID. Columns 4 and 5 are hidden but are read by cmdProcPrint_Click.
    ''' </summary>
    Public Sub load_students()

        setup_grdstudents("Students")
        Dim dtTEMP As DataTable
        Dim UDA As WDABase
        Dim row As Integer

        UDA = New WDABase
        UDA.OpenConnection()
        UDA.SQL = "Select [ID], [Family name], [First names], [Yearlevel], [Class], [SMS Number], [NSID] from [Students] order by [Family name], [First names]"
        UDA.InitialiseCommand()
        UDA.InitialiseDataAdapter()

        dtTEMP = New DataTable
        UDA.FillDataTable(dtTEMP)
        If dtTEMP.Rows.Count > 0 Then
            Dim sTemp As String
            With dtTEMP
                For row = 0 To .Rows.Count - 1
                    ' Family name X with first names Y gives "X, Y". An empty first names field
                    ' leaves just "X", with no comma.
                    sTemp = "" & .Rows(row).Item(1)
                    If "" & .Rows(row).Item(2) <> "" Then
                        sTemp = sTemp & ", " & .Rows(row).Item(2)
                    End If
                    ' Each record adds one row at the bottom. Data therefore starts at row 1,
                    ' after the hidden header row 0.
                    grdStudents.Rows = grdStudents.Rows + 1
                    grdStudents.Cell(grdStudents.Rows - 1, 0).Text = "" & .Rows(row).Item(0).ToString
                    grdStudents.Cell(grdStudents.Rows - 1, 1).Text = sTemp
                    grdStudents.Cell(grdStudents.Rows - 1, 2).Text = "" & .Rows(row).Item(3).ToString
                    grdStudents.Cell(grdStudents.Rows - 1, 3).Text = "" & .Rows(row).Item(4).ToString
                    grdStudents.Cell(grdStudents.Rows - 1, 4).Text = "" & .Rows(row).Item(5).ToString
                    grdStudents.Cell(grdStudents.Rows - 1, 5).Text = "" & .Rows(row).Item(6).ToString
                Next
            End With

        End If

        UDA.Dispose()
    End Sub
    ''' <summary>
    ''' Resets grdStudents for employers and adds one row per employer, sorted by name: column 0 is
    ''' the ID and column 1 the name. Columns 2 to 5 stay empty, so year filtering in
    ''' show_selected_years hides every employer row while any year box is checked.
    ''' </summary>
    Public Sub load_employers()

        setup_grdstudents("Employers")
        Dim dtTEMP As DataTable
        Dim UDA As WDABase
        Dim row As Integer

        UDA = New WDABase
        UDA.OpenConnection()
        UDA.SQL = "Select [ID], [Employer] from [Employers] order by [Employer]"
        UDA.InitialiseCommand()
        UDA.InitialiseDataAdapter()

        dtTEMP = New DataTable
        UDA.FillDataTable(dtTEMP)
        If dtTEMP.Rows.Count > 0 Then
            With dtTEMP
                For row = 0 To .Rows.Count - 1
                    grdStudents.Rows = grdStudents.Rows + 1
                    grdStudents.Cell(grdStudents.Rows - 1, 0).Text = "" & .Rows(row).Item(0).ToString
                    grdStudents.Cell(grdStudents.Rows - 1, 1).Text = "" & .Rows(row).Item(1).ToString
                Next
            End With

        End If

        dtTEMP.Dispose()
        UDA.Dispose()
    End Sub
    ''' <summary>
    ''' Clears grdStudents and sets up six columns with the header row and the ID column hidden.
    ''' "Students" shows the name, year and class at widths 140, 30 and 70. Any other value shows
    ''' only the name at width 240. Columns 4 and 5 are always hidden.
    ''' </summary>
    Private Sub setup_grdstudents(ByVal swhich As String)
        With grdStudents
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Rows = 1
            .Row(0).Height = 0
            .Cols = 6
            .Column(0).Width = 0
            If swhich = "Students" Then
                .Column(1).Width = 140
                .Column(2).Width = 30
                .Column(3).Width = 70
            Else
                .Column(1).Width = 240
                .Column(2).Width = 0
                .Column(3).Width = 0
            End If
            .Column(4).Width = 0
            .Column(5).Width = 0

        End With
    End Sub
    ''' <summary>
    ''' The selection state is the back colour of column 1: LightBlue means selected. A click in
    ''' column 3, the class, sets every row with the same class text to one state. That state is
    ''' decided by the clicked row: White turns them all LightBlue, and LightBlue turns them all
    ''' White. The loop ignores row height, so hidden rows change too. A click in any other column
    ''' toggles only that row.
    ''' </summary>
    Private Sub grdStudents_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles grdStudents.Click
        Dim iRow As Integer
        Dim jRow As Integer
        Dim iCol As Integer
        Dim bSelect As Boolean
        Dim sTemp As String

        iRow = grdStudents.MouseRow
        iCol = grdStudents.MouseCol

        If iRow > -1 Then
            If iCol = 3 Then
                sTemp = grdStudents.Cell(iRow, iCol).Text
                If grdStudents.Cell(iRow, 1).BackColor = Color.LightBlue Then
                    bSelect = False
                Else
                    bSelect = True
                End If
                For jRow = 1 To grdStudents.Rows - 1
                    If grdStudents.Cell(jRow, 3).Text = sTemp Then
                        If bSelect = True Then
                            grdStudents.Cell(jRow, 1).BackColor = Color.LightBlue
                        Else
                            grdStudents.Cell(jRow, 1).BackColor = Color.White
                        End If
                    End If
                Next
            Else

                If grdStudents.Cell(iRow, 1).BackColor = Color.White Then
                    grdStudents.Cell(iRow, 1).BackColor = Color.LightBlue
                    ' In employer mode lstStudents is rebuilt on both select and deselect, so it
                    ' always reflects the employers currently selected. In student mode a
                    ' selection hides the list and its label.
                    If optEmployer.Checked Then
                        check_students(iRow, Val(grdStudents.Cell(iRow, 0).Text))
                    Else
                        Label28.Visible = False
                        lstStudents.Visible = False
                    End If

                Else
                    grdStudents.Cell(iRow, 1).BackColor = Color.White
                    If optEmployer.Checked Then
                        check_students(iRow, Val(grdStudents.Cell(iRow, 0).Text))
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds lstStudents from every LightBlue row of grdStudents, reading the employer ID from
    ''' column 0. For each [Experiences2] row of that employer, it looks up the student from item 1
    ''' and adds "family, preferred / employer / item 3(item 0)". The trailing number in brackets,
    ''' the [Experiences2] ID, is what cmdProcPrint_Click reads back.
    ''' </summary>
    Private Sub check_students(ByVal irow As Integer, ByVal lEmprec As Long)
        Dim iGridRow As Integer
        Dim sStudent As String
        Dim sEmprec As String
        Dim dtTEMP As DataTable
        Dim dtTEMP2 As DataTable
        Dim UDA As WDABase
        Dim iphone As Integer
        Dim UDA2 As WDABase

        lstStudents.Items.Clear()
        For iGridRow = 1 To grdStudents.Rows - 1
            If grdStudents.Cell(iGridRow, 1).BackColor = Color.LightBlue Then
                sStudent = grdStudents.Cell(iGridRow, 1).Text
                sEmprec = grdStudents.Cell(iGridRow, 0).Text

                UDA = New WDABase
                UDA.OpenConnection()
                ' The ID comes straight from the hidden column 0 text.
                UDA.SQL = "Select * from [Experiences2] where [Employer ID] = " & sEmprec
                UDA.InitialiseCommand()
                UDA.InitialiseDataAdapter()

                dtTEMP = New DataTable
                UDA.FillDataTable(dtTEMP)
                If dtTEMP.Rows.Count > 0 Then
                    ' The panel and list are shown only when an employer has at least one
                    ' experience row. This method never hides them again.
                    Panel15.Visible = True
                    lstStudents.Visible = True
                    For iphone = 0 To dtTEMP.Rows.Count - 1
                        UDA2 = New WDABase
                        UDA2.OpenConnection()
                        UDA2.SQL = "Select [Family name], [Preferred name] from [Students] where [ID] = " & dtTEMP.Rows(iphone).Item(1)
                        UDA2.InitialiseCommand()
                        UDA2.InitialiseDataAdapter()

                        dtTEMP2 = New DataTable
                        UDA2.FillDataTable(dtTEMP2)
                        If dtTEMP2.Rows.Count > 0 Then
                            ' An experience whose student ID matches no [Students] row adds no
                            ' entry.
                            lstStudents.Items.Add("" & dtTEMP2.Rows(0).Item(0) & ", " & "" & dtTEMP2.Rows(0).Item(1) & " / " & sStudent & " / " & dtTEMP.Rows(iphone).Item(3) & "(" & dtTEMP.Rows(iphone).Item(0) & ")")
                        End If

                        dtTEMP2.Dispose()
                        UDA2.CloseConnection()
                        UDA2.Dispose()
                    Next

                End If
                dtTEMP.Dispose()
                UDA.Dispose()
            End If
        Next iGridRow


    End Sub
    ''' <summary>
    ''' Each of the eight year check boxes only re-applies the filter.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        show_selected_years()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        show_selected_years()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        show_selected_years()
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        show_selected_years()
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        show_selected_years()
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        show_selected_years()
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        show_selected_years()
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        show_selected_years()
    End Sub
    ''' <summary>
    ''' If no box is checked, every row gets height 20. Otherwise a row keeps height 20 only when
    ''' its column 2 text matches a checked box: CheckBox1 to CheckBox8 stand for "7" to "14". For
    ''' example, with only CheckBox3 checked, only rows with level "9" stay visible. Rows with any
    ''' other level text, including empty, get height 0.
    ''' </summary>
    Private Sub show_selected_years()

        Dim iRow As Integer
        Dim iTotal As Integer
        Dim sLevel As String

        If CheckBox1.Checked Then
            iTotal = iTotal + 1
        End If
        If CheckBox2.Checked Then
            iTotal = iTotal + 1
        End If
        If CheckBox3.Checked Then
            iTotal = iTotal + 1
        End If
        If CheckBox4.Checked Then
            iTotal = iTotal + 1
        End If
        If CheckBox5.Checked Then
            iTotal = iTotal + 1
        End If
        If CheckBox6.Checked Then
            iTotal = iTotal + 1
        End If
        If CheckBox7.Checked Then
            iTotal = iTotal + 1
        End If
        If CheckBox8.Checked Then
            iTotal = iTotal + 1
        End If

        Cursor.Current = Cursors.WaitCursor

        ' Height 20 marks a visible row and height 0 a hidden one. cmdSelect_Click relies on this:
        ' it only changes rows whose height is exactly 20.
        For iRow = 1 To grdStudents.Rows - 1
            If iTotal = 0 Then
                grdStudents.Row(iRow).Height = 20
            Else
                sLevel = grdStudents.Cell(iRow, 2).Text

                If sLevel = "7" Then
                    If CheckBox1.Checked Then
                        grdStudents.Row(iRow).Height = 20
                    Else
                        grdStudents.Row(iRow).Height = 0
                    End If
                ElseIf sLevel = "8" Then
                    If CheckBox2.Checked Then
                        grdStudents.Row(iRow).Height = 20
                    Else
                        grdStudents.Row(iRow).Height = 0
                    End If
                ElseIf sLevel = "9" Then
                    If CheckBox3.Checked Then
                        grdStudents.Row(iRow).Height = 20
                    Else
                        grdStudents.Row(iRow).Height = 0
                    End If
                ElseIf sLevel = "10" Then
                    If CheckBox4.Checked Then
                        grdStudents.Row(iRow).Height = 20
                    Else
                        grdStudents.Row(iRow).Height = 0
                    End If
                ElseIf sLevel = "11" Then
                    If CheckBox5.Checked Then
                        grdStudents.Row(iRow).Height = 20
                    Else
                        grdStudents.Row(iRow).Height = 0
                    End If
                ElseIf sLevel = "12" Then
                    If CheckBox6.Checked Then
                        grdStudents.Row(iRow).Height = 20
                    Else
                        grdStudents.Row(iRow).Height = 0
                    End If
                ElseIf sLevel = "13" Then
                    If CheckBox7.Checked Then
                        grdStudents.Row(iRow).Height = 20
                    Else
                        grdStudents.Row(iRow).Height = 0
                    End If
                ElseIf sLevel = "14" Then
                    If CheckBox8.Checked Then
                        grdStudents.Row(iRow).Height = 20
                    Else
                        grdStudents.Row(iRow).Height = 0
                    End If
                Else
                    grdStudents.Row(iRow).Height = 0
                End If
            End If
        Next
        Cursor.Current = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' The button caption holds the toggle state. Only visible rows, those of height 20, are
    ''' selected or cleared, so rows hidden by the year filter keep their colour. Row 0 has height
    ''' 0, so the de-select loop starting at 0 does not touch it.
    ''' </summary>
    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        Dim iRow As Integer

        If cmdSelect.Text = "Select all" Then
            cmdSelect.Text = "De-select all"
            For iRow = 1 To grdStudents.Rows - 1
                If grdStudents.Row(iRow).Height = 20 Then
                    grdStudents.Cell(iRow, 1).BackColor = Color.LightBlue
                End If
            Next
        Else
            cmdSelect.Text = "Select all"
            For iRow = 0 To grdStudents.Rows - 1
                If grdStudents.Row(iRow).Height = 20 Then
                    grdStudents.Cell(iRow, 1).BackColor = Color.White
                End If
            Next
        End If
    End Sub

    Private Sub grdStudents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdStudents.Load

    End Sub

    ''' <summary>
    ''' Prints one letter per LightBlue row of grdStudents. Employer rows can instead give one
    ''' letter per selected lstStudents entry. The first letter of a run starts the print job and
    ''' later letters start with a new page. The job is ended after the loop.
    ''' </summary>
    Private Sub cmdProcPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcPrint.Click
        Dim bPrinting As Boolean = False

        Dim iStudent As Integer
        Dim iPos As Integer
        Dim iStudente As Integer
        Dim lStudentId As Long
        Dim lExpecId As Long
        Dim lDocument As Long

        Dim sStudente As String
        Dim sTemp As String
        Dim sPhone As String
        Dim sNSID As String

        ' A missing selection also gives this message, because Nothing compares equal to "" in
        ' Visual Basic.
        If lstDocs.SelectedItem = "" Then
            MsgBox("No document selected for printing")
            Exit Sub
        End If
        sDocument = ""

        Dim UDA2 As WDABase
        Dim dtTEMP2 As DataTable
        Dim UDA3 As WDABase
        Dim dtTEMP3 As DataTable


        ' sDocument takes the text before the first space of the selected title, so "Work letter"
        ' gives "Work". A title with no space leaves sDocument as "".
        sTemp = lstDocs.SelectedItem
        iPos = InStr(sTemp, " ")
        If iPos > 0 Then
            sDocument = Trim(sLeft(sTemp, iPos - 1))
        End If

        TabControl1.SelectedIndex = 1
        ' Starts at row 0, but the header row is never LightBlue, so only chosen rows print.
        For iStudent = 0 To grdStudents.Rows - 1
            If grdStudents.Cell(iStudent, 1).BackColor = Color.LightBlue Then
                If optStudent.Checked Then      '   Student letter
                    ' Copies the template from rtb2 back into rtb1 before each letter, so every
                    ' letter starts from the stored document.
                    My.Forms.frmFIMain.rtb1.Rtf = My.Forms.frmFIMain.rtb2.Rtf

                    lExpecId = 0
                    lStudentId = Val(grdStudents.Cell(iStudent, 0).Text)
                    sPhone = grdStudents.Cell(iStudent, 4).Text
                    sNSID = grdStudents.Cell(iStudent, 5).Text

                    ' Because bDocstarted is a form field, the first letter of a run skips NewPage
                    ' and each later one adds a page. The local bPrinting makes setup_printer and
                    ' StartDoc run once per click.
                    If bDocstarted = False Then
                        bDocstarted = True
                    Else
                        cpd1.NewPage()
                    End If

                    If bPrinting = False Then
                        setup_printer(cpd1, iFormat)
                        cpd1.StartDoc()
                        bPrinting = True
                    End If

                    ' A student letter passes 0 for both the experience ID and the document
                    ' number, plus the student's NSID and SMS number from the hidden columns.
                    generate_document_main(cpd1, lStudentId, lExpecId, 0, sNSID, sPhone, sDocument, Orientation.Vertical)

                Else        '   Employer letter
                    sStudente = grdStudents.Cell(iStudent, 1).Text
                    lExpecId = Val(grdStudents.Cell(iStudent, 0).Text)

                    lStudentId = 0
                    sPhone = ""
                    sNSID = ""

                    ' If no lstStudents entry is selected, each selected employer gets one letter.
                    ' lExpecId holds the employer ID from column 0, and lStudentId is 0.
                    If lstStudents.SelectedItems.Count = 0 Then
                        My.Forms.frmFIMain.rtb1.Rtf = My.Forms.frmFIMain.rtb2.Rtf

                        If bDocstarted = False Then
                            bDocstarted = True
                        Else
                            cpd1.NewPage()
                        End If

                        If bPrinting = False Then
                            setup_printer(cpd1, iFormat)
                            cpd1.StartDoc()
                            bPrinting = True
                        End If

                        generate_document_main(cpd1, lStudentId, lExpecId, 0, sNSID, sPhone, sDocument, Orientation.Vertical)


                    Else


                        ' Each selected entry is parsed for the number inside its brackets: "X, Y
                        ' / Employer / note(42)" becomes "42)" after the first "(", and then 42.
                        For iStudente = 0 To lstStudents.Items.Count - 1
                            If lstStudents.GetSelected(iStudente) Then
                                sTemp = lstStudents.Items(iStudente)
                                iPos = InStr(sTemp, "(")
                                If iPos > 0 Then
                                    sTemp = sRight(sTemp, Len(sTemp) - iPos)
                                    iPos = InStr(sTemp, ")")
                                    If iPos > 0 Then
                                        lDocument = Val(sLeft(sTemp, iPos - 1))
                                        lStudentId = 0

                                        If lDocument > 0 Then
                                            UDA3 = New WDABase
                                            UDA3.OpenConnection()
                                            ' The query also checks the employer ID of the current
                                            ' row. With several employers selected, each entry
                                            ' therefore prints only under the employer it belongs
                                            ' to. Item 1 gives the student ID and item 5 the value
                                            ' passed as lExpecId.
                                            UDA3.SQL = "Select * from [Experiences2] where [ID] = " & lDocument & " and [Employer ID] = " & Val(grdStudents.Cell(iStudent, 0).Text)
                                            UDA3.InitialiseCommand()
                                            UDA3.InitialiseDataAdapter()

                                            dtTEMP3 = New DataTable
                                            UDA3.FillDataTable(dtTEMP3)
                                            If dtTEMP3.Rows.Count > 0 Then
                                                lStudentId = Val("" & dtTEMP3.Rows(0).Item(1))
                                                lExpecId = Val("" & dtTEMP3.Rows(0).Item(5))
                                            End If
                                            dtTEMP3.Dispose()
                                            UDA3.CloseConnection()
                                            UDA3.Dispose()
                                        End If

                                        ' lStudentId is above 0 only when the matching experience
                                        ' row was found. A letter is printed only if the student
                                        ' also exists in [Students].
                                        If lStudentId > 0 Then
                                            UDA2 = New WDABase()
                                            UDA2.OpenConnection()
                                            UDA2.SQL = "Select [SMS Number], [NSID] from [Students] where [ID] = " & lStudentId
                                            UDA2.InitialiseCommand()
                                            UDA2.InitialiseDataAdapter()

                                            dtTEMP2 = New DataTable
                                            UDA2.FillDataTable(dtTEMP2)
                                            If dtTEMP2.Rows.Count > 0 Then
                                                sPhone = "" & dtTEMP2.Rows(0).Item(0)
                                                sNSID = "" & dtTEMP2.Rows(0).Item(1)

                                                My.Forms.frmFIMain.rtb1.Rtf = My.Forms.frmFIMain.rtb2.Rtf
                                                If bDocstarted = False Then
                                                    bDocstarted = True
                                                Else
                                                    cpd1.NewPage()
                                                End If

                                                If bPrinting = False Then
                                                    setup_printer(cpd1, iFormat)
                                                    cpd1.StartDoc()
                                                    bPrinting = True
                                                End If

                                                generate_document_main(cpd1, lStudentId, lExpecId, lDocument, sNSID, sPhone, sDocument, Orientation.Vertical)

                                            End If
                                            dtTEMP2.Dispose()
                                            UDA2.CloseConnection()
                                            UDA2.Dispose()
                                        End If

                                    End If
                                End If

                            End If
                            ' Resets the values after every entry, so a skipped or unmatched entry
                            ' cannot reuse the previous student's details.
                            lStudentId = 0
                            sPhone = ""
                            sNSID = ""
                        Next
                    End If

                End If
            End If
        Next
        ' The job is ended once after the loop, and bDocstarted is cleared so the next run starts
        ' without a leading page break.
        cpd1.EndDoc()
        bDocstarted = False
    End Sub
End Class
