Partial Public Class frmFIFinder
    Inherits System.Windows.Forms.Form

    Friend WithEvents C1PrintDocument1 As C1.C1PrintDocument.C1PrintDocument
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents optlogicor As System.Windows.Forms.RadioButton
    Friend WithEvents optLogicand As System.Windows.Forms.RadioButton
    Friend WithEvents txtLook2 As System.Windows.Forms.TextBox
    Friend WithEvents txtlook1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstAreas As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstYears As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chk13 As System.Windows.Forms.CheckBox
    Friend WithEvents chk12 As System.Windows.Forms.CheckBox
    Friend WithEvents chk11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grdFound As FlexCell.Grid
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents chk14 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkOther As System.Windows.Forms.CheckBox
    Friend WithEvents chkAsian As System.Windows.Forms.CheckBox
    Friend WithEvents chkPasifika As System.Windows.Forms.CheckBox
    Friend WithEvents chkMaori As System.Windows.Forms.CheckBox
    Friend WithEvents chkEuropean As System.Windows.Forms.CheckBox
    Friend WithEvents chkFemales As System.Windows.Forms.CheckBox
    Friend WithEvents chkMales As System.Windows.Forms.CheckBox

    Private Sub frmFIFinder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Me.lstYears
            ' Years are added in ascending order, so index n holds Year n+7; index 3 is Year 10.
            .Items.Add("Year 7")
            .Items.Add("Year 8")
            .Items.Add("Year 9")
            .Items.Add("Year 10")
            .Items.Add("Year 11")
            .Items.Add("Year 12")
            .Items.Add("Year 13")
            .Items.Add("Year 14")
        End With
        'area listbox
        With Me.lstAreas
            ' There are fourteen areas, from index 0 (Interests) to index 13 (General notes).
            .Items.Add("Interests")
            .Items.Add("Skills")
            .Items.Add("Favourite Subjects")
            .Items.Add("Best Subjects")
            .Items.Add("Qualities and Strengths")
            .Items.Add("Values")
            .Items.Add("Achievements")
            .Items.Add("Goals")
            .Items.Add("Ideas")
            .Items.Add("Planned Destination")
            .Items.Add("Destination (Actual)")
            .Items.Add("Event attended")
            .Items.Add("Possible subjects")
            .Items.Add("General notes")

        End With
        ' The grid is set up after both lists are filled, during Load, before the form is first
        ' shown.
        setup_grdfound()
    End Sub

    ''' <summary>
    ''' Called from Load and again at the start of each search. It clears every cell and rewrites
    ''' the headings, but it leaves the row count alone, so the search handler then trims the grid
    ''' to the heading row itself.
    ''' </summary>
    Private Sub setup_grdfound()
        'setup the grid
        With Me.grdFound

            'more than 2 columns for scroll arrows
            .Cols = 7
            ' The whole grid is cleared before the header row is rewritten, so no earlier text or
            ' formatting is left in any cell.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' Column 0 has zero width, so the record ID stays in each row without being shown.
            .Column(0).Width = 0           'recordid
            ' The visible columns 1 to 5 add up to 140+40+260+100+100 = 640 pixels.
            .Column(1).Width = 140
            .Column(2).Width = 40
            .Column(3).Width = 260
            .Column(4).Width = 100
            .Column(5).Width = 100
            ' Column 6 has zero width, like column 0, so the actual detail stays in the grid
            ' without being shown.
            .Column(6).Width = 0

            ' Row 0 holds the headings, so result rows start at row 1.
            .Cell(0, 0).Text = "Record ID"
            .Cell(0, 1).Text = "Student"
            .Cell(0, 2).Text = "Year"
            .Cell(0, 3).Text = "Detail Found"
            .Cell(0, 4).Text = "Cell Phone"
            .Cell(0, 5).Text = "Email Address"
            .Cell(0, 6).Text = "Actual detail"
            ' GrowOnly lets the grid grow to fit its contents but never shrink below its designed
            ' size.
            Me.grdFound.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowOnly
        End With
    End Sub

    ''' <summary>
    ''' Validates the input, then loads every student. Each student is filtered by current year
    ''' level, gender and ethnicity, and then every selected area column is tested for the search
    ''' words. Each matching area and year gives its own grid row, so one student can appear several
    ''' times.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Column name of each area in lstAreas; "#" stands for the year recorded.
        Dim sAreas() As String = {"Interests#", "Skills#", "Favsubjects#", "Bestsubjects#", "Qualities#", "Values#", "Achievements#", "Goals#", "Ideas#", "Dest#", "Destination", "Events", "Yr#opts", "General_notes"}
        ' Indexed by year level minus 7. These boxes filter on the student's current year, while
        ' lstYears picks which recorded-year columns are searched.
        Dim chkYears() As CheckBox = {chk7, chk8, chk9, chk10, chk11, chk12, chk13, chk14}
        Dim sLook1, sLook2, sYear, sCol, sText As String
        Dim iArea, iY, iPos As Integer
        Dim bHit As Boolean
        Dim oWDB As WDABase
        Dim oDt As DataTable

        ' Both words are upper-cased here and the field text is upper-cased at each test, so
        ' matching ignores case. The second word is optional.
        sLook1 = UCase(Trim(txtlook1.Text))
        sLook2 = UCase(Trim(txtLook2.Text))
        If sLook1 = "" Or lstAreas.SelectedIndices.Count = 0 Then
            MsgBox("Please select at least one area and enter the entry to search for")
            Exit Sub
        End If
        ' Only areas whose column name contains "#" depend on a year. "Destination", "Events" and
        ' "General_notes" can be searched with no year selected.
        For Each iArea In lstAreas.SelectedIndices
            If InStr(sAreas(iArea), "#") > 0 And lstYears.SelectedIndices.Count = 0 Then
                MsgBox("Please select the year(s) in which the entry was recorded")
                Exit Sub
            End If
        Next

        Cursor.Current = Cursors.WaitCursor
        setup_grdfound()
        ' Leaves only the heading row, so results from an earlier search are dropped.
        grdFound.Rows = 1
        oWDB = New WDABase
        oWDB.OpenConnection()
        ' All students are read and filtered in code below. The ORDER BY gives grid rows in
        ' family-name, then first-name order.
        oWDB.SQL = "Select * from [Students] ORDER BY [Family name], [First names]"
        oWDB.InitialiseCommand()
        oWDB.InitialiseDataAdapter()
        oDt = New DataTable()
        oWDB.FillDataTable(oDt)
        ' The connection object is released once the table is filled; the loop below reads only
        ' the in-memory DataTable.
        oWDB.Dispose()

        For Each drw As DataRow In oDt.Rows
            ' Prefixing "" turns a database null into an empty string. Val("") is 0, so students
            ' with no year level are skipped on the next line.
            sYear = Trim("" & drw.Item("Yearlevel"))
            If Val(sYear) < 7 Or Val(sYear) > 14 Then Continue For
            ' A student in Year 10 gives index 3, which is chk10. The range check above keeps the
            ' index within 0 to 7.
            If Not chkYears(Val(sYear) - 7).Checked Then Continue For
            ' A gender value other than these four matches no case, so such students pass whatever
            ' the gender boxes say.
            Select Case "" & drw.Item("Gender")
                Case "M", "Male"
                    If Not chkMales.Checked Then Continue For
                Case "F", "Female"
                    If Not chkFemales.Checked Then Continue For
            End Select
            ' Any ethnicity result other than the four names listed falls to Case Else and is
            ' governed by chkOther.
            Select Case get_ethnicity("" & drw.Item("Ethnicity"))
                Case "European"
                    If Not chkEuropean.Checked Then Continue For
                Case "Maori"
                    If Not chkMaori.Checked Then Continue For
                Case "Pasifika"
                    If Not chkPasifika.Checked Then Continue For
                Case "Asian"
                    If Not chkAsian.Checked Then Continue For
                Case Else
                    If Not chkOther.Checked Then Continue For
            End Select

            For Each iArea In lstAreas.SelectedIndices
                ' For year-based areas, a year is skipped unless it is selected in lstYears; index
                ' iY-7 lines up with the list, where Year 7 is index 0.
                For iY = 7 To 14
                    If InStr(sAreas(iArea), "#") > 0 And Not lstYears.GetSelected(iY - 7) Then Continue For
                    ' For example, "Yr#opts" with iY = 9 gives "Yr9opts". Names without "#" are
                    ' unchanged, which the Exit For at the end of this loop relies on.
                    sCol = Replace(sAreas(iArea), "#", CStr(iY))
                    ' Possible subjects start at year 8
                    If Not oDt.Columns.Contains(sCol) Then Continue For
                    sText = "" & drw.Item(sCol)
                    ' AND applies only when a second word was entered. With an empty second word
                    ' the Or branch reduces to a match on the first word alone.
                    If optLogicand.Checked And sLook2 <> "" Then
                        bHit = InStr(UCase(sText), sLook1) > 0 And InStr(UCase(sText), sLook2) > 0
                    Else
                        bHit = InStr(UCase(sText), sLook1) > 0 Or (sLook2 <> "" And InStr(UCase(sText), sLook2) > 0)
                    End If
                    If bHit Then
                        ' The position of the first word is used if present, otherwise that of the
                        ' second. It only sets where the snippet starts.
                        iPos = InStr(UCase(sText), sLook1)
                        If iPos = 0 Then iPos = InStr(UCase(sText), sLook2)
                        grdFound.Rows = grdFound.Rows + 1
                        With grdFound
                            .Cell(.Rows - 1, 0).Text = "" & drw.Item("ID")
                            .Cell(.Rows - 1, 1).Text = drw.Item("Family name") & ", " & drw.Item("First names")
                            .Cell(.Rows - 1, 2).Text = sYear
                            ' The heading text shows the area, a "(Yr n)" suffix for year columns,
                            ' then 60 characters of text with "|" and "~" turned into spaces.
                            ' Replace keeps the length, so iPos still lines up. If iPos = 45, the
                            ' snippet runs from character 25 to 84; if iPos is 20 or less, it
                            ' starts at 1.
                            .Cell(.Rows - 1, 3).Text = lstAreas.Items(iArea) & IIf(sCol = sAreas(iArea), "", " (Yr " & iY & ")") & " : " & Mid(Replace(Replace(sText, "|", " "), "~", " "), IIf(iPos > 20, iPos - 20, 1), 60)
                            .Cell(.Rows - 1, 4).Text = "" & drw.Item("Cell phone")
                            .Cell(.Rows - 1, 5).Text = "" & drw.Item("Email")
                            ' The unaltered field text is kept in hidden column 6 for
                            ' grdFound_Click to show in full.
                            .Cell(.Rows - 1, 6).Text = sText
                        End With
                    End If
                    ' Areas without a year are searched once
                    If sCol = sAreas(iArea) Then Exit For
                Next iY
            Next iArea
        Next drw
        Cursor.Current = Cursors.Arrow
        ' The row count is still 1 only when no student and area produced a hit.
        If grdFound.Rows = 1 Then MsgBox("No students were found")
    End Sub

    ''' <summary>
    ''' Builds one line per result row from the name, year and snippet columns. Button4 puts this
    ''' text into the email body.
    ''' </summary>
    Private Function found_list() As String
        Dim i As Integer
        found_list = ""
        For i = 1 To grdFound.Rows - 1
            found_list = found_list & grdFound.Cell(i, 1).Text & "  (Year " & grdFound.Cell(i, 2).Text & ")  " & grdFound.Cell(i, 3).Text & vbCrLf
        Next i
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        ' Printing is refused when the site name begins with this 22-character text.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version")
            Exit Sub
        End If
        If grdFound.Rows < 2 Then
            MsgBox("There are no students to print")
            Exit Sub
        End If
        C1PrintDocument1.PageHeader.Height = 0.5
        C1PrintDocument1.PageFooter.Height = 0.5
        C1PrintDocument1.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        C1PrintDocument1.PageHeader.RenderText.Text = sSitename & "        " & "Students found"
        C1PrintDocument1.PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        C1PrintDocument1.PageFooter.RenderText.Text = "Date of printing : " & Format(Today, "dd/MM/yyyy")
        ' Everything rendered between StartDoc and EndDoc makes up the printed document.
        C1PrintDocument1.StartDoc()
        For i = 1 To grdFound.Rows - 1
            ' Each result prints as two lines: name, year, phone and email, then the indented area
            ' and snippet.
            C1PrintDocument1.RenderBlockText(grdFound.Cell(i, 1).Text & "  (Year " & grdFound.Cell(i, 2).Text & ")   " & grdFound.Cell(i, 4).Text & "   " & grdFound.Cell(i, 5).Text)
            C1PrintDocument1.RenderBlockText("      " & grdFound.Cell(i, 3).Text)
        Next i
        C1PrintDocument1.EndDoc()
        C1PrintDocument1.Print(True)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i, iMax As Integer
        Dim sEmails As String = ""
        For i = 1 To grdFound.Rows - 1
            ' Each address is stored followed by a comma, and it is added only if "address," is
            ' not already in the list, so repeated students add their address once.
            If grdFound.Cell(i, 5).Text <> "" And InStr(sEmails, grdFound.Cell(i, 5).Text & ",") = 0 Then sEmails = sEmails & grdFound.Cell(i, 5).Text & ","
        Next i
        If sEmails = "" Then
            MsgBox("None of these students has an email address")
            Exit Sub
        End If
        ' A blank or non-numeric setting gives 0, which falls back to a limit of 50.
        iMax = Val(get_default("Maximum email addresses"))
        If iMax = 0 Then iMax = 50
        ' The list always ends in a comma, so Split gives one extra empty element. For "a,b,"
        ' UBound is 2, which equals the number of addresses.
        If UBound(Split(sEmails, ",")) > iMax Then
            MsgBox("There are more than " & iMax & " email addresses." & vbCr & "This maximum may be adjusted via Configuration")
            Exit Sub
        End If
        ' Addresses go in Bcc, with the school address as the recipient, so students do not see
        ' each other's addresses.
        frmFISendemail.cmbMailto.Text = get_default("School email address")
        frmFISendemail.txtSubject.Text = "Careers message from " & sSitename
        frmFISendemail.txtBcc.Text = sEmails
        frmFISendemail.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If grdFound.Rows < 2 Then
            MsgBox("There are no students in the list")
            Exit Sub
        End If
        frmFISendemail.cmbMailto.Text = ""
        frmFISendemail.txtSubject.Text = "List of students from " & sSitename
        ' Unlike Button3, this sends the result list itself as the message body and leaves the
        ' recipient blank for the user to fill in.
        frmFISendemail.txtMessage.Text = "The following students were found :" & vbCrLf & vbCrLf & found_list()
        frmFISendemail.ShowDialog()
    End Sub

    Private Sub grdFound_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles grdFound.Click
        ' MouseRow is the row under the pointer; the heading row 0 and positions below the last
        ' row are ignored.
        Dim iRow As Integer = grdFound.MouseRow
        If iRow < 1 Or iRow > grdFound.Rows - 1 Then Exit Sub
        ' The full text from hidden column 6 is shown with "~" and character 241 as line breaks
        ' and "|" as spaces. The title is the student name plus the area part of column 3 before "
        ' : ".
        MsgBox(Replace(Replace(Replace(grdFound.Cell(iRow, 6).Text, "~", vbCrLf), Chr(241), vbCrLf), "|", "   "), , grdFound.Cell(iRow, 1).Text & " : " & Split(grdFound.Cell(iRow, 3).Text, " : ")(0))
    End Sub
End Class
