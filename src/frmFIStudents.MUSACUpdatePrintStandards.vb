' Form event handlers for the student record screen. They refresh the current student's fields
' from an external Jet database and save them, delete the student, and date-stamp the general
' notes. They also prefill an email of careers notes and print a standards report. The refresh
' handler creates the shared MUSACConnection, fills fixed slots of the shared sDetails array
' through retrievexMUSAC and retrieve_caregiver, closes the connection, saves through WDABase and
' redisplays the same student. The print handler copies the on-screen grids grdUnits, grdSummary
' and grdLitNum into three printed tables.
Imports System.Data.OleDb
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    Private Sub cmdMUSACUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMUSACUpdate.Click

        ' A record id of 0 means no student is loaded, so there is nothing to refresh or save.
        If lStudentrec = 0 Then
            MsgBox("No student selected")
            Return
        End If

        Dim lCurrentStudent As Long
        Dim sList As String

        ' Comma-separated bracketed column names, handed to db.save_student below as its field
        ' list.
        sList = "[Family name]," _
        & "[First names]," _
        & "[Preferred name]," _
        & "[SMS Number]," _
        & "[Yearlevel]," _
        & "[Class]," _
        & "[Group]," _
        & "[Gender]," _
        & "[Date of Birth]," _
        & "[Ethnicity]," _
        & "[NSID]," _
        & "[Mailto]," _
        & "[CG1Name]," _
        & "[CG1Add1]," _
        & "[CG1Add2]," _
        & "[CG1Add3]," _
        & "[CG1Add4]," _
        & "[CG1Hphone]," _
        & "[CG1Wphone]," _
        & "[CG1Cphone]," _
        & "[CG1Email]," _
        & "[CG2Name]," _
        & "[CG2Add1]," _
        & "[CG2Add2]," _
        & "[CG2Add3]," _
        & "[CG2Add4]," _
        & "[CG2Hphone]," _
        & "[CG2Wphone]," _
        & "[CG2Cphone]," _
        & "[CG2Email]," _
        & "[Home phone]," _
        & "[Cell phone]," _
        & "[Email]," _
        & "[Address1]," _
        & "[Address2]," _
        & "[Address3]," _
        & "[Address4]," _
        & "[Postcode]," _
        & "[Logon]," _
        & "[Password]," _
        & "[Changed]"

        ' The Jet database file is cm.mdb, found directly under sCMPath.
        sMainfile = sCMPath & "\cm.mdb"

        ' The connection is stored in the form-level field so the retrieval calls below can share
        ' it. It is closed and disposed only after all of them have run.
        MUSACConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
        sMainfile & _
        ";Jet OLEDB:Database Password=<DB_PASSWORD>")

        Dim sNSID As String
        ' sDetails(1) is the lookup key for every call below. It is read once here, before those
        ' calls overwrite other slots; slot 21 later receives the NSID as the source returns it.
        sNSID = sDetails(1)

        ' Each lookup passes a numeric field code, a second numeric argument and the key. Results
        ' land in fixed sDetails slots whose order differs from sList, so changing a slot number
        ' changes which saved field receives the value.
        sDetails(2) = retrievexMUSAC(1, 1, sNSID) ' Family name
        sDetails(5) = retrievexMUSAC(2, 1, sNSID) ' First names
        sDetails(4) = retrievexMUSAC(3, 1, sNSID) ' Preferred name
        sDetails(9) = retrievexMUSAC(16, 0, sNSID) ' SMS number
        sDetails(15) = retrievexMUSAC(710, 1, sNSID) ' Yearlevel
        sDetails(16) = retrievexMUSAC(711, 1, sNSID) ' CLass#
        sDetails(17) = retrievexMUSAC(786, 1, sNSID) ' Group
        sDetails(18) = retrievexMUSAC(7, 1, sNSID) ' Gender
        sDetails(19) = retrievexMUSAC(8, 1, sNSID) ' Dob
        sDetails(20) = retrievexMUSAC(9, 1, sNSID) ' Ethnicity
        sDetails(21) = retrievexMUSAC(10, 1, sNSID) ' NSID
        sDetails(22) = retrievexMUSAC(767, 0, sNSID) ' Mailto
        sDetails(6) = retrievexMUSAC(17, 4, sNSID) ' CG1 name
        sDetails(201) = retrievexMUSAC(18, 4, sNSID) ' CG2 name
        sDetails(10) = retrievexMUSAC(22, 4, sNSID) ' CG1 Email
        sDetails(11) = retrievexMUSAC(244, 4, sNSID) ' CG2 Email
        sDetails(13) = retrievexMUSAC(23, 2, sNSID) ' CG1 Mailing
        sDetails(14) = retrievexMUSAC(120001, 5, sNSID) ' CG2 Mailing
        ' Slot 25 uses code 4, not code 3 as slot 4 does, although both carry the same label.
        sDetails(25) = retrievexMUSAC(4, 1, sNSID) ' Preferred name

        ' Both caregiver lookups run before the connection is closed on the next lines, so they
        ' must stay above them.
        retrieve_caregiver(1, sNSID)
        retrieve_caregiver(2, sNSID)

        MUSACConnection.Close()
        MUSACConnection.Dispose()

        Dim db As New WDABase
        db.save_student(0, sList)
        db.Dispose()

        ' The record id is kept across clear_student and put back, so that display_student reloads
        ' the student just saved rather than an empty form.
        lCurrentStudent = lStudentrec
        clear_student()
        lStudentrec = lCurrentStudent
        display_student()
    End Sub

    Private Sub lstSkills7_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSkills7.SelectedIndexChanged

    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        ' Both 0 and -999 are treated as a student with no stored record, so neither reaches
        ' delete_student.
        If lStudentrec = 0 Or lStudentrec = -999 Then
            MsgBox("This student has not yet been added to the database")
            Return
        End If
        Dim i As Integer
        ' YesNo with the Critical icon; MsgBox returns the clicked button, and only Yes proceeds.
        i = MsgBox("Are you SURE that you wish to delete " & txtFirstnames.Text & " " & txtFamilyname.Text & " from the database?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical)
        If i = MsgBoxResult.Yes Then
            Dim db As New WDABase
            db.delete_student(lStudentrec)
            db.Dispose()
            clear_student()
            ' The grid row is removed only when iStudentrow is positive; otherwise the list is
            ' left as it is.
            If iStudentrow > 0 Then vsfStudents.RemoveItem(iStudentrow)
        End If
    End Sub

    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        ' The date stamp is added only while bCommenting is set. Existing notes get a vbCr line
        ' break before the dd/MM/yyyy date; an empty box gets the date followed by a space.
        If bCommenting Then

            If rtbGeneralNotes.Text <> "" Then
                rtbGeneralNotes.Text = rtbGeneralNotes.Text & vbCr & Format(Today, "dd/MM/yyyy")
            Else
                rtbGeneralNotes.Text = Format(Today, "dd/MM/yyyy") & " "
            End If
            ' The caret moves to the end of the text so that typing continues after the stamp.
            rtbGeneralNotes.SelectionStart = rtbGeneralNotes.TextLength
        End If
    End Sub

    Private Sub cmdEmailelse_Click1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEmailelse.Click
        ' The email form's default instance is prefilled with a blank recipient, a subject naming
        ' the site, and the student's name followed by the careers notes. ShowDialog then blocks
        ' until that form closes.
        My.Forms.frmFISendemail.cmbMailto.Text = ""
        My.Forms.frmFISendemail.txtSubject.Text = "Careers notes from " & sSitename
        My.Forms.frmFISendemail.txtMessage.Text = "The following notes were made concerning " & txtFirstnames.Text & " " & txtFamilyname.Text & vbCrLf & vbCrLf & rtbNotes.Text
        My.Forms.frmFISendemail.ShowDialog()
    End Sub

    Private Sub cmdPrintStandards_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintStandards.Click
        ' sLeft compares the first 22 characters of the site name, so any site name beginning with
        ' that text is refused printing.
        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            MsgBox("You may not print from the demonstration version" & vbCr & "Contact Selbetor Software for further information")
            Exit Sub
        End If

        ' Any earlier document content is discarded first, so repeated clicks print only the
        ' current student.
        cpd1.KillDoc()

        cpd1.PageSettings.Landscape = True

        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40

        cpd1.PageHeader.Height = 0.5
        cpd1.PageFooter.Height = 0.5

        cpd1.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageHeader.RenderText.Text = sSitename & "        NZQA standards"

        cpd1.PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Left
        cpd1.PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Center
        cpd1.PageFooter.RenderText.Text = "Date of printing : " & Format(Today, "dd/MM/yyyy")
        Dim i As Integer
        Dim j As Integer
        Dim rt As New C1.C1PrintDocument.RenderTable(cpd1)
        ' Nine columns. Header row 0 is filled here; data rows are appended below.
        rt.Columns.AddSome(9)
        rt.Body.Rows.AddSome(1)
        rt.Body.Rows(0).HeightStr = "1cm"
        rt.Body.StyleTableCell.Font = New  _
        Font("Tahoma", 8, FontStyle.Bold)

        rt.Columns(0).WidthStr = "1.2cm"
        rt.Columns(1).WidthStr = "2cm"
        rt.Columns(2).WidthStr = "1.2cm"
        rt.Columns(3).WidthStr = "1.3cm"
        rt.Columns(4).WidthStr = "1.3cm"
        rt.Columns(5).WidthStr = "1.3cm"
        rt.Columns(6).WidthStr = "2.0cm"
        rt.Columns(7).WidthStr = "3.8cm"
        rt.Columns(8).WidthStr = "13.0cm"

        rt.Body.Cell(0, 0).RenderText.Text = "Year"
        rt.Body.Cell(0, 1).RenderText.Text = "Code"
        rt.Body.Cell(0, 2).RenderText.Text = "Level"
        rt.Body.Cell(0, 3).RenderText.Text = "Creds"
        rt.Body.Cell(0, 4).RenderText.Text = "Result"
        rt.Body.Cell(0, 5).RenderText.Text = "Creds" & vbCrLf & "gained"
        rt.Body.Cell(0, 6).RenderText.Text = "Int/Ext"
        rt.Body.Cell(0, 7).RenderText.Text = "Domain"
        rt.Body.Cell(0, 8).RenderText.Text = "Title"

        ' Content is rendered only between StartDoc and EndDoc; tables are built first and
        ' rendered in order: name line, standards, summary, literacy.
        cpd1.StartDoc()

        ' Display the Student's name
        cpd1.RenderInlineText("Student : " & Trim(txtFirstnames.Text) & " " & Trim(txtFamilyname.Text))
        cpd1.RenderBlockText(" ")

        ' Fill the table with student's standards information
        For i = 1 To grdUnits.Rows - 1
            ' Grid row 0 is skipped, and a row is printed only when grid column 2 is non-empty.
            ' Grid columns 2 to 10 map to table columns 0 to 8 (j - 1 and j + 1). The cell written
            ' is always in the row just appended, found as Rows.Count - 1.
            If grdUnits.Cell(i, 2).Text <> "" Then
                rt.Body.Rows.AddSome(1)
                For j = 1 To 9
                    rt.Body.Cell(rt.Body.Rows.Count - 1, j - 1).RenderText.Text _
                     = grdUnits.Cell(i, j + 1).Text
                Next
            End If
        Next
        cpd1.RenderBlock(rt)
        cpd1.RenderBlockText(" " & vbCrLf)

        ' Summary table
        Dim len As New C1.C1PrintDocument.RenderTable(cpd1)
        ' Fifteen columns, three for each of levels 1 to 5: standards, credits taken and credits
        ' gained. Row 1 copies grdSummary row 1, columns 1 to 15, into table columns 0 to 14, one
        ' position lower.
        With len

            .Columns.AddSome(15)
            .Body.Rows.AddSome(1)
            .Body.Rows(0).HeightStr = "1.5cm"
            .Body.StyleTableCell.Font = New  _
            Font("Tahoma", 8, FontStyle.Bold)

            ' Every summary column is right-aligned, headers included, since the style is applied
            ' per column.
            For i = 0 To 14
                .Columns(i).StyleTableCell.TextAlignHorz =  _
                    C1.C1PrintDocument.AlignHorzEnum.Right
            Next i

            .Columns(0).WidthStr = "1.8cm"
            .Columns(1).WidthStr = "1.7cm"
            .Columns(2).WidthStr = "1.7cm"
            .Columns(3).WidthStr = "1.8cm"
            .Columns(4).WidthStr = "1.7cm"
            .Columns(5).WidthStr = "1.7cm"
            .Columns(6).WidthStr = "1.8cm"
            .Columns(7).WidthStr = "1.7cm"
            .Columns(8).WidthStr = "1.7cm"
            .Columns(9).WidthStr = "1.8cm"
            .Columns(10).WidthStr = "1.7cm"
            .Columns(11).WidthStr = "1.7cm"
            .Columns(12).WidthStr = "1.8cm"
            .Columns(13).WidthStr = "1.7cm"
            .Columns(14).WidthStr = "1.7cm"

            .Body.Cell(0, 0).RenderText.Text = "Level 1 Standards"
            .Body.Cell(0, 1).RenderText.Text = "Level 1 Credits Taken"
            .Body.Cell(0, 2).RenderText.Text = "Level 1 Credits Gained"
            .Body.Cell(0, 3).RenderText.Text = "Level 2 Standards"
            .Body.Cell(0, 4).RenderText.Text = "Level 2 Credits Taken"
            .Body.Cell(0, 5).RenderText.Text = "Level 2 Credits Gained"
            .Body.Cell(0, 6).RenderText.Text = "Level 3 Standards"
            .Body.Cell(0, 7).RenderText.Text = "Level 3 Credits Taken"
            .Body.Cell(0, 8).RenderText.Text = "Level 3 Credits Gained"
            .Body.Cell(0, 9).RenderText.Text = "Level 4 Standards"
            .Body.Cell(0, 10).RenderText.Text = "Level 4 Credits Taken"
            .Body.Cell(0, 11).RenderText.Text = "Level 4 Credits Gained"
            .Body.Cell(0, 12).RenderText.Text = "Level 5 Standards"
            .Body.Cell(0, 13).RenderText.Text = "Level 5 Credits Taken"
            .Body.Cell(0, 14).RenderText.Text = "Level 5 Credits Gained"

            ' The second row is added only after the header texts are set; the cells below address
            ' row 1 directly.
            .Body.Rows.AddSome(1)
            .Body.Cell(1, 0).RenderText.Text = grdSummary.Cell(1, 1).Text
            .Body.Cell(1, 1).RenderText.Text = grdSummary.Cell(1, 2).Text
            .Body.Cell(1, 2).RenderText.Text = grdSummary.Cell(1, 3).Text
            .Body.Cell(1, 3).RenderText.Text = grdSummary.Cell(1, 4).Text
            .Body.Cell(1, 4).RenderText.Text = grdSummary.Cell(1, 5).Text
            .Body.Cell(1, 5).RenderText.Text = grdSummary.Cell(1, 6).Text
            .Body.Cell(1, 6).RenderText.Text = grdSummary.Cell(1, 7).Text
            .Body.Cell(1, 7).RenderText.Text = grdSummary.Cell(1, 8).Text
            .Body.Cell(1, 8).RenderText.Text = grdSummary.Cell(1, 9).Text
            .Body.Cell(1, 9).RenderText.Text = grdSummary.Cell(1, 10).Text
            .Body.Cell(1, 10).RenderText.Text = grdSummary.Cell(1, 11).Text
            .Body.Cell(1, 11).RenderText.Text = grdSummary.Cell(1, 12).Text
            .Body.Cell(1, 12).RenderText.Text = grdSummary.Cell(1, 13).Text
            .Body.Cell(1, 13).RenderText.Text = grdSummary.Cell(1, 14).Text
            .Body.Cell(1, 14).RenderText.Text = grdSummary.Cell(1, 15).Text
        End With

        ' Print the Summary table
        cpd1.RenderInlineText("Credits Summary")
        cpd1.RenderBlockText(" ")
        cpd1.RenderBlock(len)

        ' Literacy and Numeracy table
        Dim lit As New C1.C1PrintDocument.RenderTable(cpd1)
        ' A three-row grid of label/value pairs. Columns 0 and 2 hold labels, and columns 1 and 3
        ' take values from the same row and column positions in grdLitNum. Cells (2,2) and (2,3)
        ' stay empty because UE Numeracy has no partner.
        With lit

            .Columns.AddSome(4)
            .Body.Rows.AddSome(3)
            .Body.Rows(0).HeightStr = "0.7cm"
            .Body.Rows(1).HeightStr = "0.7cm"
            .Body.Rows(2).HeightStr = "0.7cm"

            .Body.StyleTableCell.Font = New  _
                Font("Tahoma", 8, FontStyle.Bold)

            For i = 0 To 3
                .Columns(i).StyleTableCell.TextAlignHorz =  _
                    C1.C1PrintDocument.AlignHorzEnum.Right
            Next i

            .Columns(0).WidthStr = "4cm"
            .Columns(1).WidthStr = "4cm"
            .Columns(2).WidthStr = "4cm"
            .Columns(3).WidthStr = "4cm"

            .Body.Cell(0, 0).RenderText.Text = "Level 1 Literacy"
            .Body.Cell(0, 2).RenderText.Text = "Level 1 Numeracy"
            .Body.Cell(1, 0).RenderText.Text = "Level 2 Reading"
            .Body.Cell(1, 2).RenderText.Text = "Level 2 Writing"
            .Body.Cell(2, 0).RenderText.Text = "UE Numeracy"

            .Body.Cell(0, 1).RenderText.Text = grdLitNum.Cell(0, 1).Text
            .Body.Cell(0, 3).RenderText.Text = grdLitNum.Cell(0, 3).Text
            .Body.Cell(1, 1).RenderText.Text = grdLitNum.Cell(1, 1).Text
            .Body.Cell(1, 3).RenderText.Text = grdLitNum.Cell(1, 3).Text
            .Body.Cell(2, 1).RenderText.Text = grdLitNum.Cell(2, 1).Text

        End With

        cpd1.RenderBlockText(" " & vbCrLf & vbCrLf)
        cpd1.RenderInlineText("Literacy and Numeracy Summary")
        cpd1.RenderBlockText(" ")
        cpd1.RenderBlock(lit)
        ' EndDoc completes the document before it is printed, with False as the only argument to
        ' Print.
        cpd1.EndDoc()
        cpd1.Print(False)
    End Sub

End Class
