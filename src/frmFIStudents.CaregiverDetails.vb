' Caregiver details for a student form: a mail-to field, two caregivers' name, address, phone,
' email and relationship boxes, a grid of dated caregiver comments, and two buttons that start an
' email to a caregiver. Each text box's GotFocus handler copies its text into the shared sdatain;
' the matching LostFocus handler compares against that copy and, only when the text changed,
' writes it into a fixed slot of modFI.sDetails and calls WDABase.save_student with a column list.
' So a box's GotFocus must fire before its LostFocus for the change check to work. KeyDown
' handlers chain Enter, Down and Up through the boxes in a fixed order. Comments travel between
' sDetails(177) and grdCGComments as date|comment entries, with display_cgnotes filling the grid
' and the grid's Leave handler writing it back.
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one row to the grid for year iYear and puts sSubs in column 2 of row iRows. The row
    ''' count grows before the write, so the caller can pass the index of the row that was just
    ''' added. For example, with iYear = 10 and iRows = 3, grd10opts gains a row and its cell (3, 2)
    ''' gets the text.
    ''' </summary>
    Private Sub add_subject(ByVal iRows As Integer, ByVal iYear As Integer, ByVal sSubs As String)
        ' Only years 9 to 14 have a grid; any other iYear falls through every case, and no row is
        ' added or written.
        Select Case iYear
            Case 9
                grd9opts.Rows = grd9opts.Rows + 1
                grd9opts.Cell(iRows, 2).Text = sSubs
            Case 10
                grd10opts.Rows = grd10opts.Rows + 1
                grd10opts.Cell(iRows, 2).Text = sSubs
            Case 11
                grd11opts.Rows = grd11opts.Rows + 1
                grd11opts.Cell(iRows, 2).Text = sSubs
            Case 12
                grd12opts.Rows = grd12opts.Rows + 1
                grd12opts.Cell(iRows, 2).Text = sSubs
            Case 13
                grd13opts.Rows = grd13opts.Rows + 1
                grd13opts.Cell(iRows, 2).Text = sSubs
            Case 14
                grd14opts.Rows = grd14opts.Rows + 1
                grd14opts.Cell(iRows, 2).Text = sSubs
        End Select
    End Sub
    
    ''' <summary>
    ''' Each GotFocus handler keeps the box's text as it was on entry in sdatain. The matching
    ''' LostFocus handler compares against it to decide whether anything needs saving.
    ''' </summary>
    Private Sub txtMailto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMailto.GotFocus
        sdatain = txtMailto.Text
    End Sub

    ''' <summary>
    ''' The first caregiver's boxes follow the same pattern. There is one snapshot per box, and all
    ''' of them share the single sdatain variable.
    ''' </summary>
    Private Sub txtCG1Name_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Name.GotFocus
        sdatain = txtCG1Name.Text
    End Sub

    Private Sub txtCG1Add1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Add1.GotFocus
        sdatain = txtCG1Add1.Text
    End Sub

    Private Sub txtCG1Add2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Add2.GotFocus
        sdatain = txtCG1Add2.Text
    End Sub
    Private Sub txtCG1Add3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Add3.GotFocus
        sdatain = txtCG1Add3.Text
    End Sub
    Private Sub txtCG1Add4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Add4.GotFocus
        sdatain = txtCG1Add4.Text
    End Sub
    Private Sub txtCG1HPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Hphone.GotFocus
        sdatain = txtCG1Hphone.Text
    End Sub
    Private Sub txtCG1WPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Wphone.GotFocus
        sdatain = txtCG1Wphone.Text
    End Sub
    Private Sub txtCG1CPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Cphone.GotFocus
        sdatain = txtCG1Cphone.Text
    End Sub
    Private Sub txtCG1Email_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Email.GotFocus
        sdatain = txtCG1Email.Text
    End Sub

    Private Sub txtCG1Relationship_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Relationship.GotFocus
        sdatain = txtCG1Relationship.Text
    End Sub

    ''' <summary>
    ''' The second caregiver's boxes mirror the first caregiver's set one for one.
    ''' </summary>
    Private Sub txtCG2Name_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Name.GotFocus
        sdatain = txtCG2Name.Text
    End Sub

    Private Sub txtCG2Add1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Add1.GotFocus
        sdatain = txtCG2Add1.Text
    End Sub

    Private Sub txtCG2Add2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Add2.GotFocus
        sdatain = txtCG2Add2.Text
    End Sub
    Private Sub txtCG2Add3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Add3.GotFocus
        sdatain = txtCG2Add3.Text
    End Sub
    Private Sub txtCG2Add4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Add4.GotFocus
        sdatain = txtCG2Add4.Text
    End Sub

    Private Sub txtCG2HPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Hphone.GotFocus
        sdatain = txtCG2Hphone.Text
    End Sub
    Private Sub txtCG2WPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Wphone.GotFocus
        sdatain = txtCG2Wphone.Text
    End Sub
    Private Sub txtCG2CPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Cphone.GotFocus
        sdatain = txtCG2Cphone.Text
    End Sub
    Private Sub txtCG2Email_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Email.GotFocus
        sdatain = txtCG2Email.Text
    End Sub
    Private Sub txtCG2Relationship_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Relationship.GotFocus
        sdatain = txtCG2Relationship.Text
    End Sub


    ''' <summary>
    ''' Runs when the mail-to box loses focus. It saves only if the text differs from the snapshot
    ''' taken on entry, so tabbing through without typing causes no database write.
    ''' </summary>
    Private Sub txtMailto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMailto.LostFocus
        ' sdatain holds whatever the most recent GotFocus stored, so this check relies on this
        ' box's own GotFocus having run last.
        If sdatain <> txtMailto.Text Then
            ' Slot 25 of the shared details array holds the mail-to value. It is updated before
            ' the save call, so the array already holds the new text when save_student runs.
            modFI.sDetails(25) = txtMailto.Text
            'update database
            Dim da As New WDABase
            ' A record number of zero is replaced by -999 before saving. The assignment changes
            ' the shared lStudentrec, so later saves on this form also pass -999.
            If lStudentrec = 0 Then lStudentrec = -999
            ' The column list names the edited column, followed by [SMS Number]. Every LostFocus
            ' save in this file passes [SMS Number] as the second column.
            da.save_student(lStudentrec, "[Mailto],[SMS Number]")
            ' A new WDABase is created and disposed for every changed field, so no data-access
            ' object lives longer than a single save.
            da.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The first caregiver's name goes to slot 167. The address lines that follow use slots 168 to
    ''' 171, and each is saved under its own CG1 column.
    ''' </summary>
    Private Sub txtCG1Name_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Name.LostFocus
        If sdatain <> txtCG1Name.Text Then
            modFI.sDetails(167) = txtCG1Name.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Name],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    Private Sub txtCG1Add1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Add1.LostFocus
        If sdatain <> txtCG1Add1.Text Then
            modFI.sDetails(168) = txtCG1Add1.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Add1],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    Private Sub txtCG1Add2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Add2.LostFocus
        If sdatain <> txtCG1Add2.Text Then
            modFI.sDetails(169) = txtCG1Add2.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Add2],[SMS Number]")
            da.Dispose()
        End If
    End Sub
    Private Sub txtCG1Add3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Add3.LostFocus
        If sdatain <> txtCG1Add3.Text Then
            modFI.sDetails(170) = txtCG1Add3.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Add3],[SMS Number]")
            da.Dispose()
        End If
    End Sub
    Private Sub txtCG1Add4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Add4.LostFocus
        If sdatain <> txtCG1Add4.Text Then
            modFI.sDetails(171) = txtCG1Add4.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Add4],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The first caregiver's home, work and mobile phones and email use slots 26 to 29. This
    ''' differs from the 167-range used by the name and address.
    ''' </summary>
    Private Sub txtCG1Hphone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Hphone.LostFocus
        If sdatain <> txtCG1Hphone.Text Then
            modFI.sDetails(26) = txtCG1Hphone.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Hphone],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    Private Sub txtCG1Wphone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Wphone.LostFocus
        If sdatain <> txtCG1Wphone.Text Then
            modFI.sDetails(27) = txtCG1Wphone.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Wphone],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    Private Sub txtCG1Cphone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Cphone.LostFocus
        If sdatain <> txtCG1Cphone.Text Then
            modFI.sDetails(28) = txtCG1Cphone.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Cphone],[SMS Number]")
            da.Dispose()
        End If
    End Sub
    Private Sub txtCG1Email_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Email.LostFocus
        If sdatain <> txtCG1Email.Text Then
            modFI.sDetails(29) = txtCG1Email.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Email],[SMS Number]")
            da.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Relationship is stored in slot 187, and the database column is named [CG1Relat], not the
    ''' text box's name.
    ''' </summary>
    Private Sub txtCG1Relationship_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG1Relationship.LostFocus
        If sdatain <> txtCG1Relationship.Text Then
            modFI.sDetails(187) = txtCG1Relationship.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG1Relat],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The second caregiver's name and address lines use slots 172 to 176, continuing right after
    ''' the first caregiver's address slots.
    ''' </summary>
    Private Sub txtCG2Name_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Name.LostFocus
        If sdatain <> txtCG2Name.Text Then
            modFI.sDetails(172) = txtCG2Name.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Name],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    Private Sub txtCG2Add1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Add1.LostFocus
        If sdatain <> txtCG2Add1.Text Then
            modFI.sDetails(173) = txtCG2Add1.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Add1],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    Private Sub txtCG2Add2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Add2.LostFocus
        If sdatain <> txtCG2Add2.Text Then
            modFI.sDetails(174) = txtCG2Add2.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Add2],[SMS Number]")
            da.Dispose()
        End If
    End Sub
    Private Sub txtCG2Add3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Add3.LostFocus
        If sdatain <> txtCG2Add3.Text Then
            modFI.sDetails(175) = txtCG2Add3.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Add3],[SMS Number]")
            da.Dispose()
        End If
    End Sub
    Private Sub txtCG2Add4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Add4.LostFocus
        If sdatain <> txtCG2Add4.Text Then
            modFI.sDetails(176) = txtCG2Add4.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Add4],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The second caregiver's phones and email use slots 30 to 33, the four slots after the first
    ''' caregiver's.
    ''' </summary>
    Private Sub txtCG2Hphone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Hphone.LostFocus
        If sdatain <> txtCG2Hphone.Text Then
            modFI.sDetails(30) = txtCG2Hphone.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Hphone],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    Private Sub txtCG2Wphone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Wphone.LostFocus
        If sdatain <> txtCG2Wphone.Text Then
            modFI.sDetails(31) = txtCG2Wphone.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Wphone],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    Private Sub txtCG2Cphone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Cphone.LostFocus
        If sdatain <> txtCG2Cphone.Text Then
            modFI.sDetails(32) = txtCG2Cphone.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Cphone],[SMS Number]")
            da.Dispose()
        End If
    End Sub
    Private Sub txtCG2Email_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Email.LostFocus
        If sdatain <> txtCG2Email.Text Then
            modFI.sDetails(33) = txtCG2Email.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Email],[SMS Number]")
            da.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The second caregiver's relationship goes to slot 188 and column [CG2Relat], pairing with
    ''' slot 187 for the first caregiver.
    ''' </summary>
    Private Sub txtCG2Relationship_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCG2Relationship.LostFocus
        If sdatain <> txtCG2Relationship.Text Then
            modFI.sDetails(188) = txtCG2Relationship.Text
            'update database
            Dim da As New WDABase
            If lStudentrec = 0 Then lStudentrec = -999
            da.save_student(lStudentrec, "[CG2Relat],[SMS Number]")
            da.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Key code 13 is Enter and 40 is the Down arrow; both move focus to the next box in the chain.
    ''' The mail-to box is the first in the chain, so it has no Up handling.
    ''' </summary>
    Private Sub txtMailto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMailto.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Name.Focus()
            ' Suppressing the key press keeps Enter or the arrow from also acting inside the box
            ' being left. Moving focus fires that box's LostFocus, so the save happens as part of
            ' this navigation.
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Key code 38 is the Up arrow, which moves focus to the previous box. Each handler below
    ''' repeats this pattern with its own neighbours.
    ''' </summary>
    Private Sub txtCG1Name_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Name.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Add1.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtMailto.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG1Add1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Add1.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Add2.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Name.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG1Add2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Add2.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Add3.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Add1.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG1Add3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Add3.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Add4.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Add2.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG1Add4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Add4.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Hphone.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Add3.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG1Hphone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Hphone.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Wphone.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Add4.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG1Wphone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Wphone.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Cphone.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Hphone.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG1Cphone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Cphone.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Email.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Wphone.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG1Email_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Email.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG1Relationship.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Cphone.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' This is where the chain crosses from the first caregiver's last box to the second
    ''' caregiver's name.
    ''' </summary>
    Private Sub txtCG1Relationship_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG1Relationship.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Name.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Email.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtCG2Name_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Name.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Add1.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG1Relationship.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG2Add1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Add1.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Add2.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG2Name.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG2Add2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Add2.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Add3.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG2Add1.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtCG2Add3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Add3.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Add4.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG2Add2.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG2Add4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Add4.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Hphone.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG2Add3.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG2Hphone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Hphone.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Wphone.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG2Add4.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG2Wphone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Wphone.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Cphone.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG2Hphone.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG2Cphone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Cphone.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Email.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG2Wphone.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtCG2Email_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Email.KeyDown
        If e.KeyCode = 13 Or e.KeyCode = 40 Then
            txtCG2Relationship.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = 38 Then
            txtCG2Cphone.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' This is the last box in the chain. Only Up is handled, so Enter and Down keep their normal
    ''' effect here.
    ''' </summary>
    Private Sub txtCG2Relationship_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCG2Relationship.KeyDown
        If e.KeyCode = 38 Then
            txtCG2Email.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the comment grid from sDetails(177). The stored text is a run of entries, each
    ''' "date|comment" followed by Chr(241).
    ''' </summary>
    Private Sub display_cgnotes()
        setup_grdCGComments()
        ' Setup leaves 50 rows. Cutting back to just the header row lets each parsed entry be
        ' appended directly after it.
        grdCGComments.Rows = 1
        'Comments are stored as date|comment entries, each ended by Chr(241)
        Dim sSrchstr As String
        Dim ipos1 As Integer
        Dim scurrmsg As String

        'extract the comments
        sSrchstr = sDetails(177)
        ' An empty comment string leaves only the header, plus the blank rows added at the end.
        If sSrchstr <> "" Then
            ' Example: with "d1|first" & Chr(241) & "d2|second" & Chr(241), the first marker is at
            ' position 9. That yields scurrmsg = "d1|first" and leaves "d2|second" & Chr(241) for
            ' the next pass.
            ipos1 = InStr(sSrchstr, Chr(241))
            While ipos1 > 0
                ' sLeft and sRight are used here to take the text before the marker and the text
                ' after it. The marker itself is dropped.
                scurrmsg = sLeft(sSrchstr, ipos1 - 1)
                sSrchstr = sRight(sSrchstr, Len(sSrchstr) - ipos1)
                ' ipos1 is reused for the position of the first "|". In "d1|first" it is 3, giving
                ' date "d1" and comment "first".
                ipos1 = InStr(scurrmsg, "|")
                ' An entry with no "|" is skipped without adding a row. Any text after the last
                ' Chr(241) is never read, because the loop needs a marker to continue.
                If ipos1 > 0 Then
                    grdCGComments.Rows = grdCGComments.Rows + 1
                    grdCGComments.Cell(grdCGComments.Rows - 1, 1).Text = sLeft(scurrmsg, ipos1 - 1)
                    grdCGComments.Cell(grdCGComments.Rows - 1, 2).Text = sRight(scurrmsg, Len(scurrmsg) - ipos1)
                End If
                ' Searches the shortened remainder again; the loop ends once no marker is left.
                ipos1 = InStr(sSrchstr, Chr(241))
            End While
        End If
        ' Ten blank rows are appended below the loaded comments so new entries can be typed in.
        grdCGComments.Rows = grdCGComments.Rows + 10

    End Sub
    ''' <summary>
    ''' Clears the grid and sets its headers, column widths and editors. display_cgnotes calls it
    ''' first, before loading any rows.
    ''' </summary>
    Private Sub setup_grdCGComments()
        With grdCGComments
            ' Clears every cell over the current size, so leftovers from a previously shown
            ' student do not survive.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' Column 0 gets zero width, so only the date and comment columns are visible.
            .Column(0).Width = 0
            .Column(1).Width = 100
            .Column(2).Width = 200
            .Cell(0, 1).Text = "Date"
            .Cell(0, 2).Text = "Comment"
            ' This 50-row size is temporary, since display_cgnotes resets the row count right
            ' after setup.
            .Rows = 50
            .Column(1).CellType = FlexCell.CellTypeEnum.TextBox
            .Column(2).CellType = FlexCell.CellTypeEnum.TextBox
            .DisplayFocusRect = False
            ' The date column accepts at most 10 characters of typed text.
            .Column(1).MaxLength = 10
        End With
    End Sub
    ''' <summary>
    ''' When focus leaves the comment grid, this serialises the grid back into the same date|comment
    ''' &amp; Chr(241) format that display_cgnotes parses.
    ''' </summary>
    Private Sub grdCGComments_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCGComments.Leave
        Dim i As Integer
        Dim sNewdetails As String
        sNewdetails = ""
        With grdCGComments
            ' Row 0 is the header, so scanning starts at row 1 and covers the blank padding rows
            ' as well.
            For i = 1 To .Rows - 1
                ' Only rows with a date are kept; a row with a comment but no date is dropped from
                ' the saved text.
                If .Cell(i, 1).Text <> "" Then
                    sNewdetails = sNewdetails & .Cell(i, 1).Text & "|" & .Cell(i, 2).Text & Chr(241)
                End If
            Next i

        End With
        'update details array
        If sDetails(177) <> sNewdetails Then
            Dim da As WDABase
            ' The save only happens when the rebuilt text differs from the stored one. Leaving the
            ' grid without edits, or with only dateless rows changed, writes nothing.
            sDetails(177) = sNewdetails
            da = New WDABase
            ' The same zero-to-minus-999 record substitution is used as in the text box saves.
            If lStudentrec = 0 Then lStudentrec = -999
            ' This save passes [Family name] and [CGComments], not the [SMS Number] pairing used
            ' by the text box handlers.
            da.save_student(lStudentrec, "[Family name],[CGComments]")
            da.Dispose()
        End If
    End Sub
 
    ''' <summary>
    ''' Prepares an email to the first caregiver and shows the send form modally. When the email box
    ''' is empty, the click does nothing.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If txtCG1Email.Text <> "" Then
            frmFISendemail.cmbMailto.Text = txtCG1Email.Text
            ' The subject combines the site name, the student's preferred and family names, and
            ' the caregiver's name.
            frmFISendemail.txtSubject.Text = "Careers message from " & sSitename & " concerning " & txtPreferredname.Text & " " & txtFamilyname.Text & " to " & txtCG1Name.Text
            ' Shown modally, so this handler does not return until the send form is closed.
            frmFISendemail.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same as the first caregiver's button, but it takes the recipient and the name in the subject
    ''' from the second caregiver's boxes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If txtCG2Email.Text <> "" Then
            frmFISendemail.cmbMailto.Text = txtCG2Email.Text
            frmFISendemail.txtSubject.Text = "Careers message from " & sSitename & " concerning " & txtPreferredname.Text & " " & txtFamilyname.Text & " to " & txtCG2Name.Text
            frmFISendemail.ShowDialog()
        End If
    End Sub

End Class
