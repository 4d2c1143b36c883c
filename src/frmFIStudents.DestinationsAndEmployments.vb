' Student-record handlers for goal grids, achievements and employment grids, destination and
' contact fields, a values list, note printing and the standards tab. Each grid or field is turned
' into a delimited string in a slot of the shared sDetails array, and then WDABase.save_student is
' called with the matching column name. Grid records end with Chr(241) and fields are split by
' "|". The display routines parse those same strings back into rows. The text handlers share
' sdatain: a GotFocus handler takes a snapshot so that the LostFocus handler can skip the save
' when nothing changed, so GotFocus must run before LostFocus for the comparison to mean anything.
Option Strict Off
Option Explicit On

Imports C1.C1PrintDocument
Imports FlexCell

Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the year-10 goals string from the grid and saves it only when it differs from what
    ''' sDetails(95) already holds. The same loop appears in the other goal grids; only the grid,
    ''' the slot and the column name change.
    ''' </summary>
    Private Sub grdGoals10_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGoals10.Leave
        Dim iGoals As Integer
        Dim sdata As String
        Dim oDB As WDABase
        Dim g = grdGoals10

        sdata = ""
        ' Row 0 is the header row, so scanning starts at row 1. A row is kept only when column 2
        ' has text, so rows with just dates or column 5 are dropped.
        For iGoals = 1 To g.Rows - 1
            If g.Cell(iGoals, 2).Text <> "" Then
                ' A blank first date becomes today's date before validation, so every kept row
                ' carries a start date.
                If g.Cell(iGoals, 1).Text = "" Then g.Cell(iGoals, 1).Text = Format(Today, "dd/MM/yyyy")
                ' check_date results are written back into the grid, so the user sees the same
                ' normalised dates that get stored.
                g.Cell(iGoals, 1).Text = check_date(g.Cell(iGoals, 1).Text)
                g.Cell(iGoals, 3).Text = check_date(g.Cell(iGoals, 3).Text)
                g.Cell(iGoals, 4).Text = check_date(g.Cell(iGoals, 4).Text)
                ' One record is "c1|c2|c3|c4|c5" followed by Chr(241). For example, two kept rows
                ' give two such records joined end to end, with a trailing Chr(241). Column 5 is
                ' stored as typed.
                sdata = sdata & g.Cell(iGoals, 1).Text & "|" & g.Cell(iGoals, 2).Text & "|" & g.Cell(iGoals, 3).Text & "|" & g.Cell(iGoals, 4).Text & "|" & g.Cell(iGoals, 5).Text & Chr(241)
            End If
        Next iGoals
        ' Comparing with the stored slot rather than sdatain means leaving an unchanged grid
        ' writes nothing.
        If sDetails(95) <> sdata Then
            sDetails(95) = sdata
            oDB = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Goals10]")
            oDB.Dispose()
        End If
    End Sub


    Private Sub grdGoals9_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGoals9.Leave
        Dim iGoals As Integer
        Dim sdata As String
        Dim oDB As WDABase
        Dim g = grdGoals9

        sdata = ""
        For iGoals = 1 To g.Rows - 1
            If g.Cell(iGoals, 2).Text <> "" Then
                If g.Cell(iGoals, 1).Text = "" Then g.Cell(iGoals, 1).Text = Format(Today, "dd/MM/yyyy")
                g.Cell(iGoals, 1).Text = check_date(g.Cell(iGoals, 1).Text)
                g.Cell(iGoals, 3).Text = check_date(g.Cell(iGoals, 3).Text)
                g.Cell(iGoals, 4).Text = check_date(g.Cell(iGoals, 4).Text)
                sdata = sdata & g.Cell(iGoals, 1).Text & "|" & g.Cell(iGoals, 2).Text & "|" & g.Cell(iGoals, 3).Text & "|" & g.Cell(iGoals, 4).Text & "|" & g.Cell(iGoals, 5).Text & Chr(241)
            End If
        Next iGoals
        ' Year-9 goals live in slot 86 and are saved under the Goals9 column.
        If sDetails(86) <> sdata Then
            sDetails(86) = sdata
            oDB = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Goals9]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub grdGoals8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGoals8.Leave
        Dim iGoals As Integer
        Dim sdata As String
        Dim oDB As WDABase
        Dim g = grdGoals8

        sdata = ""
        For iGoals = 1 To g.Rows - 1
            If g.Cell(iGoals, 2).Text <> "" Then
                If g.Cell(iGoals, 1).Text = "" Then g.Cell(iGoals, 1).Text = Format(Today, "dd/MM/yyyy")
                g.Cell(iGoals, 1).Text = check_date(g.Cell(iGoals, 1).Text)
                g.Cell(iGoals, 3).Text = check_date(g.Cell(iGoals, 3).Text)
                g.Cell(iGoals, 4).Text = check_date(g.Cell(iGoals, 4).Text)
                sdata = sdata & g.Cell(iGoals, 1).Text & "|" & g.Cell(iGoals, 2).Text & "|" & g.Cell(iGoals, 3).Text & "|" & g.Cell(iGoals, 4).Text & "|" & g.Cell(iGoals, 5).Text & Chr(241)
            End If
        Next iGoals
        ' Year-8 goals live in slot 77 and are saved under the Goals8 column.
        If sDetails(77) <> sdata Then
            sDetails(77) = sdata
            oDB = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Goals8]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub grdGoals7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGoals7.Leave
        Dim iGoals As Integer
        Dim sdata As String
        Dim oDB As WDABase
        Dim g = grdGoals7

        sdata = ""
        For iGoals = 1 To g.Rows - 1
            If g.Cell(iGoals, 2).Text <> "" Then
                If g.Cell(iGoals, 1).Text = "" Then g.Cell(iGoals, 1).Text = Format(Today, "dd/MM/yyyy")
                g.Cell(iGoals, 1).Text = check_date(g.Cell(iGoals, 1).Text)
                g.Cell(iGoals, 3).Text = check_date(g.Cell(iGoals, 3).Text)
                g.Cell(iGoals, 4).Text = check_date(g.Cell(iGoals, 4).Text)
                sdata = sdata & g.Cell(iGoals, 1).Text & "|" & g.Cell(iGoals, 2).Text & "|" & g.Cell(iGoals, 3).Text & "|" & g.Cell(iGoals, 4).Text & "|" & g.Cell(iGoals, 5).Text & Chr(241)
            End If
        Next iGoals
        ' Year-7 goals live in slot 68 and are saved under the Goals7 column.
        If sDetails(68) <> sdata Then
            sDetails(68) = sdata
            oDB = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Goals7]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Focus goes to the family name after clearing, because several save handlers below refuse
        ' to save or warn when that box is blank.
        clear_student()
        txtFamilyname.Focus()
    End Sub

    ''' <summary>
    ''' Resets the achievements grid to a header row plus three visible columns. The zero-width
    ''' column 0 keeps data columns numbered from 1, matching the parser below.
    ''' </summary>
    Private Sub setup_sub_achievements()
        With grdAchievements
            ' Clearing uses the current Rows and Cols before they are resized, so any content from
            ' a previous student is wiped.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 4
            .Column(0).Width = 0
            .Column(1).Width = 80   'Year
            .Column(2).Width = 250  'Organisation/workplace
            .Column(3).Width = 20   'Detail
            .Cell(0, 0).Text = "" : .Cell(0, 1).Text = "Year" : .Cell(0, 2).Text = "Source"
            .Cell(0, 3).Text = "Detail"
            .Column(1).Alignment = AlignmentEnum.CenterCenter
            .Column(2).Alignment = AlignmentEnum.LeftCenter
            .Column(3).Alignment = AlignmentEnum.LeftCenter
            ' ExtendLastCol stretches the narrow Detail column to fill the remaining grid width.
            .ExtendLastCol = True
            .DisplayFocusRect = False
            ' Only the header remains. display_sub_achievements adds data rows after this.
            .Rows = 1
        End With
    End Sub

    ''' <summary>
    ''' Same layout as the achievements grid, but with an Employer heading for column 2, so both
    ''' grids share one string format.
    ''' </summary>
    Private Sub setup_employments()
        With grdEmployments
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 4
            .Column(0).Width = 0
            .Column(1).Width = 80   'Year
            .Column(2).Width = 250  'Organisation/workplace
            .Column(3).Width = 20   'Detail
            .Cell(0, 0).Text = "" : .Cell(0, 1).Text = "Year" : .Cell(0, 2).Text = "Employer"
            .Cell(0, 3).Text = "Detail"
            .Column(1).Alignment = AlignmentEnum.CenterCenter
            .Column(2).Alignment = AlignmentEnum.LeftCenter
            .Column(3).Alignment = AlignmentEnum.LeftCenter
            .ExtendLastCol = True
            .DisplayFocusRect = False
            .Rows = 1
        End With
    End Sub

    ''' <summary>
    ''' Parses sDetails(180) into grid rows. Each Chr(241)-terminated record becomes one row, and
    ''' its "|" fields fill columns 1, 2, 3 in order.
    ''' </summary>
    Private Sub display_sub_achievements()
        Dim sdata As String
        Dim icol, iLeftFR, iLeft As Integer
        Dim sStudent As String

        setup_sub_achievements()
        grdAchievements.Rows = 1
        sStudent = sDetails(180)
        ' An empty string yields no rows. Text after the last Chr(241) is never reached, because
        ' the loop stops when no separator remains.
        If sStudent <> "" Then iLeftFR = InStr(sStudent, Chr(241)) Else iLeftFR = 0
        Do Until iLeftFR = 0
            icol = 0 : grdAchievements.Rows = grdAchievements.Rows + 1
            ' A "|" is appended so the final field also ends with a delimiter. For example,
            ' "2021|Club|Cup" becomes "2021|Club|Cup|" and gives three cells.
            sdata = sLeft(sStudent, iLeftFR - 1) & "|" : sStudent = sRight(sStudent, Len(sStudent) - iLeftFR)
            iLeft = InStr(sdata, "|")
            Do While iLeft > 0
                icol = icol + 1
                ' Fields beyond the grid's column count would address columns that don't exist, so
                ' records are expected to hold at most three fields.
                grdAchievements.Cell(grdAchievements.Rows - 1, icol).Text = sLeft(sdata, iLeft - 1)
                sdata = sRight(sdata, Len(sdata) - iLeft)
                iLeft = InStr(sdata, "|")
            Loop
            iLeftFR = InStr(sStudent, Chr(241))
        Loop
        ' Fifteen blank rows are added under the loaded ones so the user has space to type new
        ' entries.
        grdAchievements.Rows = grdAchievements.Rows + 15
    End Sub
    ''' <summary>
    ''' Mirror of display_sub_achievements for sDetails(181) and the employments grid, using the
    ''' same record and field delimiters.
    ''' </summary>
    Private Sub display_employments()
        Dim sdata As String
        Dim icol, iLeftFR, iLeft As Integer
        Dim sStudent As String

        setup_employments()
        grdEmployments.Rows = 1
        sStudent = sDetails(181)
        If sStudent <> "" Then iLeftFR = InStr(sStudent, Chr(241)) Else iLeftFR = 0
        Do Until iLeftFR = 0
            icol = 0 : grdEmployments.Rows = grdEmployments.Rows + 1
            sdata = sLeft(sStudent, iLeftFR - 1) & "|" : sStudent = sRight(sStudent, Len(sStudent) - iLeftFR)
            iLeft = InStr(sdata, "|")
            Do While iLeft > 0
                icol = icol + 1
                grdEmployments.Cell(grdEmployments.Rows - 1, icol).Text = sLeft(sdata, iLeft - 1)
                sdata = sRight(sdata, Len(sdata) - iLeft)
                iLeft = InStr(sdata, "|")
            Loop
            iLeftFR = InStr(sStudent, Chr(241))
        Loop
        grdEmployments.Rows = grdEmployments.Rows + 15

    End Sub

    ''' <summary>
    ''' Joins every row that has a year in column 1 into "year|source|detail" plus Chr(241), the
    ''' format display_sub_achievements reads back.
    ''' </summary>
    Private Sub grdAchievements_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAchievements.Leave
        Dim oDB As WDABase
        Dim iAchievements As Integer
        Dim sdata As String
        Dim g = grdAchievements

        sdata = ""
        For iAchievements = 1 To g.Rows - 1
            If g.Cell(iAchievements, 1).Text <> "" Then
                sdata = sdata & g.Cell(iAchievements, 1).Text & "|" & g.Cell(iAchievements, 2).Text & "|" & _
                                g.Cell(iAchievements, 3).Text & Chr(241)
            End If
        Next iAchievements
        ' The save is skipped when the built string equals sdatain. Otherwise slot 180 is replaced
        ' and the Achievements column is saved.
        If sdatain <> sdata Then
            sDetails(180) = sdata
            oDB = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Achievements]")
            oDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same serialisation as grdAchievements_Leave, written to slot 181 and the Employments column.
    ''' Rows without a year are discarded.
    ''' </summary>
    Private Sub grdEmployments_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEmployments.Leave
        Dim oDB As WDABase
        Dim iAchievements As Integer
        Dim sdata As String
        Dim g = grdEmployments

        sdata = ""
        For iAchievements = 1 To g.Rows - 1
            If g.Cell(iAchievements, 1).Text <> "" Then
                sdata = sdata & g.Cell(iAchievements, 1).Text & "|" & g.Cell(iAchievements, 2).Text & "|" & _
                                g.Cell(iAchievements, 3).Text & Chr(241)
            End If
        Next iAchievements
        If sdatain <> sdata Then
            sDetails(181) = sdata
            oDB = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Employments]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub txtDateleft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateleft.GotFocus
        ' Snapshot taken on entry so that LostFocus can tell whether the date was edited.
        sdatain = txtDateleft.Text
    End Sub

    ''' <summary>
    ''' On a change, the date is normalised with check_date, shown back in the box, stored in slot
    ''' 178 and saved under Date left.
    ''' </summary>
    Private Sub txtDateleft_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateleft.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtDateleft.Text Then
            txtDateleft.Text = check_date(txtDateleft.Text)
            sDetails(178) = txtDateleft.Text
            oDB = New WDABase
            ' A record number of zero is replaced by -999 before saving. The same substitution
            ' appears in the destination and Dest handlers.
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[SMS Number],[Date left]")
            oDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Validates the typed destination against the combo's items. An unknown value can be added to
    ''' the stored Destinations default list or discarded. The destination is saved only when a
    ''' family name is present.
    ''' </summary>
    Private Sub cmbDestination_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDestination.LostFocus
        Dim oDB As WDABase
        Dim destination As Integer
        Dim sdata As String
        Dim sDest$
        Dim iresponse%
        Dim icount As Integer


        If Trim(txtFamilyname.Text) <> "" Then
            sDest = cmbDestination.Text
            destination = 0
            If sDest <> "" Then
                ' An exact string comparison with each combo item decides whether the text is
                ' already a known destination.
                For icount = 0 To cmbDestination.Items.Count - 1

                    If sDest = cmbDestination.Items.Item(icount).ToString Then
                        destination = 1
                        Exit For
                    End If
                Next icount
                If destination = 0 Then
                    iresponse = MsgBox(sDest & " is a new entry to the list of destinations" & Chr(13) & "Do you wish to add it to the list?", _
                                                    MsgBoxStyle.YesNo)
                    If iresponse = vbYes Then
                        sdata = get_default("Destinations")
                        ' An empty stored list is seeded with "Unknown|" before the new entry is
                        ' appended, so the list never loses its default first item.
                        If sdata = "" Then sdata = "Unknown" & "|"
                        ' Entries are kept "|"-terminated. For example, "Unknown|" plus "Work"
                        ' gives "Unknown|Work|", which load_destinations_combo splits into two
                        ' items.
                        sdata = sdata & sDest & "|"
                        save_default("Destinations", sdata)
                        ' The combo is reloaded so the new entry appears in it straight away.
                        load_destinations_combo()
                    Else
                        ' Declining the addition blanks sDest, which skips the save and clears the
                        ' combo text below.
                        sDest = ""
                    End If
                End If
            End If

            If sDest <> "" Then
                sDetails(179) = sDest
                oDB = New WDABase
                If lStudentrec = 0 Then lStudentrec = -999
                oDB.save_student(lStudentrec, "[SMS Number],[Destination]")
                oDB.Dispose()
            Else
                ' Blank or rejected input is cleared from the combo, and slot 179 keeps its
                ' previous value.
                cmbDestination.Text = ""
            End If
        Else
            MsgBox("No Family Name specified")
            cmbDestination.Text = ""        'blank it out
        End If
    End Sub

    Private Sub rtbcontact_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbContact.GotFocus
        sdatain = rtbContact.Text
    End Sub

    ''' <summary>
    ''' Contact details go into slot 182 whenever the text changed. The save itself, though,
    ''' requires a family name.
    ''' </summary>
    Private Sub rtbContact_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbContact.LostFocus
        Dim oDB As WDABase

        If sdatain <> rtbContact.Text Then
            ' The slot is assigned before the family-name check, so it holds the new text even
            ' when the box is then cleared and nothing is saved.
            sDetails(182) = rtbContact.Text
            If Trim(txtFamilyname.Text) <> "" Then
                oDB = New WDABase
                oDB.save_student(lStudentrec, "[SMS Number],[Contact details]")
                oDB.Dispose()
            Else
                MsgBox("No Family Name specified")
                rtbContact.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the stored Destinations list to the popup form and shows it modally. Once it closes,
    ''' the combo is rebuilt from whatever the stored default now holds.
    ''' </summary>
    Private Sub cmdAdddestinations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdddestinations.Click
        frmFIPopup.sPurpose = "Destinations"
        frmFIPopup.sList = get_default("Destinations")
        frmFIPopup.setup()
        frmFIPopup.ShowDialog()
        load_destinations_combo()
    End Sub

    ''' <summary>
    ''' Fills the destination combo from the "|"-terminated Destinations default, with "Unknown"
    ''' used when nothing is stored.
    ''' </summary>
    Private Sub load_destinations_combo()
        Dim ileft As Integer
        Dim sType As String

        sType = get_default("Destinations")
        cmbDestination.Items.Clear()
        If sType = "" Then
            sType = "Unknown" & "|"
        End If
            ileft = InStr(sType, "|")
            ' Each pass takes the text before the next "|". A final segment with no trailing "|"
            ' is not added.
            Do While ileft > 0
                cmbDestination.Items.Add(sLeft(sType, ileft - 1))
                sType = sRight(sType, Len(sType) - ileft)
                ileft = InStr(sType, "|")
            Loop
    End Sub

    ''' <summary>
    ''' Copies the current values into the selection form's list, shows it modally, then copies the
    ''' edited list back. The result is saved when a family name exists.
    ''' </summary>
    Private Sub lstValues11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstValues11.Click
        Dim icount As Integer
        Dim sdata As String
        Dim oDB As WDABase

        frmFISelection.sSource = "Values"
        With frmFISelection.ListBox1
            .Items.Clear()
            For icount = 0 To lstValues11.Items.Count - 1
                frmFISelection.ListBox1.Items.Add(lstValues11.Items.Item(icount))
            Next icount
            ' ShowDialog blocks until the selection form closes, so the copy-back below reads its
            ' final list.
            frmFISelection.ShowDialog()
            lstValues11.Items.Clear()
            For icount = 0 To frmFISelection.ListBox1.Items.Count - 1
                lstValues11.Items.Add(frmFISelection.ListBox1.Items.Item(icount))
            Next icount
        End With
        ' The selection form is closed and disposed once its items have been copied back.
        frmFISelection.Close()
        frmFISelection.Dispose()

        If Trim(txtFamilyname.Text) <> "" Then
            sdata = ""
            For icount = 0 To lstValues11.Items.Count - 1
                ' Items are joined with a trailing "|" each. For example, items A and B give
                ' "A|B|" in slot 102.
                sdata = sdata & lstValues11.Items.Item(icount) & "|"
            Next icount
            sDetails(102) = sdata
            oDB = New WDABase
            oDB.save_student(lStudentrec, "[Family name],[Values11]")
            oDB.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' These GotFocus handlers each store their box's text in sdatain, so the matching LostFocus
    ''' handler saves only real edits.
    ''' </summary>
    Private Sub txtDest7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest7.GotFocus
        sdatain = txtDest7.Text
    End Sub

    Private Sub txtDest8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest8.GotFocus
        sdatain = txtDest8.Text
    End Sub

    Private Sub txtDest9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest9.GotFocus
        sdatain = txtDest9.Text
    End Sub

    Private Sub txtDest10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest10.GotFocus
        sdatain = txtDest10.Text
    End Sub

    Private Sub txtDest11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest11.GotFocus
        sdatain = txtDest11.Text
    End Sub

    Private Sub txtDest12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdest12.GotFocus
        sdatain = txtdest12.Text
    End Sub

    Private Sub txtDest13_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest13.GotFocus
        sdatain = txtDest13.Text
    End Sub

    Private Sub txtDest14_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest14.GotFocus
        sdatain = txtDest14.Text
    End Sub

    ''' <summary>
    ''' Dest7 to Dest13 map to slots 41 to 47 in order. Each is saved under its own column name,
    ''' without the family-name field in the column list.
    ''' </summary>
    Private Sub txtDest7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest7.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtDest7.Text Then
            sDetails(41) = txtDest7.Text
            oDB = New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[Dest7]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub txtDest8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest8.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtDest8.Text Then
            sDetails(42) = txtDest8.Text
            oDB = New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[Dest8]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub txtDest9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest9.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtDest9.Text Then
            sDetails(43) = txtDest9.Text
            oDB = New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[Dest9]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub txtDest10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest10.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtDest10.Text Then
            sDetails(44) = txtDest10.Text
            oDB = New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[Dest10]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub txtDest11_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest11.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtDest11.Text Then
            sDetails(45) = txtDest11.Text
            oDB = New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[Dest11]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub txtDest12_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdest12.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtdest12.Text Then
            sDetails(46) = txtdest12.Text
            oDB = New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[Dest12]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub txtDest13_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest13.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtDest13.Text Then
            sDetails(47) = txtDest13.Text
            oDB = New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[Dest13]")
            oDB.Dispose()
        End If
    End Sub

    Private Sub txtDest14_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDest14.LostFocus
        Dim oDB As WDABase

        If sdatain <> txtDest14.Text Then
            ' Dest14 breaks the sequence and uses slot 200.
            sDetails(200) = txtDest14.Text
            oDB = New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            oDB.save_student(lStudentrec, "[Dest14]")
            oDB.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Prints a one-off session note: a header with the site name, a footer with today's date, an
    ''' intro line naming the student, then the notes text.
    ''' </summary>
    Private Sub Button8_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Print

        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            Exit Sub
        End If

        Dim sblock As String
        Dim doc As New C1.C1PrintDocument.C1PrintDocument
        Dim o = doc

        ' Header and footer heights are set in millimetres because DefaultUnit is changed first.
        o.DefaultUnit = UnitTypeEnum.Mm
        o.PageHeader.Height = 20
        o.PageFooter.Height = 20

        o.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Near
        o.PageHeader.RenderText.Text = sSitename & "        Session Note"

        o.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Near
        o.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center
        o.PageFooter.RenderText.Text = "Date of printing : " & Format(Today, "dd/MM/yyyy")

        ' All RenderBlockText calls must sit between StartDoc and EndDoc, so the document is
        ' complete before Print runs.
        o.StartDoc()

        sblock = "These notes are from an interview with " & txtFirstnames.Text & " " & txtFamilyname.Text
        o.RenderBlockText(sblock)
        ' Two single-space blocks add vertical spacing between the intro line and the notes.
        o.RenderBlockText(" ")
        o.RenderBlockText(" ")

        sblock = rtbNotes.Text
        o.RenderBlockText(sblock)

        o.RenderBlockText(" ")

        o.EndDoc()
        o.Print(True)

    End Sub

    ''' <summary>
    ''' Highlights this tab's button, switches to the standards page and lists the student's
    ''' standards. It then decides whether to show the update button and builds its caption from the
    ''' configured sources.
    ''' </summary>
    Private Sub cmdStandards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStandards.Click
        clear_buttons()
        cmdStandards.BackColor = Color.FromArgb(255, 0, 105, 255)
        cmdStandards.ForeColor = Color.White
        TabControl1.SelectedTab = TabPage14
        lblYeartop.Text = "NZQA Standards taken by " & sStudentname
        Label126.Refresh()
        Label127.Refresh()
        display_standards()
        If sCMPath <> "" Or sStarPath <> "" Or sGatewayPath <> "" Or bKamar Then
            ' The update button appears only when the per-student update flag equals 1 or
            ' bFIStudent is False, and at least one source path or bKamar is set.
            If iStudent_MUSAC_update = 1 Or Not bFIStudent Then
                cmdNZQAUpdate.Visible = True
                Dim sUpdate As String
                sUpdate = ""
                ' The bKamar label takes precedence: when it is set, the sCMPath label is never
                ' added.
                If bKamar Then
                    sUpdate = sUpdate & "Update from Kamar"
                Else
                    If sCMPath <> "" Then
                        sUpdate = sUpdate & "Update from MUSAC"
                    End If
                End If
                If sStarPath <> "" Then
                    ' Sources are joined with ", ". If only sStarPath is set, the caption is just
                    ' "Star", because the "Update from" prefix comes only with the first two
                    ' labels.
                    If sUpdate <> "" Then sUpdate = sUpdate & ", "
                    sUpdate = sUpdate & "Star"
                End If
                If sGatewayPath <> "" Then
                    If sUpdate <> "" Then sUpdate = sUpdate & ", "
                    sUpdate = sUpdate & "Gateway"
                End If
                cmdNZQAUpdate.Text = sUpdate
            Else
                cmdNZQAUpdate.Visible = False
            End If
        Else
            cmdNZQAUpdate.Visible = False
        End If
    End Sub


End Class
