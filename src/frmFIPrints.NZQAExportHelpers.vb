' Writes an NZQA results section to an open file number and formats other delimited report strings
' into text. print_nzqa parses "~"-separated records of "|"-separated fields into grdHold. It then
' builds a subject-plus-standard sort key, sorts, and calls grdhold_removeduplicates to drop
' deleted and superseded results. It prints one line per standard under each subject, totals
' standards and credits per level in grdSummary, and finishes with literacy and numeracy values
' read from grdLitnum. grdHold and grdSummary are shared form grids that are cleared and refilled
' on each call, so their earlier contents do not carry over. kidprint and the three splitter
' functions are standalone string formatters.
Imports System.Data.SqlClient
Imports System.Object
Imports System.Math

Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' f1 is a file number already open for Print output, and sTemp holds records, each ended by
    ''' "~", whose fields are separated by "|"; text after the last "~" is not parsed.
    ''' </summary>
    Private Sub print_nzqa(ByVal f1 As Integer, ByVal sTemp As String)
        Dim r As Integer, i As Integer, x As Integer
        Dim sPaste As String, sMid As String
        Dim bCarryOn As Boolean

        With grdHold
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' Column 14 is reserved for the sort key built below, which is why the grid needs 15
            ' columns.
            .Cols = 15
            If Not sTemp = "" Then
                ' Row 0 stays empty as a header row, so data rows start at 1;
                ' grdhold_removeduplicates and the summary loop both start from row 1.
                .Rows = 1
                r = InStr(sTemp, "~")
                Do While r > 0
                    .Rows = .Rows + 1
                    ' x is incremented before each field is stored, so the first field lands in
                    ' column 2; the x < 11 test keeps fields in columns 2 to 10, and any extra
                    ' fields are still consumed but not stored.
                    x = 1
                    ' Appending "|" terminates the last field so the inner loop also picks it up.
                    sPaste = sLeft(sTemp, r - 1) + "|"
                    sTemp = sRight(sTemp, Len(sTemp) - r)
                    r = InStr(sPaste, "|")
                    bCarryOn = False
                    Do While r > 0
                        x = x + 1
                        If x < 11 Then
                            .Cell(.Rows - 1, x).Text = sLeft(sPaste, r - 1)
                            ' When this field is a single "I" or "E" and the next field is also a
                            ' single "I" or "E", two characters are cut here and two more at the
                            ' end of the loop, so the second letter is skipped; for "I|E|4|..."
                            ' the column gets "I" and "4" moves into the next column.
                            If ((sLeft(sPaste, r - 1) = "I") Or (sLeft(sPaste, r - 1) = "E")) AndAlso ((Mid(sPaste, 3, 2) = "I|") Or (Mid(sPaste, 3, 2) = "E|")) Then
                                sPaste = sRight(sPaste, Len(sPaste) - 2)
                            End If
                            Select Case x
                                Case 3
                                    sMid = sLeft(sPaste, r - 1)
                                    ' The standard column keeps text up to and including the first
                                    ' space, e.g. "90851 x" becomes "90851 ", and the trailing
                                    ' space is trimmed when the key is built.
                                    If InStr(sMid, " ") > 0 Then
                                        .Cell(.Rows - 1, x).Text = sLeft(sMid, InStr(sMid, " "))
                                    Else
                                        ' Prefixing a space lets an empty value pass the
                                        ' last-character test; a value ending in "E" loses its
                                        ' last three characters.
                                        If sRight(" " + sMid, 1) = "E" Then
                                            sMid = sLeft(sMid, Len(sMid) - 3)
                                            .Cell(.Rows - 1, x).Text = sMid
                                        End If
                                    End If
                            End Select
                        End If
                        sPaste = sRight(sPaste, Len(sPaste) - r)
                        r = InStr(sPaste, "|")
                    Loop

                    ' The key is subject plus the standard zero-padded to five characters, e.g.
                    ' subject "ENG" with standard "123" gives "ENG00123", so standards sort
                    ' numerically within a subject.
                    .Cell(.Rows - 1, 14).Text = "" & .Cell(.Rows - 1, 2).Text & sRight("00000" & Trim(.Cell(.Rows - 1, 3).Text), 5)

                    r = InStr(sTemp, "~")
                Loop
            End If
            ' Sorting on the key makes rows of the same subject contiguous, which the print loop
            ' relies on to print each subject heading once.
            .Column(14).Sort()
        End With
        'Now that we've worked out the string to display in the grid - 
        'Let's remove all duplicates and deleted items.
        grdhold_removeduplicates()

        Dim sSub As String
        sSub = ""
        For r = 0 To grdHold.Rows - 1
            ' Rows with no subject, including the header row, are skipped.
            If Not grdHold.Cell(r, 2).Text = "" Then
                If Not sSub = grdHold.Cell(r, 2).Text Then
                    sSub = grdHold.Cell(r, 2).Text
                    Print(f1, sSub & vbNewLine)
                End If
                sPaste = ""
                ' Only columns 3 to 7 produce labelled output; the other columns add nothing to
                ' the line.
                For i = 3 To grdHold.Cols - 1
                    Select Case i
                        Case 3
                            sPaste = sPaste & "  Standard: " & grdHold.Cell(r, i).Text
                        Case 4
                            sPaste = sPaste & "  Level: " & grdHold.Cell(r, i).Text
                        Case 5
                            sPaste = sPaste & "  Credits: " & grdHold.Cell(r, i).Text
                        Case 6
                            sPaste = sPaste & "  Result: " & grdHold.Cell(r, i).Text
                        Case 7
                            sPaste = sPaste & "  Creds gained: " & grdHold.Cell(r, i).Text
                    End Select
                Next
                If Not sPaste = "" Then Print(f1, sPaste & vbNewLine & vbNewLine)
            End If
        Next
        'Now do the summary.
        With grdSummary
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' Row 1 of grdSummary holds three cells per level: count of standards, credits taken
            ' and credits gained.
            .Rows = 2
            .Cols = 16
            With grdHold
                For r = 1 To .Rows - 1
                    If Not .Cell(r, 2).Text = "" Then
                        sSub = .Cell(r, 4).Text
                        ' Level n uses summary columns 3n-2 to 3n; for example, a level "2" row
                        ' with credits "4" and gained "3" adds 1 to column 4, 4 to column 5 and 3
                        ' to column 6. Levels other than "1" to "5" are not counted, and Val turns
                        ' an empty or non-numeric cell into 0.
                        Select Case sSub
                            Case "1"
                                grdSummary.Cell(1, 1).Text = (Val(grdSummary.Cell(1, 1).Text) + 1).ToString
                                grdSummary.Cell(1, 2).Text = (Val(grdSummary.Cell(1, 2).Text) + Val(.Cell(r, 5).Text)).ToString
                                grdSummary.Cell(1, 3).Text = (Val(grdSummary.Cell(1, 3).Text) + Val(.Cell(r, 7).Text)).ToString
                            Case "2"
                                grdSummary.Cell(1, 4).Text = (Val(grdSummary.Cell(1, 4).Text) + 1).ToString
                                grdSummary.Cell(1, 5).Text = (Val(grdSummary.Cell(1, 5).Text) + Val(.Cell(r, 5).Text)).ToString
                                grdSummary.Cell(1, 6).Text = (Val(grdSummary.Cell(1, 6).Text) + Val(.Cell(r, 7).Text)).ToString
                            Case "3"
                                grdSummary.Cell(1, 7).Text = (Val(grdSummary.Cell(1, 7).Text) + 1).ToString
                                grdSummary.Cell(1, 8).Text = (Val(grdSummary.Cell(1, 8).Text) + Val(.Cell(r, 5).Text)).ToString
                                grdSummary.Cell(1, 9).Text = (Val(grdSummary.Cell(1, 9).Text) + Val(.Cell(r, 7).Text)).ToString
                            Case "4"
                                grdSummary.Cell(1, 10).Text = (Val(grdSummary.Cell(1, 10).Text) + 1).ToString
                                grdSummary.Cell(1, 11).Text = (Val(grdSummary.Cell(1, 11).Text) + Val(.Cell(r, 5).Text)).ToString
                                grdSummary.Cell(1, 12).Text = (Val(grdSummary.Cell(1, 12).Text) + Val(.Cell(r, 7).Text)).ToString
                            Case "5"
                                grdSummary.Cell(1, 13).Text = (Val(grdSummary.Cell(1, 13).Text) + 1).ToString
                                grdSummary.Cell(1, 14).Text = (Val(grdSummary.Cell(1, 14).Text) + Val(.Cell(r, 5).Text)).ToString
                                grdSummary.Cell(1, 15).Text = (Val(grdSummary.Cell(1, 15).Text) + Val(.Cell(r, 7).Text)).ToString
                        End Select
                    End If
                Next
            End With
            'Print it all.  If there is a summary to print.
            If .Cell(1, 1).Text <> "" Or .Cell(1, 4).Text <> "" Or .Cell(1, 7).Text <> "" Or .Cell(1, 10).Text <> "" Or .Cell(1, 13).Text <> "" Then
                ' A count cell is only filled once a row of that level is counted, so the heading
                ' prints only when at least one level has data, assuming cleared cells read as
                ' empty.
                Print(f1, "NZQA Summary" & vbNewLine & vbNewLine)
            End If
            ' Each level line appears only when its count cell was filled above; otherwise nothing
            ' prints for that level.
            If Not .Cell(1, 1).Text = "" Then
                sPaste = "Level 1 :  Standards taken: " + .Cell(1, 1).Text + "   Credits taken: " + .Cell(1, 2).Text + "   Credits gained: " + .Cell(1, 3).Text
                Print(f1, sPaste & vbNewLine & vbNewLine)
            End If
            If Not .Cell(1, 4).Text = "" Then
                sPaste = "Level 2 :  Standards taken: " + .Cell(1, 4).Text + "   Credits taken: " + .Cell(1, 5).Text + "   Credits gained: " + .Cell(1, 6).Text
                Print(f1, sPaste & vbNewLine & vbNewLine)
            End If
            If .Cell(1, 7).Text <> "" Then
                sPaste = "Level 3 :  Standards taken: " + .Cell(1, 7).Text + "   Credits taken: " + .Cell(1, 8).Text + "   Credits gained: " + .Cell(1, 9).Text
                Print(f1, sPaste & vbNewLine & vbNewLine)
            End If
            If Not .Cell(1, 10).Text = "" Then
                sPaste = "Level 4 :  Standards taken: " + .Cell(1, 10).Text + "   Credits taken: " + .Cell(1, 11).Text + "   Credits gained: " + .Cell(1, 12).Text
                Print(f1, sPaste & vbNewLine & vbNewLine)
            End If
            If Not .Cell(1, 13).Text = "" Then
                sPaste = "Level 5 :  Standards taken: " + .Cell(1, 13).Text + "   Credits taken: " + .Cell(1, 14).Text + "   Credits gained: " + .Cell(1, 15).Text
                Print(f1, sPaste & vbNewLine & vbNewLine)
            End If
        End With
        ' The five lines below print grdLitnum cells as they stand after this call: row 0 holds
        ' literacy and numeracy, row 1 holds reading and writing, and row 2 holds UE numeracy.
        calculate_literacy_and_numeracy2()
        sPaste = "Level 1 Literacy : " + grdLitnum.Cell(0, 1).Text
        Print(f1, sPaste & vbNewLine & vbNewLine)
        sPaste = "Level 1 Numeracy : " + grdLitnum.Cell(0, 3).Text
        Print(f1, sPaste & vbNewLine & vbNewLine)

        sPaste = "Level 2 Reading : " + grdLitnum.Cell(1, 1).Text
        Print(f1, sPaste & vbNewLine & vbNewLine)
        sPaste = "Level 2 Writing : " + grdLitnum.Cell(1, 3).Text
        Print(f1, sPaste & vbNewLine & vbNewLine)
        sPaste = "UE Numeracy : " + grdLitnum.Cell(2, 1).Text
        Print(f1, sPaste & vbNewLine & vbNewLine)

    End Sub
    ''' <summary>
    ''' Prints the title followed by sOput with every "|" turned into a space, e.g. "a|b" gives "a
    ''' b", and prints nothing at all when sOput is empty.
    ''' </summary>
    Private Sub kidprint(ByVal f1 As Integer, ByVal sTitle As String, ByVal sOput As String)
        Dim i As Integer
        If Not sOput = "" Then
            i = InStr(sOput, "|")
            Do While Not i = 0
                ' The Mid statement overwrites the character in place; each pass removes one "|",
                ' so searching again from the start ends the loop.
                Mid(sOput, i, 1) = " "
                i = InStr(sOput, "|")
            Loop
            Print(f1, sTitle + sOput + vbNewLine)
        End If
    End Sub
    ''' <summary>
    ''' Splits on Chr(241)-terminated records and emits a blank line, then "Date" and "Achievement"
    ''' lines from the first two "|" fields of each record; later fields are ignored, text after the
    ''' last separator is dropped and empty input returns "".
    ''' </summary>
    Private Function splitter1(ByVal sinput As String) As String
        Dim i As Integer, x As String
        Dim sOutput As String = ""
        Dim sPaste As String, sFind As String

        sFind = sinput
        i = InStr(sFind, Chr(241))
        Do While Not i = 0
            sPaste = sLeft(sFind, i - 1) + "|"
            sFind = sRight(sFind, Len(sFind) - i)
            i = InStr(sPaste, "|")
            x = 0
            Do While Not i = 0
                x += 1
                Select Case x
                    Case 1
                        sOutput = sOutput + vbNewLine & "   Date " & sLeft(sPaste, i - 1) & vbNewLine
                    Case 2
                        sOutput = sOutput & "   Achievement " & sLeft(sPaste, i - 1) & vbNewLine
                End Select
                sPaste = sRight(sPaste, Len(sPaste) - i)
                i = InStr(sPaste, "|")
            Loop
            i = InStr(sFind, Chr(241))
        Loop
        splitter1 = sOutput
    End Function
    ''' <summary>
    ''' Works the same way as splitter1 but labels up to five fields as Date, Goal, Target date,
    ''' Date achieved and Comment.
    ''' </summary>
    Private Function splitter2(ByVal sinput As String) As String
        Dim i As Integer, x As String
        Dim sOutput As String = ""
        Dim sPaste As String, sFind As String

        sFind = sinput
        i = InStr(sFind, Chr(241))
        Do While Not i = 0
            sPaste = sLeft(sFind, i - 1) + "|"
            sFind = sRight(sFind, Len(sFind) - i)
            i = InStr(sPaste, "|")
            x = 0
            Do While Not i = 0
                x += 1
                Select Case x
                    Case 1
                        sOutput = sOutput + vbNewLine & "   Date " & sLeft(sPaste, i - 1) & vbNewLine
                    Case 2
                        sOutput = sOutput & "   Goal " & sLeft(sPaste, i - 1) & vbNewLine
                    Case 3
                        sOutput = sOutput & "   Target date " & sLeft(sPaste, i - 1) & vbNewLine
                    Case 4
                        sOutput = sOutput & "   Date achieved " & sLeft(sPaste, i - 1) & vbNewLine
                    Case 5
                        sOutput = sOutput & "   Comment " & sLeft(sPaste, i - 1) & vbNewLine
                End Select
                sPaste = sRight(sPaste, Len(sPaste) - i)
                i = InStr(sPaste, "|")
            Loop
            i = InStr(sFind, Chr(241))
        Loop
        splitter2 = sOutput
    End Function
    ''' <summary>
    ''' Emits one "Subject :" line per non-empty "~"-terminated record, using the text after the
    ''' record's first "|"; records without "|" produce nothing, e.g. "7|Maths~" gives "   Subject :
    ''' Maths".
    ''' </summary>
    Private Function splitter3(ByVal sinput As String) As String
        Dim i As Integer, sPaste As String
        Dim sOutput As String = ""
        Dim sFind As String

        sFind = sinput
        i = InStr(sFind, "~")
        Do While Not i = 0
            sPaste = sLeft(sFind, i - 1)
            sFind = sRight(sFind, Len(sFind) - i)
            If Not sPaste = "" Then
                i = InStr(sPaste, "|")
                If i > 0 Then
                    sOutput = sOutput & vbNewLine & "   Subject : " & sRight(sPaste, Len(sPaste) - i) & vbNewLine
                End If
            End If
            i = InStr(sFind, "~")
        Loop
        splitter3 = sOutput
    End Function
    ''' <summary>
    ''' Uses column 6 (the result) as a mark: rows to drop are first set to "Del" and then removed,
    ''' so decisions for one pair never shift row indexes while the scan is still running.
    ''' </summary>
    Private Sub grdhold_removeduplicates()
        Dim r As Integer
        Dim sDum1 As String, sDum2 As String, sSub As String
        Dim k As Integer

        With grdHold
            If .Rows > 1 Then
                'marks changes
                For r = 1 To .Rows - 1
                    ' Results of "X" are treated as deleted entries and removed before any
                    ' duplicate comparison.
                    If .Cell(r, 6).Text = "X" Then
                        .Cell(r, 6).Text = "Del"
                    End If
                Next

                ' Removing from the bottom up keeps the indexes of rows not yet visited valid.
                For r = .Rows - 1 To 1 Step -1
                    If .Cell(r, 6).Text = "Del" Then
                        .RemoveItem(r)
                    End If
                Next

                'remove duplicates
                For r = 1 To .Rows - 1
                    ' Two rows are duplicates when subject and standard, joined and trimmed,
                    ' match.
                    sSub = Trim(.Cell(r, 2).Text & .Cell(r, 3).Text)
                    For k = r + 1 To .Rows - 1
                        If Trim(.Cell(k, 2).Text & .Cell(k, 3).Text) = sSub Or .Cell(k, 6).Text = "X" Then
                            sDum1 = "" & .Cell(r, 6).Text
                            sDum2 = "" & .Cell(k, 6).Text
                            ' A row already marked "Del" no longer competes, so each loser is
                            ' decided by its first surviving rival.
                            If sDum1 = "Del" Or sDum2 = "Del" Then
                                'ignore
                            Else
                                If sDum1 = sDum2 Then
                                    ' Equal results keep the later row, which in sorted order is
                                    ' the one further down.
                                    .Cell(r, 6).Text = "Del"
                                Else
                                    ' A row with a result beats a row with an empty result.
                                    If sDum1 = "" And Not sDum2 = "" Then
                                        .Cell(r, 6).Text = "Del"
                                    Else
                                        If Not sDum1 = "" And sDum2 = "" Then
                                            .Cell(k, 6).Text = "Del"
                                        Else
                                            ' Different results are ranked by their position in
                                            ' "NAME", so "E" beats "M", "M" beats "A" and "A"
                                            ' beats "N"; for "A" against "M" (2 against 3) row r
                                            ' is deleted. If both positions are equal, for example
                                            ' when neither result is found, both rows stay.
                                            If InStr("NAME", sDum1) > InStr("NAME", sDum2) Then
                                                .Cell(k, 6).Text = "Del"
                                            Else
                                                If InStr("NAME", sDum1) < InStr("NAME", sDum2) Then
                                                    .Cell(r, 6).Text = "Del"
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next

                'delete duplicates
                For r = .Rows - 1 To 1 Step -1
                    ' This second bottom-up pass removes every row marked during the comparison.
                    If .Cell(r, 6).Text = "Del" Then
                        .RemoveItem(r)
                    End If
                Next
            End If
        End With
    End Sub
End Class
