Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class frmFIConfig
	Inherits System.Windows.Forms.Form

#Region "Users tab"

    ''' <summary>
    ''' Loads the clicked user row into the edit fields. The grid columns are 0 for the record ID, 1
    ''' for the entry code, 2 for the stored password, 3 for the rights string and 4 for the name.
    ''' Row 0 is never loaded, and neither is a row with an empty name, which matches save_user
    ''' scanning from row 1. bSetting stays True throughout, so the CheckedChanged and LostFocus
    ''' handlers do not call save_user while the fields are being filled.
    ''' </summary>
    Private Sub grdUsers_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdUsers.Click
        Dim lRow As Integer

        lRow = grdUsers.MouseRow
        bSetting = True
        If lRow > 0 Then
            If grdUsers.Cell(lRow, 4).Text <> "" Then
                ' clear_user ends by setting bSetting to False, so it has to be set True again
                ' below. Without that, each checkbox assignment would fire its handler and call
                ' save_user with a half-loaded record.
                clear_user()

                'editing existing record
                lUserrow = lRow

                bSetting = True
                ' Val turns a blank or non-numeric ID cell into 0, which the other handlers treat
                ' as "no record yet".
                luserrec = Val(grdUsers.Cell(lRow, 0).Text)
                txtName.Text = grdUsers.Cell(lRow, 4).Text
                txtEntrycode.Text = grdUsers.Cell(lRow, 1).Text

                ' The rights text is padded with 100 spaces, so Mid always returns one character,
                ' even for a short or empty string. A padding space never equals "1", so positions
                ' 80, 21 and 22 read as unchecked when they are missing. For example, an empty
                ' rights cell leaves CheckBox8, CheckBox9 and chkSchedules all unchecked.
                If Mid(grdUsers.Cell(lRow, 3).Text & Space(100), 80, 1) = "1" Then CheckBox8.Checked = True
                If (Mid$(grdUsers.Cell(lRow, 3).Text & Space(100), 21, 1) = "1") Then CheckBox9.Checked = True
                If (Mid$(grdUsers.Cell(lRow, 3).Text & Space(100), 22, 1) = "1") Then chkSchedules.Checked = True
                ' For positions 23 and 24, only "0" or "2" mean off, and any other character means
                ' on. That includes a padding space, so a 10-character rights string ticks both
                ' chkUsers and chkRecord.
                If ((Mid$(grdUsers.Cell(lRow, 3).Text & Space(100), 23, 1) = "0") Or (Mid$(grdUsers.Cell(lRow, 3).Text & Space(100), 23, 1) = "2")) Then
                    chkUsers.Checked = False
                Else
                    chkUsers.Checked = True
                End If
                If ((Mid$(grdUsers.Cell(lRow, 3).Text & Space(100), 24, 1) = "0") Or (Mid$(grdUsers.Cell(lRow, 3).Text & Space(100), 24, 1) = "2")) Then
                    chkRecord.Checked = False
                Else
                    chkRecord.Checked = True
                End If
                ' Position 25 is read the other way round: "0" or "2" ticks chkConfig. This
                ' matches build_rights, which writes "2" when chkConfig is checked. A missing
                ' character (a space) leaves the box unchecked.
                If ((Mid$(grdUsers.Cell(lRow, 3).Text & Space(100), 25, 1) = "0") Or (Mid$(grdUsers.Cell(lRow, 3).Text & Space(100), 25, 1) = "2")) Then
                    chkConfig.Checked = True
                Else
                    chkConfig.Checked = False
                End If

                ' lblPassword keeps the stored form exactly as it is in the grid, and that is what
                ' an update writes back. txtPassword shows the value returned by decode_password.
                lblPassword.Text = "" & grdUsers.Cell(lRow, 2).Text
                txtPassword.Text = decode_password("" & grdUsers.Cell(lRow, 2).Text)
            End If
        End If
        bSetting = False
    End Sub

    ''' <summary>
    ''' Clears the edit fields and sets luserrec and lUserrow to 0. The next save_user then takes an
    ''' insert path instead of updating. bSetting is always False on return, whatever it was before
    ''' the call, so callers that need it held must set it again.
    ''' </summary>
    Private Sub clear_user()

        bSetting = True
        txtName.Text = ""
        txtEntrycode.Text = ""
        txtPassword.Text = ""
        lblPassword.Text = ""
        CheckBox8.Checked = False
        CheckBox9.Checked = False
        chkSchedules.Checked = False
        chkUsers.Checked = False
        chkRecord.Checked = False
        chkConfig.Checked = False
        luserrec = 0
        lUserrow = 0
        bSetting = False
    End Sub


    ''' <summary>
    ''' sDatain is a single snapshot shared by the name, entry code and password boxes. Each box
    ''' takes it on focus, and its LostFocus compares against it, so an unchanged field is not
    ''' saved. Only the box with focus uses the snapshot at any time.
    ''' </summary>
    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        sDatain = txtName.Text
    End Sub
    ''' <summary>
    ''' Enter or Down moves on to the entry code. SuppressKeyPress stops the key from reaching the
    ''' text box itself.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Or e.KeyCode = Windows.Forms.Keys.Down Then
            txtEntrycode.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' The name is the only field whose LostFocus can create a record. With luserrec at 0,
    ''' save_user inserts the name. The entry code and password handlers refuse to save until that
    ''' has happened.
    ''' </summary>
    Private Sub txtName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.LostFocus
        If (Not bSetting) Then
            If txtName.Text <> "" Then
                If (txtName.Text <> sDatain) Then
                    save_user()
                End If
            End If
        End If
    End Sub

    Private Sub txtEntrycode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntrycode.GotFocus
        sDatain = txtEntrycode.Text
    End Sub
    Private Sub txtEntrycode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEntrycode.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Or e.KeyCode = Windows.Forms.Keys.Down Then
            txtPassword.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Windows.Forms.Keys.Up Then
            txtName.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' A changed entry code is saved only for a user that already has a record ID. Otherwise the
    ''' user is asked to give a name first.
    ''' </summary>
    Private Sub txtEntrycode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntrycode.LostFocus
        If (Not bSetting) Then
            If (txtEntrycode.Text <> sDatain) Then
                If luserrec = 0 Then
                    MsgBox("Please provide a Name for the user first")
                Else
                    ' Rejects any code containing an apostrophe, double quote, colon, slash,
                    ' backslash, comma, full stop or hyphen. Other characters, spaces included,
                    ' pass. The box is cleared and refocused, and the GotFocus that follows resets
                    ' sDatain to "".
                    If InStr(txtEntrycode.Text, "'") > 0 Or InStr(txtEntrycode.Text, """") > 0 Or InStr(txtEntrycode.Text, ":") > 0 Or InStr(txtEntrycode.Text, "/") > 0 Or InStr(txtEntrycode.Text, "\") > 0 Or InStr(txtEntrycode.Text, ",") > 0 Or InStr(txtEntrycode.Text, ".") > 0 Or InStr(txtEntrycode.Text, "-") > 0 Then
                        MsgBox("Please use just alphanumeric characters for the entry code")
                        txtEntrycode.Text = ""
                        txtEntrycode.Focus()
                    Else
                        save_user()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        sDatain = txtPassword.Text
    End Sub
    Private Sub txtPassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Up Then
            txtEntrycode.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' encode_password runs before the change test, so lblPassword is refreshed even when the text
    ''' is unchanged. If the cancel flag is set, the previous label is kept. The order matters
    ''' because the update in save_user writes lblPassword.Text, not txtPassword.Text.
    ''' </summary>
    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        Dim sPass As String
        Dim cancel As Boolean

        If Not bSetting Then
            sPass = ""
            Call encode_password(txtPassword.Text, sPass, cancel)
            If Not cancel Then lblPassword.Text = sPass
            If (txtPassword.Text <> sDatain) Then
                If luserrec = 0 Then
                    MsgBox("Please provide a Name for the user first")
                Else
                    save_user()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler and the other rights checkboxes save only for a user with a record ID. A tick
    ''' made before a name is given is only picked up by a later save.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        If Not bSetting Then
            If luserrec <> 0 Then
                save_user()
            End If
        End If
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If Not bSetting Then
            If luserrec <> 0 Then
                save_user()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited user, taking one of three paths. With no record ID and bFull_user False,
    ''' it inserts just the name, reads the new ID back and puts the user in a grid row. With no
    ''' record ID and bFull_user True, it inserts the entry code, encoded password, rights and name
    ''' in one statement. With a record ID, it updates all four columns and the grid row at
    ''' lUserrow. Every path ends by sorting the grid by name and finding lUserrow again.
    ''' </summary>
    Private Sub save_user()
        Dim db As WDABase
        Dim rsT As DataTable
        Dim rt As String
        Dim sSaved As String
        Dim lockuser As Boolean

        ' Only the database writes are guarded by bSetting. The sort and the row search at the end
        ' run even while bSetting is True.
        If Not bSetting Then
            If luserrec = 0 Then
                If Not bFull_user Then
                    db = New WDABase
                    db.OpenConnection()
                    db.SQL = "INSERT INTO [Users] ([User_name]) VALUES (?)"
                    db.InitialiseCommand()
                    db.Command.Parameters.AddWithValue("User_name", txtName.Text)
                    db.Command.ExecuteNonQuery()
                    db.Dispose()

                    db = New WDABase
                    db.OpenConnection()
                    ' The new ID is found again by name. If several users share the name,
                    ' whichever row comes first in the result is taken.
                    db.SQL = "SELECT [ID] FROM [Users] WHERE [User_name] = '" & twinapostrophes(txtName.Text) & "'"
                    db.InitialiseCommand()
                    db.InitialiseDataAdapter()
                    rsT = New DataTable()
                    db.FillDataTable(rsT)
                    If rsT.Rows.Count > 0 Then
                        luserrec = Val(rsT.Rows(0).Item(0))
                    End If
                    db.Dispose()

                    ' If no row came back, luserrec is still 0, so the user is told and no grid
                    ' row is written.
                    If luserrec = 0 Then
                        MsgBox("A fault occured when attempting to record this user")
                    Else
                        ' The first grid row with an empty name column is reused, and a row is
                        ' added only if there is none. For example, with rows 1 to 3 filled and
                        ' row 4 blank, lUserrow becomes 4.
                        lUserrow = 0
                        For x As Integer = 1 To grdUsers.Rows - 1
                            If grdUsers.Cell(x, 4).Text = "" Then
                                lUserrow = x
                                Exit For
                            End If
                        Next
                        If lUserrow = 0 Then
                            grdUsers.Rows = grdUsers.Rows + 1
                            lUserrow = grdUsers.Rows - 1
                        End If
                        grdUsers.Cell(lUserrow, 0).Text = luserrec.ToString
                        grdUsers.Cell(lUserrow, 4).Text = txtName.Text
                    End If

                Else
                    ' This path does not read back the ID or touch the grid, so luserrec stays 0
                    ' after it.
                    db = New WDABase
                    db.OpenConnection()
                    db.SQL = "INSERT INTO [Users] ([Logon], [Password], [Rights], [User_name]) VALUES (?,?,?,?)"
                    db.InitialiseCommand()
                    db.Command.Parameters.AddWithValue("Logon", txtEntrycode.Text)
                    rt = ""
                    Call encode_password(txtPassword.Text, rt, lockuser)
                    db.Command.Parameters.AddWithValue("Password", rt)
                    db.Command.Parameters.AddWithValue("Rights", build_rights())
                    db.Command.Parameters.AddWithValue("User_name", txtName.Text)
                    db.Command.ExecuteNonQuery()
                    db.Dispose()
                End If
            Else
                sSaved = ""

                ' The SET clause lists User_name, Logon, Password and Rights in the same order as
                ' the parameters added below, because OleDb binds "?" placeholders by position,
                ' not by name. The WHERE ID parameter must stay last.
                sSaved = sSaved & "[User_name] = ?,"
                ' Each grid cell is updated as its column is added to the clause, so the grid row
                ' shows what is about to be written.
                grdUsers.Cell(lUserrow, 4).Text = txtName.Text
                sSaved = sSaved & "[Logon] = ?,"
                grdUsers.Cell(lUserrow, 1).Text = txtEntrycode.Text
                sSaved = sSaved & "[Password] = ?,"
                grdUsers.Cell(lUserrow, 2).Text = lblPassword.Text

                rt = build_rights()
                sSaved = sSaved & "[Rights] = ?,"
                grdUsers.Cell(lUserrow, 3).Text = rt

                ' Removes the comma left after the last "= ?" so the SET list is valid SQL.
                If sRight(sSaved, 1) = "," Then sSaved = sLeft(sSaved, Len(sSaved) - 1)
                db = New WDABase
                db.OpenConnection()
                db.SQL = "UPDATE [Users] SET " & sSaved & " WHERE [ID] = ?"
                db.InitialiseCommand()
                db.Command.Parameters.AddWithValue("User_name", txtName.Text)
                db.Command.Parameters.AddWithValue("Logon", txtEntrycode.Text)
                db.Command.Parameters.AddWithValue("Password", lblPassword.Text)
                db.Command.Parameters.AddWithValue("Rights", rt)
                db.Command.Parameters.AddWithValue("ID", luserrec)
                db.Command.ExecuteNonQuery()
                db.Dispose()
            End If
        End If

        ' Sorting moves rows, so lUserrow no longer points at the edited user. It is found again
        ' by an exact name match, and the first match wins. If no row matches, as after the
        ' bFull_user insert, lUserrow ends at 0 and Button6 does nothing.
        grdUsers.Column(4).Sort(FlexCell.SortEnum.Ascending)
        lUserrow = 0
        For x As Integer = 1 To grdUsers.Rows - 1
            If grdUsers.Cell(x, 4).Text = txtName.Text Then
                lUserrow = x
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the 100-character rights string that grdUsers_Click reads. It starts as all "0", and
    ''' only positions 21 to 25 and 80 are set. With every box unchecked, the result has "0" at 21,
    ''' 22 and 80, "2" at 23 and 24, and "1" at 25. With every box checked, it has "1" at 21 to 24
    ''' and 80, and "2" at 25.
    ''' </summary>
    Private Function build_rights() As String
        Dim rt As String

        Dim s As String = ""
        For i As Integer = 1 To 10
            s = s & "0000000000"
        Next
        rt = s
        ' The Mid$ statement replaces one character in place, so the string stays 100 characters
        ' long.
        If CheckBox8.Checked Then Mid$(s, 80, 1) = "1"
        If CheckBox9.Checked Then Mid$(s, 21, 1) = "1"

        If chkSchedules.Checked Then Mid$(s, 22, 1) = "1"
        If chkUsers.Checked Then
            Mid$(s, 23, 1) = "1"
        Else
            Mid$(s, 23, 1) = "2"
        End If
        If chkRecord.Checked Then
            Mid$(s, 24, 1) = "1"
        Else
            Mid$(s, 24, 1) = "2"
        End If
        ' chkConfig is stored the other way round from chkUsers and chkRecord. "2" means checked
        ' and "1" means unchecked, and grdUsers_Click reads it with the same inversion.
        If chkConfig.Checked Then
            Mid$(s, 25, 1) = "2"
        Else
            Mid$(s, 25, 1) = "1"
        End If

        rt = s

        Return rt
    End Function

    ''' <summary>
    ''' Removes the user at lUserrow from both the grid and the table. It relies on lUserrow and
    ''' luserrec still naming the same user, as grdUsers_Click and save_user leave them. After the
    ''' removal, clear_user resets both to 0.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim retval As Short
        Dim db As WDABase

        If lUserrow > 0 Then
            retval = MsgBox("Do you REALLY wish to remove " & grdUsers.Cell(lUserrow, 4).Text & vbCr & "from the list of users?", MsgBoxStyle.YesNo)
            If retval = vbYes Then
                grdUsers.RemoveItem(lUserrow)
                db = New WDABase
                db.OpenConnection()
                db.SQL = "Delete * from [Users] where [ID] = " & luserrec
                db.InitialiseCommand()
                db.Command.ExecuteNonQuery()
                db.Dispose()

                clear_user()
                grdUsers.Row(0)
            End If
        End If
    End Sub

#End Region

#Region "Other tab"
    ''' <summary>
    ''' Setting index 5 raises cmbYear_SelectedIndexChanged only if the index actually changes. That
    ''' event is what sets sYear and loads the restrictions before tab 8 is shown.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStudents.Click
        cmbYear.SelectedIndex = 5
        tabConfig.SelectedIndex = 8
    End Sub

    ''' <summary>
    ''' Each restriction area is a group of radio buttons that share the key "Student &lt;area&gt; "
    ''' plus sYear and save codes 0, 1 and 2 (0 to 3 for years). The handler saves its own code on
    ''' any change of state, whether the button was checked or unchecked. bSetting keeps
    ''' load_restrictions from writing while it sets the buttons. sYear must already be set by
    ''' cmbYear, or the key has no year.
    ''' </summary>
    Private Sub RadioButton25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton25.CheckedChanged
        If Not bSetting Then
            Call save_default("Student personal " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton23.CheckedChanged
        If Not bSetting Then
            Call save_default("Student personal " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton22.CheckedChanged
        If Not bSetting Then
            Call save_default("Student personal " & sYear, "2")
        End If
    End Sub

    ''' <summary>
    ''' The years group has four codes, 0 to 3, where the other groups have three.
    ''' </summary>
    Private Sub RadioButton26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton26.CheckedChanged
        If Not bSetting Then
            Call save_default("Student years " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If Not bSetting Then
            Call save_default("Student years " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If Not bSetting Then
            Call save_default("Student years " & sYear, "2")
        End If
    End Sub
    Private Sub RadioButton24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton24.CheckedChanged
        If Not bSetting Then
            Call save_default("Student years " & sYear, "3")
        End If
    End Sub

    Private Sub RadioButton27_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton27.CheckedChanged
        If Not bSetting Then
            Call save_default("Student subjects " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        If Not bSetting Then
            Call save_default("Student subjects " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If Not bSetting Then
            Call save_default("Student subjects " & sYear, "2")
        End If
    End Sub

    Private Sub RadioButton28_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton28.CheckedChanged
        If Not bSetting Then
            Call save_default("Student pathways " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        If Not bSetting Then
            Call save_default("Student pathways " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        If Not bSetting Then
            Call save_default("Student pathways " & sYear, "2")
        End If
    End Sub

    Private Sub RadioButton29_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton29.CheckedChanged
        If Not bSetting Then
            Call save_default("Student nzqa " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        If Not bSetting Then
            Call save_default("Student nzqa " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        If Not bSetting Then
            Call save_default("Student nzqa " & sYear, "2")
        End If
    End Sub

    Private Sub RadioButton30_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton30.CheckedChanged
        If Not bSetting Then
            Call save_default("Student events " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        If Not bSetting Then
            Call save_default("Student events " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        If Not bSetting Then
            Call save_default("Student events " & sYear, "2")
        End If
    End Sub


    Private Sub RadioButton31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton31.CheckedChanged
        If Not bSetting Then
            Call save_default("Student general " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        If Not bSetting Then
            Call save_default("Student general " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        If Not bSetting Then
            Call save_default("Student general " & sYear, "2")
        End If
    End Sub


    Private Sub RadioButton32_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton32.CheckedChanged
        If Not bSetting Then
            Call save_default("Student caregivers " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton17.CheckedChanged
        If Not bSetting Then
            Call save_default("Student caregivers " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton16.CheckedChanged
        If Not bSetting Then
            Call save_default("Student caregivers " & sYear, "2")
        End If
    End Sub

    Private Sub RadioButton33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton33.CheckedChanged
        If Not bSetting Then
            Call save_default("Student destination " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton19.CheckedChanged
        If Not bSetting Then
            Call save_default("Student destination " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton18.CheckedChanged
        If Not bSetting Then
            Call save_default("Student destination " & sYear, "2")
        End If
    End Sub

    Private Sub RadioButton34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton34.CheckedChanged
        If Not bSetting Then
            Call save_default("Student logon " & sYear, "0")
        End If
    End Sub
    Private Sub RadioButton21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton21.CheckedChanged
        If Not bSetting Then
            Call save_default("Student logon " & sYear, "1")
        End If
    End Sub
    Private Sub RadioButton20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton20.CheckedChanged
        If Not bSetting Then
            Call save_default("Student logon " & sYear, "2")
        End If
    End Sub


    ''' <summary>
    ''' The access and update checkboxes store "0" when unchecked and "1" when checked, under a
    ''' per-year key built the same way as the radio groups.
    ''' </summary>
    Private Sub chkStudentaccess1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStudentaccess1.CheckedChanged
        If Not bSetting Then
            If chkStudentaccess1.Checked = False Then
                Call save_default("Student access 1 " & sYear, "0")
            Else
                Call save_default("Student access 1 " & sYear, "1")
            End If
        End If
    End Sub

    Private Sub chkStudentAccess2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStudentAccess2.CheckedChanged
        If Not bSetting Then
            If chkStudentAccess2.Checked = False Then
                Call save_default("Student access 2 " & sYear, "0")
            Else
                Call save_default("Student access 2 " & sYear, "1")
            End If
        End If
    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If Not bSetting Then
            If CheckBox10.Checked = False Then
                Call save_default("Student choices update " & sYear, "0")
            Else
                Call save_default("Student choices update " & sYear, "1")
            End If
        End If
    End Sub

    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        If Not bSetting Then
            If CheckBox11.Checked = False Then
                Call save_default("Student pathway update " & sYear, "0")
            Else
                Call save_default("Student pathway update " & sYear, "1")
            End If
        End If
    End Sub

    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        If Not bSetting Then
            If CheckBox12.Checked = False Then
                Call save_default("Student subjects update " & sYear, "0")
            Else
                Call save_default("Student subjects update " & sYear, "1")
            End If
        End If
    End Sub

    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If Not bSetting Then
            If CheckBox13.Checked = False Then
                Call save_default("Student events update " & sYear, "0")
            Else
                Call save_default("Student events update " & sYear, "1")
            End If
        End If
    End Sub

    Private Sub grdCodes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdCodes.Load

    End Sub

    ''' <summary>
    ''' Stores this option's marker in CMPath and clears sCMPath; load_sms_links later maps the
    ''' marker back to this option. The visibility block sits outside the bSetting guard, so it also
    ''' runs when load_sms_links sets the options. All three CM option handlers use the same rule:
    ''' Label48, Label49, chkAllocate and cmbPassword are hidden only while optNeither is checked.
    ''' </summary>
    Private Sub optKamar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optKamar.CheckedChanged
        If Not bSetting Then
            If optKamar.Checked = True Then
                txtCMPath.Text = "KAMAR"
                save_default("CMPath", "KAMAR")
                bKamar = True
                sCMPath = ""
            End If
        End If
        If optNeither.Checked = False Then
            Label48.Visible = True
            Label49.Visible = True
            chkAllocate.Visible = True
            cmbPassword.Visible = True
        Else
            Label48.Visible = False
            Label49.Visible = False
            chkAllocate.Visible = False
            cmbPassword.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' sCMPath is set here to text different from the stored "Neither". After a reload,
    ''' load_sms_links sets sCMPath to the stored value, so its content depends on which path set
    ''' it.
    ''' </summary>
    Private Sub optNeither_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNeither.CheckedChanged
        If Not bSetting Then
            If optNeither.Checked = True Then
                txtCMPath.Text = "Neither"
                save_default("CMPath", "Neither")
                sCMPath = "Not using MUSAC"
                bKamar = False
            End If
        End If
        If optNeither.Checked = False Then
            Label48.Visible = True
            Label49.Visible = True
            chkAllocate.Visible = True
            cmbPassword.Visible = True
        Else
            Label48.Visible = False
            Label49.Visible = False
            chkAllocate.Visible = False
            cmbPassword.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Nothing is saved here. A folder path is stored only by txtCMPath_Click, after it finds
    ''' cm.mdb.
    ''' </summary>
    Private Sub optMUSAC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMUSAC.CheckedChanged
        If optNeither.Checked = False Then
            Label48.Visible = True
            Label49.Visible = True
            chkAllocate.Visible = True
            cmbPassword.Visible = True
        Else
            Label48.Visible = False
            Label49.Visible = False
            chkAllocate.Visible = False
            cmbPassword.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Boolean.ToString gives "True" or "False". load_sms_links ticks the box only on the exact
    ''' text "True".
    ''' </summary>
    Private Sub chkAllocate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllocate.CheckedChanged
        If Not bSetting Then
            Call save_default("Entry allocate", chkAllocate.Checked.ToString)
        End If
    End Sub

    Private Sub vsfSched_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsfSched.Load

    End Sub

    Private Sub chkSchedules_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSchedules.CheckedChanged
        If Not bSetting Then
            If luserrec <> 0 Then
                save_user()
            End If
        End If
    End Sub

    Private Sub chkUsers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsers.CheckedChanged
        If Not bSetting Then
            If luserrec <> 0 Then
                save_user()
            End If
        End If
    End Sub

    ''' <summary>
    ''' There is no bSetting guard. When the times page sets cmbAlarm.Text to a listed value, the
    ''' selection can change and write the loaded value straight back.
    ''' </summary>
    Private Sub cmbAlarm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlarm.SelectedIndexChanged
        save_default("Alarm advance", cmbAlarm.Text)
    End Sub

    ''' <summary>
    ''' There is no bSetting guard. Loading chkAlarm from the stored "Alarm active" value also
    ''' switches the main form's Timer2 on or off, and saves the value again.
    ''' </summary>
    Private Sub chkAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarm.CheckedChanged
        If chkAlarm.Checked Then
            save_default("Alarm active", "1")
            frmFIMain.Timer2.Enabled = True
        Else
            save_default("Alarm active", "0")
            frmFIMain.Timer2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the other per-year update checkboxes, with "0" for unchecked and "1" for
    ''' checked.
    ''' </summary>
    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        If Not bSetting Then
            If CheckBox14.Checked = False Then
                Call save_default("Student MUSAC update " & sYear, "0")
            Else
                Call save_default("Student MUSAC update " & sYear, "1")
            End If
        End If
    End Sub


    ''' <summary>
    ''' sYear is the text after the first space, so "Year 11" gives "11". Text with no space gives
    ''' the whole text, because InStr returns 0. load_restrictions receives the numeric value of
    ''' that text, so text that does not start with a number gives 0.
    ''' </summary>
    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged
        lblYear.Text = " " & cmbYear.Text & " restrictions "
        sYear = sRight(cmbYear.Text, Len(cmbYear.Text) - InStr(cmbYear.Text, " "))
        Call load_restrictions(Val(sYear))
    End Sub
#End Region
End Class
