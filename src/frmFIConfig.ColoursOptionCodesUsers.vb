' Holds the per-user colour, schedule, subject-code, display-option and user-list settings tabs of
' the configuration form, each saving its values through save_default and reading them through
' get_default. Colour presets and custom picks write two logon-specific keys and repaint this form
' and the main form's panel. The schedule grid and subject-code grid are loaded into the grid on
' open and flattened back into delimited strings when focus leaves them. The users tab reads the
' application's Users table and, when a staff database folder is configured, a staff list through
' OLE DB.
Imports System.Data.OleDb

Partial Public Class frmFIConfig
    Inherits System.Windows.Forms.Form

    Private bState As Boolean

    Private Sub txtStarPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStarPath.Click
        ' The expected file name carries the current four-digit year from Now, so the check looks
        ' for that year's file in the chosen folder.
        Dim sStarname As String = "\star" & Format(Now, "yyyy") & ".mdb"
        ' Seeds the folder dialog only when the text box already holds something path-like.
        If InStr(txtStarPath.Text, "\") > 0 Then FolderBrowserDialog1.SelectedPath = txtStarPath.Text
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The chosen folder must contain "\STAR" anywhere in its path, compared in upper case so
        ' any casing passes.
        If InStr(UCase(FolderBrowserDialog1.SelectedPath), "\STAR") > 0 Then
            Dim sCheck As String = FolderBrowserDialog1.SelectedPath
            ' Drops one trailing backslash before the file name is appended.
            If sRight(sCheck, 1) = "\" Then sCheck = sLeft(sCheck, Len(sCheck) - 1)
            If Dir(sCheck & "\" & sStarname, FileAttribute.Normal) <> "" Then
                txtStarPath.Text = FolderBrowserDialog1.SelectedPath
                sStarPath = txtStarPath.Text
                OptStar1.Checked = True
            Else
                MsgBox("The Star database (" & sStarname & ") cannot be found at this path" & Chr(13) & _
                "Please seek assistance from your IT person if neccesary")
                sStarPath = "Not using Star"
                optStar2.Checked = True
            End If
        Else
            MsgBox("Not a valid \star path" & Chr(13) & _
            "Please seek assistance from your IT person if neccesary")
            sStarPath = "Not using Star "
            optStar2.Checked = True
        End If
        ' Runs on all three outcomes (a cancel ends above), so a failed pick replaces the saved
        ' path with the "Not using Star" marker.
        save_default("StarPath", sStarPath)
    End Sub

    ''' <summary>
    ''' Jumps straight to the fourth tab page (index 3).
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        tabConfig.SelectedIndex = 3
    End Sub

    ''' <summary>
    ''' Each colour preset has a picture and a label that do the same work: store background and
    ''' text colour under keys ending in the logon name, so each user keeps their own scheme, then
    ''' repaint. Colours are stored as the ToArgb integer in text; an opaque colour has alpha 255,
    ''' which sets the sign bit, so black is stored as "-16777216".
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        save_default("Colourback " & sLogon, Color.Firebrick.ToArgb.ToString)
        lchosenbackcolour = Color.Firebrick
        save_default("Colourfore " & sLogon, Color.Yellow.ToArgb.ToString)
        lchosenforecolour = Color.Yellow
        colour_update()
    End Sub
    Private Sub Label8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.Click
        save_default("Colourback " & sLogon, Color.Firebrick.ToArgb.ToString)
        lchosenbackcolour = Color.Firebrick
        save_default("Colourfore " & sLogon, Color.Yellow.ToArgb.ToString)
        lchosenforecolour = Color.Yellow
        colour_update()
    End Sub
    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        save_default("Colourback " & sLogon, Color.Khaki.ToArgb.ToString)
        lchosenbackcolour = Color.Khaki
        save_default("Colourfore " & sLogon, Color.Black.ToArgb.ToString)
        lchosenforecolour = Color.Black
        colour_update()
    End Sub
    Private Sub Label10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label10.Click
        save_default("Colourback " & sLogon, Color.Khaki.ToArgb.ToString)
        lchosenbackcolour = Color.Khaki
        save_default("Colourfore " & sLogon, Color.Black.ToArgb.ToString)
        lchosenforecolour = Color.Black
        colour_update()
    End Sub
    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        save_default("Colourback " & sLogon, Color.ForestGreen.ToArgb.ToString)
        lchosenbackcolour = Color.ForestGreen
        save_default("Colourfore " & sLogon, Color.Yellow.ToArgb.ToString)
        lchosenforecolour = Color.Yellow
        colour_update()
    End Sub
    Private Sub Label11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label11.Click
        save_default("Colourback " & sLogon, Color.ForestGreen.ToArgb.ToString)
        lchosenbackcolour = Color.ForestGreen
        save_default("Colourfore " & sLogon, Color.Yellow.ToArgb.ToString)
        lchosenforecolour = Color.Yellow
        colour_update()
    End Sub
    Private Sub PictureBox7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        save_default("Colourback " & sLogon, Color.CornflowerBlue.ToArgb.ToString)
        lchosenbackcolour = Color.CornflowerBlue
        save_default("Colourfore " & sLogon, Color.Black.ToArgb.ToString)
        lchosenforecolour = Color.Black
        colour_update()
    End Sub
    Private Sub Label14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label14.Click
        save_default("Colourback " & sLogon, Color.CornflowerBlue.ToArgb.ToString)
        lchosenbackcolour = Color.CornflowerBlue
        save_default("Colourfore " & sLogon, Color.Black.ToArgb.ToString)
        lchosenforecolour = Color.Black
        colour_update()
    End Sub
    Private Sub PictureBox8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        save_default("Colourback " & sLogon, Color.BlueViolet.ToArgb.ToString)
        lchosenbackcolour = Color.BlueViolet
        save_default("Colourfore " & sLogon, Color.White.ToArgb.ToString)
        lchosenforecolour = Color.White
        colour_update()
    End Sub
    Private Sub Label13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label13.Click
        save_default("Colourback " & sLogon, Color.BlueViolet.ToArgb.ToString)
        lchosenbackcolour = Color.BlueViolet
        save_default("Colourfore " & sLogon, Color.White.ToArgb.ToString)
        lchosenforecolour = Color.White
        colour_update()
    End Sub
    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        save_default("Colourback " & sLogon, System.Drawing.SystemColors.ButtonFace.ToArgb.ToString)
        lchosenbackcolour = System.Drawing.SystemColors.ButtonFace
        save_default("Colourfore " & sLogon, System.Drawing.SystemColors.InfoText.ToArgb.ToString)
        lchosenforecolour = System.Drawing.SystemColors.InfoText
        colour_update()
    End Sub
    Private Sub Label12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.Click
        save_default("Colourback " & sLogon, System.Drawing.SystemColors.ButtonFace.ToArgb.ToString)
        lchosenbackcolour = System.Drawing.SystemColors.ButtonFace
        save_default("Colourfore " & sLogon, System.Drawing.SystemColors.InfoText.ToArgb.ToString)
        lchosenforecolour = System.Drawing.SystemColors.InfoText
        colour_update()
    End Sub
    ''' <summary>
    ''' Applies the two chosen colours to this form's visible parts and to Panel1 on the main form
    ''' through its default instance, then refreshes that form. TabPage1 only receives the
    ''' background colour.
    ''' </summary>
    Private Sub colour_update()
        Me.BackColor = lchosenbackcolour
        TabPage1.BackColor = lchosenbackcolour
        TabPage1.BackColor = lchosenbackcolour
        TabPage2.BackColor = lchosenbackcolour
        TabPage2.ForeColor = lchosenforecolour
        TabPage3.BackColor = lchosenbackcolour
        TabPage3.ForeColor = lchosenforecolour
        Label7.ForeColor = lchosenforecolour
        Label7.BackColor = lchosenbackcolour
        picPalette1.BackColor = lchosenbackcolour
        frmFIMain.Panel1.BackColor = lchosenbackcolour
        frmFIMain.Refresh()
    End Sub

    ''' <summary>
    ''' A custom background is saved and shown on the palette and sample label, but colour_update is
    ''' not called, so the rest of the form keeps its old colour until a preset is picked.
    ''' </summary>
    Private Sub cmdBackcolour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackcolour.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            picPalette1.BackColor = ColorDialog1.Color
            Label7.BackColor = ColorDialog1.Color
            lchosenbackcolour = ColorDialog1.Color
            save_default("Colourback " & sLogon, ColorDialog1.Color.ToArgb.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Wired to cmdForecolour despite its name; saves and previews a custom text colour the same
    ''' way.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForecolour.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            picPalette1.ForeColor = ColorDialog1.Color
            lchosenforecolour = ColorDialog1.Color
            save_default("Colourfore " & sLogon, ColorDialog1.Color.ToArgb.ToString)
            Label7.ForeColor = lchosenforecolour
        End If
    End Sub

    ''' <summary>
    ''' Shows fixed instructions for producing a student export file and placing it in the \fi
    ''' directory; nothing is read or saved here.
    ''' </summary>
    Private Sub Button1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox("KAMAR software has the ability to generate an export file titled 'Selbetor.csv'." & Chr(13) & _
        "Use KAMAR to make this file and copy it to your \fi directory." & Chr(13) & _
        "The students in this file may then be imported into Future Indicative." & Chr(13) & Chr(13) & _
        "Instructions received from Kamar are : " & Chr(13) & Chr(13) & _
        "From the main menu select 'Printing'" & Chr(13) & _
        "Select 'External Programs'" & Chr(13) & _
        "Select 'Selbetor.csv'" & Chr(13) & _
        "Select 'Search for Students'" & Chr(13) & _
        "Select 'Find'" & Chr(13) & _
        "Select 'Continue'" & Chr(13) & _
        "Save the file into your \fi directory.")


    End Sub
    ''' <summary>
    ''' Loads the stored email and provider before showing the tab, so the LostFocus handlers below
    ''' write back what the user sees.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        txtEmail.Text = get_default("School email address")
        txtProvider.Text = get_default("Provider")
        tabConfig.SelectedIndex = 4
    End Sub

    Private Sub TabPage5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage5.Click

    End Sub

    Private Sub txtProvider_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProvider.LostFocus
        ' Saves on every loss of focus, whether or not the text changed.
        save_default("Provider", txtProvider.Text)
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProvider.TextChanged

    End Sub

    Private Sub txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.LostFocus
        save_default("School email address", txtEmail.Text)
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' The handler does not test Checked, so it also runs when this button is cleared; the
        ' stored value is whichever of the three radio handlers runs last.
        save_default("Schedule display", "Week")
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        save_default("Schedule display", "Day")
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        save_default("Schedule display", "Month")
    End Sub

    Private Sub vsfSched_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles vsfSched.Click

    End Sub

    ''' <summary>
    ''' Flattens the seven day columns into one setting per column, keyed by the header text plus "
    ''' times". Blank cells are skipped, so gaps close up: a column headed "Monday" with "9:00" in
    ''' row 1 and "10:30" in row 5 saves "Monday times" = "9:00|10:30|". A column with no entries
    ''' saves an empty string.
    ''' </summary>
    Private Sub vsfSched_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsfSched.Leave
        Dim r, c As Integer
        For c = 1 To 7
            Dim sTimes As String = ""
            For r = 1 To 47
                If vsfSched.Cell(r, c).Text <> "" Then sTimes &= vsfSched.Cell(r, c).Text & "|"
            Next r
            save_default(vsfSched.Cell(0, c).Text & " times", sTimes)
        Next c
    End Sub

    ''' <summary>
    ''' Right-clicking a day column edits its list of times in place. On a blank cell with an entry
    ''' somewhere below, the cells below move up one row to close the gap. Otherwise a blank is
    ''' inserted at the clicked row by pushing rows down, and whatever was in row 47 is lost. Row 0
    ''' (headers) and row 47 are excluded from both edits.
    ''' </summary>
    Private Sub vsfSched_MouseDown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsfSched.MouseDown
        Dim r, c, iRow, iCol As Integer
        Dim bCheck As Boolean
        iRow = vsfSched.MouseRow
        iCol = vsfSched.MouseCol
        If iCol > 0 Then
            If iRow > -1 Then
                If e.Button <> 1 Then
                    If e.Button = MouseButtons.Right Then
                        If iRow > 0 And iRow < 47 Then
                            If Trim(vsfSched.Cell(iRow, iCol).Text) = "" Then
                                'Determine if anything in column below
                                bCheck = False
                                ' Looks for any non-blank cell below the clicked one; only then is
                                ' shifting up meaningful.
                                For r = iRow + 1 To 47
                                    If Trim(vsfSched.Cell(r, iCol).Text) <> "" Then
                                        bCheck = True
                                        Exit For
                                    End If
                                Next r
                                If bCheck = True Then
                                    ' Copies each cell from the row beneath, from the clicked row
                                    ' down to 46, then blanks the last row so the list ends one
                                    ' shorter.
                                    For r = iRow To 46
                                        vsfSched.Cell(r, iCol).Text = vsfSched.Cell(r + 1, iCol).Text
                                        If r = iRow Then
                                            Dim sDataout As String = vsfSched.Cell(r, iCol).Text
                                        End If
                                    Next r
                                    vsfSched.Cell(47, iCol).Text = ""
                                End If
                            End If
                        End If
                        ' Also reached when the clicked cell was not blank, because bCheck is only
                        ' set in the blank-cell branch.
                        If bCheck = False Then
                            If iRow > 0 And iRow < 47 Then
                                ' Walks upward from the bottom so each cell is copied before it is
                                ' overwritten; the clicked row is then blanked.
                                For r = 47 To iRow Step -1
                                    vsfSched.Cell(r, iCol).Text = vsfSched.Cell(r - 1, iCol).Text
                                Next r
                                vsfSched.Cell(iRow, iCol).Text = ""
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the subject-to-codes table. Hidden column 0 keeps row numbering out of view, and
    ''' twenty spare rows at the end leave room for new subjects.
    ''' </summary>
    Private Sub cmdOptcodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOptcodes.Click
        Dim I As Integer
        Dim sEntry As String
        Dim sSubject, sCodes, sCodes2 As String

        With grdCodes
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 3
            .Column(0).Width = 0
            .Column(1).Width = 220
            .Column(2).Width = 400
            .ExtendLastCol = True
            .Cell(0, 1).Text = "Subject"
            .Cell(0, 2).Text = "Codes"
            .Rows = 1
            .DisplayFocusRect = False

            sCodes2 = get_default("Subject codes")
            ' Any stored value shorter than 50 characters, including an empty one, is replaced by
            ' the built-in subject list.
            If Len(sCodes2) < 50 Then
                sCodes2 = "Accounting|11AC,12AC,13AC,~Agriculture|~Horticulture|~Art|" & _
                    "~Biology|BIO222,~Business Studies|~Chemistry|~Classical Studies|" & _
                    "~Computer Studies|~Design Technology|~Drama|~Economics|~English|" & _
                    "~French|~Geography|~German|~Graphics and Design|~Health|" & _
                    "~History|~Home Economics|~Human Biology|~Japanese|~Legal Studies|" & _
                    "~Mathematics|11MAT,12MAT,13MAT,~Media Studies|~Music|~Photography|" & _
                    "~Physical Education|~Physics|~Science|~Social Studies|~Spanish|~Textiles|" & _
                    "~Clothing and Design|~Te Reo Māori|~Typing|~Information Management|~"
            End If
            ' Entries are separated by "~" and each is "Subject|codes," with a trailing comma. For
            ' "Mathematics|11MAT,12MAT,13MAT,~" the subject cell gets "Mathematics" and the codes
            ' cell "11MAT,12MAT,13MAT". Text after the last "~" is ignored.
            If sCodes2 <> "" Then
                I = InStr(sCodes2, "~")
                While I > 0
                    .Rows = .Rows + 1
                    sEntry = sLeft(sCodes2, I - 1)
                    sCodes2 = sRight(sCodes2, Len(sCodes2) - I)
                    I = InStr(sEntry, "|")
                    If I > 0 Then
                        .Cell(.Rows - 1, 1).Text = sLeft(sEntry, I - 1)
                        ' A codes part of just "," is how an empty code list is stored, so the
                        ' codes cell is left blank.
                        If sRight(sEntry, Len(sEntry) - I) <> "," Then
                            sCodes = sRight(sEntry, Len(sEntry) - I)
                            If sRight(sCodes, 1) = "," Then sCodes = sLeft(sCodes, Len(sCodes) - 1)
                            .Cell(.Rows - 1, 2).Text = sCodes
                        End If
                        I = InStr(sCodes2, "~")
                    End If
                End While
            End If
            .Rows = .Rows + 20
        End With
        tabConfig.SelectedIndex = 5
    End Sub

    Private Sub grdCodes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCodes.Leave
        Dim I As Integer
        Dim sCodes2 As String = ""
        With grdCodes
            ' Rebuilds the same "Subject|codes,~" string that cmdOptcodes_Click parses, skipping
            ' rows whose subject is blank. A blank codes cell gets a lone comma written into the
            ' grid, which loads back as empty.
            For I = 1 To .Rows - 1
                If Trim(.Cell(I, 1).Text) <> "" Then
                    sCodes2 &= .Cell(I, 1).Text & "|"
                    If sRight(.Cell(I, 2).Text, 1) <> "," Then
                        .Cell(I, 2).Text &= ","
                    End If
                    sCodes2 &= .Cell(I, 2).Text & "~"
                End If
            Next I
        End With
        ' If every row is blank the saved value is empty, and the next load falls back to the
        ' built-in list.
        save_default("Subject codes", sCodes2)
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Boolean.ToString writes "True" or "False", which Button4_Click compares as text.
        save_default("Interests buttons", CheckBox1.Checked.ToString)
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        save_default("Skills buttons", CheckBox2.Checked.ToString)
    End Sub
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        save_default("Favsubs buttons", CheckBox3.Checked.ToString)
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        save_default("Bestsubs buttons", CheckBox4.Checked.ToString)
    End Sub
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        save_default("Qualities buttons", CheckBox5.Checked.ToString)
    End Sub
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        save_default("Values buttons", CheckBox6.Checked.ToString)
    End Sub
    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        save_default("Ideas buttons", CheckBox7.Checked.ToString)
    End Sub

    ''' <summary>
    ''' Restores the seven display-option check boxes. A missing setting defaults to "True" except
    ''' for the values option, which defaults to "False".
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim sSetting As String = ""
        sSetting = get_default("Interests buttons")
        If sSetting = "" Then sSetting = "True"
        ' Checked is only ever set to True here; a stored "False" leaves the box as it is. Setting
        ' it raises CheckedChanged when the value changes, which writes the setting back.
        If sSetting = "True" Then CheckBox1.Checked = True
        sSetting = ""
        sSetting = get_default("Skills buttons")
        If sSetting = "" Then sSetting = "True"
        If sSetting = "True" Then CheckBox2.Checked = True
        sSetting = ""
        sSetting = get_default("Favsubs buttons")
        If sSetting = "" Then sSetting = "True"
        If sSetting = "True" Then CheckBox3.Checked = True
        sSetting = ""
        sSetting = get_default("Bestsubs buttons")
        If sSetting = "" Then sSetting = "True"
        If sSetting = "True" Then CheckBox4.Checked = True
        sSetting = ""
        sSetting = get_default("Qualities buttons")
        If sSetting = "" Then sSetting = "True"
        If sSetting = "True" Then CheckBox5.Checked = True
        sSetting = ""
        sSetting = get_default("Values buttons")
        If sSetting = "" Then sSetting = "False"
        If sSetting = "True" Then CheckBox6.Checked = True
        sSetting = ""
        sSetting = get_default("Ideas buttons")
        If sSetting = "" Then sSetting = "True"
        If sSetting = "True" Then CheckBox7.Checked = True
        tabConfig.SelectedIndex = 6
    End Sub

    Private Sub cmdUsers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUsers.Click
        ' The 23rd character of the rights string controls access to user editing; "2" blocks it.
        If Mid(sRights, 23, 1) = "2" Then
            MsgBox("Your rights do not allow you to adjust users details")
        Else
            load_users()
            tabConfig.SelectedIndex = 0
        End If
        ' The staff list is shown or hidden independently of the rights check above, based only on
        ' whether a staff database folder is set.
        If sCMPath <> "" And sCMPath <> "Not using MUSAC" Then
            load_musac_staff()
            lblStaff.Visible = True
            grdStaff.Visible = True
            pnlPasswords.Visible = True
        Else
            lblStaff.Visible = False
            grdStaff.Visible = False
            pnlPasswords.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the staff grid from staff.mdb in the configured folder, sorted by surname then first
    ''' names. Columns 5 and 6 are hidden.
    ''' </summary>
    Private Sub load_musac_staff()
        Dim I As Integer
        Dim iResults As Integer
        Dim oData As OleDbDataAdapter
        Dim iResultsCommand As OleDbConnection
        Dim sFilepath As String
        Dim dtMusacStaff As DataTable

        With grdStaff
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 7
            .Column(0).Width = 0
            .Column(1).Width = 80
            .Column(2).Width = 80
            .Column(3).Width = 60
            .Column(4).Width = 60
            .Column(5).Width = 0
            .Column(6).Width = 0

            .Cell(0, 1).Text = "Family name"
            .Cell(0, 2).Text = "First names"
            .Cell(0, 3).Text = "Entry code"
            .Cell(0, 4).Text = "Password"
            .Cell(0, 5).Text = "Entry code - hold"
            .Cell(0, 6).Text = "Password - hold"
            .Rows = 1
            sFilepath = sCMPath & "\staff.mdb"

            ' Uses the Jet OLE DB provider with a database password. The connection is not opened
            ' here; the data adapter opens and closes it around Fill.
            iResultsCommand = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & sFilepath & ";Jet OLEDB:Database Password=DATABASE_PASSWORD")
            sMUSACSQL = "SELECT [Teachersurname],[Teacherfirstnames],[Entry_code] from [Teachers] order by [Teachersurname],[Teacherfirstnames]"
            MUSACCommand = New OleDbCommand(sMUSACSQL, iResultsCommand)
            MUSACCommand.CommandType = CommandType.Text
            oData = New OleDbDataAdapter
            oData.SelectCommand = MUSACCommand
            dtMusacStaff = New DataTable
            oData.Fill(dtMusacStaff)

            If dtMusacStaff.Rows.Count > 0 Then
                For I = 0 To dtMusacStaff.Rows.Count - 1
                    .Rows = .Rows + 1
                    ' Prefixing "" turns a DBNull field into an empty string instead of raising an
                    ' error.
                    .Cell(.Rows - 1, 1).Text = "" & dtMusacStaff.Rows(I).Item(0)
                    .Cell(.Rows - 1, 2).Text = "" & dtMusacStaff.Rows(I).Item(1)
                    .Cell(.Rows - 1, 3).Text = "" & dtMusacStaff.Rows(I).Item(2)
                    ' The password and both hidden hold columns all start as copies of the entry
                    ' code.
                    .Cell(.Rows - 1, 4).Text = "" & dtMusacStaff.Rows(I).Item(2)
                    .Cell(.Rows - 1, 5).Text = "" & dtMusacStaff.Rows(I).Item(2)
                    .Cell(.Rows - 1, 6).Text = "" & dtMusacStaff.Rows(I).Item(2)
                Next I
            End If

            dtMusacStaff.Dispose()
            oData.Dispose()
            MUSACCommand.Dispose()
            iResultsCommand.Close()
            iResultsCommand.Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Loads the Users table into grdUsers through WDABase, which needs the call order shown: open,
    ''' set SQL, build the command, build the adapter, then fill.
    ''' </summary>
    Private Sub load_users()
        Dim I, iRow As Integer
        setup_grdUsers()
        grdUsers.Rows = 1
        clear_user()
        Dim oWDA As New WDABase
        Dim oData As DataTable
        oWDA.OpenConnection()
        oWDA.SQL = "Select * from [Users] order by [User_name]"
        oWDA.InitialiseCommand()
        oWDA.InitialiseDataAdapter()
        oData = New DataTable
        oWDA.FillDataTable(oData)

        If oData.Rows.Count > 0 Then
            For I = 0 To oData.Rows.Count - 1
                ' Fields are read by position because the query is "Select *", so this depends on
                ' the table's column order. Rows with a blank fifth field are left out of the
                ' grid.
                If Trim("" & oData.Rows(I).Item(4)) <> "" Then
                    iRow = iRow + 1
                    ' The grid starts with only its header row and grows by one row per user
                    ' shown, keeping rows dense even when records are skipped.
                    If iRow + 1 > grdUsers.Rows Then grdUsers.Rows = grdUsers.Rows + 1
                    grdUsers.Cell(iRow, 0).Text = oData.Rows(I).Item(0).ToString
                    grdUsers.Cell(iRow, 1).Text = "" & oData.Rows(I).Item(1)
                    grdUsers.Cell(iRow, 2).Text = "" & oData.Rows(I).Item(2)
                    grdUsers.Cell(iRow, 3).Text = "" & oData.Rows(I).Item(3)
                    grdUsers.Cell(iRow, 4).Text = "" & oData.Rows(I).Item(4)
                End If
            Next I
        End If

        oData.Dispose()
        oWDA.Dispose()

    End Sub
    Private Sub setup_grdUsers()
        With Me.grdUsers
            ' Only the user-name column is visible; record ID, entry code, password and rights
            ' stay in zero-width columns for code that reads the grid.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 5
            .Column(0).Width = 0
            .Column(1).Width = 0
            .Column(2).Width = 0
            .Column(3).Width = 0
            .Column(4).Width = 100
            .Cell(0, 0).Text = "RecordID"
            .Cell(0, 1).Text = "Entry code"
            .Cell(0, 2).Text = "Password"
            .Cell(0, 3).Text = "Rights"
            .Cell(0, 4).Text = "User name"
            .ExtendLastCol = True
            .DisplayFocusRect = False
        End With
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Clears the user fields and puts the cursor in the name box, ready for a new entry.
        clear_user()
        txtName.Focus()

    End Sub
End Class
