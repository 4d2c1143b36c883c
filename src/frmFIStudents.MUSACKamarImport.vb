' Imports student records into the local [Students] table from one of two sources, chosen by
' bKamar: a comma-separated file in sDbasepath, or a password-protected Jet database in sCMPath
' whose cell tables are first read into the vsfStudents grid. Both paths fill the shared sDetails
' array one student at a time. Each student is then looked up to choose between adding and
' updating, written through WDABase.save_student, logged in lstUpdate and passed to
' import_options. Afterwards the grid is reloaded, and when iUpdate is 2 the rows it then holds
' are offered to frmFILeavers for archiving. Panel1_Resize keeps lstUpdate laid exactly over the
' grid, so the progress list hides the grid during an import.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports FlexCell
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import on the UI thread and uses Refresh and Application.DoEvents calls to
    ''' keep the progress list painting; the closing block restores the import button, the text box
    ''' layout and the grid.
    ''' </summary>
    Private Sub import_process()
        Dim wda As WDABase
        Dim bImport As Boolean
        Dim i As Integer
        Dim bEncode As Boolean
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The import runs with no student open, so each row's options are saved to that row's
        ' student (by its SMS Number), not to the student on the screen.
        clear_student()

        ' Empties the grid down to its header row so rows from a previous listing are not carried
        ' into this run.
        vsfStudents.Range(0, 0, vsfStudents.Rows - 1, vsfStudents.Cols - 1).ClearAll()
        vsfStudents.Rows = 1

        lstUpdate.Items.Clear()
        lstUpdate.ClearSelected()
        ' The progress list is shown at once only for full updates or CSV imports; the database
        ' path shows it later, after its grid has been filtered.
        If iUpdate = 2 Or bKamar Then
            lstUpdate.Visible = True
        Else
            lstUpdate.Visible = False
        End If

        Dim xDate As Date
        Dim bNSW As Boolean
        Dim ifile As Integer
        Dim ithefile As Integer
        Dim Hold As String
        Dim Hold4 As String
        Dim sFields As String
        Dim sSMS As String
        Dim isNew As Boolean

        Dim ll As Long

        wda = New WDABase
        wda.OpenConnection()
        ' Resets the [Changed] flag on every student before importing; each save below passes
        ' [Changed] in its field list.
        wda.SQL = "Update [Students] set [Changed] = 0"
        wda.InitialiseCommand()
        ll = wda.Command.ExecuteNonQuery()
        wda.Dispose()

        If bKamar Then
            ' The CSV import is always treated as a full update, which also makes the leavers step
            ' at the end run.
            iUpdate = 2

            ' Dir returns an empty string when the file is missing, which leads to the message in
            ' the Else branch.
            If Dir(sDbasepath & "\selbetor.csv") <> "" Then
                ifile = FreeFile()
                Dim yearlevel As String
                Dim yr2, pos As Integer

                FileOpen(ifile, sDbasepath & "\selbetor.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

                Do Until EOF(ifile) = True
                    ' A trailing comma is appended so the last field is also comma-terminated and
                    ' is picked up by the split loop below.
                    Dim InputData As String = LineInput(ifile) & ","
                    ' Padding with two spaces guarantees a two-character prefix even for empty or
                    ' one-character lines; a line starting "S,123" gives "S,".
                    yearlevel = sLeft(InputData & "  ", 2)

                    ' A single-letter first field of H, S, R, M or F marks the bNSW layout; in
                    ' that layout only "S," lines are imported, and any other line, such as one
                    ' starting "H,", is skipped whole by the test further down.
                    If yearlevel = "H," Or yearlevel = "S," Or yearlevel = "R," Or yearlevel = "M," Or yearlevel = "F," Then
                        bNSW = True
                    Else
                        bNSW = False
                    End If

                    ' ReDim discards the previous line's values, so every sDetails slot from 0 to
                    ' 202 starts empty for this line.
                    ReDim sDetails(202)
                    pos = 0
                    InputData = sTidy(InputData)

                    Dim a_name, a_phone As String
                    a_name = ""
                    a_phone = ""

                    ' yr2 is the position of the next comma; each pass takes the text before it as
                    ' field number pos, then drops that text and the comma, and the loop ends when
                    ' no comma is left.
                    yr2 = InStr(1, InputData, ",")

                    If bNSW = False Or (bNSW = True And yearlevel = "S,") Then
                        Do Until yr2 = 0
                            pos = pos + 1
                            ithefile = pos
                            ' In the plain layout field pos goes to sDetails(pos), except three
                            ' fields that are moved: field 14 to slot 25, field 26 to slot 167 and
                            ' field 168 to slot 172. For example the 14th value lands in
                            ' sDetails(25) and sDetails(14) stays empty.
                            If bNSW = False Then
                                If pos = 14 Then
                                    ithefile = 25
                                ElseIf pos = 26 Then
                                    ithefile = 167
                                ElseIf pos = 168 Then
                                    ithefile = 172
                                End If
                            Else
                                ' In the bNSW layout fields are remapped by position and a target
                                ' of 0 discards the field; positions above 35 match no Case, so
                                ' they keep ithefile = pos and, for example, field 36 is stored in
                                ' sDetails(36).
                                Select Case ithefile
                                    Case 1
                                        ithefile = 0
                                    Case 2
                                        ithefile = 1
                                    Case 3
                                        ithefile = 14
                                        ' Field 3 is also kept in Hold4 as its numeric value for
                                        ' the NSID lookup below, so leading zeros drop out:
                                        ' "00123" becomes "123", and text that is not a number
                                        ' becomes "0".
                                        Hold4 = Trim(Val(sLeft(InputData, yr2 - 1)).ToString)
                                    Case 4
                                        ithefile = 0
                                    Case 5
                                        ithefile = 2
                                    Case 6
                                        ' Fields 6 and 7 both target slot 4, and fields 8 and 9
                                        ' both target slot 5, so the later field wins; fields 6
                                        ' and 8 are also remembered here as fallbacks for when the
                                        ' later field is empty.
                                        a_name = sLeft(InputData, yr2 - 1)
                                        ithefile = 4
                                    Case 7
                                        ithefile = 4
                                    Case 8
                                        a_phone = sLeft(InputData, yr2 - 1)
                                        ithefile = 5
                                    Case 9
                                        ithefile = 5
                                    Case 10
                                        ithefile = 6
                                    Case 11
                                        ithefile = 201
                                    Case 12
                                        ithefile = 0
                                    Case 13
                                        ithefile = 9
                                    Case 14
                                        ithefile = 10
                                    Case 15
                                        ithefile = 11
                                    Case 16
                                        ithefile = 12
                                    Case 17
                                        ithefile = 13
                                    Case 18
                                        ithefile = 25
                                    Case 19
                                        ithefile = 167
                                    Case 20
                                        ithefile = 172
                                    Case 21
                                        ithefile = 0
                                    Case 22
                                        ithefile = 0
                                    Case 23
                                        ithefile = 15
                                    Case 24
                                        ithefile = 17
                                    Case 25
                                        ithefile = 18
                                    Case 26
                                        ithefile = 19
                                    Case 27
                                        ithefile = 20
                                    Case 28
                                        ithefile = 21
                                    Case 29
                                        ithefile = 22
                                    Case 30, 31, 32, 33, 34
                                        ithefile = 0
                                    Case 35
                                        ithefile = 0
                                End Select
                            End If
                            ' Slot 0 is the discard target, so nothing is written for it.
                            If ithefile > 0 Then
                                sDetails(ithefile) = sLeft(InputData, yr2 - 1)
                            End If
                            InputData = sRight(InputData, (Len(InputData) - yr2))
                            yr2 = InStr(1, InputData, ",")
                        Loop

                        ' The date of birth is normalised to day/month/year text; any value IsDate
                        ' rejects is blanked rather than saved.
                        If IsDate(sDetails(13)) Then
                            xDate = CDate("" & sDetails(13))
                            sDetails(13) = Format(xDate, "dd/MM/yyyy").ToString()
                        Else
                            sDetails(13) = ""
                        End If
                        If InStr(sDetails(17), ",") > 0 Then
                            Mid(sDetails(17), InStr(sDetails(17), ","), 1) = "."
                            If sLeft(sDetails(17), 1) = Chr(34) Then
                                sDetails(17) = sRight(sDetails(17), Len(sDetails(17)) - 1)
                            End If
                            If sRight(sDetails(17), 1) = Chr(34) Then
                                sDetails(17) = sLeft(sDetails(17), Len(sDetails(17)) - 1)
                            End If
                        End If
                        ' Slot 4 keeps its stored value, or takes field 6, or else field 8; slot 5
                        ' keeps its stored value, or takes field 8, or finally whatever slot 4
                        ' ended with. In the plain layout a_name and a_phone stay empty, so only
                        ' the last copy from slot 4 can apply there.
                        If sDetails(4) = "" Then
                            sDetails(4) = a_name
                        End If
                        If sDetails(4) = "" Then
                            sDetails(4) = a_phone
                        End If
                        If sDetails(5) = "" Then
                            sDetails(5) = a_phone
                        End If
                        If sDetails(5) = "" Then
                            sDetails(5) = sDetails(4)
                        End If
                        ' get_ethnicity replaces the raw slot 11 value before saving.
                        sDetails(11) = get_ethnicity(sDetails(11))

                        '***** Update Database
                        sSMS = sDetails(1)
                        isNew = True

                        Try
                            wda = New WDABase
                            wda.OpenConnection()
                            If bNSW Then
                                ' bNSW rows are matched on the numeric value of [NSID] against
                                ' Hold4 and plain rows on [SMS Number] through a parameter; when a
                                ' match exists its logon and password go into slots 23 and 24 and
                                ' the row is updated instead of added.
                                wda.SQL = "Select [SMS Number],[Logon],[Password] from [Students] where val([NSID]) = '" & Hold4 & "'"
                            Else
                                wda.SQL = "Select [SMS Number],[Logon],[Password] from [Students] where [SMS Number] = ?"
                            End If
                            wda.InitialiseCommand()
                            If Not bNSW Then wda.Command.Parameters.AddWithValue("SMS Number", sSMS)
                            wda.InitialiseDataAdapter()
                            Dim dtExist As New DataTable
                            wda.FillDataTable(dtExist)
                            If dtExist.Rows.Count > 0 Then
                                isNew = False
                                sDetails(23) = "" & dtExist.Rows(0)(1)
                                sDetails(24) = "" & dtExist.Rows(0)(2)
                            End If
                            wda.Dispose()

                        Catch OleDbExp As System.Data.OleDb.OleDbException
                            ' OleDb failures are rethrown as a general Exception with the same
                            ' message, which ends the import at this row.
                            Throw New System.Exception(OleDbExp.Message, OleDbExp.InnerException)
                        End Try

                        '***** Need to find encrypted password if id already exists.

                        If bNSW = False Then
                            ' The bNSW field list additionally names [NSID], phone, email, address
                            ' and postcode columns.
                            sFields = "[Family name],[First names],[Preferred name],[SMS Number],[Yearlevel],[Class],[Group],[Gender],[Date of Birth],[Ethnicity],[Mailto],[CG1Name],[CG2Name],[Changed]"
                        Else
                            sFields = "[Family name],[First names],[Preferred name],[SMS Number],[Yearlevel],[Class],[Group],[Gender],[Date of Birth],[Ethnicity],[Mailto],[CG1Name],[CG2Name],[NSID],[Home phone],[Email],[Address1],[Address2],[Address3],[Address4],[Postcode],[Changed]"
                        End If

                        If isNew Then
                            Dim ilStudentID As Long
                            wda = New WDABase
                            ' -999 is passed when the lookup found no row and 0 when it found one.
                            wda.save_student(-999, sFields)
                            wda.Dispose()
                            lstUpdate.Items.Add("Added " & sDetails(2) & ", " & sDetails(4))
                        Else
                            Dim ilStudentID As Long
                            wda = New WDABase
                            wda.save_student(0, sFields)
                            wda.Dispose()
                            lstUpdate.Items.Add("Updated " & sDetails(2) & ", " & sDetails(4))
                        End If
                        ' Once more than 20 lines are logged, the list scrolls so the newest entry
                        ' becomes the top visible line.
                        If lstUpdate.Items.Count() > 20 Then
                            lstUpdate.TopIndex = lstUpdate.Items.Count() - 1
                        End If
                        lstUpdate.Refresh()
                        Application.DoEvents()

                        ' import_options receives the row's slot 9 value as a number; Val gives 0
                        ' for text that is not numeric.
                        import_options(CInt(Val(sDetails(9))))
                        Application.DoEvents()
                    End If
                Loop
                FileClose(ifile)
                lstUpdate.Visible = False

            Else
                MsgBox("The selbetor.csv file from Kamar cannot be found in the current directory.")
            End If
        Else
            ' Narrows the search box while the import button is hidden; the closing block moves it
            ' back to left 193 with width 74.
            cmdImport.Visible = False
            txtlook.Left = 12
            txtlook.Width = 255

            sMainfile = sCMPath & "\cm.mdb"
            ' The connection is not opened here; the data adapter's Fill opens and closes it
            ' itself when it finds it closed.
            MUSACConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=<MUSAC_DATABASE_PASSWORD>")
            ' The query pivots cell-per-row tables: for each Row it joins columns 1, 2 and 3 of
            ' Cells1 with column 16 of Cells0, returning Row, the three Cells1 values and the
            ' Cells0 value, sorted on the column 1 value. A Row missing any of the four cells
            ' drops out of the inner joins.
            sMUSACSQL = "SELECT Cells1.Row, Cells1.Data, Cells1_1.Data, Cells1_2.Data, Cells0.Data " & _
                "FROM ((Cells1 INNER JOIN Cells1 AS Cells1_1 ON Cells1.Row = Cells1_1.Row) INNER JOIN Cells1 AS Cells1_2 ON Cells1.Row = Cells1_2.Row) INNER JOIN Cells0 ON Cells1.Row = Cells0.Row " & _
                "WHERE (((Cells1.Col)=1) AND ((Cells1_1.Col)=2) AND ((Cells1_2.Col)=3) AND ((Cells0.Col)=16)) ORDER BY Cells1.Data"
            Try
                MUSACCommand = New OleDb.OleDbCommand(sMUSACSQL, MUSACConnection)
                MUSACCommand.CommandType = CommandType.Text
            Catch OleDbExp As System.Data.OleDb.OleDbException
                Throw New System.Exception(OleDbExp.Message, OleDbExp.InnerException)
            End Try
            Try
                MUSACDataAdapter = New OleDb.OleDbDataAdapter
                MUSACDataAdapter.SelectCommand = MUSACCommand
            Catch OleDbExp As System.Data.OleDb.OleDbException
                Throw New System.Exception(OleDbExp.Message, OleDbExp.InnerException)
            End Try
            Dim dtLRN As New DataTable()
            MUSACDataAdapter.Fill(dtLRN)
            For i = 0 To dtLRN.Rows.Count() - 1
                bImport = False

                ' With iUpdate = 1 only rows whose Row value is not already an [SMS Number] are
                ' listed; with iUpdate = 2 every returned row is listed.
                If iUpdate = 1 Then
                    txtlook.Text = "Checking : " & dtLRN.Rows(i)(1) & ", " & "" & dtLRN.Rows(i)(2)
                    txtlook.Refresh()
                    Try
                        sSMS = "" & dtLRN.Rows(i)(0).ToString
                        wda = New WDABase
                        wda.OpenConnection()
                        wda.SQL = "Select [SMS Number] from [Students] where [SMS Number] = '" & Replace(sSMS, "'", "''") & "'"
                        wda.InitialiseCommand()
                        wda.InitialiseDataAdapter()
                        Dim dtLRNExist As New DataTable
                        wda.FillDataTable(dtLRNExist)
                        If dtLRNExist.Rows.Count() > 0 Then
                            bImport = True
                        End If
                        wda.Dispose()

                    Catch OleDbExp As System.Data.OleDb.OleDbException
                        Throw New System.Exception(OleDbExp.Message, OleDbExp.InnerException)
                    End Try
                End If
                If iUpdate = 2 Or (iUpdate = 1 And bImport = False) Then
                    vsfStudents.Rows = vsfStudents.Rows + 1
                    vsfStudents.Cell((vsfStudents.Rows - 1), 0).Text = "" & dtLRN.Rows(i)(0).ToString      'Internal ID
                    vsfStudents.Cell((vsfStudents.Rows - 1), 2).Text = "" & dtLRN.Rows(i)(1)                                  'Family Name
                    vsfStudents.Cell((vsfStudents.Rows - 1), 3).Text = "" & dtLRN.Rows(i)(2)                                  'First Name
                    vsfStudents.Cell((vsfStudents.Rows - 1), 4).Text = "" & dtLRN.Rows(i)(4)                                  'Year level
                    ' Column 5 holds family name plus first name as a sort key; the grid is sorted
                    ' on it and it is then blanked in the filter loop below.
                    vsfStudents.Cell((vsfStudents.Rows - 1), 5).Text = "" & dtLRN.Rows(i)(1) & dtLRN.Rows(i)(2)                    'Combination of name & first name for sorting
                    vsfStudents.Cell((vsfStudents.Rows - 1), 6).Text = "" & dtLRN.Rows(i)(3)                                  'LRN
                    vsfStudents.Refresh()
                End If
            Next
            vsfStudents.Column(5).Sort(SortEnum.Ascending)
            ' Walking bottom-up keeps RemoveItem from shifting rows not yet visited. Rows whose
            ' year level is below 7 or above 15 are removed, and text Val cannot read, such as
            ' "Y9", gives 0 and is removed too.
            For i = vsfStudents.Rows - 1 To 1 Step -1
                If Val(vsfStudents.Cell(i, 4).Text) < 7 Or Val(vsfStudents.Cell(i, 4).Text) > 15 Then
                    vsfStudents.RemoveItem(i)
                Else
                    vsfStudents.Cell(i, 5).Text = ""
                End If
            Next

            'MUSAC Database
            '710   Shire/Suburb/Council
            '711   Section
            '720   Death
            '7     Address 1
            '8     Address 2
            '9     Address 3
            '10    Address 4 - Can be split on a space
            '767   NSID
            '29    Status & Status Comment ; OR pClassname
            '17    Mother's name
            '18    Mother's home phone
            '22    Mailto (0=No, 1=Yes)
            '5     Email
            '244   Language background
            '4     First School Name
            '903   Logon
            '904   Password

            MUSACDataAdapter.Dispose()
            MUSACCommand.Dispose()

            ' The grid stays disabled and bUpdating stays set until the closing block.
            vsfStudents.Enabled = False

            cmdImport.Visible = False
            txtlook.Left = 12
            txtlook.Width = 255

            lstUpdate.Visible = True
            bUpdating = True

            For i = 1 To vsfStudents.Rows - 1
                ReDim sDetails(202)
                Dim a As String

                ' Hold, the Row value from the query, is the key that every retrievexMUSAC,
                ' retrieve_caregiver and retrieve_doctor call below uses for this student.
                Hold = vsfStudents.Cell(i, 0).Text              'Internal ID number
                sDetails(1) = vsfStudents.Cell(i, 0).Text       'SMS Number 6 digits
                sDetails(2) = vsfStudents.Cell(i, 2).Text          'Family Name
                sDetails(5) = vsfStudents.Cell(i, 3).Text                'First Name
                ' Slot 4 is filled from grid column 6, which came from the third Cells1 value of
                ' the query.
                sDetails(4) = vsfStudents.Cell(i, 6).Text
                sDetails(9) = vsfStudents.Cell(i, 4).Text
                sDetails(15) = retrievexMUSAC(710, 1, Hold)         'Shire/Suburb
                sDetails(16) = retrievexMUSAC(711, 1, Hold)         'Section
                sDetails(17) = retrievexMUSAC(720, 1, Hold)         'Death

                sDetails(18) = retrievexMUSAC(7, 1, Hold)           'Street Address
                sDetails(19) = retrievexMUSAC(8, 1, Hold)           'Suburb
                sDetails(20) = retrievexMUSAC(9, 1, Hold)           'Shire
                sDetails(21) = retrievexMUSAC(10, 1, Hold)          'Postcode
                sDetails(22) = retrievexMUSAC(767, 0, Hold)         'NSID

                Dim status As String
                status = retrievexMUSAC(29, 4, Hold)
                sDetails(6) = retrievexMUSAC(17, 4, Hold)           'CG1Name
                sDetails(201) = retrievexMUSAC(18, 4, Hold)         'Mother's Home Phone
                sDetails(10) = retrievexMUSAC(22, 4, Hold)          'Mailto
                sDetails(11) = retrievexMUSAC(244, 4, Hold)         'Languageb/g
                sDetails(13) = retrievexMUSAC(23, 2, Hold)          'DOB
                sDetails(14) = retrievexMUSAC(120001, 5, Hold)
                sDetails(25) = retrievexMUSAC(4, 1, Hold)           'First School Name

                retrieve_caregiver(1, Hold)
                retrieve_caregiver(2, Hold)
                retrieve_doctor(Hold)

                txtlook.Text = "Checking : " & sDetails(2) & ", " & sDetails(5)
                txtlook.Refresh()
                sSMS = sDetails(1)
                isNew = True

                Try
                    wda = New WDABase
                    wda.OpenConnection()
                    ' This branch matches existing students on SMS Number, unlike the NSID match
                    ' used for bNSW CSV rows.
                    wda.SQL = "Select [SMS Number],[Logon],[Password] from [Students] where [SMS Number] = '" & Replace(sSMS, "'", "''") & "'"
                    wda.InitialiseCommand()
                    wda.InitialiseDataAdapter()
                    Dim dtExist As New DataTable
                    wda.FillDataTable(dtExist)
                    If dtExist.Rows.Count() > 0 Then
                        isNew = False
                        sDetails(23) = "" & dtExist.Rows(0)(1)
                        sDetails(24) = "" & dtExist.Rows(0)(2)
                    End If
                    wda.Dispose()

                Catch OleDbExp As System.Data.OleDb.OleDbException
                    Throw New System.Exception(OleDbExp.Message, OleDbExp.InnerException)
                End Try

                ' When no existing logon was found, the logon is read from field 903 and cut to at
                ' most ten characters: padding with ten spaces, taking the left ten and trimming
                ' leaves "bob" unchanged and cuts a 13-letter name to its first ten letters.
                If sDetails(23) = "" Then
                    sDetails(23) = retrievexMUSAC(903, 1, Hold)
                    sDetails(23) = Trim(sLeft(sDetails(23) & Space(10), 10))
                    sDetails(24) = retrievexMUSAC(904, 1, Hold)
                    If sDetails(24) <> "" Then
                        Dim x As Integer
                        a = sDetails(24)
                        Dim b As String
                        b = a
                        ' Each character's code is XORed with 255 before encode_password, so code
                        ' 65 becomes code 190; the Mid assignment works in place because b starts
                        ' as a same-length copy of a. The encoded result comes back in a.
                        For x = 1 To Len(a)
                            Mid(b, x, 1) = Chr(Asc(Mid(a, x, 1)) Xor 255)
                        Next x
                        a = ""
                        Call encode_password(b, a, bEncode)
                        sDetails(24) = a
                    End If
                End If

                ' A student whose field 29 value is exactly "Leaver" is neither added nor updated
                ' and gets no import_options calls; it is only logged.
                If status <> "Leaver" Then
                    sFields = "[Family name],[First names],[Preferred name],[SMS Number],[Yearlevel],[Class],[Group],[Gender],[Date of Birth],[Ethnicity],[NSID],[Mailto],[CG1Name],[CG1Add1],[CG1Add2],[CG1Add3],[CG1Add4],[CG1Hphone],[CG1Wphone],[CG1Cphone],[CG1Email]," & _
                        "[CG2Name],[CG2Add1],[CG2Add2],[CG2Add3],[CG2Add4],[CG2Hphone],[CG2Wphone],[CG2Cphone],[CG2Email],[Home phone],[Cell phone],[Email],[Address1],[Address2],[Address3],[Address4],[Postcode],[Logon],[Password],[Doctor],[Docphone],[Changed]"
                    If isNew Then
                        Dim ilStudentID As Long
                        wda = New WDABase
                        wda.save_student(-999, sFields)
                        wda.Dispose()
                        lstUpdate.Items.Add("Added " & sDetails(2) & ", " & sDetails(4))
                        lstUpdate.Refresh()
                    Else
                        Dim ilStudentID As Long
                        wda = New WDABase
                        wda.save_student(0, sFields)
                        wda.Dispose()
                        lstUpdate.Items.Add("Updated " & sDetails(2) & ", " & sDetails(4))
                        lstUpdate.Refresh()
                    End If
                    If lstUpdate.Items.Count() > 20 Then
                        lstUpdate.TopIndex = lstUpdate.Items.Count() - 1
                    End If
                    lstUpdate.Refresh()
                    Application.DoEvents()

                    ' Here import_options is called for each of the fixed values 8 to 13, whereas
                    ' the CSV path passes the row's slot 9 value.
                    import_options(8)
                    import_options(9)
                    import_options(10)
                    import_options(11)
                    import_options(12)
                    import_options(13)
                Else
                    lstUpdate.Items.Add("Excluded Leaver " & sDetails(2) & ", " & sDetails(4))
                    lstUpdate.Refresh()
                    If lstUpdate.Items.Count() > 20 Then
                        lstUpdate.TopIndex = lstUpdate.Items.Count() - 1
                    End If
                End If
            Next

            MUSACConnection.Close()
            MUSACConnection.Dispose()

        End If

        lstUpdate.Visible = False
        System.Windows.Forms.Cursor.Current = Cursors.Arrow
        txtlook.Left = 12
        txtlook.Width = 255
        ' With iUpdate = 2, load_existing_students(1) refills the grid, and any rows it leaves are
        ' counted into frmFILeavers.lLeavers and offered for archiving; an empty sFile from the
        ' dialog means nothing is transferred.
        If iUpdate = 2 Then
            load_existing_students(1)
            If vsfStudents.Rows > 1 Then
                frmFILeavers.lLeavers = vsfStudents.Rows - 1
                frmFILeavers.ShowDialog()
                If frmFILeavers.sFile <> "" Then
                    Dim a As String
                    a = frmFILeavers.sFile
                    frmFILeavers.Close()
                    frmFILeavers.Dispose()
                    Me.Refresh()
                    ' The archive year is taken from characters 10 to 13 of the chosen file name
                    ' and is used in the message.
                    sYear = Mid(a, 10, 4)
                    Call transfer_leavers(a)
                    MsgBox("The unrecognised students have been transferred to the " & sYear & " archive" & Chr(13) & "This database may be accessed via the 'Select year' menu item at the top of the screen.")
                    frmFIMain.test_archives()
                Else
                    frmFILeavers.Close()
                    frmFILeavers.Dispose()
                End If
            End If
        End If
        ' The grid is always reloaded with load_existing_students(0) at the end, replacing any
        ' leaver listing.
        load_existing_students(0)

        cmdImport.Visible = True
        txtlook.Left = 193
        txtlook.Width = 74
        txtlook.Text = ""
        bUpdating = False
        vsfStudents.Enabled = True

    End Sub
    ''' <summary>
    ''' Gives the grid the panel width less the picture box, and the panel height less the import
    ''' button and a further 160, then lays lstUpdate exactly over the grid so showing the list
    ''' hides the grid.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        vsfStudents.Left = 0
        vsfStudents.Width = Panel1.Width() - PictureBox1.Width()
        vsfStudents.Height = Panel1.Height() - cmdImport.Height() - 160

        lstUpdate.Left = 0
        lstUpdate.Width = vsfStudents.Width()
        lstUpdate.Top = vsfStudents.Top()
        lstUpdate.Height = vsfStudents.Height()
    End Sub
End Class
