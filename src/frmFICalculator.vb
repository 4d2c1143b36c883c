' Turns up to five subjects' Excellence, Merit and Achieved credit counts into an entry score.
' Load lays out the grid and, when sData holds a saved block, refills rows 1 to 5 and reruns
' recalculate. Each cell exit reruns recalculate, which rebuilds rows 6 to 9 and the score label
' from rows 1 to 5 alone. Closing writes the same block back into sData in the order Load reads
' it. The print button copies the grid into frmFIMain's print document, unless sSitename marks a
' demonstration site.
Imports System.Math
Public Class frmFICalculator
    Dim sSubjects As String
    ''' <summary>
    ''' Holds rows 1 to 5, columns 1 to 4 in row-major order, each cell's text followed by "|", so
    ''' 20 fields in all. It must be set before the form loads for values to be restored.
    ''' </summary>
    Public sData As String
    Private Sub frmFICalculator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim sTemp As String
        Call setup_grdcalc()

        'load previous values
        If Not sData = "" Then
            sTemp = sData
            For k = 1 To 5  'row
                For i = 1 To 4    'column
                    ' When no pipe remains, j is 0 and sTemp stays unchanged. Every later cell in
                    ' the loop is then skipped too and keeps its setup text.
                    j = InStr(sTemp, "|")
                    If j > 0 Then
                        ' An empty subject field keeps the "Select a subject..." placeholder
                        ' written by setup_grdcalc. Empty credit fields still overwrite their
                        ' cells with blank text.
                        If i = 1 And sLeft(sTemp, j - 1) = "" Then
                            'leave blank
                        Else
                            grdCalc.Cell(k, i).Text = sLeft(sTemp, j - 1)
                        End If
                        ' The count passed is Len(sTemp) - j, the length of the text after the
                        ' pipe. For example, "Biology|12|" with j = 8 keeps 3 characters, "12|".
                        sTemp = sRight(sTemp, Len(sTemp) - 1 - (j - 1))
                    End If
                Next i
            Next k
            ' Restored credits change only rows 1 to 5, so the derived rows and the label must be
            ' rebuilt here.
            recalculate()
        End If
    End Sub
    ''' <summary>
    ''' Layout used throughout: row 0 holds headers, rows 1 to 5 hold subjects, row 6 subtotals, row
    ''' 7 capped credits, row 8 points per credit and row 9 points. Column 0 is hidden and columns 1
    ''' to 4 carry data.
    ''' </summary>
    Private Sub setup_grdcalc()
        Dim oCombo As FlexCell.ComboBox
        With grdCalc
            .Rows = 10
            .Cols = 5
            ' Clears any earlier content so repeated setup starts from an empty 10 by 5 grid.
            .Range(0, 0, 9, 4).ClearAll()
            .DisplayFocusRect = False

            .Column(0).Width = 0
            .Column(1).Width = 250
            .Column(2).Width = 100
            .Column(3).Width = 100
            .Column(4).Width = 100
            .Row(1).Height = 35
            .Row(2).Height = 35
            .Row(3).Height = 35
            .Row(4).Height = 35
            .Row(5).Height = 35
            .Row(6).Height = 35
            .Row(7).Height = 35
            .Row(8).Height = 35
            .Row(9).Height = 35

            .Cell(0, 1).Text = "Approved Subjects"
            .Cell(0, 2).Text = "Excellent Credits"
            .Cell(0, 3).Text = "Merit Credits"
            .Cell(0, 4).Text = "Achieved Credits"

            .Cell(6, 1).Text = "Subtotals"
            .Cell(7, 1).Text = "Best 80 Credits"
            .Cell(9, 1).Text = "Calculate Points"
            .Cell(1, 1).Text = "Select a subject..."
            .Cell(2, 1).Text = "Select a subject..."
            .Cell(3, 1).Text = "Select a subject..."
            .Cell(4, 1).Text = "Select a subject..."
            .Cell(5, 1).Text = "Select a subject..."
            .Cell(8, 1).Text = "Points per credit"

            ' The whole subject column becomes a drop-down. Rows 6 to 9 are then switched back to
            ' text boxes so their labels cannot be replaced by a subject choice.
            .Column(1).CellType = FlexCell.CellTypeEnum.ComboBox
            .Cell(6, 1).CellType = FlexCell.CellTypeEnum.TextBox
            .Cell(7, 1).CellType = FlexCell.CellTypeEnum.TextBox
            .Cell(8, 1).CellType = FlexCell.CellTypeEnum.TextBox
            .Cell(9, 1).CellType = FlexCell.CellTypeEnum.TextBox

            .Column(1).MaxLength = 32

            ' The column's single combo box supplies the list for every subject cell. Its first
            ' item matches the placeholder text, so an untouched row shows as a valid choice.
            oCombo = Me.grdCalc.ComboBox(1)
            oCombo.DisplayMember = "Test"
            oCombo.DropDownFont = New Font("Arial", 10)
            oCombo.Items.Add("Select a subject...")
            oCombo.Items.Add("Accounting")
            oCombo.Items.Add("Agriculture & Horticulture")
            oCombo.Items.Add("Biology")
            oCombo.Items.Add("Chemistry")
            oCombo.Items.Add("Chinese")
            oCombo.Items.Add("Classical Studies")
            oCombo.Items.Add("Computing")
            oCombo.Items.Add("Cook Islands Maori")
            oCombo.Items.Add("Design (Practical Art)")
            oCombo.Items.Add("Drama")
            oCombo.Items.Add("Economics")
            oCombo.Items.Add("English")
            oCombo.Items.Add("French")
            oCombo.Items.Add("Geography")
            oCombo.Items.Add("German")
            oCombo.Items.Add("Health Education")
            oCombo.Items.Add("History")
            oCombo.Items.Add("History of Art")
            oCombo.Items.Add("Indonesian")
            oCombo.Items.Add("Japanese")
            oCombo.Items.Add("Korean")
            oCombo.Items.Add("Latin")
            oCombo.Items.Add("Maths with Calculus")
            oCombo.Items.Add("Statistics and Modelling")
            oCombo.Items.Add("Media studies")
            oCombo.Items.Add("Music studies")
            oCombo.Items.Add("Painting (Practical Art)")
            oCombo.Items.Add("Photography (Practical Art)")
            oCombo.Items.Add("Physical Education")
            oCombo.Items.Add("Physics")
            oCombo.Items.Add("Printmaking (Practical Art)")
            oCombo.Items.Add("Samoan")
            oCombo.Items.Add("Science")
            oCombo.Items.Add("Sculpture (Practical Art)")
            oCombo.Items.Add("Social Studies")
            oCombo.Items.Add("Spanish")
            oCombo.Items.Add("Technology")
            oCombo.Items.Add("Te Reo Rangitira or Te Reo Maori")
            oCombo = Nothing
        End With
    End Sub
    Private Sub grdCalc_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdCalc.Click
        Dim r As Integer
        Dim c As Integer
        r = grdCalc.MouseRow
        c = grdCalc.MouseCol
    End Sub
    ''' <summary>
    ''' Serialises rows 1 to 5, columns 1 to 4, ending each field with "|". This matches the parser
    ''' in the Load handler, so both orders must change together.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim i As Integer
        Dim j As Integer
        Dim sTemp As String
        sTemp = ""
        For i = 1 To 5  'row
            For j = 1 To 4    'column
                sTemp = sTemp & grdCalc.Cell(i, j).Text & "|"
            Next j
        Next i
        sData = sTemp
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recalculating on every cell exit keeps the derived rows current as the user moves through
    ''' the grid.
    ''' </summary>
    Private Sub grdCalc_LeaveCell(ByVal Sender As Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles grdCalc.LeaveCell
        Call recalculate()
    End Sub
    ''' <summary>
    ''' Applies the rules: at most 24 counted credits per subject and 80 in total. Excellence is
    ''' filled first, then Merit, then Achieved, and each grade only gets the room the higher grades
    ''' leave.
    ''' </summary>
    Private Sub recalculate()
        Dim i As Integer
        Dim iTemp As Integer
        Dim iTotal As Integer = 0
        Dim iAdd As Integer
        With grdCalc
            ' Rows 6 and 7 must be blanked first, because the subtotal loop adds onto their
            ' current text. Without this, every recalculation would add the totals again. Val of a
            ' blank cell is 0.
            .Cell(6, 2).Text = ""
            .Cell(6, 3).Text = ""
            .Cell(6, 4).Text = ""
            .Cell(7, 2).Text = ""
            .Cell(7, 3).Text = ""
            .Cell(7, 4).Text = ""
            .Cell(8, 2).Text = "4"
            .Cell(8, 3).Text = "3"
            .Cell(8, 4).Text = "2"
            .Cell(9, 2).Text = ""
            .Cell(9, 3).Text = ""
            .Cell(9, 4).Text = ""


            ' Row 6 holds the raw column totals with no caps applied.
            For i = 1 To 5
                iTemp = 0
                iTemp = Val(.Cell(i, 2).Text)
                grdCalc.Cell(6, 2).Text = Val(grdCalc.Cell(6, 2).Text) + Val(grdCalc.Cell(i, 2).Text)
                iTemp = iTemp + Val(.Cell(i, 3).Text)
                .Cell(6, 3).Text = Val(.Cell(6, 3).Text) + Val(.Cell(i, 3).Text)
                iTemp = iTemp + Val(.Cell(i, 4).Text)
                .Cell(6, 4).Text = Val(.Cell(6, 4).Text) + Val(.Cell(i, 4).Text)
            Next i
            '
            ' calculation for Excellence
            '
            iTemp = 0

            ' Each subject's Excellence credits are capped at 24 before summing, and the sum is
            ' capped at 80. For example, 30, 20, 24, 10 and 0 give 24 + 20 + 24 + 10 + 0 = 78.
            For i = 1 To 5
                If Val(.Cell(i, 2).Text) < 24 Then
                    iTemp = iTemp + Val(.Cell(i, 2).Text)
                Else
                    iTemp = iTemp + 24
                End If
            Next i
            If iTemp <= 80 Then
                .Cell(7, 2).Text = iTemp.ToString
            Else
                .Cell(7, 2).Text = "80"
            End If
            '
            ' calculation for Merit
            '
            iTemp = 0
            ' Merit only fills the room left under 24 after that row's Excellence. For example,
            ' Excellence 20 with Merit 10 adds 4, and Excellence 30 clamps to 0 instead of going
            ' negative.
            For i = 1 To 5
                If Val(.Cell(i, 3).Text) > 0 Then
                    If Val(.Cell(i, 2).Text) + Val(.Cell(i, 3).Text) <= 24 Then
                        iAdd = Val(.Cell(i, 3).Text)
                    Else
                        iAdd = 24 - Val(.Cell(i, 2).Text)
                        If iAdd < 0 Then iAdd = 0
                    End If
                    iTemp = iTemp + iAdd
                End If
            Next i
            ' The Merit total is then limited so that counted Excellence plus Merit stays at or
            ' under 80. With 78 counted Excellence and 10 eligible Merit, only 2 are kept.
            If Val(.Cell(7, 2).Text) + iTemp <= 80 Then
                .Cell(7, 3).Text = iTemp.ToString
            Else
                iAdd = 80 - Val(.Cell(7, 2).Text)
                .Cell(7, 3).Text = iAdd.ToString

            End If
            '
            ' calculation for Achieved 
            '
            iTemp = 0
            ' Achieved only fills the room left under 24 after that row's Excellence and Merit.
            ' For example, 10, 8 and 10 add 6.
            For i = 1 To 5
                If Val(.Cell(i, 4).Text) > 0 Then
                    If Val(.Cell(i, 2).Text) + Val(.Cell(i, 3).Text) + Val(.Cell(i, 4).Text) <= 24 Then
                        iAdd = Val(.Cell(i, 4).Text)
                    Else
                        iAdd = 24 - Val(.Cell(i, 2).Text) - Val(.Cell(i, 3).Text)
                        If iAdd < 0 Then iAdd = 0
                    End If
                    iTemp = iTemp + iAdd
                End If
            Next i
            ' Limited to whatever remains of 80 after the counted Excellence and Merit in row 7,
            ' so row 7 never totals more than 80.
            If Val(.Cell(7, 2).Text) + Val(.Cell(7, 3).Text) + iTemp <= 80 Then
                .Cell(7, 4).Text = iTemp.ToString
            Else
                iAdd = 80 - Val(.Cell(7, 2).Text) - Val(.Cell(7, 3).Text)
                .Cell(7, 4).Text = iAdd.ToString


            End If
            '
            ' Total Entry Points calculation
            '
            grdCalc.Cell(9, 2).Text = (4 * Val(grdCalc.Cell(7, 2).Text)).ToString & " pts"
            grdCalc.Cell(9, 3).Text = (3 * Val(grdCalc.Cell(7, 3).Text)).ToString & " pts"
            grdCalc.Cell(9, 4).Text = (2 * Val(grdCalc.Cell(7, 4).Text)).ToString & " pts"
            ' Val reads the leading number and stops at " pts", so "312 pts" gives 312. For
            ' example, 312 + 6 + 0 = 318.
            iTotal = Val(grdCalc.Cell(9, 2).Text) + Val(grdCalc.Cell(9, 3).Text) + Val(grdCalc.Cell(9, 4).Text)
        End With

        ' final
        Label3.Text = "Your Entry Score is : " & iTotal.ToString & " pts"

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sTemp As String

        ' The lines are joined with carriage returns so the message box shows them as separate
        ' lines.
        sTemp = "Note that this calculator may be used to produce an unofficial indication of your entry score on the basis of" & ControlChars.Cr
        sTemp = sTemp & "NCEA Level 3 results.  This is indicative only.  Your actual entry score, calculated by the University," & ControlChars.Cr
        sTemp = sTemp & "may be different if you have taken a mixture of approved and non-approved Level subjects and in some" & ControlChars.Cr
        sTemp = sTemp & "other circumstances. Regardless of your entry score, you must also meet university entrance and minimum " & ControlChars.Cr
        sTemp = sTemp & "age and language requirements in order to be considered for admission." & ControlChars.Cr
        sTemp = sTemp & "" & ControlChars.Cr
        sTemp = sTemp & "How the score is calculated" & ControlChars.Cr
        sTemp = sTemp & "" & ControlChars.Cr
        sTemp = sTemp & "The score is based on your up to 80 best credits in up to five approved subjects taken at Level 3 or above." & ControlChars.Cr
        sTemp = sTemp & "Both Unit Standards and Achievement Standards may be included in the calculation." & ControlChars.Cr
        sTemp = sTemp & "No more than 24 credits will count in any individual subject." & ControlChars.Cr
        sTemp = sTemp & "Excellence results score 4 points each, Merit results score 3 points each and Achieved results score 2 points each" & ControlChars.Cr
        sTemp = sTemp & "If a student achieves fewer than 80 credits at Level 3 or above in up to five University Entrance subjects then" & ControlChars.Cr
        sTemp = sTemp & "the entry score will be based on the credits achieved." & ControlChars.Cr
        sTemp = sTemp & "" & ControlChars.Cr

        MsgBox(sTemp)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim j As Integer
        Dim oTable As C1.C1PrintDocument.RenderTable
        ' When the first 22 characters of sSitename equal the demonstration site name, printing is
        ' refused and nothing is rendered.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & ControlChars.Cr & "Contact Selbetor Software for further information")
        Else
            ' Page setup, header and footer are written straight onto frmFIMain's shared print
            ' document, so they replace whatever that document held before. The footer takes the
            ' student's name from frmFIStudents and today's date in dd/MM/yyyy form.
            With frmFIMain.cpd1
                .PageSettings.Landscape = False
                .PageSettings.Margins.Left = 40
                .PageSettings.Margins.Right = 40
                .PageSettings.Margins.Top = 40
                .PageSettings.Margins.Bottom = 40
                .PageHeader.Height = 0.5
                .PageFooter.Height = 0.5
                .PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .PageHeader.RenderText.Text = sSitename & "         NCEA Entry Score Calculator"
                .PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
                .PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
                .PageFooter.RenderText.Text = frmFIStudents.txtPreferredname.Text & " " & frmFIStudents.txtFamilyname.Text & "      Date of printing : " & Format(Today, "dd/MM/yyyy")

                ' The table has 4 columns and 10 rows, one row for each grid row 0 to 9. The
                ' hidden grid column 0 has no column in the table.
                oTable = New C1.C1PrintDocument.RenderTable(frmFIMain.cpd1)
                oTable.Columns.AddSome(4)
                oTable.Body.Rows.AddSome(10)
                oTable.Body.Rows(0).HeightStr = "1cm"
                oTable.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)

                oTable.Columns(0).WidthStr = "4.0cm"
                oTable.Columns(1).WidthStr = "2cm"
                oTable.Columns(2).WidthStr = "2cm"
                oTable.Columns(3).WidthStr = "2cm"
                oTable.Body.Cell(0, 0).RenderText.Text = "Approved Subjects"
                oTable.Body.Cell(0, 1).RenderText.Text = "Excellence" & ControlChars.CrLf & "Credits"
                oTable.Body.Cell(0, 2).RenderText.Text = "Merit" & ControlChars.CrLf & "Credits"
                oTable.Body.Cell(0, 3).RenderText.Text = "Achieved" & ControlChars.CrLf & "Credits"


                ' Content is only rendered between StartDoc and EndDoc, and the table is filled
                ' before RenderBlock so it prints with the grid's values.
                .StartDoc()
                .RenderBlockText("NCEA Entry Score calculation " & ControlChars.CrLf)
                .RenderInlineText("Student : " & Trim(frmFIStudents.txtFirstnames.Text) & " " & Trim(frmFIStudents.txtFamilyname.Text))
                .RenderBlockText(" ")
                For i = 0 To grdCalc.Rows - 1
                    For j = 0 To 3
                        ' Grid column j + 1 maps to table column j because grid column 0 is
                        ' hidden.
                        oTable.Body.Cell(i, j).RenderText.Text = grdCalc.Cell(i, j + 1).Text
                    Next j

                Next i
                .RenderBlock(oTable)
                .RenderBlockText(" " & ControlChars.CrLf)
                ' The total is rebuilt from row 9 the same way recalculate builds its total, with
                ' Val dropping the " pts" suffix.
                .RenderBlockText("Total Entry Score : " & (Val(grdCalc.Cell(9, 2).Text) + Val(grdCalc.Cell(9, 3).Text) + Val(grdCalc.Cell(9, 4).Text)).ToString & ControlChars.CrLf)
                .RenderBlockText(" " & ControlChars.CrLf)
                .RenderBlockText(" " & ControlChars.CrLf)
                .RenderBlockText("Note that this calculator may be used to produce an unofficial indication of your entry " & ControlChars.CrLf)
                .RenderBlockText("score on the basis of NCEA Level 3 results.  This is indicative only.  Your actual entry " & ControlChars.CrLf)
                .RenderBlockText("score, calculated by the University, may be different if you have taken a mixture of approved " & ControlChars.CrLf)
                .RenderBlockText("and non-approved Level subjects and in some other circumstances. Regardless of your entry " & ControlChars.CrLf)
                .RenderBlockText("score you must also meet university entrance and minimum age and language requirements in" & ControlChars.CrLf)
                .RenderBlockText("order to be considered for admission." & ControlChars.CrLf)
                .RenderBlockText("" & ControlChars.CrLf)
                .RenderBlockText("How the score is calculated" & ControlChars.CrLf)
                .RenderBlockText("" & ControlChars.CrLf)
                .RenderBlockText("The score is based on your up to 80 best credits in up to five approved subjects taken at" & ControlChars.CrLf)
                .RenderBlockText("Level 3 or above. Both Unit Standards and Achievement Standards may be included in the" & ControlChars.CrLf)
                .RenderBlockText("calculation. No more than 24 credits will count in any individual subject." & ControlChars.CrLf)
                .RenderBlockText("Excellence results score 4 points each, Merit results score 3 points each and Achieved results " & ControlChars.CrLf)
                .RenderBlockText("score 2 points each. If a student achieves fewer than 80 credits at Level 3 or above in up to " & ControlChars.CrLf)
                .RenderBlockText("five University Entrance subjects then the entry score will be based on the credits achieved." & ControlChars.CrLf)
                .EndDoc()
                .Print(False)
            End With
        End If
    End Sub
End Class
