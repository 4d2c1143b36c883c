' Form logic for bulk operations on students. Clicking the globals button loads every student into
' grdSelect. Clicking Proceed then appends an event, goal or note to each ticked, visible row, or
' allocates logon codes and encoded PINs. The audit button lists the Audit_Trail table, and the
' clear button empties that table. The email routines count ticked address cells in grdEmails into
' iEmailcount, which the send handler checks before building a BCC list. Most routines open a
' WDABase per operation, or a per-call OleDb connection, and dispose it straight after use.
Partial Public Class frmFIUtils
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdGlobals As System.Windows.Forms.Button
    Friend WithEvents cmdAudit As System.Windows.Forms.Button
    Friend WithEvents grdEmails As FlexCell.Grid
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents txtEvent As System.Windows.Forms.TextBox
    Friend WithEvents txtDate1 As System.Windows.Forms.TextBox
    Friend WithEvents txtYear1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDate3 As System.Windows.Forms.TextBox
    Friend WithEvents txtGoal As System.Windows.Forms.TextBox
    Friend WithEvents txtDate2 As System.Windows.Forms.TextBox
    Friend WithEvents lstGlobals As System.Windows.Forms.ListBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lstPasswords As System.Windows.Forms.ListBox
    Friend WithEvents lstEntrycodes As System.Windows.Forms.ListBox
    Friend WithEvents chkPassword As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntrycode As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Shared running total written by count_selected_emails and count_selected_kids. cmdProceed
    ''' declares its own local iCount that hides this field.
    ''' </summary>
    Dim iCount As Integer
    ''' <summary>
    ''' Placed in the send form's To box by cmdSendemails; nothing in this code assigns it.
    ''' </summary>
    Dim sSchoolemail As String
    ''' <summary>
    ''' Result of the last count_selected_emails call. cmdSendemails relies on it, so the count must
    ''' be refreshed after ticks change or the send checks use a stale number.
    ''' </summary>
    Dim iEmailcount As Integer
#Region " Clicks "
    Private Sub cmdGlobals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGlobals.Click
        ' Resets the highlight on the other buttons before this one is coloured as active.
        clear_buttons()
        cmdGlobals.ForeColor = Color.White
        cmdGlobals.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(255, Byte), Integer))
        setup_grdSelect()
        display_global_students()
        With lstGlobals
            .Items.Clear()
            ' The index order of these four entries is what cmdProceed tests: 0 event, 1 goal, 2
            ' note, 3 entry code or password allocation.
            .Items.Add("Add a new event to students")
            .Items.Add("Add a new goal to students")
            .Items.Add("Add a comment to students' General Notes")
            .Items.Add("Allocate new entry codes / passwords")
        End With
        With lstEntrycodes
            .Items.Clear()
            ' Index positions 0 to 6 here select the matching Case in cmdProceed's entry-code
            ' Select, so the order must stay in step with it.
            .Items.Add("bloggs")
            .Items.Add("bloggsr")
            .Items.Add("rjbloggs")
            .Items.Add("robin")
            .Items.Add("robinb")
            .Items.Add("robinbloggs")
            .Items.Add("blogrob(4+3)")
        End With
        With lstPasswords
            .Items.Clear()
            ' Indices 0 to 8 are passed straight to new_pin, where 0 to 3 give 5 to 8 mixed
            ' characters and 4 to 8 give that many digits. Index 9 stores an encoding of a fixed
            ' value.
            .Items.Add("5 chars alphanumeric")
            .Items.Add("6 chars alphanumeric")
            .Items.Add("7 chars alphanumeric")
            .Items.Add("8 chars alphanumeric")
            .Items.Add("4 digits")
            .Items.Add("5 digits")
            .Items.Add("6 digits")
            .Items.Add("7 digits")
            .Items.Add("8 digits")
            .Items.Add("Set all to '1234'")
        End With
        Dim rect As Size
        ' Owner-drawn fixed-size tabs with an item height of 1 pixel make the tab headers
        ' practically invisible, so pages change only through SelectedIndex in code.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        TabControl1.SizeMode = TabSizeMode.Fixed
        rect = TabControl1.ItemSize
        rect.Height = 1
        TabControl1.ItemSize = rect
        TabControl1.SelectedIndex = 7
        tabUtils.SelectedIndex = 1
    End Sub

    Private Sub count_selected_emails()
        Dim ix As Integer
        iCount = 0
        ' Row 0 is the header. Each visible row can add up to three, one for each of the address
        ' columns 5, 6 and 7 whose image shows the on state. Rows hidden by zero height are
        ' ignored.
        For ix = 1 To grdEmails.Rows - 1
            If grdEmails.Cell(ix, 5).ImageKey = "Emailson" And grdEmails.Row(ix).Height > 0 Then iCount += 1
            If grdEmails.Cell(ix, 6).ImageKey = "Emailson" And grdEmails.Row(ix).Height > 0 Then iCount += 1
            If grdEmails.Cell(ix, 7).ImageKey = "Emailson" And grdEmails.Row(ix).Height > 0 Then iCount += 1
        Next ix
        iEmailcount = iCount
        lblEmailcount.Text = "Number of emails selected : " & iCount.ToString
    End Sub
    Private Sub cmdSendemails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendemails.Click
        ' Sending is blocked when the first 22 characters of the site name match the demonstration
        ' name.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not send emails from the demonstration version" & vbCr & "Contact Selbetor Software for further information")
            Exit Sub
        End If
        If iEmailcount = 0 Then
            MsgBox("No email addresses have yet been selected for sending")
            Exit Sub
        End If
        ' iEmailmax is an external limit. For example, with a limit of 50, 51 ticked cells are
        ' rejected before the send form opens.
        If iEmailcount > iEmailmax Then
            MsgBox("You have selected more than " & iEmailmax & " email addresses." & vbCr & "Please select fewer before proceeding." & vbCr & vbCr & "THis maximum may be adjusted via Configuration")
            Exit Sub
        End If
        frmFISendemail.cmbMailto.Text = sSchoolemail
        frmFISendemail.txtSubject.Text = "Careers message from " & sSitename

        Dim ix As Integer
        Dim sEmailscopy As String = ""

        ' Tick columns 5, 6 and 7 pair with address columns 8, 9 and 10, using the same visibility
        ' test as count_selected_emails so the list matches the count. Each address is followed by
        ' a comma, so the list ends with one.
        For ix = 1 To grdEmails.Rows - 1
            If grdEmails.Cell(ix, 5).ImageKey = "Emailson" And grdEmails.Row(ix).Height > 0 Then sEmailscopy = sEmailscopy & grdEmails.Cell(ix, 8).Text & ","
            If grdEmails.Cell(ix, 6).ImageKey = "Emailson" And grdEmails.Row(ix).Height > 0 Then sEmailscopy = sEmailscopy & grdEmails.Cell(ix, 9).Text & ","
            If grdEmails.Cell(ix, 7).ImageKey = "Emailson" And grdEmails.Row(ix).Height > 0 Then sEmailscopy = sEmailscopy & grdEmails.Cell(ix, 10).Text & ","
        Next ix

        frmFISendemail.txtBcc.Text = sEmailscopy
        frmFISendemail.ShowDialog()
    End Sub
    Private Sub cmdAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAudit.Click
        clear_buttons()
        cmdAudit.ForeColor = Color.White
        cmdAudit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(255, Byte), Integer))
        setup_grdaudit()
        display_audit_trail()
        tabUtils.SelectedIndex = 3
    End Sub
    Private Sub setup_grdaudit()
        Dim g As FlexCell.Grid
        g = grdAudit
        With g
            ' Wipes every existing cell before shrinking to the header row, so no rows from a
            ' previous display survive.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Rows = 1
            .Cols = 5
            ' Column 0 has zero width, which keeps it hidden.
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 100
            .Column(3).Width = 200
            .Column(4).Width = 200
            .ExtendLastCol = True
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Time"
            .Cell(0, 3).Text = "Student"
            .Cell(0, 4).Text = "Detail"

        End With
        g = Nothing
    End Sub
    Private Sub display_audit_trail()
        Dim DTable As DataTable
        Dim oDB As New WDABase()
        Dim x As Integer
        oDB.OpenConnection()
        oDB.SQL = "Select * from [Audit_Trail] ORDER BY [Entry_date], [Entry_time]"
        oDB.InitialiseCommand()
        oDB.InitialiseDataAdapter()
        DTable = New DataTable
        oDB.FillDataTable(DTable)
        If DTable.Rows.Count > 0 Then
            ' One extra row holds the header. With no records the grid is not resized and keeps
            ' whatever rows it already had.
            grdAudit.Rows = DTable.Rows.Count + 1
            For x = 0 To DTable.Rows.Count - 1
                ' Table columns are read by position: 1 date, 2 time, 3 student, 5 detail. Column
                ' 4 is not shown.
                grdAudit.Cell(x + 1, 1).Text = DTable.Rows(x).Item(1)
                grdAudit.Cell(x + 1, 2).Text = DTable.Rows(x).Item(2)
                grdAudit.Cell(x + 1, 3).Text = DTable.Rows(x).Item(3)
                grdAudit.Cell(x + 1, 4).Text = DTable.Rows(x).Item(5)
            Next x
        End If
        oDB.Dispose()

    End Sub
    Private Sub cmdClearaudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearaudit.Click
        Dim iAns As Integer
        Dim sAudittime As String
        ' MsgBox returns the button pressed; only Yes carries on to the delete.
        iAns = MsgBox("Are you SURE that you wish to DELETE the contents of the audit trail?" & vbCr & "The deletion will then be recorded on the audit trail...." & vbCr & vbCr & "Proceed?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
        If iAns = vbYes Then
            Dim oDB As New WDABase()
            oDB.OpenConnection()
            ' Every row is removed with no condition.
            oDB.SQL = "Delete * from [Audit_Trail]"
            oDB.InitialiseCommand()
            oDB.Command.ExecuteNonQuery()
            oDB.Dispose()
            ' The new entry is written after the delete, so the trail ends up holding just this
            ' one record. The date uses day/month/year order and the time uses a 12-hour clock
            ' with AM/PM.
            sAudittime = Format(TimeOfDay, "hh:mm tt").ToString
            add_to_audit(Format(Today, "dd/MM/yyyy").ToString, sAudittime, sUsername, "0", "Deleted entire audit trail")
            ' The grid is refilled without calling setup_grdaudit first. It is resized to the new
            ' row count plus the header, and the one remaining entry overwrites row 1.
            display_audit_trail()
        End If
    End Sub
    Private Sub display_global_students()
        Dim DTable As DataTable

        sMainfile = dbname
        ' Opens a Jet OLE DB connection to the file in sMainfile, which is taken from dbname just
        ' before.
        ALRITRAConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
        sMUSACSQL = "SELECT [Id], [Family name], [First names], [Yearlevel],[Class], [Email] from [Students]" & " ORDER BY [Family name], [First names]"
        Try
            ALRITRACommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, ALRITRAConnection)
            ALRITRACommand.CommandType = CommandType.Text
        Catch exp As System.Data.OleDb.OleDbException
            ' OleDb errors are rethrown as plain exceptions that keep the message and inner
            ' exception.
            Throw New System.Exception(exp.Message, exp.InnerException)
        End Try
        Try
            ALRITRADataAdapter = New System.Data.OleDb.OleDbDataAdapter
            ALRITRADataAdapter.SelectCommand = ALRITRACommand

        Catch exp As System.Data.OleDb.OleDbException
            Throw New System.Exception(exp.Message, exp.InnerException)
        End Try

        DTable = New DataTable
        ' Fill opens and closes the connection by itself, which is why no explicit Open appears
        ' before it.
        ALRITRADataAdapter.Fill(DTable)


        Dim ix As Integer
        If DTable.Rows.Count > 0 Then
            grdSelect.Rows = DTable.Rows.Count + 1
            For ix = 0 To DTable.Rows.Count - 1

                ' Grid layout: column 0 holds the hidden Id used later as the record key, column 1
                ' holds the tick image, column 2 holds "Family, First", column 3 the year level,
                ' column 4 the class and column 5 the email.
                grdSelect.Cell(ix + 1, 0).Text = DTable.Rows(ix).Item(0).ToString
                grdSelect.Cell(ix + 1, 2).Text = "" & DTable.Rows(ix).Item(1) & ", " & DTable.Rows(ix).Item(2)
                grdSelect.Cell(ix + 1, 3).Text = "" & DTable.Rows(ix).Item(3)
                grdSelect.Cell(ix + 1, 4).Text = "" & DTable.Rows(ix).Item(4)
                grdSelect.Cell(ix + 1, 5).Text = "" & DTable.Rows(ix).Item(5).ToString

            Next ix
            ' Sorting on column 2 reorders the whole rows, so each Id stays with its name.
            grdSelect.Column(2).Sort(FlexCell.SortEnum.Ascending)
        End If
        ALRITRADataAdapter.Dispose()
        ALRITRACommand.Dispose()
        ALRITRAConnection.Close()
        ALRITRAConnection.Dispose()

    End Sub

    Private Sub grdSelect_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles grdSelect.Click

    End Sub
    Private Sub count_selected_kids()
        Dim ix As Integer
        iCount = 0
        For ix = 1 To grdSelect.Rows - 1
            ' A student counts only when column 1 shows the on image and the row is visible, the
            ' same test cmdProceed uses.
            If grdSelect.Cell(ix, 1).ImageKey = "Button On" And grdSelect.Row(ix).Height > 0 Then iCount += 1
        Next ix
        lblSelected.Text = "Students selected : " & iCount.ToString

    End Sub

    Private Sub cmdProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProceed.Click
        Dim ix As Integer
        Dim iP As Double
        Dim sGoal, sGoalduedate, sNotes As String
        Dim sTextinfo, sWas As String
        Dim sGoaltext As String
        Dim iWhichdate As String
        Dim bOk As Boolean
        ' bOk ends up True only when the chosen action passes its checks, or when notes text is
        ' present. Otherwise the loop is skipped and "No changes requested" is shown.
        bOk = False
        Cursor.Current = Cursors.WaitCursor
        If lstGlobals.SelectedIndex = 0 And txtDate1.Text <> "" And txtEvent.Text <> "" And txtYear1.Text <> "" Then

            If IsDate(txtDate1.Text) Then
                ' check_date replaces the typed text, so the normalised value is the one later
                ' written into each student's record.
                txtDate1.Text = check_date(txtDate1.Text)
            Else
                MsgBox("Invalid date : please use format dd/mm/yyyy")
                bOk = False
                Exit Sub
            End If
            ' Val gives 0 for text that is not a number, so such input fails this check. For
            ' example, "12" passes and "6" fails.
            If Val(txtYear1.Text) < 7 Or Val(txtYear1.Text) > 14 Then
                MsgBox("Invalid Year : must be between 7 and 14")
                bOk = False
                Exit Sub
            End If
            bOk = True
            sWas = get_default("Events")
            ' The list is pipe-separated and searched without regard to case. A pipe is placed
            ' before the list so the first entry matches too. For example, "expo" is found in
            ' "Camp|Expo|" as "|EXPO|" inside "|CAMP|EXPO|". A new name is put at the front.
            If InStr(UCase("|" & sWas), "|" & UCase(txtEvent.Text) & "|") = False Then
                sWas = txtEvent.Text & "|" & sWas
                save_default("Events", sWas)
            End If

        End If
        If lstGlobals.SelectedIndex = 1 And txtGoal.Text <> "" Then
            ' Both the due date and the second date must parse; a bad value stops the run before
            ' any student is changed.
            If IsDate(TxtDate3.Text) Then
                TxtDate3.Text = check_date(TxtDate3.Text)
            Else
                MsgBox("Invalid date : please use format dd/mm/yyyy")
                bOk = False
                Exit Sub
            End If

            If IsDate(txtDate2.Text) Then
                txtDate2.Text = check_date(txtDate2.Text)
            Else
                MsgBox("Invalid date : please use format dd/mm/yyyy")
                bOk = False
                Exit Sub
            End If
            bOk = True
        End If
        'Set up allocation
        If lstGlobals.SelectedIndex = 3 Then
            If chkEntrycode.Checked And lstEntrycodes.SelectedIndex = -1 Then
                MsgBox("You've asked to allocate entry codes but haven't specified which format to use")
                Exit Sub
            End If
            If chkPassword.Checked And lstPasswords.SelectedIndex = -1 Then
                MsgBox("You've asked to allocate passwords but haven't specified which format to use")
                Exit Sub
            End If
            bOk = True
        End If
        ' Any notes text enables the loop whatever action is chosen, but notes are saved only when
        ' action 2 is selected.
        If txtNotes.Text <> "" Then bOk = True
        Dim iCount As Integer = 0
        If bOk = True Then
            For ix = 1 To grdSelect.Rows - 1
                If grdSelect.Cell(ix, 1).ImageKey = "Button On" And grdSelect.Row(ix).Height > 0 Then

                    iCount += 1
                    If lstGlobals.SelectedIndex = 2 And txtNotes.Text <> "" Then
                        Dim oDB As New WDABase()
                        ' Field 30 is read and the new text is added on a new line. This appends
                        ' to the existing General_Notes rather than replacing them.
                        sNotes = oDB.retrieve_student_data(Val(grdSelect.Cell(ix, 0).Text), 30)
                        If Trim(sNotes) <> "" Then
                            sNotes = sNotes & vbCr & txtNotes.Text
                        Else
                            sNotes = txtNotes.Text
                        End If
                        oDB.save_student_text_data(Val(grdSelect.Cell(ix, 0).Text), "[General_Notes]", sNotes)
                        oDB.Dispose()
                    End If
                    If lstGlobals.SelectedIndex = 1 And txtGoal.Text <> "" Then
                        iWhichdate = 0
                        sGoaltext = ""
                        ' The student's year level in column 3 picks both the field number to read
                        ' and the column to write. A level outside 7 to 14 leaves iWhichdate at 0,
                        ' and that student gets no goal.
                        iP = Val(grdSelect.Cell(ix, 3).Text)
                        Select Case iP
                            Case 7
                                iWhichdate = 38
                                sGoaltext = "[Goals7]"
                            Case 8
                                iWhichdate = 47
                                sGoaltext = "[Goals8]"
                            Case 9
                                iWhichdate = 56
                                sGoaltext = "[Goals9]"
                            Case 10
                                iWhichdate = 65
                                sGoaltext = "[Goals10]"
                            Case 11
                                iWhichdate = 74
                                sGoaltext = "[Goals11]"
                            Case 12
                                iWhichdate = 83
                                sGoaltext = "[Goals12]"
                            Case 13
                                iWhichdate = 92
                                sGoaltext = "[Goals13]"
                            Case 14
                                iWhichdate = 138
                                sGoaltext = "[Goals14]"
                        End Select
                        If iWhichdate > 0 Then

                            sGoalduedate = TxtDate3.Text
                            sGoal = txtGoal.Text

                            ' Each goal is stored as "due|goal|second date||" followed by "ñ",
                            ' which ends the entry. The new entry is added to the end of the
                            ' existing text.
                            sTextinfo = sGoalduedate & "|" & sGoal & "|" & txtDate2.Text & "||" & "ñ"
                            Dim oDB As New WDABase()
                            sWas = oDB.retrieve_student_data(Val(grdSelect.Cell(ix, 0).Text), iWhichdate)
                            If Trim(sWas) <> "" Then
                                sWas = sWas & sTextinfo
                            Else
                                sWas = sTextinfo
                            End If
                            oDB.save_student_text_data(Val(grdSelect.Cell(ix, 0).Text), sGoaltext, sWas)
                            oDB.Dispose()
                        End If
                    End If
                    If lstGlobals.SelectedIndex = 0 And txtDate1.Text <> "" And txtEvent.Text <> "" And txtYear1.Text <> "" Then
                        ' Each event is stored as "year|date|event|comment~", with "~" ending the
                        ' entry, and is appended to field 95.
                        sTextinfo = txtYear1.Text & "|" & txtDate1.Text & "|" & txtEvent.Text & "|" & txtComment.Text & "~"
                        Dim oDB As New WDABase()
                        sWas = oDB.retrieve_student_data(Val(grdSelect.Cell(ix, 0).Text), 95)
                        If Trim(sWas) <> "" Then
                            sWas = sWas & sTextinfo
                        Else
                            sWas = sTextinfo
                        End If
                        oDB.save_student_text_data(Val(grdSelect.Cell(ix, 0).Text), "[Events]", sWas)
                        oDB.Dispose()

                    End If
                    If lstGlobals.SelectedIndex = 3 Then
                        'autmatically ANDED
                        If chkEntrycode.Checked Or chkPassword.Checked Then
                            'get kid's name to local variables
                            If chkEntrycode.Checked Then
                                Dim sFirstname, sLastname, sEcode As String
                                Dim iPosn As Integer
                                sFirstname = "" : sLastname = "" : sEcode = ""
                                ' The text before the comma is the family name, as
                                ' display_global_students writes it; the trimmed text after it is
                                ' the first names. With no comma, the whole text is taken as the
                                ' family name.
                                sWas = grdSelect.Cell(ix, 2).Text
                                iPosn = InStr(sWas, ",")
                                If iPosn > 0 Then
                                    sFirstname = sLeft(sWas, iPosn - 1)
                                    sLastname = Trim(sRight(sWas, Len(sWas) - iPosn))
                                Else
                                    sFirstname = sWas
                                    sLastname = ""
                                End If
                                Select Case lstEntrycodes.SelectedIndex
                                    Case 0 'sirname
                                        ' Case 0 is the family name alone.
                                        sEcode = sFirstname

                                    Case 1 'sirname & fi
                                        sEcode = sFirstname
                                        ' For example, "Doe, Jo Ann" gives "DoeJ".
                                        If sLastname <> "" Then sEcode = sEcode & sLeft(sLastname, 1)

                                    Case 2 'fi & surname
                                        If sLastname <> "" Then
                                            ' Takes the first initial, plus the initial of a
                                            ' second first name if there is a space, then the
                                            ' family name. For example, "Doe, Jo Ann" gives
                                            ' "JADoe". With no first names the code stays empty
                                            ' and is not saved.
                                            sEcode = sLeft(sLastname, 1)
                                            iPosn = InStr(sLastname, " ")
                                            If iPosn > 0 Then
                                                sEcode &= Mid(sLastname, iPosn + 1, 1)
                                            End If
                                            sEcode &= sFirstname
                                        End If
                                    Case 3 'first name
                                        ' Takes only the first word of the first names, so "Jo
                                        ' Ann" gives "Jo".
                                        iPosn = InStr(sLastname, " ")
                                        If iPosn > 0 Then
                                            sEcode = sLeft(sLastname, iPosn - 1)
                                        Else
                                            sEcode = sLastname
                                        End If

                                    Case 4 '  first name + initial of surname
                                        iPosn = InStr(sLastname, " ")
                                        If iPosn > 0 Then
                                            sEcode = sLeft(sLastname, iPosn - 1)
                                        Else
                                            sEcode = sLastname
                                        End If
                                        sEcode &= sLeft(sFirstname, 1)
                                    Case 5  '  First name + surname
                                        iPosn = InStr(sLastname, " ")
                                        If iPosn > 0 Then
                                            sEcode = sLeft(sLastname, iPosn - 1)
                                        Else
                                            sEcode = sLastname
                                        End If
                                        sEcode &= sFirstname

                                    Case 6  '  4 chars surname + 3 chars first name
                                        ' Padding before each sLeft means short names do not fail,
                                        ' and Trim removes the padding again. For example, "Doe,
                                        ' Jo Ann" gives "Doe" and "Jo" (the trailing space
                                        ' trimmed), which makes "DoeJo".
                                        sEcode = Trim(sLeft(sFirstname & "    ", 4)) & Trim(sLeft(sLastname & "   ", 3))
                                End Select
                                ' The result goes through sChopper before saving; an empty result
                                ' skips the write.
                                sEcode = sChopper(sEcode)
                                If sEcode <> "" Then
                                    Dim oDB As New WDABase()
                                    oDB.save_student_text_data(Val(grdSelect.Cell(ix, 0).Text), "[Logon]", sEcode)
                                    oDB.Dispose()
                                End If
                            End If
                            If chkPassword.Checked And lstPasswords.SelectedIndex > -1 Then
                                'did we ask for passwords?
                                Dim sPassword, sEncoded, spword As String
                                Dim bBoo As Boolean
                                sPassword = ""

                                Select Case lstPasswords.SelectedIndex
                                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8
                                        ' The selected index is passed straight through, so the
                                        ' lstPasswords order decides the format new_pin produces.
                                        sPassword = new_pin(lstPasswords.SelectedIndex)
                                    Case 9 ' set all to 1234
                                        spword = "1234" : sEncoded = ""
                                        ' sEncoded receives the encoded form of "1234", and that
                                        ' encoded form is what gets stored.
                                        encode_password(spword, sEncoded, bBoo)
                                        sPassword = sEncoded
                                End Select
                                If sPassword <> "" Then
                                    Dim oDB As New WDABase()
                                    oDB.save_student_text_data(Val(grdSelect.Cell(ix, 0).Text), "[Password]", sPassword)
                                    oDB.Dispose()
                                End If
                            End If
                        End If
                    End If
                End If
            Next ix
            Cursor.Current = Cursors.Arrow
            ' This local count includes only ticked, visible rows. Zero means the loop found
            ' nothing to change.
            If iCount = 0 Then
                MsgBox("No students selected")
            Else
                MsgBox("Process complete")
            End If

        Else
            Cursor.Current = Cursors.Arrow
            MsgBox("No changes requested")
        End If

        Cursor.Current = Cursors.Arrow
    End Sub
    Public Function new_pin(ByVal iWhich As Integer) As String
        'iWhich set the algorithm to be used for encokding easily remembered pins
        Dim Bean As Boolean
        Dim iNum, m As Integer
        Dim sPin, sStudenttext, sValue As String
        sValue = ""
        sStudenttext = ""
        Bean = True
        While Bean = True
            sPin = "" : sValue = ""
            Select Case iWhich

                Case 0, 1, 2, 3 ' 0=5 chars 1=6 chars 2=7 chars 3=8 chars
                    ' Indices 0 to 3 give lengths 5 to 8. Case Else uses the index itself, so 4 to
                    ' 8 give that many digits.
                    iNum = iWhich + 5
                    While Len(sValue) < iNum
                        ' The number is in the range 0 to 2147483647, so it has at most 10 digits.
                        ' Digits are taken from the second one onward, and a number too short for
                        ' iNum leaves sValue short and the loop draws again.
                        sPin = secure_random_number().ToString
                        ' Rejecting a "0" in that position keeps the first digit of sValue between
                        ' 1 and 9, which the letter lookups below use as a position in a 10-letter
                        ' table.
                        If Mid(sPin, 2, 1) <> "0" Then sValue = Mid(sPin, 2, iNum)
                    End While
                    ' Position 2 is replaced by the table letter chosen by the first digit. For
                    ' example, "73482" becomes "7", then the 7th table letter, then "482".
                    sValue = sLeft(sValue, 1) & Mid("NETFGHKMLA", Val(sLeft(sValue, 1)), 1) & sRight(sValue, Len(sValue) - 2)
                    ' Position 4 is replaced in the same way from a second table, so "7?482"
                    ' becomes "7?4", a letter, then "2". Length and the first digit are unchanged.
                    sValue = sLeft(sValue, 3) & Mid("BQCXWZMKRV", Val(sLeft(sValue, 1)), 1) & sRight(sValue, Len(sValue) - 4)
                    If iWhich = 2 Or iWhich = 3 Then
                        ' Longer codes also get a letter at position 7 from a third table.
                        sValue = sLeft(sValue, 6) & Mid("EZMKPDXRTC", Val(sLeft(sValue, 1)), 1) & sRight(sValue, Len(sValue) - 7)
                    End If
                Case Else
                    'pure numeric
                    iNum = iWhich
                    While Len(sValue) < iNum
                        sPin = secure_random_number().ToString
                        If Mid(sPin, 2, 1) <> "0" Then sValue = Mid(sPin, 2, iNum)
                    End While

            End Select

            For m = 1 To Len(sValue)
                ' Every remaining zero digit becomes "4", so the result contains no "0".
                If Mid(sValue, m, 1) = "0" Then Mid(sValue, m, 1) = "4"
            Next
            sStudenttext = ""
            ' Bean starts True and only this call can change it. The loop keeps generating new
            ' values until encode_password leaves it False, and the last encoded text is returned.
            encode_password(sValue, sStudenttext, Bean)
        End While
        new_pin = sStudenttext
    End Function
    Private Function secure_random_number() As Integer
        Dim bytes(3) As Byte
        ' Four bytes from the cryptographic generator make up one 32-bit value.
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        ' Masking with Integer.MaxValue clears the sign bit, so the result is never negative.
        Return BitConverter.ToInt32(bytes, 0) And Integer.MaxValue
    End Function
#End Region
End Class
