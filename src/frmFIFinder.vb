Partial Public Class frmFIFinder
    Inherits System.Windows.Forms.Form

    Friend WithEvents C1PrintDocument1 As C1.C1PrintDocument.C1PrintDocument
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents optlogicor As System.Windows.Forms.RadioButton
    Friend WithEvents optLogicand As System.Windows.Forms.RadioButton
    Friend WithEvents txtLook2 As System.Windows.Forms.TextBox
    Friend WithEvents txtlook1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstAreas As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstYears As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chk13 As System.Windows.Forms.CheckBox
    Friend WithEvents chk12 As System.Windows.Forms.CheckBox
    Friend WithEvents chk11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grdFound As FlexCell.Grid
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents chk14 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkOther As System.Windows.Forms.CheckBox
    Friend WithEvents chkAsian As System.Windows.Forms.CheckBox
    Friend WithEvents chkPasifika As System.Windows.Forms.CheckBox
    Friend WithEvents chkMaori As System.Windows.Forms.CheckBox
    Friend WithEvents chkEuropean As System.Windows.Forms.CheckBox
    Friend WithEvents chkFemales As System.Windows.Forms.CheckBox
    Friend WithEvents chkMales As System.Windows.Forms.CheckBox

    Private Sub frmFIFinder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Me.lstYears
            ' Years are added in ascending order, so index n holds Year n+7; index 3 is Year 10.
            .Items.Add("Year 7")
            .Items.Add("Year 8")
            .Items.Add("Year 9")
            .Items.Add("Year 10")
            .Items.Add("Year 11")
            .Items.Add("Year 12")
            .Items.Add("Year 13")
            .Items.Add("Year 14")
        End With
        'area listbox
        With Me.lstAreas
            ' There are fourteen areas, from index 0 (Interests) to index 13 (General notes).
            .Items.Add("Interests")
            .Items.Add("Skills")
            .Items.Add("Favourite Subjects")
            .Items.Add("Best Subjects")
            .Items.Add("Qualities and Strengths")
            .Items.Add("Values")
            .Items.Add("Achievements")
            .Items.Add("Goals")
            .Items.Add("Ideas")
            .Items.Add("Planned Destination")
            .Items.Add("Destination (Actual)")
            .Items.Add("Event attended")
            .Items.Add("Possible subjects")
            .Items.Add("General notes")

        End With
        ' The grid is set up after both lists are filled, during Load, before the form is first
        ' shown.
        setup_grdfound()
    End Sub

    Private Sub setup_grdfound()
        'setup the grid
        With Me.grdFound

            'more than 2 columns for scroll arrows
            .Cols = 7
            ' The whole grid is cleared before the header row is rewritten, so no earlier text or
            ' formatting is left in any cell.
            .Range(0, 0, .Rows - 1, .Cols - 1).ClearAll()
            ' Column 0 has zero width, so the record ID stays in each row without being shown.
            .Column(0).Width = 0           'recordid
            ' The visible columns 1 to 5 add up to 140+40+260+100+100 = 640 pixels.
            .Column(1).Width = 140
            .Column(2).Width = 40
            .Column(3).Width = 260
            .Column(4).Width = 100
            .Column(5).Width = 100
            ' Column 6 has zero width, like column 0, so the actual detail stays in the grid
            ' without being shown.
            .Column(6).Width = 0

            ' Row 0 holds the headings, so result rows start at row 1.
            .Cell(0, 0).Text = "Record ID"
            .Cell(0, 1).Text = "Student"
            .Cell(0, 2).Text = "Year"
            .Cell(0, 3).Text = "Detail Found"
            .Cell(0, 4).Text = "Cell Phone"
            .Cell(0, 5).Text = "Email Address"
            .Cell(0, 6).Text = "Actual detail"
            ' GrowOnly lets the grid grow to fit its contents but never shrink below its designed
            ' size.
            Me.grdFound.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowOnly
        End With
    End Sub
End Class
