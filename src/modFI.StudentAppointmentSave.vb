Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Partial Module modFI
	
	''' <summary>
	''' Shared connection, command and adapter used by the delete and save routines below. Each
	''' routine assigns a new connection here on entry and closes it before returning, so one
	''' routine must finish before another one starts.
	''' </summary>
	Public ALRITRAConnection As System.Data.OleDb.OleDbConnection
	Public ALRITRACommand As System.Data.OleDb.OleDbCommand
	Public ALRITRADataAdapter As System.Data.OleDb.OleDbDataAdapter

    ''' <summary>
    ''' Fills the module-level sAppointments grid with every Appointments row for one student. Rows
    ''' go from 1 to iAppointments and columns from 0 to iAppointmentfields, and row 0 is left
    ''' unused. Any exception sets bsuccess to False; on success bsuccess keeps the value the caller
    ''' gave it.
    ''' </summary>
    Public Sub load_appointments(ByVal lrecid As Long, ByVal sDbase As String, ByRef bsuccess As Boolean)

        Dim oledbcmd As OleDb.OleDbCommand
        Dim oledbcon As OleDb.OleDbConnection
        Dim oleDbadapter As OleDb.OleDbDataAdapter

        ' Clearing first means a failed or empty load leaves iAppointments at 0, so a later
        ' save_appointments loops zero times.
        Erase sAppointments
        iAppointments = 0

        Try

            Dim appdt As DataTable
            Dim i As Integer
            Dim j As Integer
            Dim sSQL As String

            oledbcon = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & sDbasepath & "\" & sDbase & ";" & "Jet OLEDB:database Password=YOUR_PASSWORD;")
            oledbcon.Open()


            ' lrecid is a Long, so CStr yields only digits and an optional sign, and the ID is
            ' written straight into the SQL text.
            sSQL = "Select * from [Appointments] where [Student_ID] = " & CStr(lrecid)
            oledbcmd = New System.Data.OleDb.OleDbCommand(sSQL, oledbcon)
            oledbcmd.CommandType = CommandType.Text

            oleDbadapter = New System.Data.OleDb.OleDbDataAdapter(oledbcmd)
            appdt = New DataTable
            oleDbadapter.Fill(appdt)

            If appdt.Rows.Count > 0 Then
                iAppointments = appdt.Rows.Count
                ' ReDim takes upper bounds, so 3 rows with iAppointmentfields = 15 would give a 4
                ' x 16 grid. Grid row i holds DataTable row i - 1.
                ReDim sAppointments(iAppointments, iAppointmentfields)
                For i = 1 To iAppointments
                    For j = 0 To iAppointmentfields
                        ' Columns are copied by position, so grid column j is column j of SELECT *
                        ' in the table's column order. build_appointment_fields reads column 1 as
                        ' Appointment_date, 2 as Appointment_time, and so on, so that order must
                        ' match. DBNull.ToString gives an empty string.
                        sAppointments(i, j) = "" & appdt.Rows(i - 1)(j).ToString
                    Next j
                Next i
            End If

            oleDbadapter.Dispose()
            oledbcmd.Dispose()
            oledbcon.Close()

        Catch oerror As Exception
            bsuccess = False
        End Try


    End Sub

    ''' <summary>
    ''' Removes one Students row by ID. bSuccess is only ever set to False here, so the caller must
    ''' set it to True beforehand. Zero rows deleted counts as failure, and an exception also shows
    ''' a message box.
    ''' </summary>
    Public Sub delete_student(ByVal lrecid As Long, ByVal sFromdbase As String, ByRef bSuccess As Boolean)

        Try

            ' DoEvents lets the form process pending window messages before the database calls
            ' block the UI thread.
            System.Windows.Forms.Application.DoEvents()

            Dim i As Integer

            ALRITRAConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & sDbasepath & "\" & sFromdbase & ";" & "Jet OLEDB:database Password=YOUR_PASSWORD;")
            ALRITRAConnection.Open()

            sMUSACSQL = "Delete * from [Students] where [ID] = " & lrecid.ToString

            ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
            ALRITRACommand.CommandType = CommandType.Text

            ' ExecuteNonQuery returns the number of rows deleted. An ID with no matching row
            ' returns 0, which gives a False result without raising an error.
            i = ALRITRACommand.ExecuteNonQuery()
            ALRITRACommand.Dispose()
            ALRITRAConnection.Close()

            If i = 0 Then
                bSuccess = False
            End If

        Catch
            bSuccess = False
            MsgBox("For some reason it was not possible to remove this student from the database")
        End Try

    End Sub

    ''' <summary>
    ''' Removes every appointment linked to one student through Student_ID. It follows the same
    ''' bSuccess rule as delete_student, so a student with no appointments deletes 0 rows and
    ''' reports False.
    ''' </summary>
    Public Sub delete_appointments(ByVal lrecid As Long, ByVal sFromdbase As String, ByRef bSuccess As Boolean)

        Try

            Dim i As Integer

            ALRITRAConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & sDbasepath & "\" & sFromdbase & ";" & "Jet OLEDB:database Password=YOUR_PASSWORD;")
            ALRITRAConnection.Open()

            sMUSACSQL = "Delete * from [Appointments] where [Student_ID] = " & lrecid.ToString

            ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
            ALRITRACommand.CommandType = CommandType.Text

            i = ALRITRACommand.ExecuteNonQuery()
            ALRITRACommand.Dispose()
            ALRITRAConnection.Close()

            If i = 0 Then
                bSuccess = False
            End If


        Catch
            bSuccess = False
            ' The label sits at the very end of the Sub, so this jump has the same effect as
            ' simply leaving the Catch.
            GoTo exit_delete_appointments
        End Try

exit_delete_appointments:

    End Sub

    ''' <summary>
    ''' Saves the student held in sDetails, keyed by the SMS Number in sDetails(1). It inserts when
    ''' no stored row matches that number and updates otherwise. A second Try then reads the ID back
    ''' into lrecid and sDetails(0), and it runs even when the write failed.
    ''' </summary>
    Public Sub save_total_student(ByRef lrecid As Long, ByVal sTodbase As String, ByRef bSuccess As Boolean)

        Dim var As System.Data.DataTable
        Dim howmany As Integer
        Dim field_names, field_values As String
        Dim bInsert As Boolean
        Dim allrecords As DataTable
        Dim sUpdates As String

        bSuccess = True

        Try

            ALRITRAConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & sDbasepath & "\" & sTodbase & ";" & "Jet OLEDB:database Password=YOUR_PASSWORD;")
            ALRITRAConnection.Open()

            bInsert = False

            ' Only the stored value is trimmed. A stored " 123 " matches a passed "123", but a
            ' passed "123 " matches nothing.
            sMUSACSQL = "Select [ID] from [Students] where trim([SMS Number]) = ?"

            ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
            ALRITRACommand.CommandType = CommandType.Text
            ' OleDb binds "?" placeholders by position, so the name given here does not matter.
            ' The leading "" turns Nothing into an empty string.
            ALRITRACommand.Parameters.AddWithValue("?", "" & sDetails(1))

            ALRITRADataAdapter = New System.Data.OleDb.OleDbDataAdapter(ALRITRACommand)

            var = New DataTable
            ALRITRADataAdapter.Fill(var)


            ALRITRACommand.Dispose()

            ' No match means a new student. build_fields supplies the column list and a bracketed
            ' value list holding only the non-empty sDetails entries.
            If var.Rows.Count = 0 Then
                field_names = ""
                field_values = ""
                build_fields(field_names, field_values)

                sMUSACSQL = "INSERT INTO [Students] (" & field_names & ") VALUES " & field_values
                ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
                ALRITRACommand.CommandType = CommandType.Text

                howmany = ALRITRACommand.ExecuteNonQuery()
                ALRITRACommand.Dispose()

            Else
                bInsert = True

                sUpdates = ""
                build_updates(sUpdates)

                ' build_updates ends every assignment with a comma. Dropping the last one turns
                ' [A] = "x",[B] = "y", into a valid SET list.
                If sRight(sUpdates, 1) = "," Then
                    sUpdates = sLeft(sUpdates, Len(sUpdates) - 1)
                End If

                ' This WHERE compares [SMS Number] without trim, so it updates only rows whose
                ' stored number equals sDetails(1) exactly.
                sMUSACSQL = "UPDATE [Students] SET " & sUpdates & " WHERE [SMS Number] = ?"
                ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
                ALRITRACommand.CommandType = CommandType.Text
                ALRITRACommand.Parameters.AddWithValue("?", "" & sDetails(1))

                howmany = ALRITRACommand.ExecuteNonQuery()
                ALRITRACommand.Dispose()
            End If


        Catch
            bSuccess = False
            MsgBox("For some reason it was not possible to delete this student")

        End Try

        ' This block reuses the connection opened in the first Try. If that open failed, this
        ' block fails too and sets bSuccess to False.
        Try
            sMUSACSQL = "Select [ID] from [Students] where [SMS Number] = ?"
            ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
            ALRITRACommand.CommandType = CommandType.Text
            ALRITRACommand.Parameters.AddWithValue("?", "" & sDetails(1))

            ALRITRADataAdapter = New System.Data.OleDb.OleDbDataAdapter(ALRITRACommand)

            allrecords = New DataTable
            ALRITRADataAdapter.Fill(allrecords)
            If allrecords.Rows.Count > 0 Then
                ' With duplicate SMS Numbers, the ID of the first returned row is used. With no
                ' row, lrecid and sDetails(0) keep their old values.
                lrecid = CLng(Val(allrecords.Rows(0)(0)))
                sDetails(0) = lrecid.ToString
            End If

            allrecords.Dispose()
            ALRITRADataAdapter.Dispose()
            ALRITRACommand.Dispose()

            ALRITRAConnection.Close()
            ALRITRAConnection.Dispose()


        Catch
            bSuccess = False
            GoTo exit_renamestudent
        End Try

exit_renamestudent:

    End Sub

    ''' <summary>
    ''' Writes grid rows 1 to iAppointments back to the database. A row counts as existing when
    ''' Student, Appointment_date and Appointment_time (grid columns 3, 1 and 2) match as text.
    ''' Unmatched rows are inserted and matched ones updated. bSuccess is True only when the whole
    ''' loop finishes.
    ''' </summary>
    Public Sub save_appointments(ByVal lrecid As Long, ByVal sTodbase As String, ByRef bSuccess As Boolean)

        Dim var As System.Data.DataTable
        Dim howmany, i As Integer
        Dim field_names, field_values As String
        Dim sUpdates As String


        Try

            ALRITRAConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & sDbasepath & "\" & sTodbase & ";" & "Jet OLEDB:database Password=YOUR_PASSWORD;")
            ALRITRAConnection.Open()

            For i = 1 To iAppointments

                ' The values sit inside single-quoted literals. Replace doubles the single quotes
                ' in date and time, so 9 o'clock becomes 9 o''clock, and the student name goes
                ' through twinapostrophes.
                sMUSACSQL = "Select [ID] from [Appointments] where [Student] = '" & _
                twinapostrophes(sAppointments(i, 3)) & "' and [Appointment_date] = '" & Replace(CStr(sAppointments(i, 1)), "'", "''") & "' and [Appointment_time] = '" & Replace(CStr(sAppointments(i, 2)), "'", "''") & "'"

                ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
                ALRITRACommand.CommandType = CommandType.Text

                ALRITRADataAdapter = New System.Data.OleDb.OleDbDataAdapter(ALRITRACommand)

                var = New DataTable
                ALRITRADataAdapter.Fill(var)
                ALRITRACommand.Dispose()

                ' No match means this appointment is new. A row whose key text differs only in
                ' format, such as a differently written date, is therefore inserted again.
                If var.Rows.Count = 0 Then
                    field_names = ""
                    field_values = ""
                    build_appointment_fields(i, field_names, field_values)

                    sMUSACSQL = "INSERT INTO [Appointments] (" & field_names & ") VALUES " & field_values
                    ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
                    ALRITRACommand.CommandType = CommandType.Text

                    howmany = ALRITRACommand.ExecuteNonQuery()
                    ALRITRACommand.Dispose()

                Else
                    sUpdates = ""
                    build_appointment_updates(i, sUpdates)

                    If sRight(sUpdates, 1) = "," Then
                        sUpdates = sLeft(sUpdates, Len(sUpdates) - 1)
                    End If

                    ' The WHERE repeats the lookup's three-column key, so the update changes the
                    ' same rows the SELECT found.
                    sMUSACSQL = "UPDATE [Appointments] SET " & sUpdates & " WHERE [Student] = '" & _
                    twinapostrophes(sAppointments(i, 3)) & "' and [Appointment_date] = '" & Replace(CStr(sAppointments(i, 1)), "'", "''") & "' and [Appointment_time] = '" & Replace(CStr(sAppointments(i, 2)), "'", "''") & "'"

                    ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
                    ALRITRACommand.CommandType = CommandType.Text

                    howmany = ALRITRACommand.ExecuteNonQuery()
                    ALRITRACommand.Dispose()
                End If

            Next i

            bSuccess = True

        Catch
            bSuccess = False
        End Try

        ' These lines are outside the Try, so they also run after a failure part-way through the
        ' loop.
        ALRITRAConnection.Close()
        ALRITRAConnection.Dispose()

    End Sub

    ''' <summary>
    ''' Builds the INSERT column list and value tuple from sDetails(1) to sDetails(202). Each column
    ''' is named by sStudentfields at the same index. Empty entries are skipped, so those columns
    ''' take their defaults. Values are double-quoted with inner quotes doubled, so say "5" becomes
    ''' "say ""5""".
    ''' </summary>
    Public Sub build_fields(ByRef sFields As String, ByRef svalues As String)

        Dim i As Integer

        sFields = ""
        svalues = "("
        For i = 1 To 202

            If sDetails(i) <> "" Then

                sFields = sFields & "[" & sStudentfields(i) & "],"

                svalues = svalues & "" & Chr(34) & Replace(sDetails(i), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
            End If

        Next i

        ' Mid overwrites the last character, turning the trailing comma into the closing bracket.
        ' For example, ("a","b", becomes ("a","b").
        Mid(svalues, Len(svalues), 1) = ")"

        sFields = sLeft(sFields, Len(sFields) - 1)

    End Sub

    ''' <summary>
    ''' Appends [field] = "value", for each non-empty sDetails entry onto whatever sUpdates already
    ''' holds, so the caller clears it first. Unlike build_fields, colons and double quotes are
    ''' replaced by spaces rather than escaped. For example, Ph: "home" is stored as Ph   home with
    ''' spaces in their place.
    ''' </summary>
    Private Sub build_updates(ByRef sUpdates As String)

        Dim i, k As Integer
        Dim sInfo As String

        For i = 1 To 202

            If sDetails(i) <> "" Then

                sInfo = sDetails(i)
                ' Each pass replaces the first remaining colon, and the loop ends when InStr
                ' returns 0.
                k = InStr(sInfo, ":")
                Do While k > 0
                    Mid(sInfo, k, 1) = " "
                    k = InStr(sInfo, ":")
                Loop

                k = InStr(sInfo, Chr(34))
                Do While k > 0
                    Mid(sInfo, k, 1) = " "
                    k = InStr(sInfo, Chr(34))
                Loop

                sUpdates = sUpdates & "[" & sStudentfields(i) & "] = " & Chr(34) & sInfo & Chr(34) & ","

            End If

        Next i

    End Sub

    ''' <summary>
    ''' Builds INSERT parts for grid row iWhich in the same shape as build_fields. Grid columns 1 to
    ''' 15 map to fixed field names, and loop values above 15 match no Case. Columns 4, 9, 13 and 14
    ''' go through literal_value so that numbers and booleans stay unquoted. All other columns are
    ''' always quoted.
    ''' </summary>
    Public Sub build_appointment_fields(ByVal iWhich As Integer, ByRef sFields As String, ByRef sValues As String)

        Dim i As Integer

        sFields = ""
        sValues = "("
        For i = 1 To 202

            Select Case i

                Case 1
                    If sAppointments(iWhich, 1) <> "" Then
                        sFields = sFields & "[Appointment_date],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 1)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 2
                    If sAppointments(iWhich, 2) <> "" Then
                        sFields = sFields & "[Appointment_time],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 2)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 3
                    If sAppointments(iWhich, 3) <> "" Then
                        sFields = sFields & "[Student],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 3)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 4
                    If sAppointments(iWhich, 4) <> "" Then
                        sFields = sFields & "[Student_ID],"
                        sValues = sValues & literal_value(sAppointments(iWhich, 4)) & ","
                    End If

                Case 5
                    If sAppointments(iWhich, 5) <> "" Then
                        sFields = sFields & "[Date_made],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 5)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 6
                    If sAppointments(iWhich, 6) <> "" Then
                        sFields = sFields & "[Purpose],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 6)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 7
                    If sAppointments(iWhich, 7) <> "" Then
                        sFields = sFields & "[Notified],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 7)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 8
                    If sAppointments(iWhich, 8) <> "" Then
                        sFields = sFields & "[Before],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 8)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 9
                    If sAppointments(iWhich, 9) <> "" Then
                        sFields = sFields & "[Before_complete],"
                        sValues = sValues & literal_value(sAppointments(iWhich, 9)) & ","
                    End If

                Case 10
                    If sAppointments(iWhich, 10) <> "" Then
                        sFields = sFields & "[Details],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 10)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 11
                    If sAppointments(iWhich, 11) <> "" Then
                        sFields = sFields & "[After],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 11)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 12
                    If sAppointments(iWhich, 12) <> "" Then
                        sFields = sFields & "[After_date],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 12)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

                Case 13
                    If sAppointments(iWhich, 13) <> "" Then
                        sFields = sFields & "[After_complete],"
                        sValues = sValues & literal_value(sAppointments(iWhich, 13)) & ","
                    End If

                Case 14
                    If sAppointments(iWhich, 14) <> "" Then
                        sFields = sFields & "[Transfer],"
                        sValues = sValues & literal_value(sAppointments(iWhich, 14)) & ","
                    End If

                Case 15
                    If sAppointments(iWhich, 15) <> "" Then
                        sFields = sFields & "[User],"
                        sValues = sValues & Chr(34) & Replace(CStr(sAppointments(iWhich, 15)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                    End If

            End Select

        Next i

        ' Drops the trailing comma from the names, and Mid replaces the last comma of the values
        ' with the closing bracket.
        sFields = sLeft(sFields, Len(sFields) - 1)
        Mid(sValues, Len(sValues), 1) = ")"

    End Sub

    ''' <summary>
    ''' Turns a value into a Jet SQL literal. It tries Boolean first, then a whole number, then a
    ''' finite double, and otherwise returns a quoted string. For example, "true" gives True, " -42
    ''' " gives -42, "1.5e3" gives 1500, and "12 Main" gives "12 Main".
    ''' </summary>
    Private Function literal_value(ByVal oValue As Object) As String

        Dim sValue As String = CStr(oValue).Trim()
        Dim bValue As Boolean
        Dim lValue As Long
        Dim dValue As Double

        ' Boolean.TryParse accepts True or False in any case. "1" and "0" fail here and fall
        ' through to the Long branch.
        If Boolean.TryParse(sValue, bValue) Then
            Return If(bValue, "True", "False")
        End If

        ' Only a leading sign is allowed, so "+7" gives 7, while "1,000" fails both this branch
        ' and the Double branch and ends up quoted.
        If Long.TryParse(sValue, System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture, lValue) Then
            Return lValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If

        ' The invariant culture fixes "." as the decimal point whatever the machine's locale, so
        ' "2,5" is quoted rather than read as 2.5. "NaN" and "Infinity" parse but are rejected
        ' here and end up quoted. "R" keeps enough digits to round-trip the value.
        If Double.TryParse(sValue, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, dValue) AndAlso Not Double.IsNaN(dValue) AndAlso Not Double.IsInfinity(dValue) Then
            Return dValue.ToString("R", System.Globalization.CultureInfo.InvariantCulture)
        End If

        ' This fallback quotes the value the same way build_fields does, doubling any inner double
        ' quotes.
        Return Chr(34) & Replace(sValue, Chr(34), Chr(34) & Chr(34)) & Chr(34)

    End Function

End Module
