''' <summary>
''' The result is passed back through the public fields. A dialog closed after ShowDialog is kept,
''' so the caller can still read them. lRecid 0 means nothing was chosen.
''' </summary>
Public Class frmFISearch
    ''' <summary>
    ''' Set to the ID from the hidden first grid column, and read through Val, so a non-numeric cell
    ''' gives 0.
    ''' </summary>
    Public lRecid As Long
    Public sStudentname As String
    Public sClass As String
    ''' <summary>
    ''' Text passed in before the form is shown. Load moves it into the search box and then clears
    ''' it.
    ''' </summary>
    Public sKeyin As String
    Dim iShown As Integer

    Private Sub frmFISearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim I As Integer
        'If form displays only one match and Enter is pressed
        If e.KeyChar = vbCr And vsfFound.Rows = 1 Then
            e.KeyChar = ""
            lRecid = CLng(Val(vsfFound.Cell(0, 0).Text))
            sStudentname = vsfFound.Cell(0, 1).Text
            ' Removes everything up to and including the first space, which takes off the numeric
            ' prefix that TextChanged adds to the first nine names.
            sStudentname = sRight(sStudentname, Len(sStudentname) - InStr(sStudentname, " "))
            sClass = vsfFound.Cell(0, 2).Text
            Close()
            Exit Sub
        End If
        ' The digit's position in the string equals the digit itself, so pressing "3" selects grid
        ' row 3, which is the third match. The test against Rows ignores digits with no matching
        ' row. With 4 matches Rows is 5, so "5" does nothing.
        I = InStr("123456789", e.KeyChar)
        If I < vsfFound.Rows And I > 0 Then
            lRecid = CLng(Val(vsfFound.Cell(I, 0).Text))
            sStudentname = vsfFound.Cell(I, 1).Text
            sStudentname = sRight(sStudentname, Len(sStudentname) - InStr(sStudentname, " "))
            sClass = vsfFound.Cell(I, 2).Text
            Close()
            Exit Sub
        End If
    End Sub


    Private Sub frmFISearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vsfFound.Column(0).Width = 0
        vsfFound.Range(0, 0, vsfFound.Rows - 1, vsfFound.Cols - 1).ClearAll()
        vsfFound.Cols = 2
        vsfFound.Column(0).Width = 0
        vsfFound.ExtendLastCol = True
        If sKeyin <> "" Then
            ' Setting Text raises TextChanged, so the grid is filled with matches for the passed
            ' text before the user types anything.
            txtlook.Text = sKeyin
            txtlook.SelectionLength = 0
            txtlook.SelectionStart = 2
            sKeyin = ""
        Else
            txtlook.Text = ""
        End If
        txtlook.Focus()
    End Sub

    Private Sub txtlook_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlook.KeyPress
        ' Rows is 2 only when exactly one student matched, because row 0 never holds a result.
        If vsfFound.Rows = 2 Then
            If e.KeyChar = vbCr Then
                'Found it
                lRecid = CLng(Val(vsfFound.Cell(1, 0).Text))
                sStudentname = vsfFound.Cell(1, 1).Text
                ' The prefix is stripped only when the name starts with a digit, since names past
                ' the ninth row carry no number.
                If InStr("0123456789", sLeft(sStudentname, 1)) > 0 Then
                    sStudentname = sRight(sStudentname, Len(sStudentname) - InStr(sStudentname, " "))
                End If
                sClass = vsfFound.Cell(1, 2).Text
                Close()
            End If
        End If
    End Sub

    Private Sub txtlook_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlook.TextChanged
        Dim sDetails As String
        Dim lLook As Integer
        Dim lCtr As Integer
        Dim iShown As Integer

        sDetails = UCase(txtlook.Text)
        lLook = Len(sDetails)
        ' The grid goes back to a single row 0 on every keystroke, and results are appended from
        ' row 1, so grid row n holds the nth match.
        vsfFound.Range(0, 0, vsfFound.Rows - 1, vsfFound.Cols - 1).ClearAll()
        vsfFound.Rows = 1
        vsfFound.Cols = 3
        vsfFound.Column(0).Width = 0
        vsfFound.Column(1).Width = 180
        vsfFound.Column(2).Width = 70
        vsfFound.ExtendLastCol = True

        iShown = 0
        If sDetails <> "" Then
            Try
                Dim oWDB As WDABase
                Dim oDt As DataTable
                oWDB = New WDABase
                oWDB.OpenConnection()
                ' This is a case-insensitive prefix match on family name: typing "smi" compares
                ' the first 3 upper-case characters with "SMI". Names are sorted so that the
                ' numbering follows alphabetical order.
                oWDB.SQL = "Select [ID], [Family name], [First names],[Class] from [Students] where left(ucase([Family name])," & CStr(lLook) & ") = '" & twinapostrophes(sDetails) & "' ORDER BY [Family name], [First names]"
                oWDB.InitialiseCommand()
                oWDB.InitialiseDataAdapter()
                oDt = New DataTable()
                oWDB.FillDataTable(oDt)
                If oDt.Rows.Count > 0 Then
                    For lCtr = 0 To oDt.Rows.Count - 1
                        vsfFound.Rows = vsfFound.Rows + 1
                        iShown = iShown + 1
                        vsfFound.Cell(vsfFound.Rows - 1, 0).Text = oDt.Rows(lCtr).Item(0).ToString()
                        ' Only the first nine rows are numbered, matching the single digits 1 to 9
                        ' that the form's KeyPress handler accepts.
                        If iShown < 10 Then
                            vsfFound.Cell(vsfFound.Rows - 1, 1).Text = iShown.ToString() & " " & oDt.Rows(lCtr).Item(1) & ", " & oDt.Rows(lCtr).Item(2)
                        Else
                            vsfFound.Cell(vsfFound.Rows - 1, 1).Text = oDt.Rows(lCtr).Item(1) & ", " & oDt.Rows(lCtr).Item(2)
                        End If
                        vsfFound.Cell(vsfFound.Rows - 1, 2).Text = oDt.Rows(lCtr).Item(3).ToString()
                    Next lCtr
                End If
                oWDB.Dispose()
            Catch myException As OleDb.OleDbException
                Throw New Exception(myException.Message, myException.InnerException)
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A record ID of 0 tells the caller that the search was cancelled.
        lRecid = 0
        sStudentname = ""
        Close()
    End Sub

    Private Sub vsfFound_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles vsfFound.Click
        Dim iRow As Integer
        iRow = vsfFound.MouseRow
        ' MouseRow is -1 when the click is not on a row.
        If iRow > -1 Then
            ' Row 0 and any cell without a positive ID give Val of 0 or less, so clicking them
            ' does nothing.
            If Val(vsfFound.Cell(iRow, 0).Text) > 0 Then
                lRecid = CLng(Val(vsfFound.Cell(iRow, 0).Text))
                sStudentname = vsfFound.Cell(iRow, 1).Text
                sClass = vsfFound.Cell(iRow, 2).Text
                If InStr("0123456789", sLeft(sStudentname, 1)) > 0 Then
                    sStudentname = sRight(sStudentname, Len(sStudentname) - InStr(sStudentname, " "))
                End If
                Close()
            End If
        End If
    End Sub

End Class
