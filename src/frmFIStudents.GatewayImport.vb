' Imports the current student's placement and course history from yearly Access databases named
' gw<year>.mdb under sGatewayPath, shows it in grids and saves it. The same partial class also
' lists the student's work experiences and writes the sensitive-notes text back to the student
' record. gateway_import makes two passes over the same years. The first gathers placements and
' their units, and the second gathers enrolled courses with their units and other requirements.
' Each pass fills the two-dimensional sGWCourses buffer from row 1. When iunitsource is 2, both
' passes also append unseen units to grdUnits instead of filling grdGateway and grdGWCourses.
#Region "Imports..."
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

#End Region

Partial Public Class frmFIStudents
	Inherits System.Windows.Forms.Form

#Region "Code Scope..."

#End Region

#Region "Functions..."
	''' <summary>
	''' Needs sdetails(14) to hold the student's number used to find them in each database. When it
	''' is blank, neither pass runs, but save_gateway is still called with whatever the grids
	''' already hold. Buffer rows start at index 1 so that buffer row n lands in grid row n, leaving
	''' row 0 of each grid for headings.
	''' </summary>
	Private Sub gateway_import()
		Dim DBG As String
		Dim myConnection As OleDbConnection
		Dim myCommand As OleDbCommand
		Dim myRowC As DataTable
		Dim dar As OleDbDataAdapter
		Dim dal As OleDbDataAdapter
		Dim myRow As DataTable
		Dim myRowU As DataTable
		Dim myRowS As DataTable
		Dim SQL As String
		Dim DBN As String
		Dim PUC As Integer
		Dim sgatewayID As String
		Dim iU As Integer
		Dim iSU As Integer
		Dim iSA As Integer
		Dim iC As Integer
		Dim [iS] As Integer
		Dim i As Integer
		Dim exs As Boolean
		Dim vU As String
		Dim vC As String
		Dim iW As Integer
		Dim iWLen As Integer
		Dim iRLen As Integer
		Dim iPUC As Integer
		Dim iCount As Integer
		Dim iFW As Integer
		Dim sGWCourses(,) As String
		Dim sGWOthers(,) As String
		Dim iO As Integer
		Dim iTextC As Integer
		Dim iTextU As Integer
		Dim iNS As Integer
		Dim sDomain As String
		Dim sTextValue As String
		Dim iGWCount As Integer
		Dim rs As WDABase
		Dim myRowR As DataTable

		Dim Response As Integer

		Dim myRowGW As DataTable
		Dim darGW As OleDbDataAdapter
		Dim darGWC As OleDbDataAdapter
		Dim myCommandGW As OleDbCommand
		Dim myCommandGWC As OleDbCommand
		Dim SQLGW As String
		Dim SQLGWC As String

		Dim bFound As Boolean

		' Rows 0 to 20 and columns 0 to 10. Only rows 1 onwards and columns 0 to 9 are ever
		' written.
		ReDim sGWCourses(20, 10)
		exs = False

		' When iunitsource is 2 the confirmation is skipped. 6 is the numeric value of
		' MsgBoxResult.Yes, so the import goes ahead as if the user had answered Yes.
		If Me.iunitsource = 2 Then
			Response = 6
		Else
			Response = MsgBox("This process will retrieve all Placement and Course details relating to this student from Contoso's Gateway package" & Chr(13) & "Any existing entries below will be replaced / updated" & Chr(13) & Chr(13) & "Do you wish to proceed?", MsgBoxStyle.YesNo)
		End If
		If Response = MsgBoxResult.Yes Then

			Call setup_grdGateway()

			iFW = 0
			Erase sGWCourses
			ReDim sGWCourses(20, 10)

			Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

			If sdetails(14) <> "" Then
				' One database per calendar year, from 2007 up to the current year. A year whose
				' file Dir cannot find is skipped, so gaps in the series are allowed.
				For PUC = 2007 To CInt(Val(VB.Year(Today)))
					' iW remembers how many rows existed before this year, so the unit loop below
					' only visits rows iW+1 to iFW. Those rows came from this year's database,
					' which is the one holding their units.
					iW = iFW
					If Dir(sGatewayPath & "\gw" & PUC.ToString & ".mdb") <> "" Then
						' connect to db
						DBN = sGatewayPath & "\gw" & PUC.ToString & ".mdb"
						myConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBN & ";Jet OLEDB:database Password=YOUR_GATEWAY_PASSWORD;")

						' look for student id on NSN
						SQL = "Select [ID] from [Students] where [NSN] = ?"

						myCommand = New OleDbCommand(SQL, myConnection)
						myCommand.CommandType = CommandType.Text
						myCommand.Parameters.AddWithValue("@NSN", sdetails(14))
						dar = New OleDbDataAdapter(myCommand)

						myRowC = New DataTable

						dar.Fill(myRowC)

						sgatewayID = ""

						If myRowC.Rows.Count > 0 Then
							' Only the first matching student is used if the number occurs more
							' than once.
							sgatewayID = myRowC.Rows(0).Item(0)

						End If
						myRowC.Dispose()
						myCommand.Dispose()

						If sgatewayID <> "" And sdetails(14) <> "" Then

							SQL = "Select [ID], [Title], [Area of Study], [Withdrawn] from [Placements] where [Student ID] = " & sgatewayID

							myCommand = New OleDbCommand(SQL, myConnection)
							myCommand.CommandType = CommandType.Text
							dar = New OleDbDataAdapter(myCommand)

							myRow = New DataTable

							dar.Fill(myRow)

							If myRow.Rows.Count > 0 Then
								For i = 0 To myRow.Rows.Count - 1
									iFW = iFW + 1
									' When a 21st row is needed, iFW is 21 and grow_rows is asked
									' for 41 rows, so resizing happens once per twenty rows rather
									' than on each one.
									If iFW > UBound(sGWCourses, 1) Then sGWCourses = grow_rows(sGWCourses, iFW + 20)
									sGWCourses(iFW, 0) = myRow.Rows(i).Item(0).ToString		' record number of this placement
									sGWCourses(iFW, 1) = PUC.ToString               ' year of this placement
									' The level at the time of the placement is the current level
									' minus the years elapsed. For example, txtYear 12 in 2024
									' with a placement from 2022 gives 12 - 2024 + 2022 = 10.
									sGWCourses(iFW, 2) = (Val(txtYear.Text) - Val(VB.Year(Today)) + PUC).ToString     ' level when this placement began
									sGWCourses(iFW, 3) = myRow.Rows(i).Item(1).ToString		' Title
									sGWCourses(iFW, 4) = myRow.Rows(i).Item(2).ToString		' code
									' A withdrawn placement stays in the list; only its title is
									' marked.
									If myRow.Rows(i).Item(3).ToString = "1" Then
										sGWCourses(iFW, 3) = sGWCourses(iFW, 3) & " (Withdrawn)"
									End If
								Next

							End If
							myRow.Dispose()

							' for each Placement found, load the Units
							For i = iW + 1 To iFW
								' Units are matched on both placement and student, using the
								' placement record number kept in column 0.
								SQL = "Select [Credits], [Result], [Unit], [Level], [Title] from [Placement Units] where [Placement ID] = " & sGWCourses(i, 0) & " and [Student ID] = " & sgatewayID
								myCommand = New OleDbCommand(SQL, myConnection)
								myCommand.CommandType = CommandType.Text
								dar = New OleDbDataAdapter(myCommand)

								myRowU = New DataTable

								dar.Fill(myRowU)

								' These counters reset for each placement: unit count, passed unit
								' count, credits taken and credits passed.
								iSU = 0
								iC = 0
								[iS] = 0
								iPUC = 0
								If myRowU.Rows.Count > 0 Then
									For iU = 0 To myRowU.Rows.Count - 1
										iSU = iSU + 1

										' Val turns a null or non-numeric credit value into 0, so
										' such a unit adds no credits but is still counted.
										[iS] = [iS] + Val("" & myRowU.Rows(iU).Item(0))

										' Results A, M and E count as passes. Any other value,
										' including empty, counts the unit and its credits as
										' taken but not passed.
										If "" & myRowU.Rows(iU).Item(1) = "A" Or "" & myRowU.Rows(iU).Item(1) = "M" Or "" & myRowU.Rows(iU).Item(1) = "E" Then
											' passed
											iC = iC + 1

											iPUC = iPUC + Val("" & myRowU.Rows(iU).Item(0))

										End If

										If iunitsource = 2 Then
											' Update Units grid as well
											With Me.grdUnits
												bFound = False

												' check if this unit is already loaded
												For iSA = 1 To .Rows - 1
													' Units are identified by the code in column 3
													' alone. A unit already in grdUnits, whether from
													' either pass or from earlier data, is not added
													' again and keeps its existing values.
													If .Cell(iSA, 3).Text = myRowU.Rows(iU).Item(2).ToString Then
														bFound = True
														Exit For
													End If
												Next

												If bFound = False Then
													' write new record
													.Rows = .Rows + 1
													' New row columns are: 2 the database year, 3 unit
													' code, 4 level, 5 credits, 6 result, 7 credits
													' earned (only when passed) and 10 title.
													.Cell(.Rows - 1, 2).Text = PUC.ToString  ' Year
													.Cell(.Rows - 1, 3).Text = ("" & myRowU.Rows(iU).Item(2)).ToString
													.Cell(.Rows - 1, 4).Text = ("" & myRowU.Rows(iU).Item(3)).ToString
													.Cell(.Rows - 1, 5).Text = ("" & myRowU.Rows(iU).Item(0)).ToString
													.Cell(.Rows - 1, 6).Text = ("" & myRowU.Rows(iU).Item(1)).ToString
													If "" & myRowU.Rows(iU).Item(1) = "A" Or "" & myRowU.Rows(iU).Item(1) = "M" Or "" & myRowU.Rows(iU).Item(1) = "E" Then
														.Cell(.Rows - 1, 7).Text = "" & myRowU.Rows(iU).Item(0).ToString
													End If
													' "I" is the default for column 8. It is replaced by
													' the Standards table's Intext value when the unit
													' code is found there.
													.Cell(.Rows - 1, 8).Text = "I"
													.Cell(.Rows - 1, 10).Text = "" & myRowU.Rows(iU).Item(4)	'title

													' code
													rs = New WDABase
													rs.OpenConnection()
													' Single quotes in the code are doubled so the value
													' stays inside the SQL string literal.
													rs.SQL = "Select [Domain],[Intext] from [Standards] where [Code] = '" & ("" & myRowU.Rows(iU).Item(2)).ToString.Replace("'", "''") & "'"
													rs.InitialiseCommand()
													rs.InitialiseDataAdapter()

													myRowR = New DataTable

													rs.FillDataTable(myRowR)

													If myRowR.Rows.Count > 0 Then
														.Cell(.Rows - 1, 9).Text = "" & myRowR.Rows(0).Item(0)		' domain
														.Cell(.Rows - 1, 8).Text = "" & myRowR.Rows(0).Item(1)		' in/out text
													End If
													myRowR.Dispose()
													rs.Dispose()
												End If
											End With
										End If

									Next

								End If

								myRowU.Dispose()
								myCommand.Dispose()

								' Columns 5 to 8 of a placement row hold unit count, passed units,
								' credits taken and credits passed; the grid loop below copies
								' them to the same column numbers.
								sGWCourses(i, 5) = iSU.ToString			' Placement Units Count
								sGWCourses(i, 6) = iC.ToString			' Placement units (passed) count
								sGWCourses(i, 7) = [iS].ToString			' Placement credits taken count
								sGWCourses(i, 8) = iPUC.ToString		' Placement credits (passed) count

							Next

							dar.Dispose()
							myCommand.Dispose()
						End If
						myConnection.Close()
						myConnection.Dispose()

					End If


				Next PUC

				' populate grdGateway
				If iunitsource = 1 Then
					Call setup_grdGateway()

					With Me.grdGateway
						' Grid row PUC mirrors buffer row PUC. A row is added only when the grid
						' is too short, and column 0, the placement record number, is not shown.
						For PUC = 1 To iFW
							If .Rows < PUC + 1 Then
								.Rows = .Rows + 1
							End If
							.Cell(PUC, 1).Text = sGWCourses(PUC, 1)
							.Cell(PUC, 2).Text = sGWCourses(PUC, 2)
							.Cell(PUC, 3).Text = sGWCourses(PUC, 3)
							.Cell(PUC, 4).Text = sGWCourses(PUC, 4)
							.Cell(PUC, 5).Text = sGWCourses(PUC, 5)
							.Cell(PUC, 6).Text = sGWCourses(PUC, 6)
							.Cell(PUC, 7).Text = sGWCourses(PUC, 7)
							.Cell(PUC, 8).Text = sGWCourses(PUC, 8)

						Next
						' Twenty blank rows are left under the imported entries.
						.Rows = .Rows + 20
					End With
				End If
			End If

			'################################################################################################
			iFW = 0
			' The second pass reuses the same buffer, so it is cleared and resized here. By this
			' point the placement rows have already been copied out when iunitsource is 1.
			Erase sGWCourses
			ReDim sGWCourses(20, 10)

			If sdetails(14) <> "" Then
				For PUC = 2007 To CInt(Val(VB.Year(Today)))
					iW = iFW
					If Dir(sGatewayPath & "\gw" & PUC.ToString & ".mdb") <> "" Then
						' connect to db
						DBN = sGatewayPath & "\gw" & PUC.ToString & ".mdb"
						myConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBN & ";Jet OLEDB:database Password=YOUR_GATEWAY_PASSWORD;")

						' look for student id on NSN
						SQL = "Select [ID] from [Students] where [NSN] = ?"

						myCommand = New OleDbCommand(SQL, myConnection)
						myCommand.CommandType = CommandType.Text
						myCommand.Parameters.AddWithValue("@NSN", sdetails(14))
						dar = New OleDbDataAdapter(myCommand)

						myRowGW = New DataTable

						dar.Fill(myRowGW)

						sgatewayID = ""

						If myRowGW.Rows.Count > 0 Then
							sgatewayID = myRowGW.Rows(0).Item(0)

						End If
						myRowGW.Dispose()
						myCommand.Dispose()

						' Only the student match is tested here, because sdetails(14) was already
						' checked as non-blank above.
						If sgatewayID <> "" Then

							' for each Student Course found, load the Codes
							SQL = "Select [Course ID] from [Student courses] where [Student ID] = " & sgatewayID
							myCommand = New OleDbCommand(SQL, myConnection)
							myCommand.CommandType = CommandType.Text
							dar = New OleDbDataAdapter(myCommand)

							myRowGW = New DataTable

							dar.Fill(myRowGW)

							If myRowGW.Rows.Count > 0 Then
								For i = 0 To myRowGW.Rows.Count - 1
									iFW = iFW + 1
									If iFW > UBound(sGWCourses, 1) Then sGWCourses = grow_rows(sGWCourses, iFW + 20)
									' Column 0 holds the course ID, which is the key for the three
									' lookups that follow.
									sGWCourses(iFW, 0) = myRowGW.Rows(i).Item(0).ToString			' Code
									sGWCourses(iFW, 1) = PUC.ToString										' Year
									sGWCourses(iFW, 2) = (Val(txtYear.Text) - Val(VB.Year(Today)) + PUC).ToString
								Next
							End If
							myRowGW.Dispose()

							' Titles are looked up after all of this year's courses are listed. A
							' course with no match in Courses gets no title.
							For i = iW + 1 To iFW
								SQL = "Select [Course] from [Courses] where [ID] = " & sGWCourses(i, 0)
								myCommand = New OleDbCommand(SQL, myConnection)
								myCommand.CommandType = CommandType.Text
								dar = New OleDbDataAdapter(myCommand)

								myRow = New DataTable

								dar.Fill(myRow)

								If myRow.Rows.Count > 0 Then
									sGWCourses(i, 3) = myRow.Rows(0).Item(0)				' Title from Courses table
								End If
								myRow.Dispose()
								myCommand.Dispose()
							Next

							' For each course of this year, the units come from the course
							' definition, and the student's own record is then looked up for each
							' unit.
							For i = iW + 1 To iFW

								iSU = 0
								iC = 0
								[iS] = 0
								iPUC = 0
								iGWCount = 0
								iO = 0
								SQL = "Select [Unit], [Credits] from [Course Units] where [Course ID] = " & sGWCourses(i, 0)
								myCommand = New OleDbCommand(SQL, myConnection)
								myCommand.CommandType = CommandType.Text
								dar = New OleDbDataAdapter(myCommand)

								myRowGW = New DataTable

								dar.Fill(myRowGW)

								If myRowGW.Rows.Count > 0 Then
									For iU = 0 To myRowGW.Rows.Count - 1
										iSU = iSU + 1
										' Credits taken come from the course definition, not the
										' student's record. A unit the student has no entry for
										' therefore still adds its credits here.
										[iS] = [iS] + Val("" & myRowGW.Rows(iU).Item(1))
										' now get student's unit
										SQLGW = "Select [Credits], [Result], [Unit], [Level], [Title] from [Student course units] where [Unit] = ? and [Student ID] = " & sgatewayID
										myCommandGW = New OleDbCommand(SQLGW, myConnection)
										myCommandGW.CommandType = CommandType.Text
										' The student's unit is matched on unit and student only,
										' not on course, so a unit shared by two courses counts
										' towards both. Only the first matching row is read.
										myCommandGW.Parameters.AddWithValue("@Unit", myRowGW.Rows(iU).Item(0))
										darGW = New OleDbDataAdapter(myCommandGW)
										myRow = New DataTable
										darGW.Fill(myRow)

										If myRow.Rows.Count > 0 Then

											If "" & myRow.Rows(0).Item(1) = "A" Or "" & myRow.Rows(0).Item(1) = "M" Or "" & myRow.Rows(0).Item(1) = "E" Then
												' passed
												iC = iC + 1

												' Passed credits also use the course's credit value.
												' For example, course units worth 4 and 6 with only
												' the first passed give 10 taken and 4 passed.
												iPUC = iPUC + Val("" & myRowGW.Rows(iU).Item(1))

											End If

											If iunitsource = 2 Then
												' Update Units grid as well
												With Me.grdUnits
													bFound = False

													' check if this unit is already loaded
													For iSA = 1 To .Rows - 1
														If .Cell(iSA, 3).Text = myRow.Rows(0).Item(2).ToString Then
															bFound = True
															Exit For
														End If
													Next

													If bFound = False Then
														' write new record
														.Rows = .Rows + 1
														.Cell(.Rows - 1, 2).Text = PUC.ToString  ' Year
														.Cell(.Rows - 1, 3).Text = ("" & myRow.Rows(0).Item(2)).ToString		' code
														.Cell(.Rows - 1, 4).Text = ("" & myRow.Rows(0).Item(3)).ToString		' level
														.Cell(.Rows - 1, 5).Text = ("" & myRow.Rows(0).Item(0)).ToString		' credits
														.Cell(.Rows - 1, 6).Text = ("" & myRow.Rows(0).Item(1)).ToString
														If "" & myRow.Rows(0).Item(1) = "A" Or "" & myRow.Rows(0).Item(1) = "M" Or "" & myRow.Rows(0).Item(1) = "E" Then
															.Cell(.Rows - 1, 7).Text = "" & myRow.Rows(0).Item(0).ToString
														End If
														.Cell(.Rows - 1, 10).Text = "" & myRow.Rows(0).Item(4)		' Title

														.Cell(.Rows - 1, 8).Text = "I"

														' code
														rs = New WDABase
														rs.OpenConnection()
														rs.SQL = "Select [Domain],[Intext] from [Standards] where [Code] = '" & ("" & myRow.Rows(0).Item(2)).ToString.Replace("'", "''") & "'"
														rs.InitialiseCommand()
														rs.InitialiseDataAdapter()

														myRowR = New DataTable

														rs.FillDataTable(myRowR)

														If myRowR.Rows.Count > 0 Then
															.Cell(.Rows - 1, 9).Text = "" & myRowR.Rows(0).Item(0)		' domain
															.Cell(.Rows - 1, 8).Text = "" & myRowR.Rows(0).Item(1)		' in/out text
														End If
														myRowR.Dispose()
														rs.Dispose()

													End If

												End With		' end new grdunits
											End If
										End If
										myRow.Dispose()
										darGW.Dispose()
										myCommandGW.Dispose()
									Next
								End If
								myRowGW.Dispose()
								myCommand.Dispose()

								' Other requirements are counted like units. Each abbreviation
								' listed for the course adds one to the total, and a student
								' result of exactly "Y" adds one to the passed count. A missing
								' student row counts as not passed.
								SQL = "Select [Abbreviation] from [Course others] where [Course ID] = " & sGWCourses(i, 0)
								myCommand = New OleDbCommand(SQL, myConnection)
								myCommand.CommandType = CommandType.Text
								dar = New OleDbDataAdapter(myCommand)

								myRowGW = New DataTable

								dar.Fill(myRowGW)

								If myRowGW.Rows.Count > 0 Then
									For iU = 0 To myRowGW.Rows.Count - 1
										iGWCount = iGWCount + 1
										' now get student's result
										SQLGWC = "Select [Result] from [Student course others] where [Abbreviation] = ? and [Student ID] = " & sgatewayID
										myCommandGWC = New OleDbCommand(SQLGWC, myConnection)
										myCommandGWC.CommandType = CommandType.Text
										myCommandGWC.Parameters.AddWithValue("@Abbreviation", myRowGW.Rows(iU).Item(0))
										darGWC = New OleDbDataAdapter(myCommandGWC)
										myRow = New DataTable
										darGWC.Fill(myRow)

										If myRow.Rows.Count > 0 Then
											If "" & myRow.Rows(0).Item(0) = "Y" Then
												' passed
												iO = iO + 1
											End If
										End If

										myRow.Dispose()
										darGWC.Dispose()
										myCommandGWC.Dispose()
									Next
								End If
								myRowGW.Dispose()
								myCommand.Dispose()

								' Unlike placement rows, column 4 here holds the unit count.
								' Columns 1 to 9 go straight to grdGWCourses columns 1 to 9.
								sGWCourses(i, 4) = iSU.ToString			' Course Units Count
								sGWCourses(i, 5) = iC.ToString			' Course Passed Units
								sGWCourses(i, 6) = [iS].ToString		' Course Credits count
								sGWCourses(i, 7) = iPUC.ToString		' Course passed Credits count
								sGWCourses(i, 8) = iGWCount.ToString	' other Count
								sGWCourses(i, 9) = iO.ToString			' other Passed count

							Next
						End If

						myConnection.Close()
						myConnection.Dispose()

					End If
				Next

				If iunitsource = 1 Then	' 1 = external (Gateway), 2 = Sakai
					' populate grdGWCourses
					With Me.grdGWCourses
						' The layout rule matches grdGateway: buffer row n goes to grid row n, and
						' column 0, the course ID, is not shown.
						For PUC = 1 To iFW
							If .Rows < PUC + 1 Then
								.Rows = .Rows + 1
							End If
							.Cell(PUC, 1).Text = sGWCourses(PUC, 1)
							.Cell(PUC, 2).Text = sGWCourses(PUC, 2)
							.Cell(PUC, 3).Text = sGWCourses(PUC, 3)
							.Cell(PUC, 4).Text = sGWCourses(PUC, 4)
							.Cell(PUC, 5).Text = sGWCourses(PUC, 5)
							.Cell(PUC, 6).Text = sGWCourses(PUC, 6)
							.Cell(PUC, 7).Text = sGWCourses(PUC, 7)
							.Cell(PUC, 8).Text = sGWCourses(PUC, 8)
							.Cell(PUC, 9).Text = sGWCourses(PUC, 9)
						Next
						.Rows = .Rows + 20
					End With
				End If
			End If

			' save grids
			Call save_gateway()

			' The arrow cursor is restored only on the confirmed path, which is also the only path
			' that set the wait cursor.
			Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Arrow
		End If
	End Sub
	''' <summary>
	''' Rebuilds grdWork from the Experiences2 rows for lStudentrec, then fills in employer names in
	''' a second pass over the grid.
	''' </summary>
	Private Sub display_work_experiences()
		Dim myRow As DataTable
		Dim rs As WDABase
		Dim i As Integer
		Dim x As Integer
		Dim y As Integer
		Dim z As Integer
		Dim DBG As String

		' Initialise grid
		Call setup_grdwork()

		With Me.grdWork
			' Leaves only the heading row, so each record is appended from row 1 onwards.
			.Rows = 1

			rs = New WDABase
			rs.OpenConnection()
			rs.SQL = "Select * from [Experiences2] where [Student ID] = " & Me.lStudentrec
			rs.InitialiseCommand()
			rs.InitialiseDataAdapter()

			myRow = New DataTable

			rs.FillDataTable(myRow)

			If myRow.Rows.Count > 0 Then
				For i = 0 To myRow.Rows.Count - 1
					.Rows = .Rows + 1
					x = 0
					' Table column 1 is not shown. Table columns 2 to 11 go to grid columns 1 to 4
					' and 6 to 11, leaving column 5 for the employer name looked up below. Because
					' Select * is used, this mapping depends on the column order of Experiences2.
					.Cell(.Rows - 1, 0).Text = "" & myRow.Rows(i).Item(0)						' ID
					.Cell(.Rows - 1, 1).Text = "" & myRow.Rows(i).Item(2)						' Student ID
					.Cell(.Rows - 1, 2).Text = "" & myRow.Rows(i).Item(3)						' Record Date
					.Cell(.Rows - 1, 3).Text = "" & myRow.Rows(i).Item(4)						' code
					.Cell(.Rows - 1, 4).Text = "" & myRow.Rows(i).Item(5)						' employer id
					.Cell(.Rows - 1, 6).Text = "" & myRow.Rows(i).Item(6)						' start date
					.Cell(.Rows - 1, 7).Text = "" & myRow.Rows(i).Item(7)						' end date
					.Cell(.Rows - 1, 8).Text = "" & myRow.Rows(i).Item(8)						' type
					.Cell(.Rows - 1, 9).Text = "" & myRow.Rows(i).Item(9)						' placement nbr
					.Cell(.Rows - 1, 10).Text = "" & myRow.Rows(i).Item(10)					' survey completed
					.Cell(.Rows - 1, 11).Text = "" & myRow.Rows(i).Item(11)					' document

                Next

			End If

			myRow.Dispose()
			rs.Dispose()

			' Employer names are resolved per grid row after the experiences table is released.
			' Rows without an employer ID are skipped, and an ID with no match leaves column 5
			' blank.
			For i = 1 To .Rows - 1
				If .Cell(i, 4).Text = "" Then Continue For
				rs = New WDABase
				rs.OpenConnection()
				rs.SQL = "Select [Employer] from [Employers] where [ID] = " & .Cell(i, 4).Text
				rs.InitialiseCommand()
				rs.InitialiseDataAdapter()

				myRow = New DataTable

				rs.FillDataTable(myRow)

				If myRow.Rows.Count > 0 Then
					.Cell(i, 5).Text = "" & myRow.Rows(0).Item(0)						' employer
				End If
				myRow.Dispose()
				rs.Dispose()
			Next


		End With

	End Sub

#End Region

#Region "Events..."
	''' <summary>
	''' Keeps the text as it was on entry so LostFocus can tell whether it changed.
	''' </summary>
	Private Sub rtbSensitive_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbSensitive.GotFocus
		sdatain = rtbSensitive.Text
	End Sub
	Private Sub rtbSensitive_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbSensitive.LostFocus
		' Stores the edit into the current entry's slot before the whole list is rebuilt.
		sSensitive(2, iThisense) = rtbSensitive.Text
		Dim rs As WDABase
		Dim Sensitive As String
		Dim R As Integer
		Sensitive = ""
		' Each entry is serialised as label|text followed by ~, so entries "A"/"x" and "B"/"y"
		' give "A|x~B|y~". Only entries 1 to iSensitive are used, so slot 0 is never included.
		For R = 1 To iSensitive
			Sensitive = Sensitive & sSensitive(1, R) & "|" & sSensitive(2, R) & "~"
		Next R

		' The buffer and sDetails(56) hold the typed text even when the save below does not
		' happen.
		sDetails(56) = Sensitive


		' A save happens only when the text changed since focus was gained, and only when a family
		' name is entered. Otherwise the user is told and the box is cleared.
		If rtbSensitive.Text <> sdatain Then
			If Trim(Me.txtFamilyname.Text) <> "" Then
				rs = New WDABase
				rs.save_student(Me.lStudentrec, "[Sensitive],[SMS Number]")
				rs.Dispose()
			Else
				MsgBox("No Family Name specified")
				rtbSensitive.Text = ""
			End If
		End If
	End Sub


#End Region

End Class
