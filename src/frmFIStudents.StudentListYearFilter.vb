' Loads student records into the vsfStudents grid and then shows or hides rows by year level
' according to eight checkboxes. load_existing_students rebuilds the grid from scratch and writes
' one row per record. show_selected_years only changes row heights, so it relies on the year text
' the loader put in column 4. Every checkbox change runs the same filter, which re-reads all eight
' boxes each time. A shown row has height 20 and a hidden row has height 0.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data

Partial Public Class frmFIStudents
	Inherits System.Windows.Forms.Form

    ' ====================================================================================================
    '   Load the students from the table to the grid
    ' ====================================================================================================
    Private Sub load_existing_students(Optional ByVal iFlag As Integer = 0)

        ' iFlag controls view
        '   0         -->   All    - do not specify
        '   otherwise -->   Not changed yet

        Dim i As Integer                ' Loop
        Dim dt As DataTable
        Dim oWDA As WDABase

        ' set up the grid
        With vsfStudents
            ' Setting Rows to 1 keeps only the header row, so reloading replaces the previous
            ' students instead of appending to them.
            .Rows = 1
            .Cols = 7
            ' Column 0 holds the record ID but has zero width, so it is kept in the grid without
            ' being visible.
            .Column(0).Width = 0
            .Column(1).Width = 18
            .Column(2).Width = 82
            .Column(3).Width = 130
            .Column(4).Width = 100
            ' Columns 5 and 6 are also zero width, and this loader writes nothing into them.
            .Column(5).Width = 0
            .Column(6).Width = 0
            .Cell(0, 0).Text = "RecordID"
            .Cell(0, 1).Text = ""
            .Cell(0, 2).Text = "Family name"
            .Cell(0, 3).Text = "First names"
            .Cell(0, 4).Text = "Year"
            .Column(4).Alignment = 6
            .LeftCol = 0
            ' set up an image for the FI standard
            .Images.Add(picYellow.Image, "Yellow")
        End With

        ' open connection
        oWDA = New WDABase
        ' Calls run in a fixed order: open the connection, set SQL, build the command, build the
        ' adapter, fill the table, then dispose.
        oWDA.OpenConnection()

        ' get all students back
        If iFlag = 0 Then
            oWDA.SQL = "Select * from [Students] order by [Family name], [First names]"
        Else
            ' Any non-zero flag keeps only rows whose Changed value is 0, and this query has no
            ' ORDER BY, so the row order is not sorted by name.
            oWDA.SQL = "Select * from [Students] where [Changed] = 0"
        End If
        oWDA.InitialiseCommand()
        oWDA.InitialiseDataAdapter()

        dt = New DataTable
        oWDA.FillDataTable(dt)

        If dt.Rows.Count > 0 Then
            ' One extra row for the header, so 25 records give 26 grid rows with the data in rows
            ' 1 to 25.
            vsfStudents.Rows = dt.Rows.Count + 1
            For i = 0 To dt.Rows.Count - 1
                ' put the pieces together one by one
                vsfStudents.Cell(i + 1, 0).Text = "" & dt.Rows(i).Item(0).ToString
                ' Select * means these item indexes (1 family name, 2 first names, 6 year) depend
                ' on the column order of the Students table.
                vsfStudents.Cell(i + 1, 2).Text = "" & dt.Rows(i).Item(1)
                vsfStudents.Cell(i + 1, 3).Text = "" & dt.Rows(i).Item(2)
                vsfStudents.Cell(i + 1, 4).Text = "" & dt.Rows(i).Item(6)   ' year
                ' show existance of a FI standard
                If "" & dt.Rows(i).Item(142).ToString <> "" Then vsfStudents.Cell(i + 1, 1).SetImage("Yellow")
            Next
        End If

        ' The DataTable was already filled, so the grid is populated before the data access object
        ' is disposed.
        oWDA.Dispose()

    End Sub


#Region "Initial sorting of the students in the display"


    ''' <summary>
    ''' All eight checkbox handlers only call show_selected_years. Checkboxes 1 to 8 match years 7
    ''' to 14 in that routine.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        show_selected_years()

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        show_selected_years()

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged

        show_selected_years()

    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged

        show_selected_years()

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged

        show_selected_years()

    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged

        show_selected_years()

    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged

        show_selected_years()

    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged

        show_selected_years()

    End Sub


    Private Sub show_selected_years()
        ' =========================================================================================
        '   hide the rows that do not conform to what is selected
        '   when none are selected then show all
        ' =========================================================================================
        Dim i As Integer
        ' iCount starts at 0 and only its zero or non-zero state matters. Zero means no filter, so
        ' every row is shown.
        Dim iCount As Integer

        ' see how many are selected
        If CheckBox1.Checked Then iCount = iCount + 1
        If CheckBox2.Checked Then iCount = iCount + 1
        If CheckBox3.Checked Then iCount = iCount + 1
        If CheckBox4.Checked Then iCount = iCount + 1
        If CheckBox5.Checked Then iCount = iCount + 1
        If CheckBox6.Checked Then iCount = iCount + 1
        If CheckBox7.Checked Then iCount = iCount + 1
        If CheckBox8.Checked Then iCount = iCount + 1

        ' set initial processing status
        Cursor.Current = Cursors.WaitCursor
        ' loop through the students
        For i = 1 To vsfStudents.Rows - 1
            ' check if any selected  - if none then it shows everyone
            If iCount = 0 Then
                ' show student row
                vsfStudents.Row(i).Height = 20
            Else
                ' check if this one should show
                Select Case vsfStudents.Cell(i, 4).Text
                    ' Years are matched as exact text starting from row 1, so the header row is
                    ' never hidden. For example, with only CheckBox2 checked, a row with year "8"
                    ' gets height 20 and a row with year "9" gets 0. A value such as "07" would
                    ' fall to Case Else.
                    Case "7"
                        If CheckBox1.Checked Then vsfStudents.Row(i).Height = 20 Else vsfStudents.Row(i).Height = 0
                    Case "8"
                        If CheckBox2.Checked Then vsfStudents.Row(i).Height = 20 Else vsfStudents.Row(i).Height = 0
                    Case "9"
                        If CheckBox3.Checked Then vsfStudents.Row(i).Height = 20 Else vsfStudents.Row(i).Height = 0
                    Case "10"
                        If CheckBox4.Checked Then vsfStudents.Row(i).Height = 20 Else vsfStudents.Row(i).Height = 0
                    Case "11"
                        If CheckBox5.Checked Then vsfStudents.Row(i).Height = 20 Else vsfStudents.Row(i).Height = 0
                    Case "12"
                        If CheckBox6.Checked Then vsfStudents.Row(i).Height = 20 Else vsfStudents.Row(i).Height = 0
                    Case "13"
                        If CheckBox7.Checked Then vsfStudents.Row(i).Height = 20 Else vsfStudents.Row(i).Height = 0
                    Case "14"
                        If CheckBox8.Checked Then vsfStudents.Row(i).Height = 20 Else vsfStudents.Row(i).Height = 0
                    ' A blank or unlisted year is hidden only while at least one box is checked.
                    ' With none checked, those rows stay visible.
                    Case Else
                        ' hide students without a year level
                        vsfStudents.Row(i).Height = 0
                End Select
            End If
        Next
        ' reset cursor
        Cursor.Current = Cursors.Arrow

    End Sub

#End Region

End Class
