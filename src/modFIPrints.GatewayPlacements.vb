' Renders two report sections for one student, found by NSN, into a C1PrintDocument: Gateway
' placements and then Gateway courses. Each section scans one Access database per year from 2006
' to the current year under sGatewayPath and maps the NSN to that year's student ID. It collects
' rows into the shared string grid r, keeping the record key in column 12, then fills names and
' unit, credit and certificate counts with more queries on the same year's connection. Counts are
' summed into totalstuff as they are written. After each scan it renders a heading, a bold header
' row, one single-row table per record and a totals row; r and totalstuff are reset between
' sections because both reuse the same column indices.
Option Strict Off
Option Explicit On

Imports C1.C1PrintDocument
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Module modFIPrints
	
	''' <summary>
	''' Makes two passes over the same yearly databases, placements first and courses second, and
	''' writes each section into cpd in that order.
	''' </summary>
	Public Sub render_Gateway_placements(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal lrec As Long, ByVal sNSID As String, ByVal ypos As Integer)
		Dim reportrows, rowctr As Integer
		Dim found As Boolean
		Dim gwstudents As DataTable
		Dim seditgeneral, yearctr, colctr4, subrowctr, gatewayplusrec, s, m, z, unitsch, unitsac, others As Integer
		Dim curresult As Long
		' Row grid shared by both passes: row 0 is never written and data rows start at 1. Columns
		' 0 to 9 hold what is printed, and column 12 holds the placement or course ID used by
		' later queries.
		Dim r(20, 12) As String
		Dim curemployer, gatewaydb As String
		Dim cmd4 As OleDbCommand
		Dim cn4 As OleDbConnection
		Dim da4 As OleDbDataAdapter
		Dim sSQL As String
		' Running column totals, indexed by the same column number as the value they sum, so the
		' placement pass uses 4 to 7 and the course pass 3 to 8.
		Dim totalstuff(11) As Single
		reportrows = 0
		Dim oRTab As C1.C1PrintDocument.RenderTable

		Dim curstuplacement As DataTable
		Dim courseprogress As DataTable
		Dim coursedetails As DataTable
		Dim coursecerts As DataTable
		Dim curstucert As DataTable

		' One Access file per year, named gw plus the four-digit year, from 2006 through the
		' current year. A blank sGatewayPath, or a missing file (Dir returns an empty string),
		' skips that year.
		For yearctr = 2006 To Val(Year(Today))
			' Remembers where this year's rows begin, so the lookup loops below run only over rows
			' read from this year's file, against the same connection.
			gatewayplusrec = reportrows
			If sGatewayPath <> "" AndAlso Dir(sGatewayPath & "\gw" & yearctr & ".mdb") <> "" Then
				gatewaydb = sGatewayPath & "\gw" & yearctr & ".mdb"
				cn4 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gatewaydb & ";Jet OLEDB:database Password=YOUR_DATABASE_PASSWORD;")
				sSQL = "Select [ID] from [Students] where [NSN] = ?"
				cmd4 = New OleDbCommand(sSQL, cn4)
				cmd4.CommandType = CommandType.Text
				' The NSN goes in as a parameter; OleDb binds ? markers by position, so the name
				' given here plays no part in matching.
				cmd4.Parameters.AddWithValue("?", "" & sNSID)
				da4 = New OleDbDataAdapter(cmd4)
				gwstudents = New DataTable
				' Fill opens the closed connection itself and closes it again, so no explicit Open
				' is needed.
				da4.Fill(gwstudents)
				curresult = 0
				s = 0
				If gwstudents.Rows.Count > 0 Then
					' Only the first matching student is used. A missing or non-numeric ID leaves
					' curresult at 0, and the year adds no rows.
					curresult = Val("" & gwstudents.Rows(0).Item(0))
				End If
				gwstudents.Dispose()
				cmd4.Dispose()
				If curresult > 0 Then
					' Each placement the student has in this year's file becomes one report row,
					' in the order the query returns them.
					sSQL = "Select [ID], [Title], [Area of Study], [Employer ID] from [Placements] where [Student ID] = " & curresult.ToString
					cmd4 = New OleDbCommand(sSQL, cn4)
					cmd4.CommandType = CommandType.Text
					da4 = New OleDbDataAdapter(cmd4)
					curstuplacement = New DataTable
					da4.Fill(curstuplacement)
					s = 0
					If curstuplacement.Rows.Count > 0 Then
						For rowctr = 0 To curstuplacement.Rows.Count - 1
							reportrows = reportrows + 1
							' When the next row index passes the grid's first upper bound, r is
							' replaced with grow_rows' result, asked for twice the row count; for
							' example, the 21st row with a bound of 20 requests 42.
							If reportrows > UBound(r, 1) Then r = grow_rows(r, reportrows * 2)
							s = s + 1
							r(reportrows, 0) = yearctr.ToString
							r(reportrows, 12) = curstuplacement.Rows(rowctr).Item(0).ToString
							r(reportrows, 1) = curstuplacement.Rows(rowctr).Item(1).ToString
							r(reportrows, 2) = curstuplacement.Rows(rowctr).Item(2).ToString
							' Column 3 holds the employer ID for now; the loop below swaps it for
							' the employer name.
							r(reportrows, 3) = curstuplacement.Rows(rowctr).Item(3).ToString
						Next
					End If
					curstuplacement.Dispose()
					cmd4.Dispose()
					If s > 0 Then
						For rowctr = gatewayplusrec + 1 To reportrows
							' A blank employer ID stays blank; if no employer row matches, the
							' numeric ID stays in the column.
							If r(rowctr, 3) = "" Then Continue For
							sSQL = "Select [Employer] from [Employers] where [ID] = " & r(rowctr, 3)
							cmd4 = New OleDbCommand(sSQL, cn4)
							cmd4.CommandType = CommandType.Text
							da4 = New OleDbDataAdapter(cmd4)
							gwstudents = New DataTable
							da4.Fill(gwstudents)
							If gwstudents.Rows.Count > 0 Then
								r(rowctr, 3) = "" & gwstudents.Rows(0).Item(0)
							End If
							gwstudents.Dispose()
							cmd4.Dispose()
						Next
						' Counts unit results per placement, resetting the counters for each row.
						For rowctr = gatewayplusrec + 1 To reportrows
							seditgeneral = 0
							m = 0
							unitsch = 0
							unitsac = 0
							others = 0
							z = 0
							' The placement ID from column 12 and the student ID are joined into
							' the SQL text as bare values, so column 12 must hold a numeric ID.
							sSQL = "Select [Unit], [Result], [Credits] from [Placement units] where [Placement ID] = " & r(rowctr, 12) & " and [Student ID] = " & curresult
							cmd4 = New OleDbCommand(sSQL, cn4)
							cmd4.CommandType = CommandType.Text
							da4 = New OleDbDataAdapter(cmd4)
							courseprogress = New DataTable
							da4.Fill(courseprogress)
							If courseprogress.Rows.Count > 0 Then
								For subrowctr = 0 To courseprogress.Rows.Count - 1
									' Worked case: results A with 10 credits, M with 5, N with 15
									' and X with 20 give 3 units and 30 credits taken, and 2 units
									' and 15 credits achieved. X rows are left out of both counts,
									' and any result other than A or M counts only as taken.
									If "" & courseprogress.Rows(subrowctr).Item(1) <> "X" Then
										seditgeneral = seditgeneral + 1
										unitsch = unitsch + Val("" & courseprogress.Rows(subrowctr).Item(2))
										If ("" & courseprogress.Rows(subrowctr).Item(1) = "A") Or ("" & courseprogress.Rows(subrowctr).Item(1) = "M") Then
											m = m + 1
											unitsac = unitsac + Val("" & courseprogress.Rows(subrowctr).Item(2))
										End If
									End If
								Next subrowctr
							End If
							courseprogress.Dispose()
							cmd4.Dispose()
							' The integer counts go into the String grid by implicit conversion,
							' which Option Strict Off permits.
							r(rowctr, 4) = seditgeneral
							r(rowctr, 5) = m
							r(rowctr, 6) = unitsch
							r(rowctr, 7) = unitsac
							totalstuff(4) = totalstuff(4) + seditgeneral
							totalstuff(5) = totalstuff(5) + m
							totalstuff(6) = totalstuff(6) + unitsch
							totalstuff(7) = totalstuff(7) + unitsac
						Next rowctr
					End If
					' The year's connection is closed only after every lookup for its rows is
					' done.
					cn4.Close()
					cn4.Dispose()
				End If
			End If
		Next yearctr
		' The heading is written even when no rows were found; the table follows only when there
		' is at least one row.
		cpd.RenderBlockText("Gateway Placements" & vbCr & vbCr)
		If reportrows > 0 Then
			oRTab = New RenderTable(cpd)
			oRTab.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
			' These widths are repeated in every row block below, so the separate one-row tables
			' line up under this header.
			oRTab.Columns.AddSome(10)
			oRTab.Body.Rows.AddSome(1)
			oRTab.Columns(0).WidthStr = "1.2cm"
			oRTab.Columns(1).WidthStr = "3.5cm"
			oRTab.Columns(2).WidthStr = "2.5cm"
			oRTab.Columns(3).WidthStr = "3.2cm"
			oRTab.Columns(4).WidthStr = "1.35cm"
			oRTab.Columns(5).WidthStr = "1.35cm"
			oRTab.Columns(6).WidthStr = "1.35cm"
			oRTab.Columns(7).WidthStr = "1.35cm"
			oRTab.Columns(8).WidthStr = "1.35cm"
			oRTab.Columns(9).WidthStr = "1.35cm"
			oRTab.StyleTableCell.BackColor = Color.Goldenrod
			oRTab.Body.Cell(0, 0).RenderText.Text = "Year"
			oRTab.Body.Cell(0, 1).RenderText.Text = "Placement"
			oRTab.Body.Cell(0, 2).RenderText.Text = "Area of Study"
			oRTab.Body.Cell(0, 3).RenderText.Text = "Employer"
			oRTab.Body.Cell(0, 4).RenderText.Text = "Units" & vbCrLf & "Taken"
			oRTab.Body.Cell(0, 5).RenderText.Text = "Units" & vbCrLf & "Achvd"
			oRTab.Body.Cell(0, 6).RenderText.Text = "Creds" & vbCrLf & "Taken"
			oRTab.Body.Cell(0, 7).RenderText.Text = "Creds" & vbCrLf & "Achvd"
			oRTab.Body.Cell(0, 8).RenderText.Text = "Other" & vbCrLf & "Taken"
			oRTab.Body.Cell(0, 9).RenderText.Text = "Other" & vbCrLf & "Achvd"
			cpd.RenderBlock(oRTab)
			oRTab.Dispose()
			' Each record is rendered as its own one-row table with white cells, using the
			' header's column widths.
			For rowctr = 1 To reportrows
				oRTab = New RenderTable(cpd)
				oRTab.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
				oRTab.Columns.AddSome(10)
				oRTab.Body.Rows.AddSome(1)
				oRTab.Columns(0).WidthStr = "1.2cm"
				oRTab.Columns(1).WidthStr = "3.5cm"
				oRTab.Columns(2).WidthStr = "2.5cm"
				oRTab.Columns(3).WidthStr = "3.2cm"
				oRTab.Columns(4).WidthStr = "1.35cm"
				oRTab.Columns(5).WidthStr = "1.35cm"
				oRTab.Columns(6).WidthStr = "1.35cm"
				oRTab.Columns(7).WidthStr = "1.35cm"
				oRTab.Columns(8).WidthStr = "1.35cm"
				oRTab.Columns(9).WidthStr = "1.35cm"
				oRTab.StyleTableCell.BackColor = Color.White
				For colctr4 = 0 To 9
					oRTab.Body.Cell(0, colctr4).RenderText.Text = "" & r(rowctr, colctr4)
				Next colctr4
				cpd.RenderBlock(oRTab)
				oRTab.Dispose()
			Next rowctr
			oRTab = New RenderTable(cpd)
			oRTab.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
			oRTab.Columns.AddSome(10)
			oRTab.Body.Rows.AddSome(1)
			oRTab.Columns(0).WidthStr = "1.2cm"
			oRTab.Columns(1).WidthStr = "3.5cm"
			oRTab.Columns(2).WidthStr = "2.5cm"
			oRTab.Columns(3).WidthStr = "3.2cm"
			oRTab.Columns(4).WidthStr = "1.35cm"
			oRTab.Columns(5).WidthStr = "1.35cm"
			oRTab.Columns(6).WidthStr = "1.35cm"
			oRTab.Columns(7).WidthStr = "1.35cm"
			oRTab.Columns(8).WidthStr = "1.35cm"
			oRTab.Columns(9).WidthStr = "1.35cm"
			oRTab.StyleTableCell.BackColor = Color.White
			oRTab.Body.Cell(0, 0).RenderText.Text = "Totals"
			' The totals row shows the record count in column 1 and leaves cells 2 and 3 empty.
			oRTab.Body.Cell(0, 1).RenderText.Text = reportrows.ToString & " Placements"
			oRTab.Body.Cell(0, 4).RenderText.Text = totalstuff(4).ToString
			oRTab.Body.Cell(0, 5).RenderText.Text = totalstuff(5).ToString
			oRTab.Body.Cell(0, 6).RenderText.Text = totalstuff(6).ToString
			oRTab.Body.Cell(0, 7).RenderText.Text = totalstuff(7).ToString
			oRTab.Body.Cell(0, 8).RenderText.Text = totalstuff(8).ToString
			oRTab.Body.Cell(0, 9).RenderText.Text = totalstuff(9).ToString
			cpd.RenderBlock(oRTab)
			oRTab.Dispose()
			cpd.RenderBlockText(vbCr)
		End If

		' Clears the grid and totals before the course pass. Without the reset, placement sums in
		' totalstuff 4 to 7 would be added into the course columns that share those indices.
		Erase r
		ReDim r(20, 12)
		ReDim totalstuff(11)
		reportrows = 0
		s = 0
		gatewayplusrec = 0
		For yearctr = 2006 To Val(Year(Today))
			gatewayplusrec = reportrows
			If sGatewayPath <> "" AndAlso Dir(sGatewayPath & "\gw" & yearctr & ".mdb") <> "" Then
				gatewaydb = sGatewayPath & "\gw" & yearctr & ".mdb"
				cn4 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gatewaydb & ";Jet OLEDB:database Password=YOUR_DATABASE_PASSWORD;")
				sSQL = "Select [ID] from [Students] where [NSN] = ?"
				cmd4 = New OleDbCommand(sSQL, cn4)
				cmd4.CommandType = CommandType.Text
				cmd4.Parameters.AddWithValue("?", "" & sNSID)
				da4 = New OleDbDataAdapter(cmd4)
				gwstudents = New DataTable
				da4.Fill(gwstudents)
				curresult = 0
				s = 0
				If gwstudents.Rows.Count > 0 Then
					curresult = Val("" & gwstudents.Rows(0).Item(0))
				End If
				gwstudents.Dispose()
				cmd4.Dispose()
				If curresult > 0 Then
					' Each course the student has in this year's file becomes one report row, with
					' the course ID in column 12 and the duration in column 2.
					sSQL = "Select [Course ID], [Duration] from [Student courses] where [Student ID] = " & curresult.ToString
					cmd4 = New OleDbCommand(sSQL, cn4)
					cmd4.CommandType = CommandType.Text
					da4 = New OleDbDataAdapter(cmd4)
					curstucert = New DataTable
					da4.Fill(curstucert)
					s = 0
					If curstucert.Rows.Count > 0 Then
						For rowctr = 0 To curstucert.Rows.Count - 1
							reportrows = reportrows + 1
							If reportrows > UBound(r, 1) Then r = grow_rows(r, reportrows * 2)
							s = s + 1
							r(reportrows, 0) = yearctr.ToString
							r(reportrows, 12) = curstucert.Rows(rowctr).Item(0).ToString
							r(reportrows, 2) = curstucert.Rows(rowctr).Item(1).ToString
						Next rowctr
					End If
					curstucert.Dispose()
					cmd4.Dispose()
					If s > 0 Then
						For rowctr = gatewayplusrec + 1 To reportrows
							' Fills column 1 with the course name; if no course matches, column 1
							' stays empty.
							sSQL = "Select [Course] from [Courses] where [ID] = " & r(rowctr, 12)
							cmd4 = New OleDbCommand(sSQL, cn4)
							cmd4.CommandType = CommandType.Text
							da4 = New OleDbDataAdapter(cmd4)
							gwstudents = New DataTable
							da4.Fill(gwstudents)
							If gwstudents.Rows.Count > 0 Then
								r(rowctr, 1) = "" & gwstudents.Rows(0).Item(0)
							End If
							gwstudents.Dispose()
							cmd4.Dispose()
						Next rowctr
						For rowctr = gatewayplusrec + 1 To reportrows
							seditgeneral = 0
							m = 0
							unitsch = 0
							unitsac = 0
							others = 0
							z = 0
							' Units are listed from the course definition, not from the student's
							' results, so each unit needs its own result query below.
							sSQL = "Select [Unit], [Credits] from [Course units] where [Course ID] = " & r(rowctr, 12)
							cmd4 = New OleDbCommand(sSQL, cn4)
							cmd4.CommandType = CommandType.Text
							da4 = New OleDbDataAdapter(cmd4)
							coursedetails = New DataTable
							da4.Fill(coursedetails)
							If coursedetails.Rows.Count > 0 Then
								For subrowctr = 0 To coursedetails.Rows.Count - 1
									found = False
									curemployer = ""
									' found separates a unit with no result row, which is not
									' counted at all, from a unit whose result is present, even if
									' blank.
									sSQL = "Select [Result] from [Student course units] where [Course ID] = " & r(rowctr, 12) & " and [Student ID] = " & curresult & " and [Unit] = ?"
									cmd4 = New OleDbCommand(sSQL, cn4)
									cmd4.CommandType = CommandType.Text
									cmd4.Parameters.AddWithValue("?", "" & coursedetails.Rows(subrowctr).Item(0))
									da4 = New OleDbDataAdapter(cmd4)
									courseprogress = New DataTable
									da4.Fill(courseprogress)
									If courseprogress.Rows.Count > 0 Then
										curemployer = "" & courseprogress.Rows(0).Item(0)
										found = True
									End If
									courseprogress.Dispose()
									cmd4.Dispose()
									If curemployer <> "X" And found = True Then
										seditgeneral = seditgeneral + 1
										unitsch = unitsch + Val("" & coursedetails.Rows(subrowctr).Item(1))
										' Same rule as placements: any found result other than X
										' counts as taken, with its credits taken from the course
										' unit row, and only A or M counts as achieved.
										If ("" & curemployer = "A") Or ("" & curemployer = "M") Then
											m = m + 1
											unitsac = unitsac + Val("" & coursedetails.Rows(subrowctr).Item(1))
										End If
									End If
								Next subrowctr
							End If
							coursedetails.Dispose()
							cmd4.Dispose()
							' Course counts sit one column left of the placement layout because
							' the course table has no employer column.
							r(rowctr, 3) = seditgeneral
							r(rowctr, 4) = m
							r(rowctr, 5) = unitsch
							r(rowctr, 6) = unitsac
							totalstuff(3) = totalstuff(3) + seditgeneral
							totalstuff(4) = totalstuff(4) + m
							totalstuff(5) = totalstuff(5) + unitsch
							totalstuff(6) = totalstuff(6) + unitsac
						Next rowctr
						' Counts the course's other certificates into columns 7 and 8, with fresh
						' counters for each row.
						For rowctr = gatewayplusrec + 1 To reportrows
							others = 0
							z = 0
							sSQL = "Select [Certificate] from [Course others] where [Course ID] = " & r(rowctr, 12)
							cmd4 = New OleDbCommand(sSQL, cn4)
							cmd4.CommandType = CommandType.Text
							da4 = New OleDbDataAdapter(cmd4)
							coursecerts = New DataTable
							da4.Fill(coursecerts)
							If coursecerts.Rows.Count > 0 Then
								For subrowctr = 0 To coursecerts.Rows.Count - 1
									curemployer = ""
									sSQL = "Select [Result] from [Student course others] where [Course ID] = " & r(rowctr, 12) & " and [Student ID] = " & curresult & " and [Certificate] = ?"
									cmd4 = New OleDbCommand(sSQL, cn4)
									cmd4.CommandType = CommandType.Text
									cmd4.Parameters.AddWithValue("?", "" & coursecerts.Rows(subrowctr).Item(0))
									da4 = New OleDbDataAdapter(cmd4)
									curstucert = New DataTable
									da4.Fill(curstucert)
									If curstucert.Rows.Count > 0 Then
										curemployer = "" & curstucert.Rows(0).Item(0)
									End If
									curstucert.Dispose()
									cmd4.Dispose()
									' Unlike units, a certificate with no result row still counts
									' as taken, because curemployer stays empty and only X is
									' excluded; only a Y result counts as achieved.
									If curemployer <> "X" Then
										others = others + 1
										If curemployer = "Y" Then
											z = z + 1
										End If
									End If
								Next subrowctr
							End If
							coursecerts.Dispose()
							cmd4.Dispose()
							r(rowctr, 7) = others
							r(rowctr, 8) = z
							totalstuff(7) = totalstuff(7) + others
							totalstuff(8) = totalstuff(8) + z
						Next rowctr
					End If
					cn4.Close()
					cn4.Dispose()
				End If
			End If
		Next yearctr
		' Same layout as the placement section, but with nine columns, a wider course name column
		' and no employer column.
		cpd.RenderBlockText("Gateway Courses" & vbCr & vbCr)
		If reportrows > 0 Then
			oRTab = New RenderTable(cpd)
			oRTab.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
			oRTab.Columns.AddSome(9)
			oRTab.Body.Rows.AddSome(1)
			oRTab.Columns(0).WidthStr = "1.2cm"
			oRTab.Columns(1).WidthStr = "6.0cm"
			oRTab.Columns(2).WidthStr = "3.2cm"
			oRTab.Columns(3).WidthStr = "1.35cm"
			oRTab.Columns(4).WidthStr = "1.35cm"
			oRTab.Columns(5).WidthStr = "1.35cm"
			oRTab.Columns(6).WidthStr = "1.35cm"
			oRTab.Columns(7).WidthStr = "1.35cm"
			oRTab.Columns(8).WidthStr = "1.35cm"
			oRTab.StyleTableCell.BackColor = Color.Goldenrod
			oRTab.Body.Cell(0, 0).RenderText.Text = "Year"
			oRTab.Body.Cell(0, 1).RenderText.Text = "Course"
			oRTab.Body.Cell(0, 2).RenderText.Text = "Duration"
			oRTab.Body.Cell(0, 3).RenderText.Text = "Units" & vbCrLf & "Taken"
			oRTab.Body.Cell(0, 4).RenderText.Text = "Units" & vbCrLf & "Achvd"
			oRTab.Body.Cell(0, 5).RenderText.Text = "Creds" & vbCrLf & "Taken"
			oRTab.Body.Cell(0, 6).RenderText.Text = "Creds" & vbCrLf & "Achvd"
			oRTab.Body.Cell(0, 7).RenderText.Text = "Other" & vbCrLf & "Taken"
			oRTab.Body.Cell(0, 8).RenderText.Text = "Other" & vbCrLf & "Achvd"
			cpd.RenderBlock(oRTab)
			oRTab.Dispose()
			For rowctr = 1 To reportrows
				oRTab = New RenderTable(cpd)
				oRTab.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
				oRTab.Columns.AddSome(9)
				oRTab.Body.Rows.AddSome(1)
				oRTab.Columns(0).WidthStr = "1.2cm"
				oRTab.Columns(1).WidthStr = "6.0cm"
				oRTab.Columns(2).WidthStr = "3.2cm"
				oRTab.Columns(3).WidthStr = "1.35cm"
				oRTab.Columns(4).WidthStr = "1.35cm"
				oRTab.Columns(5).WidthStr = "1.35cm"
				oRTab.Columns(6).WidthStr = "1.35cm"
				oRTab.Columns(7).WidthStr = "1.35cm"
				oRTab.Columns(8).WidthStr = "1.35cm"
				oRTab.StyleTableCell.BackColor = Color.White
				For colctr4 = 0 To 8
					oRTab.Body.Cell(0, colctr4).RenderText.Text = "" & r(rowctr, colctr4)
				Next colctr4
				cpd.RenderBlock(oRTab)
				oRTab.Dispose()
			Next rowctr
			oRTab = New RenderTable(cpd)
			oRTab.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
			oRTab.Columns.AddSome(9)
			oRTab.Body.Rows.AddSome(1)
			oRTab.Columns(0).WidthStr = "1.2cm"
			oRTab.Columns(1).WidthStr = "6.0cm"
			oRTab.Columns(2).WidthStr = "3.2cm"
			oRTab.Columns(3).WidthStr = "1.35cm"
			oRTab.Columns(4).WidthStr = "1.35cm"
			oRTab.Columns(5).WidthStr = "1.35cm"
			oRTab.Columns(6).WidthStr = "1.35cm"
			oRTab.Columns(7).WidthStr = "1.35cm"
			oRTab.Columns(8).WidthStr = "1.35cm"
			oRTab.StyleTableCell.BackColor = Color.White
			oRTab.Body.Cell(0, 0).RenderText.Text = "Totals"
			' Totals use the course column indices 3 to 8; column 2, the duration column, stays
			' empty.
			oRTab.Body.Cell(0, 1).RenderText.Text = reportrows.ToString & " Courses"
			oRTab.Body.Cell(0, 3).RenderText.Text = totalstuff(3).ToString
			oRTab.Body.Cell(0, 4).RenderText.Text = totalstuff(4).ToString
			oRTab.Body.Cell(0, 5).RenderText.Text = totalstuff(5).ToString
			oRTab.Body.Cell(0, 6).RenderText.Text = totalstuff(6).ToString
			oRTab.Body.Cell(0, 7).RenderText.Text = totalstuff(7).ToString
			oRTab.Body.Cell(0, 8).RenderText.Text = totalstuff(8).ToString
			cpd.RenderBlock(oRTab)
			oRTab.Dispose()
			cpd.RenderBlockText(vbCr)
		End If

	End Sub

End Module
