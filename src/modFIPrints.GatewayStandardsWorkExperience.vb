' Prints two sections of a student report into a C1PrintDocument: the Gateway standards the
' student took, and the student's work experiences. The Gateway routine opens one Access file per
' year, from 2006 to the current year, and finds the student by NSN. It gathers placement units
' and course units into a string array, keeps running totals, and then sorts the rows by year and
' unit. It renders a header table, one table per row, and a totals table with a success rate. The
' work experience routine reads rows for one student ID through WDABase and prints them the same
' way. Each printed row is its own RenderTable, so column widths are repeated per table to keep
' the columns aligned.
Option Strict Off
Option Explicit On

Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Imports System.Data.SqlClient
Imports System.Reflection

Partial Module modFIPrints

    ''' <summary>
    ''' Everything is appended to cpd in flow order: heading, column header, one row table per
    ''' standard, then totals. The student is found by matching sNSID against the NSN column of each
    ''' yearly database, so rows from different years join up only through that number.
    ''' </summary>
    Friend Sub render_Gateway_standards(ByVal cpd As C1PrintDocument, ByVal lrec As Long, ByVal sNSID As String, ByVal ypos As Integer)
        '***************************************
        '* this routine will print the students gateway standards                                       *
        '***************************************
        Dim lDB_ID As Long
        Dim bStarted As Boolean, bDoPrint As Boolean = False
        Dim z As Integer, x As Integer, y As Integer
        ' lYear2 holds the value of iCnt before the current year's grids were added. The loops
        ' from lYear2 + 1 to iCnt therefore visit only the placements or courses just read, not
        ' those from earlier years.
        Dim lYear As Integer, lYear2 As Integer, y2 As Integer, iYear As Integer, lCntr As Integer
        ' Holds the year and grid ID in rows from 1 upward across all years together. Row 0 is
        ' never used.
        Dim strGRIDS(20, 1) As String
        Dim sPath As String, sCrit As String
        Dim iVal As Single
        Dim uniCode As String
        Dim BRec As Boolean
        Dim myCMD As OleDb.OleDbCommand
        Dim myDB As OleDb.OleDbConnection
        Dim myDA As OleDb.OleDbDataAdapter
        Dim mySQL As String
        Dim myTable As DataTable
        Dim iCnt As Integer
        ' Rows are used from 1 upward, up to iCnt2. The columns are: 0 year, 1 unit code, 2 level,
        ' 3 credits, 4 title, 5 result, 6 credits gained (empty unless the result is A or M), and
        ' 7 the sort key.
        Dim array(0 To 100, 0 To 9) As String
        ' Only indexes 3 (credits attempted), 4 (number of standards) and 6 (credits gained) are
        ' summed, matching the table columns where they are printed.
        Dim totArray(0 To 9) As Single
        Dim temp As String
        Dim iCnt2 As Integer, iCnt3 As Integer
        Dim iInnerCnt As Integer

        Dim myWDABase As WDABase
        Dim myRS As DataTable

        Dim tb As RenderTable

        iCnt = 0
        iCnt2 = 0

        ' A year with no gw<year>.mdb file is skipped without error. If sGatewayPath is empty,
        ' nothing is collected and only the heading is printed.
        For lYear = 2006 To Val(Year(Today))
            lYear2 = iCnt
            If sGatewayPath <> "" Then
                If Dir(sGatewayPath & "\gw" & CStr(lYear) & ".mdb") <> "" Then
                    uniCode = sGatewayPath & "\gw" & CStr(lYear) & ".mdb"

                    'read in grids
                    myDB = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & uniCode & ";Jet OLEDB:database Password=DB_PASSWORD;")

                    ' The NSN is bound as a parameter, and a Nothing sNSID is sent as an empty
                    ' string.
                    mySQL = "Select [ID] from [Students] where [NSN] = ?"
                    myCMD = New OleDb.OleDbCommand(mySQL, myDB)
                    myCMD.CommandType = CommandType.Text
                    myCMD.Parameters.AddWithValue("@NSN", If(sNSID, ""))
                    myDA = New OleDb.OleDbDataAdapter(myCMD)
                    myTable = New DataTable
                    ' The connection is never opened explicitly. DataAdapter.Fill opens a closed
                    ' connection for the fill and closes it again afterwards.
                    myDA.Fill(myTable)
                    lDB_ID = 0
                    iYear = 0
                    If myTable.Rows.Count > 0 Then
                        ' Only the first matching student row is used. With no match, lDB_ID stays
                        ' 0 and the rest of this year's file is skipped apart from closing the
                        ' connection.
                        lDB_ID = Val("" & myTable.Rows(0).Item(0))
                    End If
                    myTable.Dispose()
                    myCMD.Dispose()

                    'Check school placements first
                    If lDB_ID > 0 Then
                        mySQL = "Select [ID] from [Placements] where [Student ID] = " & lDB_ID.ToString
                        myCMD = New OleDb.OleDbCommand(mySQL, myDB)
                        myCMD.CommandType = CommandType.Text
                        myDA = New OleDb.OleDbDataAdapter(myCMD)
                        myTable = New DataTable
                        myDA.Fill(myTable)
                        iYear = 0
                        If myTable.Rows.Count > 0 Then
                            For iCnt3 = 0 To myTable.Rows.Count - 1
                                iCnt = iCnt + 1
                                ' grow_rows is called with double the current count whenever the
                                ' next index passes the array's upper bound. The same pattern is
                                ' used for the unit rows below.
                                If iCnt > UBound(strGRIDS, 1) Then strGRIDS = grow_rows(strGRIDS, iCnt * 2)
                                iYear = iYear + 1
                                strGRIDS(iCnt, 0) = lYear.ToString
                                strGRIDS(iCnt, 1) = myTable.Rows(iCnt3).Item(0).ToString
                            Next
                        End If
                        myTable.Dispose()
                        myCMD.Dispose()
                        'collect the sets of units.
                        If iYear > 0 Then
                            ' Runs only for the placements just added for this year, each
                            ' identified by its ID in strGRIDS column 1.
                            For y2 = lYear2 + 1 To iCnt
                                z = 0
                                x = 0
                                y = 0
                                iInnerCnt = 0
                                mySQL = "Select [Unit], [Credits], [Level], [Title], [Result] from [Placement units] where [Placement ID] = " & strGRIDS(y2, 1) & " and [Student ID] = " & lDB_ID
                                myCMD = New OleDb.OleDbCommand(mySQL, myDB)
                                myCMD.CommandType = CommandType.Text
                                myDA = New OleDb.OleDbDataAdapter(myCMD)
                                myTable = New DataTable
                                myDA.Fill(myTable)
                                If myTable.Rows.Count > 0 Then
                                    For iCnt3 = 0 To myTable.Rows.Count - 1
                                        iCnt2 = iCnt2 + 1
                                        If iCnt2 > UBound(array, 1) Then array = grow_rows(array, iCnt2 * 2)
                                        array(iCnt2, 0) = "" & lYear.ToString
                                        array(iCnt2, 1) = "" & myTable.Rows(iCnt3).Item(0)
                                        ' The query returns Credits before Level, so items 2 and 1
                                        ' are swapped here to fit the Lev and Creds column order.
                                        array(iCnt2, 2) = "" & myTable.Rows(iCnt3).Item(2)
                                        array(iCnt2, 3) = "" & myTable.Rows(iCnt3).Item(1)
                                        array(iCnt2, 4) = "" & myTable.Rows(iCnt3).Item(3)
                                        array(iCnt2, 5) = "" & myTable.Rows(iCnt3).Item(4)
                                        ' The year always has four digits here and comes first in
                                        ' the key. The string comparison in the sort therefore
                                        ' orders rows by year before unit code.
                                        array(iCnt2, 7) = "" & lYear.ToString & modFI.sRight("00000" & myTable.Rows(iCnt3).Item(0), 5)
                                        ' Units with result X are dropped and add nothing to the
                                        ' totals. Every other result counts toward credits
                                        ' attempted and the standard count.
                                        If ("" & myTable.Rows(iCnt3).Item(4)) <> "X" Then

                                            array(iCnt2, 5) = "" & myTable.Rows(iCnt3).Item(4)
                                            ' Val turns blank or non-numeric credit text into 0,
                                            ' so such a unit adds no credits but still counts as a
                                            ' standard.
                                            totArray(3) = totArray(3) + Val(array(iCnt2, 3))
                                            totArray(4) = totArray(4) + 1
                                            ' Only A and M count as gained. For example, a
                                            ' 4-credit unit with result A puts "4" in column 6 and
                                            ' adds 4 to totArray(6); with result N, column 6 stays
                                            ' empty.
                                            If "" & myTable.Rows(iCnt3).Item(4) = "A" Or "" & myTable.Rows(iCnt3).Item(4) = "M" Then

                                                array(iCnt2, 6) = "" & Val(array(iCnt2, 3))
                                                totArray(6) = totArray(6) + Val(array(iCnt2, 3))

                                            End If
                                        Else
                                            ' The slot is given back, so the next kept unit
                                            ' overwrites the X row's values before anything is
                                            ' printed.
                                            iCnt2 = iCnt2 - 1
                                        End If
                                    Next
                                End If
                                myTable.Dispose()
                                myCMD.Dispose()
                            Next
                        End If

                        ' Moves the marker past the placement grids, so the course loop below
                        ' reads only course IDs.
                        lYear2 = iCnt
                        mySQL = "Select [Course ID] from [Student courses] where [Student ID] = " & lDB_ID.ToString
                        myCMD = New OleDb.OleDbCommand(mySQL, myDB)
                        myCMD.CommandType = CommandType.Text
                        myDA = New OleDb.OleDbDataAdapter(myCMD)
                        myTable = New DataTable
                        myDA.Fill(myTable)
                        iYear = 0
                        If myTable.Rows.Count > 0 Then
                            For iCnt3 = 0 To myTable.Rows.Count - 1
                                iCnt = iCnt + 1
                                If iCnt > UBound(strGRIDS, 1) Then strGRIDS = grow_rows(strGRIDS, iCnt * 2)
                                iYear = iYear + 1
                                strGRIDS(iCnt, 0) = lYear.ToString
                                strGRIDS(iCnt, 1) = myTable.Rows(iCnt3).Item(0).ToString
                            Next
                        End If
                        myTable.Dispose()
                        myCMD.Dispose()
                        'collect the sets of units.
                        If iYear > 0 Then
                            For y2 = lYear2 + 1 To iCnt
                                z = 0
                                x = 0
                                y = 0
                                iInnerCnt = 0
                                ' Course units carry no result, so each unit's result is looked up
                                ' separately for this student.
                                mySQL = "Select [Unit], [Credits], [Level], [Title] from [Course units] where [Course ID] = " & strGRIDS(y2, 1)
                                myCMD = New OleDb.OleDbCommand(mySQL, myDB)
                                myCMD.CommandType = CommandType.Text
                                myDA = New OleDb.OleDbDataAdapter(myCMD)
                                myTable = New DataTable
                                myDA.Fill(myTable)
                                If myTable.Rows.Count > 0 Then
                                    For iCnt3 = 0 To myTable.Rows.Count - 1
                                        bStarted = False
                                        temp = ""
                                        ' Only the first result row found for the student, course
                                        ' and unit is used.
                                        mySQL = "Select [Result] from [Student course units] where [Course ID] = " & strGRIDS(y2, 1) & " and [Student ID] = " & lDB_ID & " and [Unit] = ?"
                                        myCMD = New OleDb.OleDbCommand(mySQL, myDB)
                                        myCMD.CommandType = CommandType.Text
                                        myCMD.Parameters.AddWithValue("@Unit", "" & myTable.Rows(iCnt3).Item(0))
                                        myDA = New OleDb.OleDbDataAdapter(myCMD)
                                        Dim myTable2 As DataTable = New DataTable
                                        myDA.Fill(myTable2)
                                        If myTable2.Rows.Count > 0 Then
                                            temp = "" & myTable2.Rows(0).Item(0)
                                            bStarted = True
                                        End If
                                        myTable2.Dispose()
                                        myCMD.Dispose()
                                        ' A course unit is listed only if the student has a result
                                        ' row for it and that result is not X. Units never started
                                        ' are left out.
                                        If temp <> "X" And bStarted = True Then
                                            iCnt2 = iCnt2 + 1
                                            If iCnt2 > UBound(array, 1) Then array = grow_rows(array, iCnt2 * 2)
                                            array(iCnt2, 0) = "" & lYear.ToString
                                            array(iCnt2, 1) = "" & myTable.Rows(iCnt3).Item(0)
                                            array(iCnt2, 2) = "" & myTable.Rows(iCnt3).Item(2)
                                            array(iCnt2, 3) = "" & myTable.Rows(iCnt3).Item(1)
                                            array(iCnt2, 4) = "" & myTable.Rows(iCnt3).Item(3)
                                            array(iCnt2, 5) = temp
                                            array(iCnt2, 7) = "" & lYear.ToString & modFI.sRight("00000" & myTable.Rows(iCnt3).Item(0), 5)
                                            totArray(3) = totArray(3) + Val(array(iCnt2, 3))
                                            totArray(4) = totArray(4) + 1
                                            If temp = "A" Or temp = "M" Then
                                                array(iCnt2, 6) = "" & Val(array(iCnt2, 3))
                                                totArray(6) = totArray(6) + Val(array(iCnt2, 3))
                                            End If
                                        End If
                                    Next
                                End If
                                myTable.Dispose()
                                myCMD.Dispose()
                            Next
                        End If
                    End If
                    ' Each yearly file gets its own connection, which is closed and disposed
                    ' before the next year is tried.
                    myDB.Close()
                    myDB.Dispose()
                End If
            End If
        Next
        ' The heading is always rendered, even when no standards were found.
        cpd.RenderBlockText("Gateway standards taken" & vbCr & vbCr)

        If iCnt2 > 0 Then
            ' An exchange sort in ascending order on the column 7 key. It swaps whole rows across
            ' columns 0 to 7 and costs O(n²) comparisons.
            For x = 1 To iCnt2 - 1
                For y = x + 1 To iCnt2
                    If array(x, 7) > array(y, 7) Then
                        For z = 0 To 7
                            temp = array(x, z)
                            array(x, z) = array(y, z)
                            array(y, z) = temp
                        Next
                    End If
                Next
            Next

            ' Bold Goldenrod header row. Its widths must match the row and totals tables, because
            ' each row is a separate table.
            tb = New RenderTable(cpd)

            tb.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
            tb.Columns.AddSome(7)
            tb.Body.Rows.AddSome(1)

            tb.Columns(0).WidthStr = "1.2cm"
            tb.Columns(1).WidthStr = "1.4cm"
            tb.Columns(2).WidthStr = "0.9cm"
            tb.Columns(3).WidthStr = "1.3cm"
            tb.Columns(4).WidthStr = "11.0cm"
            tb.Columns(5).WidthStr = "1.4cm"
            tb.Columns(6).WidthStr = "1.5cm"
            tb.StyleTableCell.BackColor = Color.Goldenrod

            tb.Body.Cell(0, 0).RenderText.Text = "Year"
            tb.Body.Cell(0, 1).RenderText.Text = "Code"
            tb.Body.Cell(0, 2).RenderText.Text = "Lev"
            tb.Body.Cell(0, 3).RenderText.Text = "Creds"
            tb.Body.Cell(0, 4).RenderText.Text = "Title"
            tb.Body.Cell(0, 5).RenderText.Text = "Result"
            tb.Body.Cell(0, 6).RenderText.Text = "Creds" & Chr(13) & Chr(10) & "Gained"

            cpd.RenderBlock(tb)
            tb.Dispose()

            ' Each standard is rendered as its own one-row table in sorted order.
            For x = 1 To iCnt2
                tb = New RenderTable(cpd)

                tb.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
                tb.Columns.AddSome(7)
                tb.Body.Rows.AddSome(1)

                tb.Columns(0).WidthStr = "1.2cm"
                tb.Columns(1).WidthStr = "1.4cm"
                tb.Columns(2).WidthStr = "0.9cm"
                tb.Columns(3).WidthStr = "1.3cm"
                tb.Columns(4).WidthStr = "11.0cm"
                tb.Columns(5).WidthStr = "1.4cm"
                tb.Columns(6).WidthStr = "1.5cm"
                tb.StyleTableCell.BackColor = Color.White

                ' Only columns 0 to 6 are printed. The sort key in column 7 is not shown.
                For y = 0 To 6
                    tb.Body.Cell(0, y).RenderText.Text = "" & array(x, y)
                Next
                cpd.RenderBlock(tb)
                tb.Dispose()
            Next

            tb = New RenderTable(cpd)

            tb.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
            tb.Columns.AddSome(7)
            ' Row 0 holds the totals and row 1 holds the success rate under the Title column.
            tb.Body.Rows.AddSome(2)

            tb.Columns(0).WidthStr = "1.2cm"
            tb.Columns(1).WidthStr = "1.4cm"
            tb.Columns(2).WidthStr = "0.9cm"
            tb.Columns(3).WidthStr = "1.3cm"
            tb.Columns(4).WidthStr = "11.0cm"
            tb.Columns(5).WidthStr = "1.4cm"
            tb.Columns(6).WidthStr = "1.5cm"

            tb.StyleTableCell.BackColor = Color.White

            tb.Body.Cell(0, 1).RenderText.Text = "Totals"
            tb.Body.Cell(0, 3).RenderText.Text = "" & totArray(3).ToString

            tb.Body.Cell(0, 4).RenderText.Text = "" & totArray(4).ToString & " standards"

            tb.Body.Cell(0, 6).RenderText.Text = "" & totArray(6).ToString

            ' Rounds the gained percentage with halves going up. For 18 of 24 credits: 75 +
            ' 0.50001 gives Int 75. For 20 of 24: 83.33 + 0.50001 gives 83. For 1 of 8: 12.5 +
            ' 0.50001 gives 13.
            iVal = Int((Val("" & totArray(6).ToString) * 100 / Val("" & totArray(3).ToString)) + 0.50001)
            tb.Body.Cell(1, 4).RenderText.Text = "Student success rate : " & Format(iVal, "###") & "%"

            cpd.RenderBlock(tb)
            tb.Dispose()
            ' Adds a blank line after the section.
            cpd.RenderBlockText(vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Experiences rows are selected where Student ID equals lrec. The heading and column header
    ''' are always printed, even when the student has no experiences.
    ''' </summary>
    Friend Sub render_work_experience(ByVal cpd As C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer)
        '***************************************
        '* this routine will print the students work experiences                                        *
        '***************************************

        Dim x As Integer
        Dim bDoPrint As Boolean
        Dim s As String
        Dim wdata As DataTable
        Dim tb As RenderTable

        Dim myWDABase As WDABase

        cpd.RenderBlockText("Work Experiences" & vbCr & vbCr)

        tb = New RenderTable(cpd)

        tb.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
        ' Eight columns, with widths repeated exactly in each row table below so the columns line
        ' up.
        tb.Columns.AddSome(8)
        tb.Body.Rows.AddSome(1)

        tb.Columns(0).WidthStr = "1.2cm"
        tb.Columns(1).WidthStr = "4.0cm"
        tb.Columns(2).WidthStr = "4.0cm"
        tb.Columns(3).WidthStr = "4.0cm"
        tb.Columns(4).WidthStr = "2.1cm"
        tb.Columns(5).WidthStr = "2.1cm"
        tb.Columns(6).WidthStr = "1.3cm"
        tb.Columns(7).WidthStr = "1.1cm"
        tb.StyleTableCell.BackColor = Color.Goldenrod

        tb.Body.Cell(0, 0).RenderText.Text = "Schl" & Chr(13) & Chr(10) & "Year"
        tb.Body.Cell(0, 1).RenderText.Text = "Work" & Chr(13) & Chr(10) & "Experience"
        tb.Body.Cell(0, 2).RenderText.Text = "Area"
        tb.Body.Cell(0, 3).RenderText.Text = "Employer"
        tb.Body.Cell(0, 4).RenderText.Text = "From"
        tb.Body.Cell(0, 5).RenderText.Text = "To"
        tb.Body.Cell(0, 6).RenderText.Text = "Hrs/" & Chr(13) & Chr(10) & "Week"
        tb.Body.Cell(0, 7).RenderText.Text = "Wks"

        cpd.RenderBlock(tb)
        tb.Dispose()

        ' The SQL text is assigned after OpenConnection and before InitialiseCommand and
        ' InitialiseDataAdapter. Only after those calls is the table filled.
        myWDABase = New WDABase
        myWDABase.OpenConnection()
        ' The student ID is built into the SQL text as a number string.
        myWDABase.SQL = "Select * from [Experiences] where [Student ID] = " & lrec.ToString

        myWDABase.InitialiseCommand()
        myWDABase.InitialiseDataAdapter()
        wdata = New DataTable
        myWDABase.FillDataTable(wdata)
        ' No rows means only the header table is printed.
        If wdata.Rows.Count > 0 Then
            For x = 0 To wdata.Rows.Count - 1
                tb = New RenderTable(cpd)

                tb.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
                tb.Columns.AddSome(8)
                tb.Body.Rows.AddSome(1)

                tb.Columns(0).WidthStr = "1.2cm"
                tb.Columns(1).WidthStr = "4.0cm"
                tb.Columns(2).WidthStr = "4.0cm"
                tb.Columns(3).WidthStr = "4.0cm"
                tb.Columns(4).WidthStr = "2.1cm"
                tb.Columns(5).WidthStr = "2.1cm"
                tb.Columns(6).WidthStr = "1.3cm"
                tb.Columns(7).WidthStr = "1.1cm"
                tb.StyleTableCell.BackColor = Color.White

                ' Fields are read by position, 2 through 9. The first two fields of Experiences
                ' are not printed, and a change to the table's column order would shift what each
                ' printed column shows.
                tb.Body.Cell(0, 0).RenderText.Text = "" & wdata.Rows(x).Item(2)
                tb.Body.Cell(0, 1).RenderText.Text = "" & wdata.Rows(x).Item(3)
                tb.Body.Cell(0, 2).RenderText.Text = "" & wdata.Rows(x).Item(4)
                tb.Body.Cell(0, 3).RenderText.Text = "" & wdata.Rows(x).Item(5)
                tb.Body.Cell(0, 4).RenderText.Text = "" & wdata.Rows(x).Item(6)
                tb.Body.Cell(0, 5).RenderText.Text = "" & wdata.Rows(x).Item(7)
                tb.Body.Cell(0, 6).RenderText.Text = "" & wdata.Rows(x).Item(8)
                tb.Body.Cell(0, 7).RenderText.Text = "" & wdata.Rows(x).Item(9)

                cpd.RenderBlock(tb)
                tb.Dispose()
            Next
        End If
        ' The data table and WDABase are disposed once all rows are rendered.
        wdata.Dispose()
        myWDABase.Dispose()
        ' Adds a blank line after the section.
        cpd.RenderBlockText(vbCr)
    End Sub

End Module
