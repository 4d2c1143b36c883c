Option Strict Off
Option Explicit On

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

#Region "Grade7"
    ''' <summary>
    ''' Year-7 interests are the first of the nine-slot year blocks in sDetails that
    ''' display_all_years reads back: interests 61, skills 62, favourite subjects 63, best subjects
    ''' 64, qualities 65, values 66 and ideas 69.
    ''' </summary>
    Private Sub lstInterests7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstInterests7.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Interests"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        ' The items are copied one at a time, so the dialog opens with what the student already
        ' has, and this list is replaced only after the dialog returns.
        For i = 0 To lstInterests7.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstInterests7.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstInterests7.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstInterests7.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        ' Dispose comes after the loop above has copied ListBox1 back. The dialog is used through
        ' its default instance, and VB creates a fresh one the next time any handler refers to
        ' frmFISelection after it has been disposed.
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ' Because the text starts as "", an empty list saves as an empty string, which
            ' displayall skips. Two items such as "Reading" and "Sport" give "Reading|Sport|".
            ssave = ""
            For i = 0 To lstInterests7.Items.Count - 1
                ssave = ssave & lstInterests7.Items(i) & "|"
            Next i
            ' Slot 61 is what display_all_years shows as Interests for year 7. This index and the
            ' column named in the save below must refer to the same field.
            sDetails(61) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Interests7]")
            wDB.Dispose()
        End If
    End Sub
    Private Sub lstSkills7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSkills7.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Skills"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstSkills7.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstSkills7.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstSkills7.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstSkills7.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstSkills7.Items.Count - 1
                ssave = ssave & lstSkills7.Items(i) & "|"
            Next i
            ' Skills sit one slot after interests in each year block. The year-14 slots (191 for
            ' interests, 192 for skills) break the nine-slot step, because 115 + 9 would be 124,
            ' so slot numbers cannot be worked out from the year alone.
            sDetails(62) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Skills7]")
            wDB.Dispose()
        End If
    End Sub
    Private Sub lstFavsubs7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFavsubs7.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Favourite subjects"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstFavsubs7.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstFavsubs7.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstFavsubs7.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstFavsubs7.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstFavsubs7.Items.Count - 1
                ssave = ssave & lstFavsubs7.Items(i) & "|"
            Next i
            ' Favourite subjects for year 7 go to slot 63, and display_all_years turns each pipe
            ' into a line break in the All years grid.
            sDetails(63) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Favsubjects7]")
            wDB.Dispose()
        End If
    End Sub
    Private Sub lstBestsubs7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstBestsubs7.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Best subjects"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstBestsubs7.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstBestsubs7.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstBestsubs7.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstBestsubs7.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstBestsubs7.Items.Count - 1
                ssave = ssave & lstBestsubs7.Items(i) & "|"
            Next i
            sDetails(64) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Bestsubjects7]")
            wDB.Dispose()
        End If
    End Sub
    Private Sub txtQualities7_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualities7.GotFocus
        sdatain = txtQualities7.Text
    End Sub
    ''' <summary>
    ''' sdatain was set by txtQualities7_GotFocus. Every focus handler on the form overwrites that
    ''' one field, so this comparison depends on GotFocus and LostFocus of the same box running as a
    ''' pair.
    ''' </summary>
    Private Sub txtQualities7_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQualities7.LostFocus
        ' process only if a change occured from original value
        If Not (txtQualities7.Text = sdatain) Then
            ' and a student is being viewed
            If Trim(txtFamilyname.Text) <> "" Then
                ' save qualities
                sDetails(65) = txtQualities7.Text
                Dim wDB As WDABase
                wDB = New WDABase
                wDB.save_student(lStudentrec, "[Family name],[Qualities7]")
                wDB.Dispose()
            End If
        End If
    End Sub
    Private Sub lstValues7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstValues7.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Values"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstValues7.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstValues7.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstValues7.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstValues7.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstValues7.Items.Count - 1
                ssave = ssave & lstValues7.Items(i) & "|"
            Next i
            sDetails(66) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Values7]")
            wDB.Dispose()
        End If
    End Sub
    Private Sub txtIdeas7_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIdeas7.GotFocus
        sdatain = txtIdeas7.Text
    End Sub
    ''' <summary>
    ''' Ideas use slot 69, which is the Ideas row that display_all_years reads for year 7.
    ''' </summary>
    Private Sub txtIdeas7_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIdeas7.LostFocus
        ' process only if a change occured from original value
        If Not (txtIdeas7.Text = sdatain) Then
            ' and a student is being viewed
            If Trim(txtFamilyname.Text) <> "" Then
                ' save ideas
                sDetails(69) = txtIdeas7.Text
                Dim wDB As WDABase
                wDB = New WDABase
                wDB.save_student(lStudentrec, "[Family name],[Ideas7]")
                wDB.Dispose()
            End If
        End If
    End Sub
#End Region
#Region "Grade8"
    ''' <summary>
    ''' Year 8 repeats the year-7 pattern nine slots later. Interests move from slot 61 to 70, and
    ''' the column changes from [Interests7] to [Interests8].
    ''' </summary>
    Private Sub lstInterests8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstInterests8.Click
        Dim i As Integer
        Dim ssave As String
        frmFISelection.sSource = "Interests"
        ' load list up to dialogue
        frmFISelection.ListBox1.Items.Clear()
        For i = 0 To lstInterests8.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstInterests8.Items(i))
        Next i
        ' show dialogue
        frmFISelection.ShowDialog()
        ' reload posted subjects
        lstInterests8.Items.Clear()
        For i = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstInterests8.Items.Add(frmFISelection.ListBox1.Items(i))
        Next i
        ' close dialogue
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' update database with posted subjects
        If Trim(txtFamilyname.Text) <> "" Then
            ssave = ""
            For i = 0 To lstInterests8.Items.Count - 1
                ssave = ssave & lstInterests8.Items(i) & "|"
            Next i
            sDetails(70) = ssave
            Dim wDB As WDABase
            wDB = New WDABase
            wDB.save_student(lStudentrec, "[Family name],[Interests8]")
            wDB.Dispose()
        End If
    End Sub
#End Region
#Region "Personal details"
    ''' <summary>
    ''' The personal-detail handlers differ from the year handlers in three ways. They save without
    ''' checking for a change, they pair the field with [SMS Number] rather than [Family name], and
    ''' on a blank family name they warn and wipe the entry instead of keeping it.
    ''' </summary>
    Private Sub cmbGender_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGender.LostFocus
        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(10) = cmbGender.Text
            Dim w As New WDABase
            ' A record number of 0 is replaced with -999 before saving. The new value stays in
            ' lStudentrec for every later handler on this form.
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Gender],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            ' Clearing the combo discards the chosen value, so the user has to enter a family name
            ' and then choose again.
            cmbGender.Text = ""

        End If

    End Sub

    Private Sub cmbEthnicity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEthnicity.LostFocus
        If Trim$(txtFamilyname.Text) <> "" Then
            ' Ethnicity goes to slot 11, the slot after gender at 10.
            sDetails(11) = cmbEthnicity.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Ethnicity],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            cmbEthnicity.Text = ""

        End If

    End Sub

    Private Sub txtAddress2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.LostFocus
        If Trim$(txtFamilyname.Text) <> "" Then
            sDetails(19) = txtAddress2.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Address2],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtAddress2.Text = ""

        End If

    End Sub

    Private Sub txtCellphone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCellphone.LostFocus
        If Trim$(txtFamilyname.Text) <> "" Then
            ' The cell phone number is slot 16. Unlike the password handler, this saves on every
            ' LostFocus, even when the text is unchanged.
            sDetails(16) = txtCellphone.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Cell phone],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            txtCellphone.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' The password is kept encoded, as display_student reads it into lblPassword.
    ''' </summary>
    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        ' The stored value is compared in its decoded form. Leaving the box without typing a
        ' different password therefore saves nothing and leaves lblPassword as it was.
        If Trim$(txtFamilyname.Text) <> "" Then
            If txtPassword.Text <> decode_password(lblPassword.Text) Then
                Dim sEnc As String = ""
                Dim bBad As Boolean
                ' sEnc and bBad are read back after this call, so encode_password supplies both
                ' the encoded text and the rejection flag.
                encode_password(txtPassword.Text, sEnc, bBad)
                ' A rejected password puts the previous decoded one back and exits before
                ' lblPassword or sDetails(24) change, so nothing is saved.
                If bBad Then
                    MsgBox("That password cannot be used. Please choose another.")
                    txtPassword.Text = decode_password(lblPassword.Text)
                    Exit Sub
                End If
                ' lblPassword and sDetails(24) both take the encoded form, while the box keeps the
                ' plain text the user typed.
                lblPassword.Text = sEnc
                sDetails(24) = sEnc
                Dim w As New WDABase
                If lStudentrec = 0 Then
                    lStudentrec = -999
                End If
                w.save_student(lStudentrec, "[Password],[SMS Number]")
                w.Dispose()
            End If
        Else
            MsgBox("No Family Name specified")
            txtPassword.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Allocates a new password of the configured kind ("Pin digits") and saves it encoded.
    ''' </summary>
    Private Sub cmdPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPassword.Click
        If Trim$(txtFamilyname.Text) <> "" Then
            ' Confirmation is asked for only when a password already shows in the box. An empty
            ' box is filled without asking.
            If txtPassword.Text <> "" Then
                If MsgBox("Replace the password of " & sStudentname & "?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            End If
            ' get_pin supplies the new plain password. It is encoded like a typed one, then shown
            ' both in the box and in the message below so it can be passed on.
            Dim sPin As String = get_pin()
            Dim sEnc As String = ""
            Dim bBad As Boolean
            encode_password(sPin, sEnc, bBad)
            txtPassword.Text = sPin
            lblPassword.Text = sEnc
            sDetails(24) = sEnc
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[Password],[SMS Number]")
            w.Dispose()
            MsgBox("The password is now : " & sPin)
        Else
            MsgBox("No Family Name specified")
        End If
    End Sub

    Private Sub chkRights_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRights.CheckedChanged
        ' display_student and clear_student set the box while loading.
        If bLoading Then Exit Sub
        If Trim$(txtFamilyname.Text) <> "" Then
            ' The right is stored as the text "1" or "0" in slot 202.
            If chkRights.Checked Then
                sDetails(202) = "1"
            Else
                sDetails(202) = "0"
            End If
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            w.save_student(lStudentrec, "[StudentRight],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
        End If
    End Sub
#End Region
#Region "Navigation"
    Private Sub cmdSubjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubjects.Click
        clear_buttons()
        ' clear_buttons first returns every navigation button to lButtonColour and lbuttonfore.
        ' Only this button then gets the opaque blue (alpha 255, red 0, green 105, blue 255) with
        ' white text.
        Me.cmdSubjects.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdSubjects.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage11
        Me.lblYeartop.Text = "Subjects for " & sStudentname
        ' As action_this_student does on this page: only this year's import button shows.
        cmdImp14opts.Visible = False
        cmdImp9opts.Visible = False
        cmdImp10opts.Visible = False
        cmdImp11opts.Visible = False
        cmdImp12opts.Visible = False
        cmdImp13opts.Visible = False
        ' Val gives 0 for blank or non-numeric text, so check_import_button runs only for years 7
        ' to 13. For year 14, for example, Val is 14, the test fails, and every import button
        ' stays hidden.
        If Val(txtYear.Text) > 6 And Val(txtYear.Text) < 14 Then check_import_button()
    End Sub
    Private Sub cmdNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNotes.Click
        clear_buttons()
        Me.cmdNotes.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdNotes.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage12
        Me.lblYeartop.Text = "General notes for " & sStudentname
    End Sub
    Private Sub cmdCaregivers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCaregivers.Click
        clear_buttons()
        Me.cmdCaregivers.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdCaregivers.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage13
        Me.lblYeartop.Text = "Caregiver details for " & sStudentname
    End Sub
#End Region
#Region "General notes"
    Private Sub TabPage12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage12.Click
        ' Clicking empty space on the page moves focus into the notes box, which runs its GotFocus
        ' handler and so captures sdatain.
        rtbGeneralNotes.Focus()
    End Sub
    Private Sub TabPage12_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage12.Resize
        ' The notes box is anchored top, left and right; this fits its height to the page.
        rtbGeneralNotes.Height = TabPage12.ClientSize.Height - rtbGeneralNotes.Top - 14
    End Sub
    Private Sub rtbGeneralNotes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbGeneralNotes.GotFocus
        sdatain = rtbGeneralNotes.Text
        ' Button3 stamps the date only while the notes are being worked on.
        bCommenting = True
    End Sub
    Private Sub rtbGeneralNotes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbGeneralNotes.LostFocus
        ' The notes go to slot 51 only when they changed since GotFocus. This is the same slot and
        ' column that Button9 saves when it appends session notes.
        If Not (rtbGeneralNotes.Text = sdatain) Then
            If Trim(txtFamilyname.Text) <> "" Then
                sDetails(51) = rtbGeneralNotes.Text
                Dim wDB As New WDABase
                wDB.save_student(lStudentrec, "[Family name],[General_notes]")
                wDB.Dispose()
            End If
        End If
    End Sub
    Private Sub rtbGeneralNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbGeneralNotes.KeyDown
        ' F5 stamps the date, as Button3 does.
        If e.KeyCode = Keys.F5 Then
            Button3_Click(sender, e)
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub rtbGeneralNotes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbGeneralNotes.TextChanged
        ' Nothing to do while typing: the notes are saved on LostFocus.
    End Sub
#End Region
#Region "Session notes"
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Panel4 is kept at 24 (collapsed); this opens it to show the notes and their buttons.
        If Panel4.Height = 24 Then
            Panel4.Height = 265
            Button8.Top = 238
            Button9.Top = 238
            Button10.Top = 238
            cmdEmailelse.Top = 238
            rtbNotes.Focus()
        Else
            Panel4.Height = 24
        End If
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If Trim(txtFamilyname.Text) = "" Then
            MsgBox("No Family Name specified")
            Exit Sub
        End If
        ' An empty session note ends silently, with no date stamp and no save.
        If rtbNotes.Text = "" Then Exit Sub
        ' Each appended entry starts with today's date as day/month/four-digit year followed by a
        ' space. Existing notes are separated from it by a carriage return, while a first entry
        ' needs none.
        If rtbGeneralNotes.Text <> "" Then
            rtbGeneralNotes.Text = rtbGeneralNotes.Text & vbCr & Format(Today, "dd/MM/yyyy") & " " & rtbNotes.Text
        Else
            rtbGeneralNotes.Text = Format(Today, "dd/MM/yyyy") & " " & rtbNotes.Text
        End If
        ' Setting Text from code raises no LostFocus on the notes box, so the slot is filled and
        ' saved here directly.
        sDetails(51) = rtbGeneralNotes.Text
        Dim wDB As New WDABase
        wDB.save_student(lStudentrec, "[Family name],[General_notes]")
        wDB.Dispose()
        ' The draft is cleared and the panel collapsed only after the save, leaving the panel
        ' ready for the next session note.
        rtbNotes.Text = ""
        Panel4.Height = 24
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Unlike Button9, this sends the draft in rtbNotes with no family-name check and does not
        ' clear it, so the same notes can still be appended afterwards.
        My.Forms.frmFISendemail.cmbMailto.Text = txtEmail.Text
        My.Forms.frmFISendemail.txtSubject.Text = "Careers notes from " & sSitename
        My.Forms.frmFISendemail.txtMessage.Text = "The following notes were made concerning " & txtFirstnames.Text & " " & txtFamilyname.Text & vbCrLf & vbCrLf & rtbNotes.Text
        My.Forms.frmFISendemail.ShowDialog()
    End Sub
#End Region

    ' Address lines 1, 3 and 4 and the postcode are saved on leaving, as line 2 is.
    Private Sub txtAddress_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.LostFocus, txtAddress3.LostFocus, txtAddress4.LostFocus, txtPostcode.LostFocus
        ' The array order gives each sender its slot: txtAddress1 is index 0 so slot 18,
        ' txtAddress2 is 19, txtAddress3 is 20, txtAddress4 is 21 and txtPostcode is 22.
        ' txtAddress2 is listed even though it has its own handler, so that the later entries keep
        ' their offsets.
        Dim iSlot As Integer = 18 + Array.IndexOf(New Object() {txtAddress1, txtAddress2, txtAddress3, txtAddress4, txtPostcode}, sender)
        If Trim$(txtFamilyname.Text) <> "" Then
            ' sender is declared as Object, so .Text is resolved late-bound, which Option Strict
            ' Off allows. A blank family name wipes the same box through this route.
            sDetails(iSlot) = sender.Text
            Dim w As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            ' The column name comes from sStudentfields at the same index, so that array and
            ' sDetails must stay aligned for each address line to reach its own column.
            w.save_student(lStudentrec, "[" & sStudentfields(iSlot) & "],[SMS Number]")
            w.Dispose()
        Else
            MsgBox("No Family Name specified")
            sender.Text = ""
        End If
    End Sub

    Private Sub cmdAllyears_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllyears.Click
        ' This is the same highlight-then-switch sequence as the other navigation handlers; only
        ' the tab page and the header text differ.
        clear_buttons()
        Me.cmdAllyears.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdAllyears.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage8
        Me.lblYeartop.Text = "All years for " & sStudentname
    End Sub

    Private Sub cmdAppointments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAppointments.Click
        clear_buttons()
        Me.cmdAppointments.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdAppointments.ForeColor = Color.White
        ' TabPage9 is the page whose height display_appointments uses to size vsfApps.
        Me.TabControl1.SelectedTab = Me.TabPage9
        Me.lblYeartop.Text = "Appointments for " & sStudentname
    End Sub

End Class
