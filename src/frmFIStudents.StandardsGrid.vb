' Loads a student's standards from the delimited text in sDetails(49) into the grdUnits grid, one
' record per row, then cleans and resolves repeated entries before the summary and literacy
' figures are recalculated. display_standards drives the flow: setup_grdUnits first resets
' grdUnits, grdSummary, grdLitNum and cmbDisplay, then the records are parsed, then
' grdunits_removeduplicates prunes rows by their Result column. Parsing relies on the fixed column
' layout set up in setup_grdUnits, where column 6 is Result, column 8 Int/Ext and column 9 Domain.
' setup_grdHold gives grdHold a matching eleven-column layout.
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds grdUnits from scratch, so any unsaved edits in the grid are lost; update_summary
    ''' and calculate_literacy_and_numeracy run only after rows are final.
    ''' </summary>
    Private Sub display_standards()
        Dim i As Integer, j As Integer
        Dim sWork As String, sPart As String
        Dim bDoneInt As Boolean
        Dim sStd As String

        setup_grdUnits()

        ' Records are separated by "~" and fields by "|"; only text followed by a "~" is read, so
        ' a trailing record without one is ignored.
        sStd = sDetails(49)
        With grdUnits
            If sStd = "" Then
                'No standards
            Else
                .Rows = 1
                j = InStr(sStd, "~")
                Do While j > 0
                    .Rows = .Rows + 1
                    ' Starting at 1 means the first field goes to column 2, so fields 1 to 9 fill
                    ' columns 2 to 10 and any further fields are dropped by the i < 11 test.
                    i = 1
                    ' Appending "|" lets the inner loop find the last field the same way as the
                    ' others.
                    sWork = sLeft(sStd, j - 1) & "|"
                    sStd = sRight(sStd, Len(sStd) - j)
                    j = InStr(sWork, "|")

                    bDoneInt = False
                    Do While j > 0
                        i = i + 1
                        If i < 11 Then
                            .Cell(.Rows - 1, i).Text = sLeft(sWork, j - 1)

                            ' When an "I" or "E" field is immediately followed by another "I|" or
                            ' "E|", two extra characters are cut here, so with the normal cut
                            ' below both markers are consumed: "I|I|Maths|" leaves "Maths|" as the
                            ' next field.
                            If sLeft(sWork, j - 1) = "I" Or sLeft(sWork, j - 1) = "E" Then
                                If Mid(sWork, 3, 2) = "I|" Or Mid(sWork, 3, 2) = "E|" Then
                                    sWork = sRight(sWork, Len(sWork) - 2)
                                End If
                            End If

                            ' The Code column is shortened: text with a space keeps everything up
                            ' to and including the first space, so "12345 v2" shows "12345 ";
                            ' otherwise a code ending in "E" loses its last three characters, so
                            ' "12345abE" shows "12345". The leading space keeps sRight safe on an
                            ' empty code.
                            If i = 3 Then
                                sPart = sLeft(sWork, j - 1)
                                If InStr(sPart, " ") > 0 Then
                                    .Cell(.Rows - 1, i).Text = sLeft(sPart, InStr(sPart, " "))
                                ElseIf sRight(" " & sPart, 1) = "E" Then
                                    sPart = sLeft(sPart, Len(sPart) - 3)
                                    .Cell(.Rows - 1, i).Text = sPart
                                End If
                            End If
                        End If
                        sWork = sRight(sWork, Len(sWork) - j)
                        j = InStr(sWork, "|")
                    Loop
                    ' A marker in column 8 blocks the Domain move below.
                    If .Cell(.Rows - 1, 8).Text = "I" Or _
                        .Cell(.Rows - 1, 8).Text = "E" Then
                        bDoneInt = True
                    End If
                    ' When the Domain column is empty and column 8 holds no Int/Ext marker, the
                    ' value in column 8 is taken as the domain and moved across, leaving Int/Ext blank.
                    If Not bDoneInt And Not .Cell(.Rows - 1, 8).Text = "" And _
                        .Cell(.Rows - 1, 9).Text = "" Then
                        .Cell(.Rows - 1, 9).Text = .Cell(.Rows - 1, 8).Text
                        .Cell(.Rows - 1, 8).Text = ""
                    End If
                    j = InStr(sStd, "~")
                Loop
            End If

            ' Duplicates are resolved before the blank rows are added, so padding rows never take
            ' part in the comparison.
            grdunits_removeduplicates()

            ' Fifty empty rows are appended after the parsed data, leaving room below the last
            ' standard.
            .Rows = .Rows + 50
        End With

        ' The summary and literacy figures are worked out from the grid as it stands after
        ' pruning.
        update_summary()
        calculate_literacy_and_numeracy(1)
    End Sub
    ''' <summary>
    ''' Marks rows for deletion with "Del" in the Result column and removes them afterwards, so row
    ''' indexes stay fixed during the comparisons.
    ''' </summary>
    Private Sub grdunits_removeduplicates()
        If grdUnits.Rows > 1 Then
            Dim i As Integer, j As Integer
            Dim iCode As String, sX As String, sY As String

            ' Rows whose Result is "X" are dropped first, before any pair is compared.
            For i = 1 To grdUnits.Rows - 1
                If grdUnits.Cell(i, 6).Text = "X" Then grdUnits.Cell(i, 6).Text = "Del"
            Next
            For i = grdUnits.Rows - 1 To 1 Step -1
                If grdUnits.Cell(i, 6).Text = "Del" Then grdUnits.RemoveItem(i)
            Next
            ' Two rows count as the same standard when Year and Code joined and trimmed are equal.
            For i = 1 To grdUnits.Rows - 1
                iCode = Trim(grdUnits.Cell(i, 2).Text & grdUnits.Cell(i, 3).Text)
                For j = i + 1 To grdUnits.Rows - 1
                    If Trim(grdUnits.Cell(j, 2).Text & grdUnits.Cell(j, 3).Text) = iCode Or _
                                grdUnits.Cell(j, 6).Text = "X" Then

                        sX = "" & grdUnits.Cell(i, 6).Text
                        sY = "" & grdUnits.Cell(j, 6).Text
                        ' A row already marked is left alone. Equal results delete the earlier
                        ' row. A blank result loses to a non-blank one. Otherwise the result found
                        ' later in "NAME" is kept.
                        If sX = "Del" Or sY = "Del" Then
                        ElseIf sX = sY Then
                            grdUnits.Cell(i, 6).Text = "Del"
                        ElseIf sX = "" And sY <> "" Then
                            grdUnits.Cell(i, 6).Text = "Del"
                        ElseIf sX <> "" And sY = "" Then
                            grdUnits.Cell(j, 6).Text = "Del"
                        ElseIf InStr("NAME", sX) > InStr("NAME", sY) Then 'better prioritise
                            grdUnits.Cell(j, 6).Text = "Del"
                        ElseIf InStr("NAME", sX) < InStr("NAME", sY) Then 'better prioritise
                            grdUnits.Cell(i, 6).Text = "Del"
                        End If
                    End If
                Next
            Next
            ' Removing from the bottom up keeps the indexes of rows not yet checked valid.
            For i = grdUnits.Rows - 1 To 1 Step -1
                If grdUnits.Cell(i, 6).Text = "Del" Then grdUnits.RemoveItem(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Resets the three grids and the year list; display_standards depends on the grdUnits column
    ''' order set here.
    ''' </summary>
    Private Sub setup_grdUnits()
        'setup column widths etc
        Dim i As Integer

        With grdUnits
            ' Everything is cleared, header text included, before the layout is written again.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 11
            .AllowUserSort = True
            ' Columns 0 and 1 are hidden by zero width but still hold data.
            .Column(0).Width = 0
            .Column(1).Width = 0
            .Column(2).Width = 50
            .Column(3).Width = 60
            .Column(4).Width = 40
            .Column(5).Width = 40
            .Column(6).Width = 40
            .Column(7).Width = 50
            .Column(8).Width = 40 'int/ext
            .Column(9).Width = 80
            .Column(10).Width = 100
            .Column(2).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(3).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(4).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(5).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(6).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(7).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(8).Alignment = FlexCell.AlignmentEnum.RightCenter

            .ExtendLastCol = True

            .Cell(0, 1).Text = "Code hidden"
            .Cell(0, 2).Text = "Year"
            .Cell(0, 3).Text = "Code"
            .Cell(0, 4).Text = "Level"
            .Cell(0, 5).Text = "Credits"
            .Cell(0, 6).Text = "Result"
            .Cell(0, 7).Text = "Credits" & vbCr & "gained"
            .Cell(0, 7).WrapText = True
            .Row(0).AutoFit()
            .Cell(0, 8).Text = "Int" & vbCr & "/Ext"
            .Cell(0, 8).WrapText = True
            .Row(0).AutoFit()
            .Cell(0, 9).Text = "Domain"
            .Cell(0, 10).Text = "Title"
            ' Only the header row remains, so parsing adds data rows from row 1.
            .Rows = 1
        End With

        With grdSummary
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' Columns 1 to 15 hold three columns per level for levels 1 to 5: Standards, Credits
            ' Taken, Credits Gained.
            .Cols = 16
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 50
            .Column(3).Width = 50
            .Column(4).Width = 60
            .Column(5).Width = 50
            .Column(6).Width = 50
            .Column(7).Width = 60
            .Column(8).Width = 50
            .Column(9).Width = 50
            .Column(10).Width = 60
            .Column(11).Width = 50
            .Column(12).Width = 50
            .Column(13).Width = 60
            .Column(14).Width = 50
            .Column(15).Width = 50
            .Column(1).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(2).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(3).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(4).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(5).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(6).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(7).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(8).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(9).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(10).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(11).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(12).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(13).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(14).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(15).Alignment = FlexCell.AlignmentEnum.RightCenter


            .ExtendLastCol = True

            .Cell(0, 1).Text = "Level 1" & vbCr & "Standards"
            .Cell(0, 1).WrapText = True
            .Cell(0, 2).Text = "Level 1" & vbCr & "Credits" & vbCr & "Taken"
            .Cell(0, 2).WrapText = True
            .Cell(0, 3).Text = "Level 1" & vbCr & "Credits" & vbCr & "Gained"
            .Cell(0, 3).WrapText = True
            .Cell(0, 4).Text = "Level 2" & vbCr & "Standards"
            .Cell(0, 4).WrapText = True
            .Cell(0, 5).Text = "Level 2" & vbCr & "Credits" & vbCr & "Taken"
            .Cell(0, 5).WrapText = True
            .Cell(0, 6).Text = "Level 2" & vbCr & "Credits" & vbCr & "Gained"
            .Cell(0, 6).WrapText = True
            .Cell(0, 7).Text = "Level 3" & vbCr & "Standards"
            .Cell(0, 7).WrapText = True
            .Cell(0, 8).Text = "Level 3" & vbCr & "Credits" & vbCr & "Taken"
            .Cell(0, 8).WrapText = True
            .Cell(0, 9).Text = "Level 3" & vbCr & "Credits" & vbCr & "Gained"
            .Cell(0, 9).WrapText = True
            .Cell(0, 10).Text = "Level 4" & vbCr & "Standards"
            .Cell(0, 10).WrapText = True
            .Cell(0, 11).Text = "Level 4" & vbCr & "Credits" & vbCr & "Taken"
            .Cell(0, 11).WrapText = True
            .Cell(0, 12).Text = "Level 4" & vbCr & "Credits" & vbCr & "Gained"
            .Cell(0, 12).WrapText = True
            .Cell(0, 13).Text = "Level 5" & vbCr & "Standards"
            .Cell(0, 13).WrapText = True
            .Cell(0, 14).Text = "Level 5" & vbCr & "Credits" & vbCr & "Taken"
            .Cell(0, 14).WrapText = True
            .Cell(0, 15).Text = "Level 5" & vbCr & "Credits" & vbCr & "Gained"
            .Cell(0, 15).WrapText = True
            .Row(0).AutoFit()
            ' Leaves one data row under the header for update_summary to fill.
            .Rows = 2
        End With

        With grdLitNum
            ' Rows and columns are not set here, so grdLitNum must already have at least three
            ' rows and four columns for these labels.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()

            .Cell(0, 0).Text = "Level 1 Literacy"
            .Cell(0, 2).Text = "Level 1 Numeracy"
            .Cell(1, 0).Text = "Level 2 Reading"
            .Cell(1, 2).Text = "Level 2 Writing"
            .Cell(2, 0).Text = "UE Numeracy"
            .Cell(2, 3).Text = "Recalculate"
            .Cell(2, 2).Text = "NCEA Entry calculator"

            .Column(0).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(1).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(2).Alignment = FlexCell.AlignmentEnum.RightCenter
            .Column(3).Alignment = FlexCell.AlignmentEnum.RightCenter

            .Column(0).Width = 200
            .Column(1).Width = 92
            .Column(2).Width = 200
            .Column(3).Width = 92
        End With

        With cmbDisplay
            .Items.Clear()
            .Items.Add("All years")
            ' With current year Y the list becomes "All years", Y, Y-1, Y-2, Y-3.
            For i = 1 To 4
                .Items.Add(Val(Year(Today)) - (i - 1)).ToString()
            Next
            .Text = "All years"
        End With
    End Sub
    ''' <summary>
    ''' Gives grdHold the same eleven columns as grdUnits, with wider columns 8 to 10, but sets no
    ''' headers and leaves its row count unchanged.
    ''' </summary>
    Private Sub setup_grdHold()
        With grdHold
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 11
            .AllowUserSort = True
            .Column(0).Width = 0
            .Column(1).Width = 0
            .Column(2).Width = 50
            .Column(3).Width = 60
            .Column(4).Width = 40
            .Column(5).Width = 40
            .Column(6).Width = 40
            .Column(7).Width = 50
            .Column(8).Width = 80
            .Column(9).Width = 80
            .Column(10).Width = 80
        End With
    End Sub
End Class
