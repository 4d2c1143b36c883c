' Builds four report sections for one student into a C1PrintDocument: a standards tally by level,
' a literacy and numeracy summary, an NCEA entry score table and a blank personal qualities grid.
' Each section renders a heading, then a bold goldenrod header table and a separate body table
' with matching column widths, so widths must be changed in both together. Three of the routines
' first read one column of the Students row whose ID is lrec through a WDABase instance, which is
' opened, queried and disposed before any rendering starts. The literacy and calculator sections
' take their figures from grids on frmFIPrints and frmFICalculator rather than from the query.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview

Partial Module modFIPrints

    ''' <summary>
    ''' Tallies the student's standards into five level buckets and renders them. iWhich 0 counts
    ''' every year; any other value counts only the current year.
    ''' </summary>
    Public Sub render_standards_summary(ByVal cpd As C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer, ByVal iWhich As Integer)
        Dim tmpArea As RenderArea
        Dim strSQL As String
        Dim SchoolsData As DataTable
        Dim tbl As RenderTable
        ' The arrays have six slots, 0 to 5; only slots 1 to 5 are used, and slot n becomes body
        ' row n-1 labelled n.
        Dim iSTaken(5) As Integer
        Dim lSTCredits(5) As Integer
        Dim iSAchieved(5) As Integer
        Dim lSACredits(5) As Integer
        Dim sNCEA As String = ""
        Dim s As String
        Dim sSubject, sCredits, sLevel, sResult As String
        Dim p3 As Integer
        Dim WDA As WDABase
        WDA = New WDABase
        Call WDA.OpenConnection()

        strSQL = "Select [NZQA] from [Students] where [ID] = " & lrec.ToString
        WDA.SQL = strSQL
        Call WDA.InitialiseCommand()
        Call WDA.InitialiseDataAdapter()
        SchoolsData = New DataTable
        Call WDA.FillDataTable(SchoolsData)
        ' With no matching row sNCEA stays empty, and the heading is rendered but no tables
        ' follow.
        If SchoolsData.Rows.Count > 0 Then
            sNCEA = "" & SchoolsData.Rows(0).Item(0)
        End If
        SchoolsData.Dispose()
        Call WDA.Dispose()

       
        If iWhich = 0 Then
            cpd.RenderBlockText("Standards Summary (All years)" & vbCr & vbCr)
        Else
            cpd.RenderBlockText("Standards Summary (This year)" & vbCr & vbCr)
        End If

        ' Records are separated by "~", and each record is taken only when a "~" follows it, so
        ' text after the final "~" is never counted.
        If sNCEA <> "" Then
            p3 = InStr(sNCEA, "~")
            Do While p3 > 0
                s = sLeft(sNCEA, p3 - 1)
                sNCEA = sRight(sNCEA, Len(sNCEA) - p3)
                'render line
                If Val(sLeft(s, 4) & "    ") = Val(Year(Today)) Or iWhich = 0 Then
                    sSubject = ""
                    sCredits = ""
                    sLevel = ""
                    ' The nested searches pull "|"-separated fields in order: sSubject needs at
                    ' least three "|", sCredits four and sLevel five, and a shorter record leaves
                    ' the later fields empty.
                    p3 = InStr(s, "|")
                    If p3 > 0 Then
                        s = sRight(s, Len(s) - p3)
                        p3 = InStr(s, "|")
                        If p3 > 0 Then
                            s = sRight(s, Len(s) - p3)
                            p3 = InStr(s, "|")
                            If p3 > 0 Then
                                sSubject = sLeft(s, p3 - 1)
                                s = sRight(s, Len(s) - p3)
                                p3 = InStr(s, "|")
                                If p3 > 0 Then
                                    sCredits = sLeft(s, p3 - 1)
                                    s = sRight(s, Len(s) - p3)
                                    p3 = InStr(s, "|")
                                    If p3 > 0 Then
                                        sLevel = sLeft(s, p3 - 1)
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Level "X" records are dropped entirely. Any other value, including empty,
                    ' counts as taken, and only A, M and E also count as achieved. For example,
                    ' subject "2" with 4 credits at M plus subject "2" with 3 credits at N give 2
                    ' taken, 7 credits taken, 1 achieved and 4 credits achieved in bucket 2.
                    If sLevel <> "X" Then
                        Select Case sSubject
                            Case "1"
                                iSTaken(1) = iSTaken(1) + 1
                                lSTCredits(1) = lSTCredits(1) + Val(sCredits)
                                If sLevel = "A" Or sLevel = "M" Or sLevel = "E" Then
                                    iSAchieved(1) = iSAchieved(1) + 1
                                    lSACredits(1) = lSACredits(1) + Val(sCredits)
                                End If
                            Case "2"
                                iSTaken(2) = iSTaken(2) + 1
                                lSTCredits(2) = lSTCredits(2) + Val(sCredits)
                                If sLevel = "A" Or sLevel = "M" Or sLevel = "E" Then
                                    iSAchieved(2) = iSAchieved(2) + 1
                                    lSACredits(2) = lSACredits(2) + Val(sCredits)
                                End If
                            Case "3"
                                iSTaken(3) = iSTaken(3) + 1
                                lSTCredits(3) = lSTCredits(3) + Val(sCredits)
                                If sLevel = "A" Or sLevel = "M" Or sLevel = "E" Then
                                    iSAchieved(3) = iSAchieved(3) + 1
                                    lSACredits(3) = lSACredits(3) + Val(sCredits)
                                End If
                            Case "4"
                                iSTaken(4) = iSTaken(4) + 1
                                lSTCredits(4) = lSTCredits(4) + Val(sCredits)
                                If sLevel = "A" Or sLevel = "M" Or sLevel = "E" Then
                                    iSAchieved(4) = iSAchieved(4) + 1
                                    lSACredits(4) = lSACredits(4) + Val(sCredits)
                                End If
                            ' Any subject other than "1" to "4", including an empty one, lands in
                            ' bucket 5.
                            Case Else
                                ' With Option Strict Off, the Double from Val is implicitly
                                ' converted when added to these Integer arrays.
                                iSTaken(5) = iSTaken(5) + 1
                                lSTCredits(5) = lSTCredits(5) + Val(sCredits)
                                If sLevel = "A" Or sLevel = "M" Or sLevel = "E" Then
                                    iSAchieved(5) = iSAchieved(5) + 1
                                    lSACredits(5) = lSACredits(5) + Val(sCredits)
                                End If
                        End Select
                    End If
                End If

                ' p3 was reused for the "|" searches, so it must be recomputed against the
                ' remaining text before the loop test.
                p3 = InStr(sNCEA, "~")
            Loop


            tbl = New RenderTable(cpd)
            tbl.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
            tbl.Columns.AddSome(5)
            tbl.Body.Rows.AddSome(1)
            tbl.Columns(0).WidthStr = "1.5cm"
            tbl.Columns(1).WidthStr = "2.5cm"
            tbl.Columns(2).WidthStr = "2.5cm"
            tbl.Columns(3).WidthStr = "2.5cm"
            tbl.Columns(4).WidthStr = "2.5cm"
            tbl.StyleTableCell.BackColor = Color.Goldenrod
            tbl.Body.Cell(0, 0).RenderText.Text = "Level"
            tbl.Body.Cell(0, 1).RenderText.Text = "Standards" & vbCrLf & "Taken"
            tbl.Body.Cell(0, 2).RenderText.Text = "Standards" & vbCrLf & "Achieved"
            tbl.Body.Cell(0, 3).RenderText.Text = "Credits" & vbCrLf & "Taken"
            tbl.Body.Cell(0, 4).RenderText.Text = "Credits" & vbCrLf & "Achieved"

            cpd.RenderBlock(tbl)
            tbl.Dispose()

            tbl = New RenderTable(cpd)
            tbl.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
            tbl.Columns.AddSome(5)
            tbl.Body.Rows.AddSome(5)
            tbl.Columns(0).WidthStr = "1.5cm"
            tbl.Columns(1).WidthStr = "2.5cm"
            tbl.Columns(2).WidthStr = "2.5cm"
            tbl.Columns(3).WidthStr = "2.5cm"
            tbl.Columns(4).WidthStr = "2.5cm"
            tbl.StyleTableCell.BackColor = Color.White
            ' p3 is reused here as the level counter. Zero counts leave their cells blank rather
            ' than showing 0.
            For p3 = 1 To 5
                tbl.Body.Cell(p3 - 1, 0).RenderText.Text = p3.ToString

                If iSTaken(p3) > 0 Then
                    tbl.Body.Cell(p3 - 1, 1).RenderText.Text = iSTaken(p3).ToString
                End If

                If iSAchieved(p3) > 0 Then
                    tbl.Body.Cell(p3 - 1, 2).RenderText.Text = iSAchieved(p3).ToString
                End If

                If lSTCredits(p3) > 0 Then
                    tbl.Body.Cell(p3 - 1, 3).RenderText.Text = lSTCredits(p3).ToString
                End If

                If lSACredits(p3) > 0 Then
                    tbl.Body.Cell(p3 - 1, 4).RenderText.Text = lSACredits(p3).ToString
                End If
            Next p3
            cpd.RenderBlock(tbl)
            tbl.Dispose()
            cpd.RenderBlockText(vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Renders the literacy and numeracy table from the grdAnalysis grid on frmFIPrints and the
    ''' module's sMessage.
    ''' </summary>
    Public Sub render_litnum_summary(ByVal cpd As C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer)
        Dim tmpArea As RenderArea
        Dim tbl As RenderTable
        Dim tc As TableCell
        Dim strSQL As String
        Dim SchoolsData As DataTable
        Dim sNCEA As String = ""
        Dim WDA As WDABase
        WDA = New WDABase
        Call WDA.OpenConnection()

        strSQL = "Select [NZQA] from [Students] where [ID] = " & lrec.ToString
        WDA.SQL = strSQL
        Call WDA.InitialiseCommand()
        Call WDA.InitialiseDataAdapter()
        SchoolsData = New DataTable
        Call WDA.FillDataTable(SchoolsData)
        If SchoolsData.Rows.Count > 0 Then
            sNCEA = "" & SchoolsData.Rows(0).Item(0)
        End If
        SchoolsData.Dispose()
        Call WDA.Dispose()

       
        cpd.RenderBlockText("Literacy Numeracy Summary" & vbCr & vbCr)
        ' calc_litnum is only called when the student's NZQA column is non-empty. The table is
        ' still rendered either way, using whatever the grid and sMessage then hold.
        If sNCEA <> "" Then
            Call calc_litnum(lrec)
        End If

        tbl = New RenderTable(cpd)
        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
        tbl.Columns.AddSome(3)
        tbl.Body.Rows.AddSome(1)
        tbl.Columns(0).WidthStr = "4.0cm"
        tbl.Columns(1).WidthStr = "3.0cm"
        tbl.Columns(2).WidthStr = "11.0cm"
        tbl.StyleTableCell.BackColor = Color.Goldenrod
        tbl.Body.Cell(0, 0).RenderText.Text = "Criteria"
        tbl.Body.Cell(0, 1).RenderText.Text = "Result"
        tbl.Body.Cell(0, 2).RenderText.Text = "Details"


        cpd.RenderBlock(tbl)
        tbl.Dispose()

        tbl = New RenderTable(cpd)
        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
        tbl.Columns.AddSome(3)
        tbl.Body.Rows.AddSome(5)
        tbl.Columns(0).WidthStr = "4.0cm"
        tbl.Columns(1).WidthStr = "3.0cm"
        tbl.Columns(2).WidthStr = "11.0cm"
        tbl.StyleTableCell.BackColor = Color.White

        ' The Details column is a single cell spanning all five rows, so sMessage appears once
        ' beside every criterion.
        tc = tbl.Body.Cell(0, 2)
        tc.SpanRows = 5

        tbl.Body.Cell(0, 0).RenderText.Text = "Level 1 Literacy"
        tbl.Body.Cell(1, 0).RenderText.Text = "Level 1 Numeracy"
        tbl.Body.Cell(2, 0).RenderText.Text = "Level 2 Reading"
        tbl.Body.Cell(3, 0).RenderText.Text = "Level 2 Writing"
        tbl.Body.Cell(4, 0).RenderText.Text = "UE Numeracy"

        ' Grid rows 0 to 4, column 1, map one-to-one onto the five criteria rows above.
        tbl.Body.Cell(0, 1).RenderText.Text = frmFIPrints.grdAnalysis.Cell(0, 1).Text
        tbl.Body.Cell(1, 1).RenderText.Text = frmFIPrints.grdAnalysis.Cell(1, 1).Text
        tbl.Body.Cell(2, 1).RenderText.Text = frmFIPrints.grdAnalysis.Cell(2, 1).Text
        tbl.Body.Cell(3, 1).RenderText.Text = frmFIPrints.grdAnalysis.Cell(3, 1).Text
        tbl.Body.Cell(4, 1).RenderText.Text = frmFIPrints.grdAnalysis.Cell(4, 1).Text

        ' Concatenating with "" gives an empty cell when sMessage is Nothing.
        tbl.Body.Cell(0, 2).RenderText.Text = "" & sMessage

        cpd.RenderBlock(tbl)
        tbl.Dispose()
        cpd.RenderBlockText(vbCr)


    End Sub

    ''' <summary>
    ''' Renders the NCEA entry score table by loading the stored NCEACalc text into frmFICalculator
    ''' and copying its grid.
    ''' </summary>
    Public Sub render_ncea_calculator(ByVal cpd As C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer)
        Dim tbl As RenderTable
        Dim strSQL As String
        Dim SchoolsData As DataTable
        Dim sNCEA As String = ""
        Dim WDA As WDABase
        WDA = New WDABase
        Call WDA.OpenConnection()
        Dim i, j As Integer
        strSQL = "Select [NCEACalc] from [Students] where [ID] = " & lrec.ToString
        WDA.SQL = strSQL
        Call WDA.InitialiseCommand()
        Call WDA.InitialiseDataAdapter()
        SchoolsData = New DataTable
        Call WDA.FillDataTable(SchoolsData)
        If SchoolsData.Rows.Count > 0 Then
            sNCEA = "" & SchoolsData.Rows(0).Item(0)
        End If
        SchoolsData.Dispose()
        Call WDA.Dispose()

       
        ' The header and body tables share widths of 4, 2, 2 and 2 cm so their columns line up.
        cpd.RenderBlockText("NCEA Entry Score calculation " & vbCrLf & vbCrLf)
        'show label
        tbl = New RenderTable(cpd)

        tbl.Columns.AddSome(4)
        tbl.Body.Rows.AddSome(1)
        tbl.Body.Rows(0).HeightStr = "1cm"
        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Bold)

        tbl.Columns(0).WidthStr = "4.0cm"
        tbl.Columns(1).WidthStr = "2cm"
        tbl.Columns(2).WidthStr = "2cm"
        tbl.Columns(3).WidthStr = "2cm"

        tbl.Body.Cell(0, 0).RenderText.Text = "Approved Subjects"
        tbl.Body.Cell(0, 1).RenderText.Text = "Excellence" & vbCrLf & "Credits"
        tbl.Body.Cell(0, 2).RenderText.Text = "Merit" & vbCrLf & "Credits"
        tbl.Body.Cell(0, 3).RenderText.Text = "Achieved" & vbCrLf & "Credits"
        tbl.StyleTableCell.BackColor = Color.Goldenrod
        cpd.RenderBlock(tbl)
        tbl.Dispose()


        tbl = New RenderTable(cpd)
        tbl.Columns.AddSome(4)
        ' The body has ten rows, 0 to 9, so grid rows 1 to 10 fit. Row 9 is later overwritten with
        ' the total.
        tbl.Body.Rows.AddSome(10)
        tbl.Columns(0).WidthStr = "4.0cm"
        tbl.Columns(1).WidthStr = "2cm"
        tbl.Columns(2).WidthStr = "2cm"
        tbl.Columns(3).WidthStr = "2cm"
        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Regular)


        ' sData must be assigned before Show so the form works from this student's data; the grid
        ' is read only after Show returns.
        frmFICalculator.sData = sNCEA
        frmFICalculator.Show()
        ' Grid row i and columns 1 to 4 map to table row i-1 and columns 0 to 3. For the index to
        ' stay in range, the grid may have at most 11 rows.
        For i = 1 To frmFICalculator.grdCalc.Rows - 1

            For j = 0 To 3
                tbl.Body.Cell(i - 1, j).RenderText.Text = frmFICalculator.grdCalc.Cell(i, j + 1).Text
            Next j

        Next i

        tbl.Body.Cell(9, 0).RenderText.Text = "Total Entry Score"
        ' The total is the sum of grid row 9, columns 2 to 4, with blank or non-numeric cells read
        ' as 0. For example, 40, 30 and 20 give "90 pts", written in the second column.
        tbl.Body.Cell(9, 1).RenderText.Text = (Val(frmFICalculator.grdCalc.Cell(9, 2).Text) + Val(frmFICalculator.grdCalc.Cell(9, 3).Text) + Val(frmFICalculator.grdCalc.Cell(9, 4).Text)).ToString & " pts"

        cpd.RenderBlock(tbl)

        cpd.RenderBlockText(" " & vbCrLf)
        tbl.Dispose()
        cpd.RenderBlockText(vbCr)
        ' The form is closed only after all its grid values have been copied into the table.
        frmFICalculator.Close()
    End Sub

    ''' <summary>
    ''' Renders a fixed, unfilled rating grid of seven qualities against four grades; it reads no
    ''' data, so the output is the same for every student.
    ''' </summary>
    Public Sub render_personal_qualities(ByVal cpd As C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer)
        Dim strSQL As String
        Dim SchoolsData As DataTable
        Dim sNCEA As String = ""
        Dim tbl As RenderTable

        cpd.RenderBlockText("Personal Qualities" & vbCrLf & vbCrLf)

        tbl = New RenderTable(cpd)

        tbl.Columns.AddSome(5)
        tbl.Body.Rows.AddSome(1)
        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Bold)

        tbl.Body.Rows(0).HeightStr = "1cm"
        tbl.Columns(0).WidthStr = "4.0cm"
        tbl.Columns(1).WidthStr = "3.0cm"
        tbl.Columns(2).WidthStr = "3.0cm"
        tbl.Columns(3).WidthStr = "3.0cm"
        tbl.Columns(4).WidthStr = "3.0cm"
        ' Column 0 of the header stays blank because it sits above the quality names.
        tbl.Body.Cell(0, 1).RenderText.Text = "Very good"
        tbl.Body.Cell(0, 2).RenderText.Text = "Good"
        tbl.Body.Cell(0, 3).RenderText.Text = "Fair"
        tbl.Body.Cell(0, 4).RenderText.Text = "Poor"


        tbl.StyleTableCell.BackColor = Color.Goldenrod
        cpd.RenderBlock(tbl)
        tbl.Dispose()

        tbl = New RenderTable(cpd)

        tbl.Columns.AddSome(5)
        ' Seven body rows, one per quality label below, with the four grade columns left empty for
        ' marking by hand.
        tbl.Body.Rows.AddSome(7)
        tbl.Columns(0).WidthStr = "4.0cm"
        tbl.Columns(1).WidthStr = "3.0cm"
        tbl.Columns(2).WidthStr = "3.0cm"
        tbl.Columns(3).WidthStr = "3.0cm"
        tbl.Columns(4).WidthStr = "3.0cm"
        tbl.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Regular)

        tbl.Body.Cell(0, 0).RenderText.Text = "Punctual"
        tbl.Body.Cell(1, 0).RenderText.Text = "Correctly dressed"
        tbl.Body.Cell(2, 0).RenderText.Text = "Co-operative"
        tbl.Body.Cell(3, 0).RenderText.Text = "Pleasant / polite"
        tbl.Body.Cell(4, 0).RenderText.Text = "Reliable"
        tbl.Body.Cell(5, 0).RenderText.Text = "Confident"
        tbl.Body.Cell(6, 0).RenderText.Text = "Enthusiastic"

        tbl.StyleTableCell.BackColor = Color.White
        
        cpd.RenderBlock(tbl)
        tbl.Dispose()
        cpd.RenderBlockText(" " & vbCrLf)

    End Sub

End Module
