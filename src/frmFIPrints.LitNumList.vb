' Prints a landscape literacy and numeracy report, one section per class, group or year level, or
' a single section for all students, depending on which format option is checked. Matching student
' rows are first copied from the database into the grdAnalysis grid, with a sort key, and the grid
' is sorted. The grid is then printed section by section through the cpd1 document. Each student's
' NZQA text is turned into ten numbers by calculate_literacy_and_numeracy, and those numbers fill
' the score and "Passed" columns.
Imports System.Math

Imports C1.C1PrintDocument

Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    ''----------------------------------------------------------------------------------------------------
    ''   Subs
    ''   Name                       Type    Purpose
    ''
    ''   print_LitNum            Private   To print Student Details
    ''
    ''   print_LitNum         L/N details        Print student Literacy and Numeracy details
    ''
    Private Sub print_LitNum()
        Dim bS As Boolean, iI As Integer, sSelStr As String, x As Integer
        ' iElements has indexes 0 to 10, but only 1 to 10 are filled, one from each
        ' pipe-terminated field returned by calculate_literacy_and_numeracy.
        Dim iElements(10) As Integer, iR As Integer
        Dim iJ As Integer
        Dim rowNum As Integer
        Dim renderText As String

        Dim sTitle As String
        Dim sGroup As String
        Dim sTmp As String
        Dim sYear As String

        ''-- we are printing literacy and numeracy details
        iPurpose = 2

        ' The wait cursor is set back to the arrow at the end of the method.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ''use for the table rendering
        Dim renderTable As New RenderTable(cpd1)

        ''get the list of years selected
        sSelStr = "|"
        ' sSelStr and sTitle are pipe-delimited lists with a leading pipe, so a value is tested as
        ' "|value|" and "1" cannot match inside "11".
        sTitle = ""

        ''-- list of years or groups selected to print details for
        sYear = "|"

        ' bStarted is shared with the rest of the form; it decides whether a section calls
        ' StartDoc (first section) or NewPage (later sections).
        bStarted = False

        rowNum = 0
        ''go to the results tab
        TabControl1.SelectedIndex = 1

        ''-- get which years to print
        If optFormat4.Checked Then
            ' In the group format, the selected items are group names kept as text, so selecting A
            ' and B gives sYear "|A|B|". Every year from 7 to 14 is allowed, so only the group
            ' filters students.
            For iI = 0 To lstYears.SelectedItems.Count - 1
                sTmp = lstYears.SelectedItems.Item(iI).ToString
                sYear = sYear + sTmp + "|"
            Next

            sSelStr = "|7|8|9|10|11|12|13|14|"
        Else
            ' Other formats map each "Year N" item to "N|"; items with any other text are ignored.
            ' Selecting Year 9 and Year 10 gives "|9|10|".
            For iI = 0 To lstYears.SelectedItems.Count - 1
                sTmp = lstYears.SelectedItems.Item(iI).ToString
                If sTmp = "Year 7" Then
                    sSelStr = sSelStr + "7|"
                ElseIf sTmp = "Year 8" Then
                    sSelStr = sSelStr + "8|"
                ElseIf sTmp = "Year 9" Then
                    sSelStr = sSelStr + "9|"
                ElseIf sTmp = "Year 10" Then
                    sSelStr = sSelStr + "10|"
                ElseIf sTmp = "Year 11" Then
                    sSelStr = sSelStr + "11|"
                ElseIf sTmp = "Year 12" Then
                    sSelStr = sSelStr + "12|"
                ElseIf sTmp = "Year 13" Then
                    sSelStr = sSelStr + "13|"
                ElseIf sTmp = "Year 14" Then
                    sSelStr = sSelStr + "14|"
                End If
            Next

        End If

        ' sTitle lists the sections to print. For the year format it is the selected years, so a
        ' year with no students still gets a page showing "Students : 0". For the class and group
        ' formats it is filled while rows are read. For the "All" format it yields exactly one
        ' section.
        If optFormat3.Checked Then
            sTitle = "All|"
        ElseIf optFormat2.Checked Then
            sTitle = sSelStr
        Else
            sTitle = "|"
        End If


        ' The grid is emptied and cut back to a header row, with six columns. These hold the full
        ' name, family name, class or group, NZQA text, year level and sort key.
        With grdAnalysis
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Rows = 1
        End With

        iR = 0

        Dim myData As New WDABase
        Dim dt As DataTable
        Dim dr As DataRow

        myData.OpenConnection()

        Try
            myData.SQL = "Select [Family name], [First names], [Yearlevel], [Class], [Group], [NZQA] from [Students]"
            myData.InitialiseCommand()
            myData.InitialiseDataAdapter()
            dt = New DataTable
            myData.FillDataTable(dt)
            ''if we have rows in the data table
            If dt.Rows.Count > 0 Then

                ' The grid is sized for every fetched student before filtering; the unused rows
                ' are trimmed after the loop.
                grdAnalysis.Rows = dt.Rows.Count + 1

                ''data added to data table so show it in the grid
                For iI = 0 To dt.Rows.Count - 1
                    ' A row is kept only when its year level is in sSelStr and, for the group
                    ' format, its group is in sYear; iR counts the kept rows and is their grid
                    ' row.
                    dr = dt.Rows(iI)
                    ''if a group
                    If ((optFormat4.Checked And InStr(sYear, "|" & dr.Item(4) & "|") > 0) Or Not (optFormat4.Checked)) AndAlso InStr(sSelStr, "|" + dr.Item(2).ToString + "|") > 0 Then
                        iR = iR + 1

                        grdAnalysis.Cell(iR, 0).Text = "" + dr.Item(0).ToString + ", " + dr.Item(1).ToString
                        grdAnalysis.Cell(iR, 1).Text = "" + dr.Item(0).ToString

                        If optFormat1.Checked Then
                            ' Each class is added to sTitle the first time it is seen, so sections
                            ' print in the order classes first appear in the table, not in sorted
                            ' order.
                            If InStr(sTitle, "|" + dr.Item(3).ToString + "|") = 0 Then
                                sTitle = sTitle + dr.Item(3).ToString + "|"
                            End If
                            ' Column 5 is the sort key: class plus full name, so sorting it groups
                            ' each class together and orders names within it.
                            grdAnalysis.Cell(iR, 5).Text = "" + dr.Item(3).ToString + grdAnalysis.Cell(iR, 0).Text
                            grdAnalysis.Cell(iR, 2).Text = "" + dr.Item(3).ToString
                        ElseIf optFormat4.Checked Then
                            If InStr(sTitle, "|" + dr.Item(4).ToString + "|") = 0 Then
                                sTitle = sTitle + dr.Item(4).ToString + "|"
                            End If
                            grdAnalysis.Cell(iR, 5).Text = "" + dr.Item(4).ToString + grdAnalysis.Cell(iR, 0).Text
                            grdAnalysis.Cell(iR, 2).Text = "" + dr.Item(4).ToString
                        ElseIf optFormat2.Checked Then
                            ' The year format also stores the year level in column 4, because the
                            ' print loop matches year sections against column 4, not column 2.
                            grdAnalysis.Cell(iR, 5).Text = "" + dr.Item(2).ToString + grdAnalysis.Cell(iR, 0).Text
                            grdAnalysis.Cell(iR, 2).Text = "" + dr.Item(3).ToString
                            grdAnalysis.Cell(iR, 4).Text = "" + dr.Item(2).ToString
                        Else
                            ' Any other format has no section to group by, so the key is blank and
                            ' sorting uses the name column instead.
                            grdAnalysis.Cell(iR, 5).Text = ""
                            grdAnalysis.Cell(iR, 2).Text = "" + dr.Item(3).ToString
                        End If

                        ' Column 3 keeps the raw NZQA text; it is only decoded when the row is
                        ' printed.
                        grdAnalysis.Cell(iR, 3).Text = "" + dr.Item(5).ToString
                    End If
                Next
                ' Only the filled rows are kept, so the sort and the print loop see no blank rows.
                grdAnalysis.Rows = iR + 1
            End If

            myData.Dispose()


            ''for optFormat1, optFormat2, optFormat4, sort by year level, class
            If optFormat3.Checked Then
                ' Sorting happens after filtering and before printing, so the students in each
                ' printed section come out in sort-key order.
                grdAnalysis.Column(0).Sort(FlexCell.SortEnum.Ascending)
            Else
                grdAnalysis.Column(5).Sort(FlexCell.SortEnum.Ascending)
            End If

            ' When the site name begins with the demonstration text, only the message is shown and
            ' no document is started.
            If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
                MsgBox("You may not print from the demonstration version" + Chr(13) _
                         + "Contact Selbetor Software for further information")

            Else

                ' The page is landscape so that the sixteen table columns, about 27 cm in total,
                ' fit across it.
                cpd1.PageSettings.Landscape = True
                cpd1.PageSettings.Margins.Left = 40
                cpd1.PageSettings.Margins.Right = 40
                cpd1.PageSettings.Margins.Top = 40
                cpd1.PageSettings.Margins.Bottom = 40

                ' "|" means no section was collected, as with no matching rows in the class or
                ' group format, so nothing is printed. Otherwise the leading pipe is dropped, and
                ' each pass takes the text before the next pipe as sGroup.
                If sTitle <> "|" Then
                    sTitle = sRight(sTitle, Len(sTitle) - 1)

                    x = InStr(sTitle, "|")

                    While x > 0
                        sGroup = sLeft(sTitle, x - 1)
                        If optFormat1.Checked Then
                            sHeadmessage = "Student Literacy and Numeracy details for class : " + sGroup
                        ElseIf optFormat4.Checked Then
                            sHeadmessage = "Student Literacy and Numeracy details for group : " + sGroup
                        ElseIf optFormat2.Checked Then
                            sHeadmessage = "Student Literacy and Numeracy details for year " + sGroup
                        Else
                            sHeadmessage = "Student Literacy and Numeracy details"
                        End If

                        ' The current section is cut off the front of sTitle; with "9|10|", the
                        ' first pass prints 9 and leaves "10|".
                        sTitle = sRight(sTitle, Len(sTitle) - x)
                        rowNum = 0

                        ' The first section starts the document and later sections begin on a new
                        ' page, so every section after the first starts on its own page.
                        If Not bStarted Then
                            cpd1.StartDoc()

                            bStarted = True
                        Else
                            cpd1.NewPage()
                        End If

                        cpd1.PageHeader.Height = 0.5
                        cpd1.PageFooter.Height = 0.5

                        ''put text in header and footer
                        cpd1.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
                        cpd1.PageHeader.RenderText.Text = sSitename + "        Literacy / Numeracy details"

                        cpd1.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left

                        cpd1.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center

                        ''sets the font
                        renderTable.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)

                        ''setup the columns
                        If renderTable.Columns.Count < 16 Then
                            ' renderTable is reused for every section, so its 16 columns are added
                            ' only once; only its body rows are cleared between sections.
                            renderTable.Columns.AddSome(16)
                        End If

                        ' One row is added before any student, so each section's table starts with
                        ' an empty row at the top.
                        renderTable.Body.Rows.AddSome(1)

                        ''sets the width of the columns
                        renderTable.Columns(0).WidthStr = "3.2cm"
                        renderTable.Columns(1).WidthStr = "1.2cm"
                        renderTable.Columns(2).WidthStr = "1.6cm"
                        renderTable.Columns(3).WidthStr = "1.6cm"
                        renderTable.Columns(4).WidthStr = "1.6cm"
                        renderTable.Columns(5).WidthStr = "1.6cm"
                        renderTable.Columns(6).WidthStr = "1.6cm"
                        renderTable.Columns(7).WidthStr = "1.6cm"
                        renderTable.Columns(8).WidthStr = "1.6cm"
                        renderTable.Columns(9).WidthStr = "1.6cm"
                        renderTable.Columns(10).WidthStr = "1.6cm"
                        renderTable.Columns(11).WidthStr = "1.6cm"
                        renderTable.Columns(12).WidthStr = "1.6cm"
                        renderTable.Columns(13).WidthStr = "1.6cm"
                        renderTable.Columns(14).WidthStr = "1.6cm"
                        renderTable.Columns(15).WidthStr = "1.6cm"


                        renderTable.StyleTableCell.BackColor = Color.White
                        renderTable.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)

                        ' Every kept grid row is checked for each section, and bS marks the rows
                        ' that belong to the current one. The "All" format takes every row.
                        For iI = 1 To iR
                            bS = False

                            ''get the year to find out whether to print the detail
                            If optFormat1.Checked Or optFormat4.Checked Then
                                If grdAnalysis.Cell(iI, 2).Text = sGroup Then
                                    bS = True
                                End If
                            ElseIf optFormat2.Checked Then
                                If grdAnalysis.Cell(iI, 4).Text = sGroup Then
                                    bS = True
                                End If
                            Else
                                bS = True
                            End If

                            Dim rowLitNum As Integer
                            ''would be written in this group
                            If bS Then
                                rowNum = rowNum + 1

                                ''try using a new way of printing the data
                                renderTable.Body.Rows.AddSome(1)
                                ' The row just added is the last one, so its index is the row
                                ' count minus one.
                                rowLitNum = renderTable.Body.Rows.Count - 1

                                ''add data to table
                                renderTable.Body.Cell(rowLitNum, 0).RenderText.Text = grdAnalysis.Cell(iI, 0).Text

                                ''include class in format one
                                renderTable.Body.Cell(rowLitNum, 1).RenderText.Text = grdAnalysis.Cell(iI, 2).Text


                                renderText = ""

                                ''need to extract the year levels from the Grid values, using the calculate_Literacy_and_Numeracy
                                ''get the string for the details of each student
                                If grdAnalysis.Cell(iI, 3).Text <> "" Then
                                    ' The second argument 1 is passed as it stands; the result
                                    ' must hold at least ten pipe-terminated values for the parse
                                    ' below.
                                    renderText = calculate_literacy_and_numeracy("" + grdAnalysis.Cell(iI, 3).Text, 1)
                                End If
                                ''now extract the values into the elements 1 to 10
                                If renderText <> "" Then
                                    ' Each pass takes the text before the first pipe as a number
                                    ' and drops it and the pipe. For example, "12|0|..." sets
                                    ' element 1 to 12 and leaves "0|...".
                                    For iJ = 1 To 10
                                        ''first get the year level
                                        x = InStr(renderText, "|")
                                        iElements(iJ) = Val(sLeft(renderText, (x - 1)))
                                        renderText = sRight(renderText, Len(renderText) - x)
                                    Next

                                    ' Element 1 is shown in column 2. Column 3 says "Passed" above
                                    ' 7, and column 4 above 14, so a value of 15 passes both and 8
                                    ' passes only column 3.
                                    If iElements(1) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 2).RenderText.Text = iElements(1).ToString
                                        If iElements(1) > 7 Then
                                            renderTable.Body.Cell(rowLitNum, 3).RenderText.Text = "Passed"
                                        End If
                                        If iElements(1) > 14 Then
                                            renderTable.Body.Cell(rowLitNum, 4).RenderText.Text = "Passed"
                                        End If
                                    End If
                                    ' Element 2 fills column 5, and column 6 passes above 7.
                                    ' Elements 4 to 10 follow in columns 7 to 13. Values of zero
                                    ' or less leave the cell blank.
                                    If iElements(2) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 5).RenderText.Text = iElements(2).ToString
                                        If iElements(2) > 7 Then
                                            renderTable.Body.Cell(rowLitNum, 6).RenderText.Text = "Passed"
                                        End If
                                    End If
                                    If iElements(4) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 7).RenderText.Text = iElements(4).ToString
                                    End If
                                    If iElements(5) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 8).RenderText.Text = iElements(5).ToString
                                    End If
                                    If iElements(6) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 9).RenderText.Text = iElements(6).ToString
                                    End If
                                    If iElements(7) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 10).RenderText.Text = iElements(7).ToString
                                    End If
                                    If iElements(8) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 11).RenderText.Text = iElements(8).ToString
                                    End If
                                    If iElements(9) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 12).RenderText.Text = iElements(9).ToString
                                    End If
                                    If iElements(10) > 0 Then
                                        renderTable.Body.Cell(rowLitNum, 13).RenderText.Text = iElements(10).ToString
                                    End If

                                    ' Element 4 is added to element 7 only after both were
                                    ' printed, so the printed numbers are unchanged; the combined
                                    ' value is used in the pass tests below.
                                    iElements(7) = iElements(7) + iElements(4)

                                    Dim sPassed As String
                                    Dim sPassed1 As String

                                    sPassed = ""
                                    sPassed1 = ""
                                    Dim iTmp As Integer
                                    ' iTmp holds the part of combined element 7 still free for
                                    ' column 15. When element 5 alone passes (above 3), all of it
                                    ' stays free: elements 5, 7 and 6 at 4, 2 and 2 pass both
                                    ' columns.
                                    iTmp = iElements(7)

                                    If iElements(5) > 3 Then
                                        sPassed = "Passed"
                                    ElseIf iElements(5) + iElements(7) > 3 Then
                                        sPassed = "Passed"
                                        ' iTmp changes only when element 7 was needed for column
                                        ' 14, and it becomes what elements 5 and 7 leave over 4.
                                        ' With element 5 at 2 and element 7 at 3, iTmp is 1, so
                                        ' column 15 then needs element 6 of at least 3.
                                        iTmp = iTmp + iElements(5) - 4
                                    End If
                                    ' Column 15 passes when element 6 alone is above 3, or when
                                    ' element 6 and the free part of element 7 exceed 3.
                                    If iElements(6) > 3 Then
                                        sPassed1 = "Passed"
                                    Else
                                        If iElements(6) + iTmp > 3 Then
                                            sPassed1 = "Passed"
                                        End If
                                    End If

                                    ' Only when column 14 is still unpassed are elements 8 and 10
                                    ' tried, and iTmp is reset to element 10. With element 8 at 0
                                    ' and element 10 at 5, column 14 passes and iTmp becomes 1.
                                    If sPassed = "" Then
                                        iTmp = iElements(10)
                                        If iElements(8) > 3 Then
                                            sPassed = "Passed"
                                        ElseIf iElements(8) + iElements(10) > 3 Then
                                            sPassed = "Passed"
                                            iTmp = iTmp + iElements(8) - 4
                                        End If
                                    End If

                                    ' Column 15 then tries element 9 with iTmp. If column 14
                                    ' passed earlier, iTmp still holds what was left from element
                                    ' 7, not element 10.
                                    If sPassed1 = "" Then
                                        If iElements(9) > 3 Then
                                            sPassed1 = "Passed"
                                        ElseIf iElements(9) + iTmp > 3 Then
                                            sPassed1 = "Passed"
                                        End If
                                    End If

                                    ' Cells are written only for a pass, so a failed test leaves
                                    ' the cell blank rather than printing a word.
                                    If sPassed <> "" Then
                                        renderTable.Body.Cell(rowLitNum, 14).RenderText.Text = sPassed

                                    End If

                                    If sPassed1 <> "" Then
                                        renderTable.Body.Cell(rowLitNum, 15).RenderText.Text = sPassed1
                                    End If
                                End If
                            End If
                        Next

                        ''renders the table
                        cpd1.RenderBlock(renderTable)

                        ''adds some text
                        cpd1.RenderBlockText(" " + Chr(13) + Chr(10))

                        ''print the students message
                        cpd1.RenderBlockText(" Students : " + rowNum.ToString + Chr(13) + Chr(10))


                        ' The student count printed above is rowNum, reset for each section. The
                        ' next pipe position decides whether another section follows; the loop
                        ' ends when none remain.
                        x = InStr(sTitle, "|")

                        ' The body rows are cleared so the next section's table starts empty,
                        ' apart from its own leading blank row.
                        renderTable.Body.Rows.Clear()

                    End While

                    ' EndDoc runs only when StartDoc was called.
                    If bStarted Then
                        cpd1.EndDoc()
                    End If

                End If

            End If

            myData.CloseConnection()

        Catch myerror As OleDb.OleDbException
            ' The OleDb error is rethrown as a general exception carrying its message and its
            ' inner exception.
            Throw New System.Exception(myerror.Message, myerror.InnerException)
        Finally
            ' The data object is disposed on every path through the Try block, including after the
            ' exception is rethrown.
            myData.Dispose()
        End Try


        ''Releases all resources
        renderTable.Body.Rows.Clear()
        ' The render table is emptied and disposed once all sections have been rendered into the
        ' document.
        renderTable.Dispose()

        ' The arrow cursor replaces the wait cursor set at the start.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow

    End Sub

End Class
