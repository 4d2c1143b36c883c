' Builds and prints a count of appointments by purpose for a chosen date range and advisor, and
' handles two buttons of the print form. Print_appointments_analysis_purpose resets grdAnalysis
' through setup_grdanalysis and adds one row per configured purpose, then a Not stated row and a
' Totals row. It tallies matching Appointments rows into year-level and gender columns, then
' copies the grid into two render tables on cpd1. The grid is the shared state, and its row and
' column positions carry the meaning. The column layout in setup_grdanalysis, the column
' arithmetic in the tally and the printed tables must therefore stay in step.
Option Strict Off
Option Explicit On
Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the range from dtp1 and dtp2 and the advisor from cmbUsers. It returns without
    ''' printing when the dates are reversed, when no appointment matches or when the site is a
    ''' demonstration site.
    ''' </summary>
    Private Sub Print_appointments_analysis_purpose()

        Dim dFrom, dto As Date
        Dim lFrom As Long
        Dim lTo As Long

        dFrom = dtp1.Value
        dto = dtp2.Value

        TabControl1.SelectedIndex = 1 'Print tab
        ' DateDiff in days is negative only when the end date comes before the start date, so
        ' equal dates are accepted as a one-day range.
        If DateDiff("d", dFrom, dto) < 0 Then
            MsgBox("Invalid choice (Dates the wrong way round)" & vbCr & "Please reselect")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        ' Blanks the grid and sets 29 columns with two header rows. Data rows are appended from
        ' row 2 onward, and both the purpose search and the print copy rely on that.
        setup_grdanalysis(1)
        grdAnalysis.Rows = 2


        Dim rs As WDABase
        Dim rsStudent As WDABase
        Dim sAppointment_Purposes, sPurpose, sPupil, sKey As String

        Dim iRow, iLocn, iSearch, iColumn, iSex As Integer
        Dim lAppoint As Long

        Dim iCol As Integer
        Dim i, j As Integer
        Dim dr As DataRow
        Dim dt, dtStudent As DataTable
        Dim sYearlevel, sGender, sEthnicity As String
        ' Purposes is a pipe-terminated list in which each item needs a trailing |, and any text
        ' after the last | is dropped. For "A|B|" the loop adds rows A and B, while an empty
        ' setting falls back to a single Initial interview row.
        sAppointment_Purposes = get_default("Purposes")
        If sAppointment_Purposes = "" Then sAppointment_Purposes = "Initial interview|"
        iLocn = InStr(sAppointment_Purposes, "|")
        Do While iLocn > 0
            grdAnalysis.Rows = grdAnalysis.Rows + 1
            grdAnalysis.Cell(grdAnalysis.Rows - 1, 0).Text = sLeft(sAppointment_Purposes, iLocn - 1)
            sAppointment_Purposes = sRight(sAppointment_Purposes, Len(sAppointment_Purposes) - iLocn)
            iLocn = InStr(sAppointment_Purposes, "|")
        Loop
        ' From here on, Not stated always sits at Rows - 2 and Totals at Rows - 1, and the tally
        ' finds both by those offsets.
        grdAnalysis.Rows = grdAnalysis.Rows + 1
        grdAnalysis.Cell(grdAnalysis.Rows - 1, 0).Text = "Not stated"
        grdAnalysis.Rows = grdAnalysis.Rows + 1
        grdAnalysis.Cell(grdAnalysis.Rows - 1, 0).Text = "Totals"

        ' Dates become comparable integers, for example 15 Jan 2002 gives 20020115, so the range
        ' test is a plain numeric comparison that includes both ends.
        lFrom = Val(Format(dFrom, "yyyyMMdd"))  '20020115
        lTo = Val(Format(dto, "yyyyMMdd"))

        rs = New WDABase
        rs.OpenConnection()

        iSearch = 0

        Try
            If cmbUsers.Text = "All advisors" Then
                rs.SQL = "Select * from [Appointments] order by [Appointment_Date], [Student], [Student_ID]"
            Else
                ' The advisor name passes through twinapostrophes before it is placed between
                ' quotes in the SQL text.
                rs.SQL = "Select * from [Appointments] where [User] = '" & twinapostrophes(cmbUsers.Text) & "' order by [Appointment_Date], [Student], [Student_ID]"

            End If
            rs.InitialiseCommand()
            rs.InitialiseDataAdapter()

            dt = New DataTable
            rs.FillDataTable(dt)

            sKey = ""
            If dt.Rows.Count > 0 Then
                For iRow = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(iRow)
                    sPupil = dr(1)
                    ' Column 1 holds the appointment date as text. A 10-character value laid out
                    ' as dd/MM/yyyy is reordered to yyyyMMdd, so "15/01/2002" becomes "20020115"
                    ' and can be compared with lFrom and lTo; values of any other length go to Val
                    ' unchanged.
                    If Len(sPupil) = 10 Then sPupil = sRight(sPupil, 4) & Mid(sPupil, 4, 2) & sLeft(sPupil, 2)
                    lAppoint = Val(sPupil)
                    If lAppoint >= lFrom And lAppoint <= lTo And dr(4) <> -999 Then     'Purpose/Parent (-999)
                        ' The key joins the date with columns 3 and 4. Rows are sorted by date and
                        ' then student, so only adjacent rows with the same key collapse into one
                        ' count.
                        If (sPupil & "|" & dr(3) & dr(4)) <> sKey Then    'only 1 counted if parent+student both present
                            sKey = sPupil & "|" & dr(3) & dr(4)
                            iColumn = -1
                            sPurpose = "" & dt.Rows(iRow)(6)
                            ' The search skips the two header rows and also scans Not stated and
                            ' Totals. A purpose text matching no row is counted under Not stated.
                            For iLocn = 2 To grdAnalysis.Rows - 1
                                If grdAnalysis.Cell(iLocn, 0).Text = sPurpose Then
                                    iColumn = iLocn
                                    Exit For
                                End If
                            Next
                            If iColumn = -1 Then iColumn = grdAnalysis.Rows - 2 'not stated
                            ' Despite its name, iColumn is a grid row index, and here it is never
                            ' below 2.
                            If iColumn > 0 Then
                                iSearch += 1
                                ' A negative column 4 value bypasses the student lookup and is
                                ' counted in the Non-student column 28.
                                If Val("" & dr(4)) < 0 Then
                                    iCol = 28
                                Else
                                    rsStudent = New WDABase
                                    rsStudent.OpenConnection()
                                    ' Each counted appointment opens its own connection for the
                                    ' student lookup, and the ID is reduced to a whole number by
                                    ' CLng(Val(...)).
                                    rsStudent.SQL = "Select [Yearlevel], [Gender], [Ethnicity] from [Students] where [ID] = " & CLng(Val("" & dr(4)))
                                    rsStudent.InitialiseCommand()
                                    rsStudent.InitialiseDataAdapter()

                                    dtStudent = New DataTable
                                    rsStudent.FillDataTable(dtStudent)
                                    ' A student no longer in Students is counted as non-student.
                                    iCol = 28
                                    If dtStudent.Rows.Count > 0 Then
                                        sYearlevel = "" & dtStudent.Rows(0)(0)
                                        sGender = "" & dtStudent.Rows(0)(1)
                                        sEthnicity = get_ethnicity("" & dtStudent.Rows(0)(2))
                                        ' Each year level owns three columns, M, F and T, starting
                                        ' at 1 + 3 × (year − 7), so year 10 starts at column 10.
                                        ' Any unlisted level falls to column 28.
                                        Select Case sYearlevel
                                            Case "7" : iCol = 1
                                            Case "8" : iCol = 4
                                            Case "9" : iCol = 7
                                            Case "10" : iCol = 10
                                            Case "11" : iCol = 13
                                            Case "12" : iCol = 16
                                            Case "13" : iCol = 19
                                            Case "14" : iCol = 22
                                            Case Else : iCol = 28
                                        End Select
                                        ' Only "M" or "Male" is tallied as male, and any other or
                                        ' empty gender goes to the F column.
                                        Select Case sGender
                                            Case "M", "Male" : iSex = 0
                                            Case Else : iSex = 1
                                        End Select
                                    End If
                                    rsStudent.Dispose()
                                End If 'teacher
                                ' Non-student counts touch only column 28 of the purpose row and
                                ' the Totals row, never the overall M/F/T columns 25 to 27.
                                If iCol = 28 Then
                                    grdAnalysis.Cell(iColumn, iCol).Text = (Val(grdAnalysis.Cell(iColumn, iCol).Text) + 1).ToString
                                    grdAnalysis.Cell(grdAnalysis.Rows - 1, iCol).Text = (Val(grdAnalysis.Cell(grdAnalysis.Rows - 1, iCol).Text) + 1).ToString
                                Else
                                    ' Example: a Year 9 male gives iCol 7 and iSex 0. Columns 7
                                    ' and 9, and columns 25 and 27, go up in both the purpose row
                                    ' and the Totals row.
                                    grdAnalysis.Cell(iColumn, iCol + iSex).Text = (Val(grdAnalysis.Cell(iColumn, iCol + iSex).Text) + 1).ToString
                                    grdAnalysis.Cell(iColumn, iCol + 2).Text = (Val(grdAnalysis.Cell(iColumn, iCol + 2).Text) + 1).ToString
                                    grdAnalysis.Cell(grdAnalysis.Rows - 1, iCol + iSex).Text = (Val(grdAnalysis.Cell(grdAnalysis.Rows - 1, iCol + iSex).Text) + 1).ToString
                                    grdAnalysis.Cell(grdAnalysis.Rows - 1, iCol + 2).Text = (Val(grdAnalysis.Cell(grdAnalysis.Rows - 1, iCol + 2).Text) + 1).ToString
                                    'Overall gender/Total & Overall yearlevel/Total
                                    grdAnalysis.Cell(iColumn, 25 + iSex).Text = (Val(grdAnalysis.Cell(iColumn, 25 + iSex).Text) + 1).ToString
                                    grdAnalysis.Cell(iColumn, 27).Text = (Val(grdAnalysis.Cell(iColumn, 27).Text) + 1).ToString
                                    grdAnalysis.Cell(grdAnalysis.Rows - 1, 25 + iSex).Text = (Val(grdAnalysis.Cell(grdAnalysis.Rows - 1, 25 + iSex).Text) + 1).ToString
                                    grdAnalysis.Cell(grdAnalysis.Rows - 1, 27).Text = (Val(grdAnalysis.Cell(grdAnalysis.Rows - 1, 27).Text) + 1).ToString
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            rs.Dispose()

        Catch e As System.Data.OleDb.OleDbException
            ' OleDb errors are rethrown as a general Exception that carries the message and the
            ' OleDbException's own InnerException, not the OleDbException itself.
            Throw New System.Exception(e.Message, e.InnerException)
        Finally
            rs.Dispose()
            ' rsStudent is still Nothing when no student lookup ran, which is why it is checked
            ' before disposal.
            If rsStudent IsNot Nothing Then rsStudent.Dispose()
        End Try
        ' iSearch counts every deduplicated in-range appointment, student or not. When there are
        ' none, cpd1 is started and ended with nothing rendered, leaving it with an empty
        ' document.
        If iSearch = 0 Then
            MsgBox("No appointments were found within the requested period")
            cpd1.StartDoc()
            System.Windows.Forms.Application.DoEvents()
            cpd1.EndDoc()
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If
        ''On to output grid to printer
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & vbCr & "Contact Selbetor Software for further information")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If

        ' The printed table is 2.4 cm plus 28 × 0.9 cm, which is 27.6 cm wide, so pages are set to
        ' landscape.
        cpd1.PageSettings.Landscape = True
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5

        cpd1.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        cpd1.PageHeader.RenderText.Text = sSitename & "        " & "Appointments Analysis by Purpose"

        cpd1.PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        cpd1.PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        cpd1.PageFooter.RenderText.Text = "Between " & Format(dFrom, "dd/MM/yyyy") & " and " & Format(dto, "dd/MM/yyyy") & " for " & cmbUsers.Text

        ' rtForum is a one-row heading band printed above rtForum2. Each 2.7 cm year cell spans
        ' the three 0.9 cm M, F and T cells beneath it, and its 0.9 cm Non cell sits over column
        ' 28, giving a matching total width of 27.6 cm.
        Dim rtForum As New C1.C1PrintDocument.RenderTable(cpd1)


        ' Set the default style for table cells.
        rtForum.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
        rtForum.Columns.AddSome(11)

        rtForum.Body.Rows.AddSome(1)
        rtForum.Body.Rows(0).HeightStr = "0.6cm"
        rtForum.Columns(0).WidthStr = "2.4cm"
        For i = 1 To 9
            rtForum.Columns(i).WidthStr = "2.7cm"
            rtForum.StyleTableCell.BackColor = Color.PaleGoldenrod
        Next
        rtForum.Columns(10).WidthStr = "0.9cm"

        rtForum.Body.Cell(0, 0).RenderText.Text = "Purpose"
        rtForum.Body.Cell(0, 1).RenderText.Text = "Year 7"
        rtForum.Body.Cell(0, 2).RenderText.Text = "Year 8"
        rtForum.Body.Cell(0, 3).RenderText.Text = "Year 9"
        rtForum.Body.Cell(0, 4).RenderText.Text = "Year 10"
        rtForum.Body.Cell(0, 5).RenderText.Text = "Year 11"
        rtForum.Body.Cell(0, 6).RenderText.Text = "Year 12"
        rtForum.Body.Cell(0, 7).RenderText.Text = "Year 13"
        rtForum.Body.Cell(0, 8).RenderText.Text = "Year 14"
        rtForum.Body.Cell(0, 9).RenderText.Text = "Totals"
        rtForum.Body.Cell(0, 10).RenderText.Text = "Non"

        Dim rtForum2 As New C1.C1PrintDocument.RenderTable(cpd1)

        rtForum2.Body.Rows.AddSome(1)
        rtForum2.Columns.AddSome(29)
        ' Set the default style for table cells.
        rtForum2.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
        rtForum2.Columns(0).WidthStr = "2.4cm"
        For i = 1 To 28
            rtForum2.Columns(i).WidthStr = "0.9cm"
        Next
        For i = 0 To 28
            rtForum2.Body.Cell(0, i).Style.BackColor = Color.PaleGoldenrod
        Next
        ' Each of the nine groups i takes columns 3i − 2 to 3i. Group 9, the Totals group,
        ' therefore fills columns 25 to 27, matching the grid.
        For i = 1 To 9
            rtForum2.Body.Cell(0, i * 3 - 2).RenderText.Text = "M"
            rtForum2.Body.Cell(0, i * 3 - 1).RenderText.Text = "F"
            rtForum2.Body.Cell(0, i * 3).RenderText.Text = "T"
        Next
        rtForum2.Body.Cell(0, 28).RenderText.Text = "Std"


        ' After this call the table has grdAnalysis.Rows rows, so its row indices line up with the
        ' grid's. For example, with three purposes the grid has 7 rows, table rows 2 to 6 receive
        ' data and row 1 stays blank.
        rtForum2.Body.Rows.AddSome(grdAnalysis.Rows - 1)
        rtForum2.Body.Rows(0).HeightStr = "0.6cm"
        rtForum2.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Regular)

        ' Grid header rows 0 and 1 are not copied, because the table's own heading row takes their
        ' place.
        For i = 2 To grdAnalysis.Rows - 1
            For j = 0 To 28
                rtForum2.Body.Cell(i, j).RenderText.Text = "" & grdAnalysis.Cell(i, j).Text
            Next
        Next

        ' Closes any document still being generated on cpd1 so that StartDoc begins a fresh one.
        If cpd1.IsGenerating Then cpd1.EndDoc()


        cpd1.StartDoc()
        cpd1.RenderBlockText("Analysis of appointments with " & cmbUsers.Text & " between " & Format(dFrom, "dd/MM/yyyy") & " and " & Format(dto, "dd/MM/yyyy"))
        cpd1.RenderBlockText(" ")

        cpd1.RenderBlock(rtForum)
        cpd1.RenderBlock(rtForum2)
        cpd1.RenderBlockText(" " & vbCrLf)
        cpd1.EndDoc()

        Me.Cursor = Cursors.Arrow
        Exit Sub

    End Sub
    ''' <summary>
    ''' Resets grdAnalysis to one of two layouts, each with exactly two header rows. iWhich 0 gives
    ''' 20 columns: five groups plus a Totals group at 16 to 18, each split into Male, Female and
    ''' Total, with Non-student at 19. Any other value gives the 29-column year-level layout that
    ''' the purpose analysis writes into.
    ''' </summary>
    Private Sub setup_grdanalysis(ByVal iWhich As Integer)
        'iWhich:     0 = appointments with whom
        '           1 = appointments analysis by purpose

        With grdAnalysis
            ' The tally adds to whatever text a cell already holds, so every cell within the
            ' current size is blanked before Cols and Rows change.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearText()

            If iWhich = 0 Then
                .Cols = 20
                .Rows = 2

                .Cell(0, 0).Text = "Year Level"
                .Cell(0, 1).Text = "European"
                .Cell(0, 4).Text = "Maori"
                .Cell(0, 7).Text = "Pasifika"
                .Cell(0, 10).Text = "Asian"
                .Cell(0, 13).Text = "Other"
                .Cell(0, 16).Text = "Totals"
                .Cell(1, 1).Text = "Male"
                .Cell(1, 2).Text = "Female"
                .Cell(1, 3).Text = "Total"
                .Cell(1, 4).Text = "Male"
                .Cell(1, 5).Text = "Female"
                .Cell(1, 6).Text = "Total"
                .Cell(1, 7).Text = "Male"
                .Cell(1, 8).Text = "Female"
                .Cell(1, 9).Text = "Total"
                .Cell(1, 10).Text = "Male"
                .Cell(1, 11).Text = "Female"
                .Cell(1, 12).Text = "Total"
                .Cell(1, 13).Text = "Male"
                .Cell(1, 14).Text = "Female"
                .Cell(1, 15).Text = "Total"
                .Cell(1, 16).Text = "Male"
                .Cell(1, 17).Text = "Female"
                .Cell(1, 18).Text = "Total"
                .Cell(1, 19).Text = "Non-student"
            Else
                ' Column 1 + 3k heads year 7 + k for k from 0 to 7, which matches the Select Case
                ' in the tally. Columns 25 to 27 hold the overall M/F/T counts and column 28 holds
                ' non-students.
                .Cols = 29
                .Rows = 2

                .Cell(0, 0).Text = "Purpose"
                .Cell(0, 1).Text = "7"
                .Cell(0, 4).Text = "8"
                .Cell(0, 7).Text = "9"
                .Cell(0, 10).Text = "10"
                .Cell(0, 13).Text = "11"
                .Cell(0, 16).Text = "12"
                .Cell(0, 19).Text = "13"
                .Cell(0, 22).Text = "14"
                .Cell(0, 25).Text = "Total"
                .Cell(1, 1).Text = "M"
                .Cell(1, 2).Text = "F"
                .Cell(1, 3).Text = "T"
                .Cell(1, 4).Text = "M"
                .Cell(1, 5).Text = "F"
                .Cell(1, 6).Text = "T"
                .Cell(1, 7).Text = "M"
                .Cell(1, 8).Text = "F"
                .Cell(1, 9).Text = "T"
                .Cell(1, 10).Text = "M"
                .Cell(1, 11).Text = "F"
                .Cell(1, 12).Text = "T"
                .Cell(1, 13).Text = "M"
                .Cell(1, 14).Text = "F"
                .Cell(1, 15).Text = "T"

                .Cell(1, 16).Text = "M"
                .Cell(1, 17).Text = "F"
                .Cell(1, 18).Text = "T"
                .Cell(1, 19).Text = "M"
                .Cell(1, 20).Text = "F"
                .Cell(1, 21).Text = "T"
                .Cell(1, 22).Text = "M"
                .Cell(1, 23).Text = "F"
                .Cell(1, 24).Text = "T"

                .Cell(1, 25).Text = "M"
                .Cell(1, 26).Text = "F"
                .Cell(1, 27).Text = "T"

                .Cell(1, 28).Text = "Non-student"

            End If
        End With
    End Sub

    ''' <summary>
    ''' Gives this button white text on blue after calling clear_buttons, then shows tab 3.
    ''' </summary>
    Private Sub cmdPredesignedlists_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPredesignedlists.Click
        clear_buttons()
        cmdPredesignedlists.ForeColor = Color.White
        cmdPredesignedlists.BackColor = Color.FromArgb(255, 0, 105, 255)
        TabControl1.SelectedIndex = 3
    End Sub

    Private Sub cmdPrintLists_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintLists.Click
        ' Footer text set by an earlier report, such as the purpose analysis, would otherwise
        ' carry into these lists.
        cpd1.PageFooter.RenderText.Text = ""
        ' Indexes 0 to 3 each pick a list. No selection (-1) or any other index prints nothing.
        If lstLists.SelectedIndex = 0 Then
            print_passwords()
        ElseIf lstLists.SelectedIndex = 1 Then
            print_LitNum()
        ElseIf lstLists.SelectedIndex = 2 Then
            print_destinations()
        ElseIf lstLists.SelectedIndex = 3 Then
            print_appointments()
        End If
    End Sub

End Class
