' Builds and prints a landscape report that counts how often each bar-separated entry appears
' among students of the chosen year levels. The entries can be interests, skills, favourite or
' best subjects, or values. print_Interests turns the list selections into a year filter and reads
' every student from the Students table through WDABase. It tallies each entry into grdAnalysis,
' one grid row per year-and-entry key, with counts split by an ethnicity group and by gender. The
' grid is then sorted and walked once per selected year, plus an All pass when several years are
' chosen, each pass rendering one C1PrintDocument table with a totals row on its own page.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmFIPrints
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order: page setup, year filter, grid tally from the database, sort,
    ''' then printing. The print loop depends on the grid rows and the year-prefixed keys that the
    ''' tally loop writes.
    ''' </summary>
    Private Sub print_Interests()
        Dim leftlen, test As Integer
        Dim m, fg, ta, r, c, temp, Fails As Integer
        Dim f, col2, subjects, e As String
        ' Year filter with a bar on each side of every year, e.g. choosing Year 7 and Year 10
        ' gives "|7|10|". A year can then be tested with InStr on "|" & year & "|" without "1"
        ' matching inside "10".
        Dim sYears As String = "|"
        Dim P, yearcount As Integer
        ' Column sums for the totals row, indexed 1 to 18 to match the grid and print table
        ' columns; index 0 is unused.
        Dim Counts(18) As Integer

        iPurpose = 6
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        yearcount = 0
        ' Landscape is needed for the table width: 5.6cm plus 18 columns of 1.15cm gives 26.3cm.
        cpd1.PageSettings.Landscape = True
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5
        cpd1.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageHeader.RenderText.Text = sSitename & "        Student interests"
        cpd1.PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Bottom
        ' Cleared so that the first year section calls StartDoc and every later one calls NewPage.
        bStarted = False
        P = 0
        TabControl1.SelectedIndex = 1
        ' Only the eight labels Year 7 to Year 14 are recognised; any other selected text adds
        ' nothing to the filter.
        For test = 0 To lstYears2.SelectedItems.Count - 1
            e = lstYears2.SelectedItems(test).ToString
            If e = "Year 7" Then
                sYears = sYears & "7|"
                yearcount = yearcount + 1
            ElseIf e = "Year 8" Then
                sYears = sYears & "8|"
                yearcount = yearcount + 1
            ElseIf e = "Year 9" Then
                sYears = sYears & "9|"
                yearcount = yearcount + 1
            ElseIf e = "Year 10" Then
                sYears = sYears & "10|"
                yearcount = yearcount + 1
            ElseIf e = "Year 11" Then
                sYears = sYears & "11|"
                yearcount = yearcount + 1
            ElseIf e = "Year 12" Then
                sYears = sYears & "12|"
                yearcount = yearcount + 1
            ElseIf e = "Year 13" Then
                sYears = sYears & "13|"
                yearcount = yearcount + 1
            ElseIf e = "Year 14" Then
                sYears = sYears & "14|"
                yearcount = yearcount + 1
            End If
        Next test
        ' With two or more years an All section is added, and because it is appended last it
        ' prints after the individual years.
        If yearcount > 1 Then
            sYears = sYears & "All|"
        End If
        setup_grdanalysis(0)
        With grdAnalysis
            ' Data rows start at index 2, which is why the search and print loops below begin at
            ' 2.
            .Rows = 2

            Fails = 0
            Dim iWDA As New WDABase
            iWDA.OpenConnection()
            ' Catch OleDbExceptions thrown when attempting to create the database connection object
            Try
                subjects = "Analysis of student entries under "

                If optInterests.Checked Then

                    ' Every query returns the same column layout: 0 year level, 1 gender, 2
                    ' ethnicity, then 3 to 10 holding the chosen field for years 7 to 14. The
                    ' Select Case on the year level relies on this layout.
                    iWDA.SQL = "Select " & _
                    "[Yearlevel], [Gender], " & _
                    "[Ethnicity], " & _
                       "[Interests7], [Interests8], [Interests9], [Interests10], " & _
                       "[Interests11], [Interests12], [Interests13], [Interests14] " & _
                    "from [Students] order by [Family name]"
                    subjects = subjects & "interests"
                ElseIf optSkills.Checked Then
                    iWDA.SQL = "Select " & _
                                    "[Yearlevel], [Gender], " & _
                                    "[Ethnicity], " & _
                                    "[Skills7], [Skills8], [Skills9], [Skills10], " & _
                                    "[Skills11], [Skills12], [Skills13], [Skills14] " & _
                                "from [Students]"
                    subjects = subjects & "skills"
                ElseIf optFavsubs.Checked Then
                    iWDA.SQL = "Select " & _
                                    "[Yearlevel], [Gender], " & _
                                    "[Ethnicity], " & _
                                    "[Favsubjects7], [Favsubjects8], [Favsubjects9], [Favsubjects10], " & _
                                    "[Favsubjects11], [Favsubjects12], [Favsubjects13], [Favsubjects14] " & _
                                "from [Students]"
                    subjects = subjects & "favourite subjects"
                ElseIf optBestsubs.Checked Then

                    iWDA.SQL = "Select " & _
                                    "[Yearlevel], [Gender], " & _
                                    "[Ethnicity], " & _
                                        "[Bestsubjects7], [Bestsubjects8], [Bestsubjects9], [Bestsubjects10], " & _
                                        "[Bestsubjects11], [Bestsubjects12], [Bestsubjects13], [Bestsubjects14] " & _
                                "from [Students]"
                    subjects = subjects & "best subjects"
                ElseIf optValues.Checked Then
                    iWDA.SQL = "Select " & _
                    "[Yearlevel], [Gender], " & _
                    "[Ethnicity], " & _
                       "[Values7], [Values8], [Values9], [Values10], " & _
                       "[Values11], [Values12], [Values13], [Values14] " & _
                    "from [Students]"
                    subjects = subjects & "values"
                End If


                ' Command and adapter are built from the SQL just assigned, so they must follow
                ' the option branch and precede FillDataTable.
                iWDA.InitialiseCommand()
                iWDA.InitialiseDataAdapter()

                Dim dt As New DataTable
                Dim iRow As DataRow

                iWDA.FillDataTable(dt)

                If dt.Rows.Count > 0 Then

                    For test = 0 To dt.Rows.Count - 1

                        iRow = dt.Rows(test)

                        ' Reset for each student. r stays 0 when the ethnicity letter is none of
                        ' E, M, P, A or O, so such students are counted in the first group.
                        ta = 0
                        r = 0
                        temp = 0

                        ' first determine the year columns we need....

                        If InStr(sYears, "|" & iRow(0).ToString & "|") > 0 Then
                            sYear = ""
                            e = ""
                            ' Picks the single field that belongs to the student's own year level,
                            ' e.g. a Year 9 student reads column 5, which is Interests9 in the
                            ' interests query.
                            Select Case "" & iRow.Item(0)
                                Case "7"
                                    sYear = "7"
                                    e = "" & iRow.Item(3)
                                Case "8"
                                    sYear = "8"
                                    e = "" & iRow.Item(4)
                                Case "9"
                                    sYear = "9"
                                    e = "" & iRow.Item(5)
                                Case "10"
                                    sYear = "10"
                                    e = "" & iRow.Item(6)
                                Case "11"
                                    sYear = "11"
                                    e = "" & iRow.Item(7)
                                Case "12"
                                    sYear = "12"
                                    e = "" & iRow.Item(8)
                                Case "13"
                                    sYear = "13"
                                    e = "" & iRow.Item(9)
                                Case "14"
                                    sYear = "14"
                                    e = "" & iRow.Item(10)
                            End Select

                            ' The field is a list of entries, each ended by a bar, e.g.
                            ' "Art|Music|" gives two passes. Text after the last bar is not
                            ' counted.
                            If e <> "" Then
                                leftlen = InStr(e, "|")
                                Do While leftlen > 0
                                    ' The key is the year prefixed to the entry, e.g. year 9 and
                                    ' "Art" give "9Art", so the same entry in different years gets
                                    ' separate grid rows.
                                    f = sYear & sLeft(e, leftlen - 1)
                                    e = sRight(e, Len(e) - leftlen)

                                    fg = 0
                                    ' Linear search for an existing row with this key. fg stays 0
                                    ' when none is found, since data rows never use index 0, and a
                                    ' new row is then added.
                                    For m = 2 To .Rows - 1
                                        If .Cell(m, 0).Text = f Then
                                            fg = m
                                            Exit For
                                        End If
                                    Next m

                                    If fg = 0 Then
                                        .Rows = .Rows + 1
                                        fg = .Rows - 1
                                    End If
                                    grdAnalysis.Cell(fg, 0).Text = f

                                    ' The first letter of the looked-up ethnicity selects one of
                                    ' five groups, r = 0 to 4.
                                    col2 = sLeft(get_ethnicity("" & iRow.Item(2)), 1)
                                    Select Case col2
                                        Case "E"
                                            r = 0
                                        Case "M"
                                            r = 1
                                        Case "P"
                                            r = 2
                                        Case "A"
                                            r = 3
                                        Case "O"
                                            r = 4
                                    End Select

                                    ' The appended space gives sLeft a character even when gender
                                    ' is blank. Anything not starting with M counts in the second
                                    ' gender column.
                                    If sLeft("" & iRow.Item(1) & " ", 1) = "M" Then
                                        ta = 0
                                    Else
                                        ta = 1
                                    End If
                                    ' Each ethnicity group owns three columns: 3r+1 male, 3r+2
                                    ' other, 3r+3 group total. For example, r = 2 (P) with a
                                    ' female student gives c = 8, then group total 9, gender total
                                    ' 17 and grand total 18.
                                    c = 3 * r + ta + 1
                                    ' Val of an empty cell is 0, so a new cell becomes 1.
                                    grdAnalysis.Cell(fg, c).Text = (Val("" & grdAnalysis.Cell(fg, c).Text) + 1).ToString
                                    c = 3 * r + 3  ' the total column
                                    grdAnalysis.Cell(fg, c).Text = (Val("" & grdAnalysis.Cell(fg, c).Text) + 1).ToString
                                    c = 15 + ta + 1 ' the subject gender total column
                                    grdAnalysis.Cell(fg, c).Text = (Val("" & grdAnalysis.Cell(fg, c).Text) + 1).ToString
                                    c = 18  ' the grand total column
                                    grdAnalysis.Cell(fg, c).Text = (Val("" & grdAnalysis.Cell(fg, c).Text) + 1).ToString
                                    leftlen = InStr(e, "|")
                                Loop
                            End If
                        End If

                    Next test


                End If

                iWDA.Dispose()

                ' Orders rows by the year-prefixed key so that the entries of one year sit
                ' together; the print loop selects rows by prefix in any case.
                grdAnalysis.Column(0).Sort(FlexCell.SortEnum.Ascending)

                'PRINT THE REPORT NOW...
                If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
                    ' Demonstration sites get this message and no printout, although the grid has
                    ' already been filled.
                    MsgBox("You may not print from the demonstration version" & Chr(13) & _
                    "Contact Selbetor Software for further information")
                ElseIf sYear = "|" Then
                    Else
                        ' Drops the leading bar so that each pass can take the text up to the next
                        ' bar as the year, e.g. "7|10|All|" yields 7, 10, then All.
                        sYears = sRight(sYears, Len(sYears) - 1)
                        leftlen = InStr(sYears, "|")
                        Do While leftlen > 0
                            sYear = sLeft(sYears, leftlen - 1)
                            sYears = sRight(sYears, Len(sYears) - leftlen)
                            ' Section heading, e.g. "Analysis of student entries under interests
                            ' for Year 10".
                            sHeadmessage = subjects & " for Year " & sYear
                            If Not bStarted Then
                                cpd1.StartDoc()
                                bStarted = True
                            Else
                                cpd1.NewPage()
                            End If
                            Dim t_C1PrintDocument As C1.C1PrintDocument.RenderTable

                            ' Column sums restart for each year section.
                            ReDim Counts(18)

                            t_C1PrintDocument = New C1.C1PrintDocument.RenderTable(cpd1)
                            t_C1PrintDocument.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
                            ' The 19 columns mirror grid columns 0 to 18: the entry name, then
                            ' eighteen counts.
                            t_C1PrintDocument.Columns.AddSome(19)

                            t_C1PrintDocument.Columns(0).WidthStr = "5.6cm"
                            For m = 1 To 18
                                t_C1PrintDocument.Columns(m).WidthStr = "1.15cm"
                                t_C1PrintDocument.StyleTableCell.BackColor = Color.White
                            Next m
                            t_C1PrintDocument.StyleTableCell.BackColor = Color.White

                            t_C1PrintDocument.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)
                            ' Runs one step past the last grid row; that extra pass with m = .Rows
                            ' writes the totals row after all matching entries.
                            For m = 2 To .Rows 'Subjects
                                If m < .Rows Then
                                    ' The prefix test selects rows for this year; All takes every
                                    ' row.
                                    If sLeft(.Cell(m, 0).Text, Len(sYear)) = sYear Or sYear = "All" Then
                                        t_C1PrintDocument.Body.Rows.AddSome(1)
                                        For fg = 0 To 18 'columns
                                            If m < .Rows Then
                                                If grdAnalysis.Cell(m, fg).Text <> "" Then 'put in data
                                                    If fg = 0 Then
                                                        f = grdAnalysis.Cell(m, fg).Text
                                                        If sYear <> "All" Then ' take out year level
                                                            f = sRight(f, Len(f) - Len(sYear))
                                                        Else
                                                            ' For All, the year prefix is one character for 7 to
                                                            ' 9 and two for 10 to 14, so e.g. "12Music" prints
                                                            ' as "Music".
                                                            If sLeft(f, 1) = "7" Or sLeft(f, 1) = "8" Or sLeft(f, 1) = "9" Then
                                                                f = sRight(f, Len(f) - 1)
                                                            Else
                                                                f = sRight(f, Len(f) - 2)
                                                            End If
                                                        End If
                                                        t_C1PrintDocument.Body.Cell(t_C1PrintDocument.Body.Rows.Count - 1, fg).RenderText.Text = f
                                                    Else
                                                        ' just put in the value

                                                        t_C1PrintDocument.Body.Cell(t_C1PrintDocument.Body.Rows.Count - 1, fg).RenderText.Text = grdAnalysis.Cell(m, fg).Text
                                                        ' Only non-empty cells add to the sums, and Val
                                                        ' turns the cell text back into a number.
                                                        Counts(fg) = Counts(fg) + Val(grdAnalysis.Cell(m, fg).Text)
                                                    End If

                                                End If
                                            End If
                                        Next fg
                                    End If
                                Else
                                    t_C1PrintDocument.Body.Rows.AddSome(1) 'totals
                                    ' Columns whose sum is zero stay blank in the totals row.
                                    For fg = 0 To 18 'columns
                                        If fg = 0 Then
                                            t_C1PrintDocument.Body.Cell(t_C1PrintDocument.Body.Rows.Count - 1, fg).RenderText.Text = "Totals"
                                        ElseIf Counts(fg) > 0 Then
                                            t_C1PrintDocument.Body.Cell(t_C1PrintDocument.Body.Rows.Count - 1, fg).RenderText.Text = "" & Counts(fg).ToString
                                        End If
                                    Next
                                End If
                            Next m
                            cpd1.RenderBlock(t_C1PrintDocument)

                            ' A blank line follows each rendered table.
                            cpd1.RenderBlockText(" " & vbCrLf)

                            ' Finds the next year token; when none is left, the loop ends.
                            leftlen = InStr(sYears, "|")
                            t_C1PrintDocument.Body.Rows.Clear()
                            t_C1PrintDocument.Body.Rows.Clear()
                            ' The table is disposed after rendering, and a fresh one is created on
                            ' the next pass.
                            t_C1PrintDocument.Dispose()
                        Loop
                        ' EndDoc runs only when StartDoc did, which needs at least one year token,
                        ' e.g. no selected years leave an empty string and no document.
                        If bStarted Then
                            cpd1.EndDoc()
                        End If
                    End If
                    ' Close errors are ignored here; the Finally block closes the connection again
                    ' on every path.
                    Try
                        iWDA.CloseConnection()
                    Catch

                    End Try
                Catch oleExcept As System.Data.OleDb.OleDbException
                    ' Throw custom exception if error occurs while attempting to create the database connection object
                    Throw New System.Exception(oleExcept.Message, oleExcept.InnerException)
                Finally
                    ' Runs after success and after the OleDb handler. That handler carries the
                    ' OleDb message and that exception's own InnerException into a plain
                    ' Exception.
                    Try
                        iWDA.CloseConnection()
                    Catch

                    End Try
                End Try

        End With
    ' Restores the normal cursor that was switched to wait at the start.
    System.Windows.Forms.Cursor.Current = Cursors.Arrow
    End Sub
	
End Class
