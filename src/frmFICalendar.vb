''' <summary>
''' Shows upcoming calendar events in a grid and lets the user request a booking for one of them. On
''' load, the grid is first reset to a single header row. It is then filled from the stored
''' "Calendar" default, one row per event whose date is not in the past. Clicking a non-empty cell
''' in the last column copies that row's date, event and cell text into the booking form's public
''' fields, calls its setup and shows it modally.
''' </summary>
Public Class frmFICalendar

    Private Sub frmFICalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call setup_grdCalendar()
        Call load_calendar()
    End Sub
    Private Sub setup_grdCalendar()
        With Me.grdcalendar
            ' Clears every cell before Cols and Rows are changed, so no text or formatting from an
            ' earlier load survives.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 6

            ' Column 0 gets zero width, so it is hidden and the visible data runs from column 1 to
            ' column 5.
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 250
            .Column(3).Width = 250
            .Column(4).Width = 150
            .Column(5).Width = 200

            .Rows = 1

            .Cell(0, 1).FontBold = True
            .Cell(0, 2).FontBold = True
            .Cell(0, 3).FontBold = True
            .Cell(0, 4).FontBold = True
            .Cell(0, 5).FontBold = True

            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Event"
            .Cell(0, 3).Text = "Note"
            ' The header text contains a line break, so WrapText and the AutoFit of row 0 below
            ' are what make both lines visible.
            .Cell(0, 4).Text = "Booking" & Chr(13) & Chr(10) & "Required"
            .Cell(0, 4).WrapText = True
            .Cell(0, 5).Text = "Click to ..."
            .Row(0).AutoFit()
        End With

    End Sub
    Private Sub load_calendar()
        Dim iRow As Integer
        Dim sDataline As String
        Dim sCalendarline As String
        Dim sDate As String
        Dim bOK As Boolean
        Dim iFound As Integer

        Dim sCalendardata As String
        ' The setting holds records each ended by "~", and each record holds fields ended by "|":
        ' date, event, note, booking flag, then the text for the click column. For
        ' "01/06/2030|Open day|Hall|Yes|Office|~", one row is added with those five texts. Text
        ' after the last "~" is ignored, and so is any field without a closing "|".
        sCalendardata = get_default("Calendar")

        iFound = InStr(sCalendardata, "~")
        Do While iFound > 0
            sCalendarline = sLeft(sCalendardata, iFound - 1)
            sCalendardata = sRight(sCalendardata, Len(sCalendardata) - iFound)
            iFound = InStr(sCalendarline, "|")
            If iFound > 0 Then
                sDate = sLeft(sCalendarline, iFound - 1)
                bOK = True
                ' Only a parseable date can exclude a record. DateDiff is negative only for days
                ' before today, so today's events stay, and a record whose first field is not a
                ' date is still shown.
                If IsDate(sDate) = True Then
                    If DateDiff("d", Today, CDate(sDate)) < 0 Then
                        bOK = False
                    End If
                End If
                If bOK = True Then
                    iRow = iRow + 1
                    ' Rows grows by one for each accepted record, which keeps row 0 as the header.
                    grdcalendar.Rows = iRow + 1
                    grdcalendar.Cell(iRow, 1).Text = sLeft(sCalendarline, iFound - 1)
                    sCalendarline = sRight(sCalendarline, Len(sCalendarline) - iFound)
                End If
                If bOK = True Then
                    iFound = InStr(sCalendarline, "|")
                    If iFound > 0 Then
                        grdcalendar.Cell(iRow, 2).Text = sLeft(sCalendarline, iFound - 1)
                        sCalendarline = sRight(sCalendarline, Len(sCalendarline) - iFound)
                    End If
                    iFound = InStr(sCalendarline, "|")
                    If iFound > 0 Then
                        grdcalendar.Cell(iRow, 3).Text = sLeft(sCalendarline, iFound - 1)
                        sCalendarline = sRight(sCalendarline, Len(sCalendarline) - iFound)
                    End If
                    iFound = InStr(sCalendarline, "|")
                    If iFound > 0 Then
                        grdcalendar.Cell(iRow, 4).Text = sLeft(sCalendarline, iFound - 1)
                        sCalendarline = sRight(sCalendarline, Len(sCalendarline) - iFound)
                    End If
                    iFound = InStr(sCalendarline, "|")
                    If iFound > 0 Then
                        If sLeft(sCalendarline, iFound - 1) <> "" Then
                            ' This marker text is not put in the click column. Instead the booking
                            ' column is overwritten with "No" and column 5 stays empty, so the
                            ' click handler ignores the row.
                            If sLeft(sCalendarline, iFound - 1) <> "No requests via student module" Then
                                grdcalendar.Cell(iRow, 5).Text = sLeft(sCalendarline, iFound - 1)
                                sCalendarline = sRight(sCalendarline, Len(sCalendarline) - iFound)
                            Else
                                grdcalendar.Cell(iRow, 4).Text = "No"
                            End If
                        End If
                    End If
                End If
            End If
            iFound = InStr(sCalendardata, "~")            'moves onto next event
        Loop

    End Sub


    Private Sub grdcalendar_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdcalendar.Click
        Dim iRow As Integer
        Dim iCol As Integer
        iRow = grdcalendar.MouseRow
        iCol = grdcalendar.MouseCol
        ' Row 0 is the header, so only data rows in the last column react, and only when that cell
        ' holds text.
        If iRow > 0 And iCol = 5 Then
            If grdcalendar.Cell(iRow, iCol).Text <> "" Then
                frmFIBooking.sStudentpassed = sUsername
                frmFIBooking.smessagepassed = "Please make a booking for " & sUsername & " to attend the event " & grdcalendar.Cell(iRow, 2).Text
                frmFIBooking.sYearpassed = ""
                frmFIBooking.sTeacher = grdcalendar.Cell(iRow, iCol).Text
                frmFIBooking.sEvent = grdcalendar.Cell(iRow, 2).Text
                frmFIBooking.sEventdate = grdcalendar.Cell(iRow, 1).Text
                ' The public fields are set first because setup is called before the modal dialog
                ' is shown.
                frmFIBooking.setup()
                frmFIBooking.ShowDialog()
            End If
        End If

    End Sub


    Private Sub grdcalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdcalendar.Load

    End Sub
End Class
