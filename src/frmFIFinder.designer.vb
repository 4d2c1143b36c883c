<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFIFinder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIFinder))
        Me.C1PrintDocument1 = New C1.C1PrintDocument.C1PrintDocument
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chk14 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chk13 = New System.Windows.Forms.CheckBox
        Me.chk12 = New System.Windows.Forms.CheckBox
        Me.chk11 = New System.Windows.Forms.CheckBox
        Me.chk10 = New System.Windows.Forms.CheckBox
        Me.chk9 = New System.Windows.Forms.CheckBox
        Me.chk8 = New System.Windows.Forms.CheckBox
        Me.chk7 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.optlogicor = New System.Windows.Forms.RadioButton
        Me.optLogicand = New System.Windows.Forms.RadioButton
        Me.txtLook2 = New System.Windows.Forms.TextBox
        Me.txtlook1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstAreas = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstYears = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.grdFound = New FlexCell.Grid
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkMales = New System.Windows.Forms.CheckBox
        Me.chkFemales = New System.Windows.Forms.CheckBox
        Me.chkEuropean = New System.Windows.Forms.CheckBox
        Me.chkMaori = New System.Windows.Forms.CheckBox
        Me.chkPasifika = New System.Windows.Forms.CheckBox
        Me.chkAsian = New System.Windows.Forms.CheckBox
        Me.chkOther = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1PrintDocument1
        '
        Me.C1PrintDocument1.C1DPageSettings = "color:True;landscape:False;margins:100,100,100,100;papersize:827,1169,QQA0ACAAMgAx" & _
            "ADAAIAB4ACAAMgA5ADcAIABtAG0A"
        Me.C1PrintDocument1.ColumnSpacingStr = "0.5in"
        Me.C1PrintDocument1.ColumnSpacingUnit.DefaultType = True
        Me.C1PrintDocument1.ColumnSpacingUnit.UnitValue = "0.5in"
        Me.C1PrintDocument1.DefaultUnit = CType(3, C1.C1PrintDocument.UnitTypeEnum)
        Me.C1PrintDocument1.DocumentName = ""
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(982, 588)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkOther)
        Me.Panel1.Controls.Add(Me.chkAsian)
        Me.Panel1.Controls.Add(Me.chkPasifika)
        Me.Panel1.Controls.Add(Me.chkMaori)
        Me.Panel1.Controls.Add(Me.chkEuropean)
        Me.Panel1.Controls.Add(Me.chkFemales)
        Me.Panel1.Controls.Add(Me.chkMales)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.chk14)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.chk13)
        Me.Panel1.Controls.Add(Me.chk12)
        Me.Panel1.Controls.Add(Me.chk11)
        Me.Panel1.Controls.Add(Me.chk10)
        Me.Panel1.Controls.Add(Me.chk9)
        Me.Panel1.Controls.Add(Me.chk8)
        Me.Panel1.Controls.Add(Me.chk7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.optlogicor)
        Me.Panel1.Controls.Add(Me.optLogicand)
        Me.Panel1.Controls.Add(Me.txtLook2)
        Me.Panel1.Controls.Add(Me.txtlook1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lstAreas)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lstYears)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(347, 582)
        Me.Panel1.TabIndex = 0
        '
        'chk14
        '
        Me.chk14.AutoSize = True
        Me.chk14.Checked = True
        Me.chk14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk14.Location = New System.Drawing.Point(226, 92)
        Me.chk14.Name = "chk14"
        Me.chk14.Size = New System.Drawing.Size(48, 17)
        Me.chk14.TabIndex = 23
        Me.chk14.Text = "Yr14"
        Me.chk14.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(174, 399)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(131, 26)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "You can select more than " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "one area"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 386)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 39)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Not required for :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       Events attended" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       G" & _
            "eneral Notes"
        '
        'chk13
        '
        Me.chk13.AutoSize = True
        Me.chk13.Checked = True
        Me.chk13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk13.Location = New System.Drawing.Point(160, 92)
        Me.chk13.Name = "chk13"
        Me.chk13.Size = New System.Drawing.Size(48, 17)
        Me.chk13.TabIndex = 20
        Me.chk13.Text = "Yr13"
        Me.chk13.UseVisualStyleBackColor = True
        '
        'chk12
        '
        Me.chk12.AutoSize = True
        Me.chk12.Checked = True
        Me.chk12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk12.Location = New System.Drawing.Point(93, 92)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(48, 17)
        Me.chk12.TabIndex = 19
        Me.chk12.Text = "Yr12"
        Me.chk12.UseVisualStyleBackColor = True
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.Checked = True
        Me.chk11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk11.Location = New System.Drawing.Point(28, 92)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(48, 17)
        Me.chk11.TabIndex = 18
        Me.chk11.Text = "Yr11"
        Me.chk11.UseVisualStyleBackColor = True
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.Checked = True
        Me.chk10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk10.Location = New System.Drawing.Point(226, 69)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(48, 17)
        Me.chk10.TabIndex = 17
        Me.chk10.Text = "Yr10"
        Me.chk10.UseVisualStyleBackColor = True
        '
        'chk9
        '
        Me.chk9.AutoSize = True
        Me.chk9.Checked = True
        Me.chk9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk9.Location = New System.Drawing.Point(160, 69)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(42, 17)
        Me.chk9.TabIndex = 16
        Me.chk9.Text = "Yr9"
        Me.chk9.UseVisualStyleBackColor = True
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.Location = New System.Drawing.Point(93, 69)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(42, 17)
        Me.chk8.TabIndex = 15
        Me.chk8.Text = "Yr8"
        Me.chk8.UseVisualStyleBackColor = True
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.Location = New System.Drawing.Point(28, 69)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(42, 17)
        Me.chk7.TabIndex = 14
        Me.chk7.Text = "Yr7"
        Me.chk7.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "1.  are currently in year(s)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 505)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(273, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "(You don't HAVE to specify a second entry to search for)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(224, 529)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 27)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Search"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'optlogicor
        '
        Me.optlogicor.AutoSize = True
        Me.optlogicor.Checked = True
        Me.optlogicor.Location = New System.Drawing.Point(101, 473)
        Me.optlogicor.Name = "optlogicor"
        Me.optlogicor.Size = New System.Drawing.Size(36, 17)
        Me.optlogicor.TabIndex = 9
        Me.optlogicor.TabStop = True
        Me.optlogicor.Text = "Or"
        Me.optlogicor.UseVisualStyleBackColor = True
        '
        'optLogicand
        '
        Me.optLogicand.AutoSize = True
        Me.optLogicand.Location = New System.Drawing.Point(41, 472)
        Me.optLogicand.Name = "optLogicand"
        Me.optLogicand.Size = New System.Drawing.Size(44, 17)
        Me.optLogicand.TabIndex = 8
        Me.optLogicand.TabStop = True
        Me.optLogicand.Text = "And"
        Me.optLogicand.UseVisualStyleBackColor = True
        '
        'txtLook2
        '
        Me.txtLook2.Location = New System.Drawing.Point(178, 472)
        Me.txtLook2.Name = "txtLook2"
        Me.txtLook2.Size = New System.Drawing.Size(118, 20)
        Me.txtLook2.TabIndex = 7
        '
        'txtlook1
        '
        Me.txtlook1.Location = New System.Drawing.Point(178, 443)
        Me.txtlook1.Name = "txtlook1"
        Me.txtlook1.Size = New System.Drawing.Size(118, 20)
        Me.txtlook1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(25, 443)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "6.  the following entry(s) :"
        '
        'lstAreas
        '
        Me.lstAreas.FormattingEnabled = True
        Me.lstAreas.Location = New System.Drawing.Point(178, 228)
        Me.lstAreas.Name = "lstAreas"
        Me.lstAreas.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstAreas.Size = New System.Drawing.Size(118, 160)
        Me.lstAreas.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(174, 204)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "5.  in the selected areas :"
        '
        'lstYears
        '
        Me.lstYears.FormattingEnabled = True
        Me.lstYears.Location = New System.Drawing.Point(28, 228)
        Me.lstYears.Name = "lstYears"
        Me.lstYears.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstYears.Size = New System.Drawing.Size(123, 147)
        Me.lstYears.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 204)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "4.  who recorded in year(s)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(242, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Use this screen to find students who :"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(356, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(623, 582)
        Me.Panel2.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(623, 500)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 403)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(617, 94)
        Me.Panel3.TabIndex = 1
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(354, 17)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(183, 23)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Email this list to someone else"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(175, 17)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(173, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Send an email to these students"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(15, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(154, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Print a list of these students"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.grdFound)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(617, 394)
        Me.Panel4.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(229, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(185, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Click on a 'Detail' to view the full entry"
        '
        'grdFound
        '
        Me.grdFound.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdFound.CheckedImage = CType(resources.GetObject("grdFound.CheckedImage"), System.Drawing.Bitmap)
        Me.grdFound.ExtendLastCol = True
        Me.grdFound.Location = New System.Drawing.Point(0, 32)
        Me.grdFound.Name = "grdFound"
        Me.grdFound.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdFound.Size = New System.Drawing.Size(617, 359)
        Me.grdFound.TabIndex = 22
        Me.grdFound.UncheckedImage = CType(resources.GetObject("grdFound.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "3.  Include"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(17, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "2.   Include"
        '
        'chkMales
        '
        Me.chkMales.AutoSize = True
        Me.chkMales.Checked = True
        Me.chkMales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMales.Location = New System.Drawing.Point(93, 125)
        Me.chkMales.Name = "chkMales"
        Me.chkMales.Size = New System.Drawing.Size(54, 17)
        Me.chkMales.TabIndex = 1
        Me.chkMales.Text = "Males"
        Me.chkMales.UseVisualStyleBackColor = True
        '
        'chkFemales
        '
        Me.chkFemales.AutoSize = True
        Me.chkFemales.Checked = True
        Me.chkFemales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFemales.Location = New System.Drawing.Point(160, 125)
        Me.chkFemales.Name = "chkFemales"
        Me.chkFemales.Size = New System.Drawing.Size(65, 17)
        Me.chkFemales.TabIndex = 2
        Me.chkFemales.Text = "Females"
        Me.chkFemales.UseVisualStyleBackColor = True
        '
        'chkEuropean
        '
        Me.chkEuropean.AutoSize = True
        Me.chkEuropean.Checked = True
        Me.chkEuropean.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEuropean.Location = New System.Drawing.Point(93, 151)
        Me.chkEuropean.Name = "chkEuropean"
        Me.chkEuropean.Size = New System.Drawing.Size(72, 17)
        Me.chkEuropean.TabIndex = 26
        Me.chkEuropean.Text = "European"
        Me.chkEuropean.UseVisualStyleBackColor = True
        '
        'chkMaori
        '
        Me.chkMaori.AutoSize = True
        Me.chkMaori.Checked = True
        Me.chkMaori.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMaori.Location = New System.Drawing.Point(160, 151)
        Me.chkMaori.Name = "chkMaori"
        Me.chkMaori.Size = New System.Drawing.Size(52, 17)
        Me.chkMaori.TabIndex = 27
        Me.chkMaori.Text = "Maori"
        Me.chkMaori.UseVisualStyleBackColor = True
        '
        'chkPasifika
        '
        Me.chkPasifika.AutoSize = True
        Me.chkPasifika.Checked = True
        Me.chkPasifika.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPasifika.Location = New System.Drawing.Point(226, 151)
        Me.chkPasifika.Name = "chkPasifika"
        Me.chkPasifika.Size = New System.Drawing.Size(63, 17)
        Me.chkPasifika.TabIndex = 28
        Me.chkPasifika.Text = "Pasifika"
        Me.chkPasifika.UseVisualStyleBackColor = True
        '
        'chkAsian
        '
        Me.chkAsian.AutoSize = True
        Me.chkAsian.Checked = True
        Me.chkAsian.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAsian.Location = New System.Drawing.Point(93, 174)
        Me.chkAsian.Name = "chkAsian"
        Me.chkAsian.Size = New System.Drawing.Size(52, 17)
        Me.chkAsian.TabIndex = 29
        Me.chkAsian.Text = "Asian"
        Me.chkAsian.UseVisualStyleBackColor = True
        '
        'chkOther
        '
        Me.chkOther.AutoSize = True
        Me.chkOther.Checked = True
        Me.chkOther.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOther.Location = New System.Drawing.Point(160, 174)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(52, 17)
        Me.chkOther.TabIndex = 30
        Me.chkOther.Text = "Other"
        Me.chkOther.UseVisualStyleBackColor = True
        '
        'frmFIFinder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(982, 588)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmFIFinder"
        Me.Text = "Form1"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
