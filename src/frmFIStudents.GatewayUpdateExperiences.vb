Imports System.drawing
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Ignores the header row (row 0). A click in column 1 stamps today's date in day/month/year
    ''' form, but only into an empty cell, so an existing date is never overwritten. A click in
    ''' column 5 opens the comment dialog, but only once that row has a date in column 1. A click on
    ''' a row with no date does nothing.
    ''' </summary>
    Private Sub grdGoals10_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGoals10.MouseClick
        Dim iRow As Integer
        Dim iCol As Integer

        iRow = grdGoals10.MouseRow
        iCol = grdGoals10.MouseCol

        If iRow > 0 Then
            If iCol = 1 Then
                If grdGoals10.Cell(iRow, iCol).Text = "" Then
                    grdGoals10.Cell(iRow, iCol).Text = Format(Today, "dd/MM/yyyy")
                End If
            ElseIf iCol = 5 And grdGoals10.Cell(iRow, 1).Text <> "" Then
                ' The comment form's sComment field carries the text both ways. It is filled
                ' before setup() and ShowDialog, and read back after the dialog returns.
                frmFIComment.sComment = grdGoals10.Cell(iRow, iCol).Text
                frmFIComment.setup()
                frmFIComment.ShowDialog()
                ' The literal "Cancel" coming back means the dialog was dismissed, so the cell
                ' keeps its previous text.
                If frmFIComment.sComment <> "Cancel" Then
                    grdGoals10.Cell(iRow, iCol).Text = frmFIComment.sComment
                End If
                frmFIComment.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same rules as the grdGoals10 handler: column 1 gets today's date only when empty, and column
    ''' 5 opens the comment dialog only when column 1 already holds a date.
    ''' </summary>
    Private Sub grdGoals11_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGoals11.MouseClick
        Dim iRow As Integer
        Dim iCol As Integer

        iRow = grdGoals11.MouseRow
        iCol = grdGoals11.MouseCol

        If iRow > 0 Then
            If iCol = 1 Then
                If grdGoals11.Cell(iRow, iCol).Text = "" Then
                    grdGoals11.Cell(iRow, iCol).Text = Format(Today, "dd/MM/yyyy")
                End If
            ElseIf iCol = 5 And grdGoals11.Cell(iRow, 1).Text <> "" Then
                frmFIComment.sComment = grdGoals11.Cell(iRow, iCol).Text
                frmFIComment.setup()
                frmFIComment.ShowDialog()
                If frmFIComment.sComment <> "Cancel" Then
                    grdGoals11.Cell(iRow, iCol).Text = frmFIComment.sComment
                End If
                frmFIComment.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same date-stamp and comment-dialog rules as the other goal grids, applied to grdGoals12.
    ''' </summary>
    Private Sub grdGoals12_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGoals12.MouseClick
        Dim iRow As Integer
        Dim iCol As Integer

        iRow = grdGoals12.MouseRow
        iCol = grdGoals12.MouseCol

        If iRow > 0 Then
            If iCol = 1 Then
                If grdGoals12.Cell(iRow, iCol).Text = "" Then
                    grdGoals12.Cell(iRow, iCol).Text = Format(Today, "dd/MM/yyyy")
                End If
            ElseIf iCol = 5 And grdGoals12.Cell(iRow, 1).Text <> "" Then
                frmFIComment.sComment = grdGoals12.Cell(iRow, iCol).Text
                frmFIComment.setup()
                frmFIComment.ShowDialog()
                If frmFIComment.sComment <> "Cancel" Then
                    grdGoals12.Cell(iRow, iCol).Text = frmFIComment.sComment
                End If
                frmFIComment.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same date-stamp and comment-dialog rules as the other goal grids, applied to grdGoals13.
    ''' </summary>
    Private Sub grdGoals13_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGoals13.MouseClick
        Dim iRow As Integer
        Dim iCol As Integer

        iRow = grdGoals13.MouseRow
        iCol = grdGoals13.MouseCol

        If iRow > 0 Then
            If iCol = 1 Then
                If grdGoals13.Cell(iRow, iCol).Text = "" Then
                    grdGoals13.Cell(iRow, iCol).Text = Format(Today, "dd/MM/yyyy")
                End If
            ElseIf iCol = 5 And grdGoals13.Cell(iRow, 1).Text <> "" Then
                frmFIComment.sComment = grdGoals13.Cell(iRow, iCol).Text
                frmFIComment.setup()
                frmFIComment.ShowDialog()
                If frmFIComment.sComment <> "Cancel" Then
                    grdGoals13.Cell(iRow, iCol).Text = frmFIComment.sComment
                End If
                frmFIComment.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same date-stamp and comment-dialog rules as the other goal grids, applied to grdGoals14.
    ''' </summary>
    Private Sub grdGoals14_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGoals14.MouseClick
        Dim iRow As Integer
        Dim iCol As Integer

        iRow = grdGoals14.MouseRow
        iCol = grdGoals14.MouseCol

        If iRow > 0 Then
            If iCol = 1 Then
                If grdGoals14.Cell(iRow, iCol).Text = "" Then
                    grdGoals14.Cell(iRow, iCol).Text = Format(Today, "dd/MM/yyyy")
                End If
            ElseIf iCol = 5 And grdGoals14.Cell(iRow, 1).Text <> "" Then
                frmFIComment.sComment = grdGoals14.Cell(iRow, iCol).Text
                frmFIComment.setup()
                frmFIComment.ShowDialog()
                If frmFIComment.sComment <> "Cancel" Then
                    grdGoals14.Cell(iRow, iCol).Text = frmFIComment.sComment
                End If
                frmFIComment.Close()
            End If

        End If
    End Sub

    Private Sub grdUnits_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUnits.Load

    End Sub
    ''' <summary>
    ''' Hovering over any data cell in column 10 shows that cell's full text as a tooltip for 5000
    ''' ms (five seconds). The header row and all other columns show nothing.
    ''' </summary>
    Private Sub grdUnits_MouseHover(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdUnits.MouseHover
        Dim iRow As Integer
        Dim iCol As Integer

        iRow = grdUnits.MouseRow
        iCol = grdUnits.MouseCol

        If iCol = 10 And iRow > 0 Then
            ToolTip1.Show(grdUnits.Cell(iRow, iCol).Text, grdUnits, 5000)
            ToolTip1.Active = True
        End If
    End Sub
    ''' <summary>
    ''' Writes a single column of the currently selected experience row (iExprow) back to
    ''' Experiences2. The value is grdWork column iField, and the record is the one whose ID sits in
    ''' column 0. sField is placed into the SQL text as the column name itself, so callers must pass
    ''' a bracketed column name. CLng throws if column 0 is not numeric.
    ''' </summary>
    Private Sub update_experience(ByVal sField As String, ByVal iField As Integer)
        Dim cWDA As New WDABase
        Dim lResponse As Long
        cWDA.OpenConnection()

        ' The value is passed through twinapostrophes and wrapped in single quotes, so it is
        ' always stored as a text literal.
        cWDA.SQL = "Update [Experiences2] set " & sField & " = '" & twinapostrophes(grdWork.Cell(iExprow, iField).Text) & "' where [ID] = " & CLng(grdWork.Cell(iExprow, 0).Text)

        cWDA.InitialiseCommand()

        lResponse = cWDA.Command.ExecuteNonQuery()

        cWDA.Command.Dispose()

        cWDA.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a VALUES list from grdWork row irow and inserts it into Experiences2. This happens
    ''' only when column 0 holds -999, the marker for a row not yet saved. Rows with any other ID
    ''' are left untouched here. After the insert, the new record's ID is returned through
    ''' lNewExpID. lNewExpID is left unchanged if the lookup finds nothing.
    ''' </summary>
    Private Sub save_experiences(ByVal irow As Integer, ByRef lNewExpID As Long)

        Dim bNew As Boolean = False
        Dim dtTemp As DataTable
        Dim sFields As String
        Dim i As Integer
        Dim lResult As Long
        Dim WDA As WDABase

        If Val(grdWork.Cell(irow, 0).Text) = -999 Then
            bNew = True
        End If
        ' The list starts with the student record number. The loop then appends grid columns 1–11,
        ' skipping column 5, which gives the 11 values the INSERT names, in order: Year, Title,
        ' Category, Employer ID, Startdate, Enddate, Hoursperweek, Weeks, Timesnote, Comment.
        sFields = lStudentrec.ToString + ","

        For i = 1 To 11
            ' Column 4 is the employer ID and is written unquoted. A blank or non-numeric cell
            ' gives Val = 0, which is stored as -999.
            If i = 4 Then
                If Val(grdWork.Cell(irow, 4).Text) = 0 Then
                    sFields = sFields + "-999,"
                Else
                    sFields = sFields & Val(grdWork.Cell(irow, i).Text).ToString & ","
                End If
            Else
                ' Columns 8 and 9 are forced through Val and then quoted. For example, "12.5"
                ' becomes '12.5' and "abc" becomes '0'.
                If i = 8 Or i = 9 Then
                    sFields = sFields & "'" & Val(grdWork.Cell(irow, i).Text).ToString & "',"
                Else
                    ' Column 5 holds the employer name shown in the grid and has no field in the
                    ' INSERT. It is skipped so the value count matches the column list.
                    If i <> 5 Then
                        sFields = sFields & "'" & twinapostrophes(grdWork.Cell(irow, i).Text) & "',"
                    End If
                End If
            End If
        Next
        ' Drops the trailing comma that the last loop pass always leaves behind.
        sFields = sLeft(sFields, Len(sFields) - 1)

        WDA = New WDABase
        WDA.OpenConnection()

        If bNew Then
            WDA.SQL = "Insert into [Experiences2] ([Student ID],[Year],[Title],[Category],[Employer ID],[Startdate],[Enddate],[Hoursperweek],[Weeks],[Timesnote],[Comment]) VALUES (" & sFields & ")"

            WDA.InitialiseCommand()

            lResult = WDA.Command.ExecuteNonQuery()

            WDA.Command.Dispose()
            WDA.Dispose()

            WDA.Dispose()
            WDA = New WDABase
            WDA.OpenConnection()

            ' The new ID is found again by student, start date and end date only. If two
            ' experiences share those dates, the first row returned is taken.
            WDA.SQL = "Select [ID] from [Experiences2] where [Student ID] = " & lStudentrec & " and [Startdate] = '" & twinapostrophes(grdWork.Cell(irow, 6).Text) & "' and [Enddate] = '" & twinapostrophes(grdWork.Cell(irow, 7).Text) & "'"

            WDA.InitialiseCommand()
            WDA.InitialiseDataAdapter()
            dtTemp = New DataTable
            WDA.FillDataTable(dtTemp)

            If dtTemp.Rows.Count > 0 Then
                ' Prefixing "" turns a DBNull into text before Val, so a null ID yields 0 instead
                ' of an error.
                lNewExpID = Val("" & dtTemp.Rows(0).Item(0))
            End If
            dtTemp.Dispose()
            WDA.Dispose()
        End If


    End Sub

    Private Sub txtExperience_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExperience.TextChanged

    End Sub
    Private Sub save_all_experiences()

    End Sub

    ''' <summary>
    ''' Needs a selected data row (iExprow &gt; 0) and a Yes answer. It deletes the Experiences2
    ''' record whose ID is in column 0, then removes the grid row and clears the edit fields. A row
    ''' still marked -999 matches no record, so only the grid row disappears.
    ''' </summary>
    Private Sub cmdDeleteExperience_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteExperience.Click
        Dim cWDA As WDABase
        Dim iResponse As Integer

        If iExprow > 0 Then
            iResponse = MsgBox("Are you sure?", MsgBoxStyle.YesNo)
            If iResponse = MsgBoxResult.Yes Then
                cWDA = New WDABase
                cWDA.OpenConnection()
                cWDA.SQL = "Delete * from [Experiences2] where [ID] = " & CLng(grdWork.Cell(iExprow, 0).Text)
                cWDA.InitialiseCommand()
                cWDA.Command.ExecuteNonQuery()
                cWDA.Dispose()
                grdWork.RemoveItem(iExprow)
                Call clear_experience()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Imports work placements for the current student from the yearly Gateway databases into
    ''' grdWork and Experiences2, in two passes. The first pass collects unseen placements from
    ''' every yearly file into Impdata. The second pass writes each one to the grid, skips any that
    ''' already exist in Experiences2, makes sure the employer exists locally, and inserts the
    ''' experience.
    ''' </summary>
    Private Sub cmdGatewayUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGatewayUpdate.Click
        Dim bExist As Boolean
        Dim bNewEmployer As Boolean
        Dim bPlacementFound As Boolean
        Dim i As Integer
        Dim k As Integer
        Dim l As Integer
        Dim irow As Integer

        Dim WDA As WDABase

        Dim sYear, sStudentID, sSQL As String
        Dim ocmd As System.Data.OleDb.OleDbCommand
        Dim oConnection As System.Data.OleDb.OleDbConnection
        Dim odap As System.Data.OleDb.OleDbDataAdapter
        Dim dtResults, dtEmployers, dtPlacement As DataTable

        Dim iPlacement, iPlacementStart As Integer
        Dim Impdata(20, 20) As String
        Dim sContactDetails As String

        bPlacementFound = False
        iPlacement = 0
        ' Erase followed by ReDim resets Impdata to an empty 21 x 21 array. Rows start at index 1
        ' (row 0 stays unused). Columns 0–11 hold placement fields, and column 20 holds the
        ' employer ID.
        Erase Impdata
        ReDim Impdata(20, 20)
        Cursor.Current = Cursors.WaitCursor


        ' Tries each year from 2007 up to the current year. Each year has its own file, named
        ' gw<year>.mdb under sGatewayPath.
        For i = 2007 To CInt(Val(Year(Today)))
            ' Records how many placements were collected before this file. The employer lookup
            ' below then visits only this file's new rows, because their employer IDs refer to
            ' this file's Employers table.
            iPlacementStart = iPlacement

            ' Dir$ returns an empty string when the file is missing, so that year is skipped.
            If Dir$(sGatewayPath & "\gw" & CStr(i) & ".mdb") <> "" Then

                sYear = sGatewayPath & "\gw" & CStr(i) & ".mdb"

                oConnection = New System.Data.OleDb.OleDbConnection _
                ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sYear & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")


                'Find the student's Gateway ID using NSN

                sSQL = "Select [ID], [Year] from [Students] where [NSN] = ?"

                ' OleDb binds "?" markers by position, so the parameter name given to AddWithValue
                ' does not affect matching. The student is matched on NSN, taken from
                ' sDetails(14).
                ocmd = New OleDb.OleDbCommand(sSQL, oConnection)

                ocmd.CommandType = CommandType.Text
                ocmd.Parameters.AddWithValue("@NSN", sDetails(14))

                odap = New OleDb.OleDbDataAdapter(ocmd)

                dtResults = New DataTable

                odap.Fill(dtResults)

                sStudentID = ""
                ' sYear held the file path up to here. From this point it holds the student's Year
                ' value from the Students table, and that value is what gets compared and stored.
                sYear = ""

                If dtResults.Rows.Count > 0 Then
                    ' When several students share the NSN, only the first row returned is used.
                    sStudentID = dtResults.Rows(0).Item(0)
                    sYear = dtResults.Rows(0).Item(1)
                End If
                dtResults.Dispose()
                ocmd.Dispose()

                If sStudentID <> "" Then

                    'Now select all placements for this student from the Gateway database

                    sSQL = "Select [ID], [Employer ID], [Title], [Area of Study], [Start Date], [End Date], [Duration], [Times note], [Times], [Comment], [Withdrawn] from [Placements] where [Student ID] = ?"

                    ocmd = New OleDb.OleDbCommand(sSQL, oConnection)

                    ocmd.CommandType = CommandType.Text
                    ocmd.Parameters.AddWithValue("@StudentID", CLng(sStudentID))

                    odap = New OleDb.OleDbDataAdapter(ocmd)

                    dtPlacement = New DataTable

                    odap.Fill(dtPlacement)

                    If dtPlacement.Rows.Count > 0 Then

                        ' A placement is collected only if no existing grid row matches it on
                        ' year, title, start date and end date. The dates are compared as text via
                        ' ToString, so they match only when the grid holds them in the same text
                        ' form.
                        For k = 0 To dtPlacement.Rows.Count - 1
                            bPlacementFound = False

                            For l = 1 To grdWork.Rows - 1
                                If grdWork.Cell(l, 1).Text = sYear And grdWork.Cell(l, 2).Text = dtPlacement.Rows(k).Item(2) And grdWork.Cell(l, 6).Text = dtPlacement.Rows(k).Item(4).ToString And grdWork.Cell(l, 7).Text = dtPlacement.Rows(k).Item(5).ToString Then

                                    bPlacementFound = True

                                End If

                            Next

                            If Not bPlacementFound Then
                                iPlacement = iPlacement + 1
                                ' When the row index passes the array's upper bound, the array is
                                ' grown by grow_rows. For example, the 21st placement arrives with
                                ' UBound 20 and grow_rows is called with 41.
                                If iPlacement > UBound(Impdata, 1) Then Impdata = grow_rows(Impdata, iPlacement + 20)
                                Impdata(iPlacement, 0) = dtPlacement.Rows(k).Item(0).ToString 'The Gateway ID number
                                Impdata(iPlacement, 1) = sYear
                                Impdata(iPlacement, 2) = dtPlacement.Rows(k).Item(2).ToString 'Title
                                Impdata(iPlacement, 3) = dtPlacement.Rows(k).Item(3).ToString 'A.O.S
                                Impdata(iPlacement, 4) = dtPlacement.Rows(k).Item(1).ToString 'Employer ID
                                Impdata(iPlacement, 5) = dtPlacement.Rows(k).Item(4).ToString 'Start Date
                                Impdata(iPlacement, 6) = dtPlacement.Rows(k).Item(5).ToString 'End Date
                                ' Times note goes to column 7 and Duration to column 8. This is
                                ' the reverse of the source column order, and the grid copy below
                                ' depends on it.
                                Impdata(iPlacement, 7) = dtPlacement.Rows(k).Item(7).ToString 'Times note
                                Impdata(iPlacement, 8) = dtPlacement.Rows(k).Item(6).ToString 'Duration
                                Impdata(iPlacement, 9) = dtPlacement.Rows(k).Item(8).ToString 'Times
                                Impdata(iPlacement, 10) = dtPlacement.Rows(k).Item(9).ToString 'Comment
                                ' Column 11 keeps the year of the source file, so the second pass
                                ' can reopen the right file for employer details.
                                Impdata(iPlacement, 11) = CStr(i) 'Year of the Gateway file
                            End If

                        Next


                    End If
                    dtPlacement.Dispose()

                    'Get the Employer for every placement that we have just added to the array
                    For k = iPlacementStart + 1 To iPlacement
                        sSQL = "Select [Employer] from [Employers] where [ID] = ?"

                        ocmd = New OleDb.OleDbCommand(sSQL, oConnection)

                        ocmd.CommandType = CommandType.Text
                        ocmd.Parameters.AddWithValue("@ID", CLng(Impdata(k, 4)))

                        odap = New OleDb.OleDbDataAdapter(ocmd)

                        dtEmployers = New DataTable

                        odap.Fill(dtEmployers)

                        If dtEmployers.Rows.Count > 0 Then
                            ' The Gateway employer ID is moved to column 20 and column 4 is
                            ' replaced by the employer name. If no employer matches, column 4
                            ' keeps the ID and column 20 stays empty.
                            Impdata(k, 20) = Impdata(k, 4)
                            Impdata(k, 4) = dtEmployers.Rows(0).Item(0)
                        End If

                        dtEmployers.Dispose()
                        ocmd.Dispose()

                    Next
                    ' Disposes the last adapter and command created in this year's pass.
                    odap.Dispose()
                    ocmd.Dispose()

                End If
                ' Fill opens and closes a closed connection on its own, so closing here only
                ' releases this file's connection before the next year.
                oConnection.Close()
                oConnection.Dispose()

            End If
        Next 'Next year

        'Now loop through the array of rows to be imported

        With grdWork
            ' Second pass: each collected placement is merged into the grid and then saved if it
            ' is new.
            For k = 1 To iPlacement
                irow = 0

                ' The grid row is matched here on year, title and employer name (column 5). The
                ' first pass matched on dates instead. With no match, a new row is appended at the
                ' bottom.
                For l = 1 To .Rows - 1
                    If grdWork.Cell(l, 1).Text = Impdata(k, 1) And grdWork.Cell(l, 2).Text = Impdata(k, 2) And grdWork.Cell(l, 5).Text = Impdata(k, 4) Then
                        irow = l
                        Exit For
                    End If
                Next
                If irow = 0 Then
                    .Rows = .Rows + 1
                    irow = .Rows - 1
                End If

                ' Grid layout set here: column 1 = year, 2 = title, 3 = area of study, 4 = Gateway
                ' employer ID, 5 = employer name, 6/7 = start/end, 8 = times note, 9 = duration,
                ' 10 = times, 11 = comment.
                .Cell(irow, 1).Text = Impdata(k, 1)
                .Cell(irow, 2).Text = Impdata(k, 2)
                .Cell(irow, 3).Text = Impdata(k, 3)
                .Cell(irow, 4).Text = Impdata(k, 20)
                .Cell(irow, 5).Text = Impdata(k, 4)
                .Cell(irow, 6).Text = Impdata(k, 5)
                .Cell(irow, 7).Text = Impdata(k, 6)
                .Cell(irow, 8).Text = Impdata(k, 7)
                .Cell(irow, 9).Text = Impdata(k, 8)
                .Cell(irow, 10).Text = Impdata(k, 9)
                .Cell(irow, 11).Text = Impdata(k, 10)


                bExist = False

                WDA = New WDABase                                                                        'check if Experience record already exists
                WDA.OpenConnection()
                ' Looks for an existing experience for this student with the same title, year,
                ' category, start date and end date.
                WDA.SQL = "Select * from [Experiences2] where [Student ID] = " & CStr(lStudentrec) & " and [Title] = '" & twinapostrophes(Impdata(k, 2)) & "' and [Year] = '" & twinapostrophes(Impdata(k, 1)) & "' and [Category] = '" & twinapostrophes(Impdata(k, 3)) & "' and [Startdate] = '" & twinapostrophes(Impdata(k, 5)) & "' and [Enddate] = '" & twinapostrophes(Impdata(k, 6)) & "'"


                WDA.InitialiseCommand()
                WDA.InitialiseDataAdapter()
                dtResults = New DataTable
                WDA.FillDataTable(dtResults)

                If dtResults.Rows.Count > 0 Then
                    bExist = True
                End If
                dtResults.Dispose()
                WDA.Dispose()

                ' Only placements with no matching Experiences2 record go on to the employer check
                ' and the insert.
                If Not bExist Then
                    bNewEmployer = False
                    WDA = New WDABase
                    WDA.OpenConnection()
                    ' bNewEmployer is set True here when the employer name is already in the local
                    ' Employers table. In that case column 4 is switched to the local employer ID.
                    WDA.SQL = "Select * from [Employers] where [Employer] = '" & twinapostrophes(Impdata(k, 4)) & "'"
                    WDA.InitialiseCommand()
                    WDA.InitialiseDataAdapter()
                    dtResults = New DataTable
                    WDA.FillDataTable(dtResults)

                    If dtResults.Rows.Count > 0 Then
                        bNewEmployer = True
                        .Cell(irow, 4).Text = "" & dtResults.Rows(0).Item(0)
                    End If
                    dtResults.Dispose()
                    WDA.Dispose()

                    If Not bNewEmployer Then
                        ' Reopens the Gateway file the placement came from, using the year kept in
                        ' column 11.
                        sYear = sGatewayPath & "\gw" & Impdata(k, 11) & ".mdb"
                        sContactDetails = ""

                        oConnection = New System.Data.OleDb.OleDbConnection _
                        ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sYear & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
                        'Find the employer's details

                        sSQL = "Select * from [Employers] where [ID] = ?"

                        ocmd = New OleDb.OleDbCommand(sSQL, oConnection)

                        ocmd.CommandType = CommandType.Text
                        ocmd.Parameters.AddWithValue("@ID", CLng(Impdata(k, 20)))

                        odap = New OleDb.OleDbDataAdapter(ocmd)

                        dtEmployers = New DataTable

                        odap.Fill(dtEmployers)

                        If dtEmployers.Rows.Count > 0 Then
                            ' Copies fields 1–9 of the Gateway employer row, by position, into the
                            ' nine local Employers columns listed in the INSERT. This relies on
                            ' the two tables keeping the same column order.
                            sContactDetails = "'" & twinapostrophes(dtEmployers.Rows(0).Item(1)) & "','" & twinapostrophes(dtEmployers.Rows(0).Item(2)) & "','" & twinapostrophes(dtEmployers.Rows(0).Item(3)) & "','" & twinapostrophes(dtEmployers.Rows(0).Item(4)) & "','" & twinapostrophes(dtEmployers.Rows(0).Item(5)) & "','" & twinapostrophes(dtEmployers.Rows(0).Item(6)) & "','" _
                            & twinapostrophes(dtEmployers.Rows(0).Item(7)) & "','" & twinapostrophes(dtEmployers.Rows(0).Item(8)) & "','" & twinapostrophes(dtEmployers.Rows(0).Item(9)) & "'"

                        End If
                        dtEmployers.Dispose()
                        ocmd.Dispose()
                        oConnection.Close()
                        oConnection.Dispose()

                        ' An employer row is added only when the Gateway file actually returned
                        ' one.
                        If sContactDetails <> "" Then
                            WDA = New WDABase
                            WDA.OpenConnection()
                            WDA.SQL = "INSERT INTO [Employers] ([Employer],[Contact],[Address1],[Address2],[Address3],[Address4],[Phone],[Cell],[Email]) VALUES (" & sContactDetails & ")"
                            WDA.InitialiseCommand()
                            WDA.InitialiseDataAdapter()
                            WDA.Command.ExecuteNonQuery()
                            WDA.Dispose()

                            WDA = New WDABase


                            WDA.OpenConnection()
                            ' Reads back the newly inserted employer's ID by name, taking the
                            ' first match. Both the grid and column 20 then carry the local ID.
                            WDA.SQL = "Select [ID] from [Employers] where [Employer] = '" & twinapostrophes(Impdata(k, 4)) & "'"
                            WDA.InitialiseCommand()
                            WDA.InitialiseDataAdapter()
                            dtResults = New DataTable
                            WDA.FillDataTable(dtResults)

                            If dtResults.Rows.Count > 0 Then
                                .Cell(irow, 4).Text = "" & dtResults.Rows(0).Item(0)
                                Impdata(k, 20) = "" & dtResults.Rows(0).Item(0)
                            End If
                            dtResults.Dispose()
                            WDA.Dispose()

                        End If
                    End If
                    ' Marking the row -999 makes save_experiences insert it. The new record's ID
                    ' comes back in lExpID.
                    .Cell(irow, 0).Text = "-999"

                    Call save_experiences(irow, lExpID)
                End If
            Next
        End With
        Cursor.Current = Cursors.Arrow
        ' Resets the edit fields once all imports are done.
        clear_experience()
    End Sub

    ''' <summary>
    ''' Fills all eight achievement combo boxes (years 7–14) from the "Achievments" default, a list
    ''' in which each item ends with a pipe. When that default is empty, two built-in items are
    ''' used. Text after the final pipe is dropped: "A|B|C" yields A and B only.
    ''' </summary>
    Private Sub load_achievements()
        Dim iPos As Integer
        Dim sAchievements As String
        Dim sRec As String
        sAchievements = get_default("Achievments")
        If sAchievements = "" Then
            sAchievements = "School prefect|House captain|"
        End If

        cmbAch7.Items.Clear()
        cmbAch8.Items.Clear()
        cmbAch9.Items.Clear()
        cmbAch10.Items.Clear()
        cmbAch11.Items.Clear()
        cmbAch12.Items.Clear()
        cmbAch13.Items.Clear()
        cmbAch14.Items.Clear()

        ' Walks the list one item at a time. With "School prefect|House captain|", the first pipe
        ' is at position 15, so sRec is "School prefect" and the remainder becomes "House
        ' captain|".
        iPos = InStr(sAchievements, "|")

        While iPos > 0
            sRec = sLeft(sAchievements, iPos - 1)
            cmbAch7.Items.Add(sRec)
            cmbAch8.Items.Add(sRec)
            cmbAch9.Items.Add(sRec)
            cmbAch10.Items.Add(sRec)
            cmbAch11.Items.Add(sRec)
            cmbAch12.Items.Add(sRec)
            cmbAch13.Items.Add(sRec)
            cmbAch14.Items.Add(sRec)
            sAchievements = sRight(sAchievements, Len(sAchievements) - iPos)
            iPos = InStr(sAchievements, "|")
        End While
    End Sub

    ''' <summary>
    ''' Does nothing while bSetting is True. Otherwise it writes the combo text into the achievement
    ''' row chosen by iachrow, or into the first row with no date if iachrow is 0, and date-stamps
    ''' that row if it has no ID in column 0. It then rebuilds the whole list and saves it only when
    ''' it changed. iachrow is reset to 0 on exit, so each choice applies once.
    ''' </summary>
    Private Sub cmbAch7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAch7.TextChanged
        Dim iRow As Integer
        Dim sData As String
        Dim cWDA As WDABase

        If bSetting = True Then
            Exit Sub
        End If
        ' If every row already has a date, iachrow stays 0 and nothing is written or saved.
        If iachrow = 0 Then
            For iRow = 1 To grdAchievements7.Rows - 1
                If grdAchievements7.Cell(iRow, 1).Text = "" Then
                    iachrow = iRow
                    Exit For
                End If
            Next
        End If
        If iachrow > 0 Then
            grdAchievements7.Cell(iachrow, 2).Text = cmbAch7.Text
            If grdAchievements7.Cell(iachrow, 0).Text = "" Then
                grdAchievements7.Cell(iachrow, 1).Text = Format(Today, "dd/MM/yyyy")
            End If

            ' Each dated row is serialised as date|text followed by Chr(241). For example, two
            ' rows give "d1|School prefect" & Chr(241) & "d2|House captain" & Chr(241). Dates are
            ' passed through check_date before use.
            sData = ""
            With grdAchievements7
                For iRow = 1 To .Rows - 1
                    If .Cell(iRow, 1).Text <> "" Then
                        .Cell(iRow, 1).Text = check_date(.Cell(iRow, 1).Text)
                        sData = sData & .Cell(iRow, 1).Text & "|" & .Cell(iRow, 2).Text & Chr(241)
                    End If
                Next
            End With

            ' sDetails(67) holds the year 7 list. The database is written only when the rebuilt
            ' text differs, and save_student is given the field list "[Family
            ' name],[Achievements7]".
            If sDetails(67) <> sData Then
                sDetails(67) = sData
                cWDA = New WDABase
                cWDA.save_student(lStudentrec, "[Family name],[Achievements7]")
                cWDA.Dispose()
            End If
        End If
        iachrow = 0
    End Sub

    ''' <summary>
    ''' Works like the year 7 handler, with three differences. It also clears iachrow when bSetting
    ''' is set. It acts only when an item is actually selected in the list, so typed text that is
    ''' not in the list is ignored. It stores the result in sDetails(76) and the Achievements8
    ''' field.
    ''' </summary>
    Private Sub cmbAch8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAch8.TextChanged
        Dim iRow As Integer
        Dim sData As String
        Dim cWDA As WDABase

        If bSetting Then
            iachrow = 0
            Exit Sub
        End If

        If iachrow = 0 Then
            For iRow = 1 To grdAchievements8.Rows - 1
                If grdAchievements8.Cell(iRow, 1).Text = "" Then
                    iachrow = iRow
                    Exit For
                End If
            Next
        End If

        ' SelectedIndex >= 0 is required, so clearing the combo or typing free text leaves the
        ' grid unchanged.
        If iachrow > 0 AndAlso cmbAch8.SelectedIndex >= 0 Then
            grdAchievements8.Cell(iachrow, 2).Text = cmbAch8.SelectedItem

            If grdAchievements8.Cell(iachrow, 0).Text = "" Then
                grdAchievements8.Cell(iachrow, 1).Text = Format(Today, "dd/MM/yyyy")
            End If
            sData = ""
            With grdAchievements8
                For iRow = 1 To .Rows - 1
                    If .Cell(iRow, 1).Text <> "" Then
                        .Cell(iRow, 1).Text = check_date(.Cell(iRow, 1).Text)
                        sData = sData & .Cell(iRow, 1).Text & "|" & .Cell(iRow, 2).Text & Chr(241)
                    End If
                Next
            End With

            If sDetails(76) <> sData Then
                sDetails(76) = sData
                cWDA = New WDABase
                cWDA.save_student(lStudentrec, "[Family name],[Achievements8]")
                cWDA.Dispose()
            End If
        End If
        iachrow = 0

    End Sub


End Class
