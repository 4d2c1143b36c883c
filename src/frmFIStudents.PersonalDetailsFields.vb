' Keeps the student editor's personal-detail fields and the shared sDetails array in step with one
' student record. GotFocus handlers store a field's starting text in sdatain. KeyDown handlers
' move focus up or down a fixed field order. LostFocus handlers copy the text into the field's
' fixed sDetails slot and ask a WDABase instance to save that field together with the SMS number;
' other fields refuse to save, and are blanked, while the family name is empty. clear_student
' resets the form's controls, lStudentrec and sDetails, while fill_sdetails rebuilds sDetails from
' the controls in one pass.
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds sDetails from scratch, so any slot not assigned below (for example 3, 7, 8, 12, or
    ''' the group at 201) is Nothing afterwards, even if a LostFocus handler had set it earlier.
    ''' </summary>
    Private Sub fill_sdetails()
        sDetails = Nothing
        ' ReDim with 202 gives 203 slots, indexes 0 through 202; the slot numbers are fixed
        ' positions that the LostFocus handlers also write to, so a slot must mean the same field
        ' in both places.
        ReDim sDetails(202)

        'Fill in from the on screen controls
        sDetails(0) = lStudentrec
        ' Slot 1 holds the SMS number, taken here from the label that txtFamilyname_LostFocus
        ' fills from get_smsnumber.
        sDetails(1) = lblSMSNumber.Text
        sDetails(2) = txtFamilyname.Text
        sDetails(4) = txtPreferredname.Text
        sDetails(5) = txtFirstnames.Text
        sDetails(6) = txtClass.Text
        ' Year is slot 9 and class slot 6, the same slots txtYear_LostFocus and txtClass_LostFocus
        ' write.
        sDetails(9) = txtYear.Text
        sDetails(10) = cmbGender.Text
        sDetails(11) = cmbEthnicity.Text
        sDetails(13) = txtDOB.Text
        sDetails(14) = txtNSID.Text
        sDetails(15) = txtHomephone.Text
        sDetails(16) = txtCellphone.Text
        sDetails(17) = txtEmail.Text
        sDetails(18) = txtAddress1.Text
        sDetails(19) = txtAddress2.Text
        sDetails(20) = txtAddress3.Text
        sDetails(21) = txtAddress4.Text
        sDetails(22) = txtPostcode.Text
        sDetails(23) = txtLogon.Text
        ' Slot 24 is read from lblPassword, not from txtPassword.
        sDetails(24) = lblPassword.Text
        sDetails(51) = rtbGeneralNotes.Text
        '*****************************New Students Styles*******************************
        sDetails(65) = txtQualities7.Text
        ' Each year block keeps qualities and ideas four slots apart, and the blocks sit nine
        ' apart: year 7 uses 65 and 69, year 8 uses 74 and 78, up to year 13 at 119 and 123; year
        ' 14 breaks the step and uses 135 and 139.
        sDetails(69) = txtIdeas7.Text

        sDetails(74) = txtQualities8.Text
        sDetails(78) = txtIdeas8.Text

        sDetails(83) = txtQualities9.Text
        sDetails(87) = txtIdeas9.Text

        sDetails(92) = txtQualities10.Text
        sDetails(96) = txtIdeas10.Text

        sDetails(101) = txtQualities11.Text
        sDetails(105) = txtIdeas11.Text

        sDetails(110) = txtQualities12.Text
        sDetails(114) = txtIdeas12.Text

        sDetails(119) = txtQualities13.Text
        sDetails(123) = txtIdeas13.Text

        sDetails(135) = txtQualities14.Text
        sDetails(139) = txtIdeas14.Text

        ' The mailing field goes to slot 25, between the logon slots (23, 24) and the caregiver
        ' phone slots (26 onward); where it appears in the code order makes no difference.
        sDetails(25) = txtMailto.Text

        '1st Caregiver
        sDetails(167) = txtCG1Name.Text
        ' Caregiver names and address lines sit high in the array (167 to 176), while caregiver
        ' phones and emails use the low slots 26 to 33.
        sDetails(168) = txtCG1Add1.Text
        sDetails(169) = txtCG1Add2.Text
        sDetails(170) = txtCG1Add3.Text
        sDetails(171) = txtCG1Add4.Text
        sDetails(26) = txtCG1Hphone.Text
        sDetails(27) = txtCG1Wphone.Text
        sDetails(28) = txtCG1Cphone.Text
        sDetails(29) = txtCG1Email.Text


        '2nd Caregiver
        sDetails(172) = txtCG2Name.Text
        sDetails(173) = txtCG2Add1.Text
        sDetails(174) = txtCG2Add2.Text
        sDetails(175) = txtCG2Add3.Text
        sDetails(176) = txtCG2Add4.Text
        sDetails(30) = txtCG2Hphone.Text
        sDetails(31) = txtCG2Wphone.Text
        sDetails(32) = txtCG2Cphone.Text
        sDetails(33) = txtCG2Email.Text

    End Sub
    ''' <summary>
    ''' Fills llist with the items of a |-delimited string by repeatedly cutting off the text before
    ''' the first | and keeping the rest. An item is added only when a | follows it: "red|blue|"
    ''' adds red and blue, while "red|blue" adds only red. An empty string, or one with no |, leaves
    ''' the list empty, and two delimiters in a row add an empty item.
    ''' </summary>
    Private Sub fill_list(ByVal llist As ListBox, ByVal sList As String)
        Dim p As Integer
        Dim sList_old As String
        llist.Items.Clear()
        'Put values in list box from the | delimited string
        'first find the first delimiter
        sList_old = sList
        p = InStr(sList_old, "|")
        Do While p > 0
            llist.Items.Add(sLeft(sList_old, p - 1))
            ' Keeps everything after the delimiter: for "red|blue|" with p = 4, it keeps 9 - 4 = 5
            ' characters, giving "blue|".
            sList_old = sRight(sList_old, Len(sList_old) - p)
            p = InStr(sList_old, "|")
        Loop
    End Sub
    ''' <summary>
    ''' Returns the form to a blank state with no student loaded. It empties the personal,
    ''' caregiver, year and notes controls, drops the record id and photo, disables the section
    ''' buttons and hides the delete, export and navigation buttons.
    ''' </summary>
    Private Sub clear_student()
        ' bLoading stays True for the whole reset and goes back to False only after the grid-setup
        ' routines have run.
        bLoading = True
        sDetails = Nothing
        ' A fresh 203-slot array of Nothing, so no values from the previous student remain in it.
        ReDim sDetails(202)
        txtFamilyname.Text = ""
        txtFirstnames.Text = ""
        txtPreferredname.Text = ""
        txtNSID.Text = ""
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtAddress3.Text = ""
        txtAddress4.Text = ""
        txtPostcode.Text = ""
        txtHomephone.Text = ""
        txtCellphone.Text = ""
        cmbEthnicity.Text = ""
        txtClass.Text = ""
        txtGroup.Text = ""
        txtYear.Text = ""
        cmbGender.Text = ""
        txtDOB.Text = ""
        txtEmail.Text = ""

        txtMailto.Text = ""
        '1st caregiver
        txtCG1Name.Text = ""
        txtCG1Add1.Text = ""
        txtCG1Add2.Text = ""
        txtCG1Add3.Text = ""
        txtCG1Add4.Text = ""
        txtCG1Hphone.Text = ""
        txtCG1Wphone.Text = ""
        txtCG1Cphone.Text = ""
        txtCG1Email.Text = ""
        txtCG1Relationship.Text = ""

        '2nd caregiver
        txtCG2Name.Text = ""
        txtCG2Add1.Text = ""
        txtCG2Add2.Text = ""
        txtCG2Add3.Text = ""
        txtCG2Add4.Text = ""
        txtCG2Hphone.Text = ""
        txtCG2Wphone.Text = ""

        txtCG2Cphone.Text = ""
        txtCG2Email.Text = ""
        txtCG2Relationship.Text = ""


        txtLogon.Text = ""
        txtPassword.Text = ""
        lblPassword.Text = ""
        lblSMSNumber.Text = ""
        rtbGeneralNotes.Text = ""
        rtbSensitive.Text = ""
        rtbNotes.Text = ""
        ' With the record id back at 0, the next save from a LostFocus handler substitutes -999
        ' before calling save_student.
        lStudentrec = 0

        sStudentname = ""
        ' copyover asks its question again for each student.
        j = False
        h = False
        txtDest7.Text = ""
        txtDest8.Text = ""
        txtDest9.Text = ""
        txtDest10.Text = ""
        txtDest11.Text = ""
        txtDest12.Text = ""
        txtDest13.Text = ""
        txtDest14.Text = ""

        'Lock tabs
        cmdYear7.Enabled = False
        cmdYear8.Enabled = False
        cmdYear9.Enabled = False
        cmdYear10.Enabled = False
        cmdYear11.Enabled = False
        cmdYear12.Enabled = False
        cmdYear13.Enabled = False
        cmdYear14.Enabled = False
        cmdAllyears.Enabled = False
        cmdNotes.Enabled = False
        cmdCaregivers.Enabled = False
        cmdSubjects.Enabled = False
        cmdStandards.Enabled = False
        cmdSensitive.Enabled = False
        cmdAppointments.Enabled = False
        cmdEvents.Enabled = False
        cmdWork.Enabled = False
        cmdDestination.Enabled = False
        cmdPhotos.Enabled = False

        'clear years
        lstBestsubs7.Items.Clear()
        lstFavsubs7.Items.Clear()
        lstInterests7.Items.Clear()
        lstSkills7.Items.Clear()
        txtIdeas7.Text = ""
        txtQualities7.Text = ""
        lstValues7.Items.Clear()
        lstBestsubs8.Items.Clear()
        lstFavsubs8.Items.Clear()
        lstInterests8.Items.Clear()
        lstSkills8.Items.Clear()
        txtIdeas8.Text = ""
        txtQualities8.Text = ""
        lstValues8.Items.Clear()
        lstBestsubs9.Items.Clear()
        lstFavsubs9.Items.Clear()
        lstInterests9.Items.Clear()
        lstSkills9.Items.Clear()
        txtIdeas9.Text = ""
        txtQualities9.Text = ""
        lstValues9.Items.Clear()
        lstBestsubs10.Items.Clear()
        lstFavsubs10.Items.Clear()
        lstInterests10.Items.Clear()
        lstSkills10.Items.Clear()
        txtIdeas10.Text = ""
        txtQualities10.Text = ""
        lstValues10.Items.Clear()
        lstBestsubs11.Items.Clear()
        lstFavsubs11.Items.Clear()
        lstInterests11.Items.Clear()
        lstSkills11.Items.Clear()
        txtIdeas11.Text = ""
        txtQualities11.Text = ""
        lstValues11.Items.Clear()
        lstBestsubs12.Items.Clear()
        lstFavsubs12.Items.Clear()
        lstInterests12.Items.Clear()
        lstSkills12.Items.Clear()
        txtIdeas12.Text = ""
        txtQualities12.Text = ""
        lstValues12.Items.Clear()
        lstBestsubs13.Items.Clear()
        lstFavsubs13.Items.Clear()
        lstInterests13.Items.Clear()
        lstSkills13.Items.Clear()
        txtIdeas13.Text = ""
        txtQualities13.Text = ""
        lstvalues13.Items.Clear()
        lstBestsubs14.Items.Clear()
        lstFavsubs14.Items.Clear()
        lstInterests14.Items.Clear()
        lstSkills14.Items.Clear()
        txtIdeas14.Text = ""
        txtQualities14.Text = ""
        lstValues14.Items.Clear()
        ' The old image is taken first and detached from the PictureBox before it is disposed, so
        ' the box never holds a disposed image it might try to paint.
        Dim oOldImage As Image = PictureBox3.Image
        PictureBox3.Image = Nothing
        If oOldImage IsNot Nothing Then oOldImage.Dispose()
        sPhotograph = ""
        chkRights.Checked = False
        txtDateleft.Text = ""
        cmbDestination.Text = ""
        rtbContact.Text = ""
        txtMedical.Text = ""
        txtDoctor.Text = ""
        txtDocphone.Text = ""
        setup_grdEvents()
        setup_grdStar()
        setup_grdGateway()
        setup_grdwork()
        setup_grdoptions()
        setup_sub_achievements()
        setup_employments()
        setup_grdUnits()
        txtChangeddata.Text = ""
        bLoading = False
        cmdDelete.Visible = False
        cmdExport4CV.Visible = False
        cmdBack.Visible = False
        cmdNext.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles Panel1 between a collapsed width equal to PictureBox1's width and an expanded width
    ''' of 300. On expanding, the look-up box is emptied and focused, so typing starts a fresh
    ''' search in the student grid.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim n As Integer
        ' The current tab index is saved so the user is returned to the same tab after TabPage14
        ' is briefly selected.
        n = TabControl1.SelectedIndex
        If Panel1.Width = PictureBox1.Width Then
            Panel1.Width = 300
            txtlook.Text = ""
            txtlook.Focus()
        Else
            Panel1.Width = PictureBox1.Width
        End If
        TabControl1.SelectedTab = TabPage14
        TabControl1.SelectedIndex = n
        vsfStudents.LeftCol = 0
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

    End Sub

    ''' <summary>
    ''' Runs on every keystroke in txtlook. It scans rows 1 to Rows - 1 in order and stops at the
    ''' first match; when nothing matches, the grid stays where it was.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlook.TextChanged
        Dim HighRow As Integer
        Dim LowRow As Integer
        Dim r As Integer
        'If the text is changed by the program, exit
        If bUpdating Then
            Exit Sub
        End If

        ' An empty box ends the search, so deleting all the text leaves the grid at its last
        ' position.
        If Len(txtlook.Text) = 0 Then
            Exit Sub
        End If

        'Search for the row
        LowRow = 1
        HighRow = vsfStudents.Rows - 1
        ' The grid scrolls to the first row whose column 2 starts with the typed text, compared
        ' without regard to case.
        For r = 1 To HighRow
            ' Len(txtlook.Text) sets how many leading characters are compared: typing three
            ' letters compares the first three characters of each row's column 2.
            If UCase(sLeft(vsfStudents.Cell(r, 2).Text, Len(txtlook.Text))) = UCase(txtlook.Text) Then
                ' Places the match up to eight rows below the top. A match at row 20 gives TopRow
                ' 12, while a match at row 3 gives Math.Max(1, -5) = 1, so TopRow never drops
                ' below 1.
                vsfStudents.TopRow = Math.Max(1, r - 8)
                vsfStudents.LeftCol = 0
                Exit For
            End If
        Next r

    End Sub

    ''' <summary>
    ''' Opens the search dialog modally. The chosen student is loaded only when the dialog returns a
    ''' positive record id that differs from the one already shown; a zero or negative id, or the
    ''' same id, leaves the screen as it was.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim rec As Long
        ' The current id is kept so that choosing the same student again does not redisplay it.
        rec = lStudentrec
        frmFISearch.ShowDialog()
        If frmFISearch.lRecid > 0 Then lStudentrec = frmFISearch.lRecid
        If lStudentrec > 0 And lStudentrec <> rec Then
            display_student()
            check_changed_data()
        End If
        ' The dialog is closed and disposed only after lRecid has been read from it.
        frmFISearch.Close() : frmFISearch.Dispose()

    End Sub

    Private Sub txtFamilyname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFamilyname.GotFocus

        ' sdatain keeps the family name as it was on entry; txtFamilyname_LostFocus compares
        ' against it to decide whether to reload the student list.
        sdatain = txtFamilyname.Text


    End Sub

    Private Sub txtFamilyname_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFamilyname.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtFirstnames.Focus()
            ' SuppressKeyPress stops the key from reaching the control itself, so Enter adds
            ' nothing to the box and, in the gender and ethnicity combo boxes, the arrows do not
            ' change the selected item.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtFirstnames_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstnames.GotFocus
        ' Only family name, first names and year compare against sdatain on LostFocus; the other
        ' GotFocus handlers record it the same way.
        sdatain = txtFirstnames.Text
    End Sub
    Private Sub txtFirstnames_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFirstnames.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtPreferredname.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtFamilyname.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Preferred name has no GotFocus handler, so while it has focus sdatain still holds the value
    ''' recorded by the previous field.
    ''' </summary>
    Private Sub txtPreferredname_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPreferredname.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtNSID.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtFirstnames.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtNSID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNSID.GotFocus

        sdatain = txtNSID.Text
    End Sub

    Private Sub txtNSID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNSID.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtYear.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtPreferredname.Focus()
            e.SuppressKeyPress = True

        End If
    End Sub

    Private Sub txtYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.GotFocus
        sdatain = txtYear.Text
    End Sub

    Private Sub txtYear_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtYear.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtClass.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtNSID.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtClass_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClass.GotFocus
        sdatain = txtClass.Text
    End Sub

    Private Sub txtGroup_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroup.GotFocus
        sdatain = txtGroup.Text
    End Sub

    Private Sub txtClass_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClass.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtGroup.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtYear.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Group sits between class and gender in the keyboard order; fill_sdetails does not copy it,
    ''' and only its LostFocus handler writes it, to slot 201.
    ''' </summary>
    Private Sub txtGroup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGroup.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            cmbGender.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtClass.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub cmbGender_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbGender.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtDOB.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtGroup.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtDOB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDOB.GotFocus
        sdatain = txtDOB.Text
    End Sub

    Private Sub txtDOB_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDOB.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            cmbEthnicity.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            cmbGender.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub cmbEthnicity_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbEthnicity.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtAddress1.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtDOB.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtAddress1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.GotFocus
        sdatain = txtAddress1.Text
    End Sub

    Private Sub txtAddress2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.GotFocus
        sdatain = txtAddress1.Text
    End Sub

    Private Sub txtAddress3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress3.GotFocus
        sdatain = txtAddress1.Text
    End Sub

    Private Sub txtAddress4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress4.GotFocus
        sdatain = txtAddress1.Text
    End Sub

    Private Sub txtAddress1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtAddress2.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            cmbEthnicity.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtAddress2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress2.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtAddress3.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtAddress1.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtAddress3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtAddress4.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtAddress2.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtAddress4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress4.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtPostcode.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtAddress3.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtPostcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostcode.GotFocus
        sdatain = txtPostcode.Text
    End Sub

    Private Sub txtPostcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPostcode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtHomephone.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtAddress4.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtHomephone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHomephone.GotFocus
        sdatain = txtHomephone.Text
    End Sub

    Private Sub txtHomephone_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHomephone.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtCellphone.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtPostcode.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtCellphone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCellphone.GotFocus
        sdatain = txtCellphone.Text
    End Sub

    Private Sub txtCellphone_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCellphone.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtEmail.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtHomephone.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        sdatain = txtEmail.Text
    End Sub

    Private Sub txtEmail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtLogon.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtCellphone.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtLogon_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLogon.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtPassword.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtEmail.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' The password box ends the chain: Enter and Down are left to the control, and only Up moves
    ''' focus back to the logon.
    ''' </summary>
    Private Sub txtPassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown

        If e.KeyCode = Keys.Up Then
            txtLogon.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the family name whenever it is non-blank after trimming; a blank name saves nothing
    ''' and shows no message. A new SMS number is obtained when slot 1 is still empty, and the
    ''' student list is reloaded when the label had no number on entry or the name differs from its
    ''' text on entry.
    ''' </summary>
    Private Sub txtFamilyname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFamilyname.LostFocus
        Dim bNoSMS As Boolean
        If Trim$(txtFamilyname.Text) <> "" Then
            ' bNoSMS must be read before get_smsnumber, because the label is overwritten with the
            ' number right after.
            If lblSMSNumber.Text = "" Then
                bNoSMS = True
            End If

            get_smsnumber()
            ' The label shows whatever slot 1 now holds, whether newly assigned or already
            ' present.
            lblSMSNumber.Text = sDetails(1)
            sDetails(2) = txtFamilyname.Text
            Dim w1 As New WDABase
            ' A record id of 0 is replaced by -999 before saving, and lStudentrec keeps -999
            ' afterwards unless save_student changes it.
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            ' The field list is a bracketed, comma-separated string naming the edited field plus
            ' [SMS Number]; each save in this class passes the SMS number alongside its own field.
            w1.save_student(lStudentrec, "[Family name],[SMS Number]")
            w1.Dispose()

            ' For a new student the label is empty on entry, so bNoSMS is True and the list
            ' reloads even if the name matches sdatain; for an existing student it reloads only
            ' when the text was changed, and tabbing through unchanged does not reload it.
            If bNoSMS Or txtFamilyname.Text <> sdatain Then
                load_existing_students(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Assigns the next SMS number only when slot 1 is empty: it reads the stored "Max SMS"
    ''' default, adds 1 and saves the result back before using it. Val turns a missing or
    ''' non-numeric default into 0, which starts the series at 9000001; a stored 9000005 gives
    ''' 9000006.
    ''' </summary>
    Private Sub get_smsnumber()
        '*****************************SMS Numbers*****************************
        If sDetails(1) = "" Then

            'Always an existing student, so get a new sms number before saving
            Dim l1 As Long
            l1 = Val(get_default("Max SMS"))
            If l1 = 0 Then
                l1 = 9000001
            Else
                l1 = l1 + 1
            End If
            ' The new maximum is written back before slot 1 is set, so the next student that needs
            ' a number gets the one after this.
            save_default("Max SMS", l1.ToString)
            sDetails(1) = l1.ToString
        End If
    End Sub

    Private Sub txtFirstnames_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstnames.LostFocus
        ' Every field other than the family name needs a non-blank family name; without one, the
        ' handler shows a message and blanks its own field, so nothing is saved.
        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(5) = txtFirstnames.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[First names],[SMS Number]")
            w.Dispose()
            ' A change to first names reloads the student list. Saves of preferred name, NSID,
            ' class, group, date of birth, email, home phone and logon do not reload it.
            If txtFirstnames.Text <> sdatain Then
                load_existing_students(0)
            End If
        Else
            MsgBox("No Family Name specified")
            txtFirstnames.Text = ""

        End If

    End Sub

    Private Sub txtPreferredname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreferredname.LostFocus
        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(4) = txtPreferredname.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Preferred name],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtPreferredname.Text = ""

        End If

    End Sub

    Private Sub txtNSID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNSID.LostFocus
        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(14) = txtNSID.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[NSID],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtNSID.Text = ""

        End If

    End Sub

    Private Sub txtYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus

        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(9) = txtYear.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Yearlevel],[SMS Number]")
            w.Dispose()
            ' A year change reloads the student list, as family name and first names changes do.
            If txtYear.Text <> sdatain Then
                load_existing_students(0)
            End If
        Else
            MsgBox("No Family Name specified")
            txtYear.Text = ""

        End If

    End Sub

    Private Sub txtClass_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClass.LostFocus


        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(6) = txtClass.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Class],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtClass.Text = ""

        End If

    End Sub

    Private Sub txtGroup_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroup.LostFocus


        If Trim$(txtFamilyname.Text) <> "" Then
            ' Group is stored in slot 201, near the top of the 0 to 202 range and outside the
            ' slots fill_sdetails fills.
            sDetails(201) = txtGroup.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Group],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtGroup.Text = ""

        End If

    End Sub

    Private Sub txtDOB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDOB.LostFocus
        ' check_date runs before the family-name test, so the box shows its result even when the
        ' value is then blanked for lack of a family name. Slot 13 receives the checked text, not
        ' the raw entry.
        txtDOB.Text = check_date(txtDOB.Text)
        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(13) = txtDOB.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Date of Birth],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtDOB.Text = ""

        End If


    End Sub

    Private Sub txtEmail_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.LostFocus
        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(17) = txtEmail.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Email],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtEmail.Text = ""

        End If


    End Sub

    Private Sub txtHomephone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHomephone.LostFocus
        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(15) = txtHomephone.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Home phone],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtHomephone.Text = ""

        End If

    End Sub

    Private Sub txtLogon_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLogon.LostFocus

        If Trim$(txtFamilyname.Text) <> "" Then
            ' Slot 23 is the logon, the same slot fill_sdetails fills from this box.
            sDetails(23) = txtLogon.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Logon],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtLogon.Text = ""

        End If


    End Sub

End Class
