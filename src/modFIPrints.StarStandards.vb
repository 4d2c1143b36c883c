' Builds the "Star standards taken" section of a student print by reading the yearly Star
' databases and rendering the units found. Render_Star_standards goes through each year from 2006
' to the current year, takes the student's courses from that year's file, then each course's
' units, then the student's result for each unit. It collects these into the vKim grid and the
' totals array. It then renders a header table, one single-row table per kept unit, and a totals
' table with a success rate. The grids keep row 0 unused and fill rows from 1.
Partial Module modFIPrints

#Region "Printing blocks"

    Public Sub render_Star_standards(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal lrec As Long, ByVal sSMS As String, ByVal ypos As Integer)
        Dim bSort As Boolean = False
        Dim i, k, n_cou, duration, yy, gained As Integer
        Dim ind1, ind2, j, ii, jj, kk As Integer
        ' Course list across all years: column 0 is the year, column 1 the course ID; ind1 is the
        ' last filled row, so it counts the courses found in every year.
        Dim vStars(20, 1) As String
        Dim sSQL As String
        Dim sucpct As Single
        Dim cmd As OleDb.OleDbCommand
        Dim cn As OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim sQuery As String
        ' Indexed by vKim column: 3 sums credits of units with a non-X result, 4 counts those
        ' units, and 7 sums credits gained from A or M results.
        Dim totals() As Single
        Dim vKim(,) As String
        Dim dTable, dtbl, dTable0 As DataTable
        Dim cmd0 As OleDb.OleDbCommand
        Dim da0 As OleDb.OleDbDataAdapter
        Dim sQuery0 As String

        ' Create a table.
        Dim t As C1.C1PrintDocument.RenderTable
        ' Rows 1 to k each hold Year, Code, Level, Credits, Title, Domain, Result and Credits
        ' Gained, which is the column order of the printed table.
        ReDim vKim(100, 9)
        ReDim totals(9)
        ind1 = 0
        ' The current year is included, so each run checks one more file each new year.
        For yy = 2006 To Val(Year(Today))
            ' ind2 marks where this year's courses begin in vStars, so the unit pass below only
            ' visits courses added for this year.
            ind2 = ind1
            ' A year with no database file is skipped, and so is every year when sStarPath is
            ' empty.
            If sStarPath <> "" And Dir(sStarPath & "\star" & CStr(yy) & ".mdb") <> "" Then
                sSQL = sStarPath & "\star" & yy & ".mdb"
                cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sSQL & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")

                sQuery = "Select [Course ID] from [Student Courses] where [Student ID] = ?"

                cmd = New OleDb.OleDbCommand(sQuery, cn)
                cmd.CommandType = CommandType.Text
                ' OleDb binds "?" placeholders by position, not by name, so parameters must be
                ' added in query order; Val turns a non-numeric sSMS into 0.
                cmd.Parameters.AddWithValue("@StudentID", Val(sSMS))

                da = New OleDb.OleDbDataAdapter(cmd)
                dTable = New DataTable
                da.Fill(dTable)
                n_cou = 0
                If dTable.Rows.Count > 0 Then
                    For i = 0 To dTable.Rows.Count - 1
                        ind1 = ind1 + 1
                        ' The grid is passed to grow_rows before a write would pass its upper
                        ' bound, with twice the new index as the size argument.
                        If ind1 > UBound(vStars, 1) Then vStars = grow_rows(vStars, ind1 * 2)
                        n_cou = n_cou + 1
                        vStars(ind1, 0) = yy.ToString
                        vStars(ind1, 1) = dTable.Rows(i).Item(0).ToString
                    Next
                End If
                dTable.Dispose()
                cmd.Dispose()
                ' The connection is never opened by hand; each Fill opens and closes it itself.
                If n_cou > 0 Then
                    For i = ind2 + 1 To ind1
                        duration = 0
                        kk = 0
                        jj = 0
                        gained = 0
                        sQuery = "Select [Code], [Credits], [Level], [Domain], [Title] from [Course Units] where [Course ID] = ?"

                        cmd = New OleDb.OleDbCommand(sQuery, cn)
                        cmd.CommandType = CommandType.Text
                        cmd.Parameters.AddWithValue("@CourseID", "" & vStars(i, 1))

                        da = New OleDb.OleDbDataAdapter(cmd)
                        dtbl = New DataTable
                        da.Fill(dtbl)
                        If dtbl.Rows.Count > 0 Then
                            For ii = 0 To dtbl.Rows.Count - 1
                                k = k + 1
                                ' k is never reset, so units from every year and course go into
                                ' one running list.
                                If k > UBound(vKim, 1) Then vKim = grow_rows(vKim, k * 2)
                                ' Select order is Code, Credits, Level, Domain, Title, so items 2,
                                ' 1, 4 and 3 are reordered to match the table columns.
                                vKim(k, 0) = "" & yy.ToString
                                vKim(k, 1) = "" & dtbl.Rows(ii).Item(0)
                                vKim(k, 2) = "" & dtbl.Rows(ii).Item(2)
                                vKim(k, 3) = "" & dtbl.Rows(ii).Item(1)
                                vKim(k, 4) = "" & dtbl.Rows(ii).Item(4)
                                vKim(k, 5) = "" & dtbl.Rows(ii).Item(3)
                                sQuery0 = "Select [Result] from [Results] where [Code] = ? and [Student ID] = ?"
                                cmd0 = New OleDb.OleDbCommand(sQuery0, cn)
                                cmd0.CommandType = CommandType.Text
                                ' Code is added before Student ID because the placeholders are
                                ' bound by position.
                                cmd0.Parameters.AddWithValue("@Code", "" & dtbl.Rows(ii).Item(0))
                                cmd0.Parameters.AddWithValue("@StudentID", Val(sSMS))

                                da0 = New OleDb.OleDbDataAdapter(cmd0)
                                dTable0 = New DataTable
                                da0.Fill(dTable0)
                                ' A unit with no result row stays listed with blank Result and
                                ' Gained cells and adds nothing to the totals.
                                If dTable0.Rows.Count > 0 Then
                                    ' Every result other than X counts as attempted. For example,
                                    ' units of 10 credits (A), 15 (M) and 20 (F) give
                                    ' totals(3)=45, totals(4)=3 and totals(7)=25.
                                    If "" & dTable0.Rows(0).Item(0) <> "X" Then
                                        vKim(k, 6) = "" & dTable0.Rows(0).Item(0)
                                        totals(3) = totals(3) + Val(vKim(k, 3))
                                        totals(4) = totals(4) + 1
                                        If "" & dTable0.Rows(0).Item(0) = "A" Or "" & dTable0.Rows(0).Item(0) = "M" Then
                                            vKim(k, 7) = "" & Val(vKim(k, 3))
                                            totals(7) = totals(7) + Val(vKim(k, 3))
                                        End If
                                    Else
                                        ' Stepping k back lets the next unit overwrite this row,
                                        ' so units marked X are dropped from the table and the
                                        ' totals.
                                        k = k - 1
                                    End If
                                End If
                                dTable0.Dispose()
                                da0.Dispose()
                                cmd0.Dispose()
                            Next
                        End If
                        dtbl.Dispose()
                        cmd.Dispose()

                    Next i
                End If
                cn.Close()
                cn.Dispose()
            End If
        Next
        cpd.RenderBlockText("Star standards taken" & vbCr & vbCr)
        ' The header and totals render whenever any course was found, even if every unit was
        ' dropped and k is 0.
        If ind1 > 0 Then
            t = New C1.C1PrintDocument.RenderTable(cpd)
            t.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
            t.Columns.AddSome(8)

            t.Body.Rows.AddSome(1)

            ' These widths are repeated in all three tables so that the separately rendered tables
            ' line up as one grid.
            t.Columns(0).WidthStr = "1.2cm"
            t.Columns(1).WidthStr = "1.4cm"
            t.Columns(2).WidthStr = "0.9cm"
            t.Columns(3).WidthStr = "1.3cm"
            t.Columns(4).WidthStr = "8.0cm"
            t.Columns(5).WidthStr = "3.5cm"
            t.Columns(6).WidthStr = "1.4cm"
            t.Columns(7).WidthStr = "1.5cm"

            t.StyleTableCell.BackColor = Color.Goldenrod
            t.Body.Cell(0, 0).RenderText.Text = "Year"
            t.Body.Cell(0, 1).RenderText.Text = "Code"
            t.Body.Cell(0, 2).RenderText.Text = "Lev"
            t.Body.Cell(0, 3).RenderText.Text = "Creds"
            t.Body.Cell(0, 4).RenderText.Text = "Title"
            t.Body.Cell(0, 5).RenderText.Text = "Domain"
            t.Body.Cell(0, 6).RenderText.Text = "Result"
            t.Body.Cell(0, 7).RenderText.Text = "Creds" & vbCrLf & "Gained"
            cpd.RenderBlock(t)
            t.Dispose()
            ' Each unit is its own one-row table, placed in order below the header.
            For j = 1 To k
                t = New C1.C1PrintDocument.RenderTable(cpd)
                t.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
                t.Columns.AddSome(8)

                t.Body.Rows.AddSome(1)

                t.Columns(0).WidthStr = "1.2cm"
                t.Columns(1).WidthStr = "1.4cm"
                t.Columns(2).WidthStr = "0.9cm"
                t.Columns(3).WidthStr = "1.3cm"
                t.Columns(4).WidthStr = "8.0cm"
                t.Columns(5).WidthStr = "3.5cm"
                t.Columns(6).WidthStr = "1.4cm"
                t.Columns(7).WidthStr = "1.5cm"

                t.StyleTableCell.BackColor = Color.White
                For i = 0 To 7
                    t.Body.Cell(0, i).RenderText.Text = "" & vKim(j, i)
                Next

                cpd.RenderBlock(t)
                t.Dispose()
            Next
            t = New C1.C1PrintDocument.RenderTable(cpd)
            t.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
            t.Columns.AddSome(8)

            t.Body.Rows.AddSome(2)

            t.Columns(0).WidthStr = "1.2cm"
            t.Columns(1).WidthStr = "1.4cm"
            t.Columns(2).WidthStr = "0.9cm"
            t.Columns(3).WidthStr = "1.3cm"
            t.Columns(4).WidthStr = "8.0cm"
            t.Columns(5).WidthStr = "3.5cm"
            t.Columns(6).WidthStr = "1.4cm"
            t.Columns(7).WidthStr = "1.5cm"

            t.StyleTableCell.BackColor = Color.White
            t.Body.Cell(0, 1).RenderText.Text = "Totals"
            t.Body.Cell(0, 3).RenderText.Text = "" & totals(3).ToString
            t.Body.Cell(0, 4).RenderText.Text = "" & totals(4).ToString & " standards"
            t.Body.Cell(0, 7).RenderText.Text = "" & totals(7).ToString
            ' The check on attempted credits avoids dividing by zero.
            If totals(3) > 0 Then
                ' Adding 0.50001 before Int rounds to the nearest whole percent, halves going up;
                ' with 25 of 45 credits, 55.56 becomes 56.
                sucpct = Int(Val("" & totals(7).ToString) * 100 / Val("" & totals(3).ToString) + 0.50001)
                ' The "###" pattern shows no digits for a 0 rate, so such a line prints only "%".
                t.Body.Cell(1, 4).RenderText.Text = "Student success rate : " & Format(sucpct, "###") & "%"
            End If
            cpd.RenderBlock(t)
            t.Dispose()
            cpd.RenderBlockText(vbCr)
        End If
    End Sub

#End Region


End Module
