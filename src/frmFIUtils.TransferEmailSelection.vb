' Filters four grids by school year, lets the user tick students to copy between two Access
' databases, and loads students' email contacts so individual addresses can be ticked. Each filter
' hides a row by setting its height to 0 and shows it at 20. The select-all buttons and the
' transfer loops treat only rows with height above 0 as displayed, so a filter change decides
' which ticked rows they touch. Ticks are cell images looked up by key ("Button On"/"Button Off",
' "Emailson"/"Emailsoff"), so the setup routines must register those images before any cell uses
' them. The email tab is built in a fixed order: set up the grid, fill it, then recount.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32

Imports System.Data.OleDb

Partial Public Class frmFIUtils
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Database file names for the current transfer, set by Button1_Click and Button4_Click; the
	''' two handlers assign them in opposite directions.
	''' </summary>
	Dim sFromdbase, sTodbase As String
	''' <summary>
	''' Cleared to an empty string at the start of every transfer run.
	''' </summary>
	Dim sStudents As String
	
	''' <summary>
	''' Filters grdDbase1 by the year text in column 3, mapping CheckBox1 to CheckBox7 to years "7"
	''' to "13" and CheckBox23 to "14". With no box ticked every data row is shown; with any box
	''' ticked, only rows whose year box is ticked stay visible.
	''' </summary>
	Private Sub show_selected_years1()
		
		Dim sID As String
        Dim i, iSelected As Integer
		
		' Only whether the count is zero is used; it tells "no filter" apart from "filter on".
		If CheckBox1.Checked Then iSelected = iSelected + 1
		If CheckBox2.Checked Then iSelected = iSelected + 1
		If CheckBox3.Checked Then iSelected = iSelected + 1
		If CheckBox4.Checked Then iSelected = iSelected + 1
		If CheckBox5.Checked Then iSelected = iSelected + 1
		If CheckBox6.Checked Then iSelected = iSelected + 1
		If CheckBox7.Checked Then iSelected = iSelected + 1
        If CheckBox23.Checked Then iSelected = iSelected + 1
		
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' Row 0 is the header, so the loop starts at 1 and the header is never hidden.
		For i = 1 To grdDbase1.Rows - 1
			' Resets every row to 20 so rows hidden by an earlier filter come back when all boxes
			' are cleared.
			If iSelected = 0 Then
				grdDbase1.Row(i).Height = 20
			Else
				' The year is compared as exact text, so "07" or " 7" would not match any case and
				' would fall to Case Else.
				sID = grdDbase1.Cell(i, 3).Text
				Select Case sID
					Case "7"
						If CheckBox1.Checked Then
							grdDbase1.Row(i).Height = 20
						Else
							grdDbase1.Row(i).Height = 0
						End If
					Case "8"
						If CheckBox2.Checked Then
							grdDbase1.Row(i).Height = 20
						Else
							grdDbase1.Row(i).Height = 0
						End If
					Case "9"
						If CheckBox3.Checked Then
							grdDbase1.Row(i).Height = 20
						Else
							grdDbase1.Row(i).Height = 0
						End If
					Case "10"
						If CheckBox4.Checked Then
							grdDbase1.Row(i).Height = 20
						Else
							grdDbase1.Row(i).Height = 0
						End If
					Case "11"
						If CheckBox5.Checked Then
							grdDbase1.Row(i).Height = 20
						Else
							grdDbase1.Row(i).Height = 0
						End If
					Case "12"
						If CheckBox6.Checked Then
							grdDbase1.Row(i).Height = 20
						Else
							grdDbase1.Row(i).Height = 0
						End If
                    Case "13"
                        If CheckBox7.Checked Then
                            grdDbase1.Row(i).Height = 20
                        Else
                            grdDbase1.Row(i).Height = 0
                        End If
                    Case "14"
                        If CheckBox23.Checked Then
                            grdDbase1.Row(i).Height = 20
                        Else
                            grdDbase1.Row(i).Height = 0
                        End If
					' Any year outside "7" to "14", including a blank cell, is hidden whenever at
					' least one box is ticked. For example, with only CheckBox2 ticked, a row with
					' year "8" stays at 20 and rows with "7" or "" go to 0.
					Case Else
						grdDbase1.Row(i).Height = 0
				End Select
			End If
		Next i
		
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
		
	End Sub
	
	''' <summary>
	''' Same filter as show_selected_years1, applied to grdDbase2 with CheckBox8 to CheckBox14 for
	''' years "7" to "13" and CheckBox32 for "14".
	''' </summary>
	Private Sub show_selected_years2()
		
		Dim sID As String
        Dim i, iSelected As Integer
		
		If CheckBox8.Checked Then iSelected = iSelected + 1
		If CheckBox9.Checked Then iSelected = iSelected + 1
		If CheckBox10.Checked Then iSelected = iSelected + 1
		If CheckBox11.Checked Then iSelected = iSelected + 1
		If CheckBox12.Checked Then iSelected = iSelected + 1
		If CheckBox13.Checked Then iSelected = iSelected + 1
		If CheckBox14.Checked Then iSelected = iSelected + 1
		If CheckBox32.Checked Then iSelected = iSelected + 1
		
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		For i = 1 To grdDbase2.Rows - 1
			If iSelected = 0 Then
				grdDbase2.Row(i).Height = 20
			Else
				sID = grdDbase2.Cell(i, 3).Text
				Select Case sID
					Case "7"
						If CheckBox8.Checked Then
							grdDbase2.Row(i).Height = 20
						Else
							grdDbase2.Row(i).Height = 0
						End If
					Case "8"
						If CheckBox9.Checked Then
							grdDbase2.Row(i).Height = 20
						Else
							grdDbase2.Row(i).Height = 0
						End If
					Case "9"
						If CheckBox10.Checked Then
							grdDbase2.Row(i).Height = 20
						Else
							grdDbase2.Row(i).Height = 0
						End If
					Case "10"
						If CheckBox11.Checked Then
							grdDbase2.Row(i).Height = 20
						Else
							grdDbase2.Row(i).Height = 0
						End If
					Case "11"
						If CheckBox12.Checked Then
							grdDbase2.Row(i).Height = 20
						Else
							grdDbase2.Row(i).Height = 0
						End If
					Case "12"
						If CheckBox13.Checked Then
							grdDbase2.Row(i).Height = 20
						Else
							grdDbase2.Row(i).Height = 0
						End If
                    Case "13"
                        If CheckBox14.Checked Then
                            grdDbase2.Row(i).Height = 20
                        Else
                            grdDbase2.Row(i).Height = 0
                        End If
                    Case "14"
                        If CheckBox32.Checked Then
                            grdDbase2.Row(i).Height = 20
                        Else
                            grdDbase2.Row(i).Height = 0
                        End If
					Case Else
						grdDbase2.Row(i).Height = 0
				End Select
			End If
		Next i
		
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
		
	End Sub
	
	''' <summary>
	''' Same filter applied to grdEmails with CheckBox15 to CheckBox22 for years "7" to "14".
	''' </summary>
	Private Sub show_selected_years3()
		
		Dim sID As String
        Dim i, iSelected As Integer
		
		If CheckBox15.Checked Then iSelected = iSelected + 1
		If CheckBox16.Checked Then iSelected = iSelected + 1
		If CheckBox17.Checked Then iSelected = iSelected + 1
		If CheckBox18.Checked Then iSelected = iSelected + 1
		If CheckBox19.Checked Then iSelected = iSelected + 1
		If CheckBox20.Checked Then iSelected = iSelected + 1
		If CheckBox21.Checked Then iSelected = iSelected + 1
		If CheckBox22.Checked Then iSelected = iSelected + 1
		
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		For i = 1 To grdEmails.Rows - 1
			If iSelected = 0 Then
				grdEmails.Row(i).Height = 20
			Else
				sID = grdEmails.Cell(i, 3).Text
				Select Case sID
					Case "7"
						If CheckBox15.Checked Then
							grdEmails.Row(i).Height = 20
						Else
							grdEmails.Row(i).Height = 0
						End If
					Case "8"
						If CheckBox16.Checked Then
							grdEmails.Row(i).Height = 20
						Else
							grdEmails.Row(i).Height = 0
						End If
					Case "9"
						If CheckBox17.Checked Then
							grdEmails.Row(i).Height = 20
						Else
							grdEmails.Row(i).Height = 0
						End If
					Case "10"
						If CheckBox18.Checked Then
							grdEmails.Row(i).Height = 20
						Else
							grdEmails.Row(i).Height = 0
						End If
					Case "11"
						If CheckBox19.Checked Then
							grdEmails.Row(i).Height = 20
						Else
							grdEmails.Row(i).Height = 0
						End If
					Case "12"
						If CheckBox20.Checked Then
							grdEmails.Row(i).Height = 20
						Else
							grdEmails.Row(i).Height = 0
						End If
					Case "13"
						If CheckBox21.Checked Then
							grdEmails.Row(i).Height = 20
						Else
							grdEmails.Row(i).Height = 0
						End If
					Case "14"
						If CheckBox22.Checked Then
							grdEmails.Row(i).Height = 20
						Else
							grdEmails.Row(i).Height = 0
						End If
					Case Else
						grdEmails.Row(i).Height = 0
				End Select
			End If
		Next i
		
		' Called after the heights are set, so it runs against the new filter.
		Call count_selected_emails()
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
		
	End Sub
	
	''' <summary>
	''' Same filter applied to grdSelect with CheckBox24 to CheckBox31 for years "7" to "14",
	''' followed by a call to count_selected_kids.
	''' </summary>
	Private Sub show_selected_years4()
		
		Dim sID As String
        Dim i, iSelected As Integer
		
		If CheckBox24.Checked Then iSelected = iSelected + 1
		If CheckBox25.Checked Then iSelected = iSelected + 1
		If CheckBox26.Checked Then iSelected = iSelected + 1
		If CheckBox27.Checked Then iSelected = iSelected + 1
		If CheckBox28.Checked Then iSelected = iSelected + 1
		If CheckBox29.Checked Then iSelected = iSelected + 1
		If CheckBox30.Checked Then iSelected = iSelected + 1
		If CheckBox31.Checked Then iSelected = iSelected + 1
		
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		For i = 1 To grdSelect.Rows - 1
			If iSelected = 0 Then
				grdSelect.Row(i).Height = 20
			Else
				sID = grdSelect.Cell(i, 3).Text
				Select Case sID
					Case "7"
						If CheckBox24.Checked Then
							grdSelect.Row(i).Height = 20
						Else
							grdSelect.Row(i).Height = 0
						End If
					Case "8"
						If CheckBox25.Checked Then
							grdSelect.Row(i).Height = 20
						Else
							grdSelect.Row(i).Height = 0
						End If
					Case "9"
						If CheckBox26.Checked Then
							grdSelect.Row(i).Height = 20
						Else
							grdSelect.Row(i).Height = 0
						End If
					Case "10"
						If CheckBox27.Checked Then
							grdSelect.Row(i).Height = 20
						Else
							grdSelect.Row(i).Height = 0
						End If
					Case "11"
						If CheckBox28.Checked Then
							grdSelect.Row(i).Height = 20
						Else
							grdSelect.Row(i).Height = 0
						End If
					Case "12"
						If CheckBox29.Checked Then
							grdSelect.Row(i).Height = 20
						Else
							grdSelect.Row(i).Height = 0
						End If
					Case "13"
						If CheckBox30.Checked Then
							grdSelect.Row(i).Height = 20
						Else
							grdSelect.Row(i).Height = 0
						End If
					Case "14"
						If CheckBox31.Checked Then
							grdSelect.Row(i).Height = 20
						Else
							grdSelect.Row(i).Height = 0
						End If
					Case Else
						grdSelect.Row(i).Height = 0
				End Select
			End If
		Next i
		
		'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
		
		' Called after the cursor is restored, unlike show_selected_years3, which recounts before
		' restoring it.
		Call count_selected_kids()
		
	End Sub
	
	''' <summary>
	''' Copies ticked students from the database chosen in cmbDBase1 to the one chosen in cmbDBase2,
	''' one call to transfer_student_twixt_two per student.
	''' </summary>
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
		
		Dim i As Integer
		
		' The combo box shows the main database with a descriptive label, so that exact text is
		' turned back into the file name; any other entry is used as typed.
		If cmbDBase1.Text = "fi.mdb (The main dabase)" Then
			sFromdbase = "fi.mdb"
		Else 
			sFromdbase = cmbDBase1.Text
		End If
		
		If cmbDBase2.Text = "fi.mdb (The main dabase)" Then
			sTodbase = "fi.mdb"
		Else 
			sTodbase = cmbDBase2.Text
		End If
		' Stops before any transfer when both sides name the same file. The check runs after the
		' label mapping, so the descriptive label and "fi.mdb" count as the same file.
		If sFromdbase = sTodbase Then MsgBox("Please choose two different databases") : Exit Sub
		
		txtWho.Visible = True
		' Both counters are reset so each run starts from zero.
		sStudents = ""
		iCount = 0
		
		For i = 1 To grdDbase1.Rows - 1
			' A row is sent only if it is ticked and shown; a ticked row hidden by the year filter
			' is skipped. With And, both tests are always evaluated.
			If grdDbase1.Cell(i, 1).ImageKey = "Button On" And grdDbase1.Row(i).Height > 0 Then
				txtWho.Text = "Transferring : " & grdDbase1.Cell(i, 2).Text
				txtWho.Refresh()
				' Column 0 holds the student Id as text; Val turns a blank or non-numeric cell
				' into 0.
				Call transfer_student_twixt_two(Val(
					grdDbase1.Cell(i, 0).Text), sFromdbase, sTodbase)
			End If
		Next i
		
		txtWho.Visible = False
		' Runs once, after the whole loop, rather than after each student.
		Call display_left()
		Call display_right()
		
	End Sub
	
	''' <summary>
	''' Mirror of Button1_Click: copies ticked rows of grdDbase2 from the cmbDBase2 database into
	''' the cmbDBase1 database.
	''' </summary>
	Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
		
		Dim i As Integer
		
		' Note the reversed roles: cmbDBase1 here becomes the destination.
		If cmbDBase1.Text = "fi.mdb (The main dabase)" Then
			sTodbase = "fi.mdb"
		Else 
			sTodbase = cmbDBase1.Text
		End If
		
		If cmbDBase2.Text = "fi.mdb (The main dabase)" Then
			sFromdbase = "fi.mdb"
		Else 
			sFromdbase = cmbDBase2.Text
		End If
		If sFromdbase = sTodbase Then MsgBox("Please choose two different databases") : Exit Sub
		
		txtWho.Visible = True
		sStudents = ""
		iCount = 0
		
		For i = 1 To grdDbase2.Rows - 1
			' Ticks and visibility are read from grdDbase2, the grid of the source database.
			If grdDbase2.Cell(i, 1).ImageKey = "Button On" And grdDbase2.Row(i).Height > 0 Then
				txtWho.Text = "Transferring : " & grdDbase2.Cell(i, 2).Text
				txtWho.Refresh()
				Call transfer_student_twixt_two(Val(
					grdDbase2.Cell(i, 0).Text), sFromdbase, sTodbase)
			End If
		Next i
		
		txtWho.Visible = False
		Call display_left()
		Call display_right()

    End Sub

    ''' <summary>
    ''' Toggles the tick on every displayed row of grdDbase1. The button caption holds the toggle
    ''' state, so it must match these literals exactly.
    ''' </summary>
    Private Sub cmdSelect1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect1.Click

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim iRow As Integer
        ' The caption is flipped before the loop, so the next click does the opposite.
        If cmdSelect1.Text = "Select all displayed students" Then
            cmdSelect1.Text = "Deselect all displayed students"
            For iRow = 1 To grdDbase1.Rows - 1
                ' Hidden rows keep whatever tick they had, and the transfer skips them anyway.
                If grdDbase1.Row(iRow).Height > 0 Then
                    grdDbase1.Cell(iRow, 1).SetImage("Button On")
                End If
            Next iRow
        Else
            cmdSelect1.Text = "Select all displayed students"
            For iRow = 1 To grdDbase1.Rows - 1
                If grdDbase1.Row(iRow).Height > 0 Then
                    grdDbase1.Cell(iRow, 1).SetImage("Button Off")
                End If
            Next iRow
        End If


        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Same caption-driven toggle as cmdSelect1_Click, applied to grdDbase2.
    ''' </summary>
    Private Sub cmdSelect2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect2.Click

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim iRow As Integer
        If cmdSelect2.Text = "Select all displayed students" Then
            cmdSelect2.Text = "Deselect all displayed students"
            For iRow = 1 To grdDbase2.Rows - 1
                If grdDbase2.Row(iRow).Height > 0 Then
                    grdDbase2.Cell(iRow, 1).SetImage("Button On")
                End If
            Next iRow
        Else
            cmdSelect2.Text = "Select all displayed students"
            For iRow = 1 To grdDbase2.Rows - 1
                If grdDbase2.Row(iRow).Height > 0 Then
                    grdDbase2.Cell(iRow, 1).SetImage("Button Off")
                End If
            Next iRow
        End If


        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Prepares grdEmails as an empty 11-column grid. Columns 5 to 7 show the student, CG1 and CG2
    ''' tick images, and hidden columns 8 to 10 hold the matching address text, three columns to the
    ''' right of each tick.
    ''' </summary>
    Private Sub setup_grdEmails()

        With grdEmails
            ' Clears over the grid's current size before the column count changes, so it covers
            ' whatever the previous layout was.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()

            .Cols = 11
            .Column(0).Width = 0
            .Column(1).Width = 20
            .Column(2).Width = 220
            .Column(3).Width = 60
            .Column(4).Width = 0
            .Column(5).Width = 50
            .Column(6).Width = 50
            .Column(7).Width = 50

            ' Zero widths hide the address columns, which the click and select-all handlers still
            ' read to decide whether a tick is allowed.
            .Column(8).Width = 0
            .Column(9).Width = 0
            .Column(10).Width = 0

            .Cell(0, 2).Text = "Students"
            .Cell(0, 3).Text = "Year"
            .Cell(0, 5).Text = "Students"
            .Cell(0, 6).Text = "CG1"
            .Cell(0, 7).Text = "CG2"

            ' Keeps only the header row; display_email_students later sets the row count from the
            ' query.
            .Rows = 1

            .ExtendLastCol = False

            ' These keys must exist before display_email_students calls SetImage with them.
            .Images.Add(PictureBox6.Image, "Emailsoff")
            .Images.Add(PictureBox5.Image, "Emailson")

            .DisplayFocusRect = False

        End With

    End Sub

    ''' <summary>
    ''' Toggles one email tick when the user clicks a tick column in a data row.
    ''' </summary>
    Private Sub grdEmails_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles grdEmails.Click
        Dim iRow, iCol As Integer
        ' MouseRow and MouseCol give the cell under the pointer; row 0 is the header and is
        ' ignored.
        iRow = grdEmails.MouseRow
        iCol = grdEmails.MouseCol
        If iRow > 0 Then
            ' iCol + 3 finds the address column for the tick clicked: column 5 checks 8, 6 checks
            ' 9 and 7 checks 10. A tick with no stored address cannot be switched on.
            If (iCol = 5 Or iCol = 6 Or iCol = 7) AndAlso grdEmails.Cell(iRow, iCol + 3).Text <> "" Then
                If grdEmails.Cell(iRow, iCol).ImageKey = "Emailsoff" Then
                    grdEmails.Cell(iRow, iCol).SetImage("Emailson")
                Else
                    grdEmails.Cell(iRow, iCol).SetImage("Emailsoff")
                End If
            End If
            ' Runs for any click on a data row, even outside the tick columns.
            Call count_selected_emails()
        End If

    End Sub

    ''' <summary>
    ''' Ticks or clears the student-email column (5) on displayed rows that have an address in
    ''' column 8, with the caption holding the toggle state.
    ''' </summary>
    Private Sub cmdSelect3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect3.Click

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim iRow As Integer
        If cmdSelect3.Text = "Select all" Then
            cmdSelect3.Text = "Select none"
            For iRow = 1 To grdEmails.Rows - 1
                'only applies to visible rows
                If grdEmails.Row(iRow).Height > 0 Then
                    ' A row with no student address gets no image, so count_selected_emails never
                    ' sees a tick there.
                    If grdEmails.Cell(iRow, 8).Text <> "" Then grdEmails.Cell(iRow, 5).SetImage("Emailson")
                End If
            Next iRow
        Else
            cmdSelect3.Text = "Select all"
            For iRow = 1 To grdEmails.Rows - 1
                'only applies to visible rows
                If grdEmails.Row(iRow).Height > 0 Then
                    If grdEmails.Cell(iRow, 8).Text <> "" Then grdEmails.Cell(iRow, 5).SetImage("Emailsoff")
                End If
            Next iRow
        End If

        Call count_selected_emails()

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Same toggle for the CG1 column: tick column 6 and address column 9.
    ''' </summary>
    Private Sub cmdSelect4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect4.Click

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim iRow As Integer
        If cmdSelect4.Text = "Select all" Then
            cmdSelect4.Text = "Select none"
            For iRow = 1 To grdEmails.Rows - 1
                'only applies to visible rows
                If grdEmails.Row(iRow).Height > 0 Then
                    ' The same address-present test keeps empty CG1 cells unticked.
                    If grdEmails.Cell(iRow, 9).Text <> "" Then grdEmails.Cell(iRow, 6).SetImage("Emailson")
                End If
            Next iRow
        Else
            cmdSelect4.Text = "Select all"
            For iRow = 1 To grdEmails.Rows - 1
                'only applies to visible rows
                If grdEmails.Row(iRow).Height > 0 Then
                    If grdEmails.Cell(iRow, 9).Text <> "" Then grdEmails.Cell(iRow, 6).SetImage("Emailsoff")
                End If
            Next iRow
        End If

        Call count_selected_emails()
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Same toggle for the CG2 column: tick column 7 and address column 10.
    ''' </summary>
    Private Sub cmdSelect5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelect5.Click

        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim iRow As Integer
        If cmdSelect5.Text = "Select all" Then
            cmdSelect5.Text = "Select none"
            For iRow = 1 To grdEmails.Rows - 1
                'only applies to visible rows
                If grdEmails.Row(iRow).Height > 0 Then
                    ' The same address-present test keeps empty CG2 cells unticked.
                    If grdEmails.Cell(iRow, 10).Text <> "" Then grdEmails.Cell(iRow, 7).SetImage("Emailson")
                End If
            Next iRow
        Else
            cmdSelect5.Text = "Select all"
            For iRow = 1 To grdEmails.Rows - 1
                'only applies to visible rows
                If grdEmails.Row(iRow).Height > 0 Then
                    If grdEmails.Cell(iRow, 10).Text <> "" Then grdEmails.Cell(iRow, 7).SetImage("Emailsoff")
                End If
            Next iRow
        End If

        Call count_selected_emails()
        'UPGRADE_WARNING: Screen property Screen.MousePointer has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Prepares grdSelect as an empty 6-column grid with hidden columns 0 and 5, the year in column
    ''' 3 (which show_selected_years4 filters on) and the tick images it uses.
    ''' </summary>
    Private Sub setup_grdSelect()

        With grdSelect
            ' Clears over the current size before the column count is set to 6.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()

            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 20
            .Column(2).Width = 180
            .Column(3).Width = 50
            .Column(4).Width = 50
            .Column(5).Width = 0

            .Cell(0, 2).Text = "Students"
            .Cell(0, 3).Text = "Year"
            .Cell(0, 4).Text = "Class"

            .Rows = 1

            .ExtendLastCol = False

            ' Registers the same "Button On"/"Button Off" keys used elsewhere on this form, here
            ' for grdSelect.
            .Images.Add(PictureBox4.Image, "Button On")
            .Images.Add(PictureBox3.Image, "Button Off")

            .DisplayFocusRect = False

        End With

    End Sub

    ''' <summary>
    ''' Loads every student from the main database who has at least one student or caregiver email
    ''' address into grdEmails. Each address present starts unticked.
    ''' </summary>
    Private Sub display_email_students()

        ' Always reads the main fi.mdb, whichever databases are chosen on the transfer tab.
        sMainfile = sDbasepath & "\fi.mdb"

        ALRITRAConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

        ' In Access SQL, "'' & [field]" turns Null into an empty string, so a Null and an empty
        ' address are both treated as missing; a student with all three missing is left out.
        sMUSACSQL = "SELECT [Id], [Family name], [First names], [Yearlevel], [Email], [CG1email], [CG2Email] from [Students] WHERE ('' & [Email] <> '' or '' & [CG1Email] <> '' or '' & [CG2Email] <> '') ORDER BY [Family name], [First names]"

        Try
            ALRITRACommand = New OleDbCommand(sMUSACSQL, ALRITRAConnection)
            ALRITRACommand.CommandType = System.Data.CommandType.Text
        Catch oExcept As OleDbException
            ' Rewraps the error in a plain Exception that keeps the message and the original's
            ' InnerException, but not the OleDbException itself.
            Throw New System.Exception(oExcept.Message, oExcept.InnerException)
        End Try

        Try
            ALRITRADataAdapter = New OleDbDataAdapter
            ALRITRADataAdapter.SelectCommand = ALRITRACommand
        Catch oExcept As OleDbException
            Throw New System.Exception(oExcept.Message, oExcept.InnerException)
        End Try

        Dim ALRITRADataTable As New DataTable
        ' Fill opens the closed connection itself and closes it again afterwards, so no explicit
        ' Open is needed.
        ALRITRADataAdapter.Fill(ALRITRADataTable)

        ' With no matching students the grid is left with only its header row.
        If ALRITRADataTable.Rows.Count > 0 Then

            ' One extra row for the header, so data row i goes to grid row i + 1.
            grdEmails.Rows = ALRITRADataTable.Rows.Count + 1

            Dim i As Integer
            For i = 0 To ALRITRADataTable.Rows.Count - 1
                grdEmails.Cell(i + 1, 0).Text = ALRITRADataTable.Rows(i)(0).ToString
                ' Column 2 is displayed as "Family, First"; for example, family "Ng" and first
                ' names "Ana" give "Ng, Ana".
                grdEmails.Cell(i + 1, 2).Text = "" & ALRITRADataTable.Rows(i)(1) & ", " & ALRITRADataTable.Rows(i)(2)
                grdEmails.Cell(i + 1, 3).Text = "" & ALRITRADataTable.Rows(i)(3)
                ' An address that is present gets an unticked image in the tick column and its
                ' text in the hidden column three to the right; a missing address leaves both
                ' cells empty.
                If "" & ALRITRADataTable.Rows(i)(4).ToString <> "" Then
                    grdEmails.Cell(i + 1, 5).SetImage("Emailsoff")
                    grdEmails.Cell(i + 1, 8).Text = "" & ALRITRADataTable.Rows(i)(4).ToString
                End If
                If "" & ALRITRADataTable.Rows(i)(5).ToString <> "" Then
                    grdEmails.Cell(i + 1, 6).SetImage("Emailsoff")
                    grdEmails.Cell(i + 1, 9).Text = "" & ALRITRADataTable.Rows(i)(5).ToString
                End If
                If "" & ALRITRADataTable.Rows(i)(6).ToString <> "" Then
                    grdEmails.Cell(i + 1, 7).SetImage("Emailsoff")
                    grdEmails.Cell(i + 1, 10).Text = "" & ALRITRADataTable.Rows(i)(6).ToString
                End If
            Next i

            ' Re-sorts on the combined name text after filling, on top of the ORDER BY in the
            ' query.
            grdEmails.Column(2).Sort(FlexCell.SortEnum.Ascending)

        End If

        ' Clean-up runs only on the normal path; an exception from Fill skips it.
        ALRITRADataAdapter.Dispose()
        ALRITRACommand.Dispose()
        ALRITRAConnection.Close()
        ALRITRAConnection.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the email tab: it highlights this button and requires a school email address before
    ''' building the list.
    ''' </summary>
    Private Sub cmdEmails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEmails.Click

        Call clear_buttons()
        cmdEmails.ForeColor = Color.White
        cmdEmails.BackColor = Color.FromArgb(255, 0, 105, 255)

        ' The address comes from get_default and is kept in sSchoolemail; an empty value stops the
        ' tab from opening.
        sSchoolemail = get_default("School email address")
        If sSchoolemail = "" Then
            MsgBox("Before you can use this utility you must visit Configuration and specify your school's email address")
            Exit Sub
        End If

        ' Setup has to come first; it clears the grid and registers the image keys the fill then
        ' uses.
        Call setup_grdEmails()
        Call display_email_students()
        ' A new list has nothing chosen, so the count and the select buttons start again.
        Call count_selected_emails()
        ' Captions must read "Select all" so the next select click ticks rather than clears.
        cmdSelect3.Text = "Select all" : cmdSelect4.Text = "Select all" : cmdSelect5.Text = "Select all"

        ' Switches to the third tab (index 2) only after the list is built.
        tabUtils.SelectedIndex = 2

    End Sub

End Class
