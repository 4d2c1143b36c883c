' Builds a printed list of student logons and passwords from the Students table, in one section
' per class, group or year, or as one list of everyone. print_passwords turns the selected list
' items into pipe-delimited lookup strings and loads every student row. Matching rows go into
' grdAnalysis: column 0 full name, 1 family name, 2 class or group, 3 logon, 4 decoded password, 5
' sort key. After sorting the grid, it walks the pipe-delimited sClassList and renders one table
' per entry into cpd1, opening the document on the first entry and starting a new page for each
' later one.
Option Strict Off
Option Explicit On

Imports C1.C1PrintDocument

Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

#Region "Password Lists"
    ''' <summary>
    ''' The checked option picks the grouping: optFormat1 by class, optFormat4 by group, optFormat2
    ''' by year, optFormat3 one list sorted by family name. With none of these checked, sClassList
    ''' stays "|" and nothing is printed.
    ''' </summary>
    Private Sub print_passwords()
        Dim iCount As Integer
        Dim iPrints As Integer
        Dim oRow As System.Data.DataRow
        Dim oDs As System.Data.DataTable
        Dim oWDA As WDABase
        Dim sSQL As String
        Dim i As Integer
        Dim r As Integer
        Dim nl As Integer
        Dim sYear As String
        Dim sGroup As String
        Dim sYears As String
        Dim sClassList As String
        Dim sClass As String
        Dim bProceed As Boolean
        Dim xrt1 As New RenderTable(cpd1)
        iPurpose = 3
        TabControl1.SelectedIndex = 1
        ' Both strings start and end with "|", so a membership test is InStr for "|value|". For
        ' example, with sYears "|7|11|", searching for "|1|" finds nothing even though "1" occurs
        ' inside "11".
        sYears = "|"
        sGroup = "|"
        sClassList = "" ' used for storing a list of classes/years
        bStarted = False  ' so know when to start or to close a doc
        ' In group format the selected items are group names collected into sGroup, and every year
        ' from 7 to 14 is admitted, so only the group filters rows.
        If optFormat4.Checked Then
            For i = 0 To lstYears.SelectedItems.Count - 1
                sYear = lstYears.SelectedItems(i).ToString
                sGroup = sGroup & sYear & "|"
            Next
            sYears = "|7|8|9|10|11|12|13|14|"
        Else
            ' Maps the labels "Year 7" to "Year 14" to the bare numbers stored in Yearlevel. Any
            ' other label is ignored, so if nothing else is selected sYears stays "|" and no
            ' student passes the year test.
            For i = 0 To lstYears.SelectedItems.Count - 1
                sYear = lstYears.SelectedItems(i).ToString
                If sYear = "Year 7" Then
                    sYears = sYears & "7|"
                ElseIf sYear = "Year 8" Then
                    sYears = sYears & "8|"
                ElseIf sYear = "Year 9" Then
                    sYears = sYears & "9|"
                ElseIf sYear = "Year 10" Then
                    sYears = sYears & "10|"
                ElseIf sYear = "Year 11" Then
                    sYears = sYears & "11|"
                ElseIf sYear = "Year 12" Then
                    sYears = sYears & "12|"
                ElseIf sYear = "Year 13" Then
                    sYears = sYears & "13|"
                ElseIf sYear = "Year 14" Then
                    sYears = sYears & "14|"
                End If
            Next
        End If
        ' sClassList lists the sections to print. Year format uses the selected years directly and
        ' all-students format the single entry "All", while class and group formats start at "|"
        ' and collect distinct values as rows are read.
        If optFormat3.Checked Then
            sClassList = "All|"
        ElseIf optFormat2.Checked Then
            sClassList = sYears
        Else
            sClassList = "|"
        End If
        ' Clears the grid and leaves only the header row, so student rows start at row 1, matching
        ' iCount.
        With grdAnalysis
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6
            .Rows = 1
        End With
        iCount = 0
        oWDA = New WDABase
        oWDA.OpenConnection()
        Try
            sSQL = "Select [Family name], [First names], [Yearlevel], [Class], [Group], [Logon], [Password] from [Students]"
            oWDA.SQL = sSQL
            oWDA.InitialiseCommand()
            oWDA.InitialiseDataAdapter()
            oDs = New DataTable
            oWDA.FillDataTable(oDs)
            If oDs.Rows.Count > 0 Then
                With grdAnalysis
                    .Rows = oDs.Rows.Count + 1
                End With
                For i = 0 To oDs.Rows.Count - 1
                    oRow = oDs.Rows.Item(i)
                    ' A row is kept when its Yearlevel is in sYears and, in group format only, its
                    ' Group is in sGroup. For example, Yearlevel 9 with sYears "|9|10|" matches
                    ' "|9|".
                    If ((optFormat4.Checked And InStr(sGroup, "|" & oRow.Item(4) & "|") > 0) Or Not optFormat4.Checked) AndAlso InStr(sYears, "|" & oRow.Item(2).ToString & "|") > 0 Then
                        iCount = iCount + 1
                        grdAnalysis.Cell(iCount, 0).Text = "" & oRow.Item(0).ToString & ", " & oRow.Item(1).ToString
                        grdAnalysis.Cell(iCount, 1).Text = "" & oRow.Item(0).ToString
                        If optFormat1.Checked Then
                            ' Each class is appended only once, in the order it first appears in
                            ' the query results.
                            If InStr(sClassList, "|" & oRow.Item(3).ToString & "|") = 0 Then
                                sClassList = sClassList & oRow.Item(3).ToString & "|"
                            End If
                            ' Column 5 is the sort key: the section value followed by "Family,
                            ' First", so sorting it orders students by section, then by name.
                            grdAnalysis.Cell(iCount, 5).Text = "" & oRow.Item(3).ToString & grdAnalysis.Cell(iCount, 0).Text
                            grdAnalysis.Cell(iCount, 2).Text = "" & oRow.Item(3).ToString
                        ElseIf optFormat4.Checked Then
                            If InStr(sClassList, "|" & oRow.Item(4).ToString & "|") = 0 Then
                                sClassList = sClassList & oRow.Item(4).ToString & "|"
                            End If
                            grdAnalysis.Cell(iCount, 5).Text = "" & oRow.Item(4).ToString & grdAnalysis.Cell(iCount, 0).Text
                            grdAnalysis.Cell(iCount, 2).Text = "" & oRow.Item(4).ToString
                        ElseIf optFormat2.Checked Then
                            ' In year format the key begins with the year, which the print loop
                            ' later matches as a prefix.
                            grdAnalysis.Cell(iCount, 5).Text = "" & oRow.Item(2).ToString & grdAnalysis.Cell(iCount, 0).Text
                            grdAnalysis.Cell(iCount, 2).Text = "" & oRow.Item(3).ToString
                        Else
                            grdAnalysis.Cell(iCount, 5).Text = ""
                            grdAnalysis.Cell(iCount, 2).Text = "" & oRow.Item(3).ToString
                        End If
                        grdAnalysis.Cell(iCount, 3).Text = "" & oRow.Item(5).ToString
                        sYear = "" & oRow.Item(6).ToString
                        ' The stored password goes through decode_password before it is shown in
                        ' column 4.
                        sYear = decode_password(sYear)
                        grdAnalysis.Cell(iCount, 4).Text = sYear
                    End If
                Next
                ' Only the filled rows are kept, so the sort and the print loop see no blank rows.
                grdAnalysis.Rows = iCount + 1
            End If
            oWDA.Dispose()

            ' All-students format sorts by family name in column 1, the others by the section key
            ' in column 5.
            If optFormat3.Checked Then
                grdAnalysis.Column(1).Sort(FlexCell.SortEnum.Ascending)
            Else
                grdAnalysis.Column(5).Sort(FlexCell.SortEnum.Ascending)
            End If
            ' Printing is refused with a message when the site name begins with this prefix; the
            ' grid has still been filled.
            If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
                MsgBox("You may not print from the demonstration version" & Chr(13) & "Contact Selbetor Software for further information")
            Else
                cpd1.PageSettings.Landscape = False
                cpd1.PageSettings.Margins.Left = 40
                cpd1.PageSettings.Margins.Right = 40
                cpd1.PageSettings.Margins.Top = 40
                cpd1.PageSettings.Margins.Bottom = 40
                xrt1.Body.StyleTableCell.Font = New Font("Tahoma", 9, FontStyle.Bold)
                ' The table needs four columns: name, class or group, logon and password.
                If xrt1.Columns.Count < 4 Then
                    xrt1.Columns.AddSome(4)
                End If
                cpd1.PageHeader.Height = 0.5
                cpd1.PageFooter.Height = 0.5
                cpd1.PageHeader.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
                cpd1.PageHeader.RenderText.Text = sSitename & "        Entry codes and passwords"
                cpd1.PageFooter.RenderText.Style.TextAlignHorz = AlignHorzEnum.Left
                cpd1.PageFooter.RenderText.Style.TextAlignVert = AlignVertEnum.Center
                If sClassList = "|" Then
                Else
                    ' After the leading "|" is stripped, each pass takes the text before the first
                    ' "|" as sClass and removes it along with its bar. For example, "|7|9|"
                    ' becomes "7|9|", then sClass "7" leaves "9|", then sClass "9" leaves "", and
                    ' InStr returns 0, ending the loop.
                    If sLeft(sClassList, 1) = "|" Then
                        sClassList = sRight(sClassList, Len(sClassList) - 1)
                    End If
                    r = InStr(sClassList, "|")
                    Do While r > 0
                        sClass = sLeft(sClassList, r - 1)
                        sClassList = sRight(sClassList, Len(sClassList) - r)
                        If optFormat1.Checked Then
                            sHeadmessage = "Student entry codes and passwords for class : " & sClass
                        ElseIf optFormat4.Checked Then
                            sHeadmessage = "Student entry codes and passwords for group : " & sClass
                        ElseIf optFormat2.Checked Then
                            sHeadmessage = "Student entry codes and passwords for year " & sClass
                        Else
                            sHeadmessage = "Student entry codes and passwords"
                        End If
                        ' bStarted was reset at the start, so the first section opens the document
                        ' and later sections each begin on a new page. EndDoc runs only if the
                        ' document was opened.
                        If Not bStarted Then
                            cpd1.StartDoc()
                            bStarted = True
                        Else
                            cpd1.NewPage()
                        End If
                        iPrints = 0
                        For nl = 1 To iCount
                            bProceed = False
                            ' Class and group formats both compare column 2 exactly against the
                            ' section name.
                            If optFormat1.Checked Or optFormat4.Checked Then
                                If grdAnalysis.Cell(nl, 2).Text = sClass Then
                                    bProceed = True
                                End If
                            ElseIf optFormat2.Checked Then
                                ' Year format matches sections by the year prefix of the column 5
                                ' key, since column 2 holds the class there.
                                If sLeft(grdAnalysis.Cell(nl, 5).Text, Len(sClass)) = sClass Then
                                    bProceed = True
                                End If
                            Else
                                ' All-students format prints every kept row in the single "All"
                                ' section.
                                bProceed = True
                            End If
                            If bProceed Then
                                xrt1.StyleTableCell.BackColor = Color.White
                                xrt1.Body.Rows.AddSome(1)
                                xrt1.Columns(0).WidthStr = "5.2cm"
                                xrt1.Columns(1).WidthStr = "4.2cm"
                                xrt1.Columns(2).WidthStr = "4.2cm"
                                xrt1.Columns(3).WidthStr = "3cm"
                                ' Fills the row just added, which is the last body row.
                                xrt1.Body.Cell(xrt1.Body.Rows.Count - 1, 0).RenderText.Text = grdAnalysis.Cell(nl, 0).Text
                                xrt1.Body.Cell(xrt1.Body.Rows.Count - 1, 1).RenderText.Text = grdAnalysis.Cell(nl, 2).Text
                                xrt1.Body.Cell(xrt1.Body.Rows.Count - 1, 2).RenderText.Text = grdAnalysis.Cell(nl, 3).Text
                                xrt1.Body.Cell(xrt1.Body.Rows.Count - 1, 3).RenderText.Text = grdAnalysis.Cell(nl, 4).Text
                                iPrints = iPrints + 1
                            End If
                        Next
                        cpd1.RenderBlock(xrt1)
                        ' A count of the students printed follows each section's table.
                        cpd1.RenderBlockText(Chr(13) & "Students : " & iPrints.ToString & Chr(13))
                        r = InStr(sClassList, "|")
                        ' Clearing the rows lets the same table object start empty for the next
                        ' section.
                        xrt1.Body.Rows.Clear()
                    Loop
                    If bStarted Then
                        cpd1.EndDoc()
                    End If
                End If
            End If
            Try
                oWDA.CloseConnection()
            Catch
            End Try

        Catch oODBCException As OleDb.OleDbException
            ' OLE DB errors are rethrown as a general Exception carrying the same message; the
            ' Finally block still runs.
            Throw New Exception(oODBCException.Message, oODBCException.InnerException)
        Finally
            ' The close is repeated here with any error swallowed, so xrt1 is still cleared and
            ' disposed on every path.
            Try
                oWDA.CloseConnection()
            Catch
            End Try
            xrt1.Body.Rows.Clear()
            xrt1.Dispose()
        End Try
    End Sub
#End Region
End Class
