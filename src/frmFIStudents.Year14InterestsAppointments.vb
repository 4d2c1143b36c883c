' Handles editing of a student's year 13 and 14 interests, builds an all-years summary grid, and
' lists and edits the student's appointments. Each list field is edited by copying its items into
' the shared selection dialog, showing it modally, and copying the result back. If a family name
' is present, the items are then joined with "|" into a fixed slot of the shared sDetails array,
' and save_student is called with a column list. Text fields save on LostFocus only when their
' text differs from the copy kept in the shared sdatain at GotFocus. display_all_years reads the
' same sDetails slots back, and appointments are loaded into vsfApps, whose Details cells can be
' edited and saved.
Imports FlexCell


Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Round trip through frmFISelection for the year 13 favourite subjects. sSource is set before
    ''' the dialog is shown, and the dialog's ListBox1 is cleared and seeded with the current items.
    ''' After the dialog closes, its items replace the list's items, so whatever the dialog leaves
    ''' in ListBox1 becomes the new list, including an empty one. The result goes into
    ''' sDetails(117), which display_all_years reads as "Favourite subjects" for year 13.
    ''' </summary>
    Private Sub lstFavsubs13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFavsubs13.Click
        frmFISelection.sSource = "Favourite subjects"
        frmFISelection.ListBox1.Items.Clear()
        For n = 0 To lstFavsubs13.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstFavsubs13.Items(n))
        Next n
        ' ShowDialog blocks until the dialog is closed, so the copy-back below sees the user's
        ' final selection rather than the seeded items.
        frmFISelection.ShowDialog()
        lstFavsubs13.Items.Clear()
        For n = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstFavsubs13.Items.Add(frmFISelection.ListBox1.Items(n))
        Next n
        ' ListBox1 must be read before Close and Dispose. frmFISelection is referenced through its
        ' default form instance, so the next handler's access gets a fresh form.
        frmFISelection.Close()
        frmFISelection.Dispose()
        ' With a blank or all-space family name the list still shows the new items, but neither
        ' sDetails nor the database is updated.
        If Trim(txtFamilyname.Text) <> "" Then
            Dim sTemp As String
            sTemp = ""
            For n = 0 To lstFavsubs13.Items.Count - 1
                ' Every item is followed by "|", so the string keeps a trailing separator. For
                ' example, items Maths and Art give "Maths|Art|", and an empty list gives "".
                sTemp = sTemp & lstFavsubs13.Items(n) & "|"
            Next n
            sDetails(117) = sTemp
            Dim CH As New WDABase
            ' The slot is filled before save_student is called with the student record id and the
            ' bracketed column list. The list always pairs [Family name] with the single changed
            ' column, so keep that order and pairing when adding fields.
            CH.save_student(lStudentrec, "[Family name],[Favsubjects13]")
            CH.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same round trip as the year 13 handler, for year 14 favourite subjects, stored in
    ''' sDetails(193) and saved as [Favsubjects14].
    ''' </summary>
    Private Sub lstFavsubs14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFavsubs14.Click
        frmFISelection.sSource = "Favourite subjects"
        frmFISelection.ListBox1.Items.Clear()
        For n = 0 To lstFavsubs14.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstFavsubs14.Items(n))
        Next n
        frmFISelection.ShowDialog()
        lstFavsubs14.Items.Clear()
        For n = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstFavsubs14.Items.Add(frmFISelection.ListBox1.Items(n))
        Next n
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim(txtFamilyname.Text) <> "" Then
            Dim sTemp As String
            sTemp = ""
            For n = 0 To lstFavsubs14.Items.Count - 1
                sTemp = sTemp & lstFavsubs14.Items(n) & "|"
            Next n
            sDetails(193) = sTemp
            Dim CH As New WDABase
            CH.save_student(lStudentrec, "[Family name],[Favsubjects14]")
            CH.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Best subjects for year 13. The dialog is told "Best subjects", and the joined items go to
    ''' sDetails(118), which display_all_years shows under that topic.
    ''' </summary>
    Private Sub lstBestsubs13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBestsubs13.Click
        frmFISelection.sSource = "Best subjects"
        frmFISelection.ListBox1.Items.Clear()
        For n = 0 To lstBestsubs13.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstBestsubs13.Items(n))
        Next n
        frmFISelection.ShowDialog()
        lstBestsubs13.Items.Clear()
        For n = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstBestsubs13.Items.Add(frmFISelection.ListBox1.Items(n))
        Next n
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim(txtFamilyname.Text) <> "" Then
            Dim sTemp As String
            sTemp = ""
            For n = 0 To lstBestsubs13.Items.Count - 1
                sTemp = sTemp & lstBestsubs13.Items(n) & "|"
            Next n
            sDetails(118) = sTemp
            Dim CH As New WDABase
            CH.save_student(lStudentrec, "[Family name],[Bestsubjects13]")
            CH.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Best subjects for year 14, stored in sDetails(194) and saved as [Bestsubjects14].
    ''' </summary>
    Private Sub lstBestsubs14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBestsubs14.Click
        frmFISelection.sSource = "Best subjects"
        frmFISelection.ListBox1.Items.Clear()
        For n = 0 To lstBestsubs14.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstBestsubs14.Items(n))
        Next n
        frmFISelection.ShowDialog()
        lstBestsubs14.Items.Clear()
        For n = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstBestsubs14.Items.Add(frmFISelection.ListBox1.Items(n))
        Next n
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim(txtFamilyname.Text) <> "" Then
            Dim sTemp As String
            sTemp = ""
            For n = 0 To lstBestsubs14.Items.Count - 1
                sTemp = sTemp & lstBestsubs14.Items(n) & "|"
            Next n
            sDetails(194) = sTemp
            Dim CH As New WDABase
            CH.save_student(lStudentrec, "[Family name],[Bestsubjects14]")
            CH.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Remembers the text on entry so LostFocus can tell whether it changed. sdatain is shared by
    ''' every GotFocus handler here and by vsfApps_MouseDown.
    ''' </summary>
    Private Sub txtQualities13_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualities13.GotFocus
        sdatain = txtQualities13.Text
    End Sub

    ''' <summary>
    ''' Saves only when the text differs from the value captured at GotFocus and a family name
    ''' exists. Leaving the box unchanged writes nothing. The text is stored as typed, without "|"
    ''' joining, in sDetails(119).
    ''' </summary>
    Private Sub txtQualities13_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualities13.LostFocus
        If txtQualities13.Text <> sdatain Then
            If Trim(txtFamilyname.Text) <> "" Then
                sDetails(119) = txtQualities13.Text
                Dim CH As New WDABase
                CH.save_student(lStudentrec, "[Family name],[Qualities13]")
                CH.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Captures the year 14 qualities text into the shared sdatain for comparison on LostFocus.
    ''' </summary>
    Private Sub txtQualities14_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualities14.GotFocus
        sdatain = txtQualities14.Text
    End Sub

    ''' <summary>
    ''' Year 14 qualities are saved to sDetails(195) and [Qualities14] only when the text changed
    ''' and a family name is present.
    ''' </summary>
    Private Sub txtQualities14_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQualities14.LostFocus
        If txtQualities14.Text <> sdatain Then
            If Trim(txtFamilyname.Text) <> "" Then
                sDetails(195) = txtQualities14.Text
                Dim CH As New WDABase
                CH.save_student(lStudentrec, "[Family name],[Qualities14]")
                CH.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Values for year 13, using the dialog source "Values". The handled control is lstvalues13,
    ''' which VB matches case-insensitively to the same control. The joined items go to
    ''' sDetails(120).
    ''' </summary>
    Private Sub lstValues13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvalues13.Click
        frmFISelection.sSource = "Values"
        frmFISelection.ListBox1.Items.Clear()
        For n = 0 To lstvalues13.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstvalues13.Items(n))
        Next n
        frmFISelection.ShowDialog()
        lstvalues13.Items.Clear()
        For n = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstvalues13.Items.Add(frmFISelection.ListBox1.Items(n))
        Next n
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim(txtFamilyname.Text) <> "" Then
            Dim sTemp As String
            sTemp = ""
            For n = 0 To lstvalues13.Items.Count - 1
                sTemp = sTemp & lstvalues13.Items(n) & "|"
            Next n
            sDetails(120) = sTemp
            Dim CH As New WDABase
            CH.save_student(lStudentrec, "[Family name],[Values13]")
            CH.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Values for year 14, stored in sDetails(196) and saved as [Values14].
    ''' </summary>
    Private Sub lstValues14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstValues14.Click
        frmFISelection.sSource = "Values"
        frmFISelection.ListBox1.Items.Clear()
        For n = 0 To lstValues14.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstValues14.Items(n))
        Next n
        frmFISelection.ShowDialog()
        lstValues14.Items.Clear()
        For n = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstValues14.Items.Add(frmFISelection.ListBox1.Items(n))
        Next n
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim(txtFamilyname.Text) <> "" Then
            Dim sTemp As String
            sTemp = ""
            For n = 0 To lstValues14.Items.Count - 1
                sTemp = sTemp & lstValues14.Items(n) & "|"
            Next n
            sDetails(196) = sTemp
            Dim CH As New WDABase
            CH.save_student(lStudentrec, "[Family name],[Values14]")
            CH.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Skills for year 14, stored in sDetails(192), the slot display_all_years reads for Skills
    ''' year 14.
    ''' </summary>
    Private Sub lstSkills14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSkills14.Click
        frmFISelection.sSource = "Skills"
        frmFISelection.ListBox1.Items.Clear()
        For n = 0 To lstSkills14.Items.Count - 1
            frmFISelection.ListBox1.Items.Add(lstSkills14.Items(n))
        Next n
        frmFISelection.ShowDialog()
        lstSkills14.Items.Clear()
        For n = 0 To frmFISelection.ListBox1.Items.Count - 1
            lstSkills14.Items.Add(frmFISelection.ListBox1.Items(n))
        Next n
        frmFISelection.Close()
        frmFISelection.Dispose()
        If Trim(txtFamilyname.Text) <> "" Then
            Dim sTemp As String
            sTemp = ""
            For n = 0 To lstSkills14.Items.Count - 1
                sTemp = sTemp & lstSkills14.Items(n) & "|"
            Next n
            sDetails(192) = sTemp
            Dim CH As New WDABase
            CH.save_student(lStudentrec, "[Family name],[Skills14]")
            CH.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Captures the year 13 ideas text for the change check in LostFocus.
    ''' </summary>
    Private Sub txtIdeas13_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas13.GotFocus
        sdatain = txtIdeas13.Text
    End Sub

    ''' <summary>
    ''' Year 13 ideas are saved to sDetails(123) and [Ideas13] only on a real change with a family
    ''' name present.
    ''' </summary>
    Private Sub txtIdeas13_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas13.LostFocus
        If txtIdeas13.Text <> sdatain Then
            If Trim(txtFamilyname.Text) <> "" Then
                sDetails(123) = txtIdeas13.Text
                Dim CH As New WDABase
                CH.save_student(lStudentrec, "[Family name],[Ideas13]")
                CH.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Captures the year 14 ideas text for the change check in LostFocus.
    ''' </summary>
    Private Sub txtIdeas14_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas14.GotFocus
        sdatain = txtIdeas14.Text
    End Sub

    ''' <summary>
    ''' Year 14 ideas are saved to sDetails(199) and [Ideas14] only on a real change with a family
    ''' name present.
    ''' </summary>
    Private Sub txtIdeas14_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdeas14.LostFocus
        If txtIdeas14.Text <> sdatain Then
            If Trim(txtFamilyname.Text) <> "" Then
                sDetails(199) = txtIdeas14.Text
                Dim CH As New WDABase
                CH.save_student(lStudentrec, "[Family name],[Ideas14]")
                CH.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts all nineteen navigation buttons back to the shared lButtonColour and lbuttonfore
    ''' colours. Both lists cover the same nineteen buttons, so a new button needs a line in each.
    ''' </summary>
    Private Sub clear_buttons()
        cmdYear7.BackColor = lButtonColour
        cmdYear8.BackColor = lButtonColour
        cmdYear9.BackColor = lButtonColour
        cmdYear10.BackColor = lButtonColour
        cmdYear11.BackColor = lButtonColour
        cmdYear12.BackColor = lButtonColour
        cmdYear13.BackColor = lButtonColour
        cmdYear14.BackColor = lButtonColour
        cmdNotes.BackColor = lButtonColour
        cmdWork.BackColor = lButtonColour
        cmdEvents.BackColor = lButtonColour
        cmdSensitive.BackColor = lButtonColour
        cmdSubjects.BackColor = lButtonColour
        cmdStandards.BackColor = lButtonColour
        cmdCaregivers.BackColor = lButtonColour
        cmdAllyears.BackColor = lButtonColour
        cmdAppointments.BackColor = lButtonColour
        cmdDestination.BackColor = lButtonColour
        cmdPhotos.BackColor = lButtonColour

        cmdYear7.ForeColor = lbuttonfore
        cmdYear8.ForeColor = lbuttonfore
        cmdYear9.ForeColor = lbuttonfore
        cmdYear10.ForeColor = lbuttonfore
        cmdYear11.ForeColor = lbuttonfore
        cmdYear12.ForeColor = lbuttonfore
        cmdYear13.ForeColor = lbuttonfore
        cmdYear14.ForeColor = lbuttonfore
        cmdNotes.ForeColor = lbuttonfore
        cmdSensitive.ForeColor = lbuttonfore
        cmdSubjects.ForeColor = lbuttonfore
        cmdStandards.ForeColor = lbuttonfore
        cmdCaregivers.ForeColor = lbuttonfore
        cmdAllyears.ForeColor = lbuttonfore
        cmdAppointments.ForeColor = lbuttonfore
        cmdWork.ForeColor = lbuttonfore
        cmdEvents.ForeColor = lbuttonfore
        cmdDestination.ForeColor = lbuttonfore
        cmdPhotos.ForeColor = lbuttonfore
    End Sub

    ''' <summary>
    ''' Rebuilds vsfAll as one block per topic, in the order Interests, Skills, Favourite subjects,
    ''' Best subjects, Qualities, Values and Ideas, with one row per year that has data. Years 7 to
    ''' 13 use slots that step by 9 from 61, and year 14 uses 191 onward with the same per-topic
    ''' offset. For example, Skills year 10 is 62 + 3 × 9 = 89, and Ideas (offset 8) year 14 is 191
    ''' + 8 = 199.
    ''' </summary>
    Private Sub display_all_years()
        With vsfAll
            ' Clears content and formatting across the whole existing grid before it is shrunk to
            ' the header row, so no old text survives in reused rows.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()

            .Column(0).Width = 100
            .Column(1).Width = 40

            .Cell(0, 0).Text = "Topic"
            .Cell(0, 1).Text = "Year"
            .Cell(0, 2).Text = "Detail"
            .Column(1).Alignment = AlignmentEnum.RightCenter
            ' Leaves only the header row, because displayall appends one row for each non-empty
            ' entry.
            .Rows = 1
            Dim bstarted As Boolean
            ' bstarted is passed ByRef and reset before each topic, so the topic name is written
            ' only on that topic's first non-empty year. The later rows of the block show just the
            ' year.
            bstarted = False
            displayall("Interests", "7", sDetails(61), bstarted)
            displayall("Interests", "8", sDetails(70), bstarted)
            displayall("Interests", "9", sDetails(79), bstarted)
            displayall("Interests", "10", sDetails(88), bstarted)
            displayall("Interests", "11", sDetails(97), bstarted)
            displayall("Interests", "12", sDetails(106), bstarted)
            displayall("Interests", "13", sDetails(115), bstarted)
            displayall("Interests", "14", sDetails(191), bstarted)
            bstarted = False
            displayall("Skills", "7", sDetails(62), bstarted)
            displayall("Skills", "8", sDetails(71), bstarted)
            displayall("Skills", "9", sDetails(80), bstarted)
            displayall("Skills", "10", sDetails(89), bstarted)
            displayall("Skills", "11", sDetails(98), bstarted)
            displayall("Skills", "12", sDetails(107), bstarted)
            displayall("Skills", "13", sDetails(116), bstarted)
            displayall("Skills", "14", sDetails(192), bstarted)
            bstarted = False
            displayall("Favourite subjects", "7", sDetails(63), bstarted)
            displayall("Favourite subjects", "8", sDetails(72), bstarted)
            displayall("Favourite subjects", "9", sDetails(81), bstarted)
            displayall("Favourite subjects", "10", sDetails(90), bstarted)
            displayall("Favourite subjects", "11", sDetails(99), bstarted)
            displayall("Favourite subjects", "12", sDetails(108), bstarted)
            displayall("Favourite subjects", "13", sDetails(117), bstarted)
            displayall("Favourite subjects", "14", sDetails(193), bstarted)
            bstarted = False
            displayall("Best subjects", "7", sDetails(64), bstarted)
            displayall("Best subjects", "8", sDetails(73), bstarted)
            displayall("Best subjects", "9", sDetails(82), bstarted)
            displayall("Best subjects", "10", sDetails(91), bstarted)
            displayall("Best subjects", "11", sDetails(100), bstarted)
            displayall("Best subjects", "12", sDetails(109), bstarted)
            displayall("Best subjects", "13", sDetails(118), bstarted)
            displayall("Best subjects", "14", sDetails(194), bstarted)
            bstarted = False
            displayall("Qualities", "7", sDetails(65), bstarted)
            displayall("Qualities", "8", sDetails(74), bstarted)
            displayall("Qualities", "9", sDetails(83), bstarted)
            displayall("Qualities", "10", sDetails(92), bstarted)
            displayall("Qualities", "11", sDetails(101), bstarted)
            displayall("Qualities", "12", sDetails(110), bstarted)
            displayall("Qualities", "13", sDetails(119), bstarted)
            displayall("Qualities", "14", sDetails(195), bstarted)
            bstarted = False
            displayall("Values", "7", sDetails(66), bstarted)
            displayall("Values", "8", sDetails(75), bstarted)
            displayall("Values", "9", sDetails(84), bstarted)
            displayall("Values", "10", sDetails(93), bstarted)
            displayall("Values", "11", sDetails(102), bstarted)
            displayall("Values", "12", sDetails(111), bstarted)
            displayall("Values", "13", sDetails(120), bstarted)
            displayall("Values", "14", sDetails(196), bstarted)
            bstarted = False

            bstarted = False
            bstarted = False
            displayall("Ideas", "7", sDetails(69), bstarted)
            displayall("Ideas", "8", sDetails(78), bstarted)
            displayall("Ideas", "9", sDetails(87), bstarted)
            displayall("Ideas", "10", sDetails(96), bstarted)
            displayall("Ideas", "11", sDetails(105), bstarted)
            displayall("Ideas", "12", sDetails(114), bstarted)
            displayall("Ideas", "13", sDetails(123), bstarted)
            displayall("Ideas", "14", sDetails(199), bstarted)
        End With
        display_achievements()
        display_goals()
        display_sub_achievements()
    End Sub

    ''' <summary>
    ''' Appends one row to vsfAll for a non-empty, trimmed value and does nothing for empty or
    ''' all-space input. The ByRef bstarted is set on the first appended row, so the caller's later
    ''' calls for the same topic leave column 0 blank.
    ''' </summary>
    Private Sub displayall(ByVal sTopic As String, ByVal sYear As String, ByVal sTemp As String, ByRef bstarted As Boolean)
        sTemp = Trim(sTemp)
        If sTemp <> "" Then
            vsfAll.Rows = vsfAll.Rows + 1
            If bstarted = False Then
                bstarted = True
                vsfAll.Cell(vsfAll.Rows - 1, 0).Text = sTopic
            End If
            vsfAll.Cell(vsfAll.Rows - 1, 1).Text = sYear
            ' Each pass splices the text before the first "|" and the text after it around a
            ' vbNewLine until no "|" remains. For example, "Maths|Art|" becomes "Maths" + newline
            ' + "Art|", then "Maths" + newline + "Art" + newline, so the trailing separator
            ' becomes a trailing line break.
            Do While InStr(sTemp, "|") > 0
                sTemp = (sLeft(sTemp, InStr(sTemp, "|") - 1) & vbNewLine & sRight(sTemp, Len(sTemp) - InStr(sTemp, "|")))
            Loop
            vsfAll.Cell(vsfAll.Rows - 1, 2).Text = sTemp
            vsfAll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
            vsfAll.Cell(vsfAll.Rows - 1, 2).WrapText = True
            ' Wrapping plus AutoFit grows the row to fit every line produced from the "|"
            ' separators.
            vsfAll.Row(vsfAll.Rows - 1).AutoFit()
        End If
    End Sub

    ''' <summary>
    ''' Prefills the email dialog's recipient with the student's address and builds the subject from
    ''' sSitename and the preferred and family names, then shows the dialog modally.
    ''' </summary>
    Private Sub cmdEmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEmail.Click
        frmFISendemail.cmbMailto.Text = txtEmail.Text
        frmFISendemail.txtSubject.Text = "Careers message from " & sSitename & " to " & txtPreferredname.Text & " " & txtFamilyname.Text
        frmFISendemail.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sizes vsfApps to the tab page, resets it to the header row, then appends one row per
    ''' appointment of the current student in ascending date order. Table columns 0, 1, 2 and 10
    ''' feed the grid's Id, Date, Time and Details columns.
    ''' </summary>
    Private Sub display_appointments()
        vsfApps.Height = TabPage9.Height - 16
        setup_vsfapps()

        Dim data_in As New WDABase
        Dim n As Integer
        Try
            data_in.OpenConnection()
            data_in.SQL = "Select * from [Appointments] where [Student_ID] = " & CStr(lStudentrec) & " Order by [Appointment_date]"
            data_in.InitialiseCommand()
            data_in.InitialiseDataAdapter()
            Dim dt As New DataTable

            data_in.FillDataTable(dt)
            If dt.Rows.Count > 0 Then
                For n = 0 To dt.Rows.Count - 1
                    Dim row As DataRow
                    row = dt.Rows(n)
                    vsfApps.Rows = vsfApps.Rows + 1
                    ' Concatenating with "" turns a DBNull field into an empty string instead of
                    ' raising an error.
                    vsfApps.Cell(vsfApps.Rows - 1, 0).Text = "" & row.Item(0)
                    vsfApps.Cell(vsfApps.Rows - 1, 1).Text = "" & row.Item(1)
                    vsfApps.Cell(vsfApps.Rows - 1, 2).Text = "" & row.Item(2)
                    ' Table column 10 is the details field. vsfApps_MouseDown writes edits back
                    ' through sAppDetails(10) and the [Details] column, so these indexes must stay
                    ' in step.
                    vsfApps.Cell(vsfApps.Rows - 1, 3).Text = "" & row.Item(10)
                    vsfApps.Cell(vsfApps.Rows - 1, 3).WrapText = True
                    vsfApps.Row(vsfApps.Rows - 1).AutoFit()
                Next

            End If
            data_in.Dispose()
        Catch ex As Exception
            data_in.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Resets vsfApps to four columns and a header row. Column 0 has zero width, so the appointment
    ''' id stays hidden but can still be read by vsfApps_MouseDown.
    ''' </summary>
    Private Sub setup_vsfapps()
        With vsfApps
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 4
            .Column(0).Width = 0
            .Column(1).Width = 80
            .Column(2).Width = 80
            .Column(3).Width = 220
            .Row(0).Height = 40
            .Cell(0, 0).Text = "Id"
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Time"
            .Cell(0, 3).Text = "Details"
            .Column(0).Alignment = AlignmentEnum.LeftCenter
            .Column(1).Alignment = AlignmentEnum.RightCenter
            .Column(2).Alignment = AlignmentEnum.RightCenter
            .Column(3).Alignment = AlignmentEnum.LeftCenter
            .Rows = 1
        End With
    End Sub

    ''' <summary>
    ''' Editing applies only to data rows (row &gt; 0), to the Details column (3), and to rows whose
    ''' hidden id cell is filled. The current text is kept in sdatain and shown in the text dialog.
    ''' </summary>
    Private Sub vsfApps_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsfApps.MouseDown
        Dim lCol As Integer
        Dim lRow As Integer
        lRow = vsfApps.MouseRow
        lCol = vsfApps.MouseCol
        If lRow > 0 Then
            If lCol = 3 Then
                If vsfApps.Cell(lRow, 0).Text <> "" Then
                    sdatain = vsfApps.Cell(lRow, lCol).Text
                    frmFIText.txtText.Text = vsfApps.Cell(lRow, lCol).Text
                    frmFIText.ShowDialog()
                    ' A save happens only when the dialog returns non-empty text that differs from
                    ' the original. An empty result leaves both the cell and the database
                    ' unchanged.
                    If frmFIText.stexttogo <> "" And frmFIText.stexttogo <> sdatain Then
                        vsfApps.Cell(lRow, lCol).Text = frmFIText.stexttogo
                        sAppDetails(10) = frmFIText.stexttogo
                        Dim CH As New WDABase
                        ' Val turns the hidden id text into the number passed to save_appointment.
                        ' sAppDetails(10) is filled just before the call, and [Details] names the
                        ' one column being saved.
                        CH.save_appointment(Val(vsfApps.Cell(lRow, 0).Text), "[Details]")
                        CH.Dispose()
                    End If
                    frmFIText.Close()
                    frmFIText.Dispose()
                End If
            End If
        End If
    End Sub



End Class
