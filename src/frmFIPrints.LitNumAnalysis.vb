' Builds and prints a landscape report counting literacy and numeracy passes by year level, ethnic
' group and gender, and also handles several selection and list-setup events on the print form.
' print_Litnum_analysis collects the chosen year levels and calls fill_years2 for each. It then
' reads every student and calls fillin five times per student, and fillin adds each pass into
' grdAnalysis cells. The grid is then sorted and copied year by year into render tables in cpd1,
' each with a totals row. The remaining handlers toggle group boxes, reset button colours, and
' prepare grdList and grdUDLists from the UDLists table.
Option Strict Off
Option Explicit On 

Imports System.IO.TextReader
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Drawing
Imports FlexCell
Imports C1.C1PrintDocument
Imports C1.C1PrintDocument.Html
Imports System.Net.Mail
Imports C1.Util.localization
Imports C1.Win.C1PrintPreview
Imports System.Drawing.Drawing2D
Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The two shared documents meet here: grdAnalysis collects the tallies first, and cpd1 only
    ''' renders it afterwards. Despite their names, iqual holds the ethnic-group index and iyear
    ''' holds the gender index for each student, and both are passed to fillin.
    ''' </summary>
    Private Sub print_Litnum_analysis()
        Dim i, i0, i2, iyear, iqual, x, y, k, j, z, iyearcount As Integer
        Dim iColtotals(18) As Integer
        Dim grdHSanalysis As FlexCell.Grid
        Dim rtHSAnalysis As C1.C1PrintDocument.RenderTable
        Dim wdaWDA As WDABase
        Dim tbl As DataTable
        Dim myRow As DataRow
        Dim sYears As String
        Dim poss As Integer
        Dim sTitle As String
        Dim sLine As String
        Dim sEthnic As String


        iPurpose = 6

        Cursor.Current = Cursors.WaitCursor
        ' sYears starts with a delimiter so that each year code is wrapped in "|" on both sides.
        ' The test at the student loop then matches whole codes only, e.g. "|1|" cannot match
        ' inside "|11|".
        sYears = "|"

        iyearcount = 0
        cpd1.PageSettings.Landscape = True
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5
        cpd1.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cpd1.PageHeader.RenderText.Text = sSitename & "        Literacy / Numeracy passes"
        cpd1.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
        cpd1.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center
        setup_grdanalysis(0)

        bStarted = False
        i0 = 0
        TabControl1.SelectedIndex = 1
        For i = 0 To Me.lstYears2.SelectedItems.Count - 1

            sTitle = lstYears2.SelectedItems(i).ToString
            Select Case sTitle
                Case "Year 10"
                    sYears = sYears & "10|"
                    iyearcount = iyearcount + 1
                    fill_years2("10")
                Case "Year 11"
                    sYears = sYears & "11|"
                    iyearcount = iyearcount + 1
                    fill_years2("11")
                Case "Year 12"
                    sYears = sYears & "12|"
                    iyearcount = iyearcount + 1
                    fill_years2("12")
                Case "Year 13"
                    sYears = sYears & "13|"
                    iyearcount = iyearcount + 1
                    fill_years2("13")
                Case "Year 14"
                    sYears = sYears & "14|"
                    iyearcount = iyearcount + 1
                    fill_years2("14")
            End Select
        Next i
        ' The combined "All" table and its rows are added only when more than one year is
        ' selected. With a single year, only that year's table is printed.
        If iyearcount > 1 Then
            sYears = sYears & "All|"
            fill_years2("")

        End If
        grdHSanalysis = grdAnalysis
        wdaWDA = New WDABase

        wdaWDA.OpenConnection()
        Try
            sTitle = "Analysis of Numeracy & Literacy passes "
            wdaWDA.SQL = "Select [Yearlevel], [Gender], [Ethnicity], [NZQA] from [Students] order by [Family name]"
            wdaWDA.InitialiseCommand()
            wdaWDA.InitialiseDataAdapter()

            tbl = New DataTable
            wdaWDA.FillDataTable(tbl)
            If tbl.Rows.Count > 0 Then
                For i = 0 To tbl.Rows.Count - 1    ' Student loop
                    myRow = tbl.Rows(i)
                    iqual = 0
                    iyear = 0
                    x = 0
                    If InStr(sYears, "|" & myRow.Item(0).ToString & "|") > 0 Then
                        sYear = "" & myRow.Item(0).ToString
                        sLine = ""
                        sLine = "" & myRow.Item(3)

                        ' Now to derive ethnic group
                        sEthnic = sLeft(get_ethnicity("" & myRow.Item(2)), 1)
                        ' Maps the first letter of the derived ethnicity to a group index from 0
                        ' to 4. A letter not listed leaves iqual at 0, so it is counted with the
                        ' "E" group.
                        Select Case sEthnic
                            Case "E"
                                iqual = 0
                            Case "M"
                                iqual = 1
                            Case "P"
                                iqual = 2
                            Case "A"
                                iqual = 3
                            Case "O"
                                iqual = 4
                        End Select

                        ' Now find the gender
                        If sLeft("" & myRow.Item(1) & " ", 1) = "M" Then
                            iyear = 0
                        Else
                            iyear = 1
                        End If

                        ' Each call checks one pass type for this student, using the codes that
                        ' fillin maps to labels. A count is added only when
                        ' calculate_literacy_and_numeracy reports "Passed".
                        fillin(sLine, 186, sYear, iyear, iqual)
                        fillin(sLine, 187, sYear, iyear, iqual)
                        fillin(sLine, 189, sYear, iyear, iqual)
                        fillin(sLine, 197, sYear, iyear, iqual)
                        fillin(sLine, 198, sYear, iyear, iqual)
                    End If
                Next i
            End If
            wdaWDA.Dispose()
            ' Sorting by the label column brings each year's prefixed rows together before they
            ' are copied out.
            grdAnalysis.Column(0).Sort(SortEnum.Ascending)
            ' Counting still runs for the demonstration site name, but no document is started or
            ' printed.
            If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
                MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            Else

                If sYear <> "|" Then
                    ' Drops the leading delimiter and then peels one code per pass. For example,
                    ' "|11|12|All|" becomes "11|12|All|", which yields "11", then "12", then
                    ' "All". The loop ends when no delimiter is left.
                    sYears = sRight(sYears, Len(sYears) - 1)
                    poss = InStr(sYears, "|")
                    Do While poss > 0
                        sYear = sLeft(sYears, poss - 1)

                        sYears = sRight(sYears, Len(sYears) - poss)
                        sHeadmessage = sTitle & " for Year " & sYear
                        ' The first table starts the document and each later table begins on a new
                        ' page. bStarted was cleared at the top so that EndDoc runs only if a
                        ' document was opened.
                        If Not bStarted Then
                            cpd1.StartDoc()
                            bStarted = True
                        Else
                            cpd1.NewPage()
                        End If
                        ' Totals restart for each year's table.
                        ReDim iColtotals(18)
                        rtHSAnalysis = New RenderTable(cpd1)

                        rtHSAnalysis.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Regular)
                        ' The 19 columns are the label column plus the 18 count columns that
                        ' fillin writes, so grid column j maps directly to table column j.
                        rtHSAnalysis.Columns.AddSome(19)
                        rtHSAnalysis.Columns(0).WidthStr = "5.6cm"
                        For j = 1 To 18

                            rtHSAnalysis.Columns(j).WidthStr = "1.15cm"
                            rtHSAnalysis.StyleTableCell.BackColor = Color.White
                        Next j
                        rtHSAnalysis.StyleTableCell.BackColor = Color.White

                        rtHSAnalysis.Body.StyleTableCell.Font = New Font("Tahoma", 8, FontStyle.Bold)
                        ' The loop runs one step past the last grid row. That final pass, with i
                        ' equal to Rows, takes the Else branch and appends the totals row.
                        For i = 2 To grdHSanalysis.Rows
                            If i < grdHSanalysis.Rows Then
                                ' Year tables take rows whose label starts with the year code. The
                                ' "All" table takes rows whose first character gives Val 0, which
                                ' are the unprefixed combined rows that fillin also updates.
                                If sLeft(grdHSanalysis.Cell(i, 0).Text, Len(sYear)) = sYear And (sYear <> "all") Or (Val(sLeft(grdHSanalysis.Cell(i, 0).Text, 1)) = 0 And sYear = "All") Then
                                    rtHSAnalysis.Body.Rows.AddSome(1)
                                    For j = 0 To 18
                                        If i < grdHSanalysis.Rows Then
                                            If grdAnalysis.Cell(i, j).Text <> "" Then
                                                If j = 0 Then
                                                    sLine = grdAnalysis.Cell(i, j).Text

                                                    If sYear <> "All" Then
                                                        ' Removes the year prefix from the label, e.g.
                                                        ' "11Level 1 Numeracy" becomes "Level 1 Numeracy".
                                                        ' "All" rows carry no prefix and are left as they
                                                        ' are.
                                                        sLine = sRight(sLine, Len(sLine) - Len(sYear))
                                                    End If
                                                    rtHSAnalysis.Body.Cell(rtHSAnalysis.Body.Rows.Count - 1, j).RenderText.Text = sLine
                                                Else
                                                    rtHSAnalysis.Body.Cell(rtHSAnalysis.Body.Rows.Count - 1, j).RenderText.Text = grdAnalysis.Cell(i, j).Text
                                                    ' Each count column is summed into iColtotals for
                                                    ' the totals row. Blank cells are skipped by the
                                                    ' check above.
                                                    iColtotals(j) = iColtotals(j) + Val(grdAnalysis.Cell(i, j).Text)

                                                End If
                                            End If
                                        End If
                                    Next j
                                End If
                            Else
                                rtHSAnalysis.Body.Rows.AddSome(1)
                                For j = 0 To 18
                                    If j = 0 Then
                                        rtHSAnalysis.Body.Cell(rtHSAnalysis.Body.Rows.Count - 1, j).RenderText.Text = "Totals"
                                    ElseIf iColtotals(j) > 0 Then
                                        rtHSAnalysis.Body.Cell(rtHSAnalysis.Body.Rows.Count - 1, j).RenderText.Text = "" & iColtotals(j).ToString
                                    End If
                                Next j
                            End If
                        Next i

                        cpd1.RenderBlock(rtHSAnalysis)
                        cpd1.RenderBlockText(" " & vbCrLf)

                        poss = InStr(sYears, "|")
                        rtHSAnalysis.Body.Rows.Clear()
                        rtHSAnalysis.Dispose()

                    Loop
                    If bStarted = True Then
                        cpd1.EndDoc()
                    End If
                End If
            End If

            wdaWDA.CloseConnection()
        Catch exc As OleDbException
            ' Throwing error back to caller...
            Throw New Exception(exc.Message, exc.InnerException)
        Finally
            wdaWDA.Dispose()
        End Try
        grdHSanalysis = Nothing
        Cursor.Current = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Adds one pass to two grid rows: the year-prefixed row (e.g. "12Level 2 Reading") and the
    ''' unprefixed combined row with the same label. If the label is not one of the five handled
    ''' codes, or no matching row exists, nothing is counted.
    ''' </summary>
    Private Sub fillin(ByVal sPassed As String, ByVal iWhich As Integer, ByVal sYear As String, _
           ByVal iGender As Integer, ByVal iEthnicity As Integer)
        Dim i, j, k As Integer
        Dim sEval, sAnalysis As String
        sEval = calculate_literacy_and_numeracy(sPassed, iWhich)
        sAnalysis = ""
        If sEval = "Passed" Then
            k = 0
            Select Case iWhich
                Case 186
                    sAnalysis = "Level 1 Numeracy"
                Case 187
                    sAnalysis = "UE Numeracy"
                Case 189
                    sAnalysis = "Level 1 Literacy"
                Case 197
                    sAnalysis = "Level 2 Reading"
                Case 198
                    sAnalysis = "Level 2 Writing"
            End Select
            ' The search starts at row 2, so rows 0 and 1 are never treated as data rows.
            For i = 2 To grdAnalysis.Rows - 1
                If grdAnalysis.Cell(i, 0).Text = sYear & sAnalysis Then
                    k = i
                    Exit For
                End If
            Next i
            If k > 0 Then
                ' The columns come in groups of three per ethnic group: male, other, then group
                ' total. Columns 16 and 17 hold the gender totals and column 18 the grand total.
                ' For example, ethnicity 1 with gender 1 updates columns 5, 6, 17 and 18.
                j = (3 * iEthnicity) + iGender + 1
                grdAnalysis.Cell(k, j).Text = (Val("" & grdAnalysis.Cell(k, j).Text) + 1).ToString
                j = (3 * iEthnicity) + 3  ' the Total column
                grdAnalysis.Cell(k, j).Text = (Val("" & grdAnalysis.Cell(k, j).Text) + 1).ToString
                j = (15) + iGender + 1  ' the totals for that column
                grdAnalysis.Cell(k, j).Text = (Val("" & grdAnalysis.Cell(k, j).Text) + 1).ToString
                j = 18
                grdAnalysis.Cell(k, j).Text = (Val("" & grdAnalysis.Cell(k, j).Text) + 1).ToString
            End If
            k = 0
            ' The same four columns are updated in the combined row, so one pass is counted once
            ' in its year row and once in the all-years row.
            For i = 2 To grdAnalysis.Rows - 1
                If grdAnalysis.Cell(i, 0).Text = sAnalysis Then
                    k = i
                    Exit For
                End If
            Next i
            If k > 0 Then
                j = (3 * iEthnicity) + iGender + 1
                grdAnalysis.Cell(k, j).Text = (Val("" & grdAnalysis.Cell(k, j).Text) + 1).ToString
                j = (3 * iEthnicity) + 3  ' the Total column
                grdAnalysis.Cell(k, j).Text = (Val("" & grdAnalysis.Cell(k, j).Text) + 1).ToString
                j = (15) + iGender + 1  ' the totals for that column
                grdAnalysis.Cell(k, j).Text = (Val("" & grdAnalysis.Cell(k, j).Text) + 1).ToString
                j = 18
                grdAnalysis.Cell(k, j).Text = (Val("" & grdAnalysis.Cell(k, j).Text) + 1).ToString

            End If
        End If
    End Sub

    Private Sub lstLists_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLists.SelectedIndexChanged
        GroupBox3.Visible = False
        GroupBox4.Visible = False

        ' Only list index 2 or 3 shows an extra group of options, and any selection enables
        ' printing.
        If lstLists.SelectedIndex = 2 Then
            GroupBox3.Visible = True
        ElseIf lstLists.SelectedIndex = 3 Then
            GroupBox4.Visible = True
        End If
        cmdPrintLists.Enabled = True
    End Sub

    Private Sub lstAnalyses_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAnalyses.SelectedIndexChanged
        GroupBox6.Visible = False
        GroupBox5.Visible = False
        Label21.Visible = True
        lstYears2.Visible = True
        ' Analysis index 3 replaces the year list with the users panel and loads the users.
        ' Indexes 1 and 2 only reset the panels to their defaults.
        If lstAnalyses.SelectedIndex = 0 Then
            GroupBox6.Visible = True
        ElseIf lstAnalyses.SelectedIndex = 1 Then
        ElseIf lstAnalyses.SelectedIndex = 2 Then
        ElseIf lstAnalyses.SelectedIndex = 3 Then
            GroupBox5.Visible = True
            load_users()
            Label21.Visible = False
            lstYears2.Visible = False
        End If
        cmdPrintAnalyses.Enabled = True
    End Sub

    ''' <summary>
    ''' Highlights this button after resetting all the others, switches to tab 5, and rebuilds the
    ''' list designer grids and data fields.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        clear_buttons()
        Button2.ForeColor = Color.White
        Button2.BackColor = Color.FromArgb(255, 0, 105, 255)
        TabControl1.SelectedIndex = 5
        load_udlists()
        setup_grdlist()
        load_data_fields()
        lstPrintGroup.Visible = False
    End Sub
    ''' <summary>
    ''' Restores the six navigation buttons to the shared default colours, so only the clicked
    ''' button stays highlighted.
    ''' </summary>
    Private Sub clear_buttons()
        Button2.BackColor = lButtonColour
        Button2.ForeColor = lbuttonfore
        cmdPredesignedlists.BackColor = lButtonColour
        cmdPredesignedlists.ForeColor = lbuttonfore
        cmdPredesignedanalyses.BackColor = lButtonColour
        cmdPredesignedanalyses.ForeColor = lbuttonfore
        cmdDocdesign.BackColor = lButtonColour
        cmdDocdesign.ForeColor = lbuttonfore
        cmdDocPrinting.BackColor = lButtonColour
        cmdDocPrinting.ForeColor = lbuttonfore
        cmdExport.BackColor = lButtonColour
        cmdExport.ForeColor = lbuttonfore

    End Sub

    ''' <summary>
    ''' Rebuilds grdList as a single column of six rows. Rows 4 and 5 are given zero height, so only
    ''' the first four labelled rows are visible.
    ''' </summary>
    Private Sub setup_grdlist()
        With grdList
            .Range(0, 0, grdList.Rows - 1, grdList.Cols - 1).ClearAll()
            .Rows = 6
            .Cols = 1
            .Column(0).Width = 65
            .Row(4).Height = 0
            .Row(5).Height = 0
            .Cell(0, 0).Text = "Resize cols"
            .Cell(1, 0).Text = "Heading"
            .Cell(2, 0).Text = "Alignment"
            .Cell(3, 0).Text = "Process"
        End With
    End Sub
    ''' <summary>
    ''' The header row and columns 0 and 2 get zero width or height, so only the second field of
    ''' each UDLists record is shown. The first and third fields stay in the hidden columns
    ''' alongside it.
    ''' </summary>
    Private Sub load_udlists()
        Dim tbl As DataTable
        Dim i As Integer
        Dim wdaWDA As WDABase
        With Me.grdUDLists
            .Range(0, 0, grdUDLists.Rows - 1, grdUDLists.Cols - 1).ClearAll()
            .Rows = 1
            .Cols = 3
            .Row(0).Height = 0
            .Column(0).Width = 0
            .Column(1).Width = 300
            .Column(2).Width = 0
        End With
        wdaWDA = New WDABase
        wdaWDA.OpenConnection()

        wdaWDA.SQL = "Select * from [UDLists] order by [Title]"
        wdaWDA.InitialiseCommand()
        wdaWDA.InitialiseDataAdapter()

        tbl = New DataTable

        wdaWDA.FillDataTable(tbl)
        If tbl.Rows.Count > 0 Then
            For i = 0 To tbl.Rows.Count - 1
                ' Adds one grid row per table record, copying its first three fields in order.
                grdUDLists.Rows = grdUDLists.Rows + 1
                grdUDLists.Cell(grdUDLists.Rows - 1, 0).Text = "" & tbl.Rows(i).Item(0).ToString
                grdUDLists.Cell(grdUDLists.Rows - 1, 1).Text = "" & tbl.Rows(i).Item(1).ToString
                grdUDLists.Cell(grdUDLists.Rows - 1, 2).Text = "" & tbl.Rows(i).Item(2).ToString
            Next i
        End If
        tbl.Dispose()
        wdaWDA.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the designer grid and title and sets lUDListrec to zero, so the form starts an empty
    ''' list.
    ''' </summary>
    Private Sub cmdNewlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewlist.Click
        setup_grdlist()
        txtListtitle.Text = ""
        lUDListrec = 0
    End Sub
End Class
