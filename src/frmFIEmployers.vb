''' <summary>
''' Adds, changes and deletes [Employers] rows. The work experience tab picks employers by name,
''' so names are kept unique.
''' </summary>
Public Class frmFIEmployers
    ' [ID] of the employer shown, 0 for a new one.
    Private lEmpID As Long
    ' IDs of the employers in lstEmployers, in the same order.
    Private lIDs As New List(Of Long)
    ''' <summary>
    ''' The column order must match the box order in boxes(), because reading, inserting and
    ''' updating all pair column i with box i, and the ? marks take their values in the order the
    ''' parameters are added.
    ''' </summary>
    Private Const sColumns As String = "[Employer],[Contact],[Address1],[Address2],[Address3],[Address4],[Phone],[Cell],[Email],[Note],[Address21],[Address22],[Address23],[Address24],[Website]"

    ' The boxes in the order of sColumns.
    Private Function boxes() As TextBox()
        ' Builds a new array on each call, and the load handler, SelectedIndexChanged and cmdSave
        ' all rely on its order matching sColumns.
        Return New TextBox() {txtEmployer, txtContact, txtAddress1, txtAddress2, txtAddress3, txtAddress4, txtPhone, txtCell, txtEmail, txtNote, txtAddress21, txtAddress22, txtAddress23, txtAddress24, txtWebsite}
    End Function

    Private Sub frmFIEmployers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the list before clearing the details, so the form opens with nothing selected and
        ' lEmpID at 0, ready for a new employer.
        load_list()
        clear_details()
    End Sub

    Private Sub load_list()
        Dim i As Integer
        Dim oDB As New WDABase
        Dim dt As New DataTable
        oDB.OpenConnection()
        ' Sorting by name keeps the list order the same as the ID order that lIDs records.
        oDB.SQL = "Select [ID], [Employer] from [Employers] order by [Employer]"
        oDB.InitialiseCommand()
        oDB.InitialiseDataAdapter()
        oDB.FillDataTable(dt)
        oDB.Dispose()
        lstEmployers.Items.Clear()
        lIDs.Clear()
        For i = 0 To dt.Rows.Count - 1
            ' lIDs and the list items are added in step, so list index k maps to lIDs(k).
            lIDs.Add(CLng(dt.Rows(i).Item(0)))
            lstEmployers.Items.Add("" & dt.Rows(i).Item(1).ToString)
        Next
        dt.Dispose()
    End Sub

    Private Sub clear_details()
        For Each t As TextBox In boxes()
            t.Text = ""
        Next
        ' An ID of 0 makes the next save an INSERT and makes cmdDelete refuse.
        lEmpID = 0
        txtEmployer.Focus()
    End Sub

    Private Sub lstEmployers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEmployers.SelectedIndexChanged
        Dim i As Integer
        ' ClearSelected and reloading the list can raise this event with index -1, which must not
        ' look up lIDs.
        If lstEmployers.SelectedIndex < 0 Then Exit Sub
        lEmpID = lIDs(lstEmployers.SelectedIndex)
        Dim oDB As New WDABase
        Dim dt As New DataTable
        oDB.OpenConnection()
        oDB.SQL = "Select " & sColumns & " from [Employers] where [ID] = ?"
        oDB.InitialiseCommand()
        oDB.Command.Parameters.AddWithValue("ID", lEmpID)
        oDB.InitialiseDataAdapter()
        oDB.FillDataTable(dt)
        oDB.Dispose()
        If dt.Rows.Count > 0 Then
            For i = 0 To boxes().Length - 1
                ' Prefixing "" turns a null column into an empty box instead of failing.
                boxes()(i).Text = "" & dt.Rows(0).Item(i).ToString
            Next
        End If
        dt.Dispose()
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        lstEmployers.ClearSelected()
        clear_details()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sName As String = Trim(txtEmployer.Text)
        Dim oDB As WDABase
        Dim dt As New DataTable
        If sName = "" Then
            MsgBox("Please enter the employer's name")
            Exit Sub
        End If
        ' Writes the trimmed name back so the later IndexOf on the reloaded list finds it exactly.
        txtEmployer.Text = sName
        oDB = New WDABase
        oDB.OpenConnection()
        ' Excluding the current ID lets an employer be saved under its own unchanged name while
        ' still blocking a clash with any other row.
        oDB.SQL = "Select [ID] from [Employers] where [Employer] = ? and [ID] <> ?"
        oDB.InitialiseCommand()
        oDB.Command.Parameters.AddWithValue("Employer", sName)
        oDB.Command.Parameters.AddWithValue("ID", lEmpID)
        oDB.InitialiseDataAdapter()
        oDB.FillDataTable(dt)
        oDB.Dispose()
        If dt.Rows.Count > 0 Then
            MsgBox("There is already an employer named " & sName)
            Exit Sub
        End If
        oDB = New WDABase
        oDB.OpenConnection()
        If lEmpID = 0 Then
            oDB.SQL = "INSERT INTO [Employers] (" & sColumns & ") VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        Else
            ' Replace turns "[Employer],[Contact],...,[Website]" into "[Employer] = ?,[Contact] =
            ' ?,...,[Website]", and the appended " = ?" completes the last column, giving 15 set
            ' marks before the WHERE mark.
            oDB.SQL = "UPDATE [Employers] SET " & Replace(sColumns, "],", "] = ?,") & " = ? WHERE [ID] = ?"
        End If
        oDB.InitialiseCommand()
        For Each t As TextBox In boxes()
            oDB.Command.Parameters.AddWithValue(t.Name, t.Text)
        Next
        ' The ID is added after the 15 box values because its ? comes last in the UPDATE text; an
        ' INSERT has no such mark.
        If lEmpID <> 0 Then oDB.Command.Parameters.AddWithValue("ID", lEmpID)
        oDB.Command.ExecuteNonQuery()
        oDB.Dispose()
        load_list()
        ' Reselects the saved employer, which also reads back its new ID.
        lstEmployers.SelectedIndex = lstEmployers.Items.IndexOf(sName)
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim oDB As WDABase
        Dim dt As New DataTable
        Dim sWarn As String = ""
        If lEmpID = 0 Then
            MsgBox("First select the employer to delete")
            Exit Sub
        End If
        oDB = New WDABase
        oDB.OpenConnection()
        oDB.SQL = "Select [ID] from [Experiences2] where [Employer ID] = ?"
        oDB.InitialiseCommand()
        oDB.Command.Parameters.AddWithValue("Employer ID", lEmpID)
        oDB.InitialiseDataAdapter()
        oDB.FillDataTable(dt)
        oDB.Dispose()
        ' With 3 linked rows the prompt starts "3 work experiences name this employer." and
        ' Chr(13) breaks the line before the question.
        If dt.Rows.Count > 0 Then sWarn = dt.Rows.Count & " work experiences name this employer." & Chr(13)
        ' Any answer but Yes cancels and leaves the row in place.
        If MsgBox(sWarn & "Do you wish to delete " & txtEmployer.Text & "?", MsgBoxStyle.YesNo) <> vbYes Then Exit Sub
        oDB = New WDABase
        oDB.OpenConnection()
        ' Only the employer row is deleted; rows in [Experiences2] keep their [Employer ID].
        oDB.SQL = "Delete * from [Employers] where [ID] = ?"
        oDB.InitialiseCommand()
        oDB.Command.Parameters.AddWithValue("ID", lEmpID)
        oDB.Command.ExecuteNonQuery()
        oDB.Dispose()
        load_list()
        ' Resets lEmpID to 0 so the deleted ID cannot be saved to or deleted again.
        clear_details()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
