' Moves one student record from one named database to another by loading it from the source,
' saving it to the target and deleting it from the source, then repeating the same steps for that
' student's appointments. Each helper reports success through the shared bok flag, and appointment
' data travels through the module-level iAppointments count and sAppointments array.
Imports System.Drawing.Printing
Imports C1.Win.C1PrintPreview
Imports C1.C1PrintDocument
Imports System.Data.SqlClient
Imports FlexCell
Imports System.Data.OleDb

Partial Module modFI
#Region "transfer student twixt two"
    Public Sub transfer_student_twixt_two(ByVal lrecid As Long, ByVal sFromdbase As String, ByVal sTodbase As String)
        ' 1. load up existing dataset from one
        ' 2. save it to the new one
        ' 3. delete it from the orign one
        Dim bok As Boolean, lNewrecid As Long, iC As Integer, lkeyid As Long
        ' lNewrecid starts as the source id and is the id passed when saving the student and
        ' stamped on the moved appointments.
        lNewrecid = lrecid
        lkeyid = lrecid
        ' bok starts True. The sub exits at the first failed step and leaves any earlier steps in
        ' place.
        bok = True

        load_sDetails_for_student(lrecid, sFromdbase, bok)
        If Not bok Then
            MsgBox("Failed to load current data from " & sFromdbase & " for student with RecordID " & lrecid)
            Exit Sub
        End If

        save_total_student(lNewrecid, sTodbase, bok)
        If Not bok Then
            MsgBox("Failed to save current data to " & sTodbase & " for student with RecordID " & lrecid)
            Exit Sub
        End If

        ' The student is deleted from the source before its appointments are loaded, so
        ' appointments are looked up by the original id kept in lkeyid.
        delete_student(lrecid, sFromdbase, bok)
        If Not bok Then
            MsgBox("Failed to delete current student from " & sFromdbase & " for student with RecordID " & lrecid)
            Exit Sub
        End If

        ' then the appointments.
        load_appointments(lkeyid, sFromdbase, bok)
        If Not bok Then
            MsgBox("Failed to load appointments from " & sFromdbase & " for student with RecordID " & lrecid)
            Exit Sub
        End If
        ' Rows are 1-based. If three rows load, sAppointments(1..3, 4) are each overwritten with
        ' lNewrecid before saving.
        If iAppointments > 0 Then
            For iC = 1 To iAppointments
                sAppointments(iC, 4) = lNewrecid.ToString
            Next
            save_appointments(lNewrecid, sTodbase, bok)
            If Not bok Then
                MsgBox("Failed to save appointments to " & sTodbase & " for student with RecordID " & lrecid)
                Exit Sub
            End If
            ' Old appointments are deleted only after the save succeeds. With zero appointments,
            ' both the save and the delete are skipped.
            delete_appointments(lrecid, sFromdbase, bok)
            If Not bok Then
                MsgBox("Failed to delete appointments from " & sFromdbase & " for student with RecordID " & lrecid)
                Exit Sub
            End If
        End If

    End Sub
#End Region


End Module
