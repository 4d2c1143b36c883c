' Builds and previews a landscape report that counts a period's appointments by year level,
' ethnicity and gender. Appointments for one advisor or for all are read, filtered by date and
' tallied into the on-screen grid grdAnalysis. Each pupil appointment triggers a lookup of that
' student's year, gender and ethnicity. The finished grid is then copied cell by cell into two
' render tables on cpd1, so the grid must be filled before the print step.
Imports C1.C1PrintDocument 'used for print preview
Imports C1.Win.C1PrintPreview 'used for print preview
Imports System.Data.OleDb

Partial Public Class frmFIPrints
	Inherits System.Windows.Forms.Form

#Region "Code for Print_appointments_analysis_gender"

	Private Sub Print_appointments_analysis_gender()
		Dim dt_Start As DateTime = dtp1.Value
		Dim dt_end As DateTime = dtp2.Value
		Dim s_DateCriteria As String
		Dim l_CompareDate As Long
		Dim l_StartDate As Long
		Dim l_EndDate As Long
		Dim i As Integer
		Dim si_grdRow As Integer
		Dim si_grdCol As Integer
		Dim s_Ethnicity As String
		Dim s_Year As String
		Dim s_Gender As String
		Dim l_Pos As Integer
		Dim db_Count As Integer
		Dim rpt As C1PrintDocument
		Dim tbl1 As RenderTable
		Dim tbl2 As RenderTable
		Dim Appts As WDABase
		Dim Student As WDABase
		'Selection of tabs is out of sync (1 less than it should be)
		TabControl1.SelectedIndex = 1
		'Check that user has selected two VALID dates
		Select Case DateDiff(DateInterval.Day, dt_Start, dt_end)
			' A start date later than the end date gives a negative day difference and aborts
			' before any cursor or grid change; equal dates are allowed.
			Case Is < 0 'Invalid date choice (1 or more)
				MsgBox("Invalid choice (Dates the wrong way round)" & vbCr & "Please reselect")
				Return
		End Select
		'Set mouse pointer to Hourglass
		Me.Cursor = Cursors.WaitCursor
		setup_grdanalysis(0)
		' Eleven rows gives indexes 0 to 10. Rows 2 to 9 take year levels 7 to 14 (year minus 5),
		' and row 10 holds the totals.
		grdAnalysis.Rows = 11
		For i = 7 To 14
			If i < 10 Then
				grdAnalysis.Cell(i - 5, 0).Text = "Year " & i.ToString
			Else
				grdAnalysis.Cell(i - 5, 0).Text = "Year" & i.ToString
			End If
		Next
		grdAnalysis.Cell(10, 0).Text = "Totals"
		s_DateCriteria = Format(dt_Start, "yyyyMMdd")
		' Dates become yyyyMMdd numbers so that plain numeric comparison orders them correctly.
		l_StartDate = CLng(Val(s_DateCriteria))
		s_DateCriteria = Format(dt_end, "yyyyMMdd")
		l_EndDate = CLng(Val(s_DateCriteria))
		Appts = New WDABase
		Appts.OpenConnection()
		db_Count = 0
		Try
			' Any selection other than the exact text "All advisors" is treated as one user's
			' name.
			If cmbUsers.Text = "All advisors" Then
				Appts.SQL = "Select * from [Appointments] order by [Appointment_Date], [Student], [Student_ID]"
			Else
				Appts.SQL = "Select * from [Appointments] where [User] = '" & twinapostrophes(cmbUsers.Text) & "' order by [Appointment_Date], [Student], [Student_ID]"
			End If
			Appts.InitialiseCommand()
			Appts.InitialiseDataAdapter()
			Dim Appointments As New DataTable()
			Appts.FillDataTable(Appointments)
			Dim ApptRow As DataRow
			Dim s_CompareStudent As String = ""
			If Appointments.Rows.Count > 0 Then
				For i = 0 To Appointments.Rows.Count - 1
					ApptRow = Appointments.Rows(i)
					s_DateCriteria = ApptRow(1)
					' A ten-character stored date is taken as dd/MM/yyyy and rearranged into
					' yyyyMMdd; any other length is passed to Val unchanged.
					If Len(s_DateCriteria) = 10 Then
						s_DateCriteria = (sRight(s_DateCriteria, 4) & Mid(s_DateCriteria, 4, 2) & sLeft(s_DateCriteria, 2))
					End If
					l_CompareDate = CLng(Val(s_DateCriteria))
					' Column 4 holds the student ID; rows whose ID is -999 are left out of every
					' count.
					If l_CompareDate >= l_StartDate And l_CompareDate <= l_EndDate And ApptRow(4) <> -999 Then
						'filter out any duplicate (same student/same date)
						If s_DateCriteria & "|" & ApptRow(3) & ApptRow(4) <> s_CompareStudent Then
							'Find out whether parent/other has been picked up.
							s_CompareStudent = s_DateCriteria & "|" & ApptRow(3) & ApptRow(4)
							' Negative IDs are tallied only in cell (10, 19) and do not raise
							' db_Count. A period with only such appointments therefore reports
							' that nothing was found.
							If Val("" & ApptRow(4)) < 0 Then '-ve number i.e. ID of parent, other, notifiable event
								si_grdRow = 19
								si_grdCol = 10
								grdAnalysis.Cell(si_grdCol, si_grdRow).Text = (Val(grdAnalysis.Cell(si_grdCol, si_grdRow).Text) + 1).ToString
							Else
								'Normal pupil
								Student = New WDABase
								Student.OpenConnection()
								' The SQL command here uses the [ID] number, not the [Reference]
								'NB assumes ID = IDnumber
								Student.SQL = "Select [Yearlevel], [Gender], [Ethnicity] from [Students] where [ID] = " & ApptRow(4)
								Student.InitialiseCommand()
								Student.InitialiseDataAdapter()
								Dim StudentTable As New DataTable()
								Student.FillDataTable(StudentTable)
								'Set the appropriate Cell text
								If StudentTable.Rows.Count > 0 Then
									s_Year = "" & StudentTable.Rows(0)(0)
									s_Gender = "" & StudentTable.Rows(0)(1)
									s_Ethnicity = get_ethnicity("" & StudentTable.Rows(0)(2))
									' The year maps to the first grid index. For example, year 9
									' gives 4, and years outside 7 to 14 fall outside 2 to 9 and
									' are dropped below.
									si_grdCol = Val(s_Year) - 5
									' Each ethnicity owns three adjacent second-index slots: male,
									' female, then that group's total. Anything unrecognised goes
									' to the Other block at 13.
									Select Case s_Ethnicity
										Case "European"
											si_grdRow = 1
										Case "Maori"
											si_grdRow = 4
										Case "Pasifika"
											si_grdRow = 7
										Case "Asian"
											si_grdRow = 10
										Case Else
											si_grdRow = 13
									End Select
									' Only "M" or "Male" count as male; every other value,
									' including blank, counts as female.
									Select Case s_Gender
										Case "M", "Male"
											l_Pos = 0
										Case Else
											l_Pos = 1
									End Select
									' One pupil appointment bumps eight cells. For a year 9 Maori
									' female these are (4,5), (4,6), (4,17) and (4,18), plus the
									' same four slots in totals row 10.
									If si_grdCol >= 2 And si_grdCol <= 9 Then
									db_Count += 1
									grdAnalysis.Cell(si_grdCol, si_grdRow + l_Pos).Text = (Val(grdAnalysis.Cell(si_grdCol, si_grdRow + l_Pos).Text) + 1).ToString
									grdAnalysis.Cell(si_grdCol, si_grdRow + 2).Text = (Val(grdAnalysis.Cell(si_grdCol, si_grdRow + 2).Text) + 1).ToString
									grdAnalysis.Cell(si_grdCol, 16 + l_Pos).Text = (Val(grdAnalysis.Cell(si_grdCol, 16 + l_Pos).Text) + 1).ToString
									grdAnalysis.Cell(si_grdCol, 18).Text = (Val(grdAnalysis.Cell(si_grdCol, 18).Text) + 1).ToString

									grdAnalysis.Cell(10, si_grdRow + l_Pos).Text = (Val(grdAnalysis.Cell(10, si_grdRow + l_Pos).Text) + 1).ToString
									grdAnalysis.Cell(10, si_grdRow + 2).Text = (Val(grdAnalysis.Cell(10, si_grdRow + 2).Text) + 1).ToString
									grdAnalysis.Cell(10, 16 + l_Pos).Text = (Val(grdAnalysis.Cell(10, 16 + l_Pos).Text) + 1).ToString
									grdAnalysis.Cell(10, 18).Text = (Val(grdAnalysis.Cell(10, 18).Text) + 1).ToString
									End If
								End If
								Student.Dispose()
							End If
						End If
					End If
				Next
			End If
			Appts.Dispose()
		Catch ex As OleDbException
			' Callers receive a general Exception carrying the database message and the original's
			' inner exception, not the OleDbException itself.
			Throw New Exception(ex.Message, ex.InnerException)
		End Try

		If db_Count = 0 Then
			MsgBox("No appointments were found within the requested period")
			' An empty document is started and ended so the preview holds no report for this run.
			cpd1.StartDoc()
			Application.DoEvents()
			cpd1.EndDoc()
		ElseIf sLeft(sSitename, 22) = "Selbetor Demonstration" Then
			MsgBox("You may not print from the demonstration version" & vbCr & "Contact Selbetor Software for further information")
		Else
			'PRINTING
			cpd1.PageSettings.Landscape = True
			cpd1.PageSettings.Margins.Left = 40
			cpd1.PageSettings.Margins.Right = 40
			cpd1.PageSettings.Margins.Top = 40
			cpd1.PageSettings.Margins.Bottom = 40

			cpd1.PageHeader.Height = 0.5
			cpd1.PageFooter.Height = 0.5
			'Header  
			cpd1.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
			cpd1.PageHeader.RenderText.Text = sSitename & "        Appointments Analysis by Gender/Ethnicity"

			'Footer 
			cpd1.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
			cpd1.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center
			cpd1.PageFooter.RenderText.Text = "Between " & Format(dt_Start, "dd/MM/yyyy") & " and " & Format(dt_end, "dd/MM/yyyy") & " for " & cmbUsers.Text

			'Column Heading table, part 2
			tbl1 = New RenderTable(cpd1)
			tbl1.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)
			' Each heading column is 4.2 cm, three times the 1.4 cm data column, so each heading
			' spans one male/female/total trio. Both tables total 28.2 cm wide.
			tbl1.Columns.AddSome(8) ' 1 year level label + 6 gender pair values + 1 total column
			tbl1.Body.Rows.AddSome(1)                     'Populate heading values)

			'Set size 

			tbl1.Body.Rows(0).HeightStr = "0.6cm"

			tbl1.Columns(0).WidthStr = "1.4cm"
			For i = 1 To 6
				tbl1.Columns(i).WidthStr = "4.2cm"
				tbl1.StyleTableCell.BackColor = Color.PaleGoldenrod
			Next
			tbl1.Columns(7).WidthStr = "1.6cm"

			'Set values (Ethnicity headings)
			tbl1.Body.Cell(0, 1).RenderText.Text = "European"
			tbl1.Body.Cell(0, 2).RenderText.Text = "Maori"
			tbl1.Body.Cell(0, 3).RenderText.Text = "Pasifika"
			tbl1.Body.Cell(0, 4).RenderText.Text = "Asian"
			tbl1.Body.Cell(0, 5).RenderText.Text = "Other"
			tbl1.Body.Cell(0, 6).RenderText.Text = "Totals"
			tbl1.Body.Cell(0, 7).RenderText.Text = "Other"
			'End of Column Heading
			'Main table
			tbl2 = New RenderTable(cpd1)
			tbl2.Body.Rows.AddSome(10)
			tbl2.Columns.AddSome(20)
			tbl2.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)
			For i = 1 To 9 'Ignoring header row
				tbl2.Body.Rows(i).HeightStr = "0.6cm"
			Next

			For i = 0 To 18
				tbl2.Columns(i).WidthStr = "1.4cm"
			Next
			tbl2.Columns(19).WidthStr = "1.6cm"
			'first column 
			For i = 0 To 9

				tbl2.Body.Cell(i, 0).Style.BackColor = System.Drawing.Color.PaleGoldenrod
			Next

			' Grid rows 1 to 10 shift up one place into table rows 0 to 9. The year labels, the
			' totals row and the parent count in column 19 therefore print as they appear on
			' screen.
			For si_grdRow = 0 To 9
				For si_grdCol = 0 To 19
					tbl2.Body.Cell(si_grdRow, si_grdCol).RenderText.Text = grdAnalysis.Cell(si_grdRow + 1, si_grdCol).Text
				Next
			Next
			'End of main table construction 
			If cpd1.IsGenerating = True Then
				cpd1.EndDoc()
			End If
			cpd1.StartDoc()  'Must do this otherwise it adds print-blocks to the end of the previous one 
			cpd1.RenderBlockText("Analysis of appointments with " & cmbUsers.Text & " between " & Format(dt_Start, "dd/MM/yyyy") & " and " & Format(dt_end, "dd/MM/yyyy"))
			cpd1.RenderBlockText(" ") 'Leave a blank line when started new page

			cpd1.RenderBlock(tbl1)
			cpd1.RenderBlock(tbl2)
			cpd1.RenderBlockText(" " & vbNewLine)
			cpd1.EndDoc()
		End If

		'----------------------------------------
		'Set mouse pointer back to normal
		Me.Cursor = Cursors.Arrow
	End Sub

#End Region

End Class
