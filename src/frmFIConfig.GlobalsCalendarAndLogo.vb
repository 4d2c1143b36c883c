' Maintains several configuration tabs of the form, storing each setting as a string through
' get_default and save_default. These cover the per-year student access options, turning imported
' staff rows into users, the photo folder and file naming, a calendar of events, and the size and
' file of the document logo. Loaders such as load_restrictions and cmdGlobals_Click set bSetting
' while they set controls, so that guarded change handlers do not write the values straight back.
' grdStaff_MouseDown stores the start row in iRowhold, and grdStaff_MouseUp reads it. The calendar
' is written to one "Calendar" string when the grid loses focus and is parsed back by
' load_existing_events.
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class frmFIConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set the first time staff rows are clicked with none of the five rights boxes ticked, so the
    ''' warning appears once per form instance; later clicks are processed whatever the boxes show.
    ''' </summary>
    Private bWarning_given As Boolean

#Region "Form Code"
    ''' <summary>
    ''' Each area is read from a key of the form "Student &lt;area&gt; " &amp; sYear, so every year
    ''' has its own settings. A stored "2" selects one button, and "1" or a missing value (empty
    ''' string) selects the usual default. Any other value, such as the "0" written by the third
    ''' button's handler, selects the third button.
    ''' </summary>
    Private Sub load_restrictions(ByVal iYear As Integer)
        Dim i As Integer

        ' Guards the CheckedChanged handlers so that selecting buttons here does not save the same
        ' values straight back.
        bSetting = True


        ' Example: a stored value of "0" for personal details is neither "2" nor "1" nor empty, so
        ' it falls to the Else branch and selects RadioButton25.
        If get_default("Student personal " & sYear) = "2" Then
            RadioButton22.Checked = True
        ElseIf get_default("Student personal " & sYear) = "1" Or get_default("Student personal " & sYear) = "" Then
            RadioButton23.Checked = True
        Else
            RadioButton25.Checked = True
        End If

        ' Unlike the other areas, years has four choices: "3", "2", "1" or missing, and anything
        ' else.
        If get_default("Student years " & sYear) = "3" Then
            RadioButton24.Checked = True
        ElseIf get_default("Student years " & sYear) = "2" Then
            RadioButton5.Checked = True
        ElseIf get_default("Student years " & sYear) = "1" Or get_default("Student years " & sYear) = "" Then
            RadioButton4.Checked = True
        Else
            RadioButton26.Checked = True
        End If

        If get_default("Student subjects " & sYear) = "2" Then
            RadioButton6.Checked = True
        ElseIf get_default("Student subjects " & sYear) = "1" Or get_default("Student subjects " & sYear) = "" Then
            RadioButton7.Checked = True
        Else
            RadioButton27.Checked = True
        End If

        If get_default("Student pathways " & sYear) = "2" Then
            RadioButton8.Checked = True
        ElseIf get_default("Student pathways " & sYear) = "1" Or get_default("Student pathways " & sYear) = "" Then
            RadioButton9.Checked = True
        Else
            RadioButton28.Checked = True
        End If

        If get_default("Student nzqa " & sYear) = "2" Then
            RadioButton10.Checked = True
        ElseIf get_default("Student nzqa " & sYear) = "1" Or get_default("Student nzqa " & sYear) = "" Then
            RadioButton11.Checked = True
        Else
            RadioButton29.Checked = True
        End If

        If get_default("Student events " & sYear) = "2" Then
            RadioButton12.Checked = True
        ElseIf get_default("Student events " & sYear) = "1" Or get_default("Student events " & sYear) = "" Then
            RadioButton13.Checked = True
        Else
            RadioButton30.Checked = True
        End If

        If get_default("Student general " & sYear) = "2" Then
            RadioButton14.Checked = True
        ElseIf get_default("Student general " & sYear) = "1" Or get_default("Student general " & sYear) = "" Then
            RadioButton15.Checked = True
        Else
            RadioButton31.Checked = True
        End If

        If get_default("Student caregivers " & sYear) = "2" Then
            RadioButton16.Checked = True
        ElseIf get_default("Student caregivers " & sYear) = "1" Or get_default("Student caregivers " & sYear) = "" Then
            RadioButton17.Checked = True
        Else
            RadioButton32.Checked = True
        End If

        If get_default("Student destination " & sYear) = "2" Then
            RadioButton18.Checked = True
        ElseIf get_default("Student destination " & sYear) = "1" Or get_default("Student destination " & sYear) = "" Then
            RadioButton19.Checked = True
        Else
            RadioButton33.Checked = True
        End If

        If get_default("Student logon " & sYear) = "2" Then
            RadioButton20.Checked = True
        ElseIf get_default("Student logon " & sYear) = "1" Or get_default("Student logon " & sYear) = "" Then
            RadioButton21.Checked = True
        Else
            RadioButton34.Checked = True
        End If

        ' Round-trips with the handlers below: RadioButton35 saves "0", RadioButton37 saves "1"
        ' and RadioButton36 saves "2", matching the branches that select each one here.
        If get_default("Student experiences " & sYear) = "2" Then
            RadioButton36.Checked = True
        ElseIf get_default("Student experiences " & sYear) = "1" Or get_default("Student experiences " & sYear) = "" Then
            RadioButton37.Checked = True
        Else
            RadioButton35.Checked = True
        End If

        ' The two access boxes are ticked when no value is stored, whereas the update boxes
        ' further down are ticked only by an explicit "1".
        If get_default("Student access 1 " & sYear) = "1" Or get_default("Student access 1 " & sYear) = "" Then
            chkStudentaccess1.Checked = True
        Else
            chkStudentaccess1.Checked = False
        End If
        If get_default("Student access 2 " & sYear) = "1" Or get_default("Student access 2 " & sYear) = "" Then
            chkStudentAccess2.Checked = True
        Else
            chkStudentAccess2.Checked = False
        End If
        If get_default("Student choices update " & sYear) = "1" Then
            CheckBox10.Checked = True
        Else
            CheckBox10.Checked = False
        End If
        If get_default("Student pathway update " & sYear) = "1" Then
            CheckBox11.Checked = True
        Else
            CheckBox11.Checked = False
        End If
        ' CheckBox14 is shown only when bKamar is set or sCMPath holds a real choice, not empty
        ' and not "Not using either". Its checked state is still loaded from storage while it is
        ' hidden.
        If bKamar Or (sCMPath <> "" And sCMPath <> "Not using either") Then
            CheckBox14.Visible = True
        Else
            CheckBox14.Visible = False
        End If
        If get_default("Student MUSAC update " & sYear) = "1" Then
            CheckBox14.Checked = True
        Else
            CheckBox14.Checked = False
        End If
        If get_default("Student subjects update " & sYear) = "1" Then
            CheckBox12.Checked = True
        Else
            CheckBox12.Checked = False
        End If
        If get_default("Student events update " & sYear) = "1" Then
            CheckBox13.Checked = True
        Else
            CheckBox13.Checked = False
        End If
        If get_default("Student experiences update " & sYear) = "1" Then
            CheckBox15.Checked = True
        Else
            CheckBox15.Checked = False
        End If
        bSetting = False

    End Sub

    ''' <summary>
    ''' Stores the Boolean as the text "True" or "False".
    ''' </summary>
    Private Sub chk1234_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk1234.CheckedChanged

        save_default("1234", chk1234.Checked.ToString)

    End Sub

    Private Sub cmbPassword_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPassword.SelectedIndexChanged
        ' Index 0 to 3 keeps the four-digit pin 1234. A higher index takes that many leading
        ' characters of "12345678", using the number in txtDigits. For example, txtDigits "6"
        ' gives "123456", and non-numeric text gives Val 0 and so an empty pin.
        save_default("Pin digits", "" & cmbPassword.SelectedIndex.ToString)
        If cmbPassword.SelectedIndex > 3 Then
            chk1234.Text = "Initially, allocate every student the default pin : " & sLeft("12345678", CInt(Val(txtDigits.Text)))
        Else
            chk1234.Text = "Initially, allocate every student the default pin : 1234"
        End If

    End Sub

    ''' <summary>
    ''' Fills the globals tab from stored values, then switches the tab control to that page.
    ''' </summary>
    Private Sub cmdGlobals_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGlobals.Click
        Dim svalue As String

        If get_default("Records students") = "Yes" Then
            optYes.Checked = True
        Else
            optNo.Checked = True
        End If


        tabConfig.SelectedIndex = 9

        svalue = get_default("PhotoDir")
        If svalue <> "" Then
            txtPhotoDir.Text = svalue
        End If

        ' The list is cleared and rebuilt each time so items are not added twice. Their order
        ' matters: indices 0 to 7 are ID-based names and 8 onward are built from student names,
        ' which cmbPhotoformat_SelectedIndexChanged relies on.
        With cmbPhotoformat
            .Items.Clear()
            .Items.Add("School SMS ID.jpg  eg  13579.jpg")
            .Items.Add("School SMS ID.bmp  eg  13579.bmp")
            .Items.Add("NSI.jpg eg  2345678.jpg")
            .Items.Add("NSI.bmp eg  2345678.bmp")
            .Items.Add("PC School SMS ID.jpg  eg  'PC34567.jpg'")
            .Items.Add("PC School SMS ID.bmp  eg  'PC34567.bmp'")
            .Items.Add("PCNSI.jpg  eg  'PC135798642.jpg'")
            .Items.Add("PCNSI.bmp  eg  'PC135798642.bmp'")
            .Items.Add("Firstname Surname.jpg")
            .Items.Add("firstname surname.jpg")
            .Items.Add("FirstnameSurname.jpg")
            .Items.Add("firstnamesurname.jpg")
            .Items.Add("Preferredname Surname.jpg")
            .Items.Add("preferredname surname.jpg")
            .Items.Add("PreferrednameSurname.jpg")
            .Items.Add("preferrednamesurname.jpg")
            .Items.Add("Firstname Surname.bmp")
            .Items.Add("firstname surname.bmp")
            .Items.Add("FirstnameSurname.bmp")
            .Items.Add("firstnamesurname.bmp")
            .Items.Add("Preferredname Surname.bmp")
            .Items.Add("preferredname surname.bmp")
            .Items.Add("PreferrednameSurname.bmp")
            .Items.Add("preferrednamesurname.bmp")
        End With
        ' bSetting stops cmbPhotoformat_SelectedIndexChanged from re-saving the format and showing
        ' its apostrophe message while the stored value is put back.
        bSetting = True
        svalue = get_default("PhotoFormat")
        If svalue <> "" Then
            cmbPhotoformat.Text = svalue
        End If
        bSetting = False

    End Sub

    Private Sub optYes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optYes.CheckedChanged
        save_default("Records students", "Yes")
    End Sub

    Private Sub optNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNo.CheckedChanged
        save_default("Records students", "No")
    End Sub

    ''' <summary>
    ''' Copies the values held in columns 5 and 6 into columns 3 and 4, which grdStaff_MouseUp reads
    ''' as entry code and password. The loop starts at 1 to skip the header row.
    ''' </summary>
    Private Sub optPassword1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPassword1.Click
        Dim i As Integer

        If optPassword1.Checked = True Then
            For i = 1 To grdStaff.Rows - 1
                grdStaff.Cell(i, 3).Text = grdStaff.Cell(i, 5).Text
                grdStaff.Cell(i, 4).Text = grdStaff.Cell(i, 6).Text
            Next
        End If

    End Sub


    ''' <summary>
    ''' Builds the entry code from column 1 and the password from column 2. It keeps only letters
    ''' and digits and lowercases the result, so "O'Brien-Smith" becomes "obriensmith".
    ''' </summary>
    Private Sub optpassword2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optpassword2.Click
        Dim i As Integer
        Dim j As Integer
        Dim sorig As String
        Dim s As String

        If optpassword2.Checked = True Then
            For i = 1 To grdStaff.Rows - 1
                sorig = grdStaff.Cell(i, 1).Text
                s = ""
                For j = 1 To Len(sorig)

                    ' The test runs on the lowercased character so that capitals match the set.
                    ' The original character is kept and the whole string is lowercased once
                    ' afterwards.
                    If InStr("abcdefghijlkmnopqrstuvwxyz1234567890", Mid$(LCase(sorig), j, 1)) > 0 Then s = s & Mid$(sorig, j, 1)
                Next j

                grdStaff.Cell(i, 3).Text = LCase(s)

                sorig = grdStaff.Cell(i, 2).Text
                s = ""
                For j = 1 To Len(sorig)

                    If InStr("abcdefghijlkmnopqrstuvwxyz1234567890", Mid$(LCase(sorig), j, 1)) > 0 Then s = s & Mid$(sorig, j, 1)
                Next j

                grdStaff.Cell(i, 4).Text = LCase(s)
            Next i
        End If

    End Sub

    Private Sub grdStaff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdStaff.Load

    End Sub

    ''' <summary>
    ''' Runs after grdStaff_MouseDown has stored the start row in iRowhold. A click on a single row
    ''' saves that one row as a user and reloads the list. A drag saves every row in the range and
    ''' reloads once at the end. The grid selection is cleared after either case.
    ''' </summary>
    Private Sub grdStaff_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdStaff.MouseUp
        Dim i As Integer
        Dim j As Integer
        Dim h As Integer
        Dim s As String

        i = grdStaff.MouseRow      'which row clicked
        ' True only when none of the five rights boxes (chkRecord, CheckBox8, CheckBox9, chkUsers,
        ' chkSchedules) is ticked.
        If Not chkRecord.Checked And Not CheckBox8.Checked And Not CheckBox9.Checked And Not chkUsers.Checked And Not chkSchedules.Checked Then
            If Not bWarning_given Then
                bWarning_given = True
                MsgBox("Please specify rights for imported staff members before selecting them." & Chr(13) & "i.e. set the rights for your imported user(s) now, then select them.")
                ' Resets the start row before leaving, so nothing is imported on this click.
                iRowhold = 0
                Exit Sub

            End If

        End If

        If i = iRowhold Then
            ' only allow changing to 'normal'
            bSetting = True
            ' Zeroing lUserrec stops chkRecord_CheckedChanged and chkConfig_CheckedChanged from
            ' calling save_user, because both require it to be non-zero.
            txtName.Text = ""
            txtEntrycode.Text = ""
            txtPassword.Text = ""

            lUserrec = 0
            lUserrow = 0

            bSetting = False

            ' The display name is column 2, a space, then column 1. If column 2 is empty no space
            ' is added, so "Jane" and "Doe" give "Jane Doe", and an empty column 2 with "Doe"
            ' gives "Doe".
            s = "" & grdStaff.Cell(i, 2).Text
            If s <> "" Then s = s & " "
            s = s & grdStaff.Cell(i, 1).Text
            txtName.Text = s

            txtEntrycode.Text = grdStaff.Cell(i, 3).Text
            txtPassword.Text = grdStaff.Cell(i, 4).Text


            If txtName.Text <> "" Then
                ' Rows with an empty name, or whose name equals sDatain, are not saved.
                If txtName.Text <> sDatain Then
                    ' allow changing to 'normal'
                    bFull_user = True
                    ' bFull_user is True only for the length of this save_user call.
                    save_user()
                    bFull_user = False
                    ' reload
                    load_users()
                End If
            End If
        Else
            ' more than one row highlighted
            If iRowhold > i Then
                ' swap round
                j = i
                ' Makes iRowhold the lower row so the For loop counts upward. A drag from row 7 up
                ' to row 3 becomes the loop 3 to 7.
                i = iRowhold
                iRowhold = j
            End If

            ' Saves each row in the inclusive range the same way as the single-row case.
            ' load_users runs once after the loop instead of once per row.
            For j = iRowhold To i
                bSetting = True
                txtName.Text = ""
                txtEntrycode.Text = ""
                txtPassword.Text = ""

                lUserrec = 0
                lUserrow = 0

                bSetting = False

                s = "" & grdStaff.Cell(j, 2).Text
                If s <> "" Then s = s & " "
                s = s & grdStaff.Cell(j, 1).Text
                txtName.Text = s

                txtEntrycode.Text = grdStaff.Cell(j, 3).Text
                txtPassword.Text = grdStaff.Cell(j, 4).Text

                If txtName.Text <> "" Then
                    If txtName.Text <> sDatain Then
                        ' allow 'normal'
                        bFull_user = True
                        save_user()
                        bFull_user = False

                    End If
                End If

            Next j
            load_users()
        End If
        ' Clears the highlighted grid selection after the rows are processed.
        grdStaff.Selection.DeleteByRow()
    End Sub


    ''' <summary>
    ''' Records the row under the pointer when the button goes down, so MouseUp can tell a click on
    ''' one row from a drag over several.
    ''' </summary>
    Private Sub grdStaff_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdStaff.MouseDown

        iRowhold = grdStaff.MouseRow      ' remember which row selected

    End Sub

    ''' <summary>
    ''' Saves the loaded user's rights only after a user's change; nothing is saved while bSetting
    ''' is True or when no user record is loaded (lUserrec = 0).
    ''' </summary>
    Private Sub chkRecord_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRecord.CheckedChanged
        If bSetting = False Then
            If lUserrec <> 0 Then save_user()
        End If
    End Sub

    Private Sub txtMinutes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinutes.LostFocus
        ' The key has sUsername appended with no space, so each user has their own interval. It is
        ' saved when focus leaves the box, not on every keystroke.
        save_default("Message check" & sUsername, txtMinutes.Text)

    End Sub

    ''' <summary>
    ''' The three experiences buttons save "0", "1" and "2", the values load_restrictions maps back
    ''' to RadioButton35, RadioButton37 and RadioButton36.
    ''' </summary>
    Private Sub RadioButton35_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton35.CheckedChanged
        If bSetting = False Then
            save_default("Student experiences " & sYear, "0")
        End If

    End Sub

    Private Sub RadioButton37_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton37.CheckedChanged
        If bSetting = False Then
            save_default("Student experiences " & sYear, "1")
        End If

    End Sub

    Private Sub RadioButton36_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton36.CheckedChanged
        If bSetting = False Then
            save_default("Student experiences " & sYear, "2")
        End If

    End Sub

    ''' <summary>
    ''' Saved as "0" or "1"; load_restrictions ticks the box only for "1".
    ''' </summary>
    Private Sub CheckBox15_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        If bSetting = False Then
            If CheckBox15.Checked = False Then
                save_default("Student experiences update " & sYear, "0")
            Else
                save_default("Student experiences update " & sYear, "1")
            End If
        End If

    End Sub

    Private Sub chkConfig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConfig.CheckedChanged
        If bSetting = False Then
            If lUserrec <> 0 Then save_user()
        End If

    End Sub

    ''' <summary>
    ''' Choosing not to use Star stores an empty path and shows an explanatory text in place of one.
    ''' optgateway2 below does the same for Gateway.
    ''' </summary>
    Private Sub optStar2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optStar2.CheckedChanged
        If optStar2.Checked = True Then
            txtStarPath.Text = "Not using Star"
            sStarPath = ""
            save_default("StarPath", sStarPath)
        End If
    End Sub

    Private Sub optgateway2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optgateway2.CheckedChanged
        If optgateway2.Checked = True Then
            txtGatewayPath.Text = "Not using Gateway"
            sGatewayPath = ""
            save_default("GatewayPath", sGatewayPath)
        End If
    End Sub

    ''' <summary>
    ''' The folder dialog starts at the current folder, or at sApppath when none is set. Its result
    ''' code is ignored, so after a cancel SelectedPath still holds the starting folder. A path is
    ''' saved only when it differs from sApppath, so sApppath itself is never stored as the photo
    ''' folder.
    ''' </summary>
    Private Sub txtPhotoDir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhotoDir.Click
        If txtPhotoDir.Text <> "" Then
            FolderBrowserDialog1.SelectedPath = txtPhotoDir.Text
        Else
            FolderBrowserDialog1.SelectedPath = sApppath
        End If

        FolderBrowserDialog1.ShowDialog()

        If FolderBrowserDialog1.SelectedPath <> sApppath Then
            save_default("PhotoDir", FolderBrowserDialog1.SelectedPath)
            txtPhotoDir.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Saves the format without its example suffix. "NSI.jpg eg  2345678.jpg" has " eg" at position
    ''' 8, so the first 7 characters "NSI.jpg" are kept. Name-based entries have no suffix and are
    ''' saved whole, and " e.g." is checked as a second form of the suffix.
    ''' </summary>
    Private Sub cmbPhotoformat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPhotoformat.SelectedIndexChanged
        Dim i As Integer
        Dim s As String


        If bSetting = True Then Exit Sub

        ' Indices above 7 are the formats built from student names.
        If cmbPhotoformat.SelectedIndex > 7 Then MsgBox("Please note that, in determining the photograph name from the student's name, any apostrophes will be removed")

        s = cmbPhotoformat.Text
        i = InStr(s, " eg")
        If i > 0 Then
            s = Trim(sLeft(s, i - 1))
        Else
            i = InStr(s, " e.g.")
            If i > 0 Then
                s = Trim(sLeft(s, i - 1))
            End If
        End If
        save_default("PhotoFormat", s)
    End Sub

    Private Sub txtPhotoDir_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhotoDir.TextChanged

    End Sub

    ''' <summary>
    ''' setup_grdEvents must run first, because it resets the grid to one header row and fills the
    ''' request list before load_existing_events adds rows.
    ''' </summary>
    Private Sub cmdcalendar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdcalendar.Click

        setup_grdEvents()
        load_existing_events()
        tabConfig.SelectedIndex = 10

    End Sub

    ''' <summary>
    ''' Lays out six columns, with column 0 hidden at width 0, plus a bold header row. Column 5
    ''' becomes a drop-down holding "No requests via student module" followed by field 4 of every
    ''' Users row, in User_name order.
    ''' </summary>
    Private Sub setup_grdEvents()
        Dim i As Integer
        Dim rdata As DataTable        ' new

        Dim d As WDABase

        With grdEvents
            ' Clears the old contents over the current size before the column and row counts are
            ' reset.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()

            .Cols = 6
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 250
            .Column(3).Width = 250
            .Column(4).Width = 150
            .Column(5).Width = 200

            .DisplayFocusRect = False
            .Rows = 1
            .Cell(0, 1).FontBold = True
            .Cell(0, 2).FontBold = True
            .Cell(0, 3).FontBold = True
            .Cell(0, 4).FontBold = True
            .Cell(0, 5).FontBold = True
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Event"
            .Cell(0, 3).Text = "Note"
            .Cell(0, 4).Text = "Booking" & vbNewLine & "Required"
            .Cell(0, 4).WrapText = True
            .Cell(0, 5).Text = "Request to ..."

            .Row(0).AutoFit()
            .DisplayFocusRect = False
            .Column(5).CellType = FlexCell.CellTypeEnum.ComboBox
            .ComboBox(5).Items.Clear()
            .ComboBox(5).Items.Add("No requests via student module")

            d = New WDABase
            With d
                .OpenConnection()                                       ' new
                .SQL = "Select * from [Users] order by [User_name]"
                .InitialiseCommand()
                .InitialiseDataAdapter()
                rdata = New DataTable
                .FillDataTable(rdata)
                If rdata.Rows.Count > 0 Then
                    For i = 0 To rdata.Rows.Count - 1
                        ' Prefixing "" turns the field into a string before it is added as a list
                        ' item.
                        grdEvents.ComboBox(5).Items.Add("" & rdata.Rows(i)(4))
                    Next
                End If
                rdata.Dispose()

                .Dispose()
            End With
        End With

    End Sub

    ''' <summary>
    ''' Parses the "Calendar" string written by grdEvents_Leave: records end in "~" and fields end
    ''' in "|". For example, "1/3/24|Sports day|Bring hat|No||~" gives one row with date, event,
    ''' note and "No". Records with no "|", such as the empty ones saved for blank rows, are
    ''' skipped, and any text after the last "~" is ignored.
    ''' </summary>
    Private Sub load_existing_events()
        Dim row As Integer
        Dim p As Integer
        Dim event1 As Boolean
        Dim s As String
        Dim sdate As String
        Dim stext As String

        row = 0
        stext = get_default("Calendar")
        p = InStr(stext, "~")
        ' Each pass takes the text before the next "~" as one record and leaves the remainder in
        ' stext.
        While p > 0
            s = sLeft(stext, p - 1)
            stext = sRight(stext, Len(stext) - p)

            p = InStr(s, "|")  ' date
            If p > 0 Then
                sdate = sLeft(s, p - 1)

                ' test for valid event
                event1 = True

                ' left off test for valid date
                If event1 Then
                    ' Each accepted record adds one grid row below the header.
                    row = row + 1
                    grdEvents.Rows = row + 1
                    grdEvents.Cell(row, 1).Text = sLeft(s, p - 1)
                    s = sRight(s, Len(s) - p)
                End If

                If event1 Then
                    p = InStr(s, "|")  ' event
                    If p > 0 Then
                        grdEvents.Cell(row, 2).Text = sLeft(s, p - 1)
                        s = sRight(s, Len(s) - p)
                    End If

                    p = InStr(s, "|")  ' note
                    If p > 0 Then
                        grdEvents.Cell(row, 3).Text = sLeft(s, p - 1)
                        s = sRight(s, Len(s) - p)
                    End If

                    p = InStr(s, "|")  ' booking required
                    If p > 0 Then
                        grdEvents.Cell(row, 4).Text = sLeft(s, p - 1)
                        s = sRight(s, Len(s) - p)
                    End If

                    p = InStr(s, "|")  ' requests
                    If p > 0 Then
                        ' An empty requests field leaves column 5 blank instead of writing an
                        ' empty item.
                        If sLeft(s, p - 1) <> "" Then
                            grdEvents.Cell(row, 5).Text = sLeft(s, p - 1)
                            s = sRight(s, Len(s) - p)
                        End If
                    End If

                End If

            End If
            p = InStr(stext, "~")
        End While

        ' to make data entry easier
        grdEvents.Rows = grdEvents.Rows + 20
    End Sub

    ''' <summary>
    ''' Rebuilds the whole "Calendar" string from the grid each time focus leaves it. Only rows with
    ''' a date are written, so a row with text but no date is dropped.
    ''' </summary>
    Private Sub grdEvents_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEvents.Leave
        Dim covercode As String
        Dim r As Integer
        Dim i As Integer
        covercode = ""

        With grdEvents
            For r = 1 To .Rows - 1
                If .Cell(r, 1).Text <> "" Then

                    ' Booking Required is derived rather than typed: "Yes" when column 5 names a
                    ' user, "No" when it is empty or says no requests.
                    If .Cell(r, 5).Text <> "" And .Cell(r, 5).Text <> "No requests via student module" Then
                        .Cell(r, 4).Text = "Yes"
                    Else
                        .Cell(r, 4).Text = "No"
                    End If
                    For i = 1 To 5
                        ' Writes columns 1 to 5 each followed by "|". Hidden column 0 is not
                        ' saved.
                        covercode = covercode & .Cell(r, i).Text & "|"
                    Next i
                End If
                ' Every row, blank or not, adds a "~". A filled row then a blank one gives
                ' "d|e|n|Yes|u|~~", and the load skips the empty record.
                covercode = covercode & "~"
            Next r
        End With
        save_default("Calendar", covercode)

    End Sub

    Private Sub grdEvents_LeaveCell(ByVal Sender As Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles grdEvents.LeaveCell
        ' Passes each data-row entry in the date column through check_date when the cell is left.
        ' The header row is left alone.
        If e.Row > 0 And e.Col = 1 Then
            grdEvents.Cell(e.Row, e.Col).Text = check_date(grdEvents.Cell(e.Row, e.Col).Text)

        End If
    End Sub
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub

    Private Sub txtEntrycode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntrycode.TextChanged

    End Sub

    ''' <summary>
    ''' Applies the stored logo size only when the value is a positive number. The image is loaded
    ''' only when Dir finds the stored file, so a missing file leaves the picture unchanged.
    ''' </summary>
    Private Sub cmdLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLogo.Click
        Dim swork As String
        swork = get_default("Logo width")
        If Val(swork) > 0 Then
            picLogo.Width = CInt(Val(swork))
        End If

        swork = get_default("Logo height")
        If Val(swork) > 0 Then
            picLogo.Height = CInt(Val(swork))
        End If

        swork = get_default("Doc logo")
        If swork <> "" Then
            If Dir(swork) <> "" Then picLogo.Load(swork)
        End If
        tabConfig.SelectedIndex = 11

    End Sub

    ''' <summary>
    ''' The file dialog opens on the stored logo and shows only .jpg files. Cancel leaves everything
    ''' as it was. An OK with no file name removes the picture and clears the setting.
    ''' </summary>
    Private Sub cmdSelectLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelectLogo.Click
        Dim sWork As String
        sWork = get_default("Doc logo")
        If sWork <> "" Then
            ofd1.FileName = sWork
        Else
            ofd1.FileName = ""
        End If
        ofd1.Filter = "jpg files|*.jpg"

        If ofd1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        If ofd1.FileName <> "" Then
            save_default("Doc logo", ofd1.FileName)
            picLogo.Load(ofd1.FileName)
        Else
            picLogo.Image = Nothing
            save_default("Doc logo", "")
        End If


    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Each click moves 3 pixels, kept between 100 and 900 in width and 40 and 180 in height,
        ' and saves the new size. For example, width 101 minus 3 gives 98, which is raised to 100.
        picLogo.Width = picLogo.Width - 3
        If picLogo.Width < 100 Then picLogo.Width = 100
        save_default("Logo width", picLogo.Width.ToString)

    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        picLogo.Width = picLogo.Width + 3
        If picLogo.Width > 900 Then picLogo.Width = 900
        save_default("Logo width", picLogo.Width.ToString)

    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        picLogo.Height = picLogo.Height - 3
        If picLogo.Height < 40 Then picLogo.Height = 40
        save_default("Logo height", picLogo.Height.ToString)

    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        picLogo.Height = picLogo.Height + 3
        If picLogo.Height > 180 Then picLogo.Height = 180
        save_default("Logo height", picLogo.Height.ToString)

    End Sub

    Private Sub txtMinutes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinutes.TextChanged

    End Sub

    ''' <summary>
    ''' The stored value is the inverse of the box: ticked saves "0" and unticked saves "1". The key
    ''' is per user through sUsername.
    ''' </summary>
    Private Sub CheckBox16_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged
        If bSetting = False Then
            If CheckBox16.Checked = True Then
                save_default("Opening message check" & sUsername, "0")
            Else
                save_default("Opening message check" & sUsername, "1")
            End If
        End If
    End Sub

#End Region

End Class
