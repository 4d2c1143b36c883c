' Lets the user pick two Access databases from the database folder and list their students side by
' side, and sets up which update buttons and lists are shown on load. The archives button fills
' both combo boxes with the main fi.mdb and any archive files. Choosing a name in either combo
' clears that side's grid, creates the file from fibase.mdb if it is missing, and loads its
' Students table into the grid. Both sides write the same shared sMainfile and MUSAC connection,
' command and adapter variables, so each load overwrites what the last one left. Clicking a grid
' row flips an on/off image in column 1, and the checkbox handlers pass each group of boxes to one
' of four show_selected_years routines.
Imports System.io
Partial Public Class frmFIUtils
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdArchives As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents tabUtils As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grdDbase2 As FlexCell.Grid
    Friend WithEvents cmbDBase2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDBase1 As System.Windows.Forms.ComboBox
    Friend WithEvents grdDbase1 As FlexCell.Grid
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdNZQA As System.Windows.Forms.Button
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents cmdCompactRepair As System.Windows.Forms.Button
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents cmdTelriza As System.Windows.Forms.Button

    ''' <summary>
    ''' Upper limit on email addresses, read from the stored defaults on load. Val returns 0 for
    ''' empty or non-numeric text, so a missing setting and a stored 0 both fall back to 50.
    ''' </summary>
    Dim iEmailmax As Integer

    Private Sub frmFIUtilities_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox2.Height = 16
        ' Starts on page 4. The 1-pixel item height shrinks the tab strip, so pages are switched
        ' from code, as cmdArchives_Click does by setting SelectedIndex to 0.
        tabUtils.SelectedIndex = 4
        tabUtils.ItemSize = New System.Drawing.Size(90, 1)

        iEmailmax = Val(get_default("Maximum email addresses"))
        If iEmailmax = 0 Then
            iEmailmax = 50
        End If

        ' Everything is hidden first and then shown again for each external system that is
        ' configured. cmdUpdates appears if any one of the three checks below passes.
        cmdUpdates.Visible = False
        cmdNZQA.Visible = False
        lst1.Visible = False

        cmdStar.Visible = False
        lstStar.Visible = False


        cmdGateway.Visible = False
        lstGateway.Visible = False

        ' An empty path and the sentinel text "Not using Star" both count as not configured; only
        ' a real path shows the Star controls.
        If sStarPath <> "" And sStarPath <> "Not using Star" Then
            cmdUpdates.Visible = True
            cmdStar.Visible = True
            lstStar.Visible = True

        End If

        If sGatewayPath <> "" And sGatewayPath <> "Not using Gateway" Then
            cmdUpdates.Visible = True
            cmdGateway.Visible = True
            lstGateway.Visible = True
        End If

        ' bKamar wins over the MUSAC path: the path is tested only when bKamar is False. Both
        ' branches show the same three controls.
        If bKamar Then
            cmdUpdates.Visible = True
            cmdNZQA.Visible = True
            lst1.Visible = True

        ElseIf sCMPath <> "" And sCMPath <> "Not using MUSAC" And sCMPath <> "Neither" Then
            cmdUpdates.Visible = True
            cmdNZQA.Visible = True
            lst1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Keeps the child form pinned to the top-left of the main form and sized to it, less the
    ''' height of the main form's Panel1. Setting Width and Height here raises Resize again, and
    ''' that second pass assigns the same values.
    ''' </summary>
    Private Sub frmFIUtilities(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A maximized MDI child already fills the main form; resizing it again loops on Mono.
        If Me.WindowState = FormWindowState.Maximized Then Exit Sub

        Me.Left = 0
        Me.Top = 0
        Me.Width = frmFIMain.Width
        Me.Height = frmFIMain.Height - frmFIMain.Panel1.Height

    End Sub

    Private Sub colour_update()
        ' Applies the chosen colours to the form and both tab pages. Only TabPage2 gets the fore
        ' colour.
        Me.BackColor = lchosenbackcolour
        TabPage1.BackColor = lchosenbackcolour
        TabPage1.BackColor = lchosenbackcolour
        TabPage2.BackColor = lchosenbackcolour
        TabPage2.ForeColor = lchosenforecolour
    End Sub

    
    Private Sub cmdArchives_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArchives.Click
        clear_buttons()
        ' clear_buttons runs first, so only this button is left highlighted.
        cmdArchives.ForeColor = Color.White
        cmdArchives.BackColor = Color.FromArgb(255, 0, 105, 255)

        Dim sFilename As String
        Dim bTodayExists As Boolean = False
        ' The archive expected to exist is the one for the previous year. If the current year is
        ' Y, iIndex is Y - 1 and the placeholder name is "fiarchive" & (Y - 1) & ".mdb".
        Dim iIndex As Integer = Val(Year(Now)) - 1

        ' Only files matching fi*.mdb in the database folder are offered.
        cmbDBase1.Items.Clear() : cmbDBase2.Items.Clear()
        ' Dir with a pattern returns the first matching file name only, with no folder. Each later
        ' Dir() call with no arguments returns the next match, and the loop stops when it returns
        ' "".
        sFilename = Dir(sDbasepath & "\fi*.mdb")
        Do Until sFilename = ""

            ' fibase.mdb is the blank template that display_left and display_right copy when a
            ' chosen file is missing, so it is never offered as a choice.
            If sFilename = "fibase.mdb" Then

            ElseIf sFilename = "fi.mdb" Then
                ' This exact label is matched again in display_left and display_right to map back
                ' to fi.mdb, so all three strings must stay identical.
                sFilename = "fi.mdb (The main dabase)"
                cmbDBase1.Items.Add(sFilename)
                cmbDBase2.Items.Add(sFilename)
            Else
                ' Other fi*.mdb files whose names lack "archive" are skipped. Any listed archive
                ' whose name contains the previous year's digits counts as already present.
                If InStr(sFilename, "archive") > 0 Then
                    cmbDBase1.Items.Add(sFilename)
                    cmbDBase2.Items.Add(sFilename)
                    If InStr(sFilename, iIndex.ToString) > 0 Then
                        bTodayExists = True
                    End If
                End If
            End If

            sFilename = Dir()
        Loop

        ' When no archive for last year is found, its name is still offered. Selecting it makes
        ' display_left or display_right create the file from fibase.mdb.
        If bTodayExists = False Then
            cmbDBase1.Items.Add("fiarchive" & iIndex.ToString & ".mdb")
            cmbDBase2.Items.Add("fiarchive" & iIndex.ToString & ".mdb")
        End If

        ' Both grids are reset to just the header row, so data from an earlier selection is not
        ' shown against the new lists.
        setup_grdDbase1()
        setup_grdDbase2()

        tabUtils.SelectedIndex = 0

    End Sub

    Private Sub cmbDBase1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDBase1.TextChanged
        ' TextChanged fires on every change of the text, including typed characters, and each
        ' change reloads the whole left grid.
        display_left()
    End Sub


    Private Sub cmbDBase2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDBase2.TextChanged
        display_right()
    End Sub

    ''' <summary>
    ''' Loads the Students table of the database chosen in cmbDBase1 into grdDbase1. It leaves
    ''' sMainfile pointing at that file.
    ''' </summary>
    Private Sub display_left()

        Dim MUSACDataTable As DataTable
        Dim iloop As Integer

        ' Both sides may not show the same file. The check runs before the grid is cleared, so on
        ' refusal the left grid keeps its old rows. Two empty combo texts also count as equal
        ' here.
        If cmbDBase1.Text = cmbDBase2.Text Then
            MsgBox("You've already selected this database for the other side")
            Exit Sub
        End If

        setup_grdDbase1()

        If cmbDBase1.Text = "fi.mdb (The main dabase)" Then
            sMainfile = sDbasepath & "\fi.mdb"
        Else
            sMainfile = sDbasepath & "\" & cmbDBase1.Text
        End If
        ' A file that does not exist yet, such as a newly offered archive, is made by copying
        ' fibase.mdb. The template must be in the folder, or FileCopy throws.
        If Dir(sMainfile) = "" Then
            FileCopy(sDbasepath & "\fibase.mdb", sMainfile)
        End If
        ' Runs after the copy, so a freshly created file is checked the same way as an existing
        ' one.
        test_structure(sMainfile)

        ' The connection is never opened here. DataAdapter.Fill opens a closed connection itself
        ' and closes it again when done.
        MUSACConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

        ' Column order matters: index 0 Id goes to hidden grid column 0, 1 and 2 are joined into
        ' column 2, 3 Yearlevel goes to column 3, and 4 SMS Number goes to hidden column 4.
        sMUSACSQL = "SELECT [Id], [Family name], [First names], [Yearlevel], [SMS Number] from [Students] ORDER BY [Family name], [First names]"

        Try
            MUSACCommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, MUSACConnection)
            MUSACCommand.CommandType = CommandType.Text

        Catch MUSACExcep As System.Data.OleDb.OleDbException
            ' The OleDbException is rethrown as a plain System.Exception with the same message and
            ' inner exception, so callers cannot catch it by its OleDb type.
            Throw New System.Exception(MUSACExcep.Message, MUSACExcep.InnerException)
        End Try

        Try
            ' Create data adapter for running the Select command.
            MUSACDataAdapter = New System.Data.OleDb.OleDbDataAdapter
            MUSACDataAdapter.SelectCommand = MUSACCommand
        Catch MUSACExcep As System.Data.OleDb.OleDbException
            Throw New System.Exception(MUSACExcep.Message, MUSACExcep.InnerException)
        End Try

        MUSACDataTable = New DataTable

        MUSACDataAdapter.Fill(MUSACDataTable)

        If MUSACDataTable.Rows.Count > 0 Then

            ' Grid row 0 is the header, so table row i goes to grid row i + 1. With 3 students,
            ' Rows is set to 4 and the data fills rows 1 to 3.
            grdDbase1.Rows = MUSACDataTable.Rows.Count + 1
            For iloop = 0 To MUSACDataTable.Rows.Count - 1
                grdDbase1.Cell(iloop + 1, 0).Text = MUSACDataTable.Rows(iloop).Item(0).ToString
                ' The student is shown as "Family name, First names" in the Students column.
                grdDbase1.Cell(iloop + 1, 2).Text = "" & MUSACDataTable.Rows(iloop).Item(1) & ", " & MUSACDataTable.Rows(iloop).Item(2)
                grdDbase1.Cell(iloop + 1, 3).Text = "" & MUSACDataTable.Rows(iloop).Item(3)
                grdDbase1.Cell(iloop + 1, 4).Text = "" & MUSACDataTable.Rows(iloop).Item(4).ToString

            Next
            ' The grid is sorted again on the combined name text, on top of the SQL ORDER BY.
            grdDbase1.Column(2).Sort(FlexCell.SortEnum.Ascending)
            MUSACDataAdapter.Dispose()
            MUSACCommand.Dispose()

        End If
        ' The shared connection is closed and disposed on every load, whether or not any rows came
        ' back. The next load assigns a new one.
        MUSACConnection.Close()
        MUSACConnection.Dispose()

    End Sub

    ''' <summary>
    ''' Mirror of display_left for cmbDBase2 and grdDbase2, with the same duplicate check, template
    ''' copy and column mapping. It also overwrites the shared sMainfile and connection variables.
    ''' </summary>
    Private Sub display_right()

        Dim MUSACDataTable As DataTable
        Dim iloop As Integer

        If cmbDBase1.Text = cmbDBase2.Text Then
            MsgBox("You've already selected this database for the other side")
            Exit Sub
        End If

        setup_grdDbase2()

        If cmbDBase2.Text = "fi.mdb (The main dabase)" Then
            sMainfile = sDbasepath & "\fi.mdb"
        Else
            sMainfile = sDbasepath & "\" & cmbDBase2.Text
        End If
        If Dir(sMainfile) = "" Then
            FileCopy(sDbasepath & "\fibase.mdb", sMainfile)
        End If
        test_structure(sMainfile)

        MUSACConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sMainfile & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

        sMUSACSQL = "SELECT [Id], [Family name], [First names], [Yearlevel], [SMS Number] from [Students] ORDER BY [Family name], [First names]"

        Try
            MUSACCommand = New System.Data.OleDb.OleDbCommand(sMUSACSQL, MUSACConnection)
            MUSACCommand.CommandType = CommandType.Text

        Catch MUSACExcep As System.Data.OleDb.OleDbException
            Throw New System.Exception(MUSACExcep.Message, MUSACExcep.InnerException)
        End Try

        Try
            ' Create data adapter for running the Select command.
            MUSACDataAdapter = New System.Data.OleDb.OleDbDataAdapter
            MUSACDataAdapter.SelectCommand = MUSACCommand
        Catch MUSACExcep As System.Data.OleDb.OleDbException
            Throw New System.Exception(MUSACExcep.Message, MUSACExcep.InnerException)
        End Try

        MUSACDataTable = New DataTable

        MUSACDataAdapter.Fill(MUSACDataTable)

        If MUSACDataTable.Rows.Count > 0 Then

            grdDbase2.Rows = MUSACDataTable.Rows.Count + 1
            For iloop = 0 To MUSACDataTable.Rows.Count - 1
                grdDbase2.Cell(iloop + 1, 0).Text = MUSACDataTable.Rows(iloop).Item(0).ToString
                grdDbase2.Cell(iloop + 1, 2).Text = "" & MUSACDataTable.Rows(iloop).Item(1) & ", " & MUSACDataTable.Rows(iloop).Item(2)
                grdDbase2.Cell(iloop + 1, 3).Text = "" & MUSACDataTable.Rows(iloop).Item(3)
                grdDbase2.Cell(iloop + 1, 4).Text = "" & MUSACDataTable.Rows(iloop).Item(4).ToString

            Next
            grdDbase2.Column(2).Sort(FlexCell.SortEnum.Ascending)
            MUSACDataAdapter.Dispose()
            MUSACCommand.Dispose()

        End If
        MUSACConnection.Close()
        MUSACConnection.Dispose()

    End Sub

    Private Sub setup_grdDbase1()

        With grdDbase1
            ' Clears the old contents over the current size before the grid is reshaped.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' Five columns: 0 and 4 are zero-width and hold Id and SMS Number, 1 holds the toggle
            ' image, 2 the name and 3 the year level. The load routines and click handlers rely on
            ' these indexes.
            .Cols = 5
            .Column(0).Width = 0
            .Column(1).Width = 20
            .Column(2).Width = 220
            .Column(3).Width = 60
            .Column(4).Width = 0
            .Cell(0, 2).Text = "Students"
            .Cell(0, 3).Text = "Year"
            ' Cutting back to one row leaves only the header, ready for the load routine to set
            ' the real row count.
            .Rows = 1
            .ExtendLastCol = False
            .Images.Add(PictureBox4.Image, "Button On")
            .Images.Add(PictureBox3.Image, "Button Off")
            .DisplayFocusRect = False
        End With

    End Sub

    ''' <summary>
    ''' Same layout as setup_grdDbase1. The two must stay in step, because display_right and
    ''' grdDbase2_Click use the same column indexes.
    ''' </summary>
    Private Sub setup_grdDbase2()

        With grdDbase2
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            .Cols = 5
            .Column(0).Width = 0
            .Column(1).Width = 20
            .Column(2).Width = 220
            .Column(3).Width = 60
            .Column(4).Width = 0
            .Cell(0, 2).Text = "Students"
            .Cell(0, 3).Text = "Year"
            .Rows = 1
            .ExtendLastCol = False
            .Images.Add(PictureBox4.Image, "Button On")
            .Images.Add(PictureBox3.Image, "Button Off")
            .DisplayFocusRect = False
        End With

    End Sub

    Private Sub grdDbase1_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdDbase1.Click


        ' MouseRow is -1 when the click is not on a row. The header row 0 passes the check, so it
        ' toggles too.
        Dim iRow As Integer = grdDbase1.MouseRow

        If iRow > -1 Then
            ' Freshly loaded rows have no image, so their ImageKey is not "Button On" and the
            ' first click sets "Button On". After that, each click flips between the two keys
            ' added in setup_grdDbase1.
            If grdDbase1.Cell(iRow, 1).ImageKey = "Button On" Then
                grdDbase1.Cell(iRow, 1).SetImage("Button Off")
            Else
                grdDbase1.Cell(iRow, 1).SetImage("Button On")
            End If
        End If

    End Sub

    Private Sub grdDbase2_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles grdDbase2.Click

        ' Same toggle as grdDbase1_Click, applied to column 1 of the right grid.
        Dim iRow As Integer = grdDbase2.MouseRow

        If iRow > -1 Then
            If grdDbase2.Cell(iRow, 1).ImageKey = "Button On" Then
                grdDbase2.Cell(iRow, 1).SetImage("Button Off")
            Else
                grdDbase2.Cell(iRow, 1).SetImage("Button On")
            End If
        End If
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Checkboxes are grouped by routine: 1 to 7 and 23 call show_selected_years1, 8 to 14 and
        ' 32 call show_selected_years2, 15 to 22 call show_selected_years3, and 24 to 31 call
        ' show_selected_years4. Any change in a group reruns that group's routine.
        show_selected_years1()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        show_selected_years1()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        show_selected_years1()
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        show_selected_years1()
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        show_selected_years1()
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        show_selected_years1()
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        show_selected_years1()
    End Sub

    Private Sub CheckBox23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox23.CheckedChanged
        show_selected_years1()
    End Sub

    'use two
    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ' Checking or clearing any box in this group reruns show_selected_years2 for the whole
        ' group, not just the box that changed.
        show_selected_years2()
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        show_selected_years2()
    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        show_selected_years2()
    End Sub

    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        show_selected_years2()
    End Sub

    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        show_selected_years2()
    End Sub

    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        show_selected_years2()
    End Sub

    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        show_selected_years2()
    End Sub

    Private Sub CheckBox32_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox32.CheckedChanged
        show_selected_years2()
    End Sub

    'use three
    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        show_selected_years3()
    End Sub

    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged
        show_selected_years3()
    End Sub

    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        show_selected_years3()
    End Sub

    Private Sub CheckBox18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckedChanged
        show_selected_years3()
    End Sub

    Private Sub CheckBox19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox19.CheckedChanged
        show_selected_years3()
    End Sub

    Private Sub CheckBox20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox20.CheckedChanged
        show_selected_years3()
    End Sub

    Private Sub CheckBox21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox21.CheckedChanged
        show_selected_years3()
    End Sub

    Private Sub CheckBox22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckedChanged
        show_selected_years3()
    End Sub

    'use four
    Private Sub CheckBox24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox24.CheckedChanged
        ' CheckBox24 to CheckBox31 all route here, so adding a box to this group needs only a
        ' handler that calls show_selected_years4.
        show_selected_years4()
    End Sub

    Private Sub CheckBox25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox25.CheckedChanged
        show_selected_years4()
    End Sub

    Private Sub CheckBox26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox26.CheckedChanged
        show_selected_years4()
    End Sub

    Private Sub CheckBox27_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox27.CheckedChanged
        show_selected_years4()
    End Sub

    Private Sub CheckBox28_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox28.CheckedChanged
        show_selected_years4()
    End Sub

    Private Sub CheckBox29_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox29.CheckedChanged
        show_selected_years4()
    End Sub

    Private Sub CheckBox30_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox30.CheckedChanged
        show_selected_years4()
    End Sub

    Private Sub CheckBox31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox31.CheckedChanged
        show_selected_years4()
    End Sub

End Class
