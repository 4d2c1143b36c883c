' Prints three sections of a student report into a C1PrintDocument: a vocational rating grid, a
' table of achievements and a table of goals. Each section writes a heading, renders a bold
' Goldenrod header table, then renders a body table below it with the same column widths so the
' columns line up. The achievements and goals routines read one text column from the Students row
' whose ID is lrec. That text holds records ended by Chr(241), with fields split by "|", and each
' record becomes one body row. Every table is disposed right after it is rendered, so the rt
' variable can be reused.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Imports System.Drawing
Imports C1.Win
Imports System.Drawing.Printing
Imports FlexCell

Partial Module modFIPrints
    ''' <summary>
    ''' Renders a fixed, blank vocational rating grid with five skill labels against four rating
    ''' columns, and reads no data. It writes straight into cpd in order, so the caller decides
    ''' where this block sits among the other sections.
    ''' </summary>
    Public Sub render_vocational(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer)
        Dim stemp As String = ""
        Dim rt As C1.C1PrintDocument.RenderTable

        cpd.RenderBlockText("Vocational" & vbCrLf & vbCrLf)

        ' The header table has one 1cm row with an empty first cell, so the rating captions sit
        ' over columns 1 to 4 of the body table below.
        rt = New C1.C1PrintDocument.RenderTable(cpd)
        rt.Columns.AddSome(5)
        rt.Body.Rows.AddSome(1)
        rt.Body.Rows(0).HeightStr = "1cm"
        rt.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold)
        ' These widths (4cm then four of 3cm) are repeated in the body table. Changing one table
        ' without the other breaks the column alignment.
        rt.Columns(0).WidthStr = "4.0cm"
        rt.Columns(1).WidthStr = "3.0cm"
        rt.Columns(2).WidthStr = "3.0cm"
        rt.Columns(3).WidthStr = "3.0cm"
        rt.Columns(4).WidthStr = "3.0cm"
        CType(rt.Body.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Very good"
        CType(rt.Body.Cell(0, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Good"
        CType(rt.Body.Cell(0, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Fair"
        CType(rt.Body.Cell(0, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Poor"
        ' The back colour is set on the whole table style, while the font is set only on the body
        ' style.
        rt.StyleTableCell.BackColor = Color.Goldenrod
        cpd.RenderBlock(rt)
        ' RenderBlock comes before Dispose, so the table is already placed in the document when it
        ' is released.
        rt.Dispose()

        ' The second table has five rows, one per skill label, in the same five-column layout.
        rt = New C1.C1PrintDocument.RenderTable(cpd)
        rt.Columns.AddSome(5)
        rt.Body.Rows.AddSome(5)
        rt.Columns(0).WidthStr = "4.0cm"
        rt.Columns(1).WidthStr = "3.0cm"
        rt.Columns(2).WidthStr = "3.0cm"
        rt.Columns(3).WidthStr = "3.0cm"
        rt.Columns(4).WidthStr = "3.0cm"
        rt.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)
        ' Only column 0 is filled. The four rating cells in each row print empty.
        CType(rt.Body.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Worked independently"
        CType(rt.Body.Cell(1, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Worked with others"
        CType(rt.Body.Cell(2, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Showed initiative"
        CType(rt.Body.Cell(3, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Used equipment carefully"
        CType(rt.Body.Cell(4, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Showed improved skills"
        rt.StyleTableCell.BackColor = Color.White
        cpd.RenderBlock(rt)
        rt.Dispose()

        ' A blank line separates this section from the next block rendered into cpd.
        cpd.RenderBlockText(" " & vbCrLf)

    End Sub

    ''' <summary>
    ''' Renders one achievements section. The choice between a lookup by year level and a fixed
    ''' column comes from lcol, and the field text is then parsed into a two-column Date/Achievement
    ''' table.
    ''' </summary>
    Public Sub render_achievements(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer, ByVal lcol As Long)
        Dim stemp As String
        Dim dt As System.Data.DataTable
        Dim cap As WDABase
        Dim row As Integer, col As Integer, i As Integer, temp As Integer, pos As Integer
        Dim lfield As Long = 0
        Dim ftemp As String, fname As String
        Dim coltitle As String
        Dim rt As C1.C1PrintDocument.RenderTable

        coltitle = ""
        stemp = ""
        fname = ""
        ' For lcol 307, the column comes from the student's current year level. For any other
        ' lcol, the column is given by lcol itself.
        Select Case lcol
            ' A first query reads Yearlevel for the student. If no row comes back, stemp stays
            ' empty and nothing is chosen.
            Case 307 ' acheiements
                stemp = ""
                cap = New WDABase
                cap.OpenConnection()
                cap.SQL = "Select [Yearlevel] from [Students] where [ID] = " & lrec.ToString
                cap.InitialiseCommand()
                cap.InitialiseDataAdapter()
                dt = New System.Data.DataTable
                cap.FillDataTable(dt)
                If dt.Rows.Count > 0 Then
                    stemp = "" & dt.Rows(0).Item(0)
                End If
                dt.Dispose()
                cap.Dispose()

                ' The lfield values step by 9 from 37 (7 gives 37, 8 gives 46, up to 14 gives
                ' 100). A year level outside 7 to 14 leaves lfield at 0, so the field query below
                ' is skipped and the title prints empty.
                If stemp <> "" Then
                    Select Case stemp
                        Case "7"
                            coltitle = "Year 7 Achievements"
                            lfield = 37
                        Case "8"
                            coltitle = "Year 8 Achievements"
                            lfield = 46
                        Case "9"
                            coltitle = "Year 9 Achievements"
                            lfield = 55
                        Case "10"
                            coltitle = "Year 10 Achievements"
                            lfield = 64
                        Case "11"
                            coltitle = "Year 11 Achievements"
                            lfield = 73
                        Case "12"
                            coltitle = "Year 12 Achievements"
                            lfield = 82
                        Case "13"
                            coltitle = "Year 13 Achievements"
                            lfield = 91
                        Case "14"
                            coltitle = "Year 14 Achievements"
                            lfield = 100
                    End Select
                    fname = "Achievements" & stemp
                End If
            ' Here lcol is the offset plus 100, so lcol 146 gives lfield 46, which selects
            ' Achievements8 with the title "Year 8 Achievements". Only these eight offsets set
            ' fname and coltitle.
            Case Else
                lfield = lcol - 100
                Select Case lfield
                    Case 37
                        fname = "Achievements7"
                        coltitle = "Year 7 Achievements"
                    Case 46
                        fname = "Achievements8"
                        coltitle = "Year 8 Achievements"
                    Case 55
                        fname = "Achievements9"
                        coltitle = "Year 9 Achievements"
                    Case 64
                        fname = "Achievements10"
                        coltitle = "Year 10 Achievements"
                    Case 73
                        fname = "Achievements11"
                        coltitle = "Year 11 Achievements"
                    Case 82
                        fname = "Achievements12"
                        coltitle = "Year 12 Achievements"
                    Case 91
                        fname = "Achievements13"
                        coltitle = "Year 13 Achievements"
                    Case 100
                        fname = "Achievements14"
                        coltitle = "Year 14 Achievements"
                End Select
        End Select

        ' The lfield > 0 check is the only gate on the second query, which reads the single column
        ' named by fname for the same student ID. stemp is reset first, so leftover year-level
        ' text can never be parsed as achievements.
        If lfield > 0 Then
            stemp = ""
            cap = New WDABase
            cap.OpenConnection()
            cap.SQL = "Select [" & fname & "] from [Students] where [ID] = " & lrec.ToString
            cap.InitialiseCommand()
            cap.InitialiseDataAdapter()
            dt = New System.Data.DataTable
            cap.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                stemp = "" & dt.Rows(0).Item(0)
            End If
            dt.Dispose()
            cap.Dispose()
        End If

        ' The title is rendered even when no data was found, so the header table always has a
        ' heading above it.
        cpd.RenderBlockText(coltitle & vbCrLf & vbCrLf)

        ' The header widths of 2cm and 16cm (18cm in total) must match the body table created
        ' below.
        rt = New C1.C1PrintDocument.RenderTable(cpd)
        rt.Columns.AddSome(2)
        rt.Body.Rows.AddSome(1)
        rt.Body.Rows(0).HeightStr = "1cm"
        rt.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold)
        rt.Columns(0).WidthStr = "2.0cm"
        rt.Columns(1).WidthStr = "16.0cm"
        CType(rt.Body.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Date"
        CType(rt.Body.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Achievement"
        rt.StyleTableCell.BackColor = Color.Goldenrod
        cpd.RenderBlock(rt)
        rt.Dispose()

        ' Each Chr(241) ends one record, so the count of separators is the number of body rows.
        ' Any text after the last separator is not counted and is never printed.
        temp = 0
        For i = 1 To Len(stemp)
            If Mid(stemp, i, 1) = Chr(241) Then
                temp += 1
            End If
        Next

        ' If there are no separators, including an empty field, only the heading and header table
        ' appear.
        If temp > 0 Then
            rt = New C1.C1PrintDocument.RenderTable(cpd)
            rt.Columns.AddSome(2)
            rt.Body.Rows.AddSome(temp)
            rt.Columns(0).WidthStr = "2.0cm"
            rt.Columns(1).WidthStr = "16.0cm"
            rt.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)

            ' Worked example: for "d1|first" & Chr(241) & "d2|second" & Chr(241), temp is 2. The
            ' first pass finds pos 9, sets ftemp to "d1|first|" and leaves "d2|second" & Chr(241)
            ' in stemp. The second pass fills row 1 in the same way.
            row = -1
            pos = InStr(stemp, Chr(241))
            Do While pos > 0
                col = -1
                ' The "|" appended to ftemp makes the last field end in a delimiter, so the inner
                ' loop emits it too. sLeft and sRight split the text around the separator at pos
                ' and drop the separator itself.
                ftemp = sLeft(stemp, pos - 1) & "|"
                stemp = sRight(stemp, Len(stemp) - pos)
                row += 1
                pos = InStr(ftemp, "|")
                ' col restarts at -1 for each record, so the fields fill columns 0, 1 and so on
                ' from the left. In the example, row 0 gets "d1" in column 0 and "first" in column
                ' 1.
                Do While pos > 0
                    col += 1
                    CType(rt.Body.Cell(row, col), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = sLeft(ftemp, pos - 1)
                    ftemp = sRight(ftemp, Len(ftemp) - pos)
                    pos = InStr(ftemp, "|")
                Loop
                ' The search restarts on what remains of stemp, which gets shorter on every pass,
                ' so the loop ends once no separator is left.
                pos = InStr(stemp, Chr(241))
            Loop
            cpd.RenderBlock(rt)
            rt.Dispose()
        End If

        ' A trailing blank line separates this section from the next block.
        cpd.RenderBlockText(" " & vbCrLf)

    End Sub

    ''' <summary>
    ''' Renders one goals section with the same flow as render_achievements. The differences are the
    ''' trigger value 308, offsets that are one higher (38, 47, up to 101), the Goals columns, and a
    ''' five-column table.
    ''' </summary>
    Public Sub render_goals(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer, ByVal lcol As Long)
        Dim stemp As String
        Dim dt As System.Data.DataTable
        Dim cap As WDABase
        Dim row As Integer, col As Integer, i As Integer, temp As Integer, pos As Integer
        Dim lfield As Long = 0
        Dim ftemp As String, fname As String
        Dim coltitle As String
        Dim rt As C1.C1PrintDocument.RenderTable

        coltitle = ""
        stemp = ""
        fname = ""
        Select Case lcol
            ' For lcol 308, the first query reads the student's Yearlevel to choose the Goals
            ' column. As with achievements, no row or an unknown level leaves lfield at 0.
            Case 308 ' goals
                stemp = ""
                cap = New WDABase
                cap.OpenConnection()
                cap.SQL = "Select [Yearlevel] from [Students] where [ID] = " & lrec.ToString
                cap.InitialiseCommand()
                cap.InitialiseDataAdapter()
                dt = New System.Data.DataTable
                cap.FillDataTable(dt)
                If dt.Rows.Count > 0 Then
                    stemp = "" & dt.Rows(0).Item(0)
                End If
                dt.Dispose()
                cap.Dispose()

                ' Each offset here is the achievements offset plus one, so year 10 maps to 65 here
                ' against 64 there, and the two lcol ranges never overlap.
                If stemp <> "" Then
                    Select Case stemp
                        Case "7"
                            coltitle = "Year 7 Goals"
                            lfield = 38
                        Case "8"
                            coltitle = "Year 8 Goals"
                            lfield = 47
                        Case "9"
                            coltitle = "Year 9 Goals"
                            lfield = 56
                        Case "10"
                            coltitle = "Year 10 Goals"
                            lfield = 65
                        Case "11"
                            coltitle = "Year 11 Goals"
                            lfield = 74
                        Case "12"
                            coltitle = "Year 12 Goals"
                            lfield = 83
                        Case "13"
                            coltitle = "Year 13 Goals"
                            lfield = 92
                        Case "14"
                            coltitle = "Year 14 Goals"
                            lfield = 101
                    End Select
                    fname = "Goals" & stemp
                End If
            ' lcol 165 gives lfield 65, which selects Goals10 with the title "Year 10 Goals". Only
            ' the eight listed offsets set fname and coltitle.
            Case Else
                lfield = lcol - 100
                Select Case lfield
                    Case 38
                        fname = "Goals7"
                        coltitle = "Year 7 Goals"
                    Case 47
                        fname = "Goals8"
                        coltitle = "Year 8 Goals"
                    Case 56
                        fname = "Goals9"
                        coltitle = "Year 9 Goals"
                    Case 65
                        fname = "Goals10"
                        coltitle = "Year 10 Goals"
                    Case 74
                        fname = "Goals11"
                        coltitle = "Year 11 Goals"
                    Case 83
                        fname = "Goals12"
                        coltitle = "Year 12 Goals"
                    Case 92
                        fname = "Goals13"
                        coltitle = "Year 13 Goals"
                    Case 101
                        fname = "Goals14"
                        coltitle = "Year 14 Goals"
                End Select
        End Select


        ' This reads the chosen Goals column for student lrec. stemp is cleared first, so the
        ' year-level text is not parsed as goals.
        If lfield > 0 Then
            stemp = ""
            cap = New WDABase
            cap.OpenConnection()
            cap.SQL = "Select [" & fname & "] from [Students] where [ID] = " & lrec.ToString
            cap.InitialiseCommand()
            cap.InitialiseDataAdapter()
            dt = New System.Data.DataTable
            cap.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                stemp = "" & dt.Rows(0).Item(0)
            End If
            dt.Dispose()
            cap.Dispose()
        End If

        cpd.RenderBlockText(coltitle & vbCrLf & vbCrLf)

        ' The five header widths add up to 18cm, the same total as the achievements table. The
        ' body table below repeats them so the columns line up.
        rt = New C1.C1PrintDocument.RenderTable(cpd)
        rt.Columns.AddSome(5)
        rt.Body.Rows.AddSome(1)
        rt.Body.Rows(0).HeightStr = "1cm"
        rt.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold)
        rt.Columns(0).WidthStr = "2.0cm"
        rt.Columns(1).WidthStr = "4.0cm"
        rt.Columns(2).WidthStr = "2.0cm"
        rt.Columns(3).WidthStr = "2.0cm"
        rt.Columns(4).WidthStr = "8.0cm"
        CType(rt.Body.Cell(0, 0), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Date"
        CType(rt.Body.Cell(0, 1), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Goal detail"
        ' The embedded vbCrLf breaks this caption and the next one over two lines inside the 1cm
        ' header row.
        CType(rt.Body.Cell(0, 2), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Date to be" & vbCrLf & "Completed"
        CType(rt.Body.Cell(0, 3), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Date" & vbCrLf & "Completed"
        CType(rt.Body.Cell(0, 4), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = "Comment"
        rt.StyleTableCell.BackColor = Color.Goldenrod
        cpd.RenderBlock(rt)
        rt.Dispose()

        ' Body rows are counted by Chr(241) separators, as in achievements. Trailing text with no
        ' separator after it is ignored.
        temp = 0
        For i = 1 To Len(stemp)
            If Mid(stemp, i, 1) = Chr(241) Then
                temp += 1
            End If
        Next

        If temp > 0 Then
            rt = New C1.C1PrintDocument.RenderTable(cpd)
            rt.Columns.AddSome(5)
            rt.Body.Rows.AddSome(temp)
            rt.Columns(0).WidthStr = "2.0cm"
            rt.Columns(1).WidthStr = "4.0cm"
            rt.Columns(2).WidthStr = "2.0cm"
            rt.Columns(3).WidthStr = "2.0cm"
            rt.Columns(4).WidthStr = "8.0cm"
            rt.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)

            ' Fields in each record fill the columns left to right, which should match Date, Goal
            ' detail, Date to be Completed, Date Completed and Comment in that order. A record
            ' with fewer fields leaves its right-hand cells blank.
            row = -1
            pos = InStr(stemp, Chr(241))
            Do While pos > 0
                col = -1
                ftemp = sLeft(stemp, pos - 1) & "|"
                stemp = sRight(stemp, Len(stemp) - pos)
                row += 1
                pos = InStr(ftemp, "|")
                Do While pos > 0
                    col += 1
                    CType(rt.Body.Cell(row, col), C1.C1PrintDocument.DocumentElementWithRO).RenderText.Text = sLeft(ftemp, pos - 1)
                    ftemp = sRight(ftemp, Len(ftemp) - pos)
                    pos = InStr(ftemp, "|")
                Loop
                pos = InStr(stemp, Chr(241))
            Loop
            cpd.RenderBlock(rt)
            rt.Dispose()
        End If


        ' A blank line ends the goals section.
        cpd.RenderBlockText(" " & vbCrLf)

    End Sub

End Module
