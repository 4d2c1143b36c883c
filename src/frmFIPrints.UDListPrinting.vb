' Builds a user-defined student list as a C1 print document and, when iFlag is 1, also writes a
' comma-separated export file, with the columns described by grdList. Each grid column carries its
' setup in fixed rows: row 1 is the heading, row 3 marks a column as "Total", row 4 is the
' Students field index and row 5 is the printed width in cm, which generate_UDList rescales to fit
' the page. generate_UDList chooses students in one of two ways: a single pass over the whole
' Students table filtered by the selected groups, or print_year called once per selected group,
' with each group on its own page. Both paths go through print_kid, which loads one student row,
' asks sKidata for each column's value, adds to sTotals and renders one table row. The form state
' they share is cpd1, the export handle iFexport, and bTotals and sTotals, which print_UDTotals
' reads after a list or a group finishes.
Option Strict Off
Option Explicit On
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview

Partial Public Class frmFIPrints
	Inherits System.Windows.Forms.Form

#Region "User Defined UDList"
    ''' <summary>
    ''' Entry point for the list: iFlag 1 means also export to sExportfilename. The document is
    ''' ended and the export file closed only here, after every student has been rendered.
    ''' </summary>
    Private Sub generate_UDList(ByVal iFlag As Integer)
        Dim i As Integer
        Dim sGroup As String
        Dim bGo, bStarted As Boolean
        Dim rsKids As DataTable
        Dim iKid As Integer
        Dim lKidrec As Long
        Dim sKidname As String
        Dim s As String
        Dim iResponse As Integer
        Dim oWDAB As WDABase

        Dim lWidth As Long 'For reporting the actual width of columns in printer set-up
        Dim lDataWidth As Long 'Total width of all columns in the data in 0.1cm units
        Dim iCol As Integer 'Column-number looper
        Dim sRatio As Single 'Proportion of available page that the data will fill

        'First set-up a string containing the required groups, if they are not ALL required
        sGroup = "|"
        ' The group names are wrapped in "|" delimiters so a later InStr test matches whole names
        ' only. For example, selecting "10" and "Blank" gives "|10|Blank|", so a student in year
        ' "1" is not matched by "10".
        If optAllstudents.Checked = False Then
            For i = 0 To lstClass.SelectedItems.Count - 1
                sGroup = sGroup & lstClass.SelectedItems(i) & "|"
            Next i
        End If
        ' The handle is stored in the shared iFexport because print_kid writes each student's line
        ' to it. It is closed near the end of this routine.
        If iFlag = 1 Then
            'iFexport represents the handler for the export file
            iFexport = FreeFile()
            FileOpen(iFexport, sExportfilename, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        End If

        If Me.optPortrait.Checked = True Then
            cpd1.PageSettings.Landscape = False
        Else
            cpd1.PageSettings.Landscape = True
        End If
        'Get the width of the page in 0.1cm units
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        ' This is the usable page width after the 40-unit side margins set just above, and it
        ' follows the orientation chosen on the previous lines.
        lWidth = CLng(cpd1.PageSettings.PrintableArea.Width - cpd1.PageSettings.Margins.Left - cpd1.PageSettings.Margins.Right)
        lDataWidth = 0
        bTotals = False
        ' Grid column 0 is skipped, so the data columns are 1 to Cols-1. Any column whose row 3
        ' reads "Total" makes the run print totals.
        For iCol = 1 To grdList.Cols - 1
            If Me.grdList.Cell(3, iCol).Text = "Total" Then bTotals = True
            lDataWidth = lDataWidth + Me.grdList.Column(iCol).Width
        Next iCol
        '(Column widths in cty are in 0.1cm units, so to get to cm divide by 2.54
        sRatio = lWidth / (lDataWidth * 96 / 2.54)
        'Set the data width cell to the width of the column multiplied by this ratio
        For iCol = 1 To grdList.Cols - 1
            ' Each column width is scaled by sRatio so that all the columns together fill the
            ' page. For example, with lWidth 1500 and widths summing to 50, sRatio = 1500 /
            ' (50*96/2.54) ≈ 0.794, so a column of width 10 stores "7.9" in row 5, which later
            ' becomes its "cm" width.
            Me.grdList.Cell(5, iCol).Text = Format(Me.grdList.Column(iCol).Width * CDbl(sRatio.ToString), "###0.0")
        Next iCol

        Me.TabControl1.SelectedIndex = 1 'Go to the first print page - the Print display
        iPurpose = 1
        ' Initialise stuff
        cpd1.KillDoc()

        ' The margins are set again after KillDoc so that the new document starts with the same
        ' 40-unit margins.
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40

        'Set up header
        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5
        cpd1.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageHeader.RenderText.Text = sSitename & "      " & Me.txtListtitle.Text
        cpd1.PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        cpd1.PageFooter.RenderText.Text = "Date of printing : " & Format(Today, "dd/MM/yyyy")

        bStarted = False
        bGo = False
        ' The array is sized to at least the number of grid columns because print_kid indexes it
        ' by column position.
        ReDim sTotals(Math.Max(10, grdList.Cols))
        For i = 0 To 10
            sTotals(i) = 0
        Next i
        ' A single combined report is produced unless "separate" is ticked for a chosen subset.
        ' Choosing all students always gives one report, even if "separate" is ticked.
        If Me.optSeparate.Checked = False Or (Me.optSeparate.Checked = True And optAllstudents.Checked = True) Then

            'Start a single report  by year if in "all students" or if the box is not ticked
            cpd1.StartDoc()
            bStarted = True
            cpdactive = True
            'Just bring the entire list of student details
            oWDAB = New WDABase
            oWDAB.OpenConnection()
            oWDAB.SQL = "Select [ID],[Family name],[First names],[Yearlevel],[Class],[Group] from [Students] order by [Family name], [First names]"
            oWDAB.InitialiseCommand()
            oWDAB.InitialiseDataAdapter()
            rsKids = New DataTable
            oWDAB.FillDataTable(RecordSet:=rsKids)

            'Get all the children, if both all kids and the by-year box are ticked
            If rsKids.Rows.Count > 0 Then
                ' Each student is tested against sGroup using the field that matches the chosen
                ' grouping: Yearlevel (item 3), Class (item 4) or Group (item 5).
                For iKid = 0 To rsKids.Rows.Count - 1
                    bGo = False
                    sKidname = "" & rsKids.Rows(iKid).Item(3)
                    lKidrec = Val("" & rsKids.Rows(iKid).Item(0))
                    If optAllstudents.Checked = True Then
                        bGo = True
                    ElseIf Me.optBy_year.Checked Then
                        s = "" & rsKids.Rows(iKid).Item(3)
                        ' An empty field is matched under the name "Blank", the same name
                        ' print_year turns into an empty-or-null SQL test.
                        If s = "" Then s = "Blank"
                        If InStr(sGroup, "|" & s & "|") > 0 Then bGo = True
                    ElseIf Me.optBy_class.Checked Then
                        s = "" & rsKids.Rows(iKid).Item(4)
                        If s = "" Then s = "Blank"
                        If InStr(sGroup, "|" & s & "|") > 0 Then bGo = True
                    ElseIf Me.optBy_group.Checked Then
                        s = "" & rsKids.Rows(iKid).Item(5)
                        If s = "" Then s = "Blank"
                        If InStr(sGroup, "|" & s & "|") > 0 Then bGo = True
                    End If

                    If bGo = True Then
                        print_kid(lKidrec, iFlag)

                    End If
                Next iKid
            End If
            rsKids.Dispose()
            oWDAB.CloseConnection()
            oWDAB.Dispose()
            ' In the single-report path, totals print once, after all students.
            If bTotals = True Then print_UDTotals()


        Else

            ' bStarted is passed ByRef, so the first group starts the document and every later
            ' group begins on a new page of that same document.
            For i = 0 To lstClass.SelectedItems.Count - 1
                print_year(Me.lstClass.SelectedItems(i), bStarted, iFlag)
            Next i

        End If
        ' Ends whichever document was started on either path. cpdactive is then cleared to match
        ' the True set when the single report began.
        cpd1.EndDoc()
        cpdactive = False
        ' Return to the print display, ready for printing
        Me.TabControl1.SelectedIndex = 1
        If iFlag = 1 Then
            FileClose(iFexport)
            ' Lets pending events run after the file is closed and before the program checks that
            ' the file exists.
            Application.DoEvents()
            If My.Computer.FileSystem.FileExists(sExportfilename) = True Then
                iResponse = MsgBox("View exported data in Excel? (Select 'Open' in the following window)", MsgBoxStyle.YesNo)
                If iResponse = MsgBoxResult.Yes Then
                    ' The file is opened through explorer.exe, which hands it to whatever program
                    ' is registered for its type. The path is quoted so that spaces in it survive.
                    Call Shell("explorer.exe " & """" & sExportfilename & """", AppWinStyle.MinimizedFocus)
                End If
            Else
                Call MsgBox("Export file (" & sExportfilename & ") not found")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Renders one group: a title line followed by each matching student's row. With bTotals set,
    ''' that group's totals follow. The running totals are reset here, so each group gets its own
    ''' figures.
    ''' </summary>
    Private Sub print_year(ByVal sGroup As String, ByRef bStarted As Boolean, ByVal iFlag As Integer)
        Dim bGo As Boolean
        Dim oWDAB As WDABase
        Dim rsKids As DataTable

        Dim iKid As Integer
        Dim lKidrec As Long

        Dim i As Integer
        oWDAB = New WDABase
        rsKids = New DataTable
        ReDim sTotals(Math.Max(10, grdList.Cols))
        For i = 0 To 10
            sTotals(i) = 0
        Next i

        'Get this year starting a report
        If bStarted = False Then
            ' bStarted is shared with the caller, so only the first group starts the document.
            cpd1.StartDoc()
            bStarted = True
        Else
            cpd1.NewPage()
        End If
        If optBy_year.Checked Then
            cpd1.RenderBlockText("Students in Year " & sGroup & vbCr & vbCr)
        ElseIf optBy_class.Checked Then
            cpd1.RenderBlockText("Students in Class " & sGroup & vbCr & vbCr)
        ElseIf optBy_group.Checked Then
            cpd1.RenderBlockText("Students in Group " & sGroup & vbCr & vbCr)
        End If
        'Get the students in this class for this portfolio
        oWDAB.OpenConnection()

        If optBy_year.Checked Then
            ' "Blank" stands for students whose field is empty or null. Other values have single
            ' quotes doubled before they go into the SQL literal.
            If sGroup = "Blank" Then
                oWDAB.SQL = "Select [ID],[Family name],[First names],[Yearlevel],[Class],[Group] from [Students] where ([Yearlevel] = '' or [Yearlevel] is null) order by [Family name], [First names]"
            Else
                oWDAB.SQL = "Select [ID],[Family name],[First names],[Yearlevel],[Class],[Group] from [Students] where [Yearlevel] = '" & Replace(sGroup, "'", "''") & "' order by [Family name], [First names]"
            End If
        ElseIf optBy_class.Checked Then
            If sGroup = "Blank" Then
                oWDAB.SQL = "Select [ID],[Family name],[First names],[Yearlevel],[Class],[Group] from [Students] where ([Class] = '' or [Class] is null) order by [Family name], [First names]"
            Else
                oWDAB.SQL = "Select [ID],[Family name],[First names],[Yearlevel],[Class],[Group] from [Students] where [Class] = '" & Replace(sGroup, "'", "''") & "' order by [Family name], [First names]"
            End If
        ElseIf optBy_group.Checked Then
            If sGroup = "Blank" Then
                oWDAB.SQL = "Select [ID],[Family name],[First names],[Yearlevel],[Class],[Group] from [Students] where ([Group] = '' or [Group] is null) order by [Family name], [First names]"
            Else
                oWDAB.SQL = "Select [ID],[Family name],[First names],[Yearlevel],[Class],[Group] from [Students] where [Group] = '" & Replace(sGroup, "'", "''") & "' order by [Family name], [First names]"
            End If
        End If
        oWDAB.InitialiseCommand()
        oWDAB.InitialiseDataAdapter()
        oWDAB.FillDataTable(RecordSet:=rsKids)
        Dim sKidlevel As String

        ' The rows come back ordered by family name and then first names. print_kid loads each
        ' student again by ID to get the full record.
        If rsKids.Rows.Count > 0 Then
            For iKid = 0 To rsKids.Rows.Count - 1
                bGo = False
                sKidlevel = "" & rsKids.Rows(iKid).Item(3)
                lKidrec = Val("" & rsKids.Rows(iKid).Item(0))

                print_kid(lKidrec, iFlag)

            Next iKid
        End If
        ' Totals are printed before the connection is closed and cover only this group's students.
        If bTotals = True Then print_UDTotals()
        rsKids.Dispose()
        oWDAB.CloseConnection()
        oWDAB.Dispose()

    End Sub
    ''' <summary>
    ''' Renders and, when exporting, writes one student's row. If no Students record has that ID,
    ''' nothing is rendered or exported for it.
    ''' </summary>
    Private Sub print_kid(ByVal lKidrec As Long, ByVal iFlag As Integer)
        'Get the user-defined entries for this student
        Dim oWDAB As WDABase
        Dim rsKid As DataTable
        Dim sParas As String
        Dim ittotal As Integer
        oWDAB = New WDABase
        ittotal = Me.grdList.Cols - 1
        oWDAB.OpenConnection()
        oWDAB.SQL = "Select * from [Students] where [Id] = " & lKidrec
        oWDAB.InitialiseCommand()
        oWDAB.InitialiseDataAdapter()
        rsKid = New DataTable
        oWDAB.FillDataTable(RecordSet:=rsKid)

        If rsKid.Rows.Count > 0 Then
            Dim s As String
            Dim c1cell As RenderTable
            c1cell = New RenderTable(cpd1)
            c1cell.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
            ' One table column is made per data grid column (Cols-1) in a single row, so the
            ' printed columns line up with the heading table built from the same widths.
            c1cell.Columns.AddSome(ittotal)
            c1cell.Body.Rows.AddSome(1)

            Dim [iF] As Integer 'field index
            s = ""
            For [iF] = 0 To ittotal - 1
                c1cell.Columns([iF]).WidthStr = "" & grdList.Cell(5, [iF] + 1).Text & "cm"
                c1cell.StyleTableCell.BackColor = Color.White
                ' Row 4 of the grid holds the Students field index to show in this column.
                sParas = sKidata(Val(grdList.Cell(4, [iF] + 1).Text), rsKid, lKidrec)
                c1cell.Body.Cell(0, [iF]).RenderText.Text = CStr(sParas)
                ' A column showing field 1 counts one per student. Any other column marked "Total"
                ' adds the numeric value of its text, so a non-numeric value adds 0.
                If Val(grdList.Cell(4, [iF] + 1).Text) = 1 Then
                    sTotals([iF]) = sTotals([iF]) + 1
                ElseIf grdList.Cell(3, [iF] + 1).Text = "Total" Then
                    sTotals([iF]) = sTotals([iF]) + Val(sParas)
                End If
                'Commas inside a value would break the export columns
                While InStr(sParas, ",") > 0
                    Mid(sParas, InStr(sParas, ","), 1) = " "
                End While
                ' Line breaks are also flattened so that each student stays on one export line.
                ' For example, "Smith, J" becomes "Smith  J" before it is joined with commas.
                sParas = Replace(Replace(sParas, vbCr, " "), vbLf, " ")
                s = s & sParas & ","
            Next [iF]
            ' The length passed is one short, which leaves off the comma after the last field
            ' before the line end is added.
            s = sLeft(s, Len(s) - 1) & vbCrLf
            If iFlag = 1 Then 'exporting
                ' Export the data to the file
                Print(iFexport, s)
            End If
            ' The row is rendered whether or not an export is running.
            cpd1.RenderBlock(c1cell)

        End If
        rsKid.Dispose()
        oWDAB.CloseConnection()
        oWDAB.Dispose()
    End Sub
    ''' <summary>
    ''' Returns the display text for one Students field of the single row in dt. Most fields pass
    ''' through unchanged, and some field indexes are special-cased below.
    ''' </summary>
    Private Function sKidata(ByVal ifield As Integer, ByVal dt As DataTable, ByVal lKidrec As Long) As Object
        Dim s As String
        Dim rs1 As DataTable
        Dim oWDAB As WDABase
        sKidata = ""
        Select Case ifield
            Case 12 'Password
                s = "" & dt.Rows(0).Item(ifield)
                ' The stored value is not shown as it is but through decode_password.
                sKidata = decode_password(s)
            ' List fields store their items separated by "|", possibly with a trailing "|". For
            ' example, "a|b|" becomes "a", a carriage return and then "b", so each item prints on
            ' its own line. An empty value returns "".
            Case 31 To 139
                'Special cases that include lists has to (for now) cope with the new format addition of a carriage return
                s = "" & dt.Rows(0).Item(ifield)
                If s = "" Then Exit Function
                If sRight(s, 1) = "|" Then s = sLeft(s, Len(s) - 1)
                While InStr(s, "|") > 0
                    Mid(s, InStr(s, "|"), 1) = vbCr
                End While
                sKidata = s
            ' Each of these indexes is worked out from the text of field 129 by
            ' calculate_literacy_and_numeracy, using the requested index.
            Case 185 To 198 'literacy and numeracy
                sKidata = calculate_literacy_and_numeracy("" & dt.Rows(0).Item(129), ifield)
            Case 199 'Benchmark levels
                sKidata = ""
            ' This value is not a stored field. It is the count of this student's Appointments
            ' rows whose Appointment_date falls in the current calendar year.
            Case 301
                'Total sessions
                Dim sThisyear As String
                sThisyear = Format(Today, "yyyy")
                oWDAB = New WDABase
                oWDAB.OpenConnection()
                ' The year test runs inside the SQL through format() on the date field, compared
                ' with the four-digit year string.
                oWDAB.SQL = "Select [ID] from [Appointments] where format('' & [Appointment_date],'yyyy') = '" & sThisyear & "' and [Student_ID] = " & lKidrec.ToString
                oWDAB.InitialiseCommand()
                oWDAB.InitialiseDataAdapter()
                rs1 = New DataTable
                oWDAB.FillDataTable(RecordSet:=rs1)
                sKidata = rs1.Rows.Count.ToString
                rs1.Dispose()
                oWDAB.Dispose()
            Case 151
                ' The stored value "1" is shown as "No", and anything else, including empty, is
                ' shown as "Yes".
                If "" & dt.Rows(0).Item(ifield) = "1" Then
                    sKidata = "No"
                Else
                    sKidata = "Yes"
                End If
            Case Else
                sKidata = "" & dt.Rows(0).Item(ifield)

        End Select
    End Function
    ''' <summary>
    ''' Renders the bold heading row for the user-defined list, with titles from grid row 1 and
    ''' widths from the rescaled row 5, so it matches the data rows from print_kid.
    ''' </summary>
    Private Sub print_UDHeadings()
        'Setup grid according to the table contents
        Dim [iF] As Integer 'field index
        Dim sFieldvalues As String
        Dim c1cell As RenderTable
        Dim iFields As Integer
        iFields = Me.grdList.Cols - 1
        c1cell = New RenderTable(cpd1)
        c1cell.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
        c1cell.Columns.AddSome(iFields)
        c1cell.Body.Rows.AddSome(1)
        c1cell.Body.Rows(0).HeightStr = "0.6cm"
        For [iF] = 0 To iFields - 1
            c1cell.Columns([iF]).WidthStr = grdList.Cell(5, [iF] + 1).Text & "cm"
            c1cell.StyleTableCell.BackColor = Color.PaleGoldenrod
            sFieldvalues = grdList.Cell(1, [iF] + 1).Text
            c1cell.Body.Cell(0, [iF]).RenderText.Text = "" & sFieldvalues
        Next [iF]
        Application.DoEvents()
        cpd1.RenderBlock(c1cell)
    End Sub

    ''' <summary>
    ''' Fixed 16-column heading row for literacy and numeracy lists, preceded by sHeadmessage. The
    ''' widths total 3.2 + 1.2 + 14 × 1.6 = 26.8 cm.
    ''' </summary>
    Private Sub print_LitNumHeadings() 'Printheadings for the literacy and numeracy lists
        Dim c1cell As RenderTable
        c1cell = New RenderTable(cpd1)
        c1cell.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Bold)
        c1cell.Columns.AddSome(16)
        c1cell.Body.Rows.AddSome(1)
        c1cell.Columns(0).WidthStr = "3.2cm"
        c1cell.Columns(1).WidthStr = "1.2cm"
        c1cell.Columns(2).WidthStr = "1.6cm"
        c1cell.Columns(3).WidthStr = "1.6cm"
        c1cell.Columns(4).WidthStr = "1.6cm"
        c1cell.Columns(5).WidthStr = "1.6cm"
        c1cell.Columns(6).WidthStr = "1.6cm"
        c1cell.Columns(7).WidthStr = "1.6cm"
        c1cell.Columns(8).WidthStr = "1.6cm"
        c1cell.Columns(9).WidthStr = "1.6cm"
        c1cell.Columns(10).WidthStr = "1.6cm"
        c1cell.Columns(11).WidthStr = "1.6cm"
        c1cell.Columns(12).WidthStr = "1.6cm"
        c1cell.Columns(13).WidthStr = "1.6cm"
        c1cell.Columns(14).WidthStr = "1.6cm"
        c1cell.Columns(15).WidthStr = "1.6cm"

        c1cell.StyleTableCell.BackColor = Color.PaleGoldenrod
        c1cell.Body.Cell(0, 0).RenderText.Text = "Student"
        c1cell.Body.Cell(0, 1).RenderText.Text = "Class"
        c1cell.Body.Cell(0, 2).RenderText.Text = "Numrcy" & vbCr & "Credits"
        c1cell.Body.Cell(0, 3).RenderText.Text = "Level 1" & vbCr & "Numrcy" & vbCr & "Passed?"
        c1cell.Body.Cell(0, 4).RenderText.Text = "UE" & vbCr & "Numrcy" & vbCr & "Passed?"
        c1cell.Body.Cell(0, 5).RenderText.Text = "Level 1" & vbCr & "Literacy" & vbCr & "Credits"
        c1cell.Body.Cell(0, 6).RenderText.Text = "Level 1" & vbCr & "Literacy" & vbCr & "Passed?"
        c1cell.Body.Cell(0, 7).RenderText.Text = "Level 2" & vbCr & "Literacy" & vbCr & "Credits"
        c1cell.Body.Cell(0, 8).RenderText.Text = "Level 2" & vbCr & "Reading" & vbCr & "(Eng)" & vbCr & "Credits"
        c1cell.Body.Cell(0, 9).RenderText.Text = "Level 2" & vbCr & "Writing" & vbCr & "(Eng)" & vbCr & "Credits"
        c1cell.Body.Cell(0, 10).RenderText.Text = "Level 2" & vbCr & "Both" & vbCr & "(Eng)" & vbCr & "Credits"
        c1cell.Body.Cell(0, 11).RenderText.Text = "Level 2" & vbCr & "Reading" & vbCr & "(Reo)" & vbCr & "Credits"
        c1cell.Body.Cell(0, 12).RenderText.Text = "Level 2" & vbCr & "Writing" & vbCr & "(Reo)" & vbCr & "Credits"
        c1cell.Body.Cell(0, 13).RenderText.Text = "Level 2" & vbCr & "Both" & vbCr & "(Reo)" & vbCr & "Credits"
        c1cell.Body.Cell(0, 14).RenderText.Text = "Level 2" & vbCr & "Reading" & vbCr & "Passed?"
        c1cell.Body.Cell(0, 15).RenderText.Text = "Level 2" & vbCr & "Writing" & vbCr & "Passed?"
        Application.DoEvents()
        cpd1.RenderBlockText(sHeadmessage & vbCr & vbCr)
        cpd1.RenderBlock(c1cell)
    End Sub

    ''' <summary>
    ''' Fixed 4-column heading row, preceded by sHeadmessage. The columns are 5.2, 4.2, 4.2 and 3
    ''' cm, for a total of 16.6 cm.
    ''' </summary>
    Private Sub print_PasswordHeadings() 'Printheadings for the password lists
        Dim c1cell As RenderTable
        c1cell = New RenderTable(cpd1)
        c1cell.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Bold)
        c1cell.Columns.AddSome(4)
        c1cell.Body.Rows.AddSome(1)
        c1cell.StyleTableCell.BackColor = Color.PaleGoldenrod
        c1cell.Body.Rows(0).HeightStr = "0.6cm"
        c1cell.Columns(0).WidthStr = "5.2cm"
        c1cell.Columns(1).WidthStr = "4.2cm"
        c1cell.Columns(2).WidthStr = "4.2cm"
        c1cell.Columns(3).WidthStr = "3cm"

        c1cell.Body.Cell(0, 0).RenderText.Text = "Student"
        c1cell.Body.Cell(0, 1).RenderText.Text = "Class"
        c1cell.Body.Cell(0, 2).RenderText.Text = "Entry code"
        c1cell.Body.Cell(0, 3).RenderText.Text = "Password"
        Application.DoEvents()
        cpd1.RenderBlockText(sHeadmessage & vbCr & vbCr)
        cpd1.RenderBlock(c1cell)
    End Sub

    ''' <summary>
    ''' Fixed 3-column heading row, preceded by sHeadmessage. The columns total 15.6 cm.
    ''' </summary>
    Private Sub print_DestinationHeadings() 'Printheadings for the school destination lists
        Dim c1cell As RenderTable
        c1cell = New RenderTable(cpd1)
        c1cell.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Bold)
        c1cell.Columns.AddSome(3)
        c1cell.Body.Rows.AddSome(1)
        c1cell.StyleTableCell.BackColor = Color.PaleGoldenrod
        c1cell.Body.Rows(0).HeightStr = "0.6cm"
        c1cell.Columns(0).WidthStr = "5.2cm"
        c1cell.Columns(1).WidthStr = "4.2cm"
        c1cell.Columns(2).WidthStr = "6.2cm"

        c1cell.Body.Cell(0, 0).RenderText.Text = "Student"
        c1cell.Body.Cell(0, 1).RenderText.Text = "Class"
        c1cell.Body.Cell(0, 2).RenderText.Text = "Destination"
        Application.DoEvents()
        cpd1.RenderBlockText(sHeadmessage & vbCr & vbCr)
        cpd1.RenderBlock(c1cell)
    End Sub

#End Region

#Region "Capture of other user controls"
#End Region
End Class
