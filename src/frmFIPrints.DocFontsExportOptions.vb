' Event handlers for the document editor, font formatting and student export on frmFIPrints. Type
' changes and the bold, italic, underline, bullet, font name and font size controls act on rtbDoc
' or the grid. They then call save_document on a fresh WDABase with lDocrec and a bracketed field
' name, unless bLoading or bSetting blocks the save. Format and grouping radio buttons refill
' lstYears or lstPrintGroup, either with fixed year labels or with distinct values read from
' [Students]. cmdExport_Click restores saved defaults into the option buttons, and Button7 checks
' those choices, saves them back, then queries student IDs for each selected entry and passes each
' one to print_student with the desktop folder.
Option Explicit On

Imports System.Drawing.Printing

Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    Private Sub optStudent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optStudent.CheckedChanged

        ' The handler does not test optStudent.Checked, so the fields are reloaded and iType is
        ' set on both checking and unchecking, and also while bLoading is True.
        Call load_student_fields()
        iType = 0
        ' VB's And does not short-circuit, so both tests are evaluated. Requiring iDocrow > 0
        ' means grid row 0 is never relabelled or saved here.
        If bLoading = False And iDocrow > 0 Then
            grdDocs.Cell(iDocrow, 2).Text = "Student"
            Call load_docdetails()
            ' A WDABase is created for this single save and disposed straight after it. Only the
            ' [Type] field name goes with the record key lDocrec.
            With New WDABase
                Call .save_document(lDocrec, "[Type]")
                .Dispose()
            End With
        End If
    End Sub

    Private Sub optEmployer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optEmployer.CheckedChanged
        ' Mirrors optStudent_CheckedChanged, but with iType 1 and the label "Employer".
        Call load_employer_fields()
        iType = 1
        If bLoading = False And iDocrow > 0 Then
            grdDocs.Cell(iDocrow, 2).Text = "Employer"
            Call load_docdetails()
            With New WDABase
                Call .save_document(lDocrec, "[Type]")
                .Dispose()
            End With
        End If
    End Sub

    Private Sub lstDocs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDocs.SelectedIndexChanged

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim fStyle As FontStyle

        ' Subtracting or adding the flag toggles only the Bold bit, because the branch ensures
        ' Bold is set before it is subtracted and clear before it is added. For example,
        ' Bold+Italic (1+2=3) minus Bold (1) leaves Italic (2), so the other style bits survive.
        If rtbDoc.SelectionFont.Bold = True Then
            fStyle = CType(rtbDoc.SelectionFont.Style - FontStyle.Bold, FontStyle)
        Else
            fStyle = CType(rtbDoc.SelectionFont.Style + FontStyle.Bold, FontStyle)
        End If
        ' A Font cannot be changed in place, so a new Font is built from the current selection
        ' font with the toggled style and assigned back.
        rtbDoc.SelectionFont = New Font(rtbDoc.SelectionFont, fStyle)
        ' The [Contents] save is skipped whenever bSetting is True. The same guard appears in
        ' every formatting handler that saves.
        If bSetting = False Then
            With New WDABase
                Call .save_document(lDocrec, "[Contents]")
                .Dispose()
            End With
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fStyle As FontStyle

        ' Same toggle as the bold button, using Italic (value 2). For example, Bold+Italic 3 minus
        ' 2 leaves Bold 1.
        If rtbDoc.SelectionFont.Italic = True Then
            fStyle = CType(rtbDoc.SelectionFont.Style - FontStyle.Italic, FontStyle)
        Else
            fStyle = CType(rtbDoc.SelectionFont.Style + FontStyle.Italic, FontStyle)
        End If
        rtbDoc.SelectionFont = New Font(rtbDoc.SelectionFont, fStyle)
        If bSetting = False Then
            With New WDABase
                Call .save_document(lDocrec, "[Contents]")
                .Dispose()
            End With
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim fStyle As FontStyle

        ' Same toggle using Underline (value 4). For example, Bold 1 plus 4 gives Bold+Underline
        ' 5.
        If rtbDoc.SelectionFont.Underline = True Then
            fStyle = CType(rtbDoc.SelectionFont.Style - FontStyle.Underline, FontStyle)
        Else
            fStyle = CType(rtbDoc.SelectionFont.Style + FontStyle.Underline, FontStyle)
        End If
        rtbDoc.SelectionFont = New Font(rtbDoc.SelectionFont, fStyle)
        If bSetting = False Then
            With New WDABase
                Call .save_document(lDocrec, "[Contents]")
                .Dispose()
            End With
        End If
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Flips bullet formatting for the selected paragraphs, then saves [Contents] under the
        ' same bSetting guard as the font buttons.
        rtbDoc.SelectionBullet = Not rtbDoc.SelectionBullet
        If bSetting = False Then
            With New WDABase
                Call .save_document(lDocrec, "[Contents]")
                .Dispose()
            End With
        End If
    End Sub

    Private Sub Panel14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel14.Click
        ' The panel serves as the colour swatch, and the dialog opens on its colour. ShowDialog's
        ' result is not tested, so after a cancel cdl1.Color still holds the panel's colour and
        ' that colour is reapplied. No save_document call follows this change.
        cdl1.Color = Panel14.BackColor
        cdl1.ShowDialog()
        Panel14.BackColor = cdl1.Color
        rtbDoc.SelectionColor = cdl1.Color
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFontsize.SelectedIndexChanged
        Dim fs As System.Drawing.FontStyle
        Dim f As Font
        Dim fName As String = cmbFontname.Text
        ' Val reads the leading number of the text: "12" gives 12 and non-numeric text gives 0.
        Dim fsize As Single = CType(Val(cmbFontsize.Text), Single)

        ' The style comes from rtbDoc.Font, the control's base font, not from the selection. A
        ' size change therefore gives the selection the base style in place of its own bold,
        ' italic or underline.
        fs = rtbDoc.Font.Style
        f = New Font(fName, fsize, fs)
        rtbDoc.SelectionFont = f
        If bSetting = False Then
            With New WDABase
                Call .save_document(lDocrec, "[Contents]")
                .Dispose()
            End With
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFontname.SelectedIndexChanged
        Dim fs As System.Drawing.FontStyle
        Dim f As Font
        Dim fName As String = cmbFontname.Text
        Dim fsize As Single = CType(Val(cmbFontsize.Text), Single)
        ' A size of 0, from an empty or non-numeric cmbFontsize, falls back to 10 points before
        ' the Font is built.
        If fsize = 0 Then
            fsize = 10
        End If
        fs = rtbDoc.Font.Style
        f = New Font(fName, fsize, fs)
        rtbDoc.SelectionFont = f
        If bSetting = False Then
            With New WDABase
                Call .save_document(lDocrec, "[Contents]")
                .Dispose()
            End With
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' The dialog starts with ".pdf" as its file name. A cancel leaves that value in place, and
        ' so does a user who accepts it unchanged; both fail the test below, so nothing is
        ' exported.
        sfg1.FileName = ".pdf"
        sfg1.Filter = "pdf|*.pdf"
        sfg1.ShowDialog()
        If sfg1.FileName <> "" And sfg1.FileName <> ".pdf" Then
            sExportfilename = sfg1.FileName
            ' The test runs on the upper-cased name, so an extension typed as ".pdf" or ".PDF" is
            ' not added a second time.
            If sRight(UCase(sExportfilename), 4) <> ".PDF" Then
                sExportfilename = sExportfilename & ".pdf"
            End If
            cpd1.ExportToPDF(sExportfilename, True, False)
        End If
    End Sub

    Private Sub optFormat4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFormat4.CheckedChanged
        ' CheckedChanged also fires when a button is unchecked, so the list is rebuilt only for
        ' the button that became checked. Format 4 lists groups from the database, while formats 1
        ' to 3 list fixed year labels.
        If optFormat4.Checked = True Then
            Call display_vertical_classes()
        End If
    End Sub

    Private Sub optFormat2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFormat2.CheckedChanged
        If optFormat2.Checked = True Then
            Call display_years()
        End If
    End Sub

    Private Sub optFormat3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFormat3.CheckedChanged
        If optFormat3.Checked = True Then
            Call display_years()
        End If
    End Sub

    Private Sub optFormat1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFormat1.CheckedChanged
        If optFormat1.Checked = True Then
            Call display_years()
        End If
    End Sub

    Private Sub display_years()
        With lstYears
            ' Clearing first stops repeated selections from piling up duplicate entries.
            .Items.Clear()
            .Items.Add("Year 7")
            .Items.Add("Year 8")
            .Items.Add("Year 9")
            .Items.Add("Year 10")
            .Items.Add("Year 11")
            .Items.Add("Year 12")
            .Items.Add("Year 13")
            .Items.Add("Year 14")
        End With
    End Sub

    Private Sub display_vertical_classes()
        Dim i As Integer
        Dim datSQL As DataTable
        Dim wda As WDABase
        With lstYears
            .Items.Clear()
            wda = New WDABase
            wda.OpenConnection()
            ' DISTINCT with ORDER BY gives one sorted entry per group. The Trim test below skips
            ' blank and NULL values, because "" concatenated with DBNull gives an empty string.
            wda.SQL = "Select DISTINCT [Group] from [Students] order by [Group]"
            ' The command and adapter are initialised after SQL is set, in the same open, set SQL,
            ' command, adapter, fill sequence used by every query in this file.
            wda.InitialiseCommand()
            wda.InitialiseDataAdapter()
            datSQL = New DataTable
            wda.FillDataTable(datSQL)
            If datSQL.Rows.Count > 0 Then
                For i = 0 To datSQL.Rows.Count - 1
                    If Trim("" & datSQL.Rows(i).Item(0)) <> "" Then .Items.Add("" & datSQL.Rows(i).Item(0))
                Next
            End If
            wda.Dispose()
        End With

    End Sub

    Private Sub display_horz_classes()
        Dim i As Integer
        Dim datSQL As DataTable
        Dim wda As WDABase
        With lstPrintGroup
            .Items.Clear()
            wda = New WDABase
            wda.OpenConnection()
            ' Fills lstPrintGroup with one sorted entry per non-blank [Class], for the by-class
            ' export.
            wda.SQL = "Select DISTINCT [Class] from [Students] order by [Class]"
            wda.InitialiseCommand()
            wda.InitialiseDataAdapter()
            datSQL = New DataTable
            wda.FillDataTable(datSQL)
            If datSQL.Rows.Count > 0 Then
                For i = 0 To datSQL.Rows.Count - 1
                    If Trim("" & datSQL.Rows(i).Item(0)) <> "" Then .Items.Add("" & datSQL.Rows(i).Item(0))
                Next
            End If
            wda.Dispose()
        End With

    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Dim s As String

        Call clear_buttons()
        iPurpose = -1
        cmdExport.ForeColor = System.Drawing.Color.White
        cmdExport.BackColor = System.Drawing.Color.FromArgb(255, 0, 105, 255)
        TabControl1.SelectedIndex = 8
        lstPrintGroup.Visible = True ' User-designed lists hides it
        ' DoEvents handles pending messages so the tab switch is shown before the defaults below
        ' are read.
        System.Windows.Forms.Application.DoEvents()
        ' Each saved default maps onto one radio button. An empty value picks the first option and
        ' any unrecognised value picks the last one, so "All" or any other text selects
        ' optYearAll.
        s = get_default("Which Year to Export")
        If s = "" Or s = "Current" Then
            optYearCurrent.Checked = True
        Else
            optYearAll.Checked = True
        End If
        s = get_default("Which Data to Export")
        If s = "" Or s = "Details" Then
            optFIDetails.Checked = True
        ElseIf s = "NZQA" Then
            optNZQADetails.Checked = True
        Else
            optBoth.Checked = True
        End If
        ' Checking these buttons raises their CheckedChanged handlers, which fill lstPrintGroup
        ' and set Label32. If the chosen button is already checked, no event fires and the list
        ' keeps its items.
        s = get_default("Print by group")
        If s = "Year level" Or s = "" Then
            optYearlevels.Checked = True
        ElseIf s = "Class" Then
            optByClass.Checked = True
        Else
            optByGroup.Checked = True
        End If
    End Sub


    Private Sub optYearlevels_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optYearlevels.CheckedChanged
        If optYearlevels.Checked = True Then
            Call display_year_levels()
            Label32.Text = "Select year level(s)"
        End If
    End Sub

    ''' <summary>
    ''' The export query matches these labels, less "Year", against [Yearlevel].
    ''' </summary>
    Private Sub display_year_levels()
        With lstPrintGroup
            .Items.Clear()
            .Items.Add("Year 7")
            .Items.Add("Year 8")
            .Items.Add("Year 9")
            .Items.Add("Year 10")
            .Items.Add("Year 11")
            .Items.Add("Year 12")
            .Items.Add("Year 13")
            .Items.Add("Year 14")
        End With
    End Sub

    Private Sub display_classes()
        Dim i As Integer
        Dim datSQL As DataTable
        Dim wda As WDABase
        With lstPrintGroup
            .Items.Clear()
            wda = New WDABase
            wda.OpenConnection()
            ' Same [Group] query as display_vertical_classes, but the results fill lstPrintGroup
            ' for the by-group export.
            wda.SQL = "Select DISTINCT [Group] from [Students] order by [Group]"
            wda.InitialiseCommand()
            wda.InitialiseDataAdapter()
            datSQL = New DataTable
            wda.FillDataTable(datSQL)
            If datSQL.Rows.Count > 0 Then
                For i = 0 To datSQL.Rows.Count - 1
                    If Trim("" & datSQL.Rows(i).Item(0)) <> "" Then .Items.Add("" & datSQL.Rows(i).Item(0))
                Next
            End If
            wda.Dispose()
        End With

    End Sub


    Private Sub optByClass_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optByClass.CheckedChanged
        If optByClass.Checked = True Then
            Call display_horz_classes()
            Label32.Text = "Select class(es)"
        End If
    End Sub

    Private Sub optByGroup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optByGroup.CheckedChanged
        If optByGroup.Checked = True Then
            Call display_classes()
            Label32.Text = "Select group(s)"
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click


        Dim i, j As Integer
        Dim datSQL As DataTable
        Dim sSQL, s, sPrintDirectory As String
        ' Exports are written under the current user's desktop folder.
        sPrintDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        ' check options
        If optByClass.Checked = False And optByGroup.Checked = False And optYearlevels.Checked = False Then
            MsgBox("Please select by class, group or year")
            Exit Sub
        End If
        ' Each failed check shows a message and exits before any default is saved or any folder is
        ' created.
        If optFIDetails.Checked = False And optNZQADetails.Checked = False And optBoth.Checked = False Then
            MsgBox("Please indicate what you wish to be included")
            Exit Sub
        End If
        If optYearAll.Checked = False And optYearCurrent.Checked = False Then
            MsgBox("Please indicate what data you wish to print")
            Exit Sub
        End If
        ' lstPrintGroup allows several selections, so one run can export several year levels,
        ' classes or groups.
        If lstPrintGroup.SelectedItems.Count = 0 Then
            MsgBox("Please select one or more groups to print")
            Exit Sub
        End If
        ' save options
        If optYearCurrent.Checked = True Then
            ' These strings are the same ones cmdExport_Click compares against, so any rename here
            ' must also be made there.
            Call save_default("Which Year to Export", "Current")
        ElseIf optYearAll.Checked = True Then
            Call save_default("Which Year to Export", "All")
        End If

        If optFIDetails.Checked = True Then
            Call save_default("Which Data to Export", "Details")
        ElseIf optNZQADetails.Checked = True Then
            Call save_default("Which Data to Export", "NZQA")
        Else
            Call save_default("Which Data to Export", "Both")
        End If
        If optYearlevels.Checked = True Then
            Call save_default("Print by group", "Year level")
        ElseIf optByClass.Checked = True Then
            Call save_default("Print by group", "Class")
        Else
            Call save_default("Print by group", "Group")
        End If

        ' load standards
        If optFIDetails.Checked = False Then
            ' Once the checks above pass, optFIDetails being unchecked means NZQA or Both was
            ' chosen, and only those choices run load_standards.
            Call load_standards()
        End If

        ' check target folder
        If Dir(sPrintDirectory & "\Individual student exports", FileAttribute.Directory) = "" Then
            ' Dir with the Directory attribute returns "" when the folder is missing, so MkDir
            ' runs only when the folder does not yet exist.
            MkDir(sPrintDirectory & "\Individual student exports")
        End If

        '******** get list of students

        oExported.Clear()
        ' One [Students] query runs per selected entry. Each returned ID goes, in family-name then
        ' first-name order, to print_student with the desktop path.
        For i = 0 To lstPrintGroup.SelectedItems.Count - 1
            ' Apostrophes are doubled so that a value such as 10'X becomes 10''X and stays inside
            ' the SQL string literal.
            s = Replace(lstPrintGroup.SelectedItems(i), "'", "''")
            If optYearlevels.Checked = True Then
                ' For example, "Year 10" becomes " 10" once "Year" is removed, and Trim makes it
                ' "10", which is compared as text with [Yearlevel].
                sSQL = "Select [ID] from [Students] where [Yearlevel] = '" & Trim(Replace(s, "Year", "")) & "' order by [Family name], [First names]"
            ElseIf optByClass.Checked = True Then
                sSQL = "Select [ID] from [Students] where [Class] = '" & s & "' order by [Family name], [First names]"
            Else
                sSQL = "Select [ID] from [Students] where [Group] = '" & s & "' order by [Family name], [First names]"
            End If
            With New WDABase
                .OpenConnection()
                .SQL = sSQL
                .InitialiseCommand()
                .InitialiseDataAdapter()
                datSQL = New DataTable
                .FillDataTable(datSQL)
                If datSQL.Rows.Count > 0 Then
                    For j = 0 To datSQL.Rows.Count - 1
                        ' Item(0) is the [ID] column, the only column selected, and it is passed
                        ' as an Object.
                        Call print_student(datSQL.Rows(j).Item(0), sPrintDirectory)
                    Next
                End If
                ' A new DataTable is made for each selected entry, so each one is disposed before
                ' the next query runs.
                datSQL.Dispose()
                .Dispose()
            End With
        Next
    End Sub
End Class
