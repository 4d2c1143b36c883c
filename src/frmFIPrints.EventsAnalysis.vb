' Builds and prints a landscape report counting student attendances at events for the year levels
' picked in lstYears2, split by ethnicity group and gender. print_Events first seeds grdAnalysis
' through fill_years with one row per year and event name. It then reads every student's Events
' field and adds to the counters on the matching row, sorts the grid, and renders one table page
' per selected year, plus an "All" page when more than one year is chosen. The grid is the state
' shared by the counting and printing passes: column 0 holds year-prefixed event names used as
' lookup keys, and columns 1 to 18 hold counts. fill_years2 seeds five fixed rows in the same
' year-prefixed form.
Imports System.Data.OleDb
Imports C1.C1PrintDocument

Partial Public Class frmFIPrints
	Inherits System.Windows.Forms.Form

    Private Sub print_Events()
        Dim iYears As Integer
        Dim i, j, k, l, e, p, h, c As Integer
        ' Per-page column totals, indexed like the grid columns; index 0 stays unused because
        ' column 0 is the label.
        Dim iTotals(18) As Integer
        Dim sTemp, sTemp2, sTemp3 As String
        Dim sMarker, sYears As String
        Dim sDelim As String
        Dim iType As Integer
        Dim oTable As RenderTable
        Dim od As DataTable
        Dim dr As DataRow
        iPurpose = 6
        Cursor.Current = Cursors.WaitCursor
        ' Starting with a bar means every year token ends up wrapped in bars, e.g. choosing Year 9
        ' and Year 10 gives "|9|10|", which the student filter later tests with InStr.
        sDelim = "|"
        iYears = 0
        cpd1.PageSettings.Landscape = True
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        CType(cpd1.PageHeader, DocumentElement).Height = 0.5
        CType(cpd1.PageFooter, DocumentElement).Height = 0.5
        CType(cpd1.PageHeader, DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        CType(cpd1.PageHeader, DocumentElementWithRO).RenderText.Text = sSitename + "        Events attended"
        CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        CType(cpd1.PageFooter, DocumentElementWithRO).RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        setup_grdanalysis(0)
        bStarted = False
        c = 0
        TabControl1.SelectedIndex = 1
        ' Each recognised selection adds its number to sDelim and seeds grid rows for that year;
        ' items other than "Year 7" to "Year 14" are skipped entirely.
        For i = 0 To lstYears2.SelectedItems.Count - 1
            sYears = lstYears2.SelectedItems(i).ToString
            Select Case sYears
                Case "Year 7"
                    sDelim = sDelim & "7|"
                    iYears = iYears + 1
                    fill_years("7")
                Case "Year 8"
                    sDelim = sDelim & "8|"
                    iYears = iYears + 1
                    fill_years("8")
                Case "Year 9"
                    sDelim = sDelim & "9|"
                    iYears = iYears + 1
                    fill_years("9")
                Case "Year 10"
                    sDelim = sDelim & "10|"
                    iYears = iYears + 1
                    fill_years("10")
                Case "Year 11"
                    sDelim = sDelim & "11|"
                    iYears = iYears + 1
                    fill_years("11")
                Case "Year 12"
                    sDelim = sDelim & "12|"
                    iYears = iYears + 1
                    fill_years("12")
                Case "Year 13"
                    sDelim = sDelim & "13|"
                    iYears = iYears + 1
                    fill_years("13")
                Case "Year 14"
                    sDelim = sDelim & "14|"
                    iYears = iYears + 1
                    fill_years("14")
            End Select
        Next
        ' The "All" token only drives an extra printed page; the student filter below matches it
        ' only if a year level itself reads "All".
        If iYears > 1 Then
            sDelim = sDelim & "All|"
        End If
        With grdAnalysis
            Dim oConn As New WDABase
            oConn.OpenConnection()
            Try
                sTemp2 = "Analysis of student attendances at events "
                oConn.SQL = "Select [Yearlevel], [Gender], [Ethnicity], [Events] from [Students] order by [Family name]"
                oConn.InitialiseCommand()
                oConn.InitialiseDataAdapter()
                od = New DataTable
                oConn.FillDataTable(od)
                If od.Rows.Count > 0 Then
                    For i = 0 To od.Rows.Count - 1
                        dr = od.Rows.Item(i)
                        iType = 0
                        h = 0
                        e = 0
                        ' Wrapping the year level in bars stops a partial match, so a level of 1
                        ' does not match inside "|10|".
                        If InStr(sDelim, "|" & dr(0).ToString & "|") > 0 Then
                            sYear = ""
                            sYears = ""
                            sYears = "" & dr(3)
                            ' Only the first letter of the looked-up ethnicity is used; E, M, P, A
                            ' and O map h to 0 through 4, and any other letter leaves h at 0,
                            ' counting in the first group.
                            sMarker = sLeft(get_ethnicity("" & dr(2)), 1)
                            Select Case sMarker
                                Case "E"
                                    h = 0
                                Case "M"
                                    h = 1
                                Case "P"
                                    h = 2
                                Case "A"
                                    h = 3
                                Case "O"
                                    h = 4
                            End Select
                            ' Appending a space turns a blank gender into " ", so it and any value
                            ' not starting with "M" count as iType 1.
                            If sLeft("" & dr(1) & " ", 1) = "M" Then
                                iType = 0
                            Else : iType = 1
                            End If
                            ' Events holds "~"-terminated records and text after the last "~" is
                            ' never read. In each record the first bar field must equal the
                            ' student's current year level, the second is skipped, and the third
                            ' is the event name, which must be followed by a bar, e.g.
                            ' "9|x|Camp|~" for a year 9 student gives key "9Camp".
                            p = InStr(sYears, "~")
                            While p > 0
                                sTemp = sLeft(sYears, p - 1)
                                sYears = sRight(sYears, Len(sYears) - p)
                                ' p is reused for the bar search inside the record and is reset
                                ' from sYears before the loop test.
                                p = InStr(sTemp, "|")
                                If p > 0 Then
                                    If "" & dr(0) = sLeft(sTemp, p - 1) Then
                                        ' sYear is a form-level field and ends up holding the year
                                        ' of the last matched record.
                                        sYear = "" & dr(0)
                                        sTemp = sRight(sTemp, Len(sTemp) - p)
                                        p = InStr(sTemp, "|")
                                        If p > 0 Then
                                            sTemp = sRight(sTemp, Len(sTemp) - p)
                                            p = InStr(sTemp, "|")
                                            If p > 0 Then
                                                sTemp3 = sYear & sLeft(sTemp, p - 1)
                                                l = 0
                                                ' Rows below 2 are not searched; an event with no
                                                ' seeded row leaves l at 0 and is dropped without
                                                ' counting.
                                                For k = 2 To .Rows - 1
                                                    If .Cell(k, 0).Text = sTemp3 Then
                                                        l = k
                                                        Exit For
                                                    End If
                                                Next
                                                If l > 0 Then
                                                    ' Columns 1 to 15 form five ethnicity groups of
                                                    ' male, female and total, and 16 to 18 are overall
                                                    ' male, female and total. For ethnicity P (h=2) and
                                                    ' a female, the four increments hit columns 8, 9, 17
                                                    ' and 18; for E and a male they hit 1, 3, 16 and 18.
                                                    j = 3 * h + iType + 1
                                                    ' Val of an empty cell gives 0, so the first
                                                    ' attendance writes "1".
                                                    grdAnalysis.Cell(l, j).Text = (Val("" & grdAnalysis.Cell(l, j).Text) + 1).ToString
                                                    j = 3 * h + 3
                                                    grdAnalysis.Cell(l, j).Text = (Val("" & grdAnalysis.Cell(l, j).Text) + 1).ToString
                                                    j = 15 + iType + 1
                                                    grdAnalysis.Cell(l, j).Text = (Val("" & grdAnalysis.Cell(l, j).Text) + 1).ToString
                                                    j = 18
                                                    grdAnalysis.Cell(l, j).Text = (Val("" & grdAnalysis.Cell(l, j).Text) + 1).ToString
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                p = InStr(sYears, "~")
                            End While
                        End If
                    Next
                End If
                oConn.Dispose()
                ' Keys start with the year, so a text sort keeps each year's rows together for the
                ' prefix filter when printing.
                grdAnalysis.Column(0).Sort(FlexCell.SortEnum.Ascending)
                ' Counting has already run; this site-name prefix only blocks the printing step.
                If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
                    MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
                Else
                    If sYear <> "|" Then
                        ' The leading bar is dropped so each pass takes one token, e.g.
                        ' "9|10|All|" yields pages for 9, 10 and All.
                        sDelim = sRight(sDelim, Len(sDelim) - 1)
                        p = InStr(sDelim, "|")
                        While p > 0
                            sYear = sLeft(sDelim, p - 1)
                            sDelim = sRight(sDelim, Len(sDelim) - p)
                            sHeadmessage = sTemp2 & " for Year " & sYear
                            ' Only the first page starts the document; later tokens add a new
                            ' page, so all years share one document.
                            If Not (bStarted) Then
                                cpd1.StartDoc()
                                bStarted = True
                            Else
                                cpd1.NewPage()
                            End If
                            ' ReDim without Preserve zeroes every total, so each page sums only
                            ' its own rows.
                            ReDim iTotals(18)
                            'start the table
                            oTable = New RenderTable(cpd1)
                            oTable.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Regular)
                            ' Nineteen columns mirror grid columns 0 to 18.
                            oTable.Columns.AddSome(19)
                            oTable.Columns(0).WidthStr = "5.6cm"
                            For k = 1 To 18
                                oTable.Columns(k).WidthStr = "1.15cm"
                                oTable.StyleTableCell.BackColor = Color.White
                            Next
                            oTable.StyleTableCell.BackColor = Color.White
                            oTable.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            ' The loop runs one past the last grid row on purpose; that extra
                            ' pass, where i equals .Rows, writes the Totals row at the end of each
                            ' page.
                            For i = 2 To .Rows
                                If i < .Rows Then
                                    ' Rows are chosen by year prefix, and the "All" page takes
                                    ' every row.
                                    If sLeft(.Cell(i, 0).Text, Len(sYear)) = sYear Or sYear = "All" Then
                                        oTable.Body.Rows.AddSome(1)
                                        For k = 0 To 18
                                            If i < .Rows Then
                                                ' Empty grid cells leave the printed cell blank and
                                                ' add nothing to the totals.
                                                If grdAnalysis.Cell(i, k).Text <> "" Then
                                                    If k = 0 Then
                                                        sYears = grdAnalysis.Cell(i, k).Text
                                                        ' The year prefix is stripped so only the event name
                                                        ' prints. On the "All" page its length is inferred
                                                        ' from the first character: 7, 8 and 9 are one digit
                                                        ' and anything else is taken as two.
                                                        If sYear <> "All" Then
                                                            sYears = sRight(sYears, Len(sYears) - Len(sYear))
                                                        Else
                                                            If sLeft(sYears, 1) = "7" Or sLeft(sYears, 1) = "8" Or sLeft(sYears, 1) = "9" Then
                                                                sYears = sRight(sYears, Len(sYears) - 1)
                                                            Else
                                                                sYears = sRight(sYears, Len(sYears) - 2)
                                                            End If
                                                        End If
                                                        CType(oTable.Body.Cell(oTable.Body.Rows.Count - 1, k), DocumentElementWithRO).RenderText.Text = sYears
                                                    Else
                                                        CType(oTable.Body.Cell(oTable.Body.Rows.Count - 1, k), DocumentElementWithRO).RenderText.Text = grdAnalysis.Cell(i, k).Text
                                                        iTotals(k) = CInt(iTotals(k) + Val(grdAnalysis.Cell(i, k).Text))
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                Else
                                    oTable.Body.Rows.AddSome(1)
                                    For k = 0 To 18
                                        If k = 0 Then
                                            CType(oTable.Body.Cell(oTable.Body.Rows.Count - 1, k), DocumentElementWithRO).RenderText.Text = "Totals"
                                        Else
                                            ' Zero totals are left blank rather than printed as 0.
                                            If iTotals(k) > 0 Then
                                                CType(oTable.Body.Cell(oTable.Body.Rows.Count - 1, k), DocumentElementWithRO).RenderText.Text = "" & iTotals(k).ToString()
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                            cpd1.RenderBlock(oTable)
                            ' A blank line separates the table from whatever follows on the page.
                            cpd1.RenderBlockText(" " & Chr(13) & Chr(10))
                            ' The next token is located only after rendering, so the While test
                            ' ends once sDelim has no bars left.
                            p = InStr(sDelim, "|")
                            oTable.Body.Rows.Clear()
                            oTable.Dispose()
                        End While
                        ' EndDoc runs only when at least one page was started.
                        If bStarted Then
                            cpd1.EndDoc()
                        End If
                    End If
                End If
                ' A failure closing the connection is ignored here.
                Try
                    oConn.CloseConnection()
                Catch
                End Try
            Catch oExcept As System.Data.OleDb.OleDbException
                Try
                    oConn.CloseConnection()
                    oConn.Dispose()
                Catch
                End Try
                ' The rethrown Exception carries the message and the original's inner exception.
                ' On this path the cursor is not set back to the arrow, because that line is
                ' skipped.
                Throw New System.Exception(oExcept.Message, oExcept.InnerException)
            End Try
        End With
        Cursor.Current = Cursors.Arrow
    End Sub
    Private Sub fill_years(ByVal sYear As String)
        Dim sTemp As String
        Dim i As Integer
        ' The defaults value is read as a bar-terminated list of event names, and text after the
        ' last bar is ignored. For year "8", "Camp|Sports|" adds rows "8Camp" and "8Sports"; an
        ' empty value adds nothing.
        sTemp = get_default("Events")
        If sTemp <> "" Then
            i = InStr(sTemp, "|")
            While i > 0
                ' Each name grows the grid by one row and labels the new last row, so rows append
                ' after any already seeded.
                grdAnalysis.Rows = grdAnalysis.Rows + 1
                grdAnalysis.Cell(grdAnalysis.Rows - 1, 0).Text = sYear & sLeft(sTemp, i - 1)
                sTemp = sRight(sTemp, Len(sTemp) - i)
                i = InStr(sTemp, "|")
            End While
        End If
    End Sub
    Private Sub fill_years2(ByVal sYear As String)
        ' Five rows are added at once, then labelled from Rows-5 to Rows-1 so the labels land in
        ' the new rows in order.
        grdAnalysis.Rows = grdAnalysis.Rows + 5
        grdAnalysis.Cell(grdAnalysis.Rows - 5, 0).Text = sYear & "Level 1 Numeracy"
        grdAnalysis.Cell(grdAnalysis.Rows - 4, 0).Text = sYear & "Level 1 Literacy"
        grdAnalysis.Cell(grdAnalysis.Rows - 3, 0).Text = sYear & "UE Numeracy"
        grdAnalysis.Cell(grdAnalysis.Rows - 2, 0).Text = sYear & "Level 2 Reading"
        grdAnalysis.Cell(grdAnalysis.Rows - 1, 0).Text = sYear & "Level 2 Writing"
    End Sub
End Class
