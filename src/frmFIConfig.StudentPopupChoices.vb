' Manages the editable lists behind student popup choices: five fixed headings, the categories
' stored under each heading, and the entries stored under each category. Picking a heading in
' ListBox1 sets the shared sHead and loads its categories into ListBox2. Picking a category then
' loads its entries into ListBox3 from the key formed as heading, space, category. Each list is
' read with get_default and written with save_default as one string in which every item is
' followed by a pipe. Items are added with Enter in the text boxes and removed with a right click,
' and removal is refused while bFIStudent is True.
Option Strict Off
Option Explicit On
Partial Public Class frmFIConfig
    Inherits System.Windows.Forms.Form

    Private Sub cmdChoices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChoices.Click
        ' Switches to tab 12 and rebuilds the headings from scratch, so repeated clicks never
        ' duplicate them.
        tabConfig.SelectedIndex = 12

        ListBox1.Items.Clear()
        ListBox1.Items.Add("Interests")
        ListBox1.Items.Add("Skills")
        ListBox1.Items.Add("Favourite Subjects")
        ListBox1.Items.Add("Best Subjects")
        ListBox1.Items.Add("Values")

    End Sub

    Private Sub ListBox1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListBox1.Click
        Dim r1 As String
        Dim ptrd As Integer, sString As String
        ' sHead is form-level state, and save_categories, save_entries and the category lookups
        ' all build their keys from it, so it must be set before any of them run.
        sHead = ListBox1.SelectedItem
        ListBox2.Items.Clear()

        ' Parsing keeps only text that is followed by a pipe, so "Art|Music|" gives Art and Music,
        ' while "Art|Music" gives only Art because text after the last pipe is dropped.
        r1 = Trim$(get_default(sHead))
        If r1 <> "" Then
            ptrd = InStr(r1, "|")
            While ptrd > 0
                sString = sLeft(r1, ptrd - 1)
                ListBox2.Items.Add(sString)
                r1 = sRight(r1, Len(r1) - ptrd)
                ptrd = InStr(r1, "|")
            End While
        End If
        ' Entries belong to a category, so ListBox3 stays empty until a category is picked in
        ' ListBox2.
        ListBox3.Items.Clear()
    End Sub

    Private Sub ListBox2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListBox2.Click
        Dim r1 As String
        Dim ptrd As Integer, sString As String

        ListBox3.Items.Clear()
        ' No selection counts as empty, so nothing loads. The key is not trimmed: heading Skills
        ' with category Sport reads "Skills Sport". A stored single space, as left by a category
        ' removal, has no pipe and so yields no entries.
        If ListBox2.SelectedItem <> "" Then
            r1 = get_default(sHead & " " & ListBox2.SelectedItem)
            If r1 <> "" Then
                ptrd = InStr(r1, "|")
                While ptrd > 0
                    sString = sLeft(r1, ptrd - 1)
                    ListBox3.Items.Add(sString)
                    r1 = sRight(r1, Len(r1) - ptrd)
                    ptrd = InStr(r1, "|")
                End While
            End If
        End If

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Routing selection changes through the click handler keeps ListBox3 in step when the
        ' selection moves by keyboard or from code.
        ListBox2_Click(eventSender, eventArgs)
    End Sub

    Private Sub ListBox2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListBox2.MouseDown
        Dim msg_res As Integer

        Dim itm As Integer = ListBox2.SelectedIndex
        ' Acts on the category that is currently selected; 6 is the Yes result of MsgBox.
        If itm <= ListBox2.Items.Count - 1 And itm > -1 Then
            If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
                If bFIStudent = False Then
                    msg_res = MsgBox("Do you wish to remove " & ListBox2.Items.Item(itm) & " from the list of categories?", MsgBoxStyle.YesNo)
                    If msg_res = 6 Then
                        Dim removedItem As Object = ListBox2.Items.Item(itm)
                        ListBox2.Items.RemoveAt(itm)
                        ' The category list is saved first, then the category's entry key is
                        ' overwritten with a single space, so its old entries do not come back if
                        ' the same name is added again.
                        save_categories()
                        save_default(sHead & " " & removedItem, " ")
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub save_categories()
        Dim i As Integer
        Dim savestr As String

        savestr = ""
        ' Every item gets a trailing pipe to match the parser: items A and B save as "A|B|", and
        ' an empty list saves an empty string.
        For i = 0 To ListBox2.Items.Count - 1
            savestr = savestr & ListBox2.Items.Item(i) & "|"
        Next i
        save_default(sHead, savestr)

    End Sub

    Private Sub ListBox3_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListBox3.MouseDown
        Dim msg_res As Integer

        Dim itm As Integer = ListBox3.SelectedIndex
        If itm <= ListBox3.Items.Count - 1 And itm > -1 Then
            If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
                If bFIStudent = False Then
                    msg_res = MsgBox("Do you wish to remove " & ListBox3.Items.Item(itm) & " from the list?", MsgBoxStyle.YesNo)
                    If msg_res = 6 Then
                        ListBox3.Items.RemoveAt(itm)
                        save_entries()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub save_entries()
        Dim i As Integer
        Dim savestr As String

        savestr = ""
        For i = 0 To ListBox3.Items.Count - 1
            savestr = savestr & ListBox3.Items.Item(i) & "|"
        Next i
        ' Saves under the currently selected category, so ListBox2 must still hold the category
        ' whose entries are shown.
        save_default(sHead & " " & ListBox2.SelectedItem, savestr)

    End Sub

    Private Sub txtcategory_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
            Dim found As Boolean = False

            If txtcategory.Text <> "" Then
                For j As Integer = 0 To ListBox2.Items.Count - 1
                    If ListBox2.Items.Item(j) = txtcategory.Text Then
                        found = True
                        Exit For
                    End If
                Next j
                ' A duplicate is not added, and saving happens only when the list changed. The box
                ' is cleared and refocused in either case.
                If found = False Then
                    ListBox2.Items.Add(txtcategory.Text)
                    txtcategory.Text = ""
                    Call save_categories()
                End If
                txtcategory.Text = ""
                txtcategory.Focus()
            End If
        End If

    End Sub

    Private Sub txtEntry_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtEntry.KeyDown

        ' This check runs on every key press, not only on Enter, so typing while no category is
        ' selected shows the prompt once for each key.
        If ListBox2.SelectedItem = "" Then
            MsgBox("You must first select a category")
        Else


            If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
                Dim found As Boolean = False

                If txtEntry.Text <> "" Then
                    For j As Integer = 0 To ListBox3.Items.Count - 1
                        If ListBox3.Items.Item(j) = txtEntry.Text Then
                            found = True
                            Exit For
                        End If
                    Next j
                    If found = False Then
                        ListBox3.Items.Add(txtEntry.Text)
                        Call save_entries()
                        txtEntry.Text = ""
                    End If
                    txtEntry.Text = ""
                    txtEntry.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub txtGatewayPath_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGatewayPath.TextChanged

    End Sub
End Class
