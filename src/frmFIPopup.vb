''' <summary>
''' Edits one list whose items each end in "|" on behalf of a caller, which sets sPurpose and sList,
''' calls setup and then reads sList after ShowDialog. setup splits sList into the list box, and
''' txtItem both takes new entries and shows the selected one. Each add, change or delete rebuilds
''' sList and saves it at once through save_list, so closing needs no further save. If nothing is
''' edited, sList comes back as it went in.
''' </summary>
Public Class frmFIPopup
    ''' <summary>
    ''' The list being edited ("Purposes", "Notifications", "Others", "Events", "Destinations",
    ''' "Categories", "Achievements"), set before setup().
    ''' </summary>
    Public sPurpose As String
    ''' <summary>
    ''' Items each followed by "|"; in before setup(), the edited list after ShowDialog.
    ''' </summary>
    Public sList As String

    Public Sub setup()
        Dim s As String
        Dim pos As Integer
        Me.Text = sPurpose
        lblTitle.Text = "Add, change or delete " & LCase(sPurpose)
        lstItems.Items.Clear()
        txtItem.Text = ""
        ' Joining with "" turns a Nothing list into an empty one, so no items are shown. Text
        ' after the last "|" is dropped, so "a|b|c" gives only a and b.
        s = "" & sList
        pos = InStr(s, "|")
        Do While pos > 0
            lstItems.Items.Add(sLeft(s, pos - 1))
            s = sRight(s, Len(s) - pos)
            pos = InStr(s, "|")
        Loop
    End Sub

    ''' <summary>
    ''' Rebuilds sList and saves it under the Defaults key that the callers read.
    ''' </summary>
    Private Sub save_list()
        Dim i As Integer
        Dim sKey As String
        sList = ""
        For i = 0 To lstItems.Items.Count - 1
            sList = sList & lstItems.Items.Item(i) & "|"
        Next
        ' Notifications and Achievements are saved under keys that differ from sPurpose, and every
        ' other list uses its own name.
        Select Case sPurpose
            Case "Notifications"
                sKey = "Notified"
            Case "Achievements"
                sKey = "Achievments"
            Case Else
                sKey = sPurpose
        End Select
        save_default(sKey, sList)
    End Sub

    Private Sub lstItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged
        If lstItems.SelectedIndex >= 0 Then txtItem.Text = lstItems.SelectedItem
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Bars are removed so that one entry cannot turn into two when setup splits the list
        ' again.
        Dim s As String = Trim(Replace(txtItem.Text, "|", ""))
        If s = "" Then Exit Sub
        ' The match is exact, so "Trip" and "trip" can both be added.
        If lstItems.Items.Contains(s) Then
            MsgBox(s & " is already in the list")
            Exit Sub
        End If
        lstItems.Items.Add(s)
        save_list()
        txtItem.Text = ""
        txtItem.Focus()
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        Dim s As String = Trim(Replace(txtItem.Text, "|", ""))
        If lstItems.SelectedIndex < 0 Then
            MsgBox("First select the entry to change")
            Exit Sub
        End If
        If s = "" Then Exit Sub
        ' Unlike add, change does not check whether an equal entry is already in the list.
        lstItems.Items.Item(lstItems.SelectedIndex) = s
        save_list()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If lstItems.SelectedIndex < 0 Then
            MsgBox("First select the entry to delete")
            Exit Sub
        End If
        If MsgBox("Do you wish to remove " & lstItems.SelectedItem & " from the list?", MsgBoxStyle.YesNo) = vbYes Then
            lstItems.Items.RemoveAt(lstItems.SelectedIndex)
            save_list()
            txtItem.Text = ""
        End If
    End Sub

    Private Sub txtItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps Enter from reaching the text box. KeyEventArgs can be
            ' passed on because it derives from EventArgs.
            e.SuppressKeyPress = True
            cmdAdd_Click(sender, e)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
