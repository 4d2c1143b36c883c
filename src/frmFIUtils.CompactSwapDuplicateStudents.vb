' Swaps a compacted database in for the live one, then removes duplicate student rows using a CSV
' export. Timer3 runs first: it deletes the live database named by dbname and only then enables
' Timer4. Timer4 renames test.mdb into that name, falls back to backup.mdb if the rename fails,
' and shows the new file size. Both handlers share sApppath, dbname and the status labels.
' cmdTelriza reads selbetor.csv, matches each student record against [Students] by family name,
' first names and date of birth, deletes extra rows that carry the exported SMS number, and writes
' that number onto the rows that remain.
Imports System.IO
Imports System.Convert
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports FlexCell.Grid
Imports fi.datalayer
Partial Public Class frmFIUtils
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Dim m As Single
        ' Switching the timer off first means the swap runs once per enabling, not on every
        ' interval.
        Timer3.Enabled = False

        ' When no compacted copy exists, nothing is deleted and Timer4 is never started.
        If Dir(sApppath & "\test.mdb") <> "" Then
            Try
                Kill(dbname)
                Application.DoEvents()
            Catch
                MsgBox("Could not delete the old database. Process terminated")
                ' Each cleanup delete has its own empty handler, so a missing file does not stop
                ' the other delete.
                Try
                    Kill(sApppath & "\backup.mdb")
                Catch
                End Try
                Try
                    Kill(sApppath & "\test.mdb")
                Catch
                End Try
                Label53.Visible = True
                Exit Sub
            Finally
                ' Finally runs on the early Exit Sub as well, so Label56 shows even when the
                ' delete failed.
                Label56.Visible = True
            End Try
            ' Timer4 is only enabled after the live file was deleted, so the rename happens on a
            ' later tick.
            Timer4.Enabled = True
        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Dim m As Single
        Timer4.Enabled = False
        Try
            Rename(sApppath & "\test.mdb", dbname)
        Catch
            ' The rename back from backup.mdb is outside any handler, so an error there leaves
            ' this handler.
            Rename(sApppath & "\backup.mdb", dbname)
            MsgBox("Could not rename the compacted database back to the original name." & Chr(13) & "Process terminated." & Chr(13) & "A backup of the original will be copied back" & Chr(13) & "Please contact Selbetor Software for assistance" & Chr(13) & "The original database : " & sApppath & "\backup.mdb  needs to be" & Chr(13) & "renamed back to " & dbname)
            Label53.Visible = True
            Exit Sub
        Finally
            ' These labels and the size readout are set on the failure path too, because Finally
            ' runs after Exit Sub.
            Label55.Visible = True
            Label57.Visible = True
            m = FileLen(dbname)
            ' The size is shown in millions of bytes, e.g. 5230000 bytes gives 5.23 before
            ' formatting with style1.
            m /= 1000000
            Label61.Text = Format(m, style1) & " Meg"
            Label61.Visible = True
        End Try
    End Sub

    Private Sub cmdTelriza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTelriza.Click
        Dim lImportFile As Integer
        Dim st As Boolean
        Dim Counter As Integer
        Dim lTextPos As Integer
        Dim sSQL, [cType], firstname, dob, familyname, sms, sLine As String
        Dim withdrawn As String
        Dim t As System.Data.DataTable
        Dim sa As WDABase
        Dim sd As WDABase
        Dim sa1 As WDABase
        Dim d As Integer

        If Dir(sDbasepath & "\selbetor.csv") = "" Then
            MsgBox("You have indicated that you are using KAMAR as your Student Management System but the export file 'selbetor.csv' cannot be found.")
            Exit Sub
        End If

        lImportFile = FreeFile()
        lst1.Items.Clear()
        FileOpen(lImportFile, sDbasepath & "\selbetor.csv", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do While Not (EOF(lImportFile))
            sLine = LineInput(lImportFile)
            If sLine <> "" Then
                sLine = sTidy(sLine)
                ' Padding with two spaces lets lines shorter than two characters still yield a
                ' two-character type code.
                [cType] = sLeft(sLine & "  ", 2)
                ' The added comma ends the last field, so InStr finds a delimiter for field 17.
                sLine = sLine & ","
                If [cType] = "S," Then
                    familyname = ""
                    firstname = ""
                    dob = ""
                    withdrawn = ""
                    ' Fields are counted from 1, so in "S,123,x,Smith" field 2 is 123 and field 4
                    ' is Smith.
                    For Counter = 1 To 17
                        lTextPos = InStr(sLine, ",")
                        If lTextPos > 0 Then
                            Select Case Counter
                                Case 2
                                    sms = "" & sLeft(sLine, lTextPos - 1)
                                Case 4
                                    familyname = "" & sLeft(sLine, lTextPos - 1)
                                Case 8
                                    firstname = sLeft(sLine, lTextPos - 1)
                                Case 17
                                    dob = sLeft(sLine, lTextPos - 1)
                                    If IsDate(dob) = True Then
                                        ' The date is rewritten as dd/MM/yyyy, and the query
                                        ' compares it as a quoted string in that form.
                                        dob = Format(CDate(dob), "dd/MM/yyyy")
                                    End If
                            End Select
                        End If
                        ' Each pass drops the field just read and its comma, so the next field
                        ' moves to the front.
                        sLine = sRight(sLine, Len(sLine) - lTextPos)
                    Next Counter
                    st = False
                    sa = New WDABase
                    sa.OpenConnection()
                    sa.SQL = "Select * from [Students] where [Family name] = '" & twinapostrophes(familyname) & "' and [First names] = '" & twinapostrophes(firstname) & "' and [Date of Birth] = '" & twinapostrophes(dob) & "'"
                    sa.InitialiseCommand()
                    sa.InitialiseDataAdapter()
                    t = New System.Data.DataTable
                    sa.FillDataTable(t)

                    lst1.Items.Add("Checking " & familyname & ", " & firstname)
                    If lst1.Items.Count > 20 Then
                        ' Scrolling keeps the latest 20 entries in view while the import runs.
                        lst1.TopIndex = lst1.Items.Count - 20
                    End If
                    lst1.Refresh()

                    ' With zero or one matching row, nothing is deleted or updated.
                    If t.Rows.Count > 1 Then
                        ' One row stays: the first without the exported number, or the first row
                        ' when all hold it. Only the other rows holding the number are deleted.
                        Dim lKeep As Long = -1, iGone As Integer = 0
                        For Each oRow As DataRow In t.Rows
                            If "" & oRow("SMS Number") = sms Then
                                iGone += 1
                            ElseIf lKeep = -1 Then
                                lKeep = oRow("ID")
                            End If
                        Next
                        ' Example: IDs 5, 7 and 9 where only 7 and 9 hold the number give lKeep 5
                        ' and iGone 2. If all three hold it, lKeep becomes 5 and iGone drops from
                        ' 3 to 2.
                        If lKeep = -1 Then lKeep = t.Rows(0)("ID") : iGone -= 1
                        t.Dispose()
                        sa.Dispose()

                        If iGone > 0 Then
                            lst1.Items.Add("Duplicate removed")
                            If lst1.Items.Count > 20 Then
                                lst1.TopIndex = lst1.Items.Count - 20
                            End If
                            lst1.Refresh()
                            ' d sums the rows counted for deletion, and it is reported when the
                            ' file is done.
                            d = d + iGone
                        End If

                        ' The delete comes first; the update then gives the row that stays the
                        ' exported number.
                        sSQL = "Delete * from [Students] where [Family name] = '" & twinapostrophes(familyname) & "' and [First names] = '" & twinapostrophes(firstname) & "' and [Date of Birth] = '" & twinapostrophes(dob) & "' and [SMS Number] = '" & twinapostrophes(sms) & "' and [ID] <> " & lKeep
                        sd = New WDABase
                        sd.update(sSQL)
                        sd.Dispose()
                        ' The update matches only name and birth date, so every remaining row for
                        ' that student gets the number.
                        sSQL = "Update [Students] set [SMS Number] = '" & twinapostrophes(sms) & "'where [Family name] = '" & twinapostrophes(familyname) & "' and [First names] = '" & twinapostrophes(firstname) & "' and [Date of Birth] = '" & twinapostrophes(dob) & "'"
                        sa1 = New WDABase
                        sa1.update(sSQL)
                        sa1.Dispose()
                    Else
                        t.Dispose()
                        sa.Dispose()
                    End If

                End If
            End If
        Loop
        FileClose(lImportFile)
        ' The list is scrolled back to its first entry once the whole file has been read.
        lst1.TopIndex = 0
        MsgBox("Process complete.  " & d.ToString & " duplicates removed")


    End Sub

End Class
