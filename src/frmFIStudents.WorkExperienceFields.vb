' Drives the work-experience editing panel of the student form. Clicking a grdWork row copies its
' cells into the edit controls and shows that employer's details. Each control saves its own
' column through update_experience when it loses focus or changes selection with a new value. Each
' GotFocus handler stores the starting text in the shared sdatain so the matching handler can
' detect a change, and iExprow holds the grid row being edited. A row is only created, through
' save_experiences, once a title is typed. The rest fills the employer and category lists and
' handles clicks on the achievement and goal grids.
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the clicked experience row into the edit controls and refreshes the employer detail
    ''' labels. Grid columns are: 0 experience ID, 1 year, 2 title, 3 category, 4 employer ID, 5
    ''' employer name, 6 start date, 7 end date, 8 hours per week, 9 weeks, 10 times note, 11
    ''' comment.
    ''' </summary>
    Private Sub grdWork_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles grdWork.Click
        Dim irow As Integer = grdWork.MouseRow
        ' Row 0 is skipped, so a click on it leaves iExprow and the controls unchanged.
        If irow > 0 Then
            Dim dtemp As DataTable
            ' iExprow is the row that every later LostFocus and SelectedIndexChanged handler
            ' writes back to, so it must be set before any field is edited.
            iExprow = irow
            txtStudentyear.Text = grdWork.Cell(irow, 1).Text
            txtExperience.Text = grdWork.Cell(irow, 2).Text
            ' bSetting stops the combo SelectedIndexChanged handlers from treating this
            ' programmatic load as a user edit and saving it straight back.
            bSetting = True
            cmbExpcat.Text = grdWork.Cell(irow, 3).Text
            cmbEmployer.Text = grdWork.Cell(irow, 5).Text
            bSetting = False
            txtStartdate.Text = grdWork.Cell(irow, 6).Text
            txtEnddate.Text = grdWork.Cell(irow, 7).Text
            txtHoursperweek.Text = grdWork.Cell(irow, 8).Text
            txtWeeks.Text = grdWork.Cell(irow, 9).Text
            txtTimesnote.Text = grdWork.Cell(irow, 10).Text
            txtExpComment.Text = grdWork.Cell(irow, 11).Text
            ' Prefixing with "" gives an empty string even when Text is Nothing, so a blank
            ' employer skips the lookup and the labels keep their previous contents.
            If "" & cmbEmployer.Text <> "" Then
                Dim WDAtemp As New WDABase
                WDAtemp.OpenConnection()
                ' The employer name is passed through twinapostrophes before it is placed inside
                ' the quoted SQL literal, so names containing an apostrophe still form a valid
                ' query.
                WDAtemp.SQL = "Select * from [Employers] where [Employer] = '" & twinapostrophes(cmbEmployer.Text) & "'"
                WDAtemp.InitialiseCommand()
                WDAtemp.InitialiseDataAdapter()
                dtemp = New DataTable
                WDAtemp.FillDataTable(dtemp)
                ' Only the first matching row is used. The labels read columns by ordinal
                ' position, so a change to the Employers column order shifts what each label
                ' shows. The same mapping is repeated in cmbEmployer_SelectedIndexChanged and must
                ' be kept in step with it.
                If dtemp.Rows.Count > 0 Then
                    Label159.Text = cmbEmployer.Text
                    Label160.Text = "" & dtemp.Rows(0).Item(2).ToString
                    ' Items 3 to 6 are joined with carriage returns to show four lines in one
                    ' label. Label163 does the same with items 11 to 14.
                    Label162.Text = "" & dtemp.Rows(0).Item(3).ToString & vbCr & dtemp.Rows(0).Item(4).ToString & vbCr & dtemp.Rows(0).Item(5).ToString & vbCr & dtemp.Rows(0).Item(6).ToString
                    Label163.Text = "" & dtemp.Rows(0).Item(11).ToString & vbCr & dtemp.Rows(0).Item(12).ToString & vbCr & dtemp.Rows(0).Item(13).ToString & vbCr & dtemp.Rows(0).Item(14).ToString
                    Label164.Text = "" & dtemp.Rows(0).Item(7).ToString
                    Label165.Text = "" & dtemp.Rows(0).Item(8).ToString
                    Label166.Text = "" & dtemp.Rows(0).Item(9).ToString
                    Label167.Text = "" & dtemp.Rows(0).Item(15).ToString
                End If
                dtemp.Dispose()
                WDAtemp.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the employer drop-down from every Employers row, sorted by name. The list is
    ''' cleared first, so calling it again does not create duplicates.
    ''' </summary>
    Private Sub load_employers()
        Dim dt As DataTable
        Dim i As Integer
        Dim WDAtemp As New WDABase
        cmbEmployer.Items.Clear()
        WDAtemp.OpenConnection()
        WDAtemp.SQL = "Select [Employer] from [Employers] order by [Employer]"
        WDAtemp.InitialiseCommand()
        WDAtemp.InitialiseDataAdapter()
        dt = New DataTable
        WDAtemp.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                cmbEmployer.Items.Add("" & dt.Rows(i).Item(0).ToString)
            Next
        End If
        dt.Dispose()
        WDAtemp.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the category drop-down from the "Categories" default, a list with a "|" after each
    ''' entry. If nothing is stored yet, a built-in list is seeded and saved, so later calls read
    ''' the saved copy.
    ''' </summary>
    Private Sub load_categories()
        Dim sCats As String
        Dim i As Integer
        cmbExpcat.Items.Clear()
        sCats = get_default("Categories")
        If sCats = "" Then
            sCats = "Agriculture|Animal care|Aviation|Baking|Boat Building|Building and Construction|Business Administration|Computing Plumbing|Contracting|Dairy Manufacturing|Education|Electrical|Electricity Supply|Engineering|Food Processing|Forestry|Furniture and Joinery|Hairdressing|Health|Horticulture|Hospitality|Media|Motor Engineering|Other|Plastics|Printing and Design|Public Sector|Retail|Road Transport|Seafood|Sport and Recreation|Sports|Telecommunications|Tourism|Turf|"
            save_default("Categories", sCats)
        End If
        ' Each pass adds the text before the first "|" and drops it with its pipe. For "A|B|" the
        ' first pass finds "|" at 2 and adds "A", leaving "B|". The next adds "B", leaving "", and
        ' InStr returns 0. An item is only added while a pipe remains, which is why the seeded
        ' list ends with "|".
        i = InStr(sCats, "|")
        Do While i > 0
            cmbExpcat.Items.Add(sLeft(sCats, i - 1))
            sCats = sRight(sCats, Len(sCats) - i)
            i = InStr(sCats, "|")
        Loop
    End Sub
    ''' <summary>
    ''' Lets the user edit the category list in the shared popup. sPurpose and sList must be set
    ''' before setup. ShowDialog blocks until the popup closes, so load_categories then picks up
    ''' whatever the popup saved.
    ''' </summary>
    Private Sub cmdUpdatecategories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdatecategories.Click
        frmFIPopup.sPurpose = "Categories"
        frmFIPopup.sList = get_default("Categories")
        frmFIPopup.setup()
        frmFIPopup.ShowDialog()
        load_categories()
    End Sub
    ''' <summary>
    ''' Each GotFocus handler overwrites the single shared sdatain. The value compared on LostFocus
    ''' is therefore always the text of whichever control was entered last.
    ''' </summary>
    Private Sub txtstudentyear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStudentyear.GotFocus
        sdatain = txtStudentyear.Text
    End Sub
    Private Sub txtstudentyear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStudentyear.KeyDown
        ' Enter and Down move to the next field and Up to the previous one, in this order: year,
        ' title, category, employer, start, end, hours, weeks, times note, comment.
        ' SuppressKeyPress keeps the key from also reaching the text box.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtExperience.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtstudentyear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStudentyear.LostFocus
        ' The year is only saved when it changed and a title exists. Without a title there is no
        ' stored experience to update yet.
        If Not txtStudentyear.Text = sdatain And Not Trim(txtExperience.Text) = "" Then
            grdWork.Cell(iExprow, 1).Text = txtStudentyear.Text
            update_experience("[Year]", 1)
        End If
    End Sub
    Private Sub txtExperience_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExperience.GotFocus
        sdatain = txtExperience.Text
    End Sub
    Private Sub txtExperience_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExperience.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            cmbExpcat.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtStudentyear.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtExperience_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExperience.LostFocus
        ' A changed, non-blank title either updates the current row or, when no row is selected
        ' (iExprow is 0), creates one. Clearing the title to blank saves nothing.
        If Not txtExperience.Text = sdatain And Not Trim(txtExperience.Text) = "" Then
            If iExprow > 0 Then
                grdWork.Cell(iExprow, 2).Text = txtExperience.Text
                ' A row with no year gets the value of txtYear, a different control from
                ' txtStudentyear.
                If grdWork.Cell(iExprow, 1).Text = "" Then grdWork.Cell(iExprow, 1).Text = txtYear.Text
                update_experience("[Title]", 2)
            Else
                ' A new row is appended and becomes the current row, so the fields entered next
                ' update it rather than creating another.
                grdWork.Rows = grdWork.Rows + 1
                iExprow = grdWork.Rows - 1
                ' -999 marks the ID column while the row has not yet been stored.
                grdWork.Cell(iExprow, 0).Text = "-999"
                grdWork.Cell(iExprow, 1).Text = txtStudentyear.Text
                grdWork.Cell(iExprow, 2).Text = txtExperience.Text
                save_experiences(iExprow, lExpID)
                ' The ID column is then filled from lExpID. This relies on save_experiences
                ' leaving the new record's ID in lExpID.
                grdWork.Cell(iExprow, 0).Text = lExpID.ToString
            End If
        End If
    End Sub
    Private Sub cmbExpcat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExpcat.GotFocus
        sdatain = cmbExpcat.Text
    End Sub
    Private Sub cmbExpcat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExpcat.SelectedIndexChanged
        ' bSetting is True while grdWork_Click loads the row, so loading a row does not trigger a
        ' save here.
        If Not bSetting Then
            If Not cmbExpcat.Text = sdatain And Not Trim(txtExperience.Text) = "" Then
                ' A category can only be stored against an existing row. With no row, a non-empty
                ' choice prompts for a title and nothing is saved.
                If iExprow > 0 Then
                    grdWork.Cell(iExprow, 3).Text = cmbExpcat.Text
                    update_experience("[Category]", 3)
                    ' Focus moves on to the employer after a successful save, following the same
                    ' field order as the key handlers.
                    cmbEmployer.Focus()
                Else
                    If Not cmbExpcat.Text = "" Then
                        MsgBox("Please give the experience a name before selecting a category")
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub cmbEmployer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEmployer.GotFocus
        sdatain = cmbEmployer.Text
    End Sub
    Private Sub cmbEmployer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEmployer.SelectedIndexChanged
        If Not bSetting Then
            ' Changing the employer looks up its record to find its ID, saves that ID, and
            ' refreshes the detail labels.
            If Not cmbEmployer.Text = sdatain And Not Trim(txtExperience.Text) = "" Then
                If iExprow > 0 Then
                    grdWork.Cell(iExprow, 5).Text = cmbEmployer.Text
                    Dim dt As DataTable
                    Dim WDAtemp As New WDABase
                    WDAtemp.OpenConnection()
                    WDAtemp.SQL = "Select * from [Employers] where [Employer] = '" & twinapostrophes(cmbEmployer.Text) & "'"
                    WDAtemp.InitialiseCommand()
                    WDAtemp.InitialiseDataAdapter()
                    dt = New DataTable
                    WDAtemp.FillDataTable(dt)
                    ' Column 4 receives item 0 of the employer row, and that column is what
                    ' update_experience then saves as [Employer ID]. If no employer matches,
                    ' column 4 keeps its old value but the update still runs.
                    If dt.Rows.Count > 0 Then
                        grdWork.Cell(iExprow, 4).Text = "" & dt.Rows(0).Item(0)
                        Label159.Text = cmbEmployer.Text
                        Label160.Text = "" & dt.Rows(0).Item(2).ToString
                        Label162.Text = "" & dt.Rows(0).Item(3).ToString & vbCr & dt.Rows(0).Item(4).ToString & vbCr & dt.Rows(0).Item(5).ToString & vbCr & dt.Rows(0).Item(6).ToString
                        Label163.Text = "" & dt.Rows(0).Item(11).ToString & vbCr & dt.Rows(0).Item(12).ToString & vbCr & dt.Rows(0).Item(13).ToString & vbCr & dt.Rows(0).Item(14).ToString
                        Label164.Text = "" & dt.Rows(0).Item(7).ToString
                        Label165.Text = "" & dt.Rows(0).Item(8).ToString
                        Label166.Text = "" & dt.Rows(0).Item(9).ToString
                        Label167.Text = "" & dt.Rows(0).Item(15).ToString
                    End If
                    dt.Dispose()
                    WDAtemp.Dispose()
                    update_experience("[Employer ID]", 4)
                    ' The ID column is refreshed from lExpID after the update, as in the new-row
                    ' branch of txtExperience_LostFocus.
                    grdWork.Cell(iExprow, 0).Text = lExpID.ToString
                    txtStartdate.Focus()
                Else
                    If Not cmbEmployer.Text = "" Then
                        MsgBox("Please give the experience a name before selecting an employer")
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub txtstartdate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartdate.GotFocus
        sdatain = txtStartdate.Text
    End Sub
    Private Sub txtstartdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStartdate.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtEnddate.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            cmbEmployer.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' When a title exists, a changed start date is passed through check_date and written back to
    ''' the box before saving, so the grid and the store both get the checked text. Without a title,
    ''' a non-empty entry is rejected and cleared.
    ''' </summary>
    Private Sub txtstartdate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartdate.LostFocus
        If Not txtStartdate.Text = sdatain Then
            If Not Trim(txtExperience.Text) = "" Then
                txtStartdate.Text = check_date(txtStartdate.Text)
                grdWork.Cell(iExprow, 6).Text = txtStartdate.Text
                update_experience("[Startdate]", 6)
            Else
                If txtStartdate.Text <> "" Then
                    MsgBox("Please give the experience a name before entering a start date ")
                    txtStartdate.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub txtenddate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEnddate.GotFocus
        sdatain = txtEnddate.Text
    End Sub
    Private Sub txtenddate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEnddate.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtHoursperweek.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtStartdate.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the start date: the end date goes through check_date before it is stored, and
    ''' it is cleared with a prompt when there is no title.
    ''' </summary>
    Private Sub txtenddate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEnddate.LostFocus
        If Not txtEnddate.Text = sdatain Then
            If Not Trim(txtExperience.Text) = "" Then
                txtEnddate.Text = check_date(txtEnddate.Text)
                grdWork.Cell(iExprow, 7).Text = txtEnddate.Text
                update_experience("[Enddate]", 7)
            Else
                If txtEnddate.Text <> "" Then
                    MsgBox("Please give the experience a name before entering an end date ")
                    txtEnddate.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub txthoursperweek_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHoursperweek.GotFocus
        sdatain = txtHoursperweek.Text
    End Sub
    Private Sub txthoursperweek_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHoursperweek.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtWeeks.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtEnddate.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Hours per week is saved as typed, with no check_date or numeric check. Without a title a
    ''' non-empty entry is cleared.
    ''' </summary>
    Private Sub txthoursperweek_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHoursperweek.LostFocus
        If Not txtHoursperweek.Text = sdatain Then
            If Not Trim(txtExperience.Text) = "" Then
                grdWork.Cell(iExprow, 8).Text = txtHoursperweek.Text
                update_experience("[Hoursperweek]", 8)
            Else
                If txtHoursperweek.Text <> "" Then
                    MsgBox("Please give the experience a name before entering hours per week")
                    txtHoursperweek.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub txtweeks_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeeks.GotFocus
        sdatain = txtWeeks.Text
    End Sub
    Private Sub txtweeks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWeeks.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtTimesnote.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtHoursperweek.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Weeks follows the hours rule: stored as typed when a title exists, cleared with a prompt
    ''' when there is none.
    ''' </summary>
    Private Sub txtweeks_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeeks.LostFocus
        If Not txtWeeks.Text = sdatain Then
            If Not Trim(txtExperience.Text) = "" Then
                grdWork.Cell(iExprow, 9).Text = txtWeeks.Text
                update_experience("[Weeks]", 9)
            Else
                If txtWeeks.Text <> "" Then
                    MsgBox("Please give the experience a name before entering weeks")
                    txtWeeks.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub txttimesnote_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimesnote.GotFocus
        sdatain = txtTimesnote.Text
    End Sub
    Private Sub txttimesnote_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTimesnote.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtExpComment.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up Then
            txtWeeks.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' The times note is stored as typed when it changed and a title exists.
    ''' </summary>
    Private Sub txttimesnote_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimesnote.LostFocus
        If Not txtTimesnote.Text = sdatain Then
            If Not Trim(txtExperience.Text) = "" Then
                grdWork.Cell(iExprow, 10).Text = txtTimesnote.Text
                update_experience("[Timesnote]", 10)
            Else
                If txtTimesnote.Text <> "" Then
                    MsgBox("Please give the experience a name before entering a times note")
                    txtTimesnote.Text = ""
                End If
            End If
        End If
    End Sub
    Private Sub txtexpcomment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExpComment.GotFocus
        sdatain = txtExpComment.Text
    End Sub
    ''' <summary>
    ''' This is the last field, so Enter and Down do nothing here and the key is not suppressed.
    ''' Only Up moves focus back.
    ''' </summary>
    Private Sub txtexpcomment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExpComment.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
        ElseIf e.KeyCode = Keys.Up Then
            txtTimesnote.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtexpcomment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExpComment.LostFocus
        ' A changed comment also re-runs check_date on the start date and saves it to column 6,
        ' then saves the comment to column 11.
        If Not txtExpComment.Text = sdatain Then
            If Not Trim(txtExperience.Text) = "" Then
                txtStartdate.Text = check_date(txtStartdate.Text)
                grdWork.Cell(iExprow, 6).Text = txtStartdate.Text
                update_experience("[Startdate]", 6)
                grdWork.Cell(iExprow, 11).Text = txtExpComment.Text
                update_experience("[Comment]", 11)
            Else
                If txtExpComment.Text <> "" Then
                    MsgBox("Please give the experience a name before entering a comment")
                    txtExpComment.Text = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' On the achievement grids, a click in column 1 of a data row stamps today's date only if the
    ''' cell is empty, so existing dates are never overwritten. A click in column 2 records the row
    ''' in iachrow, a value shared by all eight achievement grids.
    ''' </summary>
    Private Sub grdAchievements7_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAchievements7.MouseClick
        Dim irow, icol As Integer
        irow = grdAchievements7.MouseRow
        icol = grdAchievements7.MouseCol
        If irow > 0 And icol = 1 Then
            ' In a .NET format string "/" is the culture's date separator, so the stamped text
            ' follows the current culture's separator.
            If grdAchievements7.Cell(irow, icol).Text = "" Then grdAchievements7.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
        ElseIf irow > 0 And icol = 2 Then
            iachrow = irow
        End If
    End Sub
    ''' <summary>
    ''' Same date-stamp and iachrow behaviour as grdAchievements7.
    ''' </summary>
    Private Sub grdAchievements8_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAchievements8.MouseClick
        Dim irow, icol As Integer
        irow = grdAchievements8.MouseRow
        icol = grdAchievements8.MouseCol
        If irow > 0 And icol = 1 Then
            If grdAchievements8.Cell(irow, icol).Text = "" Then grdAchievements8.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
        ElseIf irow > 0 And icol = 2 Then
            iachrow = irow
        End If
    End Sub
    ''' <summary>
    ''' Same behaviour as grdAchievements7. Clicking here replaces any row that another achievement
    ''' grid stored in iachrow.
    ''' </summary>
    Private Sub grdAchievements9_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAchievements9.MouseClick
        Dim irow, icol As Integer
        irow = grdAchievements9.MouseRow
        icol = grdAchievements9.MouseCol
        If irow > 0 And icol = 1 Then
            If grdAchievements9.Cell(irow, icol).Text = "" Then grdAchievements9.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
        ElseIf irow > 0 And icol = 2 Then
            iachrow = irow
        End If
    End Sub
    ''' <summary>
    ''' Same date-stamp and row-tracking behaviour as the other achievement grids.
    ''' </summary>
    Private Sub grdAchievements10_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAchievements10.MouseClick
        Dim irow, icol As Integer
        irow = grdAchievements10.MouseRow
        icol = grdAchievements10.MouseCol
        If irow > 0 And icol = 1 Then
            If grdAchievements10.Cell(irow, icol).Text = "" Then grdAchievements10.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
        ElseIf irow > 0 And icol = 2 Then
            iachrow = irow
        End If
    End Sub
    ''' <summary>
    ''' Same date-stamp and row-tracking behaviour as the other achievement grids.
    ''' </summary>
    Private Sub grdAchievements11_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAchievements11.MouseClick
        Dim irow, icol As Integer
        irow = grdAchievements11.MouseRow
        icol = grdAchievements11.MouseCol
        If irow > 0 And icol = 1 Then
            If grdAchievements11.Cell(irow, icol).Text = "" Then grdAchievements11.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
        ElseIf irow > 0 And icol = 2 Then
            iachrow = irow
        End If
    End Sub
    ''' <summary>
    ''' Same date-stamp and row-tracking behaviour as the other achievement grids.
    ''' </summary>
    Private Sub grdAchievements12_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAchievements12.MouseClick
        Dim irow, icol As Integer
        irow = grdAchievements12.MouseRow
        icol = grdAchievements12.MouseCol
        If irow > 0 And icol = 1 Then
            If grdAchievements12.Cell(irow, icol).Text = "" Then grdAchievements12.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
        ElseIf irow > 0 And icol = 2 Then
            iachrow = irow
        End If
    End Sub
    ''' <summary>
    ''' Same date-stamp and row-tracking behaviour as the other achievement grids.
    ''' </summary>
    Private Sub grdAchievements13_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAchievements13.MouseClick
        Dim irow, icol As Integer
        irow = grdAchievements13.MouseRow
        icol = grdAchievements13.MouseCol
        If irow > 0 And icol = 1 Then
            If grdAchievements13.Cell(irow, icol).Text = "" Then grdAchievements13.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
        ElseIf irow > 0 And icol = 2 Then
            iachrow = irow
        End If
    End Sub
    ''' <summary>
    ''' Same date-stamp and row-tracking behaviour as the other achievement grids.
    ''' </summary>
    Private Sub grdAchievements14_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdAchievements14.MouseClick
        Dim irow, icol As Integer
        irow = grdAchievements14.MouseRow
        icol = grdAchievements14.MouseCol
        If irow > 0 And icol = 1 Then
            If grdAchievements14.Cell(irow, icol).Text = "" Then grdAchievements14.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
        ElseIf irow > 0 And icol = 2 Then
            iachrow = irow
        End If
    End Sub
    ''' <summary>
    ''' On the goal grids, column 1 is stamped with today's date if empty. Column 5 opens the
    ''' comment dialog only after that row has a date, so a goal must be dated before it can take a
    ''' comment.
    ''' </summary>
    Private Sub grdGoals7_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGoals7.MouseClick
        Dim irow, icol As Integer
        irow = grdGoals7.MouseRow
        icol = grdGoals7.MouseCol
        If irow > 0 Then
            If icol = 1 Then
                If grdGoals7.Cell(irow, icol).Text = "" Then grdGoals7.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
            ElseIf icol = 5 And Not grdGoals7.Cell(irow, 1).Text = "" Then
                frmFIComment.sComment = grdGoals7.Cell(irow, icol).Text
                frmFIComment.setup()
                frmFIComment.ShowDialog()
                ' The dialog reports a cancel by returning the text "Cancel", so the cell keeps
                ' its old text. As a result, a comment that is exactly "Cancel" can never be
                ' saved.
                If Not frmFIComment.sComment = "Cancel" Then grdGoals7.Cell(irow, icol).Text = frmFIComment.sComment
                ' Close is called after ShowDialog returns, ready for setup to prepare the dialog
                ' again on the next click.
                frmFIComment.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same date-stamp and comment-dialog rules as grdGoals7, applied to grdGoals8.
    ''' </summary>
    Private Sub grdGoals8_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGoals8.MouseClick
        Dim irow, icol As Integer
        irow = grdGoals8.MouseRow
        icol = grdGoals8.MouseCol
        If irow > 0 Then
            If icol = 1 Then
                If grdGoals8.Cell(irow, icol).Text = "" Then grdGoals8.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
            ElseIf icol = 5 And Not grdGoals8.Cell(irow, 1).Text = "" Then
                frmFIComment.sComment = grdGoals8.Cell(irow, icol).Text
                frmFIComment.setup()
                frmFIComment.ShowDialog()
                If Not frmFIComment.sComment = "Cancel" Then grdGoals8.Cell(irow, icol).Text = frmFIComment.sComment
                frmFIComment.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same date-stamp and comment-dialog rules as grdGoals7, applied to grdGoals9.
    ''' </summary>
    Private Sub grdGoals9_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGoals9.MouseClick
        Dim irow, icol As Integer
        irow = grdGoals9.MouseRow
        icol = grdGoals9.MouseCol
        If irow > 0 Then
            If icol = 1 Then
                If grdGoals9.Cell(irow, icol).Text = "" Then grdGoals9.Cell(irow, icol).Text = Format(Today, "dd/MM/yyyy")
            ElseIf icol = 5 And Not grdGoals9.Cell(irow, 1).Text = "" Then
                frmFIComment.sComment = grdGoals9.Cell(irow, icol).Text
                frmFIComment.setup()
                frmFIComment.ShowDialog()
                If Not frmFIComment.sComment = "Cancel" Then grdGoals9.Cell(irow, icol).Text = frmFIComment.sComment
                frmFIComment.Close()
            End If
        End If
    End Sub

End Class
