' Shows and saves a student's goals, which are kept as delimited strings in the shared sDetails
' array, one string per goal category from 7 to 14. display_goals splits each string into records
' ended by Chr(241), with fields separated by "|". It writes each record both to that category's
' own grid and to grdAllGoals, where column 1 holds the category number. The Leave handlers for
' the category 11 to 14 grids go the other way: they rebuild the string from the grid rows, put it
' back into sDetails and save the student through WDABase only when it changed. A category's
' sDetails index must match between display_goals and its Leave handler, for example 122 for
' category 13.
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every goal grid from sDetails. Each category is handled by a copy of the same block
    ''' that differs only in the grid, the sDetails index (68, 77, 86, 95, 104, 113, 122 and 198 for
    ''' categories 7 to 14) and the number written to grdAllGoals column 1. A change to the record
    ''' layout has to be made in every copy and in the Leave handlers.
    ''' </summary>
    Private Sub display_goals()
        Dim ss As String
        Dim iCol As Integer
        Dim lPosn As Integer
        Dim wTemp As String

        ' Called first. The code below assumes the grids it leaves have columns 1 to 5, and
        ' columns 1 to 6 for grdAllGoals, because those columns are written without checks.
        setup_goals()
        ' Setting Rows to 1 keeps only the header row 0, so earlier records are dropped. Each
        ' record below is appended by incrementing Rows and then writing to index Rows - 1.
        grdGoals7.Rows = 1
        grdGoals8.Rows = 1
        grdGoals9.Rows = 1
        grdGoals10.Rows = 1
        grdGoals11.Rows = 1
        grdGoals12.Rows = 1
        grdGoals13.Rows = 1
        grdGoals14.Rows = 1
        grdAllGoals.Rows = 1

        ' Category 7 goals. An empty string skips parsing. A non-empty string with no Chr(241)
        ' also adds no rows, because InStr returns 0 and the loop never runs.
        wTemp = sDetails(68)
        If wTemp <> "" Then
            ' Only text ended by Chr(241) becomes a row, and anything after the last Chr(241) is
            ' never shown. Example: "a|b|c|d|e" & Chr(241) & "f|g|h|i|j" & Chr(241) gives lPosn 10
            ' and, after two passes, two rows.
            lPosn = InStr(wTemp, Chr(241))
            Do While lPosn > 0
                grdGoals7.Rows = grdGoals7.Rows + 1
                grdAllGoals.Rows = grdAllGoals.Rows + 1
                ' ss takes the record without its terminator, and wTemp keeps what follows the
                ' terminator. In the example, ss is "a|b|c|d|e" and wTemp then starts at "f".
                ss = sLeft(wTemp, lPosn - 1)
                wTemp = sRight(wTemp, Len(wTemp) - lPosn)
                ' Each field before a "|" goes to column iCol of the category grid and to column
                ' iCol + 1 of grdAllGoals, shifted by one because column 1 there holds the
                ' category. For "a|b|c|d|e" the loop writes a, b, c and d to columns 1 to 4 (2 to
                ' 5 in grdAllGoals) and leaves "e" in ss.
                lPosn = InStr(ss, "|")
                iCol = 0
                Do While lPosn > 0
                    iCol = iCol + 1
                    ' The category number is written only when the record has at least one "|". A
                    ' record without one leaves column 1 of grdAllGoals empty and puts the whole
                    ' record in the last column.
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, 1).Text = "7"
                    grdGoals7.Cell(grdGoals7.Rows - 1, iCol).Text = sLeft(ss, lPosn - 1)
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).Text = sLeft(ss, lPosn - 1)
                    ' Column 2 holds the goal text, the only field before the last one that is
                    ' wrapped and autofitted. Autofitting happens once per row, so the width
                    ' follows the longest text seen so far.
                    If iCol = 2 Then
                        grdGoals7.Cell(grdGoals7.Rows - 1, iCol).WrapText = True
                        grdGoals7.Column(iCol).AutoFit()
                        grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).WrapText = True
                        grdAllGoals.Column(iCol + 1).AutoFit()
                    End If

                    ss = sRight(ss, Len(ss) - lPosn)
                    lPosn = InStr(ss, "|")
                Loop
                iCol = iCol + 1
                ' For categories 7 to 11, the text after the last "|" goes to column 5 whatever
                ' number of fields came before it. In grdAllGoals it goes to column 6.
                grdGoals7.Cell(grdGoals7.Rows - 1, 5).WrapText = True
                grdGoals7.Cell(grdGoals7.Rows - 1, 5).Text = ss
                grdGoals7.Column(5).AutoFit()
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).WrapText = True
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).Text = ss
                grdAllGoals.Column(6).AutoFit()
                ' Searches the shortened wTemp, so each pass of the outer loop consumes exactly
                ' one record.
                lPosn = InStr(wTemp, Chr(241))
            Loop
        End If
        ' Ten blank rows are added after the records so goals can be typed in. The Leave handlers
        ' skip these rows while their column 2 is empty.
        grdGoals7.Rows = grdGoals7.Rows + 10

        ' ************************************************************************actual goals 8
        wTemp = sDetails(77)
        ' Category 8 goals from sDetails(77), parsed as for category 7, with 8 in grdAllGoals
        ' column 1.
        If wTemp <> "" Then
            lPosn = InStr(wTemp, Chr(241))
            Do While lPosn > 0
                grdGoals8.Rows = grdGoals8.Rows + 1
                grdAllGoals.Rows = grdAllGoals.Rows + 1
                ss = sLeft(wTemp, lPosn - 1)
                wTemp = sRight(wTemp, Len(wTemp) - lPosn)
                lPosn = InStr(ss, "|")
                iCol = 0
                Do While lPosn > 0
                    iCol = iCol + 1
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, 1).Text = "8"
                    grdGoals8.Cell(grdGoals8.Rows - 1, iCol).Text = sLeft(ss, lPosn - 1)
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).Text = sLeft(ss, lPosn - 1)
                    If iCol = 2 Then
                        grdGoals8.Cell(grdGoals8.Rows - 1, iCol).WrapText = True
                        grdGoals8.Column(iCol).AutoFit()
                        grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).WrapText = True
                        grdAllGoals.Column(iCol + 1).AutoFit()
                    End If

                    ss = sRight(ss, Len(ss) - lPosn)
                    lPosn = InStr(ss, "|")
                Loop
                iCol = iCol + 1
                grdGoals8.Cell(grdGoals8.Rows - 1, 5).WrapText = True
                grdGoals8.Cell(grdGoals8.Rows - 1, 5).Text = ss
                grdGoals8.Column(5).AutoFit()
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).WrapText = True
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).Text = ss
                grdAllGoals.Column(6).AutoFit()
                lPosn = InStr(wTemp, Chr(241))
            Loop
        End If
        grdGoals8.Rows = grdGoals8.Rows + 10

        ' ************************************************************************actual goals 9
        wTemp = sDetails(86)
        ' Category 9 goals from sDetails(86), parsed as for category 7, with 9 in grdAllGoals
        ' column 1.
        If wTemp <> "" Then
            lPosn = InStr(wTemp, Chr(241))
            Do While lPosn > 0
                grdGoals9.Rows = grdGoals9.Rows + 1
                grdAllGoals.Rows = grdAllGoals.Rows + 1
                ss = sLeft(wTemp, lPosn - 1)
                wTemp = sRight(wTemp, Len(wTemp) - lPosn)
                lPosn = InStr(ss, "|")
                iCol = 0
                Do While lPosn > 0
                    iCol = iCol + 1
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, 1).Text = "9"
                    grdGoals9.Cell(grdGoals9.Rows - 1, iCol).Text = sLeft(ss, lPosn - 1)
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).Text = sLeft(ss, lPosn - 1)
                    If iCol = 2 Then
                        grdGoals9.Cell(grdGoals9.Rows - 1, iCol).WrapText = True
                        grdGoals9.Column(iCol).AutoFit()
                        grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).WrapText = True
                        grdAllGoals.Column(iCol + 1).AutoFit()
                    End If

                    ss = sRight(ss, Len(ss) - lPosn)
                    lPosn = InStr(ss, "|")
                Loop
                iCol = iCol + 1
                grdGoals9.Cell(grdGoals9.Rows - 1, 5).WrapText = True
                grdGoals9.Cell(grdGoals9.Rows - 1, 5).Text = ss
                grdGoals9.Column(5).AutoFit()
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).WrapText = True
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).Text = ss
                grdAllGoals.Column(6).AutoFit()
                lPosn = InStr(wTemp, Chr(241))
            Loop
        End If
        grdGoals9.Rows = grdGoals9.Rows + 10

        ' ************************************************************************actual goals 10
        wTemp = sDetails(95)
        ' Category 10 goals from sDetails(95), parsed as for category 7, with 10 in grdAllGoals
        ' column 1.
        If wTemp <> "" Then
            lPosn = InStr(wTemp, Chr(241))
            Do While lPosn > 0
                grdGoals10.Rows = grdGoals10.Rows + 1
                grdAllGoals.Rows = grdAllGoals.Rows + 1
                ss = sLeft(wTemp, lPosn - 1)
                wTemp = sRight(wTemp, Len(wTemp) - lPosn)
                lPosn = InStr(ss, "|")
                iCol = 0
                Do While lPosn > 0
                    iCol = iCol + 1
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, 1).Text = "10"
                    grdGoals10.Cell(grdGoals10.Rows - 1, iCol).Text = sLeft(ss, lPosn - 1)
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).Text = sLeft(ss, lPosn - 1)
                    If iCol = 2 Then
                        grdGoals10.Cell(grdGoals10.Rows - 1, iCol).WrapText = True
                        grdGoals10.Column(iCol).AutoFit()
                        grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).WrapText = True
                        grdAllGoals.Column(iCol + 1).AutoFit()
                    End If

                    ss = sRight(ss, Len(ss) - lPosn)
                    lPosn = InStr(ss, "|")
                Loop
                iCol = iCol + 1
                grdGoals10.Cell(grdGoals10.Rows - 1, 5).WrapText = True
                grdGoals10.Cell(grdGoals10.Rows - 1, 5).Text = ss
                grdGoals10.Column(5).AutoFit()
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).WrapText = True
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).Text = ss
                grdAllGoals.Column(6).AutoFit()
                lPosn = InStr(wTemp, Chr(241))
            Loop
        End If
        grdGoals10.Rows = grdGoals10.Rows + 10

        ' ************************************************************************actual goals 11
        wTemp = sDetails(104)
        ' Category 11 goals from sDetails(104), the same string grdGoals11_Leave rebuilds and
        ' saves.
        If wTemp <> "" Then
            lPosn = InStr(wTemp, Chr(241))
            Do While lPosn > 0
                grdGoals11.Rows = grdGoals11.Rows + 1
                grdAllGoals.Rows = grdAllGoals.Rows + 1
                ss = sLeft(wTemp, lPosn - 1)
                wTemp = sRight(wTemp, Len(wTemp) - lPosn)
                lPosn = InStr(ss, "|")
                iCol = 0
                Do While lPosn > 0
                    iCol = iCol + 1
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, 1).Text = "11"
                    grdGoals11.Cell(grdGoals11.Rows - 1, iCol).Text = sLeft(ss, lPosn - 1)
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).Text = sLeft(ss, lPosn - 1)
                    If iCol = 2 Then
                        grdGoals11.Cell(grdGoals11.Rows - 1, iCol).WrapText = True
                        grdGoals11.Column(iCol).AutoFit()
                        grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).WrapText = True
                        grdAllGoals.Column(iCol + 1).AutoFit()
                    End If

                    ss = sRight(ss, Len(ss) - lPosn)
                    lPosn = InStr(ss, "|")
                Loop
                iCol = iCol + 1
                grdGoals11.Cell(grdGoals11.Rows - 1, 5).WrapText = True
                grdGoals11.Cell(grdGoals11.Rows - 1, 5).Text = ss
                grdGoals11.Column(5).AutoFit()
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).WrapText = True
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).Text = ss
                grdAllGoals.Column(6).AutoFit()
                lPosn = InStr(wTemp, Chr(241))
            Loop
        End If
        grdGoals11.Rows = grdGoals11.Rows + 10

        ' ************************************************************************actual goals 12

        wTemp = sDetails(113)
        ' Category 12 goals from sDetails(113), the same string grdGoals12_Leave rebuilds and
        ' saves.
        If wTemp <> "" Then
            lPosn = InStr(wTemp, Chr(241))
            Do While lPosn > 0
                grdGoals12.Rows = grdGoals12.Rows + 1
                grdAllGoals.Rows = grdAllGoals.Rows + 1
                ss = sLeft(wTemp, lPosn - 1)
                wTemp = sRight(wTemp, Len(wTemp) - lPosn)
                lPosn = InStr(ss, "|")
                iCol = 0
                Do While lPosn > 0
                    iCol = iCol + 1
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, 1).Text = "12"
                    grdGoals12.Cell(grdGoals12.Rows - 1, iCol).Text = sLeft(ss, lPosn - 1)
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).Text = sLeft(ss, lPosn - 1)
                    If iCol = 2 Then
                        grdGoals12.Cell(grdGoals12.Rows - 1, iCol).WrapText = True
                        grdGoals12.Column(iCol).AutoFit()
                        grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).WrapText = True
                        grdAllGoals.Column(iCol + 1).AutoFit()
                    End If

                    ss = sRight(ss, Len(ss) - lPosn)
                    lPosn = InStr(ss, "|")
                Loop
                iCol = iCol + 1
                ' From category 12 on, the last field goes to column iCol of the category grid.
                ' That is column 5 only when the record has exactly four "|" separators; with
                ' "a|b" it is column 2. grdAllGoals still takes the last field in column 6.
                grdGoals12.Cell(grdGoals12.Rows - 1, iCol).Text = ss
                grdGoals12.Cell(grdGoals12.Rows - 1, iCol).WrapText = True
                grdGoals12.Column(iCol).AutoFit()

                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).WrapText = True
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).Text = ss
                grdAllGoals.Column(6).AutoFit()
                lPosn = InStr(wTemp, Chr(241))
            Loop
        End If
        grdGoals12.Rows = grdGoals12.Rows + 10

        ' ************************************************************************actual goals 13

        wTemp = sDetails(122)
        ' Category 13 goals from sDetails(122), parsed as for category 12, and saved back by
        ' grdGoals13_Leave.
        If wTemp <> "" Then
            lPosn = InStr(wTemp, Chr(241))
            Do While lPosn > 0
                grdGoals13.Rows = grdGoals13.Rows + 1
                grdAllGoals.Rows = grdAllGoals.Rows + 1
                ss = sLeft(wTemp, lPosn - 1)
                wTemp = sRight(wTemp, Len(wTemp) - lPosn)
                lPosn = InStr(ss, "|")
                iCol = 0
                Do While lPosn > 0
                    iCol = iCol + 1
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, 1).Text = "13"
                    grdGoals13.Cell(grdGoals13.Rows - 1, iCol).Text = sLeft(ss, lPosn - 1)
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).Text = sLeft(ss, lPosn - 1)
                    If iCol = 2 Then
                        grdGoals13.Cell(grdGoals13.Rows - 1, iCol).WrapText = True
                        grdGoals13.Column(iCol).AutoFit()
                        grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).WrapText = True
                        grdAllGoals.Column(iCol + 1).AutoFit()
                    End If

                    ss = sRight(ss, Len(ss) - lPosn)
                    lPosn = InStr(ss, "|")
                Loop
                iCol = iCol + 1
                grdGoals13.Cell(grdGoals13.Rows - 1, iCol).Text = ss
                grdGoals13.Cell(grdGoals13.Rows - 1, iCol).WrapText = True
                grdGoals13.Column(iCol).AutoFit()
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).WrapText = True
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).Text = ss
                grdAllGoals.Column(6).AutoFit()
                lPosn = InStr(wTemp, Chr(241))
            Loop
        End If
        grdGoals13.Rows = grdGoals13.Rows + 10

        ' ************************************************************************actual goals 14

        wTemp = sDetails(198)
        ' Category 14 goals from sDetails(198), parsed as for category 12, and saved back by
        ' grdGoals14_Leave.
        If wTemp <> "" Then
            lPosn = InStr(wTemp, Chr(241))
            Do While lPosn > 0
                grdGoals14.Rows = grdGoals14.Rows + 1
                grdAllGoals.Rows = grdAllGoals.Rows + 1
                ss = sLeft(wTemp, lPosn - 1)
                wTemp = sRight(wTemp, Len(wTemp) - lPosn)
                lPosn = InStr(ss, "|")
                iCol = 0
                Do While lPosn > 0
                    iCol = iCol + 1
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, 1).Text = "14"
                    grdGoals14.Cell(grdGoals14.Rows - 1, iCol).Text = sLeft(ss, lPosn - 1)
                    grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).Text = sLeft(ss, lPosn - 1)
                    If iCol = 2 Then
                        grdGoals14.Cell(grdGoals14.Rows - 1, iCol).WrapText = True
                        grdGoals14.Column(iCol).AutoFit()
                        grdAllGoals.Cell(grdAllGoals.Rows - 1, iCol + 1).WrapText = True
                        grdAllGoals.Column(iCol + 1).AutoFit()
                    End If

                    ss = sRight(ss, Len(ss) - lPosn)
                    lPosn = InStr(ss, "|")
                Loop
                iCol = iCol + 1
                grdGoals14.Cell(grdGoals14.Rows - 1, iCol).Text = ss
                grdGoals14.Cell(grdGoals14.Rows - 1, iCol).WrapText = True
                grdGoals14.Column(iCol).AutoFit()
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).WrapText = True
                grdAllGoals.Cell(grdAllGoals.Rows - 1, 6).Text = ss
                grdAllGoals.Column(6).AutoFit()
                lPosn = InStr(wTemp, Chr(241))
            Loop
        End If
        ' grdAllGoals gets no blank rows, so after its header it holds exactly one row per
        ' displayed record across all eight categories.
        grdGoals14.Rows = grdGoals14.Rows + 10

    End Sub

    ''' <summary>
    ''' Saves category 13 goals when focus leaves the grid. It walks the rows, normalises the dates
    ''' and rebuilds the same "|" and Chr(241) layout that display_goals reads. It writes to the
    ''' database only if the result differs from sDetails(122).
    ''' </summary>
    Private Sub grdGoals13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGoals13.Leave
        Dim lPosn As Integer
        Dim lTemp As String = ""
        With grdGoals13
            ' Starts at row 1 to skip the header row 0, and also visits the blank entry rows added
            ' by display_goals.
            For lPosn = 1 To .Rows - 1
                ' A row counts as a goal only when column 2 has text. Rows holding only dates or
                ' column 5 text are left out of the saved string and disappear on the next
                ' display.
                If .Cell(lPosn, 2).Text <> "" Then
                    ' A goal with no date in column 1 gets today's date in dd/MM/yyyy form before
                    ' it is passed to check_date.
                    If .Cell(lPosn, 1).Text = "" Then
                        .Cell(lPosn, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    ' Columns 1, 3 and 4 are each replaced by check_date's result, so the grid
                    ' shows the same text that is saved.
                    .Cell(lPosn, 1).Text = check_date(.Cell(lPosn, 1).Text)
                    .Cell(lPosn, 3).Text = check_date(.Cell(lPosn, 3).Text)
                    .Cell(lPosn, 4).Text = check_date(.Cell(lPosn, 4).Text)
                    ' Every kept row ends with Chr(241), including the last row, which
                    ' display_goals needs in order to show it. Example: a row holding a, b, c, d
                    ' and e becomes "a|b|c|d|e" & Chr(241). Column 5 is joined as typed.
                    lTemp = lTemp & .Cell(lPosn, 1).Text & "|" & .Cell(lPosn, 2).Text & "|" & .Cell(lPosn, 3).Text & "|" & .Cell(lPosn, 4).Text & "|" & .Cell(lPosn, 5).Text & Chr(241)
                End If
            Next
        End With
        ' Comparing first avoids a database write when the grid is left without changes.
        ' save_student receives only lStudentrec and a field list, not the text, so sDetails is
        ' set before the call.
        If sDetails(122) <> lTemp Then
            sDetails(122) = lTemp
            ' A WDABase is created for this one save and disposed straight after it.
            Dim oDB As WDABase = New WDABase
            ' The field list names the family name as well as Goals13.
            oDB.save_student(lStudentrec, "[Family name],[Goals13]")
            oDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as grdGoals13_Leave for category 14, stored in sDetails(198) and saved as the
    ''' Goals14 field.
    ''' </summary>
    Private Sub grdGoals14_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGoals14.Leave
        Dim lPosn As Integer
        Dim lTemp As String = ""
        With grdGoals14
            For lPosn = 1 To .Rows - 1
                If .Cell(lPosn, 2).Text <> "" Then
                    If .Cell(lPosn, 1).Text = "" Then
                        .Cell(lPosn, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    .Cell(lPosn, 1).Text = check_date(.Cell(lPosn, 1).Text)
                    .Cell(lPosn, 3).Text = check_date(.Cell(lPosn, 3).Text)
                    .Cell(lPosn, 4).Text = check_date(.Cell(lPosn, 4).Text)
                    lTemp = lTemp & .Cell(lPosn, 1).Text & "|" & .Cell(lPosn, 2).Text & "|" & .Cell(lPosn, 3).Text & "|" & .Cell(lPosn, 4).Text & "|" & .Cell(lPosn, 5).Text & Chr(241)
                End If
            Next
        End With
        ' Index 198 must match the one display_goals reads for category 14, or saved goals would
        ' not be shown again.
        If sDetails(198) <> lTemp Then
            sDetails(198) = lTemp
            Dim oDB As WDABase = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Goals14]")
            oDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as grdGoals13_Leave for category 12, stored in sDetails(113) and saved as the
    ''' Goals12 field.
    ''' </summary>
    Private Sub grdGoals12_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGoals12.Leave
        Dim lPosn As Integer
        Dim lTemp As String = ""
        With grdGoals12
            For lPosn = 1 To .Rows - 1
                If .Cell(lPosn, 2).Text <> "" Then
                    If .Cell(lPosn, 1).Text = "" Then
                        .Cell(lPosn, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    .Cell(lPosn, 1).Text = check_date(.Cell(lPosn, 1).Text)
                    .Cell(lPosn, 3).Text = check_date(.Cell(lPosn, 3).Text)
                    .Cell(lPosn, 4).Text = check_date(.Cell(lPosn, 4).Text)
                    lTemp = lTemp & .Cell(lPosn, 1).Text & "|" & .Cell(lPosn, 2).Text & "|" & .Cell(lPosn, 3).Text & "|" & .Cell(lPosn, 4).Text & "|" & .Cell(lPosn, 5).Text & Chr(241)
                End If
            Next
        End With
        ' Rows are visited top to bottom, so the saved record order is the grid order, which
        ' display_goals restores.
        If sDetails(113) <> lTemp Then
            sDetails(113) = lTemp
            Dim oDB As WDABase = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Goals12]")
            oDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as grdGoals13_Leave for category 11, stored in sDetails(104) and saved as the
    ''' Goals11 field.
    ''' </summary>
    Private Sub grdGoals11_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGoals11.Leave
        Dim lPosn As Integer
        Dim lTemp As String = ""
        With grdGoals11
            For lPosn = 1 To .Rows - 1
                If .Cell(lPosn, 2).Text <> "" Then
                    If .Cell(lPosn, 1).Text = "" Then
                        .Cell(lPosn, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    .Cell(lPosn, 1).Text = check_date(.Cell(lPosn, 1).Text)
                    .Cell(lPosn, 3).Text = check_date(.Cell(lPosn, 3).Text)
                    .Cell(lPosn, 4).Text = check_date(.Cell(lPosn, 4).Text)
                    lTemp = lTemp & .Cell(lPosn, 1).Text & "|" & .Cell(lPosn, 2).Text & "|" & .Cell(lPosn, 3).Text & "|" & .Cell(lPosn, 4).Text & "|" & .Cell(lPosn, 5).Text & Chr(241)
                End If
            Next
        End With
        ' If no row has text in column 2, lTemp is empty. A stored non-empty string is then
        ' replaced by the empty string and saved.
        If sDetails(104) <> lTemp Then
            sDetails(104) = lTemp
            Dim oDB As WDABase = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Goals11]")
            oDB.Dispose()
        End If
    End Sub
End Class
