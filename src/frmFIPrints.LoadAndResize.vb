' Sets up the report form: on load it fills two list boxes with report names and sets both date
' pickers to today, and on resize it places the form at the top-left of the main form and sizes it
' from the main form's dimensions. A separate routine builds a sample preview with inline text and
' a 3x3 table, and sets cpdactive to true between StartDoc and EndDoc. load_users fills the
' advisor combo from the Users table, and the two date routines warn when the start date is later
' than the end date.
Imports C1.C1PrintDocument

Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    Private d As Boolean

    Private Sub frmFIPrints_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel6.Height = 23
        TabControl1.SelectedIndex = 0
        GroupBox5.Left = 26
        GroupBox5.Top = 200
        With lstAnalyses
            .Items.Clear()
            .Items.Add("Student interests / skills etc")
            .Items.Add("Student events attended")
            .Items.Add("Student Literacy / Numeracy")
            .Items.Add("Staff/student appointments")
        End With
        ' Both pickers start on today, a zero-day range that passes the order check below.
        dtp1.Value = System.DateTime.Today
        dtp2.Value = System.DateTime.Today
        With lstLists
            .Items.Clear()
            .Items.Add("List of student entry codes/passwords")
            .Items.Add("List of Literacy/Numeracy details")
            .Items.Add("List of Destinations")
            .Items.Add("List of staff/student appointments")
        End With
    End Sub
    Private Sub c1pp1_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        cpp1.C1PreviewNavigationBar.Visible = False
        Dim tabl As New RenderTable(cpd1)

        With cpd1
            .StartDoc()
            cpdactive = True
            .RenderInlineText("Hi it seems to work" & vbCrLf)
            .RenderInlineText("Here is some more", New Font("Times New Roman", 16, FontStyle.Bold), Color.Chocolate)
            tabl.Columns.AddSome(3)
            tabl.Body.Rows.AddSome(1)
            tabl.Body.Rows.AddSome(1)
            tabl.Body.Rows.AddSome(1)
            ' Indices are zero-based, so Cell(1, 1) is the centre cell of the three rows and three
            ' columns added above.
            tabl.Body.Cell(1, 1).StyleTableCell.BackColor = Color.AliceBlue
            tabl.Body.Rows(0).HeightStr = "6cm"
            tabl.Columns(0).WidthStr = "6cm"
            tabl.Columns(1).WidthStr = "6cm"
            tabl.Body.Rows(1).HeightStr = "6cm"
            tabl.Columns(2).WidthStr = "6cm"
            tabl.Body.Rows(2).HeightStr = "6cm"
            tabl.Body.Cell(1, 1).RenderText.Text = "Yellow"
            ' The table must be rendered before EndDoc closes the document.
            Call cpd1.RenderBlock(tabl)
            .EndDoc()
            cpdactive = False
        End With
    End Sub
    Private Sub frmFIPrints_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A maximized MDI child already fills the main form; resizing it again loops on Mono.
        If Me.WindowState <> FormWindowState.Maximized Then
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmFIMain.Width - 10
        ' Height leaves room for the main form's panel, menu and a 40-pixel margin, so an
        ' 800-pixel main form with a 100 panel and a 24 menu gives 636.
        Me.Height = frmFIMain.Height - frmFIMain.Panel1.Height - frmFIMain.MenuStrip1.Height - 40
        End If
        ' These run in every window state, including maximized.
        SplitContainer1.SplitterDistance = 136
        Panel13.Height = 33
    End Sub
    Private Sub load_users()
        cmbUsers.Items.Clear()
        cmbUsers.Items.Add("All advisors")
        Dim wda As New WDABase
        wda.OpenConnection()
        Try
        wda.SQL = "Select * from [Users]"
        wda.InitialiseCommand()
        wda.InitialiseDataAdapter()
        Dim dt As New DataTable
        wda.FillDataTable(dt)
        If dt.Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ' Column 4 is taken by position because the query selects every column.
                cmbUsers.Items.Add(dt.Rows(i).Item(4))
            Next
        End If
        Finally
        ' Finally closes the connection even if the fill throws.
        wda.CloseConnection()
        wda.Dispose()
        End Try
        cmbUsers.Text = "All advisors"
    End Sub

    Private Sub dtp2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dta As Date = dtp1.Value
        Dim dtb As Date = dtp2.Value
        ' DateDiff counts days from dtp1 to dtp2, so a start date of the 10th and an end date of
        ' the 8th gives -2 and triggers the warning, though neither value is reset.
        If DateDiff("d", dta, dtb) < 0 Then
            MsgBox("Invalid choice (Dates the wrong way round)" & vbCr & _
            "Please reselect")
        End If
    End Sub

    Private Sub dtp1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dta As Date = dtp1.Value
        Dim dtb As Date = dtp2.Value
        If DateDiff("d", dta, dtb) < 0 Then
            MsgBox("Invalid choice (Dates the wrong way round)" & vbCr & _
            "Please reselect")
        End If
    End Sub

End Class
