' Builds the course section of a printed student report from a series of yearly Access databases.
' For each year from 2006 through the current year, it looks for that year's database file. When
' the file exists, it reads the student's course IDs, then each course's details, then unit
' results, then assessment results, all over that year's single connection. Everything is gathered
' into one string grid and a parallel array of running totals. The grid and totals are then
' rendered into the C1PrintDocument as a bold header table, one single-row table per course, and a
' final totals row.
Partial Module modFIPrints

    ''' <summary>
    ''' Every query matches [Student ID] against sSMS, and all output goes into cpd at its current
    ''' position.
    ''' </summary>
    Public Sub render_Star_courses(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal lrec As Long, ByVal sSMS As String, ByVal ypos As Integer)
        Dim bGotRow As Boolean = False
        ' get the data
        Dim dt1, dt2, dt3, dt4 As DataTable
        Dim r, g, e, c, n, j, k, x, z, nYear, nStartYear As Integer
        ' Rows 1 to n hold one course each, and row 0 is never filled. The column index equals the
        ' printed column: 0 year, 1 course ID, 2 to 5 title, start, end and hours, 6 to 9 unit
        ' counts and credits, 10 and 11 assessment counts.
        Dim sStarCourses(20, 11) As String
        Dim sStartYear As String
        Dim cmd, cmd2 As OleDb.OleDbCommand
        Dim tcx As OleDb.OleDbConnection
        Dim da, da2 As OleDb.OleDbDataAdapter
        Dim card, RsBuff As String
        ' Indexed by the same column numbers as the grid. Only 2 and 5 to 11 are accumulated and
        ' printed.
        Dim TotalsLengths(11) As Single
        ' n counts filled grid rows across all years, so a course from a later year is appended
        ' after every earlier year's courses.
        n = 0
        nStartYear = 2006
        ' The range is inclusive at both ends, so a year's file is read as soon as that calendar
        ' year begins.
        For nYear = nStartYear To Val(Year(Today))
            ' j keeps the row count from before this year, so rows j+1 to n are exactly the rows
            ' this year's file adds.
            j = n
            If sStarPath <> "" Then
                ' Dir returns an empty string for a missing file, so a year without a database is
                ' skipped silently.
                If Dir(sStarPath & "\star" & nYear & ".mdb") <> "" Then
                    sStartYear = sStarPath & "\star" & nYear & ".mdb"
                    ' No explicit Open is needed because each DataAdapter.Fill opens a closed
                    ' connection and closes it again afterwards.
                    tcx = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sStartYear & ";Jet OLEDB:database Password=<password>;")
                    card = "Select [Course ID] from [Student Courses] where [Student ID] = ?"
                    cmd = New OleDb.OleDbCommand(card, tcx)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.AddWithValue("?", sSMS)
                    da = New OleDb.OleDbDataAdapter(cmd)
                    dt1 = New DataTable()
                    da.Fill(dt1)
                    g = 0
                    If dt1.Rows.Count > 0 Then
                        ' The grid's top row index starts at 20. For example, with n = 18 and 3
                        ' new rows, 21 > 20, so the grid is replaced by grow_rows called with 21.
                        If n + dt1.Rows.Count > sStarCourses.GetUpperBound(0) Then sStarCourses = grow_rows(sStarCourses, n + dt1.Rows.Count)
                        For c = 0 To dt1.Rows.Count - 1
                            ' n is incremented before writing, which is why the first course lands
                            ' in row 1.
                            n = n + 1
                            g = g + 1
                            sStarCourses(n, 0) = nYear.ToString
                            sStarCourses(n, 1) = dt1.Rows(c).Item(0).ToString
                        Next c
                    End If
                    dt1.Dispose()
                    cmd.Dispose()
                    ' g counts rows added from this year's file. When it is zero, the detail, unit
                    ' and assessment queries are all skipped.
                    If g > 0 Then
                        For c = j + 1 To n
                            card = "Select [Title],[Start], [End], [Hours] from [Courses] where [Code] = ?"
                            cmd = New OleDb.OleDbCommand(card, tcx)
                            cmd.CommandType = CommandType.Text
                            cmd.Parameters.AddWithValue("?", "" & sStarCourses(c, 1))
                            da = New OleDb.OleDbDataAdapter(cmd)
                            dt4 = New DataTable()
                            da.Fill(dt4)
                            ' If the course code is not in [Courses], columns 2 to 5 stay unset
                            ' and print blank, and the course is left out of the course count in
                            ' TotalsLengths(2).
                            If dt4.Rows.Count > 0 Then
                                sStarCourses(c, 2) = "" & dt4.Rows(0).Item(0) 'Title
                                sStarCourses(c, 3) = "" & dt4.Rows(0).Item(1) 'start
                                sStarCourses(c, 4) = "" & dt4.Rows(0).Item(2) 'End
                                sStarCourses(c, 5) = "" & dt4.Rows(0).Item(3) 'hours
                                TotalsLengths(2) = TotalsLengths(2) + 1
                                ' Val yields 0 for text that does not start with a number, so
                                ' blank hours add nothing. An hours value of "12.5" adds 12.5 to
                                ' the float total.
                                TotalsLengths(5) = TotalsLengths(5) + Val("" & dt4.Rows(0).Item(3))
                            End If
                            dt4.Dispose()
                            cmd.Dispose()
                        Next c
                        For c = j + 1 To n
                            ' All per-course counters are reset here, so each course's figures
                            ' come only from its own units and assessments.
                            Z = 0
                            k = 0
                            x = 0
                            Dim tCourseLevel As Integer = 0
                            r = 0
                            Dim tODACourse As Integer = 0
                            card = "Select [Code], [Credits], [Level], [Domain], [Title] from [Course Units] where [Course ID] = ?"
                            cmd = New OleDb.OleDbCommand(card, tcx)
                            cmd.CommandType = CommandType.Text
                            cmd.Parameters.AddWithValue("?", "" & sStarCourses(c, 1))
                            da = New OleDb.OleDbDataAdapter(cmd)
                            dt2 = New DataTable()
                            da.Fill(dt2)
                            If dt2.Rows.Count > 0 Then
                                ' One [Results] lookup is made per unit code, keyed by both the
                                ' code and the student.
                                For e = 0 To dt2.Rows.Count - 1
                                    RsBuff = "Select [Result] from [Results] where [Code] = ? and [Student ID] = ?"
                                    cmd2 = New OleDb.OleDbCommand(RsBuff, tcx)
                                    cmd2.CommandType = CommandType.Text
                                    cmd2.Parameters.AddWithValue("?", "" & dt2.Rows(e).Item(0))
                                    cmd2.Parameters.AddWithValue("?", sSMS)
                                    da2 = New OleDb.OleDbDataAdapter(cmd2)
                                    dt3 = New DataTable()
                                    da2.Fill(dt3)
                                    ' A unit with no [Results] row for this student counts neither
                                    ' as taken nor as achieved.
                                    If dt3.Rows.Count > 0 Then
                                        ' For example, units with credits 5, 10 and 20 and results
                                        ' A, X and N give 2 units taken, 25 credits taken, 1 unit
                                        ' achieved and 5 credits achieved. The X unit is ignored,
                                        ' and only A or M counts as achieved.
                                        If "" & dt3.Rows(0).Item(0) <> "X" Then
                                            Z = Z + 1
                                            x = x + Val("" & dt2.Rows(e).Item(1))
                                            If "" & dt3.Rows(0).Item(0) = "A" Or "" & dt3.Rows(0).Item(0) = "M" Then
                                                k = k + 1
                                                tCourseLevel = tCourseLevel + Val("" & dt2.Rows(e).Item(1))
                                            End If
                                        End If
                                    End If
                                    dt3.Dispose()
                                    da2.Dispose()
                                    cmd2.Dispose()
                                Next e
                            End If
                            dt2.Dispose()
                            cmd.Dispose()
                            ' The integer counters are converted to text when stored into the
                            ' string grid.
                            sStarCourses(c, 6) = Z
                            sStarCourses(c, 7) = k
                            sStarCourses(c, 8) = x
                            sStarCourses(c, 9) = tCourseLevel
                            TotalsLengths(6) = TotalsLengths(6) + Z
                            TotalsLengths(7) = TotalsLengths(7) + k
                            TotalsLengths(8) = TotalsLengths(8) + x
                            TotalsLengths(9) = TotalsLengths(9) + tCourseLevel
                            ' A second pass does the same kind of tally over the course's
                            ' assessments, filling columns 10 and 11.
                            card = "Select [Abbreviation] from [Course Assessments] where [Course ID] = ?"
                            cmd = New OleDb.OleDbCommand(card, tcx)
                            cmd.CommandType = CommandType.Text
                            cmd.Parameters.AddWithValue("?", "" & sStarCourses(c, 1))
                            da = New OleDb.OleDbDataAdapter(cmd)
                            dt2 = New DataTable()
                            da.Fill(dt2)
                            If dt2.Rows.Count > 0 Then
                                For e = 0 To dt2.Rows.Count - 1
                                    RsBuff = "Select [Result] from [Results] where [Code] = ? and [Student ID] = ?"
                                    cmd2 = New OleDb.OleDbCommand(RsBuff, tcx)
                                    cmd2.CommandType = CommandType.Text
                                    cmd2.Parameters.AddWithValue("?", "" & dt2.Rows(e).Item(0))
                                    cmd2.Parameters.AddWithValue("?", sSMS)
                                    da2 = New OleDb.OleDbDataAdapter(cmd2)
                                    dt3 = New DataTable()
                                    da2.Fill(dt3)
                                    If dt3.Rows.Count > 0 Then
                                        ' For example, assessment results Y, N and X give 2 taken
                                        ' and 1 achieved, because only a Y result counts toward
                                        ' column 11.
                                        If "" & dt3.Rows(0).Item(0) <> "X" Then
                                            r = r + 1
                                            If "" & dt3.Rows(0).Item(0) = "Y" Then
                                                tODACourse = tODACourse + 1
                                            End If
                                        End If
                                    End If
                                    dt3.Dispose()
                                    da2.Dispose()
                                    cmd2.Dispose()
                                Next e
                            End If
                            dt2.Dispose()
                            cmd.Dispose()
                            sStarCourses(c, 10) = r
                            sStarCourses(c, 11) = tODACourse
                            TotalsLengths(10) = TotalsLengths(10) + r
                            TotalsLengths(11) = TotalsLengths(11) + tODACourse
                        Next c
                    End If
                    ' The connection is closed and released at the end of each year, before the
                    ' next year's file is opened.
                    tcx.Close()
                    tcx.Dispose()
                End If
            End If
        Next nYear
        ' The heading is printed even when no course was found, but the table below is printed
        ' only when n > 0.
        cpd.RenderBlockText("Star Courses taken" & vbCr & vbCr)
        'Do the STAR Courses

        If n > 0 Then
            ' This first table holds only the column headings, in bold on a goldenrod background.
            Dim rt As New C1.C1PrintDocument.RenderTable(cpd)
            rt.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
            rt.Columns.AddSome(12)
            rt.Body.Rows.AddSome(1)
            ' The same twelve widths are set on the header, on every course row and on the totals
            ' table. They must stay identical, or the separate tables' columns will not line up.
            rt.Columns(0).WidthStr = "1.2cm"
            rt.Columns(1).WidthStr = "1.5cm"
            rt.Columns(2).WidthStr = "3.1cm"
            rt.Columns(3).WidthStr = "2.2cm"
            rt.Columns(4).WidthStr = "2.2cm"
            rt.Columns(5).WidthStr = "1.0cm"
            rt.Columns(6).WidthStr = "1.35cm"
            rt.Columns(7).WidthStr = "1.35cm"
            rt.Columns(8).WidthStr = "1.35cm"
            rt.Columns(9).WidthStr = "1.35cm"
            rt.Columns(10).WidthStr = "1.35cm"
            rt.Columns(11).WidthStr = "1.35cm"
            rt.StyleTableCell.BackColor = Color.Goldenrod
            rt.Body.Cell(0, 0).RenderText.Text = "Year"
            rt.Body.Cell(0, 1).RenderText.Text = "Code"
            rt.Body.Cell(0, 2).RenderText.Text = "Course title"
            rt.Body.Cell(0, 3).RenderText.Text = "Start" & vbCrLf & "Date"
            rt.Body.Cell(0, 4).RenderText.Text = "End" & vbCrLf & "Date"
            rt.Body.Cell(0, 5).RenderText.Text = "Hrs"
            rt.Body.Cell(0, 6).RenderText.Text = "Units" & vbCrLf & "Taken"
            rt.Body.Cell(0, 7).RenderText.Text = "Units" & vbCrLf & "Achvd"
            rt.Body.Cell(0, 8).RenderText.Text = "Creds" & vbCrLf & "Taken"
            rt.Body.Cell(0, 9).RenderText.Text = "Creds" & vbCrLf & "Achvd"
            rt.Body.Cell(0, 10).RenderText.Text = "Other" & vbCrLf & "Taken"
            rt.Body.Cell(0, 11).RenderText.Text = "Other" & vbCrLf & "Achvd"
            cpd.RenderBlock(rt)
            rt.Dispose()
            Dim w As Integer
            ' Each course is printed as its own one-row table, in grid order: by year, then in the
            ' order the course IDs were returned.
            For w = 1 To n
                rt = New C1.C1PrintDocument.RenderTable(cpd)
                rt.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
                rt.Columns.AddSome(12)
                rt.Body.Rows.AddSome(1)
                rt.Columns(0).WidthStr = "1.2cm"
                rt.Columns(1).WidthStr = "1.5cm"
                rt.Columns(2).WidthStr = "3.1cm"
                rt.Columns(3).WidthStr = "2.2cm"
                rt.Columns(4).WidthStr = "2.2cm"
                rt.Columns(5).WidthStr = "1.0cm"
                rt.Columns(6).WidthStr = "1.35cm"
                rt.Columns(7).WidthStr = "1.35cm"
                rt.Columns(8).WidthStr = "1.35cm"
                rt.Columns(9).WidthStr = "1.35cm"
                rt.Columns(10).WidthStr = "1.35cm"
                rt.Columns(11).WidthStr = "1.35cm"
                rt.StyleTableCell.BackColor = Color.White
                For c = 0 To 11
                    ' Concatenating with an empty string turns unset cells, such as a course
                    ' missing from [Courses], into blank text instead of Nothing.
                    rt.Body.Cell(0, c).RenderText.Text = "" & sStarCourses(w, c)
                Next c
                cpd.RenderBlock(rt)
                rt.Dispose()
            Next w

            'do the summary line
            rt = New C1.C1PrintDocument.RenderTable(cpd)
            rt.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
            rt.Columns.AddSome(12)
            rt.Body.Rows.AddSome(1)
            rt.Columns(0).WidthStr = "1.2cm"
            rt.Columns(1).WidthStr = "1.5cm"
            rt.Columns(2).WidthStr = "3.1cm"
            rt.Columns(3).WidthStr = "2.2cm"
            rt.Columns(4).WidthStr = "2.2cm"
            rt.Columns(5).WidthStr = "1.0cm"
            rt.Columns(6).WidthStr = "1.35cm"
            rt.Columns(7).WidthStr = "1.35cm"
            rt.Columns(8).WidthStr = "1.35cm"
            rt.Columns(9).WidthStr = "1.35cm"
            rt.Columns(10).WidthStr = "1.35cm"
            rt.Columns(11).WidthStr = "1.35cm"
            rt.StyleTableCell.BackColor = Color.White
            ' Columns 0, 3 and 4 are left empty, because year and dates have no meaningful total.
            rt.Body.Cell(0, 1).RenderText.Text = "Totals"
            ' This count includes only courses whose code was found in [Courses], so it can be
            ' lower than the number of rows printed above.
            rt.Body.Cell(0, 2).RenderText.Text = TotalsLengths(2).ToString & " courses"
            rt.Body.Cell(0, 5).RenderText.Text = TotalsLengths(5).ToString
            rt.Body.Cell(0, 6).RenderText.Text = TotalsLengths(6).ToString
            rt.Body.Cell(0, 7).RenderText.Text = TotalsLengths(7).ToString
            rt.Body.Cell(0, 8).RenderText.Text = TotalsLengths(8).ToString
            rt.Body.Cell(0, 9).RenderText.Text = TotalsLengths(9).ToString
            rt.Body.Cell(0, 10).RenderText.Text = TotalsLengths(10).ToString
            rt.Body.Cell(0, 11).RenderText.Text = TotalsLengths(11).ToString
            cpd.RenderBlock(rt)
            rt.Dispose()
            ' A blank line is added after the totals to separate this section from whatever is
            ' rendered next.
            cpd.RenderBlockText(vbCr)
        End If
    End Sub

End Module
