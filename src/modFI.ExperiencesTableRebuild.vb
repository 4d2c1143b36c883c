' Rebuilds the experiences data into a new table. First it creates Experiences2 on one Jet OLE DB
' connection, adding its twelve columns one ALTER TABLE statement at a time. Only if every
' statement succeeds does it read all rows of Experiences and insert them one by one. The row
' layout is chosen by field count: an eleven-field source has no year, and any other count is read
' as the layout with a year at index 2. Empty or null fields get fixed placeholders, and errors in
' either phase are swallowed rather than reported.
Imports System.Math
Imports System.Drawing.Printing

Partial Module modFI
    ''' <summary>
    ''' Takes no arguments; its inputs are the module-level dbname and the contents of Experiences.
    ''' If Experiences2 already exists, CREATE TABLE fails and the copy is skipped, so repeated
    ''' calls do not add duplicate rows.
    ''' </summary>
    Private Sub check_experiences()
        ' This connection is used only for the table-definition statements. The copy below goes
        ' through WDABase objects, which are opened separately with OpenConnection.
        Dim myOleDbConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:database Password=YOUR_DB_PASSWORD;")
        Dim myOleDbCommand As System.Data.OleDb.OleDbCommand

        ' Becomes true only after the last column is added, and it alone gates the copy phase.
        Dim blnSuccess As Boolean = False
        Try
            ' The table is created with no column list. Every column is then added by a separate
            ' statement on the same open connection, so CREATE must run first.
            Dim strSQL As String = "CREATE TABLE Experiences2"

            myOleDbConnection.Open()
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            ' COUNTER is Jet's autonumber type, so the database fills in ID on each insert. The
            ' INSERT below never names it, and old ID values are not carried over.
            strSQL = "Alter Table [Experiences2] ADD COLUMN [ID] COUNTER"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Student ID] long"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            ' Year, both dates, hours and weeks are text columns, so the copy quotes them as
            ' strings, while Student ID and Employer ID go in as unquoted numbers.
            strSQL = "Alter Table [Experiences2] ADD COLUMN [Year] nvarchar(2)"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Title] nvarchar(50)"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Category] nvarchar(50)"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Employer ID] Long"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Startdate] nvarchar(10)"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Enddate] nvarchar(10)"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Hoursperweek] nvarchar(5)"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Weeks] nvarchar(3)"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Timesnote] nvarchar(100)"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            strSQL = "Alter Table [Experiences2] ADD COLUMN [Comment] memo"
            myOleDbCommand = New System.Data.OleDb.OleDbCommand(strSQL, myOleDbConnection)
            myOleDbCommand.ExecuteNonQuery()
            myOleDbCommand.Dispose()

            ' Reached only if every statement above succeeded; a failure at any step jumps to the
            ' empty Catch with the flag still false. A run that stops after CREATE leaves
            ' Experiences2 behind, so later calls also fail at CREATE and copy nothing.
            blnSuccess = True
        Catch
        End Try

        If blnSuccess Then
            ' A row that cannot be inserted is skipped without a message and the copy goes on with
            ' the next. An error reading the old rows copies nothing.
            Try
                'find all existing records
                Dim i As Integer
                ' The whole old table is read into memory before any insert, using the order SQL,
                ' command, adapter, fill.
                Dim datW As New WDABase
                datW.OpenConnection()
                datW.SQL = "Select * from [Experiences]"
                datW.InitialiseCommand()
                datW.InitialiseDataAdapter()
                Dim dt As New DataTable
                datW.FillDataTable(dt)
                If dt.Rows.Count > 0 Then
                    Dim strValues As String
                    Dim icnt As Integer
                    For i = 0 To dt.Rows.Count - 1
                        ' GetUpperBound gives the last index, not the count, so 10 means the row
                        ' has 11 fields. Field 0 is never copied.
                        icnt = dt.Rows(i).ItemArray.GetUpperBound(0)
                        strValues = ""
                        ' Example: an 11-field row gives icnt = 10. Field 1 goes to Student ID,
                        ' Year becomes a constant, and insert position j takes field j-1, so field
                        ' 2 goes to Title and field 10 to Comment.
                        If icnt = 10 Then
                            For j = 1 To 11
                                If j = 1 Then
                                    ' Student ID is inserted unquoted as a number, and a blank
                                    ' becomes 0. Concatenating with an empty string turns a DBNull
                                    ' into an empty string, so this one test covers both null and
                                    ' blank fields.
                                    If "" & dt.Rows(i)(1) <> "" Then
                                        strValues = strValues & dt.Rows(i)(j) & ","
                                    Else
                                        strValues = strValues & "0,"
                                    End If
                                ElseIf j = 2 Then
                                    ' This layout has no year field, so every row copied from it
                                    ' gets the fixed year '9'.
                                    strValues = strValues & "'9',"
                                ElseIf j = 3 Then
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        ' Single quotes are doubled so the value stays one SQL
                                        ' literal: it's becomes 'it''s'.
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j - 1), "'", "''") & "',"
                                    Else
                                        strValues = strValues & "'Title?',"
                                    End If
                                ElseIf j = 4 Then
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j - 1), "'", "''") & "',"
                                    Else
                                        strValues = strValues & "'Category?',"
                                    End If
                                ElseIf j = 5 Then
                                    ' Employer ID, like Student ID, goes in unquoted and defaults
                                    ' to 0.
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        strValues = strValues & dt.Rows(i)(j - 1) & ","
                                    Else
                                        strValues = strValues & "0,"
                                    End If
                                ElseIf j = 6 Then
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j - 1), "'", "''") & "',"
                                    Else
                                        ' A blank start or end date gets a fixed placeholder date
                                        ' string that fits the 10-character text column.
                                        strValues = strValues & "'01/01/2011',"
                                    End If
                                ElseIf j = 7 Then
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j - 1), "'", "''") & "',"
                                    Else
                                        strValues = strValues & "'01/01/2011',"
                                    End If
                                ElseIf j = 8 Then
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j - 1), "'", "''") & "',"
                                    Else
                                        ' A blank value for hours per week or weeks defaults to
                                        ' '1'.
                                        strValues = strValues & "'1',"
                                    End If
                                ElseIf j = 9 Then
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j - 1), "'", "''") & "',"
                                    Else
                                        strValues = strValues & "'1',"
                                    End If
                                ElseIf j = 10 Then
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j - 1), "'", "''") & "',"
                                    Else
                                        ' A blank times note or comment is replaced by the
                                        ' placeholder text 'Times note' or 'Comment'.
                                        strValues = strValues & "'Times note',"
                                    End If
                                ElseIf j = 11 Then
                                    If "" & dt.Rows(i)(j - 1) <> "" Then
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j - 1), "'", "''") & "',"
                                    Else
                                        ' Every value, including the last, is followed by a comma,
                                        ' which is trimmed after the loop.
                                        strValues = strValues & "'Comment',"
                                    End If
                                End If
                            Next
                        Else
                            ' Here insert position j takes field j directly, so field 2 is Year,
                            ' with '10' as its default when blank. A row with fewer than 12 fields
                            ' throws while its values are built, which reaches the outer Catch and
                            ' ends the whole copy.
                            For j = 1 To 11
                                If j = 1 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                        strValues = strValues & dt.Rows(i)(j) & ","
                                    Else
                                        strValues = strValues & "0,"
                                    End If
                                ElseIf j = 2 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                    strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                        strValues = strValues & "'10',"
                                    End If
                                ElseIf j = 3 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                    strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                    strValues = strValues & "'Title?',"
                                    End If
                                ElseIf j = 4 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                        strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                        strValues = strValues & "'Category?',"
                                    End If
                                ElseIf j = 5 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                        strValues = strValues & dt.Rows(i)(j) & ","
                                    Else
                                        strValues = strValues & "0,"
                                    End If
                                ElseIf j = 6 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                    strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                    strValues = strValues & "'01/01/2011',"
                                    End If
                                ElseIf j = 7 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                    strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                    strValues = strValues & "'01/01/2011',"
                                    End If
                                ElseIf j = 8 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                    strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                    strValues = strValues & "'1',"
                                    End If
                                ElseIf j = 9 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                    strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                    strValues = strValues & "'1',"
                                    End If
                                ElseIf j = 10 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                    strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                    strValues = strValues & "'Times note',"
                                    End If
                                ElseIf j = 11 Then
                                    If "" & dt.Rows(i)(j) <> "" Then
                                    strValues = strValues & "'" & Replace("" & dt.Rows(i)(j), "'", "''") & "',"
                                    Else
                                    strValues = strValues & "'Comment',"
                                    End If
                                End If
                            Next
                        End If
                        ' The built string always ends in a comma. sLeft is given a length one
                        ' shorter than the string, so the last character is left out before the
                        ' values go into VALUES.
                        strValues = sLeft(strValues, Len(strValues) - 1)

                        ' A new WDABase for each row keeps a failed insert to that row alone.
                        ' Finally disposes the command and the object whether or not the insert
                        ' succeeded.
                        Dim datX As New WDABase
                        Try
                        datX.OpenConnection()
                        ' The eleven listed columns match the eleven values in the order of j. ID
                        ' is omitted, so the counter assigns it.
                        datX.SQL = "Insert into [Experiences2] ([Student ID],[Year],[Title],[Category],[Employer ID],[Startdate],[Enddate],[Hoursperweek],[Weeks],[Timesnote],[Comment]) VALUES (" & strValues & ")"
                        datX.InitialiseCommand()
                        ' icnt is reused for the rows-affected count; it is recomputed from the
                        ' next row before it is read again.
                        icnt = datX.Command.ExecuteNonQuery
                        Catch
                        Finally
                            If datX.Command IsNot Nothing Then datX.Command.Dispose()
                            datX.Dispose()
                        End Try
                    Next
                End If
                ' Reached only if reading and building every row's values succeeded, since dt and
                ' datW are disposed here rather than in a Finally.
                dt.Dispose()
                datW.Dispose()
            Catch
            End Try
        End If
        ' Runs whether or not either phase succeeded, because both outer Try blocks swallow their
        ' errors.
        myOleDbConnection.Close()
        myOleDbConnection.Dispose()
    End Sub
End Module
