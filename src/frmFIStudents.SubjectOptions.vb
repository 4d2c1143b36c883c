Option Strict Off
Option Explicit On
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form
    ' form level variables of the students form
    ' the underlying student's database record
    Dim iThisense As Object ' contains the current array element corresponding to the current managed student record
    ' To distinguish whether a control event is human or programmatic
    ' array of possible conversion links between option codes and subjects as they are displayed in form_activities
    ' The size of the above
    ''' <summary>
    ''' Shows every other staff member's sensitive note for this student in one message box. Entry
    ''' iThisense is skipped because it belongs to the current user. With iSensitive = 0 only the
    ''' heading line is shown.
    ''' </summary>
    Private Sub cmdViewothers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewothers.Click
        ' assemble all (inactive) sensitive notes into one string
        Dim sMessage As String
        Dim i As Integer
        sMessage = "The following have also entered sensitive notes concerning " & txtPreferredname.Text & vbCr
        For i = 1 To iSensitive
            If i <> iThisense Then sMessage = sMessage & vbCr & sSensitive(1, i)
        Next i
        MsgBox(sMessage)
    End Sub
    ''' <summary>
    ''' Fills the six grids from the stored strings. Each string has the form
    ''' "possible|actual~possible|actual~". For example, "Maths|MAT~Art|ART~" gives grid rows 1 and
    ''' 2, with row 0 kept for the headings.
    ''' </summary>
    Private Sub display_options()
        ' Displays the six options grids, using already set-up student record details.
        Static bLinks As Boolean
        setup_grdoptions()
        ' Prepare option grids for insertion of data
        ' If conversion links have not been loaded, then load them
        bLoading = True
        If bLinks = False Then
            bLinks = True
            load_the_conversion_links()
        End If
        Dim iTilda As Integer
        Dim iNow As Integer
        Dim sOption As String
        Dim sRemain As String
        ''  year 7 options
        sRemain = sDetails(162)
        iNow = 0
        ' Only text ending in "~" is read. A final entry with no trailing "~" is ignored.
        iTilda = InStr(sRemain, "~")
        Do While iTilda > 0
            sOption = sLeft(sRemain, iTilda - 1)
            sRemain = sRight(sRemain, Len(sRemain) - iTilda)
            ' Clear past the option plus ~
            iTilda = InStr(sOption, "|")
            If iTilda > 0 Then
                iNow = iNow + 1
                ' The grid only grows, so the 10 rows from setup stay even when there are fewer
                ' options.
                If grd9opts.Rows < iNow + 1 Then grd9opts.Rows = iNow + 1
                grd9opts.Cell(iNow, 1).Text = sLeft(sOption, iTilda - 1)
                grd9opts.Cell(iNow, 2).Text = sOptconvert(sRight(sOption, Len(sOption) - iTilda))
            End If
            iTilda = InStr(sRemain, "~")
        Loop

        ''  year 8 options
        sRemain = sDetails(163)
        iNow = 0
        iTilda = InStr(sRemain, "~")
        Do While iTilda > 0
            sOption = sLeft(sRemain, iTilda - 1)
            sRemain = sRight(sRemain, Len(sRemain) - iTilda)
            iTilda = InStr(sOption, "|")
            If iTilda > 0 Then
                iNow = iNow + 1
                If grd10opts.Rows < iNow + 1 Then grd10opts.Rows = iNow + 1
                grd10opts.Cell(iNow, 1).Text = sLeft(sOption, iTilda - 1)
                grd10opts.Cell(iNow, 2).Text = sOptconvert(sRight(sOption, Len(sOption) - iTilda))
            End If
            iTilda = InStr(sRemain, "~")
        Loop

        ''  year 9 options
        sRemain = sDetails(164)
        iNow = 0
        iTilda = InStr(sRemain, "~")
        Do While iTilda > 0
            sOption = sLeft(sRemain, iTilda - 1)
            sRemain = sRight(sRemain, Len(sRemain) - iTilda)
            iTilda = InStr(sOption, "|")
            If iTilda > 0 Then
                iNow = iNow + 1
                If grd11opts.Rows < iNow + 1 Then grd11opts.Rows = iNow + 1
                grd11opts.Cell(iNow, 1).Text = sLeft(sOption, iTilda - 1)
                grd11opts.Cell(iNow, 2).Text = sOptconvert(sRight(sOption, Len(sOption) - iTilda))
            End If
            iTilda = InStr(sRemain, "~")
        Loop

        ''  year 10 options
        sRemain = sDetails(165)
        iNow = 0
        iTilda = InStr(sRemain, "~")
        Do While iTilda > 0
            sOption = sLeft(sRemain, iTilda - 1)
            sRemain = sRight(sRemain, Len(sRemain) - iTilda)
            iTilda = InStr(sOption, "|")
            If iTilda > 0 Then
                iNow = iNow + 1
                If grd12opts.Rows < iNow + 1 Then grd12opts.Rows = iNow + 1
                grd12opts.Cell(iNow, 1).Text = sLeft(sOption, iTilda - 1)
                grd12opts.Cell(iNow, 2).Text = sOptconvert(sRight(sOption, Len(sOption) - iTilda))
            End If
            iTilda = InStr(sRemain, "~")
        Loop

        ''  year 11 options
        sRemain = sDetails(166)
        iNow = 0
        iTilda = InStr(sRemain, "~")
        Do While iTilda > 0
            sOption = sLeft(sRemain, iTilda - 1)
            sRemain = sRight(sRemain, Len(sRemain) - iTilda)
            iTilda = InStr(sOption, "|")
            If iTilda > 0 Then
                iNow = iNow + 1
                If grd13opts.Rows < iNow + 1 Then grd13opts.Rows = iNow + 1
                grd13opts.Cell(iNow, 1).Text = sLeft(sOption, iTilda - 1)
                grd13opts.Cell(iNow, 2).Text = sOptconvert(sRight(sOption, Len(sOption) - iTilda))
            End If
            iTilda = InStr(sRemain, "~")
        Loop

        ''  year 12 options
        sRemain = sDetails(190)
        iNow = 0
        iTilda = InStr(sRemain, "~")
        Do While iTilda > 0
            sOption = sLeft(sRemain, iTilda - 1)
            sRemain = sRight(sRemain, Len(sRemain) - iTilda)
            iTilda = InStr(sOption, "|")
            If iTilda > 0 Then
                iNow = iNow + 1
                If grd14opts.Rows < iNow + 1 Then grd14opts.Rows = iNow + 1
                grd14opts.Cell(iNow, 1).Text = sLeft(sOption, iTilda - 1)
                grd14opts.Cell(iNow, 2).Text = sOptconvert(sRight(sOption, Len(sOption) - iTilda))
            End If
            iTilda = InStr(sRemain, "~")
        Loop
        bLoading = False
    End Sub
    ''' <summary>
    ''' Wrapping the code in commas forces a whole-code match against the comma-wrapped list. With
    ''' ",SCI,PHY," the code PHY matches but PH does not. The first link that matches wins, and an
    ''' unmatched code is returned unchanged.
    ''' </summary>
    Private Function sOptconvert(ByVal sOptin As String) As String
        ' Applies conversion links to a single option
        Dim i As Integer
        sOptconvert = sOptin
        For i = 1 To iLinks
            If InStr(sLinks(i, 2), "," & sOptin & ",") > 0 Then
                sOptconvert = sLinks(i, 1)
                Exit For
            End If
        Next i
    End Function
    Private Sub setup_grdoptions()
        setup_grd9opts()
        setup_grd10opts()
        setup_grd11opts()
        setup_grd12opts()
        setup_grd13opts()
        setup_grd14opts()
    End Sub
    Private Sub setup_grd9opts()
        Dim grd As FlexCell.Grid
        grd = grd9opts
        With grd
            .DisplayFocusRect = False
            ' Clears with the current row count before Rows is reset, so no text from the previous
            ' student survives.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' A width of 0 hides the row-number column.
            .Column(0).Width = 0
            .Column(1).Width = 130
            .Column(2).Width = 130
            .Cell(0, 1).Text = "Possible subjects"
            .Cell(0, 2).Text = "Actual subjects"
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Rows = 10
        End With
        ' the rest will be adjusted via standard form display()
    End Sub
    Private Sub setup_grd10opts()
        Dim grd As FlexCell.Grid
        grd = grd10opts
        With grd
            .DisplayFocusRect = False
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0
            .Column(1).Width = 130
            .Column(2).Width = 130
            .Cell(0, 1).Text = "Possible subjects"
            .Cell(0, 2).Text = "Actual subjects"
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Rows = 10
        End With
        ' the rest will be adjusted via standard form display()
    End Sub
    Private Sub setup_grd11opts()
        Dim grd As FlexCell.Grid
        grd = grd11opts
        With grd
            .DisplayFocusRect = False
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0
            .Column(1).Width = 130
            .Column(2).Width = 130
            .Cell(0, 1).Text = "Possible subjects"
            .Cell(0, 2).Text = "Actual subjects"
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Rows = 10
        End With
        ' the rest will be adjusted via standard form display()
    End Sub
    Private Sub setup_grd12opts()
        Dim grd As FlexCell.Grid
        grd = grd12opts
        With grd
            .DisplayFocusRect = False
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0
            .Column(1).Width = 130
            .Column(2).Width = 130
            .Cell(0, 1).Text = "Possible subjects"
            .Cell(0, 2).Text = "Actual subjects"
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Rows = 10
        End With
        ' the rest will be adjusted via standard form display()
    End Sub
    Private Sub setup_grd13opts()
        Dim grd As FlexCell.Grid
        grd = grd13opts
        With grd
            .DisplayFocusRect = False
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0
            .Column(1).Width = 130
            .Column(2).Width = 130
            .Cell(0, 1).Text = "Possible subjects"
            .Cell(0, 2).Text = "Actual subjects"
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Rows = 10
        End With
        ' the rest will be adjusted via standard form display()
    End Sub
    Private Sub setup_grd14opts()
        Dim grd As FlexCell.Grid
        grd = grd14opts
        With grd
            .DisplayFocusRect = False
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0
            .Column(1).Width = 130
            .Column(2).Width = 130
            .Cell(0, 1).Text = "Possible subjects"
            .Cell(0, 2).Text = "Actual subjects"
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Rows = 10
        End With
        ' the rest will be adjusted via standard form display()
    End Sub
    Private Sub grd14opts_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd14opts.Leave
        ' Puts all current options into text variable, then saves that to
        ' the student record
        If bLoading = False Then save_options_14()
    End Sub
    ''' <summary>
    ''' Grids save only on Leave and only when the change was not made by code.
    ''' </summary>
    Private Sub grd9opts_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd9opts.Leave
        If bLoading = False Then save_options_9()
    End Sub
    Private Sub grd10opts_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd10opts.Leave
        If bLoading = False Then save_options_10()
    End Sub
    Private Sub grd11opts_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd11opts.Leave
        If bLoading = False Then save_options_11()
    End Sub
    Private Sub grd12opts_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd12opts.Leave
        If bLoading = False Then save_options_12()
    End Sub
    Private Sub grd13opts_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd13opts.Leave
        If bLoading = False Then save_options_13()
    End Sub
    ''' <summary>
    ''' Serialises the grid in the format display_options reads. Rows with both cells empty are
    ''' dropped, so blank spare rows never reach the record. Cell text must not contain "|" or "~",
    ''' because these are the delimiters when the string is read back.
    ''' </summary>
    Private Sub save_options_9()
        ' Puts all current options into text variable, then saves that to
        ' the student record
        Dim grd As FlexCell.Grid
        Dim sOption As String
        Dim WDABase As WDABase
        Dim row As Integer
        grd = grd9opts
        sOption = ""
        For row = 1 To grd9opts.Rows - 1
            If grd.Cell(row, 1).Text <> "" Or grd.Cell(row, 2).Text <> "" Then
                sOption = sOption & grd.Cell(row, 1).Text & "|" & grd.Cell(row, 2).Text & "~"
            End If
        Next row
        sDetails(162) = sOption
        WDABase = New WDABase
        ' The field list names the column this grid owns. Each grid saves only its own column.
        WDABase.save_student(lStudentrec, "[Yr9opts],[SMS Number]")
        WDABase.Dispose()
        grd = Nothing
    End Sub
    Private Sub save_options_10()
        ' Puts all current options into text variable, then saves that to
        ' the student record
        Dim grd As FlexCell.Grid
        Dim sOption As String
        Dim WDABase As WDABase
        Dim row As Integer
        grd = grd10opts
        sOption = ""
        For row = 1 To grd10opts.Rows - 1
            If grd.Cell(row, 1).Text <> "" Or grd.Cell(row, 2).Text <> "" Then
                sOption = sOption & grd.Cell(row, 1).Text & "|" & grd.Cell(row, 2).Text & "~"
            End If
        Next row
        sDetails(163) = sOption
        WDABase = New WDABase
        WDABase.save_student(lStudentrec, "[Yr10opts],[SMS Number]")
        WDABase.Dispose()
        grd = Nothing
    End Sub
    Private Sub save_options_11()
        ' Puts all current options into text variable, then saves that to
        ' the student record
        Dim grd As FlexCell.Grid
        Dim sOption As String
        Dim WDABase As WDABase
        Dim row As Integer
        grd = grd11opts
        sOption = ""
        For row = 1 To grd11opts.Rows - 1
            If grd.Cell(row, 1).Text <> "" Or grd.Cell(row, 2).Text <> "" Then
                sOption = sOption & grd.Cell(row, 1).Text & "|" & grd.Cell(row, 2).Text & "~"
            End If
        Next row
        sDetails(164) = sOption
        WDABase = New WDABase
        WDABase.save_student(lStudentrec, "[Yr11opts],[SMS Number]")
        WDABase.Dispose()
        grd = Nothing
    End Sub
    Private Sub save_options_12()
        ' Puts all current options into text variable, then saves that to
        ' the student record
        Dim grd As FlexCell.Grid
        Dim sOption As String
        Dim WDABase As WDABase
        Dim row As Integer
        grd = grd12opts
        sOption = ""
        For row = 1 To grd12opts.Rows - 1
            If grd.Cell(row, 1).Text <> "" Or grd.Cell(row, 2).Text <> "" Then
                sOption = sOption & grd.Cell(row, 1).Text & "|" & grd.Cell(row, 2).Text & "~"
            End If
        Next row
        sDetails(165) = sOption
        WDABase = New WDABase
        WDABase.save_student(lStudentrec, "[Yr12opts],[SMS Number]")
        WDABase.Dispose()
        grd = Nothing
    End Sub
    Private Sub save_options_13()
        ' Puts all current options into text variable, then saves that to
        ' the student record
        Dim grd As FlexCell.Grid
        Dim sOption As String
        Dim WDABase As WDABase
        Dim row As Integer
        grd = grd13opts
        sOption = ""
        For row = 1 To grd13opts.Rows - 1
            If grd13opts.Cell(row, 1).Text <> "" Or grd13opts.Cell(row, 2).Text <> "" Then
                sOption = sOption & grd.Cell(row, 1).Text & "|" & grd.Cell(row, 2).Text & "~"
            End If
        Next row
        sDetails(166) = sOption
        WDABase = New WDABase
        WDABase.save_student(lStudentrec, "[Yr13opts],[SMS Number]")
        WDABase.Dispose()
        grd = Nothing
    End Sub
    Private Sub save_options_14()
        ' Puts all current options into text variable, then saves that to
        ' the student record
        Dim grd As FlexCell.Grid
        Dim sOption As String
        Dim WDABase As WDABase
        Dim row As Integer
        grd = grd14opts
        sOption = ""
        For row = 1 To grd14opts.Rows - 1
            If grd.Cell(row, 1).Text <> "" Or grd.Cell(row, 2).Text <> "" Then
                sOption = sOption & grd.Cell(row, 1).Text & "|" & grd.Cell(row, 2).Text & "~"
            End If
        Next row
        sDetails(190) = sOption
        WDABase = New WDABase
        WDABase.save_student(lStudentrec, "[Yr14opts],[SMS Number]")
        WDABase.Dispose()
        grd = Nothing
    End Sub
    Private Sub cmdImp14opts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImp14opts.Click
        import_options(14)
    End Sub
    Private Sub cmdImp9opts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImp9opts.Click
        import_options(9)
    End Sub
    Private Sub cmdImp10opts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImp10opts.Click
        import_options(10)
    End Sub
    Private Sub cmdImp11opts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImp11opts.Click
        import_options(11)
    End Sub
    Private Sub cmdImp12opts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImp12opts.Click
        import_options(12)
    End Sub
    Private Sub cmdImp13opts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImp13opts.Click
        import_options(13)
    End Sub
    ''' <summary>
    ''' Replaces one year's options with imported ones, converted to subject names and with
    ''' duplicates removed, then saves them at once. Any earlier contents of that grid are lost.
    ''' </summary>
    Private Sub import_options(ByVal iYear As Integer)
        Dim d1res, d1res1, d2res As Long
        Dim C1 As Long ' date pointers - the start of the correct group, the start of any C[x] corresponding to year x - 3 (for Y7 it would be C1),
        Dim iStudentYear As Integer
        Dim iMusacLink As Integer
        Dim subptr As Integer
        Dim tFile, iKamarLink As Integer
        Dim currx As String = ""
        ' conversion
        load_the_conversion_links()
        ' A leading "|" lets every subject be matched as "|name|". After conversion, two codes
        ' that map to the same subject add only one row.
        sSubsdone = "|"
        Select Case iYear
            ' to enable sub-routine to add unique student's subjects.
            Case 9 : setup_grd9opts() : grd9opts.Rows = 1
            Case 10 : setup_grd10opts() : grd10opts.Rows = 1
            Case 11 : setup_grd11opts() : grd11opts.Rows = 1
            Case 12 : setup_grd12opts() : grd12opts.Rows = 1
            Case 13 : setup_grd13opts() : grd13opts.Rows = 1
            Case 14 : setup_grd14opts() : grd14opts.Rows = 1
        End Select
        Dim iYearsBack As Integer
        Dim bRecordLine, bMatch As Boolean
        Dim iSep As Integer
        Dim Prior As Boolean
        Prior = False
        Dim found, linespec1 As String
        Dim SQLdt As DataTable
        If bKamar Then
            If Dir(sDbasepath & "\studentoptions.csv") <> "" Then
                linespec1 = ""
                tFile = FreeFile()
                FileOpen(tFile, sDbasepath & "\studentoptions.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do Until EOF(tFile)
                    ' The added comma means the last field also ends in a comma, which the
                    ' whole-field name matching relies on.
                    linespec1 = LineInput(tFile) & ","
                    linespec1 = sTidy(linespec1)
                    currx = sLeft(linespec1 & "  ", 2)
                    ' Lines starting H, S, R, M or F are record-type lines. Of these only S lines
                    ' are read. Any other line is taken as a student line keyed by the ID in
                    ' sDetails(1).
                    If currx = "H," Or currx = "S," Or currx = "R," Or currx = "M," Or currx = "F," Then bRecordLine = True Else bRecordLine = False
                    If Not bRecordLine Or bRecordLine And currx = "S," Then
                        bMatch = False
                        If Not bRecordLine Then
                            ' The ID must be the whole first field, so ID 123 does not match a
                            ' line for 1234.
                            If sLeft(linespec1, Len(sDetails(1)) + 1) = sDetails(1) & "," Then bMatch = True
                        Else
                            ' S lines are matched by family name and first names, each as a whole
                            ' comma-bounded field anywhere in the line: the imported row's own names
                            ' during an import, which runs with no student open, else those on screen.
                            If InStr(linespec1, "," & IIf(lStudentrec = 0, sDetails(2), txtFamilyname.Text) & ",") > 0 And InStr(linespec1, "," & IIf(lStudentrec = 0, sDetails(5), txtFirstnames.Text) & ",") > 0 Then bMatch = True
                        End If
                        If bMatch Then
                            ' Searching back from three characters before the end skips the added
                            ' trailing comma. This normally leaves the last field plus that comma,
                            ' for example "MAT-1;ENG-2,".
                            iSep = InStrRev(linespec1, ",", Len(linespec1) - 3)
                            If iSep > 0 Then
                                linespec1 = sRight(linespec1, Len(linespec1) - iSep)
                                Prior = True
                                ' The first matching line ends the read, so later lines for the
                                ' same student are never used. If the last field is empty, nothing
                                ' is imported.
                                If linespec1 = "" Then Exit Do
                                ' The trailing comma becomes ";" so the last entry is terminated
                                ' like the rest. "MAT-1;ENG-2," becomes "MAT-1;ENG-2;".
                                Mid(linespec1, Len(linespec1), 1) = ";"
                                Exit Do
                            End If
                        End If
                    End If
                Loop
                FileClose(tFile)
                If linespec1 <> "" And Prior Then
                    iSep = InStr(linespec1, ";")
                    Do While iSep > 0
                        currx = sLeft(linespec1, iSep - 1)
                        linespec1 = sRight(linespec1, Len(linespec1) - iSep)
                        ' Only the code before "-" is kept. Entries with no "-" are dropped.
                        iSep = InStr(currx, "-")
                        If iSep > 0 Then
                            currx = sLeft(currx, iSep - 1)
                            found = currx
                            For iKamarLink = 1 To iLinks
                                If InStr(sLinks(iKamarLink, 2), "," & currx & ",") > 0 Then found = sLinks(iKamarLink, 1) : Exit For
                            Next iKamarLink
                            If InStr(sSubsdone, "|" & found & "|") = 0 Then
                                sSubsdone = sSubsdone & found & "|"
                                subptr = subptr + 1
                                add_subject(subptr, iYear, found)
                            End If
                        End If
                        iSep = InStr(linespec1, ";")
                    Loop
                End If
            End If
        Else
            ' iYearsBack is how many years back iYear lies from the student's current year level. For
            ' example, a year-11 student importing iYear 9 gives iYearsBack = 2. A negative value
            ' imports nothing, but the grid is still emptied, padded and saved below.
            iStudentYear = Val(sDetails(9))
            iYearsBack = iStudentYear - iYear
            If iYearsBack >= 0 Then
                ' With N = current year - 1900 - iYearsBack, the query reads Col values 1000N+1 to
                ' 1000N+899 and 1000N+950 to 1000N+999, because all the bounds are exclusive. For
                ' example, N = 100 reads 100001 to 100899 and 100950 to 100999.
                d1res = 1000 * (Val(Year(Today)) - 1900 - iYearsBack)
                C1 = d1res + 900
                d1res1 = d1res + 949
                d2res = d1res + 1000
                If sDetails(1) = "40000111" Then d1res = d1res
                sMainfile = sCMPath & "\cm.mdb"
                MUSACConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
               "Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
                ' Only the numeric bounds are built into the text. The student ID goes in as the
                ' single positional "?" parameter.
                sMUSACSQL = "SELECT [Subcode] from [Cells8] where [Row] = ? and (([Col] > " & d1res.ToString & " and [Col] < " & C1.ToString & ") or ([Col] > " & d1res1.ToString & " and [Col] < " & d2res.ToString & "))"
                Try : MUSACCommand = New OleDb.OleDbCommand(sMUSACSQL, MUSACConnection)
                    MUSACCommand.CommandType = CommandType.Text
                    MUSACCommand.Parameters.AddWithValue("?", sDetails(1))
                Catch outerobj As OleDb.OleDbException : Throw New Exception(outerobj.Message, outerobj.InnerException)
                End Try

                Try : MUSACDataAdapter = New OleDb.OleDbDataAdapter
                    MUSACDataAdapter.SelectCommand = MUSACCommand
                Catch outerobj As OleDb.OleDbException : Throw New Exception(outerobj.Message, outerobj.InnerException)
                End Try

                SQLdt = New DataTable
                MUSACDataAdapter.Fill(SQLdt)
                If SQLdt.Rows.Count > 0 Then
                    For iKamarLink = 0 To SQLdt.Rows.Count - 1
                        found = SQLdt.Rows(iKamarLink).Item(0)
                        For iMusacLink = 1 To iLinks
                            If InStr(sLinks(iMusacLink, 2), "," & found & ",") > 0 Then found = sLinks(iMusacLink, 1) : Exit For
                        Next
                        If InStr(sSubsdone, "|" & found & "|") = 0 Then
                            sSubsdone = sSubsdone & found & "|"
                            subptr = subptr + 1
                            add_subject(subptr, iYear, found)
                        End If
                    Next
                End If
                ' Only reached when iYearsBack >= 0, which is the only case where the connection and
                ' adapter were created.
                SQLdt.Dispose() : MUSACDataAdapter.Dispose() : MUSACCommand.Dispose() : MUSACConnection.Close() : MUSACConnection.Dispose()
            End If
        End If
        ' Finally, add some more rows in case the user wishes to add further subjects, then save these options 
        Select Case iYear
            ' Twenty spare rows allow subjects to be added by hand. The save runs even while
            ' bLoading is set, so an import always overwrites the stored value.
            Case 9 : grd9opts.Rows = grd9opts.Rows + 20 : save_options_9()
            Case 10 : grd10opts.Rows = grd10opts.Rows + 20 : save_options_10()
            Case 11 : grd11opts.Rows = grd11opts.Rows + 20 : save_options_11()
            Case 12 : grd12opts.Rows = grd12opts.Rows + 20 : save_options_12()
            Case 13 : grd13opts.Rows = grd13opts.Rows + 20 : save_options_13()
            Case 14 : grd14opts.Rows = grd14opts.Rows + 20 : save_options_14()
        End Select
    End Sub
    ''' <summary>
    ''' Builds sLinks from the "Subject codes" setting, stored as "subject|code,code~". For example,
    ''' "Science|SCI,PHY" gives sLinks(1,1) = "Science" and sLinks(1,2) = ",SCI,PHY,", which adds 9
    ''' to lCodelen.
    ''' </summary>
    Private Sub load_the_conversion_links()
        ' fill the conversion links array with contents of the subject codes config field
        ' The number of code letters is also calculated, in case it is less than 20 we need to
        ' prompt the user that no point trying to find enrolments until he has configured the codes.
        ' stops with a blank field
        Dim sRecord, sLinkstring As String
        Dim iTilda As Integer
        ' The added "~" ends the last record so the loop reads it. It also means sLinkstring is
        ' never empty, so the If below always passes.
        sLinkstring = get_default("Subject codes") & "~"
        iLinks = 0
        lCodelen = 0
        If sLinkstring <> "" Then
            iTilda = InStr(sLinkstring, "~")
            Do While iTilda > 0
                sRecord = sLeft(sLinkstring, iTilda - 1)
                sLinkstring = sRight(sLinkstring, Len(sLinkstring) - iTilda)
                iTilda = InStr(sRecord, "|")
                If iTilda > 0 Then ' discards a trailing blank option
                    iLinks = iLinks + 1
                    sLinks(iLinks, 1) = sLeft(sRecord, iTilda - 1)
                    sLinks(iLinks, 2) = "," & sRight(sRecord, Len(sRecord) - iTilda) & ","
                    lCodelen = lCodelen + Len(sLinks(iLinks, 2))
                End If
                iTilda = InStr(sLinkstring, "~")
            Loop
        End If
        ' lCodelen counts the comma-wrapped code lengths, so a total under 20 means very few codes
        ' are set up.
        If lCodelen < 20 Then MsgBox("Prior to importing students' subjects you should visit" & vbCr & "'Configuration / Subject codes' to specify which option" & vbCr & "codes correspond to which subjects.")
    End Sub


End Class
