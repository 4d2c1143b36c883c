' Lets the user build print documents in a rich-text editor by choosing a document row in grdDocs
' and inserting {Spec.col(n)} and {Spec.table(n)} placeholders picked from the grdData and
' grdTables lists. grdDocs is the working copy of each document, one row per document. Columns 0
' to 7 hold the record id, title, type, RTF, a second text column, two numbers read into hf and
' sf, and the orientation flag. Each change is first written into the row at iDocrow. Then
' load_docdetails copies that row into sDocDetails, and a fresh WDABase is given lDocrec and a tag
' such as "[Contents]" and disposed. bLoading is raised while code fills controls so the change
' handlers skip their saves, and clear_doc sets iDocrow to -1 and lDocrec to -999 when no document
' row is current.
Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the clicked document row into the editor, title box and option buttons, and makes it
    ''' the row that later edits write back to.
    ''' </summary>
    Private Sub grdDocs_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdDocs.Click
        ' Get started linking data to text in doc
        Dim iRow As Integer = grdDocs.MouseRow
        ' iDocrow takes only a document row, so a click on the header or below the rows keeps
        ' the loaded document's row.
        If iRow > 0 Then
            iDocrow = iRow
            ' bLoading stays True until every control is set, so txtTitle_TextChanged does not
            ' copy the title back and handlers that test bLoading do not save while the row is
            ' being shown.
            bLoading = True
            txtTitle.Enabled = True
            ' Val reads the leading number of column 0, so the "-999" text of a new row gives
            ' -999.
            lDocrec = Val(grdDocs.Cell(iRow, 0).Text)
            txtTitle.Text = grdDocs.Cell(iRow, 1).Text
            iType = 0
            ' Column 3 holds the document RTF, and it is the column that grdData_Click and
            ' grdTables_Click write back to.
            rtbDoc.Rtf = grdDocs.Cell(iRow, 3).Text
            hf = Val(grdDocs.Cell(iRow, 5).Text)
            sf = Val(grdDocs.Cell(iRow, 6).Text)
            ' An sf of 0 is taken as 1. Val gives 0 for an empty or non-numeric cell, so such a
            ' cell ends as 1; a new row stores "1" already.
            If sf = 0 Then sf = 1
            ' Column 7 is the orientation flag: "0" checks portrait, and any other number, such as
            ' the "1" written by optLandscape2_CheckedChanged, checks landscape.
            If Val(grdDocs.Cell(iRow, 7).Text) = 0 Then
                optPortrait.Checked = True
            Else
                optLandscape.Checked = True
            End If
            ' Only the exact text "Employer" selects employer; any other type, including the
            ' "Student" given to new rows, selects student.
            If grdDocs.Cell(iRow, 2).Text = "Employer" Then
                optEmployer.Checked = True
            Else
                optStudent.Checked = True
            End If
            bLoading = False
        End If
    End Sub
    ''' <summary>
    ''' Stores the row just added by cmdNewdoc_Click. lDocrec is -999 at this point, and the tag is
    ''' empty, unlike the bracketed tags of the later saves.
    ''' </summary>
    Private Sub save_new_doc()
        load_docdetails()
        Dim wda As New WDABase
        wda.save_document(lDocrec, "")
        wda.Dispose()
    End Sub
    ''' <summary>
    ''' Copies the editor's RTF into column 4 of the current row. iDocrow is -1 after clear_doc,
    ''' meaning no row is current, so nothing is written then.
    ''' </summary>
    Private Sub rtbDoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If iDocrow > -1 Then
            grdDocs.Cell(iDocrow, 4).Text = rtbDoc.Rtf
        End If
    End Sub
    Private Sub load_fonts()
        ' Load fonts into toolbar
        bSetting = True
        ' bSetting is held True from here to the end of the method, covering every combo box
        ' change made below.
        cmbFontname.Items.Clear()
        cmbFontsize.Items.Clear()
        Dim fs As FontStyle
        Dim ifc As New System.Drawing.Text.InstalledFontCollection
        Dim f As Font
        Dim ff As FontFamily
        ' Each installed family name is listed in the collection's order; index 0 is selected
        ' first, and Arial is then chosen by text further down.
        For Each ff In ifc.Families
            cmbFontname.Items.Add(ff.Name)
        Next
        cmbFontname.SelectedIndex = 0

        ' Fixed point sizes are offered, stored as strings.
        cmbFontsize.Items.Add("8")
        cmbFontsize.Items.Add("9")
        cmbFontsize.Items.Add("10")
        cmbFontsize.Items.Add("11")
        cmbFontsize.Items.Add("12")
        cmbFontsize.Items.Add("14")
        cmbFontsize.Items.Add("18")
        cmbFontsize.Items.Add("20")
        cmbFontsize.Items.Add("26")
        cmbFontsize.Items.Add("32")
        cmbFontsize.Items.Add("40")
        ' Arial 10 is the default in both boxes and is also the editor's base font, so new text
        ' starts in the font the toolbar shows.
        cmbFontname.Text = "Arial"
        cmbFontsize.Text = "10"
        fs = FontStyle.Regular
        fs = FontStyle.Regular
        f = New Font("Arial", 10, fs)
        rtbDoc.Font = f
        bSetting = False
    End Sub
    ''' <summary>
    ''' Copies the current document into sDocDetails: index 0 gets lDocrec as text, and 1 to 7 get
    ''' grdDocs columns 1 to 7 of row iDocrow. Every save here calls it just before save_document,
    ''' after the grid row is updated. While bLoading is True it returns at once, and sDocDetails
    ''' keeps its old values.
    ''' </summary>
    Private Sub load_docdetails()
        If bLoading = True Then Exit Sub
        Dim i As Integer
        sDocDetails(0) = lDocrec.ToString
        For i = 1 To 7
            ' The "" & turns a cell text of Nothing into an empty string. For a new row this gives
            ' "Title", "Student", "", "", "0", "1", "0".
            sDocDetails(i) = "" & grdDocs.Cell(iDocrow, i).Text
        Next i
    End Sub

    ''' <summary>
    ''' Inserts the clicked field's placeholder into the document and saves the contents at once. An
    ''' empty title means no document has been started, so nothing is inserted.
    ''' </summary>
    Private Sub grdData_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdData.Click
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        Dim iRow As Integer = grdData.MouseRow
        If iRow > 0 Then
            ' The editor takes focus so that typing goes on after the placeholder.
            rtbDoc.Focus()
            ' The placeholder replaces the editor's selection, at the caret. For a row with ID 101
            ' this puts "{Spec.col(101)} " followed by a space.
            rtbDoc.SelectedText = "{Spec.col(" & grdData.Cell(iRow, 0).Text.ToString & ")} "
            ' The grid row is updated before load_docdetails because that call copies column 3
            ' into sDocDetails(3); in the reverse order the save would carry the RTF from before
            ' the insert.
            grdDocs.Cell(iDocrow, 3).Text = rtbDoc.Rtf
            load_docdetails()
            Dim wda As New WDABase
            ' Each save uses a fresh WDABase that is disposed straight after, with a tag naming
            ' what changed: "[Contents]" here, "[Title]" and "[Format]" elsewhere.
            wda.save_document(lDocrec, "[Contents]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as grdData_Click, but for the tables list.
    ''' </summary>
    Private Sub grdTables_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdTables.Click
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        Dim iRow As Integer = grdTables.MouseRow
        If iRow > 0 Then
            rtbDoc.Focus()
            ' Put in the same way as field placeholders but tagged "table". For ID 95 this puts
            ' "{Spec.table(95)} ". IDs 101 to 113 appear in both lists, so an ID only identifies
            ' an item together with its col or table tag.
            rtbDoc.SelectedText = "{Spec.table(" & grdTables.Cell(iRow, 0).Text.ToString & ")} "
            grdDocs.Cell(iDocrow, 3).Text = rtbDoc.Rtf
            load_docdetails()
            Dim wda As New WDABase
            wda.save_document(lDocrec, "[Contents]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Warns when the user enters an empty title box outside loading, because a title comes only
    ''' from loading a row or from cmdNewdoc_Click.
    ''' </summary>
    Private Sub txtTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.GotFocus
        If bLoading = False Then
            If txtTitle.Text = "" Then
                MsgBox("Please click 'Start a new document' before starting a new document")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors each keystroke into column 1 of the current row but does not save; saving waits for
    ''' LostFocus. With iDocrow at -1, as when cmdNewdoc_Click sets "Title" before adding its row,
    ''' nothing is written.
    ''' </summary>
    Private Sub txtTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        If bLoading = True Then Exit Sub
        If iDocrow > -1 Then
            grdDocs.Cell(iDocrow, 1).Text = txtTitle.Text
        End If
    End Sub

    ''' <summary>
    ''' Saves the title when the box loses focus with text in it; an empty title is neither written
    ''' nor saved.
    ''' </summary>
    Private Sub txtTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.LostFocus
        If bLoading = False Then
            If txtTitle.Text = "" Then
                Exit Sub
            Else
                grdDocs.Cell(iDocrow, 1).Text = txtTitle.Text
                load_docdetails()
                Dim wda As New WDABase
                wda.save_document(lDocrec, "[Title]")
                wda.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a document: it checks for a row with the default title, resets the editor, appends a
    ''' grid row with default values and saves it, then focuses the title so it can be renamed.
    ''' </summary>
    Private Sub cmdNewdoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNewdoc.Click
        txtTitle.Enabled = True

        Dim i As Integer
        ' The loop starts at 1 because row 0 is the header. A row still titled "Title", the
        ' default given below, blocks a new document, so a second default-titled row is not added
        ' while one exists.
        For i = 1 To grdDocs.Rows - 1
            If grdDocs.Cell(i, 1).Text = "Title" Then
                MsgBox("You must change the title of an exisitng document from 'Title' to something more meaningful before creating a new document.")
                Exit Sub
            End If
        Next i
        ' clear_doc leaves iDocrow at -1, so the title set next is not mirrored into any row.
        clear_doc()
        txtTitle.Text = "Title"
        With grdDocs
            ' For a grid with the header plus three documents, Rows goes from 4 to 5 and iDocrow
            ' becomes 4, the new last row.
            .Rows = .Rows + 1
            iDocrow = .Rows - 1
            ' The defaults match what grdDocs_Click reads: record -999, type Student, empty RTF, 0
            ' in column 5, 1 in column 6 for sf, and 0 for portrait.
            .Cell(.Rows - 1, 0).Text = "-999"
            .Cell(.Rows - 1, 1).Text = "Title"
            .Cell(.Rows - 1, 2).Text = "Student"
            .Cell(.Rows - 1, 3).Text = ""
            .Cell(.Rows - 1, 4).Text = ""
            .Cell(.Rows - 1, 5).Text = "0"
            .Cell(.Rows - 1, 6).Text = "1"
            .Cell(.Rows - 1, 7).Text = "0"
        End With
        ' save_document is called for the new row before focus moves to the title, so the
        ' "[Title]" save from LostFocus comes after it.
        save_new_doc()
        txtTitle.Focus()

        ' bLoading is raised around the change, as in clear_doc, so handlers that test it return
        ' early.
        bLoading = True
        optStudent.Checked = True
        bLoading = False
    End Sub

    ''' <summary>
    ''' Resets the editor to no document: fresh field and table lists, no current row, record -999,
    ''' portrait and empty text. bLoading is held so the optPortrait2 handler returns before saving.
    ''' </summary>
    Private Sub clear_doc()
        bLoading = True
        iType = 0
        Call load_student_fields()
        iDocrow = -1
        lDocrec = -999
        optPortrait2.Checked = True
        rtbDoc.Text = ""
        bLoading = False
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button that becomes checked and for the one that is
    ''' cleared, so only the checked one writes column 7 and saves with "[Format]".
    ''' </summary>
    Private Sub optLandscape2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optLandscape2.CheckedChanged
        If bLoading = True Then Exit Sub
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        If optLandscape2.Checked = True Then
            ' A 1 here reads back as landscape in grdDocs_Click; optPortrait2 writes 0.
            grdDocs.Cell(iDocrow, 7).Text = "1"
            load_docdetails()
            Dim wda As New WDABase
            wda.save_document(lDocrec, "[Format]")
            wda.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors optLandscape2_CheckedChanged but writes 0, which grdDocs_Click reads as portrait.
    ''' </summary>
    Private Sub optPortrait2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPortrait2.CheckedChanged
        If bLoading = True Then Exit Sub
        If txtTitle.Text = "" Then
            MsgBox("Please provide a title first")
            Exit Sub
        End If
        If optPortrait2.Checked = True Then
            grdDocs.Cell(iDocrow, 7).Text = "0"
            load_docdetails()
            Dim wda As New WDABase
            wda.save_document(lDocrec, "[Format]")
            wda.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds both pick lists. Column 0 of each list holds the ID that goes into the placeholder
    ''' and is hidden by zero width; column 1 holds the name shown. Row 0 is kept but given zero
    ''' height, and clicks on it are ignored by the MouseRow &gt; 0 tests.
    ''' </summary>
    Private Sub load_student_fields()
        With grdData
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 2
            .Column(0).Width = 0
            .ExtendLastCol = True
            ' Rows drop to the header alone before growing to 122, giving item rows 1 to 121, each
            ' of which is filled below.
            .Rows = 1
            .Row(0).Height = 0
            .Rows = 122

            ' Row order is display order, while IDs follow their own numbering, so row 8, Group,
            ' inserts {Spec.col(250)}.
            .Cell(1, 1).Text = "Family name" : .Cell(1, 0).Text = "101"
            .Cell(2, 1).Text = "First names" : .Cell(2, 0).Text = "102"
            .Cell(3, 1).Text = "Preferred name" : .Cell(3, 0).Text = "103"
            .Cell(4, 1).Text = "SMS Number" : .Cell(4, 0).Text = "104"
            .Cell(5, 1).Text = "NSID" : .Cell(5, 0).Text = "105"
            .Cell(6, 1).Text = "Yearlevel" : .Cell(6, 0).Text = "106"
            .Cell(7, 1).Text = "Class" : .Cell(7, 0).Text = "107"
            .Cell(8, 1).Text = "Group" : .Cell(8, 0).Text = "250"
            .Cell(9, 1).Text = "Gender" : .Cell(9, 0).Text = "108"
            .Cell(10, 1).Text = "Date of Birth" : .Cell(10, 0).Text = "109"
            .Cell(11, 1).Text = "Age" : .Cell(11, 0).Text = "299"
            .Cell(12, 1).Text = "Ethnicity" : .Cell(12, 0).Text = "110"
            .Cell(13, 1).Text = "Logon" : .Cell(13, 0).Text = "111"
            .Cell(14, 1).Text = "Password" : .Cell(14, 0).Text = "112"
            .Cell(15, 1).Text = "Address1" : .Cell(15, 0).Text = "113"
            .Cell(16, 1).Text = "Address2" : .Cell(16, 0).Text = "114"
            .Cell(17, 1).Text = "Address3" : .Cell(17, 0).Text = "115"
            .Cell(18, 1).Text = "Address4" : .Cell(18, 0).Text = "116"
            .Cell(19, 1).Text = "Postcode" : .Cell(19, 0).Text = "117"
            .Cell(20, 1).Text = "Home phone" : .Cell(20, 0).Text = "118"
            .Cell(21, 1).Text = "Cell phone" : .Cell(21, 0).Text = "119"
            .Cell(22, 1).Text = "Email" : .Cell(22, 0).Text = "120"
            .Cell(23, 1).Text = "Caregiver Mailto" : .Cell(23, 0).Text = "121"
            .Cell(24, 1).Text = "Caregiver1 Name" : .Cell(24, 0).Text = "206"
            .Cell(25, 1).Text = "Caregiver1 Address1" : .Cell(25, 0).Text = "207"
            .Cell(26, 1).Text = "Caregiver1 Address2" : .Cell(26, 0).Text = "208"
            .Cell(27, 1).Text = "Caregiver1 Address3" : .Cell(27, 0).Text = "209"
            .Cell(28, 1).Text = "Caregiver1 Address4" : .Cell(28, 0).Text = "210"
            .Cell(29, 1).Text = "Caregiver1 Home Phone" : .Cell(29, 0).Text = "122"
            .Cell(30, 1).Text = "Caregiver1 Work Phone" : .Cell(30, 0).Text = "123"
            .Cell(31, 1).Text = "Caregiver1 Cell Phone" : .Cell(31, 0).Text = "124"
            .Cell(32, 1).Text = "Caregiver1 Email" : .Cell(32, 0).Text = "125"
            .Cell(33, 1).Text = "Caregiver1 Relationship" : .Cell(33, 0).Text = "246"
            .Cell(34, 1).Text = "Caregiver2 Name" : .Cell(34, 0).Text = "211"
            .Cell(35, 1).Text = "Caregiver2 Address1" : .Cell(35, 0).Text = "212"
            .Cell(36, 1).Text = "Caregiver2 Address2" : .Cell(36, 0).Text = "213"
            .Cell(37, 1).Text = "Caregiver2 Address3" : .Cell(37, 0).Text = "214"
            .Cell(38, 1).Text = "Caregiver2 Address4" : .Cell(38, 0).Text = "215"
            .Cell(39, 1).Text = "Caregiver2 Home Phone" : .Cell(39, 0).Text = "126"
            .Cell(40, 1).Text = "Caregiver2 Work Phone" : .Cell(40, 0).Text = "127"
            .Cell(41, 1).Text = "Caregiver2 Cell Phone" : .Cell(41, 0).Text = "128"
            .Cell(42, 1).Text = "Caregiver2 Email" : .Cell(42, 0).Text = "129"
            .Cell(43, 1).Text = "Caregiver2 Relationship" : .Cell(43, 0).Text = "247"
            .Cell(44, 1).Text = "General Notes" : .Cell(44, 0).Text = "130"
            .Cell(45, 1).Text = "Doctor" : .Cell(45, 0).Text = "248"
            .Cell(46, 1).Text = "Doctor phone" : .Cell(46, 0).Text = "249"
            .Cell(47, 1).Text = "Medical Notes" : .Cell(47, 0).Text = "230"

            ' The blocks of eight below share one layout. A block's first ID is a base: base to
            ' base+5 are the six fields from Interests to Values, base+8 is Ideas, and base+6 and
            ' base+7 are Achievements and Goals in the tables list. For year 9 the base is 149:
            ' Values 154, Achievements 155, Goals 156, Ideas 157. Destination runs separately, 222
            ' to 229 for years 7 to 14; for This Year the base is 301 and Destination is 310.
            .Cell(48, 1).Text = "Interests This Year" : .Cell(48, 0).Text = "301"
            .Cell(49, 1).Text = "Skills This Year" : .Cell(49, 0).Text = "302"
            .Cell(50, 1).Text = "Favourite subjects This Year" : .Cell(50, 0).Text = "303"
            .Cell(51, 1).Text = "Best subjects This Year" : .Cell(51, 0).Text = "304"
            .Cell(52, 1).Text = "Qualities This Year" : .Cell(52, 0).Text = "305"
            .Cell(53, 1).Text = "Values This Year" : .Cell(53, 0).Text = "306"
            .Cell(54, 1).Text = "Ideas This Year" : .Cell(54, 0).Text = "309"
            .Cell(55, 1).Text = "Destination This Year" : .Cell(55, 0).Text = "310"

            .Cell(56, 1).Text = "Interests 7" : .Cell(56, 0).Text = "131"
            .Cell(57, 1).Text = "Skills 7" : .Cell(57, 0).Text = "132"
            .Cell(58, 1).Text = "Favourite subjects 7" : .Cell(58, 0).Text = "133"
            .Cell(59, 1).Text = "Best subjects 7" : .Cell(59, 0).Text = "134"
            .Cell(60, 1).Text = "Qualities 7" : .Cell(60, 0).Text = "135"
            .Cell(61, 1).Text = "Values 7" : .Cell(61, 0).Text = "136"
            .Cell(62, 1).Text = "Ideas 7" : .Cell(62, 0).Text = "139"
            .Cell(63, 1).Text = "Destination 7" : .Cell(63, 0).Text = "222"

            .Cell(64, 1).Text = "Interests 8" : .Cell(64, 0).Text = "140"
            .Cell(65, 1).Text = "Skills 8" : .Cell(65, 0).Text = "141"
            .Cell(66, 1).Text = "Favourite subjects 8" : .Cell(66, 0).Text = "142"
            .Cell(67, 1).Text = "Best subjects 8" : .Cell(67, 0).Text = "143"
            .Cell(68, 1).Text = "Qualities 8" : .Cell(68, 0).Text = "144"
            .Cell(69, 1).Text = "Values 8" : .Cell(69, 0).Text = "145"
            .Cell(70, 1).Text = "Ideas 8" : .Cell(70, 0).Text = "148"
            .Cell(71, 1).Text = "Destination 8" : .Cell(71, 0).Text = "223"

            .Cell(72, 1).Text = "Interests 9" : .Cell(72, 0).Text = "149"
            .Cell(73, 1).Text = "Skills 9" : .Cell(73, 0).Text = "150"
            .Cell(74, 1).Text = "Favourite subjects 9" : .Cell(74, 0).Text = "151"
            .Cell(75, 1).Text = "Best subjects 9" : .Cell(75, 0).Text = "152"
            .Cell(76, 1).Text = "Qualities 9" : .Cell(76, 0).Text = "153"
            .Cell(77, 1).Text = "Values 9" : .Cell(77, 0).Text = "154"
            .Cell(78, 1).Text = "Ideas 9" : .Cell(78, 0).Text = "157"
            .Cell(79, 1).Text = "Destination 9" : .Cell(79, 0).Text = "224"

            .Cell(80, 1).Text = "Interests 10" : .Cell(80, 0).Text = "158"
            .Cell(81, 1).Text = "Skills 10" : .Cell(81, 0).Text = "159"
            .Cell(82, 1).Text = "Favourite subjects 10" : .Cell(82, 0).Text = "160"
            .Cell(83, 1).Text = "Best subjects 10" : .Cell(83, 0).Text = "161"
            .Cell(84, 1).Text = "Qualities 10" : .Cell(84, 0).Text = "162"
            .Cell(85, 1).Text = "Values 10" : .Cell(85, 0).Text = "163"
            .Cell(86, 1).Text = "Ideas 10" : .Cell(86, 0).Text = "166"
            .Cell(87, 1).Text = "Destination 10" : .Cell(87, 0).Text = "225"

            .Cell(88, 1).Text = "Interests 11" : .Cell(88, 0).Text = "167"
            .Cell(89, 1).Text = "Skills 11" : .Cell(89, 0).Text = "168"
            .Cell(90, 1).Text = "Favourite subjects 11" : .Cell(90, 0).Text = "169"
            .Cell(91, 1).Text = "Best subjects 11" : .Cell(91, 0).Text = "170"
            .Cell(92, 1).Text = "Qualities 11" : .Cell(92, 0).Text = "171"
            .Cell(93, 1).Text = "Values 11" : .Cell(93, 0).Text = "172"
            .Cell(94, 1).Text = "Ideas 11" : .Cell(94, 0).Text = "175"
            .Cell(95, 1).Text = "Destination 11" : .Cell(95, 0).Text = "226"

            .Cell(96, 1).Text = "Interests 12" : .Cell(96, 0).Text = "176"
            .Cell(97, 1).Text = "Skills 12" : .Cell(97, 0).Text = "177"
            .Cell(98, 1).Text = "Favourite subjects 12" : .Cell(98, 0).Text = "178"
            .Cell(99, 1).Text = "Best subjects 12" : .Cell(99, 0).Text = "179"
            .Cell(100, 1).Text = "Qualities 12" : .Cell(100, 0).Text = "180"
            .Cell(101, 1).Text = "Values 12" : .Cell(101, 0).Text = "181"
            .Cell(102, 1).Text = "Ideas 12" : .Cell(102, 0).Text = "184"
            .Cell(103, 1).Text = "Destination 12" : .Cell(103, 0).Text = "227"

            .Cell(104, 1).Text = "Interests 13" : .Cell(104, 0).Text = "185"
            .Cell(105, 1).Text = "Skills 13" : .Cell(105, 0).Text = "186"
            .Cell(106, 1).Text = "Favourite subjects 13" : .Cell(106, 0).Text = "187"
            .Cell(107, 1).Text = "Best subjects 13" : .Cell(107, 0).Text = "188"
            .Cell(108, 1).Text = "Qualities 13" : .Cell(108, 0).Text = "189"
            .Cell(109, 1).Text = "Values 13" : .Cell(109, 0).Text = "190"
            .Cell(110, 1).Text = "Ideas 13" : .Cell(110, 0).Text = "193"
            .Cell(111, 1).Text = "Destination 13" : .Cell(111, 0).Text = "228"

            .Cell(112, 1).Text = "Interests 14" : .Cell(112, 0).Text = "194"
            .Cell(113, 1).Text = "Skills 14" : .Cell(113, 0).Text = "195"
            .Cell(114, 1).Text = "Favourite subjects 14" : .Cell(114, 0).Text = "196"
            .Cell(115, 1).Text = "Best subjects 14" : .Cell(115, 0).Text = "197"
            .Cell(116, 1).Text = "Qualities 14" : .Cell(116, 0).Text = "198"
            .Cell(117, 1).Text = "Values 14" : .Cell(117, 0).Text = "199"
            .Cell(118, 1).Text = "Ideas 14" : .Cell(118, 0).Text = "202"
            .Cell(119, 1).Text = "Destination 14" : .Cell(119, 0).Text = "229"

            .Cell(120, 1).Text = "Edit rights" : .Cell(120, 0).Text = "251"
            ' Current date, ID 92, is also the first entry of the tables list, so it can be
            ' inserted as either {Spec.col(92)} or {Spec.table(92)}.
            .Cell(121, 1).Text = "Current date" : .Cell(121, 0).Text = "92"


        End With
        ' Uses the same layout as grdData, with 40 rows giving items 1 to 39.
        With grdTables
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 2
            .Column(0).Width = 0
            .ExtendLastCol = True
            .Rows = 1
            .Row(0).Height = 0
            .Rows = 40

            ' IDs 92 to 99 cover the date and layout items such as logos, tick boxes and new page;
            ' the record tables follow from 101 to 113.
            .Cell(1, 1).Text = "Current date" : .Cell(1, 0).Text = "92"
            .Cell(2, 1).Text = "Logo on the left" : .Cell(2, 0).Text = "95"
            .Cell(3, 1).Text = "Logo in the centre" : .Cell(3, 0).Text = "94"
            .Cell(4, 1).Text = "Logo on the right" : .Cell(4, 0).Text = "93"
            .Cell(5, 1).Text = "Tick box left" : .Cell(5, 0).Text = "99"
            .Cell(6, 1).Text = "Tick box centre" : .Cell(6, 0).Text = "98"
            .Cell(7, 1).Text = "Tick box right" : .Cell(7, 0).Text = "97"
            .Cell(8, 1).Text = "New page" : .Cell(8, 0).Text = "96"
            .Cell(9, 1).Text = "Events attended" : .Cell(9, 0).Text = "101"
            .Cell(10, 1).Text = "Star courses" : .Cell(10, 0).Text = "102"
            .Cell(11, 1).Text = "Star standards" : .Cell(11, 0).Text = "103"
            .Cell(12, 1).Text = "Gateway placements" : .Cell(12, 0).Text = "104"
            .Cell(13, 1).Text = "Gateway standards" : .Cell(13, 0).Text = "105"
            .Cell(14, 1).Text = "Work experience" : .Cell(14, 0).Text = "106"
            .Cell(15, 1).Text = "Photograph (left)" : .Cell(15, 0).Text = "107"
            .Cell(16, 1).Text = "Photograph (centre)" : .Cell(16, 0).Text = "108"
            .Cell(17, 1).Text = "Photograph (right)" : .Cell(17, 0).Text = "109"
            .Cell(18, 1).Text = "Standards summary (All years)" : .Cell(18, 0).Text = "110"
            .Cell(19, 1).Text = "Standards summary (This year)" : .Cell(19, 0).Text = "111"

            .Cell(20, 1).Text = "Litnum summary" : .Cell(20, 0).Text = "112"
            .Cell(21, 1).Text = "NCEA Calculator" : .Cell(21, 0).Text = "113"

            ' Achievements and Goals fill the base+6 and base+7 gaps of each block in the fields
            ' list: 307 and 308 for This Year, 137 and 138 for year 7.
            .Cell(22, 1).Text = "Achievements This Year" : .Cell(22, 0).Text = "307"
            .Cell(23, 1).Text = "Goals This Year" : .Cell(23, 0).Text = "308"

            .Cell(24, 1).Text = "Achievements 7" : .Cell(24, 0).Text = "137"
            .Cell(25, 1).Text = "Goals 7" : .Cell(25, 0).Text = "138"

            .Cell(26, 1).Text = "Achievements 8" : .Cell(26, 0).Text = "146"
            .Cell(27, 1).Text = "Goals 8" : .Cell(27, 0).Text = "147"

            .Cell(28, 1).Text = "Achievements 9" : .Cell(28, 0).Text = "155"
            .Cell(29, 1).Text = "Goals 9" : .Cell(29, 0).Text = "156"

            .Cell(30, 1).Text = "Achievements 10" : .Cell(30, 0).Text = "164"
            .Cell(31, 1).Text = "Goals 10" : .Cell(31, 0).Text = "165"

            .Cell(32, 1).Text = "Achievements 11" : .Cell(32, 0).Text = "173"
            .Cell(33, 1).Text = "Goals 11" : .Cell(33, 0).Text = "174"

            .Cell(34, 1).Text = "Achievements 12" : .Cell(34, 0).Text = "182"
            .Cell(35, 1).Text = "Goals 12" : .Cell(35, 0).Text = "183"

            .Cell(36, 1).Text = "Achievements 13" : .Cell(36, 0).Text = "191"
            .Cell(37, 1).Text = "Goals 13" : .Cell(37, 0).Text = "192"

            .Cell(38, 1).Text = "Achievements 14" : .Cell(38, 0).Text = "200"
            .Cell(39, 1).Text = "Goals 14" : .Cell(39, 0).Text = "201"

        End With
    End Sub

End Class
