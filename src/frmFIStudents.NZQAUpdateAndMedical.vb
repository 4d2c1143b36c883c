' Refreshes a student's NZQA standards grid and saves it, along with the medical fields, back to
' the student record. The update button fills the grdHold staging grid from either a cm.mdb Cells9
' table or a selbetor.csv file. It then adds detail to each row from standards.txt and merges the
' rows into grdUnits, matching on columns 2 and 3. After the optional Star and Gateway imports and
' duplicate removal, grdUnits is totalled into grdSummary, serialised into sDetails(49) and saved
' through WDABase. The medical, doctor and doctor-phone boxes share the sdatain field so that each
' saves only when its text has changed.
Imports System.Data.OleDb
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    Private Sub cmdNZQAUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNZQAUpdate.Click
        setup_grdUnits()
        setup_grdHold()
        ' Row 0 of grdHold is the header, so setting Rows to 1 empties the staging grid before
        ' either source fills it.
        grdHold.Rows = 1
        Dim bFound, bRecord As Boolean
        Dim bStudent As Boolean = False
        Dim iFile, i, iPos, j, k As Integer
        Dim sCode, sStandard As String
        ' sList starts with a single pipe and each key is added followed by a pipe, so every
        ' collected key can later be found as "|key|".
        Dim sList As String = "|"
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim sLine, sKey, sVersion As String
        Dim dt As DataTable

        ' The database path takes precedence, and the CSV file is read only when no path is set
        ' and bKamar is on. If neither applies, grdHold stays empty and the detail and merge steps
        ' below are skipped.
        If modFI.sCMPath <> "" Then
            modFI.sMainfile = modFI.sCMPath & "\cm.mdb"
            modFI.MUSACConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & modFI.sMainfile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
            modFI.sMUSACSQL = "SELECT * from [Cells9] where [Row] = ?"
            Try
                modFI.MUSACCommand = New OleDbCommand(modFI.sMUSACSQL, modFI.MUSACConnection)
                modFI.MUSACCommand.CommandType = CommandType.Text
                modFI.MUSACCommand.Parameters.AddWithValue("?", modFI.sDetails(1))
            Catch ex As OleDbException
                ' Failures while building the command or adapter are reported and rethrown, which
                ' ends the handler. Failures while filling the grid are only reported, so cleanup
                ' and the later steps still run.
                MsgBox("Error extracting from cells9")
                Throw New Exception(ex.Message, ex.InnerException)
            End Try
            Try
                modFI.MUSACDataAdapter = New OleDbDataAdapter
                modFI.MUSACDataAdapter.SelectCommand = modFI.MUSACCommand
            Catch ex As OleDbException
                MsgBox("Error initialising adapter")
                Throw New Exception(ex.Message, ex.InnerException)
            End Try
            Try
                dt = New DataTable
                ' Fill opens the closed connection for the query and closes it again, so no
                ' explicit Open is needed here.
                modFI.MUSACDataAdapter.Fill(dt)
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        sLine = "" & dt.Rows(i)(0)
                        grdHold.Rows = grdHold.Rows + 1
                        ' Column 1 holds the match key: the first five characters trimmed, then
                        ' the numeric value of characters 6 and 7. For a line starting "  12302"
                        ' the key is "123*2*", the same form the CSV branch builds.
                        grdHold.Cell(grdHold.Rows - 1, 1).Text = Trim(modFI.sLeft(sLine, 5)) & "*" & Val(Mid(sLine, 6, 2)).ToString & "*"
                        grdHold.Cell(grdHold.Rows - 1, 2).Text = "" & dt.Rows(i)("Year")
                        grdHold.Cell(grdHold.Rows - 1, 3).Text = Trim(modFI.sLeft(sLine, Len(sLine) - 3))
                        grdHold.Cell(grdHold.Rows - 1, 4).Text = ""
                        grdHold.Cell(grdHold.Rows - 1, 5).Text = ""
                        grdHold.Cell(grdHold.Rows - 1, 6).Text = "" & dt.Rows(i)(6)
                        grdHold.Cell(grdHold.Rows - 1, 7).Text = ""
                        grdHold.Cell(grdHold.Rows - 1, 8).Text = ""
                        sList = sList & Trim(modFI.sLeft(sLine, 5)) & "*" & Val(Mid(sLine, 6, 2)).ToString & "*|"
                        ' Column 0 is a sort key, the leading number zero-padded to five digits,
                        ' so "  123" becomes "00123" and a text sort gives numeric order.
                        grdHold.Cell(grdHold.Rows - 1, 0).Text = modFI.sRight("00000" & Val(modFI.sLeft(sLine, 5)).ToString, 5)
                    Next
                End If
            Catch ex As Exception
                MsgBox("Error filling the grid")
            End Try
            ' Reached after either a successful fill or a reported fill error, so the adapter,
            ' command and connection are released in both cases.
            modFI.MUSACDataAdapter.Dispose()
            modFI.MUSACCommand.Dispose()
            modFI.MUSACConnection.Close()
            modFI.MUSACConnection.Dispose()
        ElseIf modFI.bKamar Then
            ' The student's own block is found by lines starting "S,<sDetails(1)>,", and the R
            ' lines that follow it carry that student's standards.
            sKey = "S," & modFI.sDetails(1) & ","
            If Dir(modFI.sDbasepath & "\selbetor.csv") <> "" Then
                iFile = FreeFile()
                FileOpen(iFile, modFI.sDbasepath & "\selbetor.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(iFile)
                    ' A comma is appended so the last field is also comma-terminated for the InStr
                    ' splits below. Padding with two spaces keeps the two-character record code
                    ' defined even for very short lines.
                    sLine = LineInput(iFile) & ","
                    sCode = modFI.sLeft(sLine & "  ", 2)
                    If sCode = "H," Or sCode = "S," Or sCode = "R," Or sCode = "M," Or sCode = "F," Then
                        bRecord = True
                    Else
                        bRecord = False
                    End If
                    If bRecord Then
                        If sCode = "S," Then
                            ' A second S line after the student's own one starts the next student,
                            ' so reading stops there. An M line after it also stops reading.
                            If bStudent Then
                                Exit Do
                            End If
                            If modFI.sLeft(sLine, Len(sKey)) = sKey Then
                                bStudent = True
                            End If
                        Else
                            If sCode = "M," And bStudent Then
                                Exit Do
                            End If
                            If sCode = "R," And bStudent Then
                                ' Drops as many leading characters as the S key holds, then splits
                                ' the comma fields into standard, version, a code for column 6 and
                                ' a value for column 2. For a remainder of "123,2,A,9," the row
                                ' gets key "123*2*", sort key "00123", column 6 "A", and column 2
                                ' "   9" right-aligned to four characters.
                                sLine = modFI.sRight(sLine, Len(sLine) - Len(sKey)) & ","
                                iPos = InStr(sLine, ",")
                                sCode = modFI.sLeft(sLine, iPos - 1)
                                sStandard = sCode
                                sLine = modFI.sRight(sLine, Len(sLine) - iPos)
                                iPos = InStr(sLine, ",")
                                sVersion = modFI.sLeft(sLine, iPos - 1)
                                sLine = modFI.sRight(sLine, Len(sLine) - iPos)
                                grdHold.Rows = grdHold.Rows + 1
                                grdHold.Cell(grdHold.Rows - 1, 3).Text = sStandard
                                grdHold.Cell(grdHold.Rows - 1, 1).Text = sStandard & "*" & sVersion & "*"
                                grdHold.Cell(grdHold.Rows - 1, 0).Text = modFI.sRight("00000" & sStandard, 5)
                                iPos = InStr(sLine, ",")
                                sCode = modFI.sLeft(sLine, iPos - 1)
                                sLine = modFI.sRight(sLine, Len(sLine) - iPos)
                                grdHold.Cell(grdHold.Rows - 1, 6).Text = sCode
                                iPos = InStr(sLine, ",")
                                sCode = modFI.sLeft(sLine, iPos - 1)
                                grdHold.Cell(grdHold.Rows - 1, 2).Text = modFI.sRight("    " & sCode, 4)
                                sList = sList & sStandard & "*" & sVersion & "*|"
                            End If
                        End If
                    End If
                Loop
                FileClose(iFile)
            End If
        End If

        ' Sorting on the zero-padded column 0 puts rows in standard-number order before they are
        ' given detail and merged.
        If grdHold.Rows > 1 Then
            grdHold.Column(0).Sort(FlexCell.SortEnum.Ascending)
            If Dir(modFI.sDbasepath & "\standards.txt") <> "" Then
                iFile = FreeFile()
                FileOpen(iFile, modFI.sDbasepath & "\standards.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(iFile)
                    sLine = LineInput(iFile) & ","
                    ' A standards.txt line's key runs up to and including its second asterisk,
                    ' e.g. "123*2*". Only lines whose key appears in sList are kept, and they are
                    ' appended after any entries iStandards already counts.
                    iPos = InStr(sLine, "*")
                    iPos = InStr(iPos + 1, sLine, "*")
                    sKey = modFI.sLeft(sLine, iPos)
                    If InStr(sList, "|" & sKey & "|") > 0 Then
                        iStandards = iStandards + 1
                        ReDim Preserve sStandards(iStandards)
                        sStandards(iStandards) = sLine
                    End If
                Loop
                FileClose(iFile)
            End If
            ' Each row's column 1 key is matched as a prefix of the kept lines. The trailing
            ' asterisk stops "123*2*" from matching a line for "1234*2*" or for version 21.
            For i = 1 To grdHold.Rows - 1
                sLine = grdHold.Cell(i, 1).Text
                bFound = False
                For j = 1 To iStandards
                    If modFI.sLeft(sStandards(j), Len(sLine)) = sLine Then
                        sLine = sStandards(j)
                        bFound = True
                        Exit For
                    End If
                Next
                If Not bFound Then
                    grdHold.Cell(i, 9).Text = "Standards not found in NZQA file. Details unavailable."
                Else
                    ' A "*I*" field anywhere in the line sets column 8 to I; otherwise it is set
                    ' to E.
                    If InStr(sLine, "*I*") > 0 Then
                        grdHold.Cell(i, 8).Text = "I"
                    Else
                        grdHold.Cell(i, 8).Text = "E"
                    End If
                    ' Walks the first twelve asterisk-separated fields, each pass taking the text
                    ' before the next asterisk and then dropping it with its delimiter. Field 4
                    ' goes to column 10, field 5 to column 4, field 6 to column 5 and field 12 to
                    ' column 9. For "123*2*x*T*1*4*..." column 10 gets T, column 4 gets 1 and
                    ' column 5 gets 4.
                    For j = 1 To 12
                        iPos = InStr(sLine, "*")
                        Select Case j
                            Case 4
                                grdHold.Cell(i, 10).Text = modFI.sLeft(sLine, iPos - 1)
                            Case 5
                                grdHold.Cell(i, 4).Text = modFI.sLeft(sLine, iPos - 1)
                            Case 6
                                grdHold.Cell(i, 5).Text = modFI.sLeft(sLine, iPos - 1)
                                ' Column 7 copies column 5 only when column 6 holds A, M or E, so
                                ' update_summary's third total for each column-4 value includes
                                ' only those rows.
                                If grdHold.Cell(i, 6).Text = "A" Or grdHold.Cell(i, 6).Text = "M" Or grdHold.Cell(i, 6).Text = "E" Then
                                    grdHold.Cell(i, 7).Text = grdHold.Cell(i, 5).Text
                                End If
                            Case 12
                                grdHold.Cell(i, 9).Text = modFI.sLeft(sLine, iPos - 1)
                        End Select
                        sLine = modFI.sRight(sLine, Len(sLine) - iPos)
                    Next
                End If
            Next
            ' Rows with an empty column 2 are removed bottom-up so that removing a row does not
            ' shift rows not yet visited.
            For i = grdUnits.Rows - 1 To 1 Step -1
                If grdUnits.Cell(i, 2).Text = "" Then
                    grdUnits.RemoveItem(i)
                End If
            Next
            For i = 1 To grdHold.Rows - 1
                bFound = False
                For j = 1 To grdUnits.Rows - 1
                    ' A staging row matches an existing unit on columns 2 and 3, and a match has
                    ' only columns 4 to 10 overwritten. An unmatched row is appended with columns
                    ' 1 to 10 copied, leaving column 0 blank.
                    If grdHold.Cell(i, 2).Text = grdUnits.Cell(j, 2).Text And grdHold.Cell(i, 3).Text = grdUnits.Cell(j, 3).Text Then
                        grdUnits.Cell(j, 4).Text = grdHold.Cell(i, 4).Text
                        grdUnits.Cell(j, 5).Text = grdHold.Cell(i, 5).Text
                        grdUnits.Cell(j, 6).Text = grdHold.Cell(i, 6).Text
                        grdUnits.Cell(j, 7).Text = grdHold.Cell(i, 7).Text
                        grdUnits.Cell(j, 8).Text = grdHold.Cell(i, 8).Text
                        grdUnits.Cell(j, 9).Text = grdHold.Cell(i, 9).Text
                        grdUnits.Cell(j, 10).Text = grdHold.Cell(i, 10).Text
                        bFound = True
                        Exit For
                    End If
                Next
                If Not bFound Then
                    grdUnits.Rows = grdUnits.Rows + 1
                    For k = 1 To 10
                        grdUnits.Cell(grdUnits.Rows - 1, k).Text = grdHold.Cell(i, k).Text
                    Next
                End If
            Next
        End If
        ' The Star and Gateway imports run only when their path is set and is not the "Not using"
        ' text, and duplicates are removed after both. The fifty blank rows added next are ignored
        ' by save_units and update_summary because their column 2 is empty.
        iunitsource = 2
        If Not (modFI.sStarPath = "" Or modFI.sStarPath = "Not using Star") Then
            star_import()
        End If
        If Not (modFI.sGatewayPath = "" Or modFI.sGatewayPath = "Not using Gateway") Then
            gateway_import()
        End If
        grdunits_removeduplicates()
        grdUnits.Rows = grdUnits.Rows + 50
        System.Windows.Forms.Cursor.Current = Cursors.Arrow
        update_summary()
        ' Errors from saving and from the literacy and numeracy step are reported but not
        ' rethrown, so the handler ends normally.
        Try
            save_units()
        Catch ex As Exception
            MsgBox("Error saving standards")
        End Try
        Try
            calculate_literacy_and_numeracy(0)
        Catch ex As Exception
            MsgBox("Error calculating literacy and numeracy")
        End Try
    End Sub

    ''' <summary>
    ''' Serialises each unit row with a non-empty column 2 as columns 2 to 10 joined by "|" and
    ''' ended by "~", so two rows give "a|b|...~c|d|...~". The record is written only when this
    ''' string differs from sDetails(49), so an unchanged grid causes no save.
    ''' </summary>
    Private Sub save_units()
        Dim i As Integer
        Dim sUnits As String = ""
        Dim oBase As WDABase
        With grdUnits
            For i = 1 To .Rows - 1
                If .Cell(i, 2).Text <> "" Then
                    sUnits = sUnits & .Cell(i, 2).Text & "|" & .Cell(i, 3).Text & "|" & .Cell(i, 4).Text & "|" & .Cell(i, 5).Text & "|" & .Cell(i, 6).Text & "|" & .Cell(i, 7).Text & "|" & .Cell(i, 8).Text & "|" & .Cell(i, 9).Text & "|" & .Cell(i, 10).Text & "~"
                End If
            Next
        End With
        If sUnits <> modFI.sDetails(49) Then
            modFI.sDetails(49) = sUnits
            oBase = New WDABase
            ' A record number of 0 is passed to save_student as -999; every save in this file
            ' makes the same substitution.
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            oBase.save_student(lStudentrec, "[NZQA]")
            oBase.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Saves before recalculating, passing 1 where the NZQA update passes 0.
    ''' </summary>
    Private Sub grdUnits_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdUnits.Leave
        save_units()
        calculate_literacy_and_numeracy(1)
    End Sub

    ''' <summary>
    ''' Clears every row below the header, then for each unit whose column 4 is "1" to "5" adds to
    ''' three cells of summary row 1: a count, the sum of column 5 and the sum of column 7. A
    ''' column-4 value of 2 uses cells 4 to 6, and values outside 1 to 5 are ignored. Val treats
    ''' blank or non-numeric text as 0.
    ''' </summary>
    Private Sub update_summary()
        grdSummary.Range(1, 0, grdSummary.Rows - 1, grdSummary.Cols - 1).ClearAll()
        Dim i As Integer
        With grdUnits
            For i = 1 To .Rows - 1
                If .Cell(i, 2).Text <> "" Then
                    Select Case .Cell(i, 4).Text
                        Case "1"
                            grdSummary.Cell(1, 1).Text = (Val(grdSummary.Cell(1, 1).Text) + 1).ToString
                            grdSummary.Cell(1, 2).Text = (Val(grdSummary.Cell(1, 2).Text) + Val(.Cell(i, 5).Text)).ToString
                            grdSummary.Cell(1, 3).Text = (Val(grdSummary.Cell(1, 3).Text) + Val(.Cell(i, 7).Text)).ToString
                        Case "2"
                            grdSummary.Cell(1, 4).Text = (Val(grdSummary.Cell(1, 4).Text) + 1).ToString
                            grdSummary.Cell(1, 5).Text = (Val(grdSummary.Cell(1, 5).Text) + Val(.Cell(i, 5).Text)).ToString
                            grdSummary.Cell(1, 6).Text = (Val(grdSummary.Cell(1, 6).Text) + Val(.Cell(i, 7).Text)).ToString
                        Case "3"
                            grdSummary.Cell(1, 7).Text = (Val(grdSummary.Cell(1, 7).Text) + 1).ToString
                            grdSummary.Cell(1, 8).Text = (Val(grdSummary.Cell(1, 8).Text) + Val(.Cell(i, 5).Text)).ToString
                            grdSummary.Cell(1, 9).Text = (Val(grdSummary.Cell(1, 9).Text) + Val(.Cell(i, 7).Text)).ToString
                        Case "4"
                            grdSummary.Cell(1, 10).Text = (Val(grdSummary.Cell(1, 10).Text) + 1).ToString
                            grdSummary.Cell(1, 11).Text = (Val(grdSummary.Cell(1, 11).Text) + Val(.Cell(i, 5).Text)).ToString
                            grdSummary.Cell(1, 12).Text = (Val(grdSummary.Cell(1, 12).Text) + Val(.Cell(i, 7).Text)).ToString
                        Case "5"
                            grdSummary.Cell(1, 13).Text = (Val(grdSummary.Cell(1, 13).Text) + 1).ToString
                            grdSummary.Cell(1, 14).Text = (Val(grdSummary.Cell(1, 14).Text) + Val(.Cell(i, 5).Text)).ToString
                            grdSummary.Cell(1, 15).Text = (Val(grdSummary.Cell(1, 15).Text) + Val(.Cell(i, 7).Text)).ToString
                    End Select
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Without bFIStudent, fixed levels are used. Otherwise each level is read from the defaults by
    ''' a name ending in the year level, e.g. "Student nzqa 11" when txtYear holds 11. A blank or
    ''' non-numeric year falls back to "7", and non-numeric default text becomes 0.
    ''' </summary>
    Private Sub load_student_settings()
        If Not modFI.bFIStudent Then
            iStudent_personal = 2
            iStudent_years = 3
            iStudent_subjects = 2
            iStudent_pathways = 2
            iStudent_nzqa = 2
            iStudent_events = 2
            iStudent_general = 2
            iStudent_caregivers = 2
            iStudent_destination = 2
            iStudent_logon = 2
            iStudent_choices_update = 1
            iStudent_pathway_update = 1
            iStudent_subjects_update = 1
            iStudent_events_update = 1
            iStudent_MUSAC_update = 1
        Else
            Dim sYear As String = txtYear.Text
            If Val(sYear) = 0 Then
                sYear = "7"
            End If
            iStudent_personal = CInt(Val(modFI.get_default("Student personal " & sYear)))
            iStudent_years = CInt(Val(modFI.get_default("Student years " & sYear)))
            iStudent_subjects = CInt(Val(modFI.get_default("Student subjects " & sYear)))
            iStudent_pathways = CInt(Val(modFI.get_default("Student pathways " & sYear)))
            iStudent_nzqa = CInt(Val(modFI.get_default("Student nzqa " & sYear)))
            iStudent_events = CInt(Val(modFI.get_default("Student events " & sYear)))
            iStudent_general = CInt(Val(modFI.get_default("Student general " & sYear)))
            iStudent_caregivers = CInt(Val(modFI.get_default("Student caregivers " & sYear)))
            iStudent_destination = CInt(Val(modFI.get_default("Student destination " & sYear)))
            iStudent_logon = CInt(Val(modFI.get_default("Student logon " & sYear)))
            iStudent_choices_update = CInt(Val(modFI.get_default("Student choices update " & sYear)))
            iStudent_pathway_update = CInt(Val(modFI.get_default("Student pathway update " & sYear)))
            iStudent_subjects_update = CInt(Val(modFI.get_default("Student subjects update " & sYear)))
            iStudent_events_update = CInt(Val(modFI.get_default("Student events update " & sYear)))
            iStudent_MUSAC_update = CInt(Val(modFI.get_default("Student MUSAC update " & sYear)))
        End If
    End Sub

    Private Sub txtMedical_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedical.GotFocus
        ' Records the starting text in sdatain, which the three medical boxes share, so LostFocus
        ' can tell whether an edit was made.
        sdatain = txtMedical.Text
    End Sub

    Private Sub txtMedical_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedical.LostFocus
        If sdatain <> txtMedical.Text Then
            ' Each medical save copies the text into its sDetails slot (48, 189 or 190) and names
            ' its own column plus [SMS Number] in the field list.
            modFI.sDetails(48) = txtMedical.Text
            Dim oBase As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            oBase.save_student(lStudentrec, "[Medical],[SMS Number]")
            oBase.Dispose()
        End If
    End Sub

    Private Sub txtDoctor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDoctor.GotFocus
        sdatain = txtDoctor.Text
    End Sub

    Private Sub txtDoctor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDoctor.LostFocus
        If sdatain <> txtDoctor.Text Then
            modFI.sDetails(189) = txtDoctor.Text
            Dim oBase As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            oBase.save_student(lStudentrec, "[Doctor],[SMS Number]")
            oBase.Dispose()
        End If
    End Sub

    Private Sub txtDocphone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDocphone.GotFocus
        sdatain = txtDocphone.Text
    End Sub

    Private Sub txtDocphone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDocphone.LostFocus
        ' Comparing with sdatain means entering and leaving the box without an edit causes no
        ' save.
        If sdatain <> txtDocphone.Text Then
            modFI.sDetails(190) = txtDocphone.Text
            Dim oBase As New WDABase
            If lStudentrec = 0 Then
                lStudentrec = -999
            End If
            oBase.save_student(lStudentrec, "[Docphone],[SMS Number]")
            oBase.Dispose()
        End If
    End Sub
End Class
