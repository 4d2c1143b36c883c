''' <summary>
''' Lets the user browse and edit a two-level list (categories, then entries within the chosen
''' category) for the area named by sSource, and collect chosen entries into ListBox1. Load reads
''' the category list from the setting keyed by sSource. Picking a category loads its entries from
''' the key "sSource category". Adds and removes are written straight back through save_categories
''' and save_entries. When bFIStudent is set, removals from the stored lists are blocked, adds are
''' audited, and a per-year setting can hide the add boxes.
''' </summary>
Public Class frmFISelection
    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load and every storage key are
    ''' built from it.
    ''' </summary>
    Public sSource As String  'came from
    Public sList As String
    ''' <summary>
    ''' Holds the per-year "Student choices update" setting read in Load; zero means students may
    ''' not add categories or entries.
    ''' </summary>
    Private iCando As Integer
    ''' <summary>
    ''' Used as the area name in audit messages; it stays empty if sSource matches none of the five
    ''' known areas.
    ''' </summary>
    Private sHead As String

    Private Sub frmFISelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If sSource = "Interests" Then
            Label1.Text = "Selection of interests"
            sHead = "Interests"
        ElseIf sSource = "Skills" Then
            Label1.Text = "Selection of skills"
            sHead = "Skills"
        ElseIf sSource = "Favourite subjects" Then
            Label1.Text = "Selection of favourite subjects"
            sHead = "Favourite subjects"
        ElseIf sSource = "Best subjects" Then
            Label1.Text = "Selection of best subjects"
            sHead = "Best subjects"
        ElseIf sSource = "Values" Then
            Label1.Text = "Selection of values"
            sHead = "Values"
        End If
        ' Stored lists are pipe-terminated, so each item must be followed by "|". For example,
        ' "Art|Music|" gives Art and Music, while in "Art|Music" the trailing Music has no "|"
        ' after it and is dropped.
        ListBox2.Items.Clear()
        Dim s As String
        Dim pos As Integer
        s = Trim(get_default(sSource))
        If s <> "" Then
            pos = InStr(s, "|")
            Do While pos > 0
                ListBox2.Items.Add(sLeft(s, pos - 1))
                s = sRight(s, Len(s) - pos)
                pos = InStr(s, "|")
            Loop
        End If
        ListBox3.Items.Clear()
        If bFIStudent Then
            sStudentyear = My.Forms.frmFIStudents.txtYear.Text
            ' Val turns a missing or non-numeric setting into 0, so such a year hides the add
            ' controls just like an explicit 0.
            iCando = CInt(Val(get_default("Student choices update " & sStudentyear)))
            If iCando = 0 Then
                txtcategory.Visible = False
                txtEntry.Visible = False
                Label6.Visible = False
                Label7.Visible = False
            Else
                Label9.Visible = True
            End If
        End If
    End Sub

    Private Sub ListBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        Dim s As String
        Dim pos As Integer
        ListBox3.Items.Clear()
        If ListBox2.SelectedItem <> "" Then
            ' Entries are stored per category under sSource, a space, and the category name, for
            ' example "Skills Sport". save_entries and the category removal in ListBox2_MouseDown
            ' use the same key.
            s = get_default(sSource & " " & ListBox2.SelectedItem)
            If s <> "" Then
                pos = InStr(s, "|")
                Do While pos > 0
                    ListBox3.Items.Add(sLeft(s, pos - 1))
                    s = sRight(s, Len(s) - pos)
                    pos = InStr(s, "|")
                Loop
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A dialog closed after ShowDialog keeps its lists for the next showing.
        Me.Close()
    End Sub

    Private Sub ListBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox3.MouseDown
        Dim x As Integer
        Dim i As Integer
        Dim bFound As Boolean
        Dim iRspsn As Integer

        ' The row under the pointer is the first visible row plus the whole rows down from the
        ' top. With TopIndex 3, ItemHeight 13 and e.Y 30, Int(30/13)=2 gives row 5. A click below
        ' the last item gives an index past the end and exits.
        i = CInt(ListBox3.TopIndex + Int(e.Y / ListBox3.ItemHeight))
        If i > ListBox3.Items.Count - 1 Then Exit Sub
        If e.Button = MouseButtons.Right Then
            If bFIStudent Then Exit Sub
            iRspsn = MsgBox("Do you wish to remove " & ListBox3.Items.Item(i) & " from the list?", MsgBoxStyle.YesNo)
            If iRspsn = vbYes Then
                ListBox3.Items.RemoveAt(i)
                save_entries()
            End If
        Else
            'check if already selected
            For x = 0 To ListBox1.Items.Count - 1
                If ListBox1.Items.Item(x) = ListBox3.SelectedItem Then
                    bFound = True
                    Exit For
                End If
            Next
            If Not bFound Then
                ListBox1.Items.Add(ListBox3.SelectedItem)
            Else
                iRspsn = MsgBox("You've already selected " & ListBox3.SelectedItem & Chr(13) & "Do you wish to remove it from your list?", MsgBoxStyle.YesNo)
                If iRspsn = vbYes Then
                    For x = 0 To ListBox1.Items.Count - 1
                        If ListBox1.Items.Item(x) = ListBox3.SelectedItem Then
                            ListBox1.Items.RemoveAt(x)
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub txtcategory_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        Dim x As Integer
        Dim bFound As Boolean

        If e.KeyCode = Keys.Enter Then
            bFound = False
            If txtcategory.Text <> "" Then
                ' The duplicate check is an exact, case-sensitive match against existing
                ' categories.
                For x = 0 To ListBox2.Items.Count - 1
                    If ListBox2.Items.Item(x) = txtcategory.Text Then
                        bFound = True
                        Exit For
                    End If
                Next
                If Not bFound Then
                    ListBox2.Items.Add(txtcategory.Text)
                    save_categories()
                    If bFIStudent Then
                        add_to_audit(Format(Today, "dd/MM/yyyy").ToString, Format(Now, "hh:mm").ToString, sUsername, lStudentpassed.ToString, "Added new category " & txtcategory.Text & " under " & sHead)
                    End If
                    ' The box is cleared on both paths, so a duplicate is silently discarded.
                    txtcategory.Text = ""
                End If
                txtcategory.Text = ""
                txtcategory.Focus()
            End If
        End If
    End Sub

    Private Sub save_categories()
        Dim s As String
        Dim i As Integer
        s = ""
        For i = 0 To ListBox2.Items.Count - 1
            ' Every item gets a trailing "|", matching the parse in Load so the list round-trips.
            ' An empty list saves an empty string.
            s = s & ListBox2.Items.Item(i) & "|"
        Next
        save_default(sSource, s)
    End Sub

    Private Sub txtEntry_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEntry.KeyDown
        Dim x As Integer
        Dim bFound As Boolean

        ' This check comes before the Enter test, so any key pressed with no category selected
        ' shows the message.
        If ListBox2.SelectedItem = "" Then
            MsgBox("You must first select a category")
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            bFound = False
            If txtEntry.Text <> "" Then
                For x = 0 To ListBox3.Items.Count - 1
                    If ListBox3.Items.Item(x) = txtEntry.Text Then
                        bFound = True
                        Exit For
                    End If
                Next
                If Not bFound Then
                    ListBox3.Items.Add(txtEntry.Text)
                    save_entries()
                    If bFIStudent Then
                        add_to_audit(Format(Today, "dd/MM/yyyy").ToString, Format(Now, "hh:mm").ToString, sUsername, lStudentpassed.ToString, "Added " & txtEntry.Text & " to " & ListBox2.SelectedItem & " under " & sHead)
                    End If
                    txtEntry.Text = ""
                End If
                txtEntry.Text = ""
                txtEntry.Focus()
            End If
        End If
    End Sub

    Private Sub save_entries()
        Dim s As String
        Dim i As Integer
        s = ""
        For i = 0 To ListBox3.Items.Count - 1
            s = s & ListBox3.Items.Item(i) & "|"
        Next
        ' The key uses the current category selection, so this must run only while ListBox3 holds
        ' that category's entries.
        save_default(sSource & " " & ListBox2.SelectedItem, s)
    End Sub

    Private Sub ListBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox2.MouseDown
        Dim i As Integer
        Dim iRspsn As Integer
        Dim sRemoved As String

        i = CInt(ListBox2.TopIndex + Int(e.Y / ListBox2.ItemHeight))
        If i > ListBox2.Items.Count - 1 Then Exit Sub
        If e.Button = MouseButtons.Right Then
            If bFIStudent Then Exit Sub
            iRspsn = MsgBox("Do you wish to remove " & ListBox2.Items.Item(i) & " from the list of categories?", MsgBoxStyle.YesNo)
            If iRspsn = vbYes Then
                sRemoved = CStr(ListBox2.Items.Item(i))
                ListBox2.Items.RemoveAt(i)
                save_categories()
                ' The removed category's entries are overwritten with a single space rather than
                ' left behind. If the same name is added again, ListBox2_Click finds no "|" in " "
                ' and shows an empty list.
                save_default(sSource & " " & sRemoved, " ")
            End If
        End If
    End Sub

    Private Sub ListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDown
        Dim i As Integer
        Dim iRspsn As Integer

        i = CInt(ListBox1.TopIndex + Int(e.Y / ListBox1.ItemHeight))
        If i > ListBox1.Items.Count - 1 Then Exit Sub
        ' Removing a chosen entry is allowed in student mode too, because it only changes the
        ' in-form selection and saves nothing.
        If e.Button = MouseButtons.Right Then
            iRspsn = MsgBox("Do you wish to remove " & ListBox1.Items.Item(i) & " from the list?", MsgBoxStyle.YesNo)
            If iRspsn = vbYes Then
                ListBox1.Items.RemoveAt(i)
            End If
        End If
    End Sub

    Private Sub txtcategory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcategory.TextChanged

    End Sub

    Private Sub txtEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEntry.TextChanged

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Routing selection changes through the click handler makes keyboard navigation reload the
        ' entries as well.
        ListBox2_Click(sender, e)
    End Sub
End Class
