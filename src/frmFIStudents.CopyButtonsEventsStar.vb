' Shows and saves two per-student records kept as delimited text in sDetails, and moves students
' between database files. Events (sDetails(52)) and the results grid (sDetails(53)) are stored as
' records ending in "~" with fields split by "|". Each display routine parses the string into its
' grid and adds 50 blank rows for entry. When the grid loses focus, the rows are rebuilt into the
' same format and saved through WDABase only if the text changed. display_events and display_star
' both write the shared sdatain snapshot, so the events save compares against whichever of them
' ran last.
Option Strict Off
Option Explicit On

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

#Region "transfer leavers"
    ''' <summary>
    ''' Each copy button's handler only calls copyover with two numbers read from its name. The
    ''' first number is 7 to 12 and the second is 1 to 6 or 9, so cmdCopyx104 passes (10, 4); no
    ''' button passes 7 or 8 as the second number.
    ''' </summary>
    Private Sub cmdCopyx71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx71.Click
        copyover(7, 1)
    End Sub
    Private Sub cmdCopyx72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx72.Click
        copyover(7, 2)
    End Sub
    Private Sub cmdCopyx73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx73.Click
        copyover(7, 3)
    End Sub
    Private Sub cmdCopyx74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx74.Click
        copyover(7, 4)
    End Sub
    Private Sub cmdCopyx75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx75.Click
        copyover(7, 5)
    End Sub
    Private Sub cmdCopyx76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx76.Click
        copyover(7, 6)
    End Sub
    Private Sub cmdCopyx79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx79.Click
        copyover(7, 9)
    End Sub
    Private Sub cmdCopyx81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx81.Click
        copyover(8, 1)
    End Sub
    Private Sub cmdCopyx82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx82.Click
        copyover(8, 2)
    End Sub
    Private Sub cmdCopyx83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx83.Click
        copyover(8, 3)
    End Sub
    Private Sub cmdCopyx84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx84.Click
        copyover(8, 4)
    End Sub
    Private Sub cmdCopyx85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx85.Click
        copyover(8, 5)
    End Sub
    Private Sub cmdCopyx86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx86.Click
        copyover(8, 6)
    End Sub
    Private Sub cmdCopyx89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx89.Click
        copyover(8, 9)
    End Sub
    Private Sub cmdCopyx91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx91.Click
        copyover(9, 1)
    End Sub
    Private Sub cmdCopyx92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx92.Click
        copyover(9, 2)
    End Sub
    Private Sub cmdCopyx93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx93.Click
        copyover(9, 3)
    End Sub
    Private Sub cmdCopyx94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx94.Click
        copyover(9, 4)
    End Sub
    Private Sub cmdCopyx95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx95.Click
        copyover(9, 5)
    End Sub
    Private Sub cmdCopyx96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx96.Click
        copyover(9, 6)
    End Sub
    Private Sub cmdCopyx99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx99.Click
        copyover(9, 9)
    End Sub
    Private Sub cmdCopyx101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx101.Click
        copyover(10, 1)
    End Sub
    Private Sub cmdCopyx102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx102.Click
        copyover(10, 2)
    End Sub
    Private Sub cmdCopyx103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx103.Click
        copyover(10, 3)
    End Sub
    Private Sub cmdCopyx104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx104.Click
        copyover(10, 4)
    End Sub
    Private Sub cmdCopyx105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx105.Click
        copyover(10, 5)
    End Sub
    Private Sub cmdCopyx106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx106.Click
        copyover(10, 6)
    End Sub
    Private Sub cmdCopyx109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx109.Click
        copyover(10, 9)
    End Sub
    Private Sub cmdCopyx111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx111.Click
        copyover(11, 1)
    End Sub
    Private Sub cmdCopyx112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx112.Click
        copyover(11, 2)
    End Sub
    Private Sub cmdCopyx113_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx113.Click
        copyover(11, 3)
    End Sub
    Private Sub cmdCopyx114_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx114.Click
        copyover(11, 4)
    End Sub
    Private Sub cmdCopyx115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx115.Click
        copyover(11, 5)
    End Sub
    Private Sub cmdCopyx116_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx116.Click
        copyover(11, 6)
    End Sub
    Private Sub cmdCopyx119_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx119.Click
        copyover(11, 9)
    End Sub
    Private Sub cmdCopyx121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx121.Click
        copyover(12, 1)
    End Sub
    Private Sub cmdCopyx122_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx122.Click
        copyover(12, 2)
    End Sub
    Private Sub cmdCopyx123_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx123.Click
        copyover(12, 3)
    End Sub
    Private Sub cmdCopyx124_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx124.Click
        copyover(12, 4)
    End Sub
    Private Sub cmdCopyx125_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx125.Click
        copyover(12, 5)
    End Sub
    Private Sub cmdCopyx126_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx126.Click
        copyover(12, 6)
    End Sub
    Private Sub cmdCopyx129_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyx129.Click
        copyover(12, 9)
    End Sub
    ''' <summary>
    ''' Moves every student listed in vsfStudents from fi.mdb into the file sFile under sDbasepath.
    ''' The target file is created first if it does not exist.
    ''' </summary>
    Private Sub transfer_leavers(ByVal sFile As String)
        ' Dir returns "" when no file matches, so a missing target is made by copying fibase.mdb
        ' under the new name.
        If Dir((sDbasepath & "\" & sFile)) = "" Then
            FileCopy((sDbasepath & "\" & "fibase.mdb"), (sDbasepath & "\" & sFile))
        End If
        ' test_structure runs on the target every time, including a file that was just copied.
        test_structure((sDbasepath & "\" & sFile))
        Dim i As Integer
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Row 0 is the header, so data starts at row 1. A row whose column 0 is blank or not
        ' numeric passes 0, because Val returns 0 for such text.
        For i = 1 To vsfStudents.Rows - 1
            Me.txtlook.Text = "Transferring : " & vsfStudents.Cell(i, 2).Text & ", " & vsfStudents.Cell(i, 3).Text
            ' Refresh repaints the status box straight away, because the loop does not let the
            ' form handle paint messages between students.
            Me.txtlook.Refresh()
            transfer_student_twixt_two(Val(vsfStudents.Cell(i, 0).Text), "fi.mdb", sFile)
        Next i
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
    End Sub
#End Region
#Region "Events"
    ''' <summary>
    ''' Fills grdEvents from sDetails(52). An input of "3|x|Camp|ok~" gives one row with Year 3,
    ''' Date x, Event Camp and Comment ok.
    ''' </summary>
    Private Sub display_events()
        Dim i As Integer
        Dim s As String
        Dim stemp As String
        stemp = sDetails(52)
        ' sdatain is also overwritten by display_star, so it holds the events text only until that
        ' runs.
        sdatain = stemp         'Keep track of the initial state of data. If unchanged then no need to update
        setup_grdEvents()
        With grdEvents
            .Rows = 1
            Call load_events_combo()
            ' Only text ending in "~" becomes a row; anything after the last "~" is dropped. A
            ' record with fewer than three "|" fills the cells it reaches and leaves the rest
            ' blank.
            i = InStr(stemp, "~")
            Do While i > 0
                .Rows = .Rows + 1
                s = sLeft(stemp, i - 1)
                stemp = sRight(stemp, Len(stemp) - i)
                i = InStr(s, "|")
                If i > 0 Then
                    .Cell(.Rows - 1, 1).Text = sLeft(s, i - 1)
                    s = sRight(s, Len(s) - i)
                    i = InStr(s, "|")
                    If i > 0 Then
                        .Cell(.Rows - 1, 2).Text = sLeft(s, i - 1)
                        s = sRight(s, Len(s) - i)
                        i = InStr(s, "|")
                        If i > 0 Then
                            .Cell(.Rows - 1, 3).Text = sLeft(s, i - 1)
                            ' The comment is everything after the third "|", so any further "|" in
                            ' the record stays inside the comment text.
                            .Cell(.Rows - 1, 4).Text = sRight(s, Len(s) - i)
                        End If
                    End If
                End If
                i = InStr(stemp, "~")
            Loop
            ' Fifty empty rows are added below the loaded data so the user has room to type new
            ' events.
            .Rows = .Rows + 50
        End With
    End Sub
    ''' <summary>
    ''' Sets out the five columns of the events grid. Column 0 has zero width and is never filled or
    ''' saved by the events code.
    ''' </summary>
    Private Sub setup_grdEvents()
        With grdEvents
            .DefaultFont = New System.Drawing.Font("Tahoma", 9)
            .DisplayFocusRect = False
            .ExtendLastCol = True
            .BorderStyle = 1
            .FixedRowColStyle = 0
            .Cols = 5
            ' ClearAll wipes the cells over the grid's current rows, which removes the previous
            ' student's entries before display_events reloads them.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0
            .Column(1).Width = 50
            .Column(2).Width = 75
            .Column(3).Width = 180
            .Column(4).Width = 60
            .Cell(0, 1).Text = "Year"
            .Cell(0, 2).Text = "Date"
            .Cell(0, 3).Text = "Event"
            .Cell(0, 4).Text = "Comment"
            .Column(1).Alignment = 10
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            ' Column 3 gets a different cell type from the others, and its ComboBox(3) list is
            ' filled by load_events_combo.
            .Column(3).CellType = 1
            .Column(4).CellType = 0
            ' A two-character limit keeps the Year entry short; the date limit of 10 fits a full
            ' dd/mm/yyyy form.
            .Column(1).MaxLength = 2
            .Column(2).MaxLength = 10
            .Column(3).MaxLength = 30

            Call load_events_combo()
        End With
    End Sub
    ''' <summary>
    ''' The stored list uses "|" after each item, so "Camp|Trip|" gives two entries. Text after the
    ''' last "|" is not added.
    ''' </summary>
    Private Sub load_events_combo()
        'Load the combo box with the possible list of events that FI tracks
        Dim s As String
        Dim i As Integer
        s = get_default("Events")
        grdEvents.ComboBox(3).Items.Clear()
        ' With no stored list, the combo is left empty after the Clear above, and the user is told
        ' how to add items.
        If s = "" Then
            MsgBox("Click on the '...' button to add events to the pulldown list")
            Exit Sub
        End If
        i = InStr(s, "|")
        Do While i > 0
            grdEvents.ComboBox(3).Items.Add(sLeft(s, i - 1))
            s = sRight(s, Len(s) - i)
            i = InStr(s, "|")
        Loop
    End Sub

    ''' <summary>
    ''' Rebuilds the events string from the grid when focus leaves it, in the same
    ''' year|date|event|comment~ form that display_events parses.
    ''' </summary>
    Private Sub grdEvents_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdEvents.Leave
        Dim i As Integer
        Dim s As String
        Dim sconcat As String 'String for comparison
        Dim oSave As WDABase
        'Find all  filled in lines and build them into a string for storage in results table .
        'Check to see if any changes to the initial state. If neb then no need to resave
        sconcat = ""
        With grdEvents
            For i = 1 To grdEvents.Rows - 1
                ' Year is the key field. A row with a blank Year is left out of the saved string
                ' even if its other cells have text, so that text is lost on reload.
                If .Cell(i, 1).Text <> "" Then
                    ' The checked date is written back into the cell before joining, so the grid
                    ' and the saved string show the same value.
                    .Cell(i, 2).Text = check_date(.Cell(i, 2).Text)    'Fixed date = correct format
                    s = .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & "|" & .Cell(i, 3).Text & "|" & .Cell(i, 4).Text & "~"
                    sconcat = sconcat & s
                End If
            Next i
        End With
        'Need to save results back to data collections if changes have been made
        If sdatain <> sconcat Then
            ' A save happens only when the rebuilt text differs from the sdatain snapshot.
            ' Retyping the same values, or tabbing through without edits, writes nothing.
            sDetails(52) = sconcat
            oSave = New WDABase
            ' save_student gets the student record number and a list of the columns to write, here
            ' the family name and Events.
            oSave.save_student(lStudentrec, "[Family name],[Events]")
            oSave.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Opens the popup on the current "Events" defaults so the user can edit the list.
    ''' </summary>
    Private Sub cmdAdd2Events_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd2Events.Click
        'Load the parameters
        frmFIPopup.sPurpose = "Events"
        frmFIPopup.sList = get_default("Events")
        frmFIPopup.setup()
        ' ShowDialog is modal, so the combo reload below runs only after the popup closes and
        ' picks up whatever list get_default then returns.
        frmFIPopup.ShowDialog()
        'Reload the combo box
        Call load_events_combo()

    End Sub
#End Region

#Region "Grid of results"
    ''' <summary>
    ''' Fills grdStar from sDetails(53), one row per "~"-ended record with up to nine "|"-split
    ''' fields in columns 1 to 9.
    ''' </summary>
    Private Sub display_star()
        Dim i As Integer
        Dim j As Integer
        Dim s As String
        Dim stemp As String

        stemp = sDetails(53)
        sdatain = stemp         'Keep track of the initial state of data. If unchanged then no need to update
        setup_grdStar()
        With grdStar
            .Rows = 1
            i = InStr(stemp, "~")
            Do While i > 0
                .Rows = .Rows + 1
                j = 0
                ' Adding a trailing "|" lets the inner loop pick up the last field, which has no
                ' separator of its own. "a|b~" becomes "a|b|" and fills columns 1 and 2.
                s = sLeft(stemp, i - 1) & "|"
                stemp = sRight(stemp, Len(stemp) - i)
                i = InStr(s, "|")
                ' j stops at Cols-1 (9), so any fields past the ninth are ignored rather than
                ' written past the grid's last column.
                Do While i > 0 And j < .Cols - 1
                    j = j + 1
                    .Cell(.Rows - 1, j).Text = sLeft(s, i - 1)
                    s = sRight(s, Len(s) - i)
                    i = InStr(s, "|")
                Loop
                i = InStr(stemp, "~")
            Loop
            ' Fifty blank rows follow the data for new entries, as in the events grid.
            .Rows = .Rows + 50
        End With
    End Sub
    ''' <summary>
    ''' Sets out the ten-column results grid. setup_grdStar must run before the parse in
    ''' display_star, because the parse relies on Cols being 10.
    ''' </summary>
    Private Sub setup_grdStar()
        With grdStar
            .DefaultFont = New System.Drawing.Font("Tahoma", 8)
            .DisplayFocusRect = False
            .ExtendLastCol = True
            .BorderStyle = 1
            .FixedRowColStyle = 0
            .Cols = 10
            ' Clearing the current rows removes the last student's results and the old headings
            ' before new ones are written.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0                'Hide the unique result row id
            .Column(1).Width = 60
            .Column(2).Width = 50
            .Column(3).Width = 200              'Description of result
            .Column(4).Width = 50
            .Column(5).Width = 50
            .Column(6).Width = 50
            .Column(7).Width = 50
            .Column(8).Width = 50
            .Column(9).Width = 50
            .Cell(0, 1).Text = "Calendar" & vbCrLf & "Year"
            .Cell(0, 1).WrapText = True
            .Cell(0, 2).Text = "Student" & vbCrLf & "Year"
            .Cell(0, 2).WrapText = True
            .Cell(0, 3).Text = "Course"
            .Cell(0, 4).Text = "Stndrds" & vbCrLf & "Taken"
            .Cell(0, 4).WrapText = True
            .Cell(0, 5).Text = "Stndrds" & vbCrLf & "Gained"
            .Cell(0, 5).WrapText = True
            .Cell(0, 6).Text = "Credits" & vbCrLf & "Taken"
            .Cell(0, 6).WrapText = True
            .Cell(0, 7).Text = "Credits" & vbCrLf & "Gained"
            .Cell(0, 7).WrapText = True
            .Cell(0, 8).Text = "Others" & vbCrLf & "Taken"
            .Cell(0, 8).WrapText = True
            .Cell(0, 9).Text = "Others" & vbCrLf & "Gained"
            .Cell(0, 9).WrapText = True

            ' The row is auto-fitted after all headings are set, so the two-line wrapped titles
            ' are shown in full.
            .Row(0).AutoFit()
            .Column(1).Alignment = 10
            .Column(2).Alignment = 10
            .Column(3).Alignment = 6
            .Column(4).Alignment = 10
            .Column(5).Alignment = 10
            .Column(6).Alignment = 10
            .Column(7).Alignment = 10
            .Column(8).Alignment = 10
            .Column(9).Alignment = 10
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .Column(3).CellType = 0
            .Column(4).CellType = 0
            .Column(5).CellType = 0
            .Column(6).CellType = 0
            .Column(7).CellType = 0
            .Column(8).CellType = 0
            .Column(9).CellType = 0

            ' Calendar year allows four characters, student year two, course 60, and each count
            ' two, so counts above 99 cannot be typed.
            .Column(1).MaxLength = 4
            .Column(2).MaxLength = 2
            .Column(3).MaxLength = 60
            .Column(4).MaxLength = 2
            .Column(5).MaxLength = 2
            .Column(6).MaxLength = 2
            .Column(7).MaxLength = 2
            .Column(8).MaxLength = 2
            .Column(9).MaxLength = 2
        End With
    End Sub

    ''' <summary>
    ''' Saving on LostFocus means edits are stored only once focus moves off the grid.
    ''' </summary>
    Private Sub grdStar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdStar.LostFocus
        'Find all  filled in lines and build them into a string for storage in results table .
        'Check to see if any changes to the initial state. If neb then no need to resave
        Call save_star()
    End Sub
    ''' <summary>
    ''' Joins each kept row's nine cells with "|" and ends the row with "~", matching what
    ''' display_star parses. Cells a, b and seven blanks give "a|b|||||||~".
    ''' </summary>
    Private Sub save_star()
        Dim i As Integer
        Dim j As Integer
        Dim sconcat As String 'String for comparison
        Dim oSave As WDABase 'Object for saving data

        'Find all  filled in lines and build them into a string for storage in Details table
        sconcat = ""
        With grdStar
            For i = 1 To .Rows - 1
                ' Rows with an empty Calendar Year are skipped entirely, whatever the other cells
                ' hold.
                If .Cell(i, 1).Text <> "" Then   '1 is the first mandatory field
                    For j = 1 To .Cols - 1
                        ' Any "|" typed in a cell becomes "/", so on reload it is not read as a
                        ' field separator that would shift later fields.
                        sconcat = sconcat & Replace(.Cell(i, j).Text, "|", "/") & "|"
                    Next j
                    ' The Mid statement replaces the trailing "|" added after column 9 with "~",
                    ' which ends the record.
                    Mid(sconcat, Len(sconcat), 1) = "~"
                End If
            Next i
        End With
        'Need to save results back to data collections if changes have been made
        If sDetails(53) <> sconcat Then
            ' The check is against sDetails(53) itself rather than sdatain, so it does not depend
            ' on which display routine ran last. The save writes the family name and Star columns.
            sDetails(53) = sconcat
            oSave = New WDABase
            oSave.save_student(lStudentrec, "[Family name],[Star]")
            oSave.Dispose()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Loads the results grid and then the gateway display; display_star sets sdatain before
    ''' display_gateway runs.
    ''' </summary>
    Private Sub display_work()
        Call display_star()
        Call display_gateway()

    End Sub
    ''' <summary>
    ''' iunitsource is a class-level value and is set to 1 immediately before star_import is called.
    ''' </summary>
    Private Sub cmdStar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStar.Click
        iunitsource = 1
        Call star_import()
    End Sub
End Class
