' Helpers that sort ethnicity names into groups, turn dates into display labels, check typed
' dates, and read single cell values plus linked caregiver and doctor records from Jet databases.
' Cells are stored in Cells tables keyed by column and row, with the row being a record ID. Some
' cells hold an ID into a Caregivers or Doctors table, and the matching record is copied as text
' into fixed slots of the shared sDetails array. The caregiver and doctor routines also leave
' their last query in the shared sMUSACSQL and MUSACCommand. sMainfile, and sCMPath for
' caregivers, must be set before any lookup runs.
Option Strict Off
Option Explicit On

Partial Module modFI

	''' <summary>
	''' Folds the spelling variants of each ethnicity into one of Maori, European, Pasifika, Asian
	''' or Other. Labels are matched exactly as written, so any unlisted spelling, "Unknown" or ""
	''' falls through to "Other".
	''' </summary>
	Function get_ethnicity(ByVal sTest As String) As String
		get_ethnicity = ""
		Select Case sTest
			Case "Maori", "New Zealand Maori"
				get_ethnicity = "Maori"
			Case "European", "NZ European", "NZ European/Pakeha", "Australian", "British/Irish", "German", "Dutch", "Greek", "Other European", "Italian", "Polish", "South Slav Gps", "South Slav"
				get_ethnicity = "European"
			Case "Pasifika", "Niue", "Niuean", "Tongan", "Tokelauan", "Samoan", "Fijian", "Pacific Isl.", "Other Pacific Island Groups", "Cook Isl Maori", "Cook Island Maori", "Other Pacific Peoples", "Other Pasifika", "Other Pacific", "Pacific Peoples"
				get_ethnicity = "Pasifika"
			Case "Asian", "Chinese", "Indian", "Japanese", "SE Asian Other", "Other South East Asian", "Sri Lankan", "Vietnamese", "Taiwanese", "Other Asian", "Filipino", "Khymer", "Khymer/Kampuchean/Cambodian", "Korean", "Sth East Asian", "Khmer,Kamp/Cam", "Cambodian", "Khmer", "Other Southeast Asian"
				get_ethnicity = "Asian"
			Case "Other", "Middle Eastern", "Latin American/Hispanic", "African/African origins", "Other groups", "African origin", "Latin Am/Hisp.", "Latin American", "African", "Other Ethnicity", "Other Ethnic.", "Not Stated"
				get_ethnicity = "Other"
			Case Else
				get_ethnicity = "Other"
		End Select
	End Function

	Sub load_ethnicities(ByVal cmbeth As System.Windows.Forms.ComboBox)
		Dim iPos As Integer
		Dim sList As String

		' A stored "Ethnicities" setting replaces the built-in list and must use the same
		' pipe-separated format.
		sList = get_default("Ethnicities")
		If sList = "" Then
			'default list: with possible spelling variations
			sList = "Maori|New Zealand Maori|NZ European|NZ European/Pakeha|Australian|British/Irish|German|Dutch|Greek|Other European|Italian|Polish|South Slav Gps|South Slav|Niuean|Tongan|Tokelauan|Samoan|Fijian|Pacific Isl.|Other Pacific Island Groups|Cook Isl Maori|Cook Island Maori|Other Pacific Peoples|Other Pasifika|Pacific Peoples|Other Pacific|Chinese|Indian|Japanese|SE Asian Other|Other South East Asian|Other Southeast Asian|Sri Lankan|Vietnamese|Taiwanese|Other Asian|Filipino|Khymer|Khymer/Kampuchean/Cambodian|Korean|Sth East Asian|Khmer|Cambodian|Middle Eastern|Latin American/Hispanic|African/African origins|Other groups|African origin|Latin Am/Hisp.|Latin American|African|Other|Unknown|"
		End If
		cmbeth.Items.Clear()
		' Each item must end with a pipe. The loop stops when no pipe remains, so "A|B" adds only
		' "A", and "||" adds an empty item.
		iPos = InStr(sList, "|")
		Do While iPos > 0
			cmbeth.Items.Add((sLeft(sList, iPos - 1)))
			sList = sRight(sList, Len(sList) - iPos)
			iPos = InStr(sList, "|")
		Loop
	End Sub

	''' <summary>
	''' DatePart with Sunday as first day gives 1 to 7. Under Option Strict Off that number is
	''' stored in the String result as "1" to "7" and then swapped for a day name. For example, a
	''' Wednesday gives "4", which becomes "Wed" followed by the date.
	''' </summary>
	Public Function Theday(ByVal cDatein As Date) As String
		'given a standard ms date, convert to dd MMM
		Theday = DatePart(Microsoft.VisualBasic.DateInterval.Weekday, cDatein, Microsoft.VisualBasic.FirstDayOfWeek.Sunday)

		Select Case Theday
			Case "1"
				Theday = "Sun"
			Case "2"
				Theday = "Mon"
			Case "3"
				Theday = "Tue"
			Case "4"
				Theday = "Wed"
			Case "5"
				Theday = "Thu"
			Case "6"
				Theday = "Fri"
			Case "7"
				Theday = "Sat"
		End Select
		Theday = Theday & " " & Format(cDatein, "dd MMM yyyy")

	End Function

	''' <summary>
	''' The day name comes from iWhich, not from the real weekday of the result, so the label only
	''' matches when cDatein is a Monday. For example, iWhich 2 gives "Wed" and the date two days
	''' later. Any iWhich outside 0 to 5 is labelled "Sun" but is still added as that many days.
	''' </summary>
	Public Function Theday1(ByVal cDatein As Date, ByVal iWhich As Integer) As String
		'given a day of the week, get the day corresponding to mon=0, tue=1 etc
		Dim strDay As String
		Dim cdate1 As Date
		strDay = ""
		Select Case iWhich
			Case 0
				strDay = "Mon"
			Case 1
				strDay = "Tue"
			Case 2
				strDay = "Wed"
			Case 3
				strDay = "Thu"
			Case 4
				strDay = "Fri"
			Case 5
				strDay = "Sat"
			Case Else
				strDay = "Sun"
		End Select
		cdate1 = DateAdd("d", iWhich, cDatein)

		strDay = strDay & " " & Format(cdate1, "dd MMM")
		Theday1 = strDay
	End Function

	''' <summary>
	''' DatePart returns 1 to 12 for the month; the FirstDayOfWeek argument has no effect on it. The
	''' result is the full month name and the four-digit year.
	''' </summary>
	Public Function TheMonth(ByVal cDatein As Date) As String
		TheMonth = DatePart(Microsoft.VisualBasic.DateInterval.Month, cDatein, Microsoft.VisualBasic.FirstDayOfWeek.Sunday)
		Select Case TheMonth
			Case "1"
				TheMonth = "January"
			Case "2"
				TheMonth = "February"
			Case "3"
				TheMonth = "March"
			Case "4"
				TheMonth = "April"
			Case "5"
				TheMonth = "May"
			Case "6"
				TheMonth = "June"
			Case "7"
				TheMonth = "July"
			Case "8"
				TheMonth = "August"
			Case "9"
				TheMonth = "September"
			Case "10"
				TheMonth = "October"
			Case "11"
				TheMonth = "November"
			Case "12"
				TheMonth = "December"
		End Select
		TheMonth = TheMonth & " " & Format(cDatein, "yyyy")
	End Function

	''' <summary>
	''' An empty input returns "" with no message. Invalid text shows a message and also returns "",
	''' so callers can't tell those two cases apart by the result.
	''' </summary>
	Function check_date(ByVal sText As String) As String
		Dim sStartdate As String
		Dim cStartdate As Date

		sStartdate = ""
		check_date = ""
		If sText <> "" Then
			' IsDate checks the text before dots are replaced. nodots then turns dots into slashes
			' before CDate parses the text with the current culture settings, and the date is
			' rewritten as dd/MM/yyyy.
			If IsDate(sText) Then
				sStartdate = nodots(sText)
				cStartdate = CDate(sStartdate)
				sStartdate = Format(cStartdate, "dd/MM/yyyy")
			Else
				MsgBox("Invalid date format - please use dd/mm/yyyy")
				sStartdate = ""
			End If
			check_date = sStartdate
		End If
	End Function

	''' <summary>
	''' Because sText is passed ByVal, the in-place Mid replacement changes only the local copy that
	''' is returned.
	''' </summary>
	Function nodots(ByVal sText As String) As String
		Dim i As Integer

		If sText <> "" Then
			For i = 1 To Len(sText)
				If Mid(sText, i, 1) = "." Then
					Mid(sText, i, 1) = "/"
				End If
			Next i
		End If
		nodots = sText
	End Function

	''' <summary>
	''' iWhich picks the Cells table, so 0 reads Cells0 and so on. Only the first matching row is
	''' used, and no row returns "".
	''' </summary>
	Function retrievexMUSAC(ByVal lCol As Long, ByVal iWhich As Integer, ByVal lRecid As Long) As String
		'gets data according to parameter passed
		Dim cn As System.Data.OleDb.OleDbConnection
		Dim cm As System.Data.OleDb.OleDbCommand
		Dim da As System.Data.OleDb.OleDbDataAdapter
		Dim dt As DataTable
		Dim sSQL As String
		Dim sResult As String

		cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

		sResult = ""
		' For table 4, the stored value is an EnumID, so it is joined to Enumerated to return its
		' text instead of the number.
		If iWhich <> 4 Then
			sSQL = "SELECT Data FROM [Cells" & iWhich.ToString & "] where [Col] = " & lCol.ToString _
			 & " and [Row] = " & lRecid.ToString
		Else
			sSQL = "SELECT Enumerated.Data FROM Cells4 INNER JOIN Enumerated ON Cells4.Data = Enumerated.EnumID WHERE (((Cells4.Col)=" & lCol.ToString & ") AND ((Cells4.Row)=" & lRecid.ToString & "))"
		End If
		cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
		cm.CommandType = CommandType.Text
		da = New System.Data.OleDb.OleDbDataAdapter
		da.SelectCommand = cm

		dt = New DataTable
		da.Fill(dt)

		If dt.Rows.Count > 0 Then
			' Adding "" in front turns a DBNull cell into "" instead of raising an error.
			sResult = CStr("" & dt.Rows(0).Item(0))
		End If
		dt.Dispose()
		da.Dispose()
		cm.Dispose()
		cn.Close()
		cn.Dispose()

		retrievexMUSAC = sResult
	End Function

	''' <summary>
	''' Column 29 + iWhich of Cells0 holds the caregiver ID, so iWhich 1 reads column 30. That
	''' caregiver is then loaded from the Caregivers table in a separate database.
	''' </summary>
	Public Sub retrieve_caregiver(ByVal iWhich As Integer, ByVal lRecid As Long)
		Dim cn As System.Data.OleDb.OleDbConnection
		Dim cm As System.Data.OleDb.OleDbCommand
		Dim da As System.Data.OleDb.OleDbDataAdapter
		Dim dt As DataTable
		Dim sSQL As String
		Dim lgivenr As Long

		cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

		lgivenr = 0
		sSQL = "SELECT Data FROM [Cells0] where [Col] = " & (29 + iWhich).ToString _
		 & " and [Row] = " & lRecid.ToString
		cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
		cm.CommandType = CommandType.Text
		da = New System.Data.OleDb.OleDbDataAdapter
		da.SelectCommand = cm

		dt = New DataTable
		da.Fill(dt)

		If dt.Rows.Count > 0 Then
			' Val returns 0 for non-numeric or empty text, and a 0 ID skips the second lookup,
			' leaving sDetails unchanged.
			lgivenr = Val("" & dt.Rows(0).Item(0))
		End If
		dt.Dispose()
		da.Dispose()
		cm.Dispose()
		cn.Close()
		cn.Dispose()

		If lgivenr > 0 Then
			'open the caregiver file
			Dim cn2 As System.Data.OleDb.OleDbConnection
			Dim sFile As String

			sFile = sCMPath & "\sm.mdb"

			cn2 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sFile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

			If lgivenr = 608 Then
				lgivenr = lgivenr
			End If
			sMUSACSQL = "SELECT * FROM [Caregivers] where [ID] = " & lgivenr.ToString
			MUSACCommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, cn2)
			MUSACCommand.CommandType = CommandType.Text
			da = New System.Data.OleDb.OleDbDataAdapter
			da.SelectCommand = MUSACCommand

			dt = New DataTable
			da.Fill(dt)

			If dt.Rows.Count > 0 Then
				' iWhich 1 fills slots 167 to 171 and 26 to 29; every other value fills 172 to 176
				' and 30 to 33. Fields are read by column position, so a change to the Caregivers
				' column order moves data into the wrong slots.
				If iWhich = 1 Then
					'if mothers name, append to sDetails()
					'assumes mother's address is same as patient
					sDetails(167) = trimmit("" & dt.Rows(0).Item(1) & ", " & dt.Rows(0).Item(2), 50)
					sDetails(168) = trimmit("" & dt.Rows(0).Item(5), 50)
					sDetails(169) = trimmit("" & dt.Rows(0).Item(6), 50)
					sDetails(170) = trimmit("" & dt.Rows(0).Item(7), 50)
					sDetails(171) = trimmit("" & dt.Rows(0).Item(8), 50)

					sDetails(26) = trimmit("" & dt.Rows(0).Item(16), 30)
					sDetails(27) = trimmit("" & dt.Rows(0).Item(17), 30)
					sDetails(28) = trimmit("" & dt.Rows(0).Item(19), 30)
					sDetails(29) = trimmit("" & dt.Rows(0).Item(21), 50)
				Else
					sDetails(172) = trimmit("" & dt.Rows(0).Item(1) & ", " & dt.Rows(0).Item(2), 50)
					sDetails(173) = trimmit("" & dt.Rows(0).Item(5), 50)
					sDetails(174) = trimmit("" & dt.Rows(0).Item(6), 50)
					sDetails(175) = trimmit("" & dt.Rows(0).Item(7), 50)
					sDetails(176) = trimmit("" & dt.Rows(0).Item(8), 50)

					sDetails(30) = trimmit("" & dt.Rows(0).Item(16), 30)
					sDetails(31) = trimmit("" & dt.Rows(0).Item(17), 30)
					sDetails(32) = trimmit("" & dt.Rows(0).Item(19), 30)
					sDetails(33) = trimmit("" & dt.Rows(0).Item(21), 50)
				End If
				dt.Dispose()
				da.Dispose()
				MUSACCommand.Dispose()
				cn2.Close()
				cn2.Dispose()
			End If
		End If
	End Sub

	''' <summary>
	''' Column 221 of Cells0 holds a doctor ID. Unlike caregivers, the Doctors table is read through
	''' the same main-file connection.
	''' </summary>
	Public Sub retrieve_doctor(ByVal lRecid As Long)
		Dim cn As System.Data.OleDb.OleDbConnection
		Dim cm As System.Data.OleDb.OleDbCommand
		Dim da As System.Data.OleDb.OleDbDataAdapter
		Dim dt As DataTable
		Dim sSQL As String
		Dim lgivenr As Long

		cn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

		lgivenr = 0
		sSQL = "SELECT Data FROM [Cells0] where [Col] = 221" _
		 & " and [Row] = " & lRecid.ToString
		cm = New System.Data.OleDb.OleDbCommand(sSQL, cn)
		cm.CommandType = CommandType.Text
		da = New System.Data.OleDb.OleDbDataAdapter
		da.SelectCommand = cm

		dt = New DataTable
		da.Fill(dt)

		If dt.Rows.Count > 0 Then
			lgivenr = Val("" & dt.Rows(0).Item(0))
		End If
		dt.Dispose()
		da.Dispose()
		cm.Dispose()

		If lgivenr > 0 Then
			sMUSACSQL = "SELECT * FROM [Doctors] where [ID] = " & lgivenr.ToString
			MUSACCommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, cn)
			MUSACCommand.CommandType = CommandType.Text
			da = New System.Data.OleDb.OleDbDataAdapter
			da.SelectCommand = MUSACCommand

			dt = New DataTable
			da.Fill(dt)

			If dt.Rows.Count > 0 Then
				' Only column 1, trimmed with 30, and column 3, trimmed with 20, are kept in slots
				' 189 and 190.
				sDetails(189) = trimmit("" & dt.Rows(0).Item(1), 30)
				sDetails(190) = trimmit("" & dt.Rows(0).Item(3), 20)
			End If
			dt.Dispose()
			da.Dispose()
			MUSACCommand.Dispose()
			cn.Close()
			cn.Dispose()
		End If
	End Sub

	''' <summary>
	''' Trim strips the added spaces along with any others, so the result is sText with outer spaces
	''' removed. ilen never shortens the text: a 60-character name with ilen 50 stays 60 characters.
	''' </summary>
	Public Function trimmit(ByVal sText As String, ByVal ilen As Integer)
		trimmit = Trim(sText & Space(ilen))
	End Function
End Module
