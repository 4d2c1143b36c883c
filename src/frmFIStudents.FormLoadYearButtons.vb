' Sets up the students form and its navigation buttons. The Load handler reads stored defaults and
' the global flags and rights, shows or hides the import, password, pathway and copy buttons, then
' either lists existing students or opens a passed-in student on the tab for their year. Each
' displayN method and the other section handlers follow one pattern: clear_buttons, highlight
' their own button in the shared blue, switch TabControl1 to their page and retitle lblYeartop
' using sStudentname. cmdImport_Click picks an update mode in iUpdate and hands it to
' import_process.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports C1.C1PrintDocument
Imports System.Runtime.InteropServices
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: load_student_settings runs before any flag is read, display_student must
    ''' run before the year tab is chosen, and the lookup lists are loaded last. Globals such as
    ''' bFIStudent, bFromAppointments, lStudentrec and sRights must be set before the form is shown.
    ''' </summary>
    Private Sub frmFIStudents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor stays until all loading is done and is set back to the arrow near the
        ' end of this handler.
        Cursor.Current = Cursors.WaitCursor

        ' Panel4 is forced to 24 pixels here, again after the rights checks, and on every Resize,
        ' so later layout changes do not leave it a different height.
        Panel4.Height = 24
        Button7.Top = 1
        load_student_settings()

        Dim s As String = ""
        ' Appending "" turns a missing value into an empty string. Auto-allocation is on only when
        ' the stored text is exactly "True"; any other text, including empty, turns it off.
        s = get_default("Entry allocate") & ""
        If s = "True" Then
            bAutoallocate = True
        Else
            bAutoallocate = False
        End If

        Dim lPins As String = ""
        lPins = get_default("Pin digits") & ""
        ' With auto-allocation on and no stored digit count, PINs default to 4 digits. Otherwise
        ' Val parses the setting, so "6" gives 6, and an empty setting with auto-allocation off
        ' gives 0.
        If bAutoallocate = True And lPins = "" Then
            iDigits = 4
        Else
            iDigits = Val(get_default("Pin digits") & "")
        End If

        ' The import buttons are relabelled by source: bKamar wins, then a non-empty sCMPath. With
        ' neither, the import buttons are hidden and manual adding through cmdAdd is shown
        ' instead. cmdMUSACUpdate is shown only in the sCMPath branch.
        If bKamar = True Then
            cmdImport.Text = "Update students from Kamar"
            cmdImp14opts.Text = "Import from Kamar"
            cmdImp9opts.Text = "Import from Kamar"
            cmdImp10opts.Text = "Import from Kamar"
            cmdImp11opts.Text = "Import from Kamar"
            cmdImp12opts.Text = "Import from Kamar"
            cmdImp13opts.Text = "Import from Kamar"

            cmdImp14opts.Visible = True
            cmdImp9opts.Visible = True
            cmdImp10opts.Visible = True
            cmdImp11opts.Visible = True
            cmdImp12opts.Visible = True
            cmdImp13opts.Visible = True

            cmdAdd.Visible = False
            cmdMUSACUpdate.Visible = False
        Else
            If sCMPath <> "" Then
                cmdImport.Text = "Update students from MUSAC"
                cmdImp14opts.Text = "Import from MUSAC"
                cmdImp9opts.Text = "Import from MUSAC"
                cmdImp10opts.Text = "Import from MUSAC"
                cmdImp11opts.Text = "Import from MUSAC"
                cmdImp12opts.Text = "Import from MUSAC"
                cmdImp13opts.Text = "Import from MUSAC"

                cmdImp14opts.Visible = True
                cmdImp9opts.Visible = True
                cmdImp10opts.Visible = True
                cmdImp11opts.Visible = True
                cmdImp12opts.Visible = True
                cmdImp13opts.Visible = True

                cmdAdd.Visible = False
                cmdMUSACUpdate.Visible = True
            Else
                cmdImport.Visible = False
                cmdImp14opts.Visible = False
                cmdImp9opts.Visible = False
                cmdImp10opts.Visible = False
                cmdImp11opts.Visible = False
                cmdImp12opts.Visible = False
                cmdImp13opts.Visible = False
                cmdAdd.Visible = True
                cmdMUSACUpdate.Visible = False
            End If
        End If

        ' The per-year visibility set above is reset here, so after the Select at most one of
        ' these buttons is visible: the one matching ValtxtYear.
        cmdImp14opts.Visible = False
        cmdImp9opts.Visible = False
        cmdImp10opts.Visible = False
        cmdImp11opts.Visible = False
        cmdImp12opts.Visible = False
        cmdImp13opts.Visible = False

        ' The match is on text, so "08" or " 9" shows none of them. Year "8" shows cmdImp14opts,
        ' and no year shows more than one button.
        Select Case ValtxtYear
            Case "8"
                cmdImp14opts.Visible = True
            Case "9"
                cmdImp9opts.Visible = True
            Case "10"
                cmdImp10opts.Visible = True
            Case "11"
                cmdImp11opts.Visible = True
            Case "12"
                cmdImp12opts.Visible = True
            Case "13"
                cmdImp13opts.Visible = True
        End Select


        ' InStr returns 0 when dbname does not contain "\fi.mdb", which hides the import button
        ' for any other database file.
        If InStr(dbname, "\fi.mdb") = 0 Then
            cmdImport.Visible = False
        End If

        ' An admin who did not come from appointments gets the existing-students list on
        ' TabPage34. A student login, or an arrival from appointments, instead tries to open one
        ' student record.
        If bFIStudent = False And bFromAppointments = False Then ' if logged in as a student, not admin - don't want list
            load_existing_students(0)
            Me.TabControl1.SelectedTab = Me.TabPage34
        Else
            ' The guard tests the current lStudentrec, but the record shown is the one in
            ' lStudentpassed, copied in after clear_student has emptied the fields.
            If lStudentrec > 0 Then 'there's an id passed 
                clear_student()
                lStudentrec = lStudentpassed
                display_student()

                Panel1.Width = PictureBox1.Width

                ' Per-year tabs are used only when iStudent_years is positive. The Val check
                ' limits this to years 7 to 13, and the text Select then chooses the page. For
                ' example, "10" passes 10 > 6 And 10 < 14 and calls display10, while "07" passes
                ' the range check but matches no Case, so the tab stays unchanged.
                If iStudent_years > 0 Then
                    If Val(Me.txtYear.Text) > 6 And Val(txtYear.Text) < 14 Then
                        Select Case txtYear.Text
                            Case "7"
                                Call display7()
                            Case "8"
                                Call display8()
                            Case "9"
                                Call display9()
                            Case "10"
                                Call display10()
                            Case "11"
                                Call display11()
                            Case "12"
                                Call display12()
                            Case "13"
                                Call display13()
                        End Select
                    End If
                Else
                    Me.TabControl1.SelectedTab = Me.TabPage34
                End If
                TabControl1.Refresh()
                ' The title is rebuilt from whichever tab is now selected. This overwrites the
                ' "Year N information" text set by the displayN call.
                lblYeartop.Text = Me.TabControl1.SelectedTab.Text & " : " & sStudentname
            End If
        End If

        load_ethnicities(cmbEthnicity)

        Panel1.Width = PictureBox1.Width

        ' Top is set to 14000 on every load, which pushes cmdSearch far down from the other
        ' controls.
        cmdSearch.Top = 14000

        ' Character 80 of sRights must be "1" and the user must not be a student login for
        ' cmdPassword to appear. For example, a rights string with "0" at position 80 hides it.
        If Mid(sRights, 80, 1) = "1" And bFIStudent = False Then
            cmdPassword.Visible = True
        Else
            cmdPassword.Visible = False
        End If

        ' A "2" at position 24 of sRights clears bDeldata. Any other character there, including a
        ' string shorter than 24, sets it to True, because Mid then returns "".
        If Mid(sRights, 24, 1) = "2" Then
            bDeldata = False
        Else
            bDeldata = True
        End If
        Panel4.Height = 24

        If bFIStudent = False Then
            ' For staff, each pathway button appears only when its path is set to something other
            ' than empty or its "Not using" text.
            If (sStarPath = "" Or sStarPath = "Not using Star") Then
                cmdStar.Visible = False
            Else
                cmdStar.Visible = True
            End If

            If sGatewayPath = "" Or sGatewayPath = "Not using Gateway" Then
                cmdGateway.Visible = False
            Else
                cmdGateway.Visible = True
            End If

            ' This clears the fields a second time for staff opening the form normally. After an
            ' arrival from appointments, the student loaded above is kept.
            If bFromAppointments = False Then
                clear_student()
            End If
        Else
            ' For student logins, iStudent_pathway_update controls both buttons together. Values
            ' other than 0 or 1 leave their designer visibility unchanged.
            If iStudent_pathway_update = 0 Then
                cmdStar.Visible = False
                cmdGateway.Visible = False
            ElseIf iStudent_pathway_update = 1 Then
                cmdStar.Visible = True
                cmdGateway.Visible = True
            End If
        End If

        ' Each copy-button group uses the same rule: an empty setting counts as "True", so its six
        ' buttons are hidden only when the setting is exactly "False" or a student is logged in.
        ' Nothing here makes them visible again.
        Dim s1 As String = ""
        s1 = get_default("Interests buttons")
        If s1 = "" Then
            s1 = "True"
        End If
        If s1 = "False" Or bFIStudent = True Then
            Me.cmdCopyx71.Visible = False
            Me.cmdCopyx81.Visible = False
            Me.cmdCopyx91.Visible = False
            Me.cmdCopyx101.Visible = False
            Me.cmdCopyx111.Visible = False
            Me.cmdCopyx121.Visible = False
        End If

        s1 = ""
        s1 = get_default("Skills buttons")
        If s1 = "" Then
            s1 = "True"
        End If
        If s1 = "False" Or bFIStudent = True Then
            Me.cmdCopyx72.Visible = False
            Me.cmdCopyx82.Visible = False
            Me.cmdCopyx92.Visible = False
            Me.cmdCopyx102.Visible = False
            Me.cmdCopyx112.Visible = False
            Me.cmdCopyx122.Visible = False
        End If

        s1 = ""
        s1 = get_default("Favsubs buttons")
        If s1 = "" Then
            s1 = "True"
        End If
        If s1 = "False" Or bFIStudent = True Then
            Me.cmdCopyx73.Visible = False
            Me.cmdCopyx83.Visible = False
            Me.cmdCopyx93.Visible = False
            Me.cmdCopyx103.Visible = False
            Me.cmdCopyx113.Visible = False
            Me.cmdCopyx123.Visible = False
        End If

        s1 = ""
        s1 = get_default("Bestsubs buttons")
        If s1 = "" Then
            s1 = "True"
        End If
        If s1 = "False" Or bFIStudent = True Then
            Me.cmdCopyx74.Visible = False
            Me.cmdCopyx84.Visible = False
            Me.cmdCopyx94.Visible = False
            Me.cmdCopyx104.Visible = False
            Me.cmdCopyx114.Visible = False
            Me.cmdCopyx124.Visible = False
        End If

        s1 = ""
        s1 = get_default("Qualities buttons")
        If s1 = "" Then
            s1 = "True"
        End If
        If s1 = "False" Or bFIStudent = True Then
            Me.cmdCopyx75.Visible = False
            Me.cmdCopyx85.Visible = False
            Me.cmdCopyx95.Visible = False
            Me.cmdCopyx105.Visible = False
            Me.cmdCopyx115.Visible = False
            Me.cmdCopyx125.Visible = False
        End If

        s1 = ""
        s1 = get_default("Values buttons")
        If s1 = "" Then
            s1 = "True"
        End If
        If s1 = "False" Or bFIStudent = True Then
            Me.cmdCopyx76.Visible = False
            Me.cmdCopyx86.Visible = False
            Me.cmdCopyx96.Visible = False
            Me.cmdCopyx106.Visible = False
            Me.cmdCopyx116.Visible = False
            Me.cmdCopyx126.Visible = False
        End If

        s1 = ""
        s1 = get_default("Ideas buttons")
        If s1 = "" Then
            s1 = "True"
        End If
        If s1 = "False" Or bFIStudent = True Then
            Me.cmdCopyx79.Visible = False
            Me.cmdCopyx89.Visible = False
            Me.cmdCopyx99.Visible = False
            Me.cmdCopyx109.Visible = False
            Me.cmdCopyx119.Visible = False
            Me.cmdCopyx129.Visible = False
        End If

        load_employers()

        load_categories()
        load_achievements()



        Cursor.Current = Cursors.Arrow
        ' The flag is reset so that the next load takes the normal path. The main form's schedule
        ' button returns to the stored colours, and its students button takes the highlight
        ' colour.
        If bFromAppointments = True Then
            bFromAppointments = False
            frmFIMain.cmdSchedule.BackColor = lButtonColour
            frmFIMain.cmdSchedule.ForeColor = lbuttonfore
            frmFIMain.cmdStudents.BackColor = Color.FromArgb(255, 0, 105, 255)
            frmFIMain.cmdStudents.ForeColor = Color.White

        End If

    End Sub


    ''' <summary>
    ''' Unless the form is maximized, it is pinned to the top-left corner at the size held in
    ''' lMainsizex and lMainsizey.
    ''' </summary>
    Private Sub frmFIStudents_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' A maximized form keeps its place (Windows ignores these while maximized; Mono resizes again).
        If Me.WindowState <> FormWindowState.Maximized Then
        Me.Left = 0
        Me.Top = 0

        Me.Width = lMainsizex
        Me.Height = lMainsizey
        End If
        Panel4.Height = 24

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYear7.Click
        Call display7()
    End Sub
    Private Sub cmdYear9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYear9.Click
        display9()
    End Sub
    Private Sub cmdYear10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYear10.Click
        Call display10()
    End Sub
    Private Sub cmdYear11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYear11.Click
        Call display11()
    End Sub
    Private Sub cmdYear12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYear12.Click
        Call display12()
    End Sub
    Private Sub cmdYear13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYear13.Click
        Call display13()
    End Sub
    Private Sub cmdYear14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYear14.Click
        display14()
    End Sub
    ''' <summary>
    ''' Year 7 uses tab index 0. Staff get the year's lists, grids and text boxes enabled. For a
    ''' student login they keep whatever enabled state they already had, because nothing here
    ''' disables them.
    ''' </summary>
    Private Sub display7()
        clear_buttons()
        Me.cmdYear7.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdYear7.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 0
        Me.lblYeartop.Text = "Year 7 information for " & sStudentname
        If bFIStudent = False Then
            Me.lstBestsubs7.Enabled = True
            Me.lstFavsubs7.Enabled = True
            Me.lstInterests7.Enabled = True
            Me.lstSkills7.Enabled = True
            Me.grdAchievements7.Enabled = True
            Me.grdGoals7.Enabled = True
            Me.txtIdeas7.Enabled = True
            Me.txtQualities7.Enabled = True
            Me.lstValues7.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Year 8 uses tab index 1 and follows the same enabling rule as display7.
    ''' </summary>
    Private Sub display8()
        clear_buttons()
        Me.cmdYear8.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdYear8.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 1
        Me.lblYeartop.Text = "Year 8 information for " & sStudentname
        If bFIStudent = False Then
            Me.lstBestsubs8.Enabled = True
            Me.lstFavsubs8.Enabled = True
            Me.lstInterests8.Enabled = True
            Me.lstSkills8.Enabled = True
            Me.grdAchievements8.Enabled = True
            Me.grdGoals8.Enabled = True
            Me.txtIdeas8.Enabled = True
            Me.txtQualities8.Enabled = True
            Me.lstValues8.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Year 9 uses tab index 16 rather than the next index in sequence, so inserting or reordering
    ''' tabs would change which page this opens.
    ''' </summary>
    Private Sub display9()
        clear_buttons()
        Me.cmdYear9.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdYear9.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 16
        Me.lblYeartop.Text = "Year 9 information for " & sStudentname
        If bFIStudent = False Then
            Me.lstBestsubs9.Enabled = True
            Me.lstFavsubs9.Enabled = True
            Me.lstInterests9.Enabled = True
            Me.lstSkills9.Enabled = True
            Me.grdAchievements9.Enabled = True
            Me.grdGoals9.Enabled = True
            Me.txtIdeas9.Enabled = True
            Me.txtQualities9.Enabled = True
            Me.lstValues9.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Years 10 to 13 use tab indexes 2 to 5 in order. Like display9, they depend on the tab order
    ''' in TabControl1.
    ''' </summary>
    Private Sub display10()
        clear_buttons()
        Me.cmdYear10.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdYear10.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 2
        Me.lblYeartop.Text = "Year 10 information for " & sStudentname
        If bFIStudent = False Then
            Me.lstBestsubs10.Enabled = True
            Me.lstFavsubs10.Enabled = True
            Me.lstInterests10.Enabled = True
            Me.lstSkills10.Enabled = True
            Me.grdAchievements10.Enabled = True
            Me.grdGoals10.Enabled = True
            Me.txtIdeas10.Enabled = True
            Me.txtQualities10.Enabled = True
            Me.lstValues10.Enabled = True
        End If
    End Sub
    Private Sub display11()
        clear_buttons()
        Me.cmdYear11.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdYear11.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 3
        Me.lblYeartop.Text = "Year 11 information for " & sStudentname
        If bFIStudent = False Then
            Me.lstBestsubs11.Enabled = True
            Me.lstFavsubs11.Enabled = True
            Me.lstInterests11.Enabled = True
            Me.lstSkills11.Enabled = True
            Me.grdAchievements11.Enabled = True
            Me.grdGoals11.Enabled = True
            Me.txtIdeas11.Enabled = True
            Me.txtQualities11.Enabled = True
            Me.lstValues11.Enabled = True
        End If
    End Sub
    Private Sub display12()
        clear_buttons()
        Me.cmdYear12.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdYear12.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 4
        Me.lblYeartop.Text = "Year 12 information for " & sStudentname
        If bFIStudent = False Then
            Me.lstBestsubs12.Enabled = True
            Me.lstFavsubs12.Enabled = True
            Me.lstInterests12.Enabled = True
            Me.lstSkills12.Enabled = True
            Me.grdAchievements12.Enabled = True
            Me.grdGoals12.Enabled = True
            Me.txtIdeas12.Enabled = True
            Me.txtQualities12.Enabled = True
            Me.lstValues12.Enabled = True
        End If
    End Sub
    Private Sub display13()
        clear_buttons()
        Me.cmdYear13.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdYear13.ForeColor = Color.White
        Me.TabControl1.SelectedIndex = 5
        Me.lblYeartop.Text = "Year 13 information for " & sStudentname
        If bFIStudent = False Then
            Me.lstBestsubs13.Enabled = True
            Me.lstFavsubs13.Enabled = True
            Me.lstInterests13.Enabled = True
            Me.lstSkills13.Enabled = True
            Me.grdAchievements13.Enabled = True
            Me.grdGoals13.Enabled = True
            Me.txtIdeas13.Enabled = True
            Me.txtQualities13.Enabled = True
            Me.lstvalues13.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Year 14 selects TabPage35 by reference rather than by index, so it is not affected by tab
    ''' order.
    ''' </summary>
    Private Sub display14()
        clear_buttons()
        Me.cmdYear14.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdYear14.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage35
        Me.lblYeartop.Text = "Year 14 information for " & sStudentname
        If bFIStudent = False Then
            Me.lstBestsubs14.Enabled = True
            Me.lstFavsubs14.Enabled = True
            Me.lstInterests14.Enabled = True
            Me.lstSkills14.Enabled = True
            Me.grdAchievements14.Enabled = True
            Me.grdGoals14.Enabled = True
            Me.txtIdeas14.Enabled = True
            Me.txtQualities14.Enabled = True
            Me.lstValues14.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sensitive information has no loader call; the page only switches to TabPage10.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSensitive.Click
        clear_buttons()
        Me.cmdSensitive.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdSensitive.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage10
        Me.lblYeartop.Text = "Sensitive information for " & sStudentname
    End Sub
    Private Sub cmdWork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWork.Click
        clear_buttons()
        Me.cmdWork.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdWork.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage16
        Me.lblYeartop.Text = "Work Experince gained by " & sStudentname

        ' display_work fills the work page after the tab switch, so the grid is loaded each time
        ' the button is pressed.
        display_work()

    End Sub
    Private Sub cmdEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEvents.Click
        clear_buttons()
        Me.cmdEvents.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdEvents.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage15
        Me.lblYeartop.Text = "Careers Events attended by " & sStudentname
        Call display_events()
    End Sub


    Private Sub cmdDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDestination.Click
        clear_buttons()
        Me.cmdDestination.BackColor = Color.FromArgb(255, 0, 105, 255)
        Me.cmdDestination.ForeColor = Color.White
        Me.TabControl1.SelectedTab = Me.TabPage23
        Me.lblYeartop.Text = "Destination Details for " & sStudentname
        ' The destinations combo is reloaded on every visit to this page.
        Call load_destinations_combo()
    End Sub


    ''' <summary>
    ''' Without bKamar, the user picks a mode in a modal dialog. iWhich is read before Close and
    ''' Dispose because the default form instance is discarded after that. Values 0, 1 and 2 map
    ''' directly to iUpdate, and any other value leaves the previous iUpdate. Import runs only for 1
    ''' or 2, so 0 cancels.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        If bKamar = False Then
            frmFIImport.ShowDialog()
            frmFIMain.Refresh()
            Me.Refresh()
            If frmFIImport.iWhich = 0 Then
                iUpdate = 0
            ElseIf frmFIImport.iWhich = 1 Then
                iUpdate = 1
            ElseIf frmFIImport.iWhich = 2 Then
                iUpdate = 2
            End If
            frmFIImport.Close()
            frmFIImport.Dispose()
            If iUpdate > 0 Then
                Call import_process()
            End If

        Else
            ' With bKamar, no dialog is shown and mode 2 is always used.
            iUpdate = 2
            Call import_process()
        End If

    End Sub

End Class
