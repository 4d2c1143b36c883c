' Works out a student's literacy and numeracy credits from their NZQA results string and shows
' pass marks and a summary on frmFIPrints.grdAnalysis. calc_litnum first fills the shared
' sStandards lists from standards.txt and from fixed lists; each list is a bar-delimited set of
' standard numbers. It then splits the student's results into records and adds each achieved
' record's credits to the CREDITS slot of the list its standard belongs to. Finally it applies
' credit thresholds. The grid and the module-level sMessage are reset at the start of each call,
' and the lists must be built before the results are matched.
Option Strict Off
Option Explicit On

Imports FlexCell
Imports C1.Win.C1PrintPreview
Imports System.IO



Imports System.Data



Partial Module modFIPrints

    ''' <summary>
    ''' The grid keeps only its labels when standards.txt is missing or the student has no results.
    ''' Otherwise column 1 gets Passed on each row whose threshold is met, and cell (0, 2) gets the
    ''' summary text.
    ''' </summary>
    Private Sub calc_litnum(ByVal lrec As Long)
        Dim sStr As String
        Dim sStr2 As String
        Dim sStr3 As String
        Dim sStr4 As String

        Dim nl As Integer
        Dim FF As Integer
        Dim sStr5 As String
        ' Slots 1 to 10 hold the credit totals for sStandards(1) to (10); slot 0 is not used.
        Dim CREDITS(10) As Integer

        Dim m As Integer
        Dim nSpare As Integer
        Dim a As Integer
        Dim nZQA As Long

        Dim NN As Long
        Dim level As Integer
        Dim SS9() As String
        Dim R As DataTable
        Dim oDB As WDABase

        With frmFIPrints.grdAnalysis
            ' Clears the previous student's grid before resizing to five labelled rows, a result
            ' column and a message column.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Rows = 5
            .Cols = 3
            .Cell(0, 0).Text = "Level 1 Literacy"
            .Cell(1, 0).Text = "Level 1 Numeracy"
            .Cell(2, 0).Text = "Level 2 Reading"
            .Cell(3, 0).Text = "Level 2 Writing"
            .Cell(4, 0).Text = "UE Numeracy"
        End With

        ' Each list starts as a single bar so that any number, including the first, can be
        ' searched for as |number|.
        For nl = 1 To 10
            sStandards(nl) = "|"
        Next nl

        sMessage = ""

        If Dir$(sDbasepath & "/" & "standards.txt") = "" Then
            MsgBox("Unable to find the file of standards" & vbCr & "Unable to determin literacy and numeracy")
            Exit Sub
        End If

        FF = FreeFile()
        FileOpen(FF, sDbasepath & "/" & "standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

        ' Each line is read as number*field*field*...: the number before the first asterisk is the
        ' standard. Up to four following fields are read in turn, and level keeps the last one
        ' found, so with four or more fields it holds the fourth.
        Do While Not EOF(FF)
            sStr5 = LineInput(FF)
            m = InStr(sStr5, "*", CompareMethod.Binary)
            If m > 0 Then
                NN = Val(sLeft(sStr5, m - 1))
                sStr5 = sRight(sStr5, Len(sStr5) - m)

                level = 0

                For a = 1 To 4
                    m = InStr(sStr5, "*", CompareMethod.Binary)
                    If m > 0 Then
                        level = Val(sLeft(sStr5, m - 1))
                        sStr5 = sRight(sStr5, Len(sStr5) - m)
                    End If
                Next

                If InStr(sStr5, "*Y*I*", CompareMethod.Binary) > 0 Or InStr(sStr5, "*Y*E*", CompareMethod.Binary) > 0 Or NN = 93001 Then
                    'unit standards
                    If level = 1 Then
                        'complete this unit standard
                        If InStr(sStandards(2), "|" & NN.ToString() & "|") = 0 Then
                            sStandards(2) = sStandards(2) & NN.ToString() & "|"
                        End If
                    End If
                ElseIf InStr(sStr5, "*Y*N*I*", CompareMethod.Binary) > 0 Or InStr(sStr5, "*Y*N*E*", CompareMethod.Binary) > 0 Or NN = 93202 Then
                    'outcomes
                    If InStr(sStandards(1), "|" & NN.ToString() & "|") = 0 Then
                        sStandards(1) = sStandards(1) & NN.ToString() & "|"
                    End If
                ElseIf InStr(sStr5, "*B*I*", CompareMethod.Binary) > 0 Or InStr(sStr5, "*B*E*", CompareMethod.Binary) > 0 Then
                    'questions
                    If level = 1 Then
                        'complete this unit standard
                        If InStr(sStandards(2), "|" & NN.ToString() & "|") = 0 Then
                            sStandards(2) = sStandards(2) & NN.ToString() & "|"
                        End If
                    Else
                        If InStr(sStandards(6), "|" & NN.ToString() & "|") = 0 Then
                            sStandards(6) = sStandards(6) & NN.ToString() & "|"
                        End If
                    End If
                ElseIf InStr(sStr5, "*R*I*", CompareMethod.Binary) > 0 Or InStr(sStr5, "*R*E*", CompareMethod.Binary) > 0 Then
                    'any reading and writing
                    If level = 1 Then
                        'complete this unit standard
                        If InStr(sStandards(2), "|" & NN.ToString() & "|") = 0 Then
                            sStandards(2) = sStandards(2) & NN.ToString() & "|"
                        End If
                    Else
                        If InStr(sStandards(4), "|" & NN.ToString() & "|") = 0 Then
                            sStandards(4) = sStandards(4) & NN.ToString() & "|"
                        End If
                    End If
                ElseIf InStr(sStr5, "*W*I*", CompareMethod.Binary) > 0 Or InStr(sStr5, "*W*E*", CompareMethod.Binary) > 0 Then
                    'any reading and writing
                    If level = 1 Then
                        'complete this unit standard
                        If InStr(sStandards(2), "|" & NN.ToString() & "|") = 0 Then
                            sStandards(2) = sStandards(2) & NN.ToString() & "|"
                        End If
                    Else
                        If InStr(sStandards(5), "|" & NN.ToString() & "|") = 0 Then
                            sStandards(5) = sStandards(5) & NN.ToString() & "|"
                        End If
                    End If
                End If

            End If

            ' These fixed lists are assigned after every line, so at the end lists 5 to 9 hold
            ' exactly these numbers whatever the file gave them; with an empty file they stay a
            ' bare bar. Lists 3 and 10 are never filled.
            sStandards(5) = "|90724|90380|8834|8823|12427|12428|12430|12429|12905|12419|12420|12421|12422|"
            sStandards(6) = "|90720|90375|90376|8841|8842|8835|8825|"
            sStandards(7) = "|90721|90722|90723|90726|90377|90378|90379|90381|"
            sStandards(8) = "|90441|80752|90753|7266|90781|90784|90786|90789|7267|7268|"
            sStandards(9) = "|90754|90755|90770|90757|7258|90782|90783|90787|90790|7259|7260|"

        Loop

        FileClose(FF)

        sStr5 = ""


        oDB = New WDABase
        oDB.OpenConnection()
        oDB.SQL = "Select [NZQA] from [Students] where [ID] = " + lrec.ToString()

        oDB.InitialiseCommand()
        oDB.InitialiseDataAdapter()

        R = New DataTable
        oDB.FillDataTable(R)

        If R.Rows.Count > 0 Then
            sStr5 = "" & R.Rows(0).Item(0)
        End If
        R.Dispose()

        oDB.Dispose()

        ' No results string means no credits, so the grid keeps only its labels and sMessage stays
        ' empty.
        If sStr5 = "" Then
            Exit Sub
        End If

        ' Records end with ~, and text after the last ~ is not read. Within a record the fields
        ' end with |: the first and third are skipped, the first five characters of the second,
        ' trimmed, give the standard as |number|, the fourth gives the credits and the fifth the
        ' grade. For x|90720|y|4|A|~ that gives |90720|, 4 and A.
        m = InStr(sStr5, "~", CompareMethod.Binary)
        Do While m > 0
            sStr = sLeft(sStr5, m - 1)
            sStr5 = sRight(sStr5, Len(sStr5) - m)

            sStr2 = ""
            sStr4 = ""
            sStr3 = ""
            m = InStr(sStr, "|", CompareMethod.Binary)

            If m > 0 Then
                sStr = sRight(sStr, Len(sStr) - m)
                m = InStr(sStr, "|", CompareMethod.Binary)

                If m > 0 Then
                    sStr3 = "|" & Trim(sLeft(sStr, 5)) & "|"
                    sStr = sRight(sStr, Len(sStr) - m)
                    m = InStr(sStr, "|", CompareMethod.Binary)

                    If m > 0 Then
                        sStr = sRight(sStr, Len(sStr) - m)
                        m = InStr(sStr, "|", CompareMethod.Binary)

                        If m > 0 Then
                            sStr2 = sLeft(sStr, m - 1)
                            sStr = sRight(sStr, Len(sStr) - m)
                            m = InStr(sStr, "|", CompareMethod.Binary)
                            If m > 0 Then
                                sStr4 = sLeft(sStr, m - 1)
                            End If
                        End If
                    End If
                End If
            End If

            ' Grade X is excluded, and any other grade counts only when it is non-empty and found
            ' inside AME, so A, M and E pass, and so does a string like ME.
            If sStr4 <> "X" Then
                If InStr("AME", sStr4, CompareMethod.Binary) > 0 And sStr4 <> "" Then
                    'achieved// merit // excelence
                    If (InStr(sStandards(10), sStr3, CompareMethod.Binary) > 0) Then

                        CREDITS(10) = CREDITS(10) + Val(sStr2)

                    ElseIf InStr(sStandards(9), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(9) = CREDITS(9) + Val(sStr2)

                    ElseIf InStr(sStandards(8), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(8) = CREDITS(8) + Val(sStr2)

                    ElseIf InStr(sStandards(7), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(7) = CREDITS(7) + Val(sStr2)

                    ElseIf InStr(sStandards(6), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(6) = CREDITS(6) + Val(sStr2)

                    ElseIf InStr(sStandards(5), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(5) = CREDITS(5) + Val(sStr2)

                    ElseIf InStr(sStandards(4), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(4) = CREDITS(4) + Val(sStr2)

                    ElseIf InStr(sStandards(3), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(3) = CREDITS(3) + Val(sStr2)

                    ElseIf InStr(sStandards(2), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(2) = CREDITS(2) + Val(sStr2)

                    ElseIf InStr(sStandards(1), sStr3, CompareMethod.Binary) > 0 Then

                        CREDITS(1) = CREDITS(1) + Val(sStr2)

                    End If

                End If
            End If

            m = InStr(sStr5, "~", CompareMethod.Binary)
        Loop


        ' Totals are reported before slot 4 is merged into slot 7, so level 2 literacy gets its
        ' own line; slot 3 is never reported.
        sMessage = ""

        If CREDITS(1) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(1).ToString() & " credits in Level 1 numeracy" & Chr(13) & Chr(10)
        End If

        If CREDITS(2) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(2).ToString() & " credits in Level 1 literacy" & Chr(13) & Chr(10)
        End If

        If CREDITS(4) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(4).ToString() & " credits in Level 2 literacy" & Chr(13) & Chr(10)
        End If

        If CREDITS(5) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(5).ToString() & " credits in Level 2 Reading - English" & Chr(13) & Chr(10)
        End If

        If CREDITS(6) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(6).ToString() & " credits in Level 2 Writing - English" & Chr(13) & Chr(10)
        End If

        If CREDITS(7) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(7).ToString() & " credits in Level 2 Reading & Writing - English" & Chr(13) & Chr(10)
        End If

        If CREDITS(8) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(8).ToString() & " credits in Level 2 Reading - Te Reo" & Chr(13) & Chr(10)
        End If

        If CREDITS(9) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(9).ToString() & " credits in Level 2 Writing - Te Reo" & Chr(13) & Chr(10)
        End If

        If CREDITS(10) > 0 Then
            sMessage = sMessage & "Has " & CREDITS(10).ToString() & " credits in Level 2 Reading & Writing - Te Reo" & Chr(13) & Chr(10)
        End If


        ' From here slot 7 also counts list 4 credits, so they can cover an English reading or
        ' writing shortfall below.
        CREDITS(7) = CREDITS(7) + CREDITS(4)

        ' Eight or more level 1 numeracy credits pass row 1, and fifteen or more also pass the UE
        ' numeracy row.
        If CREDITS(1) > 7 Then
            frmFIPrints.grdAnalysis.Cell(1, 1).Text = "Passed"
        End If

        If CREDITS(1) > 14 Then
            frmFIPrints.grdAnalysis.Cell(4, 1).Text = "Passed"
        End If



        If CREDITS(2) > 7 Then
            frmFIPrints.grdAnalysis.Cell(0, 1).Text = "Passed"
        End If


        ' For Te Reo, slot 10 credits can cover reading or writing. If reading needs them, nSpare
        ' becomes the combined total minus 4. For example, reading 1, writing 2 and combined 5
        ' pass reading with 1 + 5 = 6, leave 5 + 1 - 4 = 2 spare, and pass writing with 2 + 2 = 4.
        nSpare = CREDITS(10)

        If CREDITS(8) > 3 Then
            frmFIPrints.grdAnalysis.Cell(2, 1).Text = "Passed"
        Else
            If CREDITS(8) + CREDITS(10) > 3 Then
                frmFIPrints.grdAnalysis.Cell(2, 1).Text = "Passed"
                nSpare = nSpare + CREDITS(8) - 4
            End If
        End If

        If CREDITS(9) > 3 Then
            frmFIPrints.grdAnalysis.Cell(3, 1).Text = "Passed"
        Else
            If CREDITS(9) + nSpare > 3 Then
                frmFIPrints.grdAnalysis.Cell(3, 1).Text = "Passed"
            End If
        End If

        ' English repeats the check with slot 7 as the shared pool. Rows 2 and 3 are shared with
        ' Te Reo and are only ever set to Passed, so a pass through either language stands.
        nSpare = CREDITS(7)

        If CREDITS(5) > 3 Then
            frmFIPrints.grdAnalysis.Cell(2, 1).Text = "Passed"
            sMessage = sMessage & Chr(13) & Chr(10)
        Else
            If CREDITS(5) + CREDITS(7) > 3 Then
                frmFIPrints.grdAnalysis.Cell(2, 1).Text = "Passed"
                nSpare = nSpare + CREDITS(5) - 4
            End If
        End If

        If CREDITS(6) > 3 Then
            frmFIPrints.grdAnalysis.Cell(3, 1).Text = "Passed"
        Else
            If CREDITS(6) + nSpare > 3 Then
                frmFIPrints.grdAnalysis.Cell(3, 1).Text = "Passed"
            End If
        End If

' Strips every trailing CR LF pair; the two leading spaces give the last-two-characters test
' enough text even when sMessage is shorter than two characters.
Repeat2:
        If sRight("  " & sMessage, 2) = Chr(13) & Chr(10) Then
            sMessage = sLeft(sMessage, Len(sMessage) - 2)
            GoTo Repeat2
        End If


        If Trim(sMessage) <> "" Then
            frmFIPrints.grdAnalysis.Cell(0, 2).Text = sMessage
        End If

    End Sub

End Module
