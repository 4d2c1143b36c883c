' Reads the KAMAR export file selbetor.csv and merges its results into each student's stored NZQA
' record string. A student line ("S,") first writes grdHold back to the Students table if the
' previous student changed. It then loads the next student's record into grdHold, but only if the
' checkbox for their year level is ticked. The result lines ("R,") that follow add, upgrade or
' remove rows in grdHold. grdHold, the student ID in l and the IsModified flag carry state from
' line to line, so each student's result lines must come after their student line.
Partial Public Class frmFIUtils
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


	''' <summary>
	''' chk10 to chk14 choose which year levels (10 to 14) are processed. Students at other year
	''' levels are skipped, along with their result lines.
	''' </summary>
	Friend WithEvents chk14 As System.Windows.Forms.CheckBox
	Friend WithEvents chk13 As System.Windows.Forms.CheckBox
	Friend WithEvents chk12 As System.Windows.Forms.CheckBox
	Friend WithEvents chk11 As System.Windows.Forms.CheckBox
	Friend WithEvents chk10 As System.Windows.Forms.CheckBox
	''' <summary>
	''' grdHold holds one student's records at a time, one row per standard. Columns 2 to 10 are
	''' year, code, level, credits, result, credits achieved, internal/external flag, domain and
	''' title.
	''' </summary>
	Friend WithEvents grdHold As FlexCell.Grid
#End Region

	Private Sub update_standards_from_Kamar()
	Dim IsModified As Boolean
	Dim i, j As Integer
	Dim strpoint, A, B, C, Name, ary() As String
	Dim oWDA As WDABase
	Dim oData As DataTable
	Dim l As Long
	Dim AppendixOneDet, str As String
	Dim sLevel As String
	Dim UseThis As Boolean
	Dim pos As Integer
	Dim temp, Level, Ref, Credits As String
	Dim Version, code, Result, NewResult As String
	Dim VERIFY_DATE As String
	Dim nps As Integer
	Dim va As String
	Dim ResultChanged As Boolean
		lst1.Items.Clear()
		' Without the export there is nothing to merge, so the routine stops before any database
		' work.
		If Dir$(sDbasepath & "\selbetor.csv") = "" Then
			MsgBox("You have indicated that you are using KAMAR as your Student Management System but the export file 'selbetor.csv' cannot be found.")
			Exit Sub
		End If

		Dim iFFHold As Integer = FreeFile()
		FileOpen(iFFHold, sDbasepath & "\selbetor.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
		Dim bEnd As Boolean
		Do Until bEnd
			' A closing "S," line after the file's end saves the last student.
			bEnd = EOF(iFFHold)
			temp = If(bEnd, "S,", LineInput(iFFHold))					'Student no, name, NSN, Result, App	App A, Version, Title, Inst, L, Cr
			If temp <> "" Then
				temp = sTidy(temp)
				' Padding with two spaces keeps the record-type test working for lines shorter
				' than two characters.
				A = sLeft(temp + "  ", 2)
				' The trailing comma makes the last field comma-terminated like the others, so
				' each field can be cut at its next comma.
				temp = temp & ","
				If A = "S," Then
					' l stays 0 when the previous student's SMS number was not found in Students,
					' so nothing is written for them.
					If IsModified And l > 0 Then
						AppendixOneDet = ""
						With grdHold
							For i = 1 To .Rows - 1
								If .Cell(i, 2).Text <> "" Then
									' Rows with an empty year column are dropped. Each kept row
									' becomes nine pipe-separated columns ending in "~", the same
									' layout the loading code below splits apart.
									AppendixOneDet = AppendixOneDet & .Cell(i, 2).Text & "|" & .Cell(i, 3).Text & "|" & .Cell(i, 4).Text & "|" & .Cell(i, 5).Text & "|" & .Cell(i, 6).Text & "|" & .Cell(i, 7).Text & "|" & .Cell(i, 8).Text & "|" & .Cell(i, 9).Text & "|" & .Cell(i, 10).Text & "~"
								End If
							Next i
						End With
						oWDA = New WDABase
						oWDA.SQL = "Update [Students] Set [NZQA] = '" + twinapostrophes(AppendixOneDet) + "' where [ID] = " & l
						oWDA.InitialiseCommand()
						oWDA.ExecuteStoredProcedure()
						oWDA.Dispose()
					End If
					' Clearing these keeps values from the previous student when a line has fewer
					' than 13 fields.
					Name = ""
					sLevel = ""
					Level = ""
					Ref = ""
					' Fields are counted by commas: field 2 is the SMS number, field 3 goes into
					' Level, fields 4 and 6 form the display name, and field 13 is the year level.
					' For "S,123,..." the first field is "S", so Ref becomes "123".
					For j = 1 To 13
						pos = InStr(temp, ",")
						If pos > 0 Then
							Select Case j
								Case 2
									Ref = "" & sLeft(temp, pos - 1)
								Case 3
									Level = "" & sLeft(temp, pos - 1)
								Case 4
									Name = "" & sLeft(temp, pos - 1)
								Case 6
									Name = Name & ", " & sLeft(temp, pos - 1)
								Case 13
									sLevel = sLeft(temp, pos - 1)
									Name = Name & " (Yr" & sLevel & ")"
							End Select
						End If
						temp = sRight(temp, Len(temp) - pos)
					Next j
					UseThis = False
					' Year levels outside 10 to 14 leave UseThis False, which also makes the
					' following result lines be ignored.
					Select Case sLevel
						Case "10"
							If chk10.Checked Then
								UseThis = True
							End If
						Case "11"
							If chk11.Checked Then
								UseThis = True
							End If
						Case "12"
							If chk12.Checked Then
								UseThis = True
							End If
						Case "13"
							If chk13.Checked Then
								UseThis = True
							End If
						Case "14"
							If chk14.Checked Then
								UseThis = True
							End If
					End Select
					If UseThis Then
						lst1.Items.Add("Checking " & Name)
						If lst1.Items.Count > 20 Then
							lst1.TopIndex = lst1.Items.Count - 20
						End If
						lst1.Refresh()
						'get learners details from database
						IsModified = False
						setup_grdHold()
						grdHold.Rows = 1
						l = 0		'Student ID for use in database.
						oWDA = New WDABase
						oWDA.OpenConnection()
						oWDA.SQL = "Select [ID],[NZQA] from [Students] where [SMS Number] = '" & twinapostrophes(Ref) & "'"
						oWDA.InitialiseCommand()
						oWDA.InitialiseDataAdapter()
						oData = New DataTable
						oWDA.FillDataTable(oData)
						nps = oData.Rows.Count
						' The first matching student is used. Its ID goes into l for the later
						' save, and its stored string is split on "~" into rows and on "|" into
						' columns starting at column 2.
						If oData.Rows.Count > 0 Then 'Student
							l = Val("" & oData.Rows(0).Item(0).ToString)
							temp = "" & oData.Rows(0).Item(1)
							With grdHold
								If temp <> "" Then
									.Rows = 1
									i = InStr(temp, "~")
									Do While i > 0
										.Rows = .Rows + 1
										j = 1
										A = sLeft(temp, i - 1) & "|"
										temp = sRight(temp, Len(temp) - i)
										i = InStr(A, "|")
										Do While i > 0
											j = j + 1
											.Cell(.Rows - 1, j).Text = sLeft(A, i - 1)
											' The code column is cut at its first space, so "12345
											' v2" is matched as "12345".
											If j = 3 Then
												If InStr(.Cell(.Rows - 1, j).Text, " ") > 0 Then
													.Cell(.Rows - 1, j).Text = sLeft(.Cell(.Rows - 1, j).Text, InStr(.Cell(.Rows - 1, j).Text, " ") - 1)
												End If
											End If
											A = sRight(A, Len(A) - i)
											i = InStr(A, "|")

										Loop
										' A row that has a domain but no title has that text moved
										' into the title column.
										If .Cell(.Rows - 1, 9).Text <> "" And .Cell(.Rows - 1, 10).Text = "" Then
											.Cell(.Rows - 1, 10).Text = .Cell(.Rows - 1, 9).Text
											.Cell(.Rows - 1, 9).Text = ""
										End If
										i = InStr(temp, "~")
									Loop
								End If
							End With
						End If
						oWDA.Dispose()

					End If
				ElseIf A = "R," Then
					'Kamar
					Name = ""
					If UseThis Then
						' After "R," is stripped, the first field is skipped; the next four are
						' the standard code, version, result and verification date.
						temp = temp & ","
						temp = sRight(temp, Len(temp) - Len(A))
						i = InStr(temp, ",")
						temp = sRight(temp, Len(temp) - i)
						i = InStr(temp, ",")
						Ref = sLeft(temp, i - 1)
						temp = sRight(temp, Len(temp) - i)
						i = InStr(temp, ",")
						Version = sLeft(temp, i - 1)		' Version
						temp = sRight(temp, Len(temp) - i)
						i = InStr(temp, ",")
						NewResult = sLeft(temp, i - 1)	' new result
						temp = sRight(temp, Len(temp) - i)
						i = InStr(temp, ",")
						VERIFY_DATE = sLeft(temp, i - 1)	' Verification Date
						' The row's year comes from the verification date, or from the current
						' year when that field is not a date.
						If IsDate(VERIFY_DATE) Then
							VERIFY_DATE = Format(CDate(VERIFY_DATE), "dd/MM/yyyy")
							va = sRight(VERIFY_DATE, 4)
						Else
							va = Year(Today)
						End If
						pos = 0
						' If the code appears more than once, pos ends at the last matching row; 0
						' means it was not found.
						For j = 1 To grdHold.Rows - 1
							If grdHold.Cell(j, 3).Text = Ref Then
								pos = j
							End If
						Next j
						Dim title, domain, level_NUMBER, AchieveCriteria, intext As String
						title = ""
						domain = ""
						intext = ""
						Credits = ""
						AchieveCriteria = ""
						If pos = 0 Then
							If NewResult <> "X" Then		' If it has an X for the res..= equivalent to being a duplicae and gets ignored.
								'No record found
								oWDA = New WDABase
								oWDA.OpenConnection()
								' Version is formatted with the invariant culture, so the number
								' in the SQL always uses a dot as decimal separator.
								oWDA.SQL = "Select [Level],[Credits],[Title],[Domain],[Intext] from [Standards] where [Code] = '" & twinapostrophes(Ref) & "' and [Version] = " + Val(Version).ToString(Globalization.CultureInfo.InvariantCulture)
								oWDA.InitialiseCommand()
								oWDA.InitialiseDataAdapter()
								oData = New DataTable
								oWDA.FillDataTable(oData)
								nps = oData.Rows.Count
								If oData.Rows.Count > 0 Then 'Standard
									' Column 4 of the grid receives the standard's Level through
									' Name. Credits count as achieved only for A, M or E. If the
									' standard is not found, the row is still added, with blank
									' level, credits and descriptive columns.
									Name = "" & oData.Rows(0).Item(0)
									Credits = "" & oData.Rows(0).Item(1)
									AchieveCriteria = ""
									If NewResult = "A" Or NewResult = "M" Or NewResult = "E" Then
										AchieveCriteria = Credits
									End If
									title = "" & oData.Rows(0).Item(2)
									domain = "" & oData.Rows(0).Item(3)
									intext = "" & oData.Rows(0).Item(4)
									If intext = "" Then
										intext = "I"
									End If
								End If
								oWDA.Dispose()
								grdHold.Rows = grdHold.Rows + 1
								grdHold.Cell(grdHold.Rows - 1, 2).Text = va
								grdHold.Cell(grdHold.Rows - 1, 3).Text = Ref
								grdHold.Cell(grdHold.Rows - 1, 4).Text = Name
								grdHold.Cell(grdHold.Rows - 1, 5).Text = Credits
								grdHold.Cell(grdHold.Rows - 1, 6).Text = NewResult
								grdHold.Cell(grdHold.Rows - 1, 7).Text = AchieveCriteria
								grdHold.Cell(grdHold.Rows - 1, 8).Text = intext
								grdHold.Cell(grdHold.Rows - 1, 9).Text = domain
								grdHold.Cell(grdHold.Rows - 1, 10).Text = title

								IsModified = True
								lst1.Items.Add("    Added standard " & Ref)
							End If
						Else
							' An X result deletes an existing row, while an X for a standard not
							' yet held adds nothing.
							If NewResult = "X" Then
								grdHold.RemoveItem(pos)
								IsModified = True
							Else
								temp = "" & grdHold.Cell(pos, 6).Text		' existing result
								ResultChanged = False
								If temp = "" And NewResult <> "" Then
									ResultChanged = True
								ElseIf temp <> "" And NewResult <> "" Then
									' Position in "NAME" ranks grades as N=1, A=2, M=3, E=4, so a
									' result is only ever raised. For example, existing A (2) with
									' new M (3) changes, but existing E with new A does not. A
									' letter not in "NAME" gives 0 and never replaces an existing
									' result.
									If InStr("NAME", NewResult) > InStr("NAME", temp) Then
										ResultChanged = True
									End If
								End If
								If ResultChanged Then
									grdHold.Cell(pos, 6).Text = NewResult
									' Credits achieved are copied from the credits column for A, M
									' or E, and cleared otherwise.
									grdHold.Cell(pos, 7).Text = If(InStr("AME", NewResult) > 0, grdHold.Cell(pos, 5).Text, "")
									IsModified = True
									lst1.Items.Add("    Changed result from " & temp & " to " & NewResult)
								End If
							End If
						End If
					End If
				End If
			End If
		Loop
		FileClose(iFFHold)
		' Scrolls the progress list back to the top once the whole file has been read.
		If lst1.Items.Count > 0 Then
			lst1.TopIndex = 0
		End If
	End Sub

End Class
