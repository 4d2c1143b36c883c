' Shows a student's achievements per school year (7 to 14) and in one combined grid, and saves
' edits back. Each year's achievements are kept in one sDetails slot as a packed string:
' "date|detail" entries, each ended by Chr(241). display_achievements first calls
' setup_achievements to clear and lay out the grids. It then unpacks each slot into its year grid
' and also into grdAllAchievements, tagged with the year. The Leave handlers on grids 7 to 11
' rebuild the packed string from their rows and compare it with the same sDetails slot. Only when
' it differs do they store it and call WDABase.save_student, so display_achievements must fill the
' slots and grids before any editing.
Option Strict Off
Option Explicit On

Imports FlexCell

Imports VB = Microsoft.VisualBasic
Partial Public Class frmFIStudents
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs at the start of every display_achievements call. Each year grid gets three columns:
    ''' column 0 hidden at width 0, date at 100 and detail at 400, with the last column stretched to
    ''' the grid's edge. Header text goes in row 0. Row counts are left to display_achievements,
    ''' which sets Rows after this returns.
    ''' </summary>
    Private Sub setup_achievements()
        With grdAchievements7
            ' The clear covers whatever size the grid had from the previous display, because it
            ' runs before Cols is reset.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            ' Column 0 carries no data. The parser fills only columns 1 and 2, and the Leave
            ' handlers read only those.
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Achievement Detail"
        End With

        ' Grids 8 to 14 get exactly the same layout as grid 7. A change to one block has to be
        ' copied to all of them for the years to look alike.
        With grdAchievements8
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Achievement Detail"
        End With

        With grdAchievements9
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Achievement Detail"
        End With

        With grdAchievements10
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Achievement Detail"
        End With

        With grdAchievements11
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Achievement Detail"
        End With

        With grdAchievements12
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Achievement Detail"
        End With

        With grdAchievements13
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Achievement Detail"
        End With


        With grdAchievements14
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Column(1).CellType = 0
            .Column(2).CellType = 0
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Achievement Detail"
        End With

        ' The combined grid has one more column than the year grids. A narrow Year column at 1
        ' pushes Date and Detail to columns 2 and 3.
        With grdAllAchievements
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 4
            .Column(0).Width = 0
            .Column(1).Width = 40
            .Column(2).Width = 100
            .Column(3).Width = 400
            .Column(1).Alignment = 10
            .ExtendLastCol = True
            .DisplayFocusRect = False
            .Cell(0, 1).Text = "Year"
            .Cell(0, 2).Text = "Date"
            .Cell(0, 3).Text = "Achievement Detail"
        End With
    End Sub
    ''' <summary>
    ''' Unpacks the eight year slots into their grids. The slot-to-grid pairs are 67→7, 76→8, 85→9,
    ''' 94→10, 103→11, 112→12, 121→13 and 197→14. Every accepted entry is also appended to
    ''' grdAllAchievements, so that grid lists year 7 entries first, then year 8, and so on.
    ''' </summary>
    Private Sub display_achievements()

        setup_achievements()
        ' Cutting every grid to its header row makes appends start at row 1. That is also the
        ' first row the Leave handlers scan.
        grdAchievements7.Rows = 1
        grdAchievements8.Rows = 1
        grdAchievements9.Rows = 1
        grdAchievements10.Rows = 1
        grdAchievements11.Rows = 1
        grdAchievements12.Rows = 1
        grdAchievements13.Rows = 1
        grdAchievements14.Rows = 1
        grdAllAchievements.Rows = 1

        Dim work_ As String
        Dim ix_ As Integer
        Dim popup_string_ As String

        ' An empty slot skips parsing. The grid then holds only its header plus the blank rows
        ' added after the loop.
        work_ = sDetails(67)
        If work_ <> "" Then
            ' InStr gives the 1-based position of the first Chr(241). The entry before it is
            ' therefore ix_ - 1 characters long, and Len(work_) - ix_ characters follow it. For
            ' example, a 20-character entry followed by Chr(241) gives ix_ = 21. Text after the
            ' last Chr(241) is never shown, because the loop stops once InStr returns 0.
            ix_ = InStr(work_, Chr(241))
            Do While ix_ > 0
                popup_string_ = sLeft(work_, ix_ - 1)
                work_ = sRight(work_, Len(work_) - ix_)
                ' ix_ is reused here to hold the position of the first "|". A detail that contains
                ' its own "|" therefore stays whole in the detail column. An entry with no "|" is
                ' dropped without notice.
                ix_ = InStr(popup_string_, "|")
                If ix_ > 0 Then
                    grdAchievements7.Rows = grdAchievements7.Rows + 1
                    grdAchievements7.Cell(grdAchievements7.Rows - 1, 1).Text = sLeft(popup_string_, ix_ - 1)
                    grdAchievements7.Cell(grdAchievements7.Rows - 1, 2).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                    grdAllAchievements.Rows = grdAllAchievements.Rows + 1
                    ' The year tag is written as text and is the only thing that tells
                    ' combined-grid rows from different years apart.
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 1).Text = "7"
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 2).Text = sLeft(popup_string_, ix_ - 1)
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 3).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                End If
                ' ix_ must be recomputed against work_ here. Otherwise the loop would carry on
                ' with the "|" position from the entry just parsed.
                ix_ = InStr(work_, Chr(241))
            Loop
        End If
        ' Ten blank rows give the user room to type new achievements. The Leave handler skips rows
        ' with an empty detail, so unused blank rows are never saved. The combined grid gets no
        ' padding.
        grdAchievements7.Rows = grdAchievements7.Rows + 10


        ' Year 8 parsing matches year 7 except for slot 76 and tag "8". Slots for years 7 to 13
        ' rise in steps of 9.
        work_ = sDetails(76)
        If work_ <> "" Then
            ix_ = InStr(work_, Chr(241))
            Do While ix_ > 0
                popup_string_ = sLeft(work_, ix_ - 1)
                work_ = sRight(work_, Len(work_) - ix_)
                ix_ = InStr(popup_string_, "|")
                If ix_ > 0 Then
                    grdAchievements8.Rows = grdAchievements8.Rows + 1
                    grdAchievements8.Cell(grdAchievements8.Rows - 1, 1).Text = sLeft(popup_string_, ix_ - 1)
                    grdAchievements8.Cell(grdAchievements8.Rows - 1, 2).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                    grdAllAchievements.Rows = grdAllAchievements.Rows + 1
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 1).Text = "8"
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 2).Text = sLeft(popup_string_, ix_ - 1)
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 3).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                End If
                ix_ = InStr(work_, Chr(241))
            Loop
        End If
        grdAchievements8.Rows = grdAchievements8.Rows + 10

        ' Year 9 reads slot 85 and tags combined rows "9".
        work_ = sDetails(85)
        If work_ <> "" Then
            ix_ = InStr(work_, Chr(241))
            Do While ix_ > 0
                popup_string_ = sLeft(work_, ix_ - 1)
                work_ = sRight(work_, Len(work_) - ix_)
                ix_ = InStr(popup_string_, "|")
                If ix_ > 0 Then
                    grdAchievements9.Rows = grdAchievements9.Rows + 1
                    grdAchievements9.Cell(grdAchievements9.Rows - 1, 1).Text = sLeft(popup_string_, ix_ - 1)
                    grdAchievements9.Cell(grdAchievements9.Rows - 1, 2).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                    grdAllAchievements.Rows = grdAllAchievements.Rows + 1
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 1).Text = "9"
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 2).Text = sLeft(popup_string_, ix_ - 1)
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 3).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                End If
                ix_ = InStr(work_, Chr(241))
            Loop
        End If
        grdAchievements9.Rows = grdAchievements9.Rows + 10

        ' Year 10 reads slot 94 and tags combined rows "10".
        work_ = sDetails(94)
        If work_ <> "" Then
            ix_ = InStr(work_, Chr(241))
            Do While ix_ > 0
                popup_string_ = sLeft(work_, ix_ - 1)
                work_ = sRight(work_, Len(work_) - ix_)
                ix_ = InStr(popup_string_, "|")
                If ix_ > 0 Then
                    grdAchievements10.Rows = grdAchievements10.Rows + 1
                    grdAchievements10.Cell(grdAchievements10.Rows - 1, 1).Text = sLeft(popup_string_, ix_ - 1)
                    grdAchievements10.Cell(grdAchievements10.Rows - 1, 2).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                    grdAllAchievements.Rows = grdAllAchievements.Rows + 1
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 1).Text = "10"
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 2).Text = sLeft(popup_string_, ix_ - 1)
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 3).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                End If
                ix_ = InStr(work_, Chr(241))
            Loop
        End If
        grdAchievements10.Rows = grdAchievements10.Rows + 10

        ' Year 11 reads slot 103 and tags combined rows "11".
        work_ = sDetails(103)
        If work_ <> "" Then
            ix_ = InStr(work_, Chr(241))
            Do While ix_ > 0
                popup_string_ = sLeft(work_, ix_ - 1)
                work_ = sRight(work_, Len(work_) - ix_)
                ix_ = InStr(popup_string_, "|")
                If ix_ > 0 Then
                    grdAchievements11.Rows = grdAchievements11.Rows + 1
                    grdAchievements11.Cell(grdAchievements11.Rows - 1, 1).Text = sLeft(popup_string_, ix_ - 1)
                    grdAchievements11.Cell(grdAchievements11.Rows - 1, 2).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                    grdAllAchievements.Rows = grdAllAchievements.Rows + 1
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 1).Text = "11"
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 2).Text = sLeft(popup_string_, ix_ - 1)
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 3).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                End If
                ix_ = InStr(work_, Chr(241))
            Loop
        End If
        grdAchievements11.Rows = grdAchievements11.Rows + 10


        ' Year 12 reads slot 112 and tags combined rows "12".
        work_ = sDetails(112)
        If work_ <> "" Then
            ix_ = InStr(work_, Chr(241))
            Do While ix_ > 0
                popup_string_ = sLeft(work_, ix_ - 1)
                work_ = sRight(work_, Len(work_) - ix_)
                ix_ = InStr(popup_string_, "|")
                If ix_ > 0 Then
                    grdAchievements12.Rows = grdAchievements12.Rows + 1
                    grdAchievements12.Cell(grdAchievements12.Rows - 1, 1).Text = sLeft(popup_string_, ix_ - 1)
                    grdAchievements12.Cell(grdAchievements12.Rows - 1, 2).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                    grdAllAchievements.Rows = grdAllAchievements.Rows + 1
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 1).Text = "12"
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 2).Text = sLeft(popup_string_, ix_ - 1)
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 3).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                End If
                ix_ = InStr(work_, Chr(241))
            Loop
        End If
        grdAchievements12.Rows = grdAchievements12.Rows + 10


        ' Year 13 reads slot 121 and tags combined rows "13".
        work_ = sDetails(121)
        If work_ <> "" Then
            ix_ = InStr(work_, Chr(241))
            Do While ix_ > 0
                popup_string_ = sLeft(work_, ix_ - 1)
                work_ = sRight(work_, Len(work_) - ix_)
                ix_ = InStr(popup_string_, "|")
                If ix_ > 0 Then
                    grdAchievements13.Rows = grdAchievements13.Rows + 1
                    grdAchievements13.Cell(grdAchievements13.Rows - 1, 1).Text = sLeft(popup_string_, ix_ - 1)
                    grdAchievements13.Cell(grdAchievements13.Rows - 1, 2).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                    grdAllAchievements.Rows = grdAllAchievements.Rows + 1
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 1).Text = "13"
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 2).Text = sLeft(popup_string_, ix_ - 1)
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 3).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                End If
                ix_ = InStr(work_, Chr(241))
            Loop
        End If
        grdAchievements13.Rows = grdAchievements13.Rows + 10


        ' Year 14 reads slot 197, which breaks the step-of-9 pattern of the earlier years.
        ' Combined rows are tagged "14".
        work_ = sDetails(197)
        If work_ <> "" Then
            ix_ = InStr(work_, Chr(241))
            Do While ix_ > 0
                popup_string_ = sLeft(work_, ix_ - 1)
                work_ = sRight(work_, Len(work_) - ix_)
                ix_ = InStr(popup_string_, "|")
                If ix_ > 0 Then
                    grdAchievements14.Rows = grdAchievements14.Rows + 1
                    grdAchievements14.Cell(grdAchievements14.Rows - 1, 1).Text = sLeft(popup_string_, ix_ - 1)
                    grdAchievements14.Cell(grdAchievements14.Rows - 1, 2).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                    grdAllAchievements.Rows = grdAllAchievements.Rows + 1
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 1).Text = "14"
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 2).Text = sLeft(popup_string_, ix_ - 1)
                    grdAllAchievements.Cell(grdAllAchievements.Rows - 1, 3).Text = sRight(popup_string_, Len(popup_string_) - ix_)

                End If
                ix_ = InStr(work_, Chr(241))
            Loop
        End If
        ' The last year grid gets the same ten blank rows, which keeps the combined grid's row
        ' count equal to the number of parsed entries.
        grdAchievements14.Rows = grdAchievements14.Rows + 10

    End Sub
    ''' <summary>
    ''' Rebuilds the year 7 packed string when focus leaves the grid, in the same "date|detail" +
    ''' Chr(241) form that display_achievements parses. A row counts only if its detail is
    ''' non-empty, so a date typed without a detail is discarded. For example, a row with an empty
    ''' date and detail "Chess" gets today's date in dd/MM/yyyy form. It then adds that date,
    ''' "|Chess" and Chr(241) to the string.
    ''' </summary>
    Private Sub grdAchievements7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles grdAchievements7.Leave
        Dim x As Integer
        Dim work_string As String
        Dim read As WDABase
        With grdAchievements7
            work_string = ""
            For x = 1 To .Rows - 1
                If .Cell(x, 2).Text <> "" Then
                    If .Cell(x, 1).Text = "" Then
                        ' The default date is written into the cell before check_date runs. The
                        ' stamped date therefore goes through the same check as typed dates.
                        .Cell(x, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    ' check_date's result replaces the cell text, so the grid shows exactly the
                    ' value that goes into the saved string.
                    .Cell(x, 1).Text = check_date(.Cell(x, 1).Text)
                    work_string = work_string & .Cell(x, 1).Text & "|" & .Cell(x, 2).Text & Chr(241)
                End If
            Next x
        End With
        ' Writing to the database only when the rebuilt string differs avoids a save on every
        ' focus change. A difference can come from user edits, from a filled-in default date, from
        ' check_date rewriting a date, or from dropped malformed entries.
        If sDetails(67) <> work_string Then
            ' The slot is updated before the save. A later Leave with no further edits then finds
            ' the strings equal and does not save again.
            sDetails(67) = work_string
            read = New WDABase
            ' The record is identified by lStudentrec. The field list names the family name column
            ' together with the year 7 achievements column.
            read.save_student(lStudentrec, "[Family name],[Achievements7]")
            ' A fresh WDABase is created and disposed for each save rather than kept on the form.
            read.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The year 8 handler works like the year 7 one, but uses slot 76 and the Achievements8 column.
    ''' </summary>
    Private Sub grdAchievements8_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles grdAchievements8.Leave
        Dim x As Integer
        Dim work_string As String
        Dim read As WDABase
        With grdAchievements8
            work_string = ""
            For x = 1 To .Rows - 1
                If .Cell(x, 2).Text <> "" Then
                    If .Cell(x, 1).Text = "" Then
                        .Cell(x, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    .Cell(x, 1).Text = check_date(.Cell(x, 1).Text)
                    work_string = work_string & .Cell(x, 1).Text & "|" & .Cell(x, 2).Text & Chr(241)
                End If
            Next x
        End With
        ' Saves only when the rebuilt year 8 string differs from slot 76, and stores it there
        ' first so the next Leave compares against the new value.
        If sDetails(76) <> work_string Then
            sDetails(76) = work_string
            read = New WDABase
            read.save_student(lStudentrec, "[Family name],[Achievements8]")
            read.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The year 9 handler works like the year 7 one, but uses slot 85 and the Achievements9 column.
    ''' </summary>
    Private Sub grdAchievements9_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles grdAchievements9.Leave
        Dim x As Integer
        Dim work_string As String
        Dim read As WDABase
        With grdAchievements9
            work_string = ""
            For x = 1 To .Rows - 1
                If .Cell(x, 2).Text <> "" Then
                    If .Cell(x, 1).Text = "" Then
                        .Cell(x, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    .Cell(x, 1).Text = check_date(.Cell(x, 1).Text)
                    work_string = work_string & .Cell(x, 1).Text & "|" & .Cell(x, 2).Text & Chr(241)
                End If
            Next x
        End With
        ' Saves only when the rebuilt year 9 string differs from slot 85, and stores it there
        ' first so the next Leave compares against the new value.
        If sDetails(85) <> work_string Then
            sDetails(85) = work_string
            read = New WDABase
            read.save_student(lStudentrec, "[Family name],[Achievements9]")
            read.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The year 10 handler works like the year 7 one, but uses slot 94 and the Achievements10
    ''' column.
    ''' </summary>
    Private Sub grdAchievements10_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles grdAchievements10.Leave
        Dim x As Integer
        Dim work_string As String
        Dim read As WDABase
        With grdAchievements10
            work_string = ""
            For x = 1 To .Rows - 1
                If .Cell(x, 2).Text <> "" Then
                    If .Cell(x, 1).Text = "" Then
                        .Cell(x, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    .Cell(x, 1).Text = check_date(.Cell(x, 1).Text)
                    work_string = work_string & .Cell(x, 1).Text & "|" & .Cell(x, 2).Text & Chr(241)
                End If
            Next x
        End With
        ' Saves only when the rebuilt year 10 string differs from slot 94, and stores it there
        ' first so the next Leave compares against the new value.
        If sDetails(94) <> work_string Then
            sDetails(94) = work_string
            read = New WDABase
            read.save_student(lStudentrec, "[Family name],[Achievements10]")
            read.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The year 11 handler works like the year 7 one, but uses slot 103 and the Achievements11
    ''' column.
    ''' </summary>
    Private Sub grdAchievements11_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles grdAchievements11.Leave
        Dim x As Integer
        Dim work_string As String
        Dim read As WDABase
        With grdAchievements11
            work_string = ""
            For x = 1 To .Rows - 1
                If .Cell(x, 2).Text <> "" Then
                    If .Cell(x, 1).Text = "" Then
                        .Cell(x, 1).Text = Format(Today, "dd/MM/yyyy")
                    End If
                    .Cell(x, 1).Text = check_date(.Cell(x, 1).Text)
                    work_string = work_string & .Cell(x, 1).Text & "|" & .Cell(x, 2).Text & Chr(241)
                End If
            Next x
        End With
        ' Saves only when the rebuilt year 11 string differs from slot 103, and stores it there
        ' first so the next Leave compares against the new value.
        If sDetails(103) <> work_string Then
            sDetails(103) = work_string
            read = New WDABase
            read.save_student(lStudentrec, "[Family name],[Achievements11]")
            read.Dispose()
        End If
    End Sub

End Class
