' Produces two printed student reports, destinations and appointments, and both follow the same
' path. Each reads rows through WDABase and keeps those that match the year levels or groups
' chosen in lstYears. The kept rows are staged in grdAnalysis with a sort key in the last column
' and sorted. One section per class, group or year, or a single section for everyone, is then
' rendered into cpd1. The checked optFormat button decides the grouping, and the section list is a
' pipe-delimited string built while rows are staged. Both routines overwrite shared form state:
' iPurpose, bStarted, sHeadmessage, grdAnalysis and cpd1.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports C1.C1PrintDocument

Partial Public Class frmFIPrints
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Builds and prints the destinations report from the Students table. The grid is the staging
  ''' area between the query and the print loop, so its column meanings must match in both halves of
  ''' the method.
  ''' </summary>
  Private Sub print_destinations()

    ' purpose 4 = destinations
    ' ========================
    Dim sSurname As String
    Dim sGrandTotal As String
    Dim sThisYear As String
    Dim sYeartotal As String
    Dim sThisdestination As String
    Dim nTotal As Integer

    iPurpose = 4
    ' initialise printing
    ' ===================
    Dim bshow As Boolean
    ' One table object is reused for every section. Its body rows are cleared after each section
    ' is rendered, and it is disposed at the end.
    Dim rtSummary1 As New C1.C1PrintDocument.RenderTable(cpd1)
    Dim row As Integer
    Dim newrow As Integer
    Dim totaldests As Integer

    ' Switches the form's tab control to its second page before the grid is rebuilt.
    TabControl1.SelectedIndex = 1

    ' define year levels
    ' ==================
    Dim sYearlevels As String = "|"
    ' The section list starts empty and is set below according to the format. Every entry ends
    ' with "|" so the print loop can split it.
    Dim sDestlist As String = ""
    Dim sGroups As String = "|"
    Dim sThisgroup As String

    ' The print loop uses bStarted to call startdoc only once and newpage for every later section.
    bStarted = False

    ' then cycle thru the data
    ' ========================
    If optFormat4.Checked Then
      ' Group format: each selected lstYears item is a group name, and every year level 7 to 14 is
      ' accepted, so only the group test filters rows.
      For n As Integer = 0 To lstYears.SelectedItems.Count - 1
        sThisgroup = lstYears.SelectedItems(n).ToString
        sGroups = sGroups & sThisgroup & "|"
      Next
      sYearlevels = "|7|8|9|10|11|12|13|14|"
    Else
      ' Other formats: only the exact texts "Year 7" to "Year 14" add a level, and anything else
      ' is ignored. For example, selecting "Year 9" and "Year 11" gives "|9|11|". Searching for
      ' "|1|" then fails, so a partial match such as 1 inside 11 cannot happen.
      For n As Integer = 0 To lstYears.SelectedItems.Count - 1
        sThisYear = lstYears.SelectedItems(n).ToString
        If sThisYear = "Year 7" Then sYearlevels = sYearlevels & "7|"
        If sThisYear = "Year 8" Then sYearlevels = sYearlevels & "8|"
        If sThisYear = "Year 9" Then sYearlevels = sYearlevels & "9|"
        If sThisYear = "Year 10" Then sYearlevels = sYearlevels & "10|"
        If sThisYear = "Year 11" Then sYearlevels = sYearlevels & "11|"
        If sThisYear = "Year 12" Then sYearlevels = sYearlevels & "12|"
        If sThisYear = "Year 13" Then sYearlevels = sYearlevels & "13|"
        If sThisYear = "Year 14" Then sYearlevels = sYearlevels & "14|"
      Next
    End If

    ' define class list
    ' =================
    If optFormat3.Checked Then
      ' All-students format: the list holds one entry, so exactly one section is printed.
      sDestlist = "All|"
    ElseIf optFormat2.Checked Then
      ' Year format reuses the year list, so each selected year becomes a section and empty years
      ' still print a heading.
      sDestlist = sYearlevels

    Else
      ' Class and group formats start with just "|" and gain one entry per distinct class or group
      ' as rows are staged.
      sDestlist = "|"
    End If

    ' Clears the whole grid and resizes it. Row 0 is left as the header, and data rows start at 1.
    With grdAnalysis
      .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
      .Cols = 6
      .Rows = 1
    End With

    Dim row1 As Integer = 0
    Dim oda, oda2 As OleDbDataAdapter
    Dim dtt, dtt2 As DataTable
    Dim drw As DataRow
    Dim ocb As WDABase = New WDABase
    ocb.OpenConnection()
    Try
      ocb.SQL = "Select [Family name], [First names], " & _
      "[Yearlevel], [Class], [Group], [Dest7], " & _
      "[Dest8], [Dest9], [Dest10], [Dest11], [Dest12], [Dest13], " & _
      "[Dest14], [Destination] from [Students]"

      ocb.InitialiseCommand()
      ocb.InitialiseDataAdapter()

      dtt = New DataTable
      ocb.FillDataTable(dtt)

      ' The grid is first sized for every fetched student and trimmed afterwards to the rows
      ' actually kept.
      If dtt.Rows.Count > 0 Then
        grdAnalysis.Rows = dtt.Rows.Count + 1
        For row = 0 To dtt.Rows.Count - 1
          drw = dtt.Rows(row)
          ' And binds tighter than Or, so this reads as: (group format and the group is selected)
          ' or not group format, and then the year level must be selected.
          If (optFormat4.Checked And InStr(sGroups, "|" & drw.Item(4) & "|") > 0 _
            Or Not optFormat4.Checked) AndAlso InStr(sYearlevels, "|" & drw.Item(2).ToString & "|") > 0 Then
            row1 = row1 + 1

            ' Column 0 holds "Family, First" for printing; column 1 holds the family name alone,
            ' which is the sort key in the all-students format.
            grdAnalysis.Cell(row1, 0).Text = "" & drw.Item(0).ToString & _
            ", " & drw.Item(1).ToString

            grdAnalysis.Cell(row1, 1).Text = "" & _
            drw.Item(0).ToString

            ' Column 5 is the sort key (class, group or year followed by the name), so sorted rows
            ' come out grouped by section and then by name. Column 2 holds the value the print
            ' loop compares against the section name.
            If optFormat1.Checked Then
              ' check for printing by class
              If InStr(sDestlist, "|" & drw.Item(3).ToString & "|") = 0 Then
                ' Records a new class the first time it is seen, so each class appears once in the
                ' section list.
                sDestlist = sDestlist & drw.Item(3).ToString & "|"
              End If
              grdAnalysis.Cell(row1, 5).Text = "" & _
            drw.Item(3).ToString & grdAnalysis.Cell(row1, 0).Text

              grdAnalysis.Cell(row1, 2).Text = "" & _
            drw.Item(3).ToString

            ElseIf optFormat4.Checked Then
              ' Same de-duplication as for classes, but keyed on the group column.
              If InStr(sDestlist, "|" & drw.Item(4).ToString & "|") = 0 Then
                sDestlist = sDestlist & drw.Item(4).ToString & "|"
              End If
              grdAnalysis.Cell(row1, 5).Text = "" & _
            drw.Item(4).ToString & grdAnalysis.Cell(row1, 0).Text

              grdAnalysis.Cell(row1, 2).Text = "" & _
            drw.Item(4).ToString

            ElseIf optFormat2.Checked Then
              grdAnalysis.Cell(row1, 5).Text = "" & _
            drw.Item(2).ToString & grdAnalysis.Cell(row1, 0).Text

              grdAnalysis.Cell(row1, 2).Text = "" & _
            drw.Item(3).ToString
              ' Column 4 keeps the year level on its own because, in year format, the print loop
              ' matches sections on column 4 rather than column 2.
              grdAnalysis.Cell(row1, 4).Text = "" & drw.Item(2).ToString

            Else
              ' All-students format leaves the key empty because sorting then uses column 1
              ' instead.
              grdAnalysis.Cell(row1, 5).Text = ""
              grdAnalysis.Cell(row1, 2).Text = "" & _
            drw.Item(3).ToString
            End If

            ' First destination option: the destination is taken from the Dest column for the
            ' student's current year. Year 7 reads field 5 (Dest7), and each later year reads the
            ' next field, up to year 14 at field 12. Year levels outside 7–14 never reach this
            ' point because the year filter excludes them.
            If optDest1.Checked Then
              Select Case "" & drw.Item(2)
                Case "7"
                  grdAnalysis.Cell(row1, 3).Text = "" & _
                drw.Item(5).ToString

                Case "8"
                  grdAnalysis.Cell(row1, 3).Text = "" & _
                drw.Item(6).ToString

                Case "9"
                  grdAnalysis.Cell(row1, 3).Text = "" & _
                drw.Item(7).ToString

                Case "10"
                  grdAnalysis.Cell(row1, 3).Text = "" & _
                drw.Item(8).ToString

                Case "11"
                  grdAnalysis.Cell(row1, 3).Text = "" & _
                drw.Item(9).ToString

                Case "12"
                  grdAnalysis.Cell(row1, 3).Text = "" & _
                drw.Item(10).ToString

                Case "13"
                  grdAnalysis.Cell(row1, 3).Text = "" & _
                drw.Item(11).ToString

                Case "14"
                  grdAnalysis.Cell(row1, 3).Text = "" & _
                drw.Item(12).ToString

              End Select
            Else
              ' Otherwise the single Destination field (index 13) is used whatever the year.
              grdAnalysis.Cell(row1, 3).Text = "" & _
            drw.Item(13).ToString
            End If

          End If
        Next row
        ' Only the filled rows are kept, so the sort and the print loop see no blank rows.
        grdAnalysis.Rows = row1 + 1
      End If
      ocb.Dispose()

      ' actual printing
      ' ===============

      If optFormat3.Checked Then
        ' All-students format sorts by family name. Every other format sorts by the column 5 key
        ' so that each section's rows are contiguous.
        grdAnalysis.Column(1).Sort(FlexCell.SortEnum.Ascending)
      Else
        grdAnalysis.Column(5).Sort(FlexCell.SortEnum.Ascending)
      End If

      ' Printing is refused when the site name begins with the fixed demonstration prefix. The
      ' grid is still filled and sorted.
      If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
        MsgBox("You may not print from the demonstration version" & vbCr & "Contact Selbetor Software for further information")
      Else

        ' print group by group
        ' ====================
        cpd1.PageSettings.Landscape = False
        cpd1.PageSettings.margins.Left = 40
        cpd1.PageSettings.margins.right = 40
        cpd1.PageSettings.margins.Top = 40
        cpd1.PageSettings.margins.bottom = 40
        rtSummary1.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold)

        ' The table needs three columns (name, class, destination). Columns are added only when
        ' fewer than three exist.
        If rtSummary1.Columns.Count < 3 Then
          rtSummary1.Columns.AddSome(3)
        End If
        cpd1.pageheader.Height = 0.5
        cpd1.pagefooter.Height = 0.5
        cpd1.pageheader.rendertext.Style.TextAlignHorz = AlignHorzEnum.Near
        ' The header text is fixed for the whole document. The per-section heading goes into
        ' sHeadmessage further down.
        cpd1.pageheader.rendertext.Text = sSitename & "        Student destinations"
        cpd1.pagefooter.rendertext.Style.TextAlignHorz = AlignHorzEnum.Near
        cpd1.pagefooter.rendertext.Style.TextAlignVert = AlignVertEnum.Center

        ' A bare "|" means no class or group was found, so nothing is printed and no document is
        ' started.
        If sDestlist <> "|" Then
          ' Drops the first character and then splits on "|". For example, "|10A|10B|" becomes
          ' "10A|10B|", which yields "10A", then "10B", then an empty remainder that ends the
          ' loop. In the all-students format the first character dropped is the "A" of "All|",
          ' which does no harm because that section shows every row under a fixed heading.
          sDestlist = sRight(sDestlist, Len(sDestlist) - 1)
          newrow = InStr(sDestlist, "|")
          Do While newrow > 0
            sThisdestination = sLeft(sDestlist, newrow - 1)
            sDestlist = sRight(sDestlist, Len(sDestlist) - newrow)

            If optFormat1.Checked Then
              sHeadmessage = "Student destinations for class : " & sThisdestination
            ElseIf optFormat4.Checked Then
              sHeadmessage = "Student destinations for group : " & sThisdestination
            ElseIf optFormat2.Checked Then
              sHeadmessage = "Student destinations for year " & sThisdestination
            Else
              sHeadmessage = "Student destinations"
            End If


            ' The first section opens the document, and each later section starts on a new page.
            If Not bStarted Then
              cpd1.startdoc()
              bStarted = True
            Else
              cpd1.newpage()
            End If

            totaldests = 0
            ' Scans every staged row for each section, picking those whose class or group (column
            ' 2) or year (column 4) equals the current section name.
            For row = 1 To row1
              bshow = False
              If optFormat1.Checked Or optFormat4.Checked Then
                If grdAnalysis.Cell(row, 2).Text = sThisdestination Then
                  bshow = True
                End If
              ElseIf optFormat2.Checked Then
                If grdAnalysis.Cell(row, 4).Text = sThisdestination Then
                  bshow = True
                End If
              Else
                bshow = True
              End If
              If bshow Then
                rtSummary1.StyleTableCell.BackColor = Color.White
                rtSummary1.Body.Rows.AddSome(1)

                ' Widths are for the three printed columns: name, class or group, and destination.
                rtSummary1.Columns(0).WidthStr = "5.2cm"
                rtSummary1.Columns(1).WidthStr = "4.2cm"
                rtSummary1.Columns(2).WidthStr = "6.2cm"

                ' Writes into the row just added, which is the last body row.
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 0).RenderText.Text = grdAnalysis.Cell(row, 0).Text
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 1).RenderText.Text = grdAnalysis.Cell(row, 2).Text
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 2).RenderText.Text = grdAnalysis.Cell(row, 3).Text

                totaldests = totaldests + 1
              End If
            Next row

            ' Renders the section's table and then a count line holding the number of rows just
            ' shown.
            cpd1.renderblock(rtSummary1)
            cpd1.renderblocktext(vbCr & "Students : " & totaldests.ToString & vbCr)
            ' Looks for the next separator in the shortened list. Zero means no sections remain.
            newrow = InStr(sDestlist, "|")
            ' Empties the shared table so the next section does not repeat these rows.
            rtSummary1.Body.Rows.Clear()
          Loop

          ' Closes the document only if at least one section started it.
          If bStarted Then cpd1.enddoc()
        End If
      End If
      ocb.CloseConnection()
    Catch ex As OleDbException
      ' The database error is rethrown as a general Exception with the same message and the
      ' original's inner exception.
      Throw New Exception(ex.Message, ex.InnerException)

    Finally
      ' Runs whether or not the query or printing failed.
      ocb.Dispose()
    End Try

    rtSummary1.Body.Rows.Clear()
    rtSummary1.Dispose()

  End Sub
  ''' <summary>
  ''' Builds and prints the appointments report for the chosen date range. It uses the same
  ''' selection, staging and section logic as the destinations report, but each appointment needs a
  ''' student lookup to find its year level and group.
  ''' </summary>
  Private Sub print_appointments()

    Dim sSurname As String
    Dim sGrandTotal As String
    Dim sThisYear As String
    Dim sYeartotal As String
    Dim sThisclass As String
    Dim nTotal As Integer
    Dim bshow As Boolean
    Dim row As Integer
    Dim newrow As Integer
    Dim totalapptts As Integer

    Dim dtStartdate, dtEnddate As Date

    dtStartdate = dtp3.Value
    dtEnddate = dtp4.Value

    ' A negative day difference means the end date is before the start date, so the routine stops
    ' before touching the grid or the database.
    If DateDiff("d", dtStartdate, dtEnddate) < 0 Then
      MsgBox("Invalid choice (Dates the wrong way round)" & vbCr & _
          "Please reselect")
      Exit Sub
    End If
    ' Both bounds become integers with digits yyyyMMdd, so comparing the numbers orders days the
    ' same way as comparing the dates.
    Dim startdate As Long = Val(Format(dtStartdate, "yyyyMMdd"))
    Dim enddate As Long = Val(Format(dtEnddate, "yyyyMMdd"))

    ' Marks the form's current print purpose with 5, overwriting the 4 set by the destinations
    ' routine.
    iPurpose = 5
    Dim sDate As Long
    Dim sThisdate As String

    ' initialise printing
    ' ===================
    Dim rtSummary1 As New C1.C1PrintDocument.RenderTable(cpd1)

    TabControl1.SelectedIndex = 1

    ' define year levels
    ' ==================
    Dim sYearlevels As String = "|"
    ' Section list for this report, with the same format rules as in the destinations report.
    Dim sAppointments As String = ""
    Dim sGroups As String = "|"
    Dim sThisgroup As String


    bStarted = False

    ' then cycle thru the data
    ' ========================
    If optFormat4.Checked Then
      For n As Integer = 0 To lstYears.SelectedItems.Count - 1
        sThisgroup = lstYears.SelectedItems(n).ToString
        sGroups = sGroups & sThisgroup & "|"
      Next
      sYearlevels = "|7|8|9|10|11|12|13|14|"
    Else
      For n As Integer = 0 To lstYears.SelectedItems.Count - 1
        sThisYear = lstYears.SelectedItems(n).ToString
        If sThisYear = "Year 7" Then sYearlevels = sYearlevels & "7|"
        If sThisYear = "Year 8" Then sYearlevels = sYearlevels & "8|"
        If sThisYear = "Year 9" Then sYearlevels = sYearlevels & "9|"
        If sThisYear = "Year 10" Then sYearlevels = sYearlevels & "10|"
        If sThisYear = "Year 11" Then sYearlevels = sYearlevels & "11|"
        If sThisYear = "Year 12" Then sYearlevels = sYearlevels & "12|"
        If sThisYear = "Year 13" Then sYearlevels = sYearlevels & "13|"
        If sThisYear = "Year 14" Then sYearlevels = sYearlevels & "14|"
      Next
    End If

    ' define class list
    ' =================
    If optFormat3.Checked Then
      ' All-students format: one entry, one section.
      sAppointments = "All|"
    ElseIf optFormat2.Checked Then
      ' Year format: each selected year is a section, matched later against column 2.
      sAppointments = sYearlevels
    Else
      sAppointments = "|"
    End If

    ' Clears and resizes the grid to eight columns, with row 0 as the header.
    With grdAnalysis
      .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
      .Cols = 8
      .Rows = 1
    End With

    ' date | time | student | nstudentid | purpose | details | user | class

    Dim row1 As Integer = 0
    Dim oda, oda2 As OleDbDataAdapter
    Dim dtt, dtt2 As DataTable
    Dim drw As DataRow
    Dim ocb As WDABase = New WDABase
    ocb.OpenConnection()

    Try
      ocb.SQL = "Select [Appointment_date], [Appointment_time], " & _
                "[Student], [Student_ID], [Purpose], [Details], " & _
                      "[User], [Class] from [Appointments]"

      ocb.InitialiseCommand()
      ocb.InitialiseDataAdapter()

      dtt = New DataTable
      ocb.FillDataTable(dtt)

      If dtt.Rows.Count > 0 Then
        grdAnalysis.Rows = dtt.Rows.Count + 1
        For row = 0 To dtt.Rows.Count - 1
          drw = dtt.Rows(row)
          ' A 10-character value is taken as dd?MM?yyyy and reordered to yyyyMMdd; for example
          ' "dd/MM/yyyy" becomes "yyyyMMdd". Values of any other length go to Val as they are.
          sThisdate = "" & drw.Item(0)

          If Len(sThisdate) = 10 Then
            sThisdate = sRight(sThisdate, 4) & Mid(sThisdate, 4, 2) & sLeft(sThisdate, 2)
          End If
          sDate = Val(sThisdate)
          ' Keeps appointments inside the inclusive date range and skips those whose Purpose field
          ' evaluates to -999.
          If sDate >= startdate And sDate <= enddate And Val("" & drw.Item(4)) <> -999 Then
            Dim sYearLevel, sgroup As String
            ' Opens a separate connection per kept appointment to read the student's year level
            ' and group. CLng(Val(...)) puts a plain number into the query text.
            Dim ocb2 As WDABase
            sYearLevel = ""
            sgroup = ""
            ocb2 = New WDABase
            ocb2.OpenConnection()
            ocb2.SQL = "Select [Yearlevel],[Group] from [Students] where [ID] = " & CLng(Val("" & drw.Item(3)))

            ocb2.InitialiseCommand()
            ocb2.InitialiseDataAdapter()

            dtt2 = New DataTable
            ocb2.FillDataTable(dtt2)
            ' A missing student leaves both values empty. The test for "||" then fails against the
            ' year list, so the appointment is dropped.
            If dtt2.Rows.Count > 0 Then
              sYearLevel = "" & dtt2.Rows(0).Item(0)
              sgroup = "" & dtt2.Rows(0).Item(1)
            End If
            dtt2.Dispose()
            ocb2.CloseConnection()
            ocb2.Dispose()
            ' Same selection rule as the destinations report, applied to the looked-up year level
            ' and group.
            If (optFormat4.Checked And InStr(sGroups, "|" & sgroup & "|") > 0 _
                  Or Not optFormat4.Checked) AndAlso InStr(sYearlevels, "|" & sYearLevel & "|") > 0 Then
              row1 = row1 + 1

              ' Grid layout: 0 student, 1 user, 2 section value, 3 date, 4 time, 5 purpose, 6
              ' details, 7 sort key.
              grdAnalysis.Cell(row1, 0).Text = "" & drw.Item(2).ToString

              grdAnalysis.Cell(row1, 1).Text = "" & drw.Item(6).ToString


              ' Column 2 holds the value compared with the section name: the class from the
              ' appointment, the student's group or the student's year level. Only class and group
              ' formats add entries to the section list here.
              If optFormat1.Checked Then
                ' check for printing by class
                If InStr(sAppointments, "|" & drw.Item(7).ToString & "|") = 0 Then
                  sAppointments = sAppointments & drw.Item(7).ToString & "|"
                End If
                grdAnalysis.Cell(row1, 2).Text = "" & drw.Item(7).ToString
              ElseIf optFormat4.Checked Then
                If InStr(sAppointments, "|" & sgroup & "|") = 0 Then
                  sAppointments = sAppointments & sgroup & "|"
                End If
                grdAnalysis.Cell(row1, 2).Text = "" & sgroup
              ElseIf optFormat2.Checked Then
                grdAnalysis.Cell(row1, 2).Text = sYearLevel
              Else
                grdAnalysis.Cell(row1, 2).Text = "" & drw.Item(7).ToString
              End If

              grdAnalysis.Cell(row1, 3).Text = "" & drw.Item(0).ToString
              grdAnalysis.Cell(row1, 4).Text = "" & drw.Item(1).ToString
              grdAnalysis.Cell(row1, 5).Text = "" & drw.Item(4).ToString
              grdAnalysis.Cell(row1, 6).Text = "" & drw.Item(5).ToString
              ' The sort key is either user, date and student, or student, date and user. The
              ' yyyyMMdd date makes entries sharing the same leading name sort chronologically.
              If optApptments1.Checked Then
                grdAnalysis.Cell(row1, 7).Text = "" & drw.Item(6).ToString & _
                                             sThisdate & drw.Item(2).ToString
              Else
                grdAnalysis.Cell(row1, 7).Text = "" & drw.Item(2).ToString & _
                                             sThisdate & drw.Item(6).ToString
              End If
            End If
          End If
        Next row
        ' Only the filled rows are kept, so the sort and the print loop see no blank rows.
        grdAnalysis.Rows = row1 + 1
      End If
      ocb.Dispose()

      ' A single sort on the key column applies to every format, unlike the destinations report.
      grdAnalysis.Column(7).Sort(FlexCell.SortEnum.Ascending)

      ' Printing is refused when the site name begins with the fixed demonstration prefix.
      If sLeft(sSitename, 22) = "Selbetor Demonstration" Then
        MsgBox("You may not print from the demonstration version" & vbCr & "Contact Selbetor Software for further information")
      Else

        ' print group by group
        ' ====================
        cpd1.PageSettings.Landscape = True
        cpd1.PageSettings.Margins.Left = 40
        cpd1.PageSettings.Margins.Right = 40
        cpd1.PageSettings.Margins.Top = 40
        cpd1.PageSettings.Margins.Bottom = 40
        rtSummary1.Body.StyleTableCell.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold)

        ' Seven printed columns mirror grid columns 0 to 6; the sort key is not printed.
        If rtSummary1.Columns.Count < 7 Then
          rtSummary1.Columns.AddSome(7)
        End If
        cpd1.pageheader.Height = 0.5
        cpd1.pagefooter.Height = 0.5
        cpd1.pageheader.rendertext.Style.TextAlignHorz = AlignHorzEnum.Near
        cpd1.pageheader.rendertext.Text = sSitename & "        Student appointments"
        cpd1.pagefooter.rendertext.Style.TextAlignHorz = AlignHorzEnum.Near
        cpd1.pagefooter.rendertext.Style.TextAlignVert = AlignVertEnum.Center

        ' A bare "|" means no sections, so no document is started.
        If sAppointments <> "|" Then
          ' Same splitting as in the destinations report: drop the first character, then take each
          ' text up to the next "|".
          sAppointments = sRight(sAppointments, Len(sAppointments) - 1)
          newrow = InStr(sAppointments, "|")
          Do While newrow > 0
            sThisclass = sLeft(sAppointments, newrow - 1)
            sAppointments = sRight(sAppointments, Len(sAppointments) - newrow)

            If optFormat1.Checked Then
              sHeadmessage = "Student appointments for class : " & sThisclass
            ElseIf optFormat4.Checked Then
              sHeadmessage = "Student appointments for group : " & sThisclass
            ElseIf optFormat2.Checked Then
              sHeadmessage = "Student appointments for year " & sThisclass
            Else
              sHeadmessage = "Student appointments"
            End If

            If Not bStarted Then
              cpd1.startdoc()
              bStarted = True
            Else
              cpd1.newpage()
            End If
            totalapptts = 0
            ' Every format except all-students matches the section name against column 2, because
            ' year format also stores the year level there.
            For row = 1 To row1
              bshow = False
              If optFormat1.Checked Or optFormat4.Checked Then
                If grdAnalysis.Cell(row, 2).Text = sThisclass Then
                  bshow = True
                End If
              ElseIf optFormat2.Checked Then
                If grdAnalysis.Cell(row, 2).Text = sThisclass Then
                  bshow = True
                End If
              Else
                bshow = True
              End If
              If bshow Then
                rtSummary1.StyleTableCell.BackColor = Color.White
                rtSummary1.Body.Rows.AddSome(1)

                ' The widths add up to 26.2 cm across the landscape page.
                rtSummary1.Columns(0).WidthStr = "4.7cm"
                rtSummary1.Columns(1).WidthStr = "3.7cm"
                rtSummary1.Columns(2).WidthStr = "1.2cm"
                rtSummary1.Columns(3).WidthStr = "2.6cm"
                rtSummary1.Columns(4).WidthStr = "2.0cm"
                rtSummary1.Columns(5).WidthStr = "3.0cm"
                rtSummary1.Columns(6).WidthStr = "9.0cm"

                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 0).RenderText.Text = grdAnalysis.Cell(row, 0).Text
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 1).RenderText.Text = grdAnalysis.Cell(row, 1).Text
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 2).RenderText.Text = grdAnalysis.Cell(row, 2).Text
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 3).RenderText.Text = grdAnalysis.Cell(row, 3).Text
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 4).RenderText.Text = grdAnalysis.Cell(row, 4).Text
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 5).RenderText.Text = grdAnalysis.Cell(row, 5).Text
                rtSummary1.Body.Cell(rtSummary1.Body.Rows.Count - 1, 6).RenderText.Text = grdAnalysis.Cell(row, 6).Text
                totalapptts = totalapptts + 1
              End If
            Next row

            cpd1.renderblock(rtSummary1)
            ' The count is the number of appointment rows shown in this section.
            cpd1.renderblocktext(vbCr & "Students : " & totalapptts.ToString & vbCr)
            newrow = InStr(sAppointments, "|")
            ' Clears the reused table before the next section.
            rtSummary1.Body.Rows.Clear()
          Loop

          If bStarted Then cpd1.enddoc()
        End If
      End If
      ocb.CloseConnection()

    Catch ex As OleDbException
      ' The database error is rethrown with its message and the original's inner exception.
      Throw New Exception(ex.Message, ex.InnerException)

    Finally
      ocb.Dispose()
    End Try

    ' The table is emptied and disposed once both the printing and the connection cleanup are
    ' finished.
    rtSummary1.Body.Rows.Clear()
    rtSummary1.Dispose()

  End Sub

End Class
