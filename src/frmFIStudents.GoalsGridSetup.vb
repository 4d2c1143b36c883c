' Three Leave handlers turn the rows of an achievements grid into one delimited string, each row's
' date defaulted and passed through check_date. The handler stores that string in its own sDetails
' slot and saves the student record only when the text has changed. setup_goals resets a set of
' goal grids to a common layout: a hidden first column, a date column, a wide detail column, two
' dates with two-line headers, and a comment column. The summary grid gets the same layout with an
' extra Year column in front. The handlers read columns 1 and 2 by position, so those columns must
' keep holding the date and the text.
Option Explicit On

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

#Region "Goals & Achievements"

    ''' <summary>
    ''' Runs when focus leaves the grid. It rebuilds the stored text from the current cells and
    ''' writes to the database only if the result differs from sDetails(112). Leaving the grid with
    ''' no edits therefore does not save.
    ''' </summary>
    Private Sub grdAchievements12_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAchievements12.Leave
        Dim i As Integer
        Dim sText As String = ""
        With grdAchievements12
            ' Row 0 is the header row, so the scan starts at row 1.
            For i = 1 To .Rows - 1
                ' Only rows with text in column 2 are kept. A row with a date but no text is
                ' dropped from the saved string.
                If .Cell(i, 2).Text <> "" Then
                    ' A row with text but no date gets today's date in dd/MM/yyyy form. The date
                    ' is written into the cell itself, so the user sees it after leaving the grid.
                    If .Cell(i, 1).Text = "" Then .Cell(i, 1).Text = Format(Today(), "dd/MM/yyyy")
                    ' The result of check_date replaces the cell text. Both the grid and the saved
                    ' string use that returned value.
                    .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                    ' Each kept row becomes "date|text" followed by the character with code 241,
                    ' including the last row. For example, a first row with no date and the text
                    ' "Swim 50m" adds today's date, "|", "Swim 50m" and that terminator. A grid
                    ' with no kept rows gives an empty string.
                    sText = sText & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                End If
            Next
        End With
        ' The comparison is an exact string match with the stored slot. Clearing every row of a
        ' grid that had content gives "", which differs from the old value, so the empty result is
        ' saved.
        If sDetails(112) <> sText Then
            ' The slot is updated before save_student is called. Other code that reads
            ' sDetails(112) sees the new text even if the save fails.
            sDetails(112) = sText
            Dim clsDB As New WDABase
            ' The field list names [Family name] together with the one achievements column for
            ' this grid. A new database helper is created for each save and disposed right after.
            clsDB.save_student(lStudentrec, "[Family name],[Achievements12]")
            clsDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the handler above for its own grid. It stores into slot 121 and saves the
    ''' [Achievements13] column.
    ''' </summary>
    Private Sub grdAchievements13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAchievements13.Leave
        Dim i As Integer
        Dim sText As String = ""
        With grdAchievements13
            For i = 1 To .Rows - 1
                If .Cell(i, 2).Text <> "" Then
                    If .Cell(i, 1).Text = "" Then .Cell(i, 1).Text = Format(Today(), "dd/MM/yyyy")
                    .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                    sText = sText & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                End If
            Next
        End With
        ' Slot 121 and the [Achievements13] field in the save call must stay paired with this
        ' grid. If they do not match, the wrong column is saved.
        If sDetails(121) <> sText Then
            sDetails(121) = sText
            Dim clsDB As New WDABase
            clsDB.save_student(lStudentrec, "[Family name],[Achievements13]")
            clsDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Does the same for its own grid, using slot 197 and the [Achievements14] column.
    ''' </summary>
    Private Sub grdAchievements14_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAchievements14.Leave
        Dim i As Integer
        Dim sText As String = ""
        With grdAchievements14
            For i = 1 To .Rows - 1
                If .Cell(i, 2).Text <> "" Then
                    If .Cell(i, 1).Text = "" Then .Cell(i, 1).Text = Format(Today(), "dd/MM/yyyy")
                    .Cell(i, 1).Text = check_date(.Cell(i, 1).Text)
                    sText = sText & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                End If
            Next
        End With
        ' The slot index does not follow the grid number, so the slot number and the field name
        ' must be changed together.
        If sDetails(197) <> sText Then
            sDetails(197) = sText
            Dim clsDB As New WDABase
            clsDB.save_student(lStudentrec, "[Family name],[Achievements14]")
            clsDB.Dispose()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Resets each goal grid, then the summary grid, to an empty fixed layout. It only builds the
    ''' header and column settings and fills no data rows.
    ''' </summary>
    Private Sub setup_goals()
        With grdGoals7
            ' The clear uses the grid's current size before Cols is changed. Every existing cell,
            ' including old headers, is wiped before the new layout is applied.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            ' Width 0 hides column 0, so the visible columns begin at 1, as the Leave handlers
            ' expect.
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 300
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 100
            ' A header height of 40 leaves room for the two-line headers set in columns 3 and 4.
            .Row(0).Height = 40
            ' ExtendLastCol lets the comment column take up whatever width is left after the fixed
            ' columns.
            .ExtendLastCol = True
            ' Grids 7 to 11 use GrowOnly, while grids 12 to 14 and the summary grid use
            ' GrowAndShrink. This is the only setting that differs between the six-column goal
            ' grids.
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Goal Detail"
            ' Chr(13) & Chr(10) puts a line break in the header text. WrapText must be on for the
            ' second line to show.
            .Cell(0, 3).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 3).WrapText = True
            ' AutoFit runs after the header text and wrapping are set, so any content-based fit
            ' sees the final two-line header. It can replace the width of 60 given above.
            .Column(3).AutoFit()
            .Cell(0, 4).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Comment"
        End With
        With grdGoals8
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 300
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 100
            .Row(0).Height = 40
            .ExtendLastCol = True
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Goal Detail"
            .Cell(0, 3).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 3).WrapText = True
            .Column(3).AutoFit()
            .Cell(0, 4).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Comment"
        End With
        With grdGoals9
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 300
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 100
            .Row(0).Height = 40
            .ExtendLastCol = True
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Goal Detail"
            .Cell(0, 3).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 3).WrapText = True
            .Column(3).AutoFit()
            .Cell(0, 4).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Comment"
        End With
        With grdGoals10
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 300
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 100
            .Row(0).Height = 40
            .ExtendLastCol = True
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Goal Detail"
            .Cell(0, 3).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 3).WrapText = True
            .Column(3).AutoFit()
            .Cell(0, 4).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Comment"
        End With
        With grdGoals11
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 300
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 100
            .Row(0).Height = 40
            .ExtendLastCol = True
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Goal Detail"
            .Cell(0, 3).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 3).WrapText = True
            .Column(3).AutoFit()
            .Cell(0, 4).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Comment"
        End With
        With grdGoals12
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 300
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 100
            .Row(0).Height = 40
            .ExtendLastCol = True
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            ' Here AutoSizeMode is set after the cell types rather than before. The final values
            ' match those of grids 13 and 14.
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Goal Detail"
            .Cell(0, 3).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 3).WrapText = True
            .Column(3).AutoFit()
            .Cell(0, 4).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Comment"
        End With
        With grdGoals13
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 300
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 100
            .Row(0).Height = 40
            .ExtendLastCol = True
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Goal Detail"
            .Cell(0, 3).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 3).WrapText = True
            .Column(3).AutoFit()
            .Cell(0, 4).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Comment"
        End With
        With grdGoals14
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 300
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 100
            .Row(0).Height = 40
            .ExtendLastCol = True
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Goal Detail"
            .Cell(0, 3).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 3).WrapText = True
            .Column(3).AutoFit()
            .Cell(0, 4).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Comment"
        End With
        ' The summary grid has seven columns, with Year in column 1, so each goal column sits one
        ' place to the right of its position in the goal grids. Code that copies rows into it must
        ' add 1 to the column index. Its cell types are left as they are.
        With grdAllGoals
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 7
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 60
            .Column(3).Width = 300
            .Column(4).Width = 60
            .Column(5).Width = 60
            .Column(6).Width = 100
            .Row(0).Height = 40
            .ExtendLastCol = True
            .AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Year"
            .Cell(0, 2).Text = "Date"
            .Cell(0, 3).Text = "Goal Detail"
            ' The two date headers here are at columns 4 and 5, not 3 and 4, and are wrapped and
            ' auto-fitted in the same way.
            .Cell(0, 4).Text = "Date to be" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 4).WrapText = True
            .Column(4).AutoFit()
            .Cell(0, 5).Text = "Date" & Chr(13) & Chr(10) & "Completed"
            .Cell(0, 5).WrapText = True
            .Column(5).AutoFit()
            .Cell(0, 6).Text = "Comment"
        End With
    End Sub

End Class
