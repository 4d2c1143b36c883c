' Imports a student's course progress from yearly Access database files, and keeps two gateway
' grids in step with a delimited string held in sDetails(54). star_import opens one file per
' calendar year and gathers the student's courses, their titles and their unit and assessment
' tallies. It then either writes the tallies to grdStar and saves them, or, when iunitsource is 2,
' appends units not yet listed to grdUnits. display_gateway has setup_grdGateway format both
' gateway grids, then parses sDetails(54) into them; save_gateway rebuilds the same string
' whenever either grid loses focus and writes the student record only if the string changed.
' cmdGateway sets iunitsource to 1 before calling gateway_import.
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    'Gateway Processing

    Private Sub star_import()
        ' Course rows are held from index 1 upward; row 0 is never used. The array is enlarged
        ' when a yearly file brings more courses than it holds.
        Dim hldr(20, 10) As String
        ' i serves three purposes in turn: the prompt answer, then the calendar year of the file
        ' being read, then the grdStar row index.
        Dim rows, i, j, k As Integer
        Dim sstarfile As String
        Dim ok As Boolean = False

        ' Source 2 skips the confirmation; 6 is the value of vbYes, so the import goes ahead as if
        ' the user had agreed.
        If iunitsource = 2 Then
            i = 6 ' Answer yes
        Else
            i = MsgBox("This process will retrieve all Star details relating to this student from Hartwell's Star package" & Chr(13) _
            & "Any existing entries below will be replaced / updated" & Chr(13) & Chr(13) & "Do you wish to proceed?", MsgBoxStyle.YesNo)
        End If
        If i = vbYes Then
            rows = 0
            ' Erase followed by ReDim restores a blank 21 by 11 array, so each run starts with no
            ' rows.
            Erase hldr
            ReDim hldr(20, 10)
            Cursor.Current = Cursors.WaitCursor
            Dim ds, dr As DataTable
            Dim da As OleDb.OleDbDataAdapter
            Dim comm As OleDb.OleDbCommand
            Dim sqlchar As String
            Dim ascol As Integer
            Dim qualcred, qualattd, loecred, loeattd, assattd, avail As Integer
            ' Looks for one file per year, named star<year>.mdb in sStarPath, from 2006 through
            ' the current year; Dir returns an empty string for a year with no file, so that year
            ' is skipped.
            For i = 2006 To Val(Year(Today))
                ' ascol records the last row filled before this year, so the title and unit loops
                ' below touch only this year's courses. It is reused as a loop counter further
                ' down; that does no harm, because the For bounds are fixed when each loop starts
                ' and ascol is reset at the top of every year.
                ascol = rows
                If FileSystem.Dir(sStarPath & "\star" & i.ToString & ".mdb") <> "" Then
                    sstarfile = sStarPath & "\star" & i.ToString & ".mdb"
                    Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sstarfile & ";Jet OLEDB:database Password=STAR_DB_PASSWORD;")
                    sqlchar = "Select [Course ID] from [Student Courses] where [Student ID] = ?"
                    comm = New OleDb.OleDbCommand(sqlchar, cn)
                    comm.CommandType = CommandType.Text
                    ' The student ID is taken from sDetails(1) and passed as a number through Val.
                    comm.Parameters.AddWithValue("?", Val(sDetails(1)))
                    da = New OleDb.OleDbDataAdapter(comm)
                    ds = New DataTable
                    da.Fill(ds)
                    If ds.Rows.Count > 0 Then
                        ' Grows the array before the loop so that every index up to rows plus the
                        ' new course count fits; grow_rows is given that required upper bound.
                        If rows + ds.Rows.Count > UBound(hldr, 1) Then hldr = grow_rows(hldr, rows + ds.Rows.Count)
                        For j = 0 To ds.Rows.Count - 1
                            rows = rows + 1
                            hldr(rows, 1) = i.ToString
                            ' Student year is the form's year minus the current year plus the
                            ' file's year: with txtYear at 11 and a file two years older than
                            ' today, this gives 9.
                            hldr(rows, 2) = (Val(txtYear.Text) - Val(Year(Today)) + i).ToString
                            ' Column 0 holds the course ID, which is the key for the title, unit
                            ' and assessment queries below.
                            hldr(rows, 0) = ds.Rows(j).Item(0).ToString
                        Next
                    End If
                    ds.Dispose()
                    comm.Dispose()
                    For j = ascol + 1 To rows
                        sqlchar = "Select [Title] from [Courses] where [Code] = ?"
                        comm = New OleDb.OleDbCommand(sqlchar, cn)
                        comm.CommandType = CommandType.Text
                        comm.Parameters.AddWithValue("?", hldr(j, 0))
                        da = New OleDb.OleDbDataAdapter(comm)
                        dr = New DataTable
                        da.Fill(dr)
                        ' A course with no matching title keeps column 3 unset.
                        If dr.Rows.Count > 0 Then
                            hldr(j, 3) = CStr(dr.Rows(0).Item(0))
                        End If
                        dr.Dispose()
                        comm.Dispose()
                    Next
                    For j = ascol + 1 To rows
                        ' The tallies are reset for each course, so every row gets counts for its
                        ' own course only.
                        avail = 0
                        loeattd = 0
                        qualcred = 0
                        qualattd = 0
                        loecred = 0
                        assattd = 0
                        sqlchar = "Select [Code], [Credits], [Level], [Domain], [Title] from [Course Units] where [Course ID] = ?"
                        comm = New OleDb.OleDbCommand(sqlchar, cn)
                        comm.CommandType = CommandType.Text
                        comm.Parameters.AddWithValue("?", hldr(j, 0))
                        da = New OleDb.OleDbDataAdapter(comm)
                        ds = New DataTable
                        da.Fill(ds)
                        If ds.Rows.Count > 0 Then
                            ' Every unit counts as taken (loeattd) and adds its credits to
                            ' qualcred, whether or not it has a result; Val of "" & value turns a
                            ' null credit into 0.
                            For ascol = 0 To ds.Rows.Count - 1
                                loeattd = loeattd + 1
                                qualcred = qualcred + Val("" & ds.Rows(ascol).Item(1))
                                Dim command As New OleDb.OleDbCommand("Select [Result] from [Results] where [Code] = ? and [Student ID] = ?", cn)
                                command.CommandType = CommandType.Text
                                command.Parameters.AddWithValue("?", ds.Rows(ascol).Item(0).ToString)
                                command.Parameters.AddWithValue("?", Val(sDetails(1)))
                                Dim adapter As New OleDb.OleDbDataAdapter(command)
                                Dim data As New DataTable
                                adapter.Fill(data)
                                ' Only a result of A or M counts as passed, adding to qualattd and
                                ' to loecred. For example, three 5-credit units with results A, M
                                ' and none give loeattd 3, qualcred 15, qualattd 2 and loecred 10.
                                If data.Rows.Count > 0 AndAlso ("" & data.Rows(0).Item(0) = "A" _
                                    Or "" & data.Rows(0).Item(0) = "M") Then
                                    qualattd = qualattd + 1
                                    loecred = loecred + Val("" & ds.Rows(ascol).Item(1))
                                End If
                                ' In source 2, a unit whose code already appears in column 3 of
                                ' grdUnits (searched from row 1) is left as it is, even if its
                                ' stored result differs.
                                If iunitsource = 2 Then
                                    With grdUnits
                                        ok = False
                                        For k = 1 To .Rows - 1
                                            If .Cell(k, 3).Text = ds.Rows(ascol).Item(0).ToString Then
                                                ok = True
                                                Exit For
                                            End If
                                        Next
                                        If ok = False Then
                                            ' A new unit is appended as the last row, with year,
                                            ' code, level, credits, result and domain; its credits
                                            ' gained (column 7) are filled in only for A or M.
                                            .Rows = .Rows + 1
                                            .Cell(.Rows - 1, 2).Text = i.ToString
                                            .Cell(.Rows - 1, 3).Text = ("" & ds.Rows(ascol).Item(0)).ToString
                                            .Cell(.Rows - 1, 4).Text = ("" & ds.Rows(ascol).Item(2)).ToString
                                            .Cell(.Rows - 1, 5).Text = ("" & ds.Rows(ascol).Item(1)).ToString
                                            If data.Rows.Count > 0 Then
                                                .Cell(.Rows - 1, 6).Text = ("" & data.Rows(0).Item(0)).ToString
                                                If "" & data.Rows(0).Item(0) = "A" _
                                                    Or "" & data.Rows(0).Item(0) = "M" Then
                                                    .Cell(.Rows - 1, 7).Text = "" & ds.Rows(ascol).Item(1).ToString
                                                End If
                                            End If
                                            ' Every row imported this way gets "I" in column 8.
                                            .Cell(.Rows - 1, 8).Text = "I"
                                            .Cell(.Rows - 1, 9).Text = "" & ds.Rows(ascol).Item(3)
                                            .Cell(.Rows - 1, 10).Text = "" & ds.Rows(ascol).Item(4)
                                        End If
                                    End With
                                End If
                                data.Dispose()
                                adapter.Dispose()
                                command.Dispose()
                            Next
                        End If
                        ds.Dispose()
                        comm.Dispose()
                        ' Only source 1 counts assessments and stores the tallies in hldr; in
                        ' source 2, columns 4 to 9 stay empty and nothing is written to grdStar.
                        If iunitsource = 1 Then
                            sqlchar = "Select [Certificate], [Abbreviation] from [Course Assessments] where [Course ID] = ?"
                            comm = New OleDb.OleDbCommand(sqlchar, cn)
                            comm.CommandType = CommandType.Text
                            comm.Parameters.AddWithValue("?", hldr(j, 0))
                            da = New OleDb.OleDbDataAdapter(comm)
                            dr = New DataTable
                            da.Fill(dr)
                            If dr.Rows.Count > 0 Then
                                For ascol = 0 To dr.Rows.Count - 1
                                    avail = avail + 1
                                    Dim command As New OleDb.OleDbCommand("Select [Result] from [Results] where [Code] = ? and [Student ID] = ?", cn)
                                    command.CommandType = CommandType.Text
                                    ' An assessment's result is looked up by its Abbreviation used
                                    ' as the Results code; avail counts every assessment, and
                                    ' assattd counts those whose result is "Y".
                                    command.Parameters.AddWithValue("?", dr.Rows(ascol).Item(1).ToString)
                                    command.Parameters.AddWithValue("?", Val(sDetails(1)))
                                    Dim adapter As New OleDb.OleDbDataAdapter(command)
                                    Dim data As New DataTable
                                    adapter.Fill(data)
                                    If data.Rows.Count > 0 AndAlso "" & data.Rows(0).Item(0) = "Y" Then
                                        assattd = assattd + 1
                                    End If
                                    data.Dispose()
                                    adapter.Dispose()
                                    command.Dispose()
                                Next
                            End If
                            dr.Dispose()
                            comm.Dispose()
                            ' Column order in hldr: 4 units taken, 5 units passed, 6 credits
                            ' available, 7 credits gained, 8 assessments available, 9 assessments
                            ' achieved.
                            hldr(j, 4) = loeattd.ToString
                            hldr(j, 5) = qualattd.ToString
                            hldr(j, 6) = qualcred.ToString
                            hldr(j, 7) = loecred.ToString
                            hldr(j, 8) = avail.ToString
                            hldr(j, 9) = assattd.ToString
                        End If
                    Next
                    ' The connection is closed once per year file; the adapters open it themselves
                    ' while filling.
                    cn.Close()
                    cn.Dispose()
                End If
            Next
            If iunitsource = 1 Then
                ' setup_grdStar resets the grid before the rows are copied, and a grid row is
                ' added only when the existing rows run out.
                setup_grdStar()
                With grdStar
                    For i = 1 To rows
                        If .Rows < i + 1 Then .Rows = .Rows + 1
                        .Cell(i, 1).Text = hldr(i, 1)
                        .Cell(i, 2).Text = hldr(i, 2)
                        .Cell(i, 3).Text = hldr(i, 3)
                        .Cell(i, 4).Text = hldr(i, 4)
                        .Cell(i, 5).Text = hldr(i, 5)
                        .Cell(i, 6).Text = hldr(i, 6)
                        .Cell(i, 7).Text = hldr(i, 7)
                        .Cell(i, 8).Text = hldr(i, 8)
                        .Cell(i, 9).Text = hldr(i, 9)
                    Next
                    ' Leaves 20 blank rows beneath the imported ones.
                    .Rows = .Rows + 20
                End With
                ' Persists grdStar straight after the import.
                save_star()
            End If
        End If
        ' Restores the cursor on both paths, including when the user declines.
        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub display_gateway()
        ' used to populate the gateways grid
        Dim i, j As Integer
        Dim hldr, hldr1, work As String
        ' The stored string holds the gateway records, then Chr(241), then the course records;
        ' each record ends with "~" and its fields are separated by "|".
        hldr = sDetails(54)
        j = InStr(hldr, Chr(241)) ' find course information
        work = ""
        If j > 0 Then
            ' work receives the text after the separator and hldr keeps the text before it; with
            ' no separator, work stays empty.
            work = sRight(hldr, Len(hldr) - j)
            hldr = sLeft(hldr, j - 1)
        End If
        setup_grdGateway()
        With grdGateway
            .Rows = 1
            j = InStr(hldr, "~")
            While j > 0
                .Rows = .Rows + 1
                i = 0
                ' Appending "|" terminates the last field, so the inner loop picks it up as well.
                hldr1 = sLeft(hldr, j - 1) & "|"
                hldr = sRight(hldr, Len(hldr) - j)
                j = InStr(hldr1, "|")
                ' Fields fill columns from 1 upward; any beyond the last column are dropped, and
                ' any text after the final "~" is ignored.
                While j > 0 And i < .Cols - 1
                    i = i + 1
                    .Cell(.Rows - 1, i).Text = sLeft(hldr1, j - 1)
                    hldr1 = sRight(hldr1, Len(hldr1) - j)
                    j = InStr(hldr1, "|")
                End While
                j = InStr(hldr, "~")
            End While
            ' Adds 50 blank rows for entering new records.
            .Rows = .Rows + 50
        End With
        hldr = work
        ' With no course part, grdGWCourses keeps only the cleared state left by setup_grdGateway.
        If hldr = "" Then Exit Sub
        With grdGWCourses
            .Rows = 1
            j = InStr(hldr, "~")
            While j > 0
                .Rows = .Rows + 1
                i = 0
                hldr1 = sLeft(hldr, j - 1) & "|"
                hldr = sRight(hldr, Len(hldr) - j)
                j = InStr(hldr1, "|")
                While j > 0 And i < .Cols - 1
                    i = i + 1
                    .Cell(.Rows - 1, i).Text = sLeft(hldr1, j - 1)
                    hldr1 = sRight(hldr1, Len(hldr1) - j)
                    j = InStr(hldr1, "|")
                End While
                j = InStr(hldr, "~")
            End While
            .Rows = .Rows + 50
        End With
    End Sub

    ''' <summary>
    ''' Formats both gateway grids: column 0 is hidden at zero width, existing cells are cleared
    ''' before the headers are written, and column MaxLength values limit what can be typed.
    ''' </summary>
    Private Sub setup_grdGateway()
        With grdGateway
            .DefaultFont = New Font("Tahoma", 8)
            .DisplayFocusRect = False
            .ExtendLastCol = True
            .BorderStyle = FlexCell.BorderStyleEnum.FixedSingle
            .FixedRowColStyle = FlexCell.FixedRowColStyleEnum.Flat
            .Cols = 9
            ' Clearing runs over the current row count before any rows are set, so old content
            ' from an earlier student is removed.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 50
            .Column(3).Width = 200
            .Column(4).Width = 100
            .Column(5).Width = 50
            .Column(6).Width = 50
            .Column(7).Width = 50
            .Column(8).Width = 50
            .Cell(0, 1).Text = "Calendar" & Chr(13) & Chr(10) & "Year"
            .Cell(0, 1).WrapText = True
            .Cell(0, 2).Text = "Student" & Chr(13) & Chr(10) & "Year"
            .Cell(0, 2).WrapText = True
            .Cell(0, 3).Text = "Placement"
            .Cell(0, 4).Text = "Area"
            .Cell(0, 5).Text = "Stndrds" & Chr(13) & Chr(10) & "Taken"
            .Cell(0, 5).WrapText = True
            .Cell(0, 6).Text = "Stndrds" & Chr(13) & Chr(10) & "Gained"
            .Cell(0, 6).WrapText = True
            .Cell(0, 7).Text = "Credits" & Chr(13) & Chr(10) & "Taken"
            .Cell(0, 7).WrapText = True
            .Cell(0, 8).Text = "Credits" & Chr(13) & Chr(10) & "Gained"
            .Cell(0, 8).WrapText = True
            .Row(0).AutoFit()
            .Column(1).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(2).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(3).Alignment = FlexCell.AlignmentEnum.LeftMiddle
            .Column(4).Alignment = FlexCell.AlignmentEnum.LeftMiddle
            .Column(5).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(6).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(7).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(8).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(6).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(7).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(8).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(1).MaxLength = 4
            .Column(2).MaxLength = 2
            .Column(3).MaxLength = 60
            .Column(4).MaxLength = 60
            .Column(5).MaxLength = 2
            .Column(6).MaxLength = 2
            .Column(7).MaxLength = 2
            .Column(8).MaxLength = 2
        End With
        With grdGWCourses
            .DefaultFont = New Font("Tahoma", 8)
            .DisplayFocusRect = False
            .ExtendLastCol = True
            .BorderStyle = FlexCell.BorderStyleEnum.FixedSingle
            .FixedRowColStyle = FlexCell.FixedRowColStyleEnum.Flat
            .Cols = 10
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Column(0).Width = 0
            .Column(1).Width = 60
            .Column(2).Width = 50
            .Column(3).Width = 200
            .Column(4).Width = 50
            .Column(5).Width = 50
            .Column(6).Width = 50
            .Column(7).Width = 50
            .Column(8).Width = 50
            .Column(9).Width = 50
            .Cell(0, 1).Text = "Calendar" & Chr(13) & Chr(10) & "Year"
            .Cell(0, 1).WrapText = True
            .Cell(0, 2).Text = "Student" & Chr(13) & Chr(10) & "Year"
            .Cell(0, 2).WrapText = True
            .Cell(0, 3).Text = "Course"
            .Cell(0, 4).Text = "Stndrds" & Chr(13) & Chr(10) & "Taken"
            .Cell(0, 4).WrapText = True
            .Cell(0, 5).Text = "Stndrds" & Chr(13) & Chr(10) & "Gained"
            .Cell(0, 5).WrapText = True
            .Cell(0, 6).Text = "Credits" & Chr(13) & Chr(10) & "Taken"
            .Cell(0, 6).WrapText = True
            .Cell(0, 7).Text = "Credits" & Chr(13) & Chr(10) & "Gained"
            .Cell(0, 7).WrapText = True
            .Cell(0, 8).Text = "Others" & Chr(13) & Chr(10) & "Taken"
            .Cell(0, 8).WrapText = True
            .Cell(0, 9).Text = "Others" & Chr(13) & Chr(10) & "Gained"
            .Cell(0, 9).WrapText = True
            .Row(0).AutoFit()
            .Column(1).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(2).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(3).Alignment = FlexCell.AlignmentEnum.LeftMiddle
            .Column(4).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(5).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(6).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(7).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(8).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(9).Alignment = FlexCell.AlignmentEnum.CenterMiddle
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(3).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(4).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(5).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(6).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(7).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(8).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(9).CellType = FlexCell.CellTypeEnum.TextBox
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
    ''' Leaving either grid saves at once, so edits are stored without an explicit save action.
    ''' </summary>
    Private Sub grdGateway_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGateway.Leave
        save_gateway()
    End Sub

    Private Sub grdGWCourses_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGWCourses.Leave
        save_gateway()
    End Sub

    Private Sub save_gateway()
        'saves gateway information to students table (field 55)
        Dim hldr As String
        Dim i, j As Integer
        hldr = ""
        With grdGateway
            For i = 1 To .Rows - 1
                ' Rows with an empty first column are skipped, so the blank padding rows are never
                ' stored.
                If .Cell(i, 1).Text <> "" Then
                    For j = 1 To .Cols - 1
                        ' "|" inside a cell becomes "/", so that cell text cannot split into extra
                        ' fields when display_gateway reads the string back.
                        hldr = hldr & Replace(.Cell(i, j).Text, "|", "/") & "|"
                    Next
                    ' The Mid statement overwrites the row's final "|" with "~". For example, a
                    ' row 2010, 10, Shop, Retail with four empty columns becomes
                    ' "2010|10|Shop|Retail||||~".
                    Mid(hldr, Len(hldr), 1) = "~"
                End If
            Next
        End With
        ' The separator is always written, even with no course rows, so the gateway part stays
        ' before it on reload.
        hldr = hldr & Chr(241)  ' course information
        With grdGWCourses
            For i = 1 To .Rows - 1
                If .Cell(i, 1).Text <> "" Then
                    For j = 1 To .Cols - 1
                        hldr = hldr & Replace(.Cell(i, j).Text, "|", "/") & "|"
                    Next
                    Mid(hldr, Len(hldr), 1) = "~"
                End If
            Next
        End With
        ' Writes only when the rebuilt string differs from the stored one, which avoids a database
        ' write on every focus change without edits.
        If sDetails(54) <> hldr Then
            sDetails(54) = hldr
            Dim wda As New WDABase
            wda.save_student(lStudentrec, "[Family name],[Gateway]")
            wda.Dispose()
        End If
    End Sub

    Private Sub cmdGateway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGateway.Click
        ' Source 1 is set here ahead of the import.
        iunitsource = 1
        gateway_import()
    End Sub

End Class
