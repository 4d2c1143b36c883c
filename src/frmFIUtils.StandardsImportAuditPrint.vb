' Collects the utility-screen handlers of frmFIUtils: selecting students in the grdSelect grid,
' printing chosen audit-trail rows, importing standards.txt into the [Standards] table, and
' switching tab pages from the side buttons. Each side button calls clear_buttons to reset all
' eight buttons' colours, then colours itself white on blue and selects its tab page. The import
' and check_latest_file share the "Units date" default: the import writes it, and the check
' compares it with the file's timestamp to decide whether Button5 stays enabled. The updates tab
' opens only after test_standards finds imported standards rows.
Option Strict Off
Option Explicit On

Imports FlexCell
Imports C1.C1PrintDocument
Imports System.Data
Imports System.Data.OleDb
Imports JRO
Partial Public Class frmFIUtils
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class can bind to the button's events.
    ''' </summary>
    Friend WithEvents cmdEmails As System.Windows.Forms.Button
    ''' <summary>
    ''' Progress bar that Button5_Click advances while importing, stepped by the numeric value of
    ''' the standard code.
    ''' </summary>
    Friend WithEvents pgb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdSenddb As System.Windows.Forms.Button
    ''' <summary>
    ''' Made visible by check_latest_file when the saved "Units date" equals the current file's
    ''' date.
    ''' </summary>
    Friend WithEvents grpDone As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCompact As System.Windows.Forms.Button

#Region " *** Chopper ***"
    ''' <summary>
    ''' Keeps only the letters a to z after lower-casing, so "Ab-c 1d" gives "abcd". An empty or
    ''' letter-free input gives "".
    ''' </summary>
    Private Function sChopper(ByVal sText As String) As String
        'Returns a string stripped of all but lower alphabetic characters
        Dim iCharCounter As Integer
        Dim sBuiltstring As String
        sChopper = ""
        sBuiltstring = ""
        sText = LCase(sText)
        For iCharCounter = 1 To Len(sText)
            ' InStr returns 0 for any character outside the lower-case alphabet, so digits,
            ' spaces, punctuation and accented letters are all dropped.
            If InStr("abcdefghijklmnopqrstuvwxyz", Mid(sText, iCharCounter, 1)) > 0 Then
                sBuiltstring = sBuiltstring & Mid(sText, iCharCounter, 1)
            End If
        Next
        sChopper = sBuiltstring
    End Function
#End Region

#Region " *** Audit Appointment ***"
    ''' <summary>
    ''' Toggles between select-all and deselect-all, using the button caption to hold the current
    ''' mode. Selection is held as the image key in column 1 of each row.
    ''' </summary>
    Private Sub cmdSelall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelall.Click
        Dim rownumber As Integer
        Cursor.Current = Cursors.WaitCursor
        If cmdSelall.Text = "Select all displayed students" Then
            cmdSelall.Text = "Deselect all displayed students"
            ' Row 0 is the header, so the loop starts at 1. Rows with zero height are filtered out
            ' of view and are left unchanged.
            For rownumber = 1 To grdSelect.Rows - 1
                If grdSelect.Row(rownumber).Height > 0 Then
                    grdSelect.Cell(rownumber, 1).SetImage("Button On")
                End If
            Next
        Else
            cmdSelall.Text = "Select all displayed students"
            For rownumber = 1 To grdSelect.Rows - 1
                If grdSelect.Row(rownumber).Height > 0 Then
                    grdSelect.Cell(rownumber, 1).SetImage("Button Off")
                End If
            Next
        End If
        ' Refreshes the selected-student count after the images change.
        count_selected_kids()
        Cursor.Current = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Builds a C1PrintDocument listing the audit rows selected in grdAudit, one text line per row,
    ''' and sends it to print.
    ''' </summary>
    Private Sub cmdPrintsudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintsudit.Click
        ' Prepare the report

        If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
            ' The print is refused when the first 22 characters of the site name match this fixed
            ' prefix.
            MsgBox("You may not print from the demonstration version" & vbCr & "Contact Selbetor Software for further information")
            Exit Sub
        End If
        Dim C1PrintDocument As New C1.C1PrintDocument.C1PrintDocument()

        ' Sets millimetres as the unit, so the 20 below gives headers and footers 20 mm high.
        C1PrintDocument.DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Millimeter

        ' Set up the the header and footer
        C1PrintDocument.PageHeader.Height = 20
        C1PrintDocument.PageFooter.Height = 20

        ' Set up the text and format it.
        C1PrintDocument.PageHeader.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        C1PrintDocument.PageHeader.RenderText.Text = sSitename & "        Audit Trail"

        C1PrintDocument.PageFooter.RenderText.Style.TextAlignHorz = C1.C1PrintDocument.AlignHorzEnum.Near
        C1PrintDocument.PageFooter.RenderText.Style.TextAlignVert = C1.C1PrintDocument.AlignVertEnum.Middle
        C1PrintDocument.PageFooter.RenderText.Text = "Date of printing : " & Format(Today, "dd/MM/yyyy")

        ' Render the report

        ' Begin the document
        C1PrintDocument.StartDoc()
        Dim sReportLine As String
        Dim rownumber As Integer
        'Print the report header
        sReportLine = "These are selected entries from the audit trail"
        C1PrintDocument.RenderBlockText(sReportLine)
        C1PrintDocument.RenderBlockText(" ")
        C1PrintDocument.RenderBlockText(" ")
        ' Prints the rows from the first to the last row of the grid selection, taking date, time,
        ' student and action from columns 1 to 4.
        For rownumber = grdAudit.Selection.FirstRow To grdAudit.Selection.LastRow
            sReportLine = "Date : " & grdAudit.Cell(rownumber, 1).Text & " " & grdAudit.Cell(rownumber, 2).Text & _
            "  Student : " & grdAudit.Cell(rownumber, 3).Text & "   Action : " & grdAudit.Cell(rownumber, 4).Text
            C1PrintDocument.RenderBlockText(sReportLine)
        Next
        C1PrintDocument.RenderBlockText(" ")

        ' End the document
        C1PrintDocument.EndDoc()

        C1PrintDocument.Print(True)
    End Sub
#End Region

#Region "--- Standards ---"
    ''' <summary>
    ''' Resets the side buttons, highlights this one, refreshes the file status labels and opens tab
    ''' page 5.
    ''' </summary>
    Private Sub cmdStandards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStandards.Click
        clear_buttons()
        cmdStandards.ForeColor = Color.White
        cmdStandards.BackColor = Color.FromArgb(255, 0, 105, 255)
        check_latest_file()
        tabUtils.SelectedIndex = 5
    End Sub

    ''' <summary>
    ''' Imports the standards file, inserting each row through its own WDABase connection. The first
    ''' file line is treated as a header, and its last 8 characters are saved as "Units date".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lStandardsupdated As Long
        lstStandards.Items.Clear()
        Dim iCounter As Integer
        Dim oDb As New WDABase
        oDb.OpenConnection()
        ' The table is emptied before any line is read, so if the import stops partway the table
        ' holds only the rows inserted up to then.
        oDb.SQL = "Delete * from [Standards]"
        oDb.InitialiseCommand()
        oDb.Command.ExecuteNonQuery()
        oDb.Dispose()
        Dim sLineout, sCode, sTitle, sDate, sDate2, sLevel, sCredits As String
        Dim iFilenumber As Integer
        Dim oDbb As WDABase
        iFilenumber = FreeFile()
        FileOpen(iFilenumber, sDbasepath & "\standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        sLineout = LineInput(iFilenumber)
        sDate = sRight(sLineout, 8)
        Dim i As Integer
        Dim sDomain As String
        Do While Not EOF(iFilenumber)
            sLineout = LineInput(iFilenumber)
            If Trim(sLineout) <> "" Then
                sCode = sChop(sLineout)
                sDate2 = sChop(sLineout)
                ' Five sChop calls on the same line fill code, version, title, domain, level and
                ' credits in turn. The title and domain are cut by choppit to 60 and 140.
                sTitle = choppit(sChop(sLineout), 60)
                sDomain = choppit(sChop(sLineout), 140)
                sLevel = sChop(sLineout)
                sCredits = sChop(sLineout)
                ' Six more sChop calls follow, and only the last result is kept as sTitle. A row
                ' is inserted only when that value, cut to 60, is not empty.
                For i = 1 To 6
                    sTitle = sChop(sLineout)
                Next i
                sTitle = choppit(sTitle, 60)
                If sTitle <> "" Then
                    lStandardsupdated = lStandardsupdated + 1
                    oDbb = New WDABase
                    oDbb.OpenConnection()
                    oDbb.SQL = "INSERT INTO [Standards] ([Code],[Version],[Level],[Credits],[Title],[Domain]) VALUES ('" & twinapostrophes(sCode) & "','" & twinapostrophes(sDate2) & "','" & twinapostrophes(sLevel) & "','" & twinapostrophes(sCredits) & "','" & twinapostrophes(sDomain) & "','" & twinapostrophes(sTitle) & "')"
                    oDbb.InitialiseCommand()
                    iCounter = oDbb.Command.ExecuteNonQuery()
                    ' Real division equals integer division only for multiples of 30, so every
                    ' 30th inserted row is echoed. For example, 60/30 = 2 = 60\30, while 61/30 is
                    ' about 2.03 but 61\30 is 2.
                    If lStandardsupdated / 30 = lStandardsupdated \ 30 Then
                        lstStandards.Items.Add(sCode & " " & sDate2 & " " & sLeft(sDomain, 60))
                        ' Keeps the newest 20 entries in view. With 25 items, TopIndex becomes 5.
                        If lstStandards.Items.Count > 20 Then
                            lstStandards.TopIndex = lstStandards.Items.Count - 20
                        End If
                        lstStandards.Refresh()
                    End If
                    oDbb.Dispose()
                End If
            End If
        Loop
        FileClose(iFilenumber)
        save_default("Units date", sDate)
        MsgBox("Import process complete")
    End Sub

    ''' <summary>
    ''' Shows whether standards.txt exists in sDbasepath, enables Button5 when it does, and shows
    ''' grpDone when that file's date was already imported.
    ''' </summary>
    Private Sub check_latest_file()
        Dim dFiledate As Date
        If Dir(sDbasepath & "\standards.txt", FileAttribute.Normal) <> "" Then
            dFiledate = FileDateTime(sDbasepath & "\standards.txt")
            Label36.Text = "The file 'standards.txt' dated " & sLeft(dFiledate, 10) & vbCrLf & "has been found in your \fi directory."
            Button5.Enabled = True
        Else
            Label36.Text = "The file 'standards.txt' is NOT" & vbCrLf & "currently in your \fi directory."
            Button5.Enabled = False
        End If
        ' This comparison runs whether or not the file was found. It can only disable Button5, so
        ' a missing file keeps it disabled.
        Dim sLastimportedversion As String = get_default("Units date")
        Dim sFiledateversion As String = Format(dFiledate, "dd/MM/yyyy")
        ' Turns the dd/MM/yyyy text into yyyyMMdd by taking the year, then month, then day
        ' substrings. This is the same form Button5_Click saves, so the strings compare directly.
        sFiledateversion = sRight(sFiledateversion, 4) & Mid(sFiledateversion, 4, 2) & sLeft(sFiledateversion, 2)
        If sLastimportedversion = sFiledateversion Then
            Button5.Enabled = False
            grpDone.Visible = True
        Else
            grpDone.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Gives the eight side buttons the shared default back and fore colours, so only the button
    ''' clicked next stands out.
    ''' </summary>
    Private Sub clear_buttons()
        cmdArchives.BackColor = lButtonColour
        cmdEmails.BackColor = lButtonColour
        cmdAudit.BackColor = lButtonColour
        cmdGlobals.BackColor = lButtonColour
        cmdStandards.BackColor = lButtonColour
        cmdUpdates.BackColor = lButtonColour
        cmdSenddb.BackColor = lButtonColour
        cmdCompact.BackColor = lButtonColour
        cmdArchives.ForeColor = lbuttonfore
        cmdEmails.ForeColor = lbuttonfore
        cmdAudit.ForeColor = lbuttonfore
        cmdGlobals.ForeColor = lbuttonfore
        cmdStandards.ForeColor = lbuttonfore
        cmdUpdates.ForeColor = lbuttonfore
        cmdSenddb.ForeColor = lbuttonfore
        cmdCompact.ForeColor = lbuttonfore
    End Sub

    ''' <summary>
    ''' Same file parsing and 30-row echo as Button2_Click, but every insert runs as an OleDbCommand
    ''' on a single OleDbConnection created once before the loop.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lStandardsupdated As Long
        lstStandards.Items.Clear()
        Dim oDb As New WDABase
        oDb.OpenConnection()
        oDb.SQL = "Delete * from [Standards]"
        oDb.InitialiseCommand()
        oDb.Command.ExecuteNonQuery()
        oDb.Dispose()
        Dim oCmd As OleDbCommand
        Dim oConn As OleDbConnection
        ' Jet 4.0 OLE DB connection string, built from dbname with a database password.
        oConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        Dim sSQL As String
        Dim sLineout, sCode, sTitle, sDate, sDate2, sLevel, sCredits As String
        Dim iFilenumber As Integer
        iFilenumber = FreeFile()
        FileOpen(iFilenumber, sDbasepath & "\standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        sLineout = LineInput(iFilenumber)
        sDate = sRight(sLineout, 8)
        Dim i As Integer
        Dim sDomain As String
        Do While Not EOF(iFilenumber)
            sLineout = LineInput(iFilenumber)
            If Trim(sLineout) <> "" Then
                sCode = sChop(sLineout)
                sDate2 = sChop(sLineout)
                sTitle = choppit(sChop(sLineout), 60)
                sDomain = choppit(sChop(sLineout), 140)
                sLevel = sChop(sLineout)
                sCredits = sChop(sLineout)
                For i = 1 To 6
                    sTitle = sChop(sLineout)
                Next i
                sTitle = choppit(sTitle, 60)
                If sTitle <> "" Then
                    lStandardsupdated = lStandardsupdated + 1
                    sSQL = "INSERT INTO [Standards] ([Code],[Version],[Level],[Credits],[Title],[Domain]) VALUES ('" & twinapostrophes(sCode) & "','" & twinapostrophes(sDate2) & "','" & twinapostrophes(sLevel) & "','" & twinapostrophes(sCredits) & "','" & twinapostrophes(sDomain) & "','" & twinapostrophes(sTitle) & "')"
                    oCmd = New OleDbCommand(sSQL, oConn)
                    oCmd.CommandType = CommandType.Text
                    oCmd.ExecuteNonQuery()
                    oCmd.Dispose()
                    If lStandardsupdated / 30 = lStandardsupdated \ 30 Then
                        lstStandards.Items.Add(sCode & " " & sDate2 & " " & sLeft(sDomain, 60))
                        If lstStandards.Items.Count > 20 Then
                            lstStandards.TopIndex = lstStandards.Items.Count - 20
                        End If
                        lstStandards.Refresh()
                    End If
                End If
            End If
        Loop
        FileClose(iFilenumber)
        save_default("Units date", sDate)
        oConn.Dispose()
        MsgBox("Import process complete")
    End Sub

    ''' <summary>
    ''' Main standards import. It empties [Standards], reads standards.txt line by line, and inserts
    ''' each row through one connection that is opened once, closed and disposed at the end. It also
    ''' records for each row whether it is internal or external.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim lStandardsupdated As Long
        lstStandards.Items.Clear()
        Dim oDb As New WDABase
        oDb.OpenConnection()
        oDb.SQL = "Delete * from [Standards]"
        oDb.InitialiseCommand()
        oDb.Command.ExecuteNonQuery()
        oDb.Dispose()
        Dim oCmd As OleDbCommand
        Dim oConn As OleDbConnection
        oConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbname & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        oConn.Open()
        Dim sSQL As String
        Dim sLineout, sCode, sTitle, sDate2, sLevel, sCredits As String
        Dim iFilenumber As Integer
        Dim sIn As String
        ' Look for date in the file
        Dim sDateVal As String = Format(FileDateTime(sDbasepath & "\standards.txt"), "dd/MM/yyyy")
        sDateVal = sLeft(sDateVal, 10)
        sDateVal = sRight(sDateVal, 4) & Mid(sDateVal, 4, 2) & sLeft(sDateVal, 2)
        ' ----------Get on with it---------------
        iFilenumber = FreeFile()
        FileOpen(iFilenumber, sDbasepath & "\standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        ' The first line is read and discarded as a header.
        sLineout = LineInput(iFilenumber)
        Dim i, iStartat, iProgress As Integer
        Dim sDomain As String
        Do While Not EOF(iFilenumber)
            sLineout = LineInput(iFilenumber)
            If Trim(sLineout) <> "" Then
                ' Any line containing "*I*" anywhere is stored with Intext "I". Every other line
                ' is stored with "E".
                If InStr(sLineout, "*I*") > 0 Then
                    sIn = "I"
                Else
                    sIn = "E"
                End If
                sCode = sChop(sLineout)
                sDate2 = sChop(sLineout)
                sTitle = choppit(sChop(sLineout), 60)
                sDomain = choppit(sChop(sLineout), 140)
                sLevel = sChop(sLineout)
                sCredits = sChop(sLineout)
                For i = 1 To 6
                    sTitle = sChop(sLineout)
                Next i
                sTitle = choppit(sTitle, 60)
                If sTitle <> "" Then
                    lStandardsupdated = lStandardsupdated + 1
                    sSQL = "INSERT INTO [Standards] ([Code],[Version],[Level],[Credits],[Title],[Domain],[Intext]) VALUES ('" & twinapostrophes(sCode) & "','" & twinapostrophes(sDate2) & "','" & twinapostrophes(sLevel) & "','" & twinapostrophes(sCredits) & "','" & twinapostrophes(sDomain) & "','" & twinapostrophes(sTitle) & "','" & sIn & "')"
                    oCmd = New OleDbCommand(sSQL, oConn)
                    oCmd.CommandType = CommandType.Text
                    oCmd.ExecuteNonQuery()
                    ' Every 50th inserted row is echoed to the list and the progress bar is
                    ' updated.
                    If lStandardsupdated / 50 = lStandardsupdated \ 50 Then
                        lstStandards.Items.Add(sCode & " " & sDate2 & " " & sDomain)
                        If lstStandards.Items.Count > 20 Then
                            lstStandards.TopIndex = lstStandards.Items.Count - 20
                        End If
                        lstStandards.Refresh()
                        ' Progress is the code divided by 1000 and truncated, so code 23456 gives
                        ' 23. Codes of 90000 or more use 29. A code that CDbl cannot convert
                        ' raises an exception here.
                        If CDbl(sCode) < 90000 Then
                            iProgress = CInt(Int(CDbl(sCode) / 1000))
                        Else
                            iProgress = 29
                        End If
                        ' The bar only moves forward. A lower value than any already shown is
                        ' ignored.
                        If iProgress > iStartat Then
                            pgb1.Value = iProgress
                            iStartat = iProgress
                        End If
                    End If
                End If
            End If
        Loop
        FileClose(iFilenumber)
        save_default("Units date", sDateVal)
        oConn.Close()
        oConn.Dispose()
        MsgBox("Import process complete")
    End Sub

    ''' <summary>
    ''' A click in columns 1 to 3 of a data row toggles that row's selection. A click in a later
    ''' column selects every row whose value in that column matches the clicked cell.
    ''' </summary>
    Private Sub grdSelect_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSelect.MouseDown
        Dim iName, iRow, iCol As Integer, sThisval As String
        iRow = grdSelect.MouseRow
        iCol = grdSelect.MouseCol
        ' Row 0 is the header and is ignored.
        If iRow > 0 Then
            If iCol < 4 Then
                If grdSelect.Cell(iRow, 1).ImageKey = "Button On" Then
                    grdSelect.Cell(iRow, 1).SetImage("Button Off")
                Else
                    grdSelect.Cell(iRow, 1).SetImage("Button On")
                End If
            Else
                sThisval = grdSelect.Cell(iRow, iCol).Text
                ' This loop has no height check, so matching rows hidden by zero height are
                ' selected too. It only ever turns selections on.
                For iName = 1 To grdSelect.Rows - 1
                    If sThisval = grdSelect.Cell(iName, iCol).Text Then
                        grdSelect.Cell(iName, 1).SetImage("Button On")
                    End If
                Next
            End If
            count_selected_kids()
        End If
    End Sub
#End Region

#Region "--- Updates ---"
    ''' <summary>
    ''' Opens tab page 6 when standards have been imported. Otherwise it explains and sends the user
    ''' to tab page 5 to import them.
    ''' </summary>
    Private Sub cmdUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdates.Click
        clear_buttons()
        cmdUpdates.ForeColor = Color.White
        cmdUpdates.BackColor = Color.FromArgb(255, 0, 105, 255)
        If test_standards() Then
            tabUtils.SelectedIndex = 6
        Else
            MsgBox("Before you can use this utility you must have first imported the NZQA standards" & vbCr & "Please use the following process to do this")
            tabUtils.SelectedIndex = 5
        End If
        ' Shows an extra button only for one exact site name.
        If sSitename = "Telriza College" Then
            cmdTelriza.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one [Standards] row has a code whose numeric value is above
    ''' 90000, which is used as proof that an import has run. An empty table gives False.
    ''' </summary>
    Private Function test_standards() As Boolean
        Dim oDb As New WDABase
        Dim iCounter As Integer
        Dim oDt As DataTable
        test_standards = False
        oDb.OpenConnection()
        oDb.SQL = "Select [ID] from [Standards] where val([Code]) > 90000"
        oDb.InitialiseCommand()
        oDb.InitialiseDataAdapter()
        oDt = New DataTable
        oDb.FillDataTable(oDt)
        iCounter = oDt.Rows.Count
        If oDt.Rows.Count > 0 Then test_standards = True
        oDb.Dispose()
    End Function
#End Region

#Region "--- MUSAC updates ---"

    ''' <summary>
    ''' Uses the bKamar flag to choose which of two external update routines to run.
    ''' </summary>
    Private Sub cmdNZQA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNZQA.Click
        If bKamar Then
            update_standards_from_Kamar()
        Else
            update_standards_from_MUSAC()
        End If
    End Sub

#End Region

End Class
