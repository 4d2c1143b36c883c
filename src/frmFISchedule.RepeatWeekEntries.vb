' Copies the current user's non-student appointments (rows whose Student_ID evaluates below zero)
' from each of the seven displayed days into the same weekday of every later week of the current
' year. It checks each target slot first, and a copy is written only where no appointment already
' exists for that date, time and user. Each row's values are loaded into the shared sAppDetails
' array just before save_appointment is called, so building the array and saving must stay
' together in that order.
Partial Public Class frmFISchedule
    Inherits System.Windows.Forms.Form

    Private Sub cmdRepeat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRepeat.Click
        'offer to complete all weeks of current year with holidays/cover/meetings that are entered for this week
        Dim I As Integer
        Dim oWDB As WDABase
        Dim oDt As DataTable
        Dim oWDB2 As WDABase
        Dim oDt2 As DataTable
        Dim bFound As Boolean
        Dim bStop As Boolean
        Dim iMsg As Integer
        Dim iCtr As Integer
        Dim iCtr1 As Integer
        Dim sDate As String
        Dim sCdate As String
        Dim sCurrentYear As String
        ' MsgBox returns 6 for Yes, so any other answer leaves the schedule untouched.
        iMsg = CInt(MsgBox("Do you wish to have all of the non-student entries shown recorded for every subsequent week this year?" & vbCr & "These will replace any non-student entries from next week on.", MsgBoxStyle.YesNo))
        If iMsg = 6 Then
            sCdate = ""
            Me.Cursor = Cursors.WaitCursor
            ' Held as a four-digit string so it can be compared with the year of each generated
            ' date.
            sCurrentYear = Format(DateTime.Today, "yyyy")
            ' sDaydates(1) to sDaydates(7) hold the dates of the week on screen, and each day is
            ' repeated on its own.
            For I = 1 To 7
                sDate = ""
                oWDB = New WDABase
                Try
                    oWDB.OpenConnection()
                    ' val('' & [Student_ID]) turns a missing ID into 0 before the test, so only
                    ' rows with a negative ID are picked up.
                    oWDB.SQL = "Select * from [Appointments] where [Appointment_date] = '" & twinapostrophes(sDaydates(I)) & "' and val('' & [Student_ID])<0 and [User] = '" & twinapostrophes(slUsername) & "'"
                    oWDB.InitialiseCommand()
                    oWDB.InitialiseDataAdapter()
                    oDt = New DataTable
                    oWDB.FillDataTable(oDt)
                    If oDt.Rows.Count > 0 Then
                        bStop = False
                        Do Until bStop
                            If sDate = "" Then
                                ' The first pass steps on from the source day and later passes
                                ' step on from the last generated date, so the dates advance a
                                ' week at a time.
                                sDate = CStr(DateAdd(DateInterval.Day, 7, CDate(sDaydates(I))))
                            Else
                                sDate = CStr(DateAdd(DateInterval.Day, 7, CDate(sDate)))
                            End If
                            sDate = Format(CDate(sDate), "dd/MM/yyyy")
                            sCdate = Format(CDate(sDate), "yyyy")
                            ' Comparing year strings works because both have four digits, so a
                            ' step from 28/12/2024 to 04/01/2025 gives "2025" > "2024" and ends
                            ' this day's loop.
                            If sCdate > sCurrentYear Then
                                bStop = True
                            Else
                                For iCtr = 0 To oDt.Rows.Count - 1
                                    ' ReDim clears every slot, so no value from the previous row
                                    ' carries into this one.
                                    ReDim sAppDetails(17)
                                    sAppDetails(14) = slUsername : sAppDetails(9) = "True" : sAppDetails(13) = "True"
                                    sAppDetails(1) = sDate
                                    ' Columns 2 to 8 of the source row are copied into the same
                                    ' indexes, except index 5, which is set to today's date.
                                    For iCtr1 = 2 To 8
                                        If iCtr1 = 5 Then
                                            sAppDetails(iCtr1) = Format(DateTime.Today, "dd/MM/yyyy")
                                        Else
                                            sAppDetails(iCtr1) = "" & oDt.Rows(iCtr)(iCtr1)
                                        End If
                                    Next iCtr1
                                    ' If the lookup raises an error, bFound is set to True and the
                                    ' entry is not written.
                                    bFound = False
                                    Try
                                        oWDB2 = New WDABase
                                        oWDB2.OpenConnection()
                                        ' The slot is matched on date, time and user only, so any
                                        ' existing entry at that time blocks the copy, whether or
                                        ' not it is for a student.
                                        oWDB2.SQL = "Select [Appointment_date] from [Appointments] where [Appointment_date] = '" & sDate & "' and [Appointment_time] =  '" & twinapostrophes(sAppDetails(2)) & "' and [User] = '" & twinapostrophes(slUsername) & "'"
                                        oWDB2.InitialiseCommand()
                                        oWDB2.InitialiseDataAdapter()
                                        oDt2 = New DataTable
                                        oWDB2.FillDataTable(oDt2)
                                        If oDt2.Rows.Count > 0 Then
                                            bFound = True
                                        End If
                                        oDt2.Dispose()
                                        oWDB2.Dispose()
                                    Catch
                                        bFound = True
                                        oWDB2.Dispose()
                                    End Try
                                    If bFound = False Then
                                        With New WDABase
                                            .save_appointment(0, "")
                                            .Dispose()
                                        End With
                                    End If
                                Next iCtr
                            End If
                        Loop
                    End If
                    oWDB.Dispose()
                Catch myException As OleDb.OleDbException
                    ' Only the message and the inner exception are kept, and the OleDbException
                    ' itself is not passed on.
                    Throw New Exception(myException.Message, myException.InnerException)
                Finally
                    oWDB.Dispose()
                End Try
            Next I
            Me.Cursor = Cursors.Arrow
            MsgBox("All done")
        End If
    End Sub
End Class
