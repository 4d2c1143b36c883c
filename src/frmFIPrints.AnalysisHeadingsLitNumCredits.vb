' Builds the printed headings and totals rows for several C1PrintDocument reports, works out
' literacy and numeracy credit totals, and drives the CSV export, analysis-printing and
' document-design tab buttons. The print routines and the cpd1 NewPageStarted handler share the
' form-level iPurpose value: whichever routine sets it decides which heading block is drawn again
' at the top of every new page, and cmdPrintAnalyses sets it to 0 so those reports get no repeated
' headings. The credit calculator loads pipe-delimited lists of standard numbers from
' standards.txt once per form instance. It then sums the credits of each "~"-separated result
' record into ten buckets and answers one request code per call. The document-design part fills a
' mostly hidden grid and a list box in step from the Documents table.
#Region "Imports"
Imports System.IO
#End Region

Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

#Region "Prints"

    ''' <summary>
    ''' Draws the heading message and then two header tables that stack as a two-level heading. The
    ''' first table puts six group labels over 3.45cm columns. The second repeats Male/Fem/Total
    ''' under each group in 1.15cm columns.
    ''' </summary>
    Private Sub print_AnalysisHeadings()
        Dim r As Integer
        cpd1.RenderBlockText(sHeadmessage & vbCr & vbCr)

        Dim rpt As New C1.C1PrintDocument.RenderTable(cpd1)

        ' The font is set on the body cell style, while the PaleGoldenrod background in the loop
        ' goes on the table-wide cell style. It is reassigned on every pass, with the same result
        ' as setting it once.
        rpt.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
        rpt.Columns.AddSome(7)
        rpt.Body.Rows.AddSome(1)
        rpt.Body.Rows(0).HeightStr = "0.6cm"
        rpt.Columns(0).WidthStr = "5.6cm"
        ' The widths line up: 6 × 3.45cm = 20.7cm, and 18 × 1.15cm = 20.7cm. Each group label
        ' therefore spans exactly one Male/Fem/Total triple, with both tables sharing the 5.6cm
        ' first column.
        For r = 1 To 6
            rpt.Columns(r).WidthStr = "3.45cm"
            rpt.StyleTableCell.BackColor = Color.PaleGoldenrod
        Next

        rpt.Body.Cell(0, 1).RenderText.Text = "European"
        rpt.Body.Cell(0, 2).RenderText.Text = "Maori"
        rpt.Body.Cell(0, 3).RenderText.Text = "Pasifika"
        rpt.Body.Cell(0, 4).RenderText.Text = "Asian"
        rpt.Body.Cell(0, 5).RenderText.Text = "Other"
        rpt.Body.Cell(0, 6).RenderText.Text = "Totals"

        cpd1.RenderBlock(rpt)

        ' A fresh RenderTable replaces the first one, which is already handed to cpd1. The second
        ' header row therefore renders as a separate block directly beneath it.
        rpt = New C1.C1PrintDocument.RenderTable(cpd1)
        rpt.Body.Rows.AddSome(1)
        rpt.Columns.AddSome(19)
        rpt.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
        rpt.Columns(0).WidthStr = "5.6cm"
        For r = 1 To 18
            rpt.Columns(r).WidthStr = "1.15cm"
            rpt.StyleTableCell.BackColor = Color.PaleGoldenrod
        Next
        rpt.Body.Cell(0, 0).RenderText.Text = "Year"
        rpt.Body.Cell(0, 1).RenderText.Text = "Male"
        rpt.Body.Cell(0, 2).RenderText.Text = "Fem"
        rpt.Body.Cell(0, 3).RenderText.Text = "Total"
        rpt.Body.Cell(0, 4).RenderText.Text = "Male"
        rpt.Body.Cell(0, 5).RenderText.Text = "Fem"
        rpt.Body.Cell(0, 6).RenderText.Text = "Total"
        rpt.Body.Cell(0, 7).RenderText.Text = "Male"
        rpt.Body.Cell(0, 8).RenderText.Text = "Fem"
        rpt.Body.Cell(0, 9).RenderText.Text = "Total"
        rpt.Body.Cell(0, 10).RenderText.Text = "Male"
        rpt.Body.Cell(0, 11).RenderText.Text = "Fem"
        rpt.Body.Cell(0, 12).RenderText.Text = "Total"
        rpt.Body.Cell(0, 13).RenderText.Text = "Male"
        rpt.Body.Cell(0, 14).RenderText.Text = "Fem"
        rpt.Body.Cell(0, 15).RenderText.Text = "Total"
        rpt.Body.Cell(0, 16).RenderText.Text = "Male"
        rpt.Body.Cell(0, 17).RenderText.Text = "Fem"
        rpt.Body.Cell(0, 18).RenderText.Text = "Total"

        cpd1.RenderBlock(rpt)


    End Sub

    ''' <summary>
    ''' Renders the heading message followed by a single bold row of seven column titles. The fixed
    ''' widths total 26.2cm, and the 9cm Details column is the widest.
    ''' </summary>
    Private Sub print_AppointmentHeadings()
        Dim rpt As New C1.C1PrintDocument.RenderTable(cpd1)
        Dim iCols As Integer, i As Integer

        rpt.StyleTableCell.BackColor = Color.White
        rpt.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Bold)
        rpt.Columns.AddSome(7)
        rpt.Body.Rows.AddSome(1)
        rpt.StyleTableCell.BackColor = Color.PaleGoldenrod

        rpt.Columns(0).WidthStr = "4.7cm"
        rpt.Columns(1).WidthStr = "3.7cm"
        rpt.Columns(2).WidthStr = "1.2cm"
        rpt.Columns(3).WidthStr = "2.6cm"
        rpt.Columns(4).WidthStr = "2.0cm"
        rpt.Columns(5).WidthStr = "3.0cm"
        rpt.Columns(6).WidthStr = "9.0cm"

        rpt.Body.Cell(0, 0).RenderText.Text = "Student"
        rpt.Body.Cell(0, 1).RenderText.Text = "Staff"
        rpt.Body.Cell(0, 2).RenderText.Text = "Class"
        rpt.Body.Cell(0, 3).RenderText.Text = "Date"
        rpt.Body.Cell(0, 4).RenderText.Text = "Time"
        rpt.Body.Cell(0, 5).RenderText.Text = "Purpose"
        rpt.Body.Cell(0, 6).RenderText.Text = "Details"

        ' Pending window messages are processed before rendering so the form stays responsive
        ' while the document is built.
        Application.DoEvents()
        cpd1.RenderBlockText(sHeadmessage & vbCr & vbCr)
        cpd1.RenderBlock(rpt)
    End Sub

    ''' <summary>
    ''' Renders one row of column totals under the grdList report. It takes column widths from the
    ''' grid itself, so the totals sit under the matching columns.
    ''' </summary>
    Private Sub print_UDTotals()
        Dim iCols As Integer, i As Integer

        ' Grid column 0 is left out. Table column i maps to grid column i+1, and sTotals(i)
        ' supplies that column's total.
        iCols = grdList.Cols - 1


        Dim rpt As New C1.C1PrintDocument.RenderTable(cpd1)

        rpt.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
        rpt.Columns.AddSome(iCols)
        rpt.Body.Rows.AddSome(1)
        rpt.Body.Rows(0).HeightStr = "0.6cm"

        For i = 0 To iCols - 1
            ' Row 5 of grdList holds each column's width as a bare number, which becomes a
            ' centimetre string. For example, "2.5" gives "2.5cm".
            rpt.Columns(i).WidthStr = grdList.Cell(5, i + 1).Text & "cm"
            rpt.StyleTableCell.BackColor = Color.PaleGreen
            ' Only positive totals are written. A zero or negative total leaves its cell blank
            ' rather than printing 0.
            If sTotals(i) > 0 Then
                rpt.Body.Cell(0, i).RenderText.Text = "" & sTotals(i).ToString
            End If
        Next

        Application.DoEvents()
        cpd1.RenderBlock(rpt)


    End Sub

    ''' <summary>
    ''' Runs at the start of every page and redraws the heading block for the report identified by
    ''' iPurpose. Values 1 to 6 each pick one heading routine; any other value, such as the 0 set
    ''' before analysis prints, adds nothing.
    ''' </summary>
    Private Sub cpd1_NewPageStarted(ByVal sender As C1.C1PrintDocument.C1PrintDocument, ByVal e As C1.C1PrintDocument.NewPageStartedEventArgs) Handles cpd1.NewPageStarted

        If iPurpose = 1 Then
            print_UDHeadings()
        ElseIf iPurpose = 2 Then
            print_LitNumHeadings()
        ElseIf iPurpose = 3 Then
            print_PasswordHeadings()
        ElseIf iPurpose = 4 Then
            print_DestinationHeadings()
        ElseIf iPurpose = 5 Then
            print_AppointmentHeadings()
        ElseIf iPurpose = 6 Then
            print_AnalysisHeadings()
        End If

    End Sub

    ''' <summary>
    ''' Returns a credit count or a "Passed"/"No" verdict for one student's results string. The
    ''' request code picks the answer, and any code not handled returns an empty string.
    ''' </summary>
    Private Function calculate_literacy_and_numeracy(ByVal sPassed As String, ByVal iRequest As Integer) As String
        ' Static locals keep the ten pipe-delimited standard lists and the loaded flag between
        ' calls. The standards file is therefore read only on the first successful call.
        Static sStandards(10) As String
        ' The per-bucket totals are rebuilt from zero on every call. Slot 0 is never used; buckets
        ' run from 1 to 10.
        Dim sTotalstandards(10) As Integer
        Dim i As Integer, iFileno As Integer, iTotalstandards As Integer
        Dim iRelationship As Integer, iStart As Integer, iFinish As Integer
        Dim iActual As Integer
        Dim sPass As String, sRequestcategory As String, sRequestnumber As String
        Dim sRequeststandardname As String, sRequeststandardnumber As String
        Dim sRequestpassed As String
        Dim lRequestnumber As Long
        Static bSet As Boolean
        calculate_literacy_and_numeracy = ""
        ' Each list starts as a single "|" so every entry can be tested as "|number|". This stops
        ' 9001 from matching inside 90011.
        If bSet = False Then
            For i = 1 To 10
                sStandards(i) = "|"
            Next i

            ' When the file is missing, bSet stays False. The message therefore appears on every
            ' call, and every list stays "|", so all totals come out 0.
            If Dir(sDbasepath & "/standards.txt") = "" Then
                MsgBox("Unable to find the file of standards" & Chr(13) & "Unable to determin literacy and numeracy")
            Else

                iFileno = FreeFile()
                FileOpen(iFileno, sDbasepath & "/standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.[Shared])
                While Not EOF(iFileno)
                    sRequeststandardname = LineInput(iFileno)
                    ' Each line is split on "*". The text before the first "*" is the standard
                    ' number, and lines without any "*" are skipped entirely.
                    iRelationship = InStr(sRequeststandardname, "*")
                    If iRelationship > 0 Then
                        lRequestnumber = Val(sLeft(sRequeststandardname, iRelationship - 1))
                        sRequeststandardname = sRight(sRequeststandardname, Len(sRequeststandardname) - iRelationship)
                        iActual = 0
                        ' Up to four more "*"-delimited fields are stripped off. iActual keeps the
                        ' numeric value of the last one removed, and the remaining text is
                        ' searched for the flag patterns below.
                        For i = 1 To 4
                            iRelationship = InStr(sRequeststandardname, "*")
                            If iRelationship > 0 Then
                                iActual = Val(sLeft(sRequeststandardname, iRelationship - 1))
                                sRequeststandardname = sRight(sRequeststandardname, Len(sRequeststandardname) - iRelationship)
                            End If
                        Next i
                        ' Patterns are tested in this order and only the first match applies. A
                        ' "Y" flag goes to list 2 only when iActual is 1, while a "Y*N" flag
                        ' always goes to list 1.
                        If InStr(sRequeststandardname, "*Y*I*") > 0 Or InStr(sRequeststandardname, "*Y*E*") > 0 Or lRequestnumber = 93001 Then
                            If iActual = 1 Then
                                If InStr(sStandards(2), "|" & lRequestnumber.ToString & "|") = 0 Then
                                    sStandards(2) = sStandards(2) & lRequestnumber.ToString & "|"
                                End If
                            End If
                        ElseIf InStr(sRequeststandardname, "*Y*N*I*") > 0 Or InStr(sRequeststandardname, "*Y*N*E*") > 0 Or lRequestnumber = 93202 Then
                            If InStr(sStandards(1), "|" & lRequestnumber.ToString & "|") = 0 Then
                                sStandards(1) = sStandards(1) & lRequestnumber.ToString & "|"
                            End If
                        ElseIf InStr(sRequeststandardname, "*B*I*") > 0 Or InStr(sRequeststandardname, "*B*E*") > 0 Then
                            If iActual = 1 Then
                                If InStr(sStandards(2), "|" & lRequestnumber.ToString & "|") = 0 Then
                                    sStandards(2) = sStandards(2) & lRequestnumber.ToString & "|"
                                End If
                            Else
                                ' For "B", "R" and "W" flags, iActual 1 sends the number to list
                                ' 2. Otherwise it goes to list 6, 4 or 5 respectively.
                                If InStr(sStandards(6), "|" & lRequestnumber.ToString & "|") = 0 Then
                                    sStandards(6) = sStandards(6) & lRequestnumber.ToString & "|"
                                End If
                            End If
                        ElseIf InStr(sRequeststandardname, "*R*I*") > 0 Or InStr(sRequeststandardname, "*R*E*") > 0 Then
                            If iActual = 1 Then
                                If InStr(sStandards(2), "|" & lRequestnumber.ToString & "|") = 0 Then
                                    sStandards(2) = sStandards(2) & lRequestnumber.ToString & "|"
                                End If
                            Else
                                If InStr(sStandards(4), "|" & lRequestnumber.ToString & "|") = 0 Then
                                    sStandards(4) = sStandards(4) & lRequestnumber.ToString & "|"
                                End If
                            End If
                        ElseIf InStr(sRequeststandardname, "*W*I*") > 0 Or InStr(sRequeststandardname, "*W*E*") > 0 Then
                            If iActual = 1 Then
                                If InStr(sStandards(2), "|" & lRequestnumber.ToString & "|") = 0 Then
                                    sStandards(2) = sStandards(2) & lRequestnumber.ToString & "|"
                                End If
                            Else
                                If InStr(sStandards(5), "|" & lRequestnumber.ToString & "|") = 0 Then
                                    sStandards(5) = sStandards(5) & lRequestnumber.ToString & "|"
                                End If
                            End If
                        End If
                    End If
                    ' Lists 5 to 9 are assigned these fixed contents after each line read. Once
                    ' the loop ends, they hold exactly these strings; with an empty file the loop
                    ' body never runs and they stay "|".
                    sStandards(5) = "|90724|90380|8834|8823|12427|12428|12430|12429|12905|12419|12420|12421|12422|"
                    sStandards(6) = "|90720|90375|90376|8841|8842|8835|8825|"
                    sStandards(7) = "|90721|90722|90723|90726|90377|90378|90379|90381|"
                    sStandards(8) = "|90441|80752|90753|7266|90781|90784|90786|90789|7267|7268|"
                    sStandards(9) = "|90754|90755|90770|90757|7258|90782|90783|90787|90790|7259|7260|"
                End While

                ' bSet is raised only after a successful read, so a later call never reopens the
                ' file.
                FileClose(iFileno)
                bSet = True
            End If

        End If

        sRequeststandardname = sPassed

            ' Records are the pieces of sPassed that end in "~". Any text after the last "~" is
            ' never processed.
            If InStr(sRequeststandardname, "~") > 0 Then
                iStart = InStr(sRequeststandardname, "~")
                While iStart > 0
                    iRelationship = 1
                    ' A trailing "|" is added so the last field of the record is also followed by
                    ' a delimiter and gets picked up by the field loop.
                    sPass = sLeft(sRequeststandardname, iStart - 1) & "|"
                    sRequeststandardname = sRight(sRequeststandardname, Len(sRequeststandardname) - iStart)
                    iFinish = InStr(sPass, "|")
                    sRequestcategory = ""
                    sRequeststandardnumber = ""
                    sRequestpassed = ""
                    ' iRelationship counts fields starting at 2, so field 2 is the standard
                    ' number, field 4 the credits and field 5 the category. For example, "x|90720
                    ' Title|y|4|A" yields "|90720|", credits 4 and category "A".
                    Do While iFinish > 0
                        iRelationship = iRelationship + 1
                        If iRelationship = 3 Then
                            sRequeststandardnumber = sLeft(sPass, iFinish - 1)
                            ' Only the text before the first space is kept, so "90720 Title"
                            ' becomes 90720. It is then wrapped in pipes to match the list format.
                            If InStr(sRequeststandardnumber, " ") > 0 Then
                                sRequeststandardnumber = sLeft(sRequeststandardnumber, InStr(sRequeststandardnumber, " ") - 1)
                            End If
                            sRequeststandardnumber = "|" & sRequeststandardnumber & "|"
                        ElseIf iRelationship = 5 Then
                            sRequestpassed = sLeft(sPass, iFinish - 1)
                        ElseIf iRelationship = 6 Then
                            sRequestcategory = sLeft(sPass, iFinish - 1)
                        End If
                        sPass = sRight(sPass, Len(sPass) - iFinish)
                        iFinish = InStr(sPass, "|")
                    Loop
                    ' The non-empty test is needed because InStr with an empty search string
                    ' returns 1. Substrings such as "AM" would also pass this check.
                    If InStr("AME", sRequestcategory) > 0 And sRequestcategory <> "" Then
                        ' Lists are checked from 10 down to 1, and the first one holding the
                        ' number gets the credits. A standard in several lists is counted once, in
                        ' its highest-numbered list. Val turns a non-numeric credit field into 0.
                        If InStr(sStandards(10), sRequeststandardnumber) > 0 Then
                            sTotalstandards(10) = sTotalstandards(10) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(9), sRequeststandardnumber) > 0 Then
                            sTotalstandards(9) = sTotalstandards(9) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(8), sRequeststandardnumber) > 0 Then
                            sTotalstandards(8) = sTotalstandards(8) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(7), sRequeststandardnumber) > 0 Then
                            sTotalstandards(7) = sTotalstandards(7) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(6), sRequeststandardnumber) > 0 Then
                            sTotalstandards(6) = sTotalstandards(6) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(5), sRequeststandardnumber) > 0 Then
                            sTotalstandards(5) = sTotalstandards(5) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(4), sRequeststandardnumber) > 0 Then
                            sTotalstandards(4) = sTotalstandards(4) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(3), sRequeststandardnumber) > 0 Then
                            sTotalstandards(3) = sTotalstandards(3) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(2), sRequeststandardnumber) > 0 Then
                            sTotalstandards(2) = sTotalstandards(2) + Val(sRequestpassed)
                        ElseIf InStr(sStandards(1), sRequeststandardnumber) > 0 Then
                            sTotalstandards(1) = sTotalstandards(1) + Val(sRequestpassed)
                        End If
                    End If
                    iStart = InStr(sRequeststandardname, "~")
                End While
            End If

        ' Request 1 returns all ten totals, each followed by "|", for example
        ' "0|12|0|3|0|0|0|0|0|0|".
        If iRequest = 1 Then
            Dim sHold As String
            sHold = ""
            For i = 1 To 10
                sHold = sHold & sTotalstandards(i).ToString & "|"

            Next i
            calculate_literacy_and_numeracy = sHold
        ElseIf iRequest = 185 Then
            calculate_literacy_and_numeracy = sTotalstandards(1).ToString
        ElseIf iRequest = 186 Then
            calculate_literacy_and_numeracy = "No"
            ' Request 186 passes at 10 or more list 1 credits, and request 187 needs 15 or more.
            If sTotalstandards(1) > 9 Then
                calculate_literacy_and_numeracy = "Passed"
            End If

        ElseIf iRequest = 187 Then
            calculate_literacy_and_numeracy = "No"
            If sTotalstandards(1) > 14 Then
                calculate_literacy_and_numeracy = "Passed"
            End If

        ElseIf iRequest = 188 Then
            calculate_literacy_and_numeracy = sTotalstandards(2).ToString
        ElseIf iRequest = 189 Then
            calculate_literacy_and_numeracy = "No"
            If sTotalstandards(2) > 9 Then
                calculate_literacy_and_numeracy = "Passed"
            End If
        ElseIf iRequest = 190 Then
            calculate_literacy_and_numeracy = sTotalstandards(4).ToString
        ElseIf iRequest = 191 Then
            calculate_literacy_and_numeracy = sTotalstandards(5).ToString
        ElseIf iRequest = 192 Then
            calculate_literacy_and_numeracy = sTotalstandards(6).ToString
        ElseIf iRequest = 193 Then
            calculate_literacy_and_numeracy = sTotalstandards(7).ToString
        ElseIf iRequest = 194 Then
            calculate_literacy_and_numeracy = sTotalstandards(8).ToString
        ElseIf iRequest = 195 Then
            calculate_literacy_and_numeracy = sTotalstandards(9).ToString
        ElseIf iRequest = 196 Then
            calculate_literacy_and_numeracy = sTotalstandards(10).ToString
        ElseIf iRequest = 197 Or iRequest = 198 Then
            ' Piece together secondary
            Dim i2 As Integer
            ' List 4 credits are folded into list 7 before the checks, so they count wherever list
            ' 7 does. This change lives only in the local array for this call.
            sTotalstandards(7) = sTotalstandards(7) + sTotalstandards(4)
            calculate_literacy_and_numeracy = "No"
            i2 = sTotalstandards(7)
            ' Request 197 passes when list 5 alone reaches 4, or lists 5 and 7 together do. When
            ' the pair is needed, i2 becomes list5 + list7 − 4. Example: list 5 = 1 and list 7 = 3
            ' passes and leaves i2 = 0 for the 198 test.
            If sTotalstandards(5) > 3 Then
                If iRequest = 197 Then calculate_literacy_and_numeracy = "Passed"
            ElseIf sTotalstandards(5) + sTotalstandards(7) > 3 Then
                If iRequest = 197 Then calculate_literacy_and_numeracy = "Passed"
                i2 = i2 + sTotalstandards(5) - 4
            End If
            ' Request 198 passes when list 6 alone reaches 4, or when list 6 plus what i2 holds of
            ' list 7 reaches 4.
            If sTotalstandards(6) > 3 Then
                If iRequest = 198 Then calculate_literacy_and_numeracy = "Passed"
            ElseIf sTotalstandards(6) + i2 > 3 Then
                If iRequest = 198 Then calculate_literacy_and_numeracy = "Passed"
            End If
            ' The second pass over lists 8, 9 and 10 runs only when the first pass left the answer
            ' at "No" for this request. It repeats the same pairing with list 10 in place of list
            ' 7.
            If calculate_literacy_and_numeracy = "No" Then
                i2 = sTotalstandards(10)
                If sTotalstandards(8) > 3 Then
                    If iRequest = 197 Then calculate_literacy_and_numeracy = "Passed"
                ElseIf sTotalstandards(8) + sTotalstandards(10) > 3 Then
                    If iRequest = 197 Then calculate_literacy_and_numeracy = "Passed"
                    ' For example, list 8 = 2 and list 10 = 5 pass 197 and leave i2 = 5 + 2 − 4 =
                    ' 3. A list 9 total of 1 then makes 1 + 3 = 4, so 198 passes.
                    i2 = i2 + sTotalstandards(8) - 4
                End If
                If sTotalstandards(9) > 3 Then
                    If iRequest = 198 Then calculate_literacy_and_numeracy = "Passed"
                ElseIf sTotalstandards(9) + i2 > 3 Then
                    If iRequest = 198 Then calculate_literacy_and_numeracy = "Passed"
                End If

            End If
        End If

    End Function

#End Region

#Region "Exports"

    ''' <summary>
    ''' The default name ".csv" acts as a marker. If the dialog is cancelled or no name is typed,
    ''' FileName stays ".csv" and nothing is exported.
    ''' </summary>
    Private Sub cmd2csv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd2csv.Click

        sfg1.FileName = ".csv"
        sfg1.Filter = "csv|*.csv"
        sfg1.ShowDialog()
        If sfg1.FileName <> "" And sfg1.FileName <> ".csv" Then
            sExportfilename = sfg1.FileName
            ' The chosen path is passed through sExportfilename, which generate_UDList reads when
            ' called with 1.
            generate_UDList(1)
        End If

    End Sub

#End Region

#Region "Literacy and Numeracy"

#End Region

#Region "Analyses"

    Private Sub cmdPredesignedanalyses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPredesignedanalyses.Click

        ' The other menu buttons are reset first, so that only this one shows the white-on-blue
        ' highlight before tab 4 is shown.
        clear_buttons()
        cmdPredesignedanalyses.ForeColor = Color.White
        cmdPredesignedanalyses.BackColor = Color.FromArgb(255, 0, 105, 255)
        TabControl1.SelectedIndex = 4


    End Sub

    Private Sub cmdPrintAnalyses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintAnalyses.Click

        ' iPurpose 0 stops NewPageStarted from drawing any report headings onto the analysis
        ' pages. The footer is cleared as well.
        iPurpose = 0
        cpd1.PageFooter.RenderText.Text = ""
        ' The list index picks the analysis to print, and index 3 splits by the gender option.
        ' With no selection (index −1) nothing prints.
        If lstAnalyses.SelectedIndex = 0 Then
            print_Interests()
        ElseIf lstAnalyses.SelectedIndex = 1 Then
            print_Events()
        ElseIf lstAnalyses.SelectedIndex = 2 Then
            print_Litnum_analysis()
        ElseIf lstAnalyses.SelectedIndex = 3 Then
            If optGender.Checked = True Then
                Print_appointments_analysis_gender()
            Else
                Print_appointments_analysis_purpose()
            End If

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setup_grdanalysis(0)

    End Sub

#End Region

#Region "Document Design"

    Private Sub cmdDocdesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDocdesign.Click
        clear_buttons()
        ' bLoading is raised only while the tab and splitter change. It is back to False before
        ' the documents, fonts and student fields load, and the editor is then cleared with the
        ' title box locked.
        bLoading = True
        cmdDocdesign.ForeColor = Color.White
        cmdDocdesign.BackColor = Color.FromArgb(255, 0, 105, 255)
        TabControl1.SelectedIndex = 6
        Label1.Text = "Document Design"
        SplitContainer2.SplitterDistance = 193
        bLoading = False
        load_documents()
        load_fonts()
        load_student_fields()
        clear_doc()
        txtTitle.Enabled = False
    End Sub

    ''' <summary>
    ''' Reloads every Documents row, ordered by title, into both grdDocs and lstDocs. List item n
    ''' therefore matches grid row n + 1, since row 0 is the hidden header.
    ''' </summary>
    Private Sub load_documents()
        Dim tblTemp As Data.DataTable
        Dim r As Integer
        setup_grdDocs()
        lstDocs.Items.Clear()
        Dim adoPComm As WDABase = New WDABase
        adoPComm.OpenConnection()
        adoPComm.SQL = "Select * from [Documents] Order by [Title]"
        adoPComm.InitialiseCommand()
        adoPComm.InitialiseDataAdapter()
        tblTemp = New Data.DataTable
        ' The first eight columns of each row are copied by position, so the Documents table needs
        ' at least eight columns. Prefixing "" means null fields show as empty text.
        adoPComm.FillDataTable(tblTemp)

        If tblTemp.Rows.Count > 0 Then
            For r = 0 To tblTemp.Rows.Count - 1
                grdDocs.Rows = grdDocs.Rows + 1
                grdDocs.Cell(grdDocs.Rows - 1, 0).Text = "" & tblTemp.Rows(r)(0).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 1).Text = "" & tblTemp.Rows(r)(1).ToString
                lstDocs.Items.Add("" & tblTemp.Rows(r)(1).ToString)
                grdDocs.Cell(grdDocs.Rows - 1, 2).Text = "" & tblTemp.Rows(r)(2).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 3).Text = "" & tblTemp.Rows(r)(3).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 4).Text = "" & tblTemp.Rows(r)(4).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 5).Text = "" & tblTemp.Rows(r)(5).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 6).Text = "" & tblTemp.Rows(r)(6).ToString
                grdDocs.Cell(grdDocs.Rows - 1, 7).Text = "" & tblTemp.Rows(r)(7).ToString

            Next r
        End If
        ' The table and the connection wrapper are disposed once the grid is filled.
        tblTemp.Dispose()
        adoPComm.Dispose()

    End Sub

    ''' <summary>
    ''' Resets grdDocs to one hidden header row and eight columns. Only column 1, the title, is
    ''' visible; the other seven carry the document fields out of sight.
    ''' </summary>
    Private Sub setup_grdDocs()
        With grdDocs
            ' The clear uses the grid's current size, so it must run before Rows and Cols are
            ' reset.
            .Range(0, 0, grdDocs.Rows - 1, grdDocs.Cols - 1).ClearAll()
            .Rows = 1
            .Cols = 8
            .Column(0).Width = 0
            .Column(1).Width = 200
            .Column(2).Width = 0
            .Column(3).Width = 0
            .Column(4).Width = 0
            .Column(5).Width = 0
            .Column(6).Width = 0
            .Column(7).Width = 0
            .ExtendLastCol = True
            .Row(0).Height = 0
        End With
    End Sub


#End Region

End Class
