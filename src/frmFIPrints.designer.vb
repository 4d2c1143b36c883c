Partial Class frmFIPrints
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIPrints))
        Me.cpd1 = New C1.C1PrintDocument.C1PrintDocument
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdExport = New System.Windows.Forms.Button
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.cmdDocPrinting = New System.Windows.Forms.Button
        Me.cmdDocdesign = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.cmdPredesignedanalyses = New System.Windows.Forms.Button
        Me.cmdPredesignedlists = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button5 = New System.Windows.Forms.Button
        Me.grdAnalysis = New FlexCell.Grid
        Me.cpp1 = New C1.Win.C1PrintPreview.C1PrintPreview
        Me.c1pBtnFileOpen1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnFileSave1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnFilePrint1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnPageSetup1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnReflow1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnStop1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnDocInfo1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnSeparator1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnShowNavigationBar1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnSeparator2 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnMouseHand1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnMouseZoom1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnMouseZoomOut1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnMouseSelect1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnFindText1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnSeparator3 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnGoFirst1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnGoPrev1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnGoNext1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnGoLast1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnSeparator4 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnHistoryPrev1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnHistoryNext1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnSeparator5 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnZoomOut1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnZoomIn1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnSeparator6 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnViewActualSize1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnViewFullPage1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnViewPageWidth1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnViewTwoPages1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnViewFourPages1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnSeparator7 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.c1pBtnHelp1 = New C1.Win.C1PrintPreview.PreviewToolBarButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.cmdGenerateanalysis = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.optFormat4 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dtp4 = New System.Windows.Forms.DateTimePicker
        Me.dtp3 = New System.Windows.Forms.DateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.optApptments2 = New System.Windows.Forms.RadioButton
        Me.optApptments1 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optDest2 = New System.Windows.Forms.RadioButton
        Me.optDest1 = New System.Windows.Forms.RadioButton
        Me.optFormat3 = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.lstLists = New System.Windows.Forms.ListBox
        Me.cmdPrintLists = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstYears = New System.Windows.Forms.ListBox
        Me.optFormat2 = New System.Windows.Forms.RadioButton
        Me.optFormat1 = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.optOrder1 = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.optValues = New System.Windows.Forms.RadioButton
        Me.optBestsubs = New System.Windows.Forms.RadioButton
        Me.optFavsubs = New System.Windows.Forms.RadioButton
        Me.optSkills = New System.Windows.Forms.RadioButton
        Me.optInterests = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.optPurpose = New System.Windows.Forms.RadioButton
        Me.dtp2 = New System.Windows.Forms.DateTimePicker
        Me.optGender = New System.Windows.Forms.RadioButton
        Me.dtp1 = New System.Windows.Forms.DateTimePicker
        Me.cmbUsers = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lstAnalyses = New System.Windows.Forms.ListBox
        Me.cmdPrintAnalyses = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lstYears2 = New System.Windows.Forms.ListBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.lstClass = New System.Windows.Forms.ListBox
        Me.optBy_group = New System.Windows.Forms.RadioButton
        Me.optBy_class = New System.Windows.Forms.RadioButton
        Me.optBy_year = New System.Windows.Forms.RadioButton
        Me.optAllstudents = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optLandscape = New System.Windows.Forms.RadioButton
        Me.optPortrait = New System.Windows.Forms.RadioButton
        Me.grdUDLists = New FlexCell.Grid
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtListtitle = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdDeletelist = New System.Windows.Forms.Button
        Me.cmdNewlist = New System.Windows.Forms.Button
        Me.grdList = New FlexCell.Grid
        Me.Label12 = New System.Windows.Forms.Label
        Me.grdFields = New FlexCell.Grid
        Me.cmd2csv = New System.Windows.Forms.Button
        Me.cmdGenerate = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.optEmployer = New System.Windows.Forms.RadioButton
        Me.optStudent = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.optLandscape2 = New System.Windows.Forms.RadioButton
        Me.optPortrait2 = New System.Windows.Forms.RadioButton
        Me.rtb2 = New System.Windows.Forms.RichTextBox
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.grdData = New FlexCell.Grid
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.grdTables = New FlexCell.Grid
        Me.grdDocs = New FlexCell.Grid
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmdDeldoc = New System.Windows.Forms.Button
        Me.cmdNewdoc = New System.Windows.Forms.Button
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.rtbDoc = New System.Windows.Forms.RichTextBox
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.cmbFontsize = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbFontname = New System.Windows.Forms.ComboBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.grdStudents = New FlexCell.Grid
        Me.cmdProcPrint = New System.Windows.Forms.Button
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.lstIDs = New System.Windows.Forms.ListBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lstStudents = New System.Windows.Forms.ListBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lstDocs = New System.Windows.Forms.ListBox
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.grdLitnum = New FlexCell.Grid
        Me.grdSummary = New FlexCell.Grid
        Me.grdHold = New FlexCell.Grid
        Me.lblWhichkid = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.optByYear = New System.Windows.Forms.GroupBox
        Me.optNZQADetails = New System.Windows.Forms.RadioButton
        Me.optBoth = New System.Windows.Forms.RadioButton
        Me.optFIDetails = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.optByGroup = New System.Windows.Forms.RadioButton
        Me.optByClass = New System.Windows.Forms.RadioButton
        Me.optYearlevels = New System.Windows.Forms.RadioButton
        Me.Label32 = New System.Windows.Forms.Label
        Me.lstPrintGroup = New System.Windows.Forms.ListBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.optYearCurrent = New System.Windows.Forms.RadioButton
        Me.optYearAll = New System.Windows.Forms.RadioButton
        Me.Label26 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.sfg1 = New System.Windows.Forms.SaveFileDialog
        Me.cdl1 = New System.Windows.Forms.ColorDialog
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.optSeparate = New System.Windows.Forms.RadioButton
        Me.otAllinone = New System.Windows.Forms.RadioButton
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.cpp1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.optOrder1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.optByYear.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.SuspendLayout()
        '
        'cpd1
        '
        Me.cpd1.C1DPageSettings = "color:True;landscape:False;margins:100,100,100,100;papersize:827,1169,QQA0ACAAMgA" & _
            "xADAAIAB4ACAAMgA5ADcAIABtAG0A"
        Me.cpd1.ColumnSpacingStr = "0.5in"
        Me.cpd1.ColumnSpacingUnit.DefaultType = True
        Me.cpd1.ColumnSpacingUnit.UnitValue = "0.5in"
        Me.cpd1.DefaultUnit = CType(3, C1.C1PrintDocument.UnitTypeEnum)
        Me.cpd1.DocumentName = "C1PrintDocument"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1022, 673)
        Me.SplitContainer1.SplitterDistance = 156
        Me.SplitContainer1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdExport)
        Me.Panel1.Controls.Add(Me.picLogo)
        Me.Panel1.Controls.Add(Me.cmdDocPrinting)
        Me.Panel1.Controls.Add(Me.cmdDocdesign)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.cmdPredesignedanalyses)
        Me.Panel1.Controls.Add(Me.cmdPredesignedlists)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(156, 673)
        Me.Panel1.TabIndex = 0
        '
        'cmdExport
        '
        Me.cmdExport.FlatAppearance.BorderSize = 0
        Me.cmdExport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExport.Location = New System.Drawing.Point(12, 242)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(131, 33)
        Me.cmdExport.TabIndex = 20
        Me.cmdExport.Text = "Export Student Data"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(15, 344)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(86, 77)
        Me.picLogo.TabIndex = 19
        Me.picLogo.TabStop = False
        Me.picLogo.Visible = False
        '
        'cmdDocPrinting
        '
        Me.cmdDocPrinting.FlatAppearance.BorderSize = 0
        Me.cmdDocPrinting.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDocPrinting.Location = New System.Drawing.Point(12, 202)
        Me.cmdDocPrinting.Name = "cmdDocPrinting"
        Me.cmdDocPrinting.Size = New System.Drawing.Size(131, 33)
        Me.cmdDocPrinting.TabIndex = 18
        Me.cmdDocPrinting.Text = "Document Printing"
        Me.cmdDocPrinting.UseVisualStyleBackColor = True
        '
        'cmdDocdesign
        '
        Me.cmdDocdesign.FlatAppearance.BorderSize = 0
        Me.cmdDocdesign.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDocdesign.Location = New System.Drawing.Point(12, 163)
        Me.cmdDocdesign.Name = "cmdDocdesign"
        Me.cmdDocdesign.Size = New System.Drawing.Size(131, 33)
        Me.cmdDocdesign.TabIndex = 17
        Me.cmdDocdesign.Text = "Document Design"
        Me.cmdDocdesign.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(12, 124)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(131, 33)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "User-designed lists"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmdPredesignedanalyses
        '
        Me.cmdPredesignedanalyses.FlatAppearance.BorderSize = 0
        Me.cmdPredesignedanalyses.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPredesignedanalyses.Location = New System.Drawing.Point(12, 85)
        Me.cmdPredesignedanalyses.Name = "cmdPredesignedanalyses"
        Me.cmdPredesignedanalyses.Size = New System.Drawing.Size(131, 33)
        Me.cmdPredesignedanalyses.TabIndex = 13
        Me.cmdPredesignedanalyses.Text = "Pre-designed analyses"
        Me.cmdPredesignedanalyses.UseVisualStyleBackColor = True
        '
        'cmdPredesignedlists
        '
        Me.cmdPredesignedlists.FlatAppearance.BorderSize = 0
        Me.cmdPredesignedlists.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPredesignedlists.Location = New System.Drawing.Point(12, 46)
        Me.cmdPredesignedlists.Name = "cmdPredesignedlists"
        Me.cmdPredesignedlists.Size = New System.Drawing.Size(131, 33)
        Me.cmdPredesignedlists.TabIndex = 12
        Me.cmdPredesignedlists.Text = "Pre-designed Lists"
        Me.cmdPredesignedlists.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(156, 673)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 26)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(862, 673)
        Me.Panel2.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(862, 10)
        Me.Panel6.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(862, 673)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(854, 647)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Blank"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(848, 641)
        Me.Panel4.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(854, 647)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Viewer"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.grdAnalysis)
        Me.Panel3.Controls.Add(Me.cpp1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(848, 641)
        Me.Panel3.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(319, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(74, 21)
        Me.Button5.TabIndex = 18
        Me.Button5.Text = "Print to PDF"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'grdAnalysis
        '
        Me.grdAnalysis.CheckedImage = CType(resources.GetObject("grdAnalysis.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAnalysis.Location = New System.Drawing.Point(19, 72)
        Me.grdAnalysis.Name = "grdAnalysis"
        Me.grdAnalysis.Size = New System.Drawing.Size(131, 140)
        Me.grdAnalysis.TabIndex = 17
        Me.grdAnalysis.UncheckedImage = CType(resources.GetObject("grdAnalysis.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdAnalysis.Visible = False
        '
        'cpp1
        '
        Me.cpp1.C1DPageSettings = "color:True;landscape:False;margins:100,100,100,100;papersize:827,1169,QQA0ACAAMgA" & _
            "xADAAIAB4ACAAMgA5ADcAIABtAG0A"
        Me.cpp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cpp1.Document = Me.cpd1
        Me.cpp1.Location = New System.Drawing.Point(0, 0)
        Me.cpp1.Name = "cpp1"
        Me.cpp1.NavigationBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.NavigationBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpp1.NavigationBar.OutlineView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.NavigationBar.OutlineView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpp1.NavigationBar.OutlineView.Indent = 19
        Me.cpp1.NavigationBar.OutlineView.ItemHeight = 16
        Me.cpp1.NavigationBar.OutlineView.TabIndex = 0
        Me.cpp1.NavigationBar.OutlineView.Visible = False
        Me.cpp1.NavigationBar.Padding = New System.Drawing.Point(6, 3)
        Me.cpp1.NavigationBar.TabIndex = 2
        Me.cpp1.NavigationBar.ThumbnailsView.AutoArrange = True
        Me.cpp1.NavigationBar.ThumbnailsView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.NavigationBar.ThumbnailsView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpp1.NavigationBar.ThumbnailsView.TabIndex = 0
        Me.cpp1.NavigationBar.ThumbnailsView.Visible = False
        Me.cpp1.NavigationBar.Visible = False
        Me.cpp1.NavigationBar.Width = 160
        Me.cpp1.Size = New System.Drawing.Size(848, 641)
        Me.cpp1.Splitter.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.cpp1.Splitter.Width = 3
        Me.cpp1.StatusBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.StatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpp1.StatusBar.TabIndex = 4
        Me.cpp1.TabIndex = 0
        Me.cpp1.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.c1pBtnFileOpen1, Me.c1pBtnFileSave1, Me.c1pBtnFilePrint1, Me.c1pBtnPageSetup1, Me.c1pBtnReflow1, Me.c1pBtnStop1, Me.c1pBtnDocInfo1, Me.c1pBtnSeparator1, Me.c1pBtnShowNavigationBar1, Me.c1pBtnSeparator2, Me.c1pBtnMouseHand1, Me.c1pBtnMouseZoom1, Me.c1pBtnMouseZoomOut1, Me.c1pBtnMouseSelect1, Me.c1pBtnFindText1, Me.c1pBtnSeparator3, Me.c1pBtnGoFirst1, Me.c1pBtnGoPrev1, Me.c1pBtnGoNext1, Me.c1pBtnGoLast1, Me.c1pBtnSeparator4, Me.c1pBtnHistoryPrev1, Me.c1pBtnHistoryNext1, Me.c1pBtnSeparator5, Me.c1pBtnZoomOut1, Me.c1pBtnZoomIn1, Me.c1pBtnSeparator6, Me.c1pBtnViewActualSize1, Me.c1pBtnViewFullPage1, Me.c1pBtnViewPageWidth1, Me.c1pBtnViewTwoPages1, Me.c1pBtnViewFourPages1, Me.c1pBtnSeparator7, Me.c1pBtnHelp1})
        Me.cpp1.ToolBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cpp1.ToolBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1pBtnFileOpen1.Action = CType(2, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnFileOpen1.ImageIndex = 0
        Me.c1pBtnFileOpen1.Name = "c1pBtnFileOpen1"
        Me.c1pBtnFileOpen1.ToolTipText = "File Open"
        Me.c1pBtnFileOpen1.Visible = False
        Me.c1pBtnFileSave1.Action = CType(3, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnFileSave1.ImageIndex = 1
        Me.c1pBtnFileSave1.Name = "c1pBtnFileSave1"
        Me.c1pBtnFileSave1.ToolTipText = "File Save"
        Me.c1pBtnFilePrint1.Action = CType(4, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnFilePrint1.ImageIndex = 2
        Me.c1pBtnFilePrint1.Name = "c1pBtnFilePrint1"
        Me.c1pBtnFilePrint1.ToolTipText = "Print"
        Me.c1pBtnPageSetup1.Action = CType(5, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnPageSetup1.ImageIndex = 3
        Me.c1pBtnPageSetup1.Name = "c1pBtnPageSetup1"
        Me.c1pBtnPageSetup1.ToolTipText = "Page Setup"
        Me.c1pBtnPageSetup1.Visible = False
        Me.c1pBtnReflow1.Action = CType(6, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnReflow1.ImageIndex = 4
        Me.c1pBtnReflow1.Name = "c1pBtnReflow1"
        Me.c1pBtnReflow1.ToolTipText = "Reflow"
        Me.c1pBtnReflow1.Visible = False
        Me.c1pBtnStop1.Action = CType(7, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnStop1.ImageIndex = 5
        Me.c1pBtnStop1.Name = "c1pBtnStop1"
        Me.c1pBtnStop1.ToolTipText = "Stop"
        Me.c1pBtnStop1.Visible = False
        Me.c1pBtnDocInfo1.Action = CType(29, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnDocInfo1.ImageIndex = 26
        Me.c1pBtnDocInfo1.Name = "c1pBtnDocInfo1"
        Me.c1pBtnDocInfo1.ToolTipText = "Document information"
        Me.c1pBtnDocInfo1.Visible = False
        Me.c1pBtnSeparator1.Action = CType(0, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnSeparator1.Name = "c1pBtnSeparator1"
        Me.c1pBtnSeparator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.c1pBtnSeparator1.Visible = False
        Me.c1pBtnShowNavigationBar1.Action = CType(8, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnShowNavigationBar1.ImageIndex = 6
        Me.c1pBtnShowNavigationBar1.Name = "c1pBtnShowNavigationBar1"
        Me.c1pBtnShowNavigationBar1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.c1pBtnShowNavigationBar1.ToolTipText = "Show Navigation Bar"
        Me.c1pBtnShowNavigationBar1.Visible = False
        Me.c1pBtnSeparator2.Action = CType(0, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnSeparator2.Name = "c1pBtnSeparator2"
        Me.c1pBtnSeparator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.c1pBtnSeparator2.Visible = False
        Me.c1pBtnMouseHand1.Action = CType(9, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnMouseHand1.ImageIndex = 7
        Me.c1pBtnMouseHand1.Name = "c1pBtnMouseHand1"
        Me.c1pBtnMouseHand1.Pushed = True
        Me.c1pBtnMouseHand1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.c1pBtnMouseHand1.ToolTipText = "Hand Tool"
        Me.c1pBtnMouseZoom1.Action = CType(10, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnMouseZoom1.ImageIndex = 8
        Me.c1pBtnMouseZoom1.Name = "c1pBtnMouseZoom1"
        Me.c1pBtnMouseZoom1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.c1pBtnMouseZoom1.ToolTipText = "Zoom In Tool"
        Me.c1pBtnMouseZoomOut1.Action = CType(11, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnMouseZoomOut1.ImageIndex = 25
        Me.c1pBtnMouseZoomOut1.Name = "c1pBtnMouseZoomOut1"
        Me.c1pBtnMouseZoomOut1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.c1pBtnMouseZoomOut1.ToolTipText = "Zoom Out Tool"
        Me.c1pBtnMouseZoomOut1.Visible = False
        Me.c1pBtnMouseSelect1.Action = CType(12, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnMouseSelect1.ImageIndex = 9
        Me.c1pBtnMouseSelect1.Name = "c1pBtnMouseSelect1"
        Me.c1pBtnMouseSelect1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.c1pBtnMouseSelect1.ToolTipText = "Select Text"
        Me.c1pBtnMouseSelect1.Visible = False
        Me.c1pBtnFindText1.Action = CType(13, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnFindText1.ImageIndex = 10
        Me.c1pBtnFindText1.Name = "c1pBtnFindText1"
        Me.c1pBtnFindText1.ToolTipText = "Find Text"
        Me.c1pBtnFindText1.Visible = False
        Me.c1pBtnSeparator3.Action = CType(0, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnSeparator3.Name = "c1pBtnSeparator3"
        Me.c1pBtnSeparator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.c1pBtnSeparator3.Visible = False
        Me.c1pBtnGoFirst1.Action = CType(14, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnGoFirst1.Enabled = False
        Me.c1pBtnGoFirst1.ImageIndex = 11
        Me.c1pBtnGoFirst1.Name = "c1pBtnGoFirst1"
        Me.c1pBtnGoFirst1.ToolTipText = "First Page"
        Me.c1pBtnGoPrev1.Action = CType(15, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnGoPrev1.Enabled = False
        Me.c1pBtnGoPrev1.ImageIndex = 12
        Me.c1pBtnGoPrev1.Name = "c1pBtnGoPrev1"
        Me.c1pBtnGoPrev1.ToolTipText = "Previous Page"
        Me.c1pBtnGoNext1.Action = CType(16, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnGoNext1.ImageIndex = 13
        Me.c1pBtnGoNext1.Name = "c1pBtnGoNext1"
        Me.c1pBtnGoNext1.ToolTipText = "Next Page"
        Me.c1pBtnGoLast1.Action = CType(17, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnGoLast1.ImageIndex = 14
        Me.c1pBtnGoLast1.Name = "c1pBtnGoLast1"
        Me.c1pBtnGoLast1.ToolTipText = "Last Page"
        Me.c1pBtnSeparator4.Action = CType(0, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnSeparator4.Name = "c1pBtnSeparator4"
        Me.c1pBtnSeparator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.c1pBtnSeparator4.Visible = False
        Me.c1pBtnHistoryPrev1.Action = CType(18, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnHistoryPrev1.Enabled = False
        Me.c1pBtnHistoryPrev1.ImageIndex = 15
        Me.c1pBtnHistoryPrev1.Name = "c1pBtnHistoryPrev1"
        Me.c1pBtnHistoryPrev1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.c1pBtnHistoryPrev1.ToolTipText = "Previous View"
        Me.c1pBtnHistoryPrev1.Visible = False
        Me.c1pBtnHistoryNext1.Action = CType(19, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnHistoryNext1.Enabled = False
        Me.c1pBtnHistoryNext1.ImageIndex = 16
        Me.c1pBtnHistoryNext1.Name = "c1pBtnHistoryNext1"
        Me.c1pBtnHistoryNext1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.c1pBtnHistoryNext1.ToolTipText = "Next View"
        Me.c1pBtnHistoryNext1.Visible = False
        Me.c1pBtnSeparator5.Action = CType(0, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnSeparator5.Name = "c1pBtnSeparator5"
        Me.c1pBtnSeparator5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.c1pBtnZoomOut1.Action = CType(20, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnZoomOut1.ImageIndex = 17
        Me.c1pBtnZoomOut1.Name = "c1pBtnZoomOut1"
        Me.c1pBtnZoomOut1.ToolTipText = "Zoom Out"
        Me.c1pBtnZoomIn1.Action = CType(21, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnZoomIn1.ImageIndex = 18
        Me.c1pBtnZoomIn1.Name = "c1pBtnZoomIn1"
        Me.c1pBtnZoomIn1.ToolTipText = "Zoom In"
        Me.c1pBtnSeparator6.Action = CType(0, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnSeparator6.Name = "c1pBtnSeparator6"
        Me.c1pBtnSeparator6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.c1pBtnViewActualSize1.Action = CType(22, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnViewActualSize1.ImageIndex = 19
        Me.c1pBtnViewActualSize1.Name = "c1pBtnViewActualSize1"
        Me.c1pBtnViewActualSize1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.c1pBtnViewActualSize1.ToolTipText = "Actual Size"
        Me.c1pBtnViewFullPage1.Action = CType(23, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnViewFullPage1.ImageIndex = 20
        Me.c1pBtnViewFullPage1.Name = "c1pBtnViewFullPage1"
        Me.c1pBtnViewFullPage1.Pushed = True
        Me.c1pBtnViewFullPage1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.c1pBtnViewFullPage1.ToolTipText = "Full Page"
        Me.c1pBtnViewPageWidth1.Action = CType(24, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnViewPageWidth1.ImageIndex = 21
        Me.c1pBtnViewPageWidth1.Name = "c1pBtnViewPageWidth1"
        Me.c1pBtnViewPageWidth1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.c1pBtnViewPageWidth1.ToolTipText = "Page Width"
        Me.c1pBtnViewPageWidth1.Visible = False
        Me.c1pBtnViewTwoPages1.Action = CType(25, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnViewTwoPages1.ImageIndex = 22
        Me.c1pBtnViewTwoPages1.Name = "c1pBtnViewTwoPages1"
        Me.c1pBtnViewTwoPages1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.c1pBtnViewTwoPages1.ToolTipText = "Two Pages"
        Me.c1pBtnViewTwoPages1.Visible = False
        Me.c1pBtnViewFourPages1.Action = CType(26, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnViewFourPages1.ImageIndex = 23
        Me.c1pBtnViewFourPages1.Name = "c1pBtnViewFourPages1"
        Me.c1pBtnViewFourPages1.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.c1pBtnViewFourPages1.ToolTipText = "Four Pages"
        Me.c1pBtnViewFourPages1.Visible = False
        Me.c1pBtnSeparator7.Action = CType(0, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnSeparator7.Name = "c1pBtnSeparator7"
        Me.c1pBtnSeparator7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.c1pBtnSeparator7.Visible = False
        Me.c1pBtnHelp1.Action = CType(28, C1.Win.C1PrintPreview.ToolBarButtonActionEnum)
        Me.c1pBtnHelp1.ImageIndex = 24
        Me.c1pBtnHelp1.Name = "c1pBtnHelp1"
        Me.c1pBtnHelp1.ToolTipText = "Help"
        Me.c1pBtnHelp1.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(854, 647)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Appointments"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.cmdGenerateanalysis)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(854, 647)
        Me.Panel5.TabIndex = 0
        '
        'cmdGenerateanalysis
        '
        Me.cmdGenerateanalysis.Location = New System.Drawing.Point(27, 279)
        Me.cmdGenerateanalysis.Name = "cmdGenerateanalysis"
        Me.cmdGenerateanalysis.Size = New System.Drawing.Size(130, 32)
        Me.cmdGenerateanalysis.TabIndex = 6
        Me.cmdGenerateanalysis.Text = "Generate Analysis"
        Me.cmdGenerateanalysis.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(232, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "To date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "From date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Select from and to dates"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Analysis of Appointments for :"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(854, 647)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Lists"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.optFormat4)
        Me.Panel7.Controls.Add(Me.GroupBox4)
        Me.Panel7.Controls.Add(Me.GroupBox3)
        Me.Panel7.Controls.Add(Me.optFormat3)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.lstLists)
        Me.Panel7.Controls.Add(Me.cmdPrintLists)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Controls.Add(Me.lstYears)
        Me.Panel7.Controls.Add(Me.optFormat2)
        Me.Panel7.Controls.Add(Me.optFormat1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(854, 647)
        Me.Panel7.TabIndex = 0
        '
        'optFormat4
        '
        Me.optFormat4.AutoSize = True
        Me.optFormat4.Location = New System.Drawing.Point(280, 236)
        Me.optFormat4.Name = "optFormat4"
        Me.optFormat4.Size = New System.Drawing.Size(191, 17)
        Me.optFormat4.TabIndex = 13
        Me.optFormat4.Text = "Print each vertical group separately"
        Me.optFormat4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dtp4)
        Me.GroupBox4.Controls.Add(Me.dtp3)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.optApptments2)
        Me.GroupBox4.Controls.Add(Me.optApptments1)
        Me.GroupBox4.Location = New System.Drawing.Point(52, 283)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(203, 171)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " List appointments "
        Me.GroupBox4.Visible = False
        '
        'dtp4
        '
        Me.dtp4.Location = New System.Drawing.Point(3, 88)
        Me.dtp4.Name = "dtp4"
        Me.dtp4.Size = New System.Drawing.Size(187, 20)
        Me.dtp4.TabIndex = 5
        '
        'dtp3
        '
        Me.dtp3.Location = New System.Drawing.Point(3, 45)
        Me.dtp3.Name = "dtp3"
        Me.dtp3.Size = New System.Drawing.Size(187, 20)
        Me.dtp3.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "and"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(133, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "List appointments between"
        '
        'optApptments2
        '
        Me.optApptments2.AutoSize = True
        Me.optApptments2.Checked = True
        Me.optApptments2.Location = New System.Drawing.Point(11, 119)
        Me.optApptments2.Name = "optApptments2"
        Me.optApptments2.Size = New System.Drawing.Size(95, 17)
        Me.optApptments2.TabIndex = 1
        Me.optApptments2.TabStop = True
        Me.optApptments2.Text = "List by Student"
        Me.optApptments2.UseVisualStyleBackColor = True
        '
        'optApptments1
        '
        Me.optApptments1.AutoSize = True
        Me.optApptments1.Location = New System.Drawing.Point(11, 142)
        Me.optApptments1.Name = "optApptments1"
        Me.optApptments1.Size = New System.Drawing.Size(118, 17)
        Me.optApptments1.TabIndex = 0
        Me.optApptments1.Text = "List by staff member"
        Me.optApptments1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optDest2)
        Me.GroupBox3.Controls.Add(Me.optDest1)
        Me.GroupBox3.Location = New System.Drawing.Point(50, 206)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(192, 71)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Which destination? "
        Me.GroupBox3.Visible = False
        '
        'optDest2
        '
        Me.optDest2.AutoSize = True
        Me.optDest2.Location = New System.Drawing.Point(12, 42)
        Me.optDest2.Name = "optDest2"
        Me.optDest2.Size = New System.Drawing.Size(155, 17)
        Me.optDest2.TabIndex = 1
        Me.optDest2.Text = "Print 'Immediate destination'"
        Me.optDest2.UseVisualStyleBackColor = True
        '
        'optDest1
        '
        Me.optDest1.AutoSize = True
        Me.optDest1.Checked = True
        Me.optDest1.Location = New System.Drawing.Point(12, 19)
        Me.optDest1.Name = "optDest1"
        Me.optDest1.Size = New System.Drawing.Size(171, 17)
        Me.optDest1.TabIndex = 0
        Me.optDest1.TabStop = True
        Me.optDest1.Text = "Print year's planned destination"
        Me.optDest1.UseVisualStyleBackColor = True
        '
        'optFormat3
        '
        Me.optFormat3.AutoSize = True
        Me.optFormat3.Location = New System.Drawing.Point(280, 284)
        Me.optFormat3.Name = "optFormat3"
        Me.optFormat3.Size = New System.Drawing.Size(83, 17)
        Me.optFormat3.TabIndex = 10
        Me.optFormat3.Text = "All in one list"
        Me.optFormat3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(47, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Select required list"
        '
        'lstLists
        '
        Me.lstLists.FormattingEnabled = True
        Me.lstLists.Location = New System.Drawing.Point(50, 74)
        Me.lstLists.Name = "lstLists"
        Me.lstLists.Size = New System.Drawing.Size(192, 121)
        Me.lstLists.TabIndex = 6
        '
        'cmdPrintLists
        '
        Me.cmdPrintLists.Enabled = False
        Me.cmdPrintLists.Location = New System.Drawing.Point(280, 338)
        Me.cmdPrintLists.Name = "cmdPrintLists"
        Me.cmdPrintLists.Size = New System.Drawing.Size(138, 24)
        Me.cmdPrintLists.TabIndex = 5
        Me.cmdPrintLists.Text = "Proceed to print"
        Me.cmdPrintLists.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(277, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Select required year level(s)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(38, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Printing various lists of students"
        '
        'lstYears
        '
        Me.lstYears.FormattingEnabled = True
        Me.lstYears.Items.AddRange(New Object() {"Year 7", "Year 8", "Year 9", "Year 10", "Year 11", "Year 12", "Year 13", "Year 14"})
        Me.lstYears.Location = New System.Drawing.Point(280, 74)
        Me.lstYears.Name = "lstYears"
        Me.lstYears.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstYears.Size = New System.Drawing.Size(139, 121)
        Me.lstYears.TabIndex = 2
        '
        'optFormat2
        '
        Me.optFormat2.AutoSize = True
        Me.optFormat2.Location = New System.Drawing.Point(280, 260)
        Me.optFormat2.Name = "optFormat2"
        Me.optFormat2.Size = New System.Drawing.Size(147, 17)
        Me.optFormat2.TabIndex = 1
        Me.optFormat2.Text = "Print each year separately"
        Me.optFormat2.UseVisualStyleBackColor = True
        '
        'optFormat1
        '
        Me.optFormat1.AutoSize = True
        Me.optFormat1.Checked = True
        Me.optFormat1.Location = New System.Drawing.Point(280, 212)
        Me.optFormat1.Name = "optFormat1"
        Me.optFormat1.Size = New System.Drawing.Size(199, 17)
        Me.optFormat1.TabIndex = 0
        Me.optFormat1.TabStop = True
        Me.optFormat1.Text = "Print each horizontal class separately"
        Me.optFormat1.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.optOrder1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(854, 647)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Analyses"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'optOrder1
        '
        Me.optOrder1.Controls.Add(Me.GroupBox6)
        Me.optOrder1.Controls.Add(Me.GroupBox5)
        Me.optOrder1.Controls.Add(Me.Label20)
        Me.optOrder1.Controls.Add(Me.lstAnalyses)
        Me.optOrder1.Controls.Add(Me.cmdPrintAnalyses)
        Me.optOrder1.Controls.Add(Me.Label21)
        Me.optOrder1.Controls.Add(Me.Label22)
        Me.optOrder1.Controls.Add(Me.lstYears2)
        Me.optOrder1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.optOrder1.Location = New System.Drawing.Point(0, 0)
        Me.optOrder1.Name = "optOrder1"
        Me.optOrder1.Size = New System.Drawing.Size(854, 647)
        Me.optOrder1.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.optValues)
        Me.GroupBox6.Controls.Add(Me.optBestsubs)
        Me.GroupBox6.Controls.Add(Me.optFavsubs)
        Me.GroupBox6.Controls.Add(Me.optSkills)
        Me.GroupBox6.Controls.Add(Me.optInterests)
        Me.GroupBox6.Location = New System.Drawing.Point(26, 200)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(203, 153)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " Include "
        Me.GroupBox6.Visible = False
        '
        'optValues
        '
        Me.optValues.AutoSize = True
        Me.optValues.Location = New System.Drawing.Point(15, 115)
        Me.optValues.Name = "optValues"
        Me.optValues.Size = New System.Drawing.Size(57, 17)
        Me.optValues.TabIndex = 9
        Me.optValues.Text = "Values"
        Me.optValues.UseVisualStyleBackColor = True
        '
        'optBestsubs
        '
        Me.optBestsubs.AutoSize = True
        Me.optBestsubs.Location = New System.Drawing.Point(15, 89)
        Me.optBestsubs.Name = "optBestsubs"
        Me.optBestsubs.Size = New System.Drawing.Size(88, 17)
        Me.optBestsubs.TabIndex = 8
        Me.optBestsubs.Text = "Best subjects"
        Me.optBestsubs.UseVisualStyleBackColor = True
        '
        'optFavsubs
        '
        Me.optFavsubs.AutoSize = True
        Me.optFavsubs.Location = New System.Drawing.Point(15, 65)
        Me.optFavsubs.Name = "optFavsubs"
        Me.optFavsubs.Size = New System.Drawing.Size(111, 17)
        Me.optFavsubs.TabIndex = 7
        Me.optFavsubs.Text = "Favourite subjects"
        Me.optFavsubs.UseVisualStyleBackColor = True
        '
        'optSkills
        '
        Me.optSkills.AutoSize = True
        Me.optSkills.Location = New System.Drawing.Point(15, 42)
        Me.optSkills.Name = "optSkills"
        Me.optSkills.Size = New System.Drawing.Size(49, 17)
        Me.optSkills.TabIndex = 6
        Me.optSkills.Text = "Skills"
        Me.optSkills.UseVisualStyleBackColor = True
        '
        'optInterests
        '
        Me.optInterests.AutoSize = True
        Me.optInterests.Location = New System.Drawing.Point(15, 19)
        Me.optInterests.Name = "optInterests"
        Me.optInterests.Size = New System.Drawing.Size(65, 17)
        Me.optInterests.TabIndex = 5
        Me.optInterests.Text = "Interests"
        Me.optInterests.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.optPurpose)
        Me.GroupBox5.Controls.Add(Me.dtp2)
        Me.GroupBox5.Controls.Add(Me.optGender)
        Me.GroupBox5.Controls.Add(Me.dtp1)
        Me.GroupBox5.Controls.Add(Me.cmbUsers)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Location = New System.Drawing.Point(257, 251)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(203, 241)
        Me.GroupBox5.TabIndex = 22
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " List appointments "
        Me.GroupBox5.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 172)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(64, 13)
        Me.Label37.TabIndex = 14
        Me.Label37.Text = "Analyse by :"
        '
        'optPurpose
        '
        Me.optPurpose.AutoSize = True
        Me.optPurpose.Location = New System.Drawing.Point(33, 213)
        Me.optPurpose.Name = "optPurpose"
        Me.optPurpose.Size = New System.Drawing.Size(126, 17)
        Me.optPurpose.TabIndex = 1
        Me.optPurpose.Text = "Appointment Purpose"
        Me.optPurpose.UseVisualStyleBackColor = True
        '
        'dtp2
        '
        Me.dtp2.Location = New System.Drawing.Point(9, 91)
        Me.dtp2.Name = "dtp2"
        Me.dtp2.Size = New System.Drawing.Size(181, 20)
        Me.dtp2.TabIndex = 13
        '
        'optGender
        '
        Me.optGender.AutoSize = True
        Me.optGender.Checked = True
        Me.optGender.Location = New System.Drawing.Point(33, 190)
        Me.optGender.Name = "optGender"
        Me.optGender.Size = New System.Drawing.Size(124, 17)
        Me.optGender.TabIndex = 0
        Me.optGender.TabStop = True
        Me.optGender.Text = "Gender and Ethnicity"
        Me.optGender.UseVisualStyleBackColor = True
        '
        'dtp1
        '
        Me.dtp1.Location = New System.Drawing.Point(9, 44)
        Me.dtp1.Name = "dtp1"
        Me.dtp1.Size = New System.Drawing.Size(181, 20)
        Me.dtp1.TabIndex = 12
        '
        'cmbUsers
        '
        Me.cmbUsers.FormattingEnabled = True
        Me.cmbUsers.Location = New System.Drawing.Point(10, 137)
        Me.cmbUsers.Name = "cmbUsers"
        Me.cmbUsers.Size = New System.Drawing.Size(180, 21)
        Me.cmbUsers.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "for staff member(s) :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "and"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(133, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "List appointments between"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(23, 47)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 13)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Select required analysis"
        '
        'lstAnalyses
        '
        Me.lstAnalyses.FormattingEnabled = True
        Me.lstAnalyses.Location = New System.Drawing.Point(26, 73)
        Me.lstAnalyses.Name = "lstAnalyses"
        Me.lstAnalyses.Size = New System.Drawing.Size(203, 121)
        Me.lstAnalyses.TabIndex = 19
        '
        'cmdPrintAnalyses
        '
        Me.cmdPrintAnalyses.Enabled = False
        Me.cmdPrintAnalyses.Location = New System.Drawing.Point(256, 208)
        Me.cmdPrintAnalyses.Name = "cmdPrintAnalyses"
        Me.cmdPrintAnalyses.Size = New System.Drawing.Size(138, 24)
        Me.cmdPrintAnalyses.TabIndex = 18
        Me.cmdPrintAnalyses.Text = "Proceed to print"
        Me.cmdPrintAnalyses.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(253, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(142, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Select required year level(s)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(14, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(225, 13)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Pre-designed analyses of student data"
        '
        'lstYears2
        '
        Me.lstYears2.FormattingEnabled = True
        Me.lstYears2.Items.AddRange(New Object() {"Year 7", "Year 8", "Year 9", "Year 10", "Year 11", "Year 12", "Year 13", "Year 14"})
        Me.lstYears2.Location = New System.Drawing.Point(256, 73)
        Me.lstYears2.Name = "lstYears2"
        Me.lstYears2.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstYears2.Size = New System.Drawing.Size(139, 121)
        Me.lstYears2.TabIndex = 15
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Panel8)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(854, 647)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "UDLists"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(854, 647)
        Me.Panel8.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.GroupBox12)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.lstClass)
        Me.Panel9.Controls.Add(Me.GroupBox11)
        Me.Panel9.Controls.Add(Me.GroupBox2)
        Me.Panel9.Controls.Add(Me.grdUDLists)
        Me.Panel9.Controls.Add(Me.GroupBox1)
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Controls.Add(Me.grdFields)
        Me.Panel9.Controls.Add(Me.cmd2csv)
        Me.Panel9.Controls.Add(Me.cmdGenerate)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(854, 647)
        Me.Panel9.TabIndex = 1
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.optBy_group)
        Me.GroupBox11.Controls.Add(Me.optBy_class)
        Me.GroupBox11.Controls.Add(Me.optBy_year)
        Me.GroupBox11.Controls.Add(Me.optAllstudents)
        Me.GroupBox11.Location = New System.Drawing.Point(165, 154)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(117, 127)
        Me.GroupBox11.TabIndex = 12
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = " Print "
        '
        'lstClass
        '
        Me.lstClass.FormattingEnabled = True
        Me.lstClass.Location = New System.Drawing.Point(310, 48)
        Me.lstClass.Name = "lstClass"
        Me.lstClass.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstClass.Size = New System.Drawing.Size(157, 342)
        Me.lstClass.TabIndex = 4
        '
        'optBy_group
        '
        Me.optBy_group.AutoSize = True
        Me.optBy_group.Location = New System.Drawing.Point(13, 96)
        Me.optBy_group.Name = "optBy_group"
        Me.optBy_group.Size = New System.Drawing.Size(92, 17)
        Me.optBy_group.TabIndex = 3
        Me.optBy_group.Text = "Print by Group"
        Me.optBy_group.UseVisualStyleBackColor = True
        '
        'optBy_class
        '
        Me.optBy_class.AutoSize = True
        Me.optBy_class.Location = New System.Drawing.Point(13, 73)
        Me.optBy_class.Name = "optBy_class"
        Me.optBy_class.Size = New System.Drawing.Size(88, 17)
        Me.optBy_class.TabIndex = 2
        Me.optBy_class.Text = "Print by Class"
        Me.optBy_class.UseVisualStyleBackColor = True
        '
        'optBy_year
        '
        Me.optBy_year.AutoSize = True
        Me.optBy_year.Location = New System.Drawing.Point(13, 50)
        Me.optBy_year.Name = "optBy_year"
        Me.optBy_year.Size = New System.Drawing.Size(85, 17)
        Me.optBy_year.TabIndex = 1
        Me.optBy_year.Text = "Print by Year"
        Me.optBy_year.UseVisualStyleBackColor = True
        '
        'optAllstudents
        '
        Me.optAllstudents.AutoSize = True
        Me.optAllstudents.Checked = True
        Me.optAllstudents.Location = New System.Drawing.Point(13, 27)
        Me.optAllstudents.Name = "optAllstudents"
        Me.optAllstudents.Size = New System.Drawing.Size(79, 17)
        Me.optAllstudents.TabIndex = 0
        Me.optAllstudents.TabStop = True
        Me.optAllstudents.Text = "All students"
        Me.optAllstudents.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optLandscape)
        Me.GroupBox2.Controls.Add(Me.optPortrait)
        Me.GroupBox2.Location = New System.Drawing.Point(165, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(117, 76)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Page Orientation "
        '
        'optLandscape
        '
        Me.optLandscape.AutoSize = True
        Me.optLandscape.Location = New System.Drawing.Point(14, 46)
        Me.optLandscape.Name = "optLandscape"
        Me.optLandscape.Size = New System.Drawing.Size(78, 17)
        Me.optLandscape.TabIndex = 1
        Me.optLandscape.TabStop = True
        Me.optLandscape.Text = "Landscape"
        Me.optLandscape.UseVisualStyleBackColor = True
        '
        'optPortrait
        '
        Me.optPortrait.AutoSize = True
        Me.optPortrait.Location = New System.Drawing.Point(14, 23)
        Me.optPortrait.Name = "optPortrait"
        Me.optPortrait.Size = New System.Drawing.Size(58, 17)
        Me.optPortrait.TabIndex = 0
        Me.optPortrait.Text = "Portrait"
        Me.optPortrait.UseVisualStyleBackColor = True
        '
        'grdUDLists
        '
        Me.grdUDLists.CheckedImage = CType(resources.GetObject("grdUDLists.CheckedImage"), System.Drawing.Bitmap)
        Me.grdUDLists.Location = New System.Drawing.Point(20, 72)
        Me.grdUDLists.Name = "grdUDLists"
        Me.grdUDLists.Size = New System.Drawing.Size(128, 252)
        Me.grdUDLists.TabIndex = 9
        Me.grdUDLists.UncheckedImage = CType(resources.GetObject("grdUDLists.UncheckedImage"), System.Drawing.Bitmap)
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtListtitle)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cmdDeletelist)
        Me.GroupBox1.Controls.Add(Me.cmdNewlist)
        Me.GroupBox1.Controls.Add(Me.grdList)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 419)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(816, 168)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " List design"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(422, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(232, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Select columns for your list from the table above"
        '
        'txtListtitle
        '
        Me.txtListtitle.Location = New System.Drawing.Point(159, 21)
        Me.txtListtitle.Name = "txtListtitle"
        Me.txtListtitle.Size = New System.Drawing.Size(120, 20)
        Me.txtListtitle.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(126, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Title"
        '
        'cmdDeletelist
        '
        Me.cmdDeletelist.Location = New System.Drawing.Point(295, 21)
        Me.cmdDeletelist.Name = "cmdDeletelist"
        Me.cmdDeletelist.Size = New System.Drawing.Size(112, 23)
        Me.cmdDeletelist.TabIndex = 3
        Me.cmdDeletelist.Text = "Delete this list"
        Me.cmdDeletelist.UseVisualStyleBackColor = True
        '
        'cmdNewlist
        '
        Me.cmdNewlist.Location = New System.Drawing.Point(8, 21)
        Me.cmdNewlist.Name = "cmdNewlist"
        Me.cmdNewlist.Size = New System.Drawing.Size(112, 23)
        Me.cmdNewlist.TabIndex = 1
        Me.cmdNewlist.Text = "Create a new list"
        Me.cmdNewlist.UseVisualStyleBackColor = True
        '
        'grdList
        '
        Me.grdList.CheckedImage = CType(resources.GetObject("grdList.CheckedImage"), System.Drawing.Bitmap)
        Me.grdList.Location = New System.Drawing.Point(6, 49)
        Me.grdList.Name = "grdList"
        Me.grdList.Size = New System.Drawing.Size(726, 84)
        Me.grdList.TabIndex = 0
        Me.grdList.UncheckedImage = CType(resources.GetObject("grdList.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(507, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Select list columns"
        '
        'grdFields
        '
        Me.grdFields.CheckedImage = CType(resources.GetObject("grdFields.CheckedImage"), System.Drawing.Bitmap)
        Me.grdFields.Location = New System.Drawing.Point(510, 48)
        Me.grdFields.Name = "grdFields"
        Me.grdFields.Size = New System.Drawing.Size(133, 346)
        Me.grdFields.TabIndex = 5
        Me.grdFields.UncheckedImage = CType(resources.GetObject("grdFields.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmd2csv
        '
        Me.cmd2csv.Location = New System.Drawing.Point(20, 365)
        Me.cmd2csv.Name = "cmd2csv"
        Me.cmd2csv.Size = New System.Drawing.Size(128, 29)
        Me.cmd2csv.TabIndex = 4
        Me.cmd2csv.Text = "Export to CSV file"
        Me.cmd2csv.UseVisualStyleBackColor = True
        '
        'cmdGenerate
        '
        Me.cmdGenerate.Location = New System.Drawing.Point(20, 330)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(128, 29)
        Me.cmdGenerate.TabIndex = 3
        Me.cmdGenerate.Text = "Generate List"
        Me.cmdGenerate.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(121, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Previously designed lists"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "User-designed lists"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(39, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "User-defined lists"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.SplitContainer2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(854, 647)
        Me.TabPage6.TabIndex = 8
        Me.TabPage6.Text = "Doc Design"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel10)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.rtbDoc)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel13)
        Me.SplitContainer2.Size = New System.Drawing.Size(854, 647)
        Me.SplitContainer2.SplitterDistance = 193
        Me.SplitContainer2.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.GroupBox8)
        Me.Panel10.Controls.Add(Me.GroupBox7)
        Me.Panel10.Controls.Add(Me.rtb2)
        Me.Panel10.Controls.Add(Me.TabControl3)
        Me.Panel10.Controls.Add(Me.grdDocs)
        Me.Panel10.Controls.Add(Me.Label23)
        Me.Panel10.Controls.Add(Me.cmdDeldoc)
        Me.Panel10.Controls.Add(Me.cmdNewdoc)
        Me.Panel10.Controls.Add(Me.txtTitle)
        Me.Panel10.Controls.Add(Me.Label25)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(854, 193)
        Me.Panel10.TabIndex = 1
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.optEmployer)
        Me.GroupBox8.Controls.Add(Me.optStudent)
        Me.GroupBox8.Location = New System.Drawing.Point(181, 35)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(122, 83)
        Me.GroupBox8.TabIndex = 20
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = " Based on "
        '
        'optEmployer
        '
        Me.optEmployer.AutoSize = True
        Me.optEmployer.Location = New System.Drawing.Point(16, 53)
        Me.optEmployer.Name = "optEmployer"
        Me.optEmployer.Size = New System.Drawing.Size(68, 17)
        Me.optEmployer.TabIndex = 1
        Me.optEmployer.TabStop = True
        Me.optEmployer.Text = "Employer"
        Me.optEmployer.UseVisualStyleBackColor = True
        '
        'optStudent
        '
        Me.optStudent.AutoSize = True
        Me.optStudent.Location = New System.Drawing.Point(16, 25)
        Me.optStudent.Name = "optStudent"
        Me.optStudent.Size = New System.Drawing.Size(62, 17)
        Me.optStudent.TabIndex = 0
        Me.optStudent.TabStop = True
        Me.optStudent.Text = "Student"
        Me.optStudent.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.optLandscape2)
        Me.GroupBox7.Controls.Add(Me.optPortrait2)
        Me.GroupBox7.Location = New System.Drawing.Point(514, 138)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(168, 29)
        Me.GroupBox7.TabIndex = 19
        Me.GroupBox7.TabStop = False
        '
        'optLandscape2
        '
        Me.optLandscape2.AutoSize = True
        Me.optLandscape2.Location = New System.Drawing.Point(72, 8)
        Me.optLandscape2.Name = "optLandscape2"
        Me.optLandscape2.Size = New System.Drawing.Size(78, 17)
        Me.optLandscape2.TabIndex = 1
        Me.optLandscape2.TabStop = True
        Me.optLandscape2.Text = "Landscape"
        Me.optLandscape2.UseVisualStyleBackColor = True
        '
        'optPortrait2
        '
        Me.optPortrait2.AutoSize = True
        Me.optPortrait2.Location = New System.Drawing.Point(8, 8)
        Me.optPortrait2.Name = "optPortrait2"
        Me.optPortrait2.Size = New System.Drawing.Size(58, 17)
        Me.optPortrait2.TabIndex = 0
        Me.optPortrait2.TabStop = True
        Me.optPortrait2.Text = "Portrait"
        Me.optPortrait2.UseVisualStyleBackColor = True
        '
        'rtb2
        '
        Me.rtb2.Location = New System.Drawing.Point(731, 59)
        Me.rtb2.Name = "rtb2"
        Me.rtb2.Size = New System.Drawing.Size(51, 59)
        Me.rtb2.TabIndex = 18
        Me.rtb2.Text = ""
        Me.rtb2.Visible = False
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Location = New System.Drawing.Point(309, 16)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(190, 158)
        Me.TabControl3.TabIndex = 17
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.grdData)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(182, 132)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "Select data"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'grdData
        '
        Me.grdData.CheckedImage = CType(resources.GetObject("grdData.CheckedImage"), System.Drawing.Bitmap)
        Me.grdData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdData.Location = New System.Drawing.Point(3, 3)
        Me.grdData.Name = "grdData"
        Me.grdData.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdData.SelectionMode = CType(1, FlexCell.SelectionModeEnum)
        Me.grdData.Size = New System.Drawing.Size(176, 126)
        Me.grdData.TabIndex = 0
        Me.grdData.UncheckedImage = CType(resources.GetObject("grdData.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.grdTables)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(182, 132)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Text = "Select tables"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'grdTables
        '
        Me.grdTables.CheckedImage = CType(resources.GetObject("grdTables.CheckedImage"), System.Drawing.Bitmap)
        Me.grdTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdTables.Location = New System.Drawing.Point(3, 3)
        Me.grdTables.Name = "grdTables"
        Me.grdTables.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdTables.SelectionMode = CType(1, FlexCell.SelectionModeEnum)
        Me.grdTables.Size = New System.Drawing.Size(176, 126)
        Me.grdTables.TabIndex = 0
        Me.grdTables.UncheckedImage = CType(resources.GetObject("grdTables.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdDocs
        '
        Me.grdDocs.CheckedImage = CType(resources.GetObject("grdDocs.CheckedImage"), System.Drawing.Bitmap)
        Me.grdDocs.ExtendLastCol = True
        Me.grdDocs.Location = New System.Drawing.Point(15, 33)
        Me.grdDocs.Name = "grdDocs"
        Me.grdDocs.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdDocs.Size = New System.Drawing.Size(156, 141)
        Me.grdDocs.TabIndex = 14
        Me.grdDocs.UncheckedImage = CType(resources.GetObject("grdDocs.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 13)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "Existing Documents"
        '
        'cmdDeldoc
        '
        Me.cmdDeldoc.Location = New System.Drawing.Point(514, 98)
        Me.cmdDeldoc.Name = "cmdDeldoc"
        Me.cmdDeldoc.Size = New System.Drawing.Size(168, 34)
        Me.cmdDeldoc.TabIndex = 7
        Me.cmdDeldoc.Text = "Delete this document"
        Me.cmdDeldoc.UseVisualStyleBackColor = True
        '
        'cmdNewdoc
        '
        Me.cmdNewdoc.Location = New System.Drawing.Point(514, 59)
        Me.cmdNewdoc.Name = "cmdNewdoc"
        Me.cmdNewdoc.Size = New System.Drawing.Size(168, 34)
        Me.cmdNewdoc.TabIndex = 5
        Me.cmdNewdoc.Text = "Start a new document"
        Me.cmdNewdoc.UseVisualStyleBackColor = True
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(544, 33)
        Me.txtTitle.MaxLength = 50
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(138, 20)
        Me.txtTitle.TabIndex = 4
        Me.txtTitle.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(511, 36)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "Title"
        '
        'rtbDoc
        '
        Me.rtbDoc.AcceptsTab = True
        Me.rtbDoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbDoc.Location = New System.Drawing.Point(2, 39)
        Me.rtbDoc.Name = "rtbDoc"
        Me.rtbDoc.Size = New System.Drawing.Size(849, 388)
        Me.rtbDoc.TabIndex = 6
        Me.rtbDoc.Text = ""
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Panel13.Controls.Add(Me.Button3)
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.cmbFontsize)
        Me.Panel13.Controls.Add(Me.Label27)
        Me.Panel13.Controls.Add(Me.cmbFontname)
        Me.Panel13.Controls.Add(Me.Button4)
        Me.Panel13.Controls.Add(Me.Button9)
        Me.Panel13.Controls.Add(Me.Button11)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(854, 33)
        Me.Panel13.TabIndex = 5
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(309, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 21)
        Me.Button3.TabIndex = 7
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Location = New System.Drawing.Point(199, 6)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(20, 21)
        Me.Panel14.TabIndex = 6
        '
        'cmbFontsize
        '
        Me.cmbFontsize.FormattingEnabled = True
        Me.cmbFontsize.Location = New System.Drawing.Point(147, 6)
        Me.cmbFontsize.Name = "cmbFontsize"
        Me.cmbFontsize.Size = New System.Drawing.Size(46, 21)
        Me.cmbFontsize.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label27.Location = New System.Drawing.Point(13, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(28, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Font"
        '
        'cmbFontname
        '
        Me.cmbFontname.FormattingEnabled = True
        Me.cmbFontname.Location = New System.Drawing.Point(47, 6)
        Me.cmbFontname.Name = "cmbFontname"
        Me.cmbFontname.Size = New System.Drawing.Size(95, 21)
        Me.cmbFontname.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(253, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(23, 21)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "I"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(281, 6)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(23, 21)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "U"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(225, 6)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(23, 21)
        Me.Button11.TabIndex = 0
        Me.Button11.Text = "B"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel15)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(854, 647)
        Me.TabPage7.TabIndex = 9
        Me.TabPage7.Text = "Doc Printing"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Label28)
        Me.Panel15.Controls.Add(Me.Label24)
        Me.Panel15.Controls.Add(Me.CheckBox8)
        Me.Panel15.Controls.Add(Me.CheckBox1)
        Me.Panel15.Controls.Add(Me.CheckBox7)
        Me.Panel15.Controls.Add(Me.CheckBox2)
        Me.Panel15.Controls.Add(Me.CheckBox6)
        Me.Panel15.Controls.Add(Me.CheckBox3)
        Me.Panel15.Controls.Add(Me.CheckBox5)
        Me.Panel15.Controls.Add(Me.CheckBox4)
        Me.Panel15.Controls.Add(Me.grdStudents)
        Me.Panel15.Controls.Add(Me.cmdProcPrint)
        Me.Panel15.Controls.Add(Me.cmdSelect)
        Me.Panel15.Controls.Add(Me.lstIDs)
        Me.Panel15.Controls.Add(Me.Label30)
        Me.Panel15.Controls.Add(Me.Label31)
        Me.Panel15.Controls.Add(Me.lstStudents)
        Me.Panel15.Controls.Add(Me.Label33)
        Me.Panel15.Controls.Add(Me.Label34)
        Me.Panel15.Controls.Add(Me.Label35)
        Me.Panel15.Controls.Add(Me.lstDocs)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(854, 647)
        Me.Panel15.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(504, 83)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(214, 117)
        Me.Label28.TabIndex = 41
        Me.Label28.Text = resources.GetString("Label28.Text")
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(23, 537)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(170, 26)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "Click on a class in the third column" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to select all students in tha" & _
            "t class"
        '
        'CheckBox8
        '
        Me.CheckBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox8.Location = New System.Drawing.Point(167, 504)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox8.TabIndex = 39
        Me.CheckBox8.Text = "14"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Location = New System.Drawing.Point(26, 488)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "7"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox7.Location = New System.Drawing.Point(114, 504)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox7.TabIndex = 38
        Me.CheckBox7.Text = "13"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.Location = New System.Drawing.Point(73, 488)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox2.TabIndex = 33
        Me.CheckBox2.Text = "8"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox6.Location = New System.Drawing.Point(67, 504)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox6.TabIndex = 37
        Me.CheckBox6.Text = "12"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox3.Location = New System.Drawing.Point(120, 488)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox3.TabIndex = 34
        Me.CheckBox3.Text = "9"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox5.Location = New System.Drawing.Point(20, 504)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox5.TabIndex = 36
        Me.CheckBox5.Text = "11"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox4.Location = New System.Drawing.Point(167, 488)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox4.TabIndex = 35
        Me.CheckBox4.Text = "10"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'grdStudents
        '
        Me.grdStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdStudents.BackColorSel = System.Drawing.Color.LightBlue
        Me.grdStudents.CheckedImage = CType(resources.GetObject("grdStudents.CheckedImage"), System.Drawing.Bitmap)
        Me.grdStudents.Location = New System.Drawing.Point(223, 32)
        Me.grdStudents.Name = "grdStudents"
        Me.grdStudents.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdStudents.Size = New System.Drawing.Size(265, 438)
        Me.grdStudents.TabIndex = 14
        Me.grdStudents.UncheckedImage = CType(resources.GetObject("grdStudents.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmdProcPrint
        '
        Me.cmdProcPrint.Location = New System.Drawing.Point(507, 32)
        Me.cmdProcPrint.Name = "cmdProcPrint"
        Me.cmdProcPrint.Size = New System.Drawing.Size(132, 28)
        Me.cmdProcPrint.TabIndex = 13
        Me.cmdProcPrint.Text = "Proceed to Print"
        Me.cmdProcPrint.UseVisualStyleBackColor = True
        '
        'cmdSelect
        '
        Me.cmdSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect.Location = New System.Drawing.Point(223, 476)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(265, 25)
        Me.cmdSelect.TabIndex = 11
        Me.cmdSelect.Text = "Select all"
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'lstIDs
        '
        Me.lstIDs.FormattingEnabled = True
        Me.lstIDs.Location = New System.Drawing.Point(770, 63)
        Me.lstIDs.Name = "lstIDs"
        Me.lstIDs.Size = New System.Drawing.Size(58, 264)
        Me.lstIDs.Sorted = True
        Me.lstIDs.TabIndex = 10
        Me.lstIDs.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(270, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(139, 13)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "Select the student(s) to print"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(504, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(44, 13)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "Step 3"
        '
        'lstStudents
        '
        Me.lstStudents.FormattingEnabled = True
        Me.lstStudents.Location = New System.Drawing.Point(507, 219)
        Me.lstStudents.Name = "lstStudents"
        Me.lstStudents.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstStudents.Size = New System.Drawing.Size(339, 251)
        Me.lstStudents.Sorted = True
        Me.lstStudents.TabIndex = 6
        Me.lstStudents.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(220, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(44, 13)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Step 2"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(65, 13)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(140, 13)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Select the document to print"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(15, 13)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Step 1"
        '
        'lstDocs
        '
        Me.lstDocs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstDocs.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDocs.FormattingEnabled = True
        Me.lstDocs.ItemHeight = 14
        Me.lstDocs.Location = New System.Drawing.Point(18, 32)
        Me.lstDocs.Name = "lstDocs"
        Me.lstDocs.Size = New System.Drawing.Size(187, 438)
        Me.lstDocs.TabIndex = 0
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.grdLitnum)
        Me.TabPage11.Controls.Add(Me.grdSummary)
        Me.TabPage11.Controls.Add(Me.grdHold)
        Me.TabPage11.Controls.Add(Me.lblWhichkid)
        Me.TabPage11.Controls.Add(Me.Label36)
        Me.TabPage11.Controls.Add(Me.optByYear)
        Me.TabPage11.Controls.Add(Me.GroupBox10)
        Me.TabPage11.Controls.Add(Me.Label32)
        Me.TabPage11.Controls.Add(Me.lstPrintGroup)
        Me.TabPage11.Controls.Add(Me.GroupBox9)
        Me.TabPage11.Controls.Add(Me.Label26)
        Me.TabPage11.Controls.Add(Me.Button7)
        Me.TabPage11.Controls.Add(Me.Label29)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(854, 647)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Student data"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'grdLitnum
        '
        Me.grdLitnum.CheckedImage = CType(resources.GetObject("grdLitnum.CheckedImage"), System.Drawing.Bitmap)
        Me.grdLitnum.Cols = 4
        Me.grdLitnum.Location = New System.Drawing.Point(654, 367)
        Me.grdLitnum.Name = "grdLitnum"
        Me.grdLitnum.Rows = 3
        Me.grdLitnum.Size = New System.Drawing.Size(144, 101)
        Me.grdLitnum.TabIndex = 26
        Me.grdLitnum.UncheckedImage = CType(resources.GetObject("grdLitnum.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdLitnum.Visible = False
        '
        'grdSummary
        '
        Me.grdSummary.CheckedImage = CType(resources.GetObject("grdSummary.CheckedImage"), System.Drawing.Bitmap)
        Me.grdSummary.Location = New System.Drawing.Point(654, 260)
        Me.grdSummary.Name = "grdSummary"
        Me.grdSummary.Size = New System.Drawing.Size(144, 101)
        Me.grdSummary.TabIndex = 25
        Me.grdSummary.UncheckedImage = CType(resources.GetObject("grdSummary.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdSummary.Visible = False
        '
        'grdHold
        '
        Me.grdHold.CheckedImage = CType(resources.GetObject("grdHold.CheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.Location = New System.Drawing.Point(654, 151)
        Me.grdHold.Name = "grdHold"
        Me.grdHold.Size = New System.Drawing.Size(144, 101)
        Me.grdHold.TabIndex = 24
        Me.grdHold.UncheckedImage = CType(resources.GetObject("grdHold.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.Visible = False
        '
        'lblWhichkid
        '
        Me.lblWhichkid.AutoSize = True
        Me.lblWhichkid.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhichkid.Location = New System.Drawing.Point(273, 296)
        Me.lblWhichkid.Name = "lblWhichkid"
        Me.lblWhichkid.Size = New System.Drawing.Size(0, 16)
        Me.lblWhichkid.TabIndex = 23
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(273, 245)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(314, 32)
        Me.Label36.TabIndex = 22
        Me.Label36.Text = "Please note that the files will be generated in a folder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "named 'Individual student exports' on" & _
            " your desktop."
        '
        'optByYear
        '
        Me.optByYear.Controls.Add(Me.optNZQADetails)
        Me.optByYear.Controls.Add(Me.optBoth)
        Me.optByYear.Controls.Add(Me.optFIDetails)
        Me.optByYear.Location = New System.Drawing.Point(29, 209)
        Me.optByYear.Name = "optByYear"
        Me.optByYear.Size = New System.Drawing.Size(210, 107)
        Me.optByYear.TabIndex = 21
        Me.optByYear.TabStop = False
        Me.optByYear.Text = " Include which data"
        '
        'optNZQADetails
        '
        Me.optNZQADetails.AutoSize = True
        Me.optNZQADetails.Location = New System.Drawing.Point(16, 51)
        Me.optNZQADetails.Name = "optNZQADetails"
        Me.optNZQADetails.Size = New System.Drawing.Size(149, 17)
        Me.optNZQADetails.TabIndex = 17
        Me.optNZQADetails.Text = "Include their NZQA details"
        Me.optNZQADetails.UseVisualStyleBackColor = True
        '
        'optBoth
        '
        Me.optBoth.AutoSize = True
        Me.optBoth.Location = New System.Drawing.Point(16, 76)
        Me.optBoth.Name = "optBoth"
        Me.optBoth.Size = New System.Drawing.Size(142, 17)
        Me.optBoth.TabIndex = 18
        Me.optBoth.Text = "Include both sets of data"
        Me.optBoth.UseVisualStyleBackColor = True
        '
        'optFIDetails
        '
        Me.optFIDetails.AutoSize = True
        Me.optFIDetails.Location = New System.Drawing.Point(16, 27)
        Me.optFIDetails.Name = "optFIDetails"
        Me.optFIDetails.Size = New System.Drawing.Size(128, 17)
        Me.optFIDetails.TabIndex = 16
        Me.optFIDetails.Text = "Include their FI details"
        Me.optFIDetails.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.optByGroup)
        Me.GroupBox10.Controls.Add(Me.optByClass)
        Me.GroupBox10.Controls.Add(Me.optYearlevels)
        Me.GroupBox10.Location = New System.Drawing.Point(265, 104)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(180, 119)
        Me.GroupBox10.TabIndex = 20
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Print these students "
        '
        'optByGroup
        '
        Me.optByGroup.AutoSize = True
        Me.optByGroup.Location = New System.Drawing.Point(27, 76)
        Me.optByGroup.Name = "optByGroup"
        Me.optByGroup.Size = New System.Drawing.Size(127, 17)
        Me.optByGroup.TabIndex = 19
        Me.optByGroup.Text = "Print by vertical group"
        Me.optByGroup.UseVisualStyleBackColor = True
        '
        'optByClass
        '
        Me.optByClass.AutoSize = True
        Me.optByClass.Location = New System.Drawing.Point(27, 53)
        Me.optByClass.Name = "optByClass"
        Me.optByClass.Size = New System.Drawing.Size(135, 17)
        Me.optByClass.TabIndex = 14
        Me.optByClass.Text = "Print by horizontal class"
        Me.optByClass.UseVisualStyleBackColor = True
        '
        'optYearlevels
        '
        Me.optYearlevels.AutoSize = True
        Me.optYearlevels.Checked = True
        Me.optYearlevels.Location = New System.Drawing.Point(27, 30)
        Me.optYearlevels.Name = "optYearlevels"
        Me.optYearlevels.Size = New System.Drawing.Size(108, 17)
        Me.optYearlevels.TabIndex = 15
        Me.optYearlevels.TabStop = True
        Me.optYearlevels.Text = "Print by year level"
        Me.optYearlevels.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(460, 83)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(142, 13)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = "Select required year level(s)"
        '
        'lstPrintGroup
        '
        Me.lstPrintGroup.FormattingEnabled = True
        Me.lstPrintGroup.Items.AddRange(New Object() {"Year 7", "Year 8", "Year 9", "Year 10", "Year 11", "Year 12", "Year 13", "Year 14"})
        Me.lstPrintGroup.Location = New System.Drawing.Point(463, 109)
        Me.lstPrintGroup.Name = "lstPrintGroup"
        Me.lstPrintGroup.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstPrintGroup.Size = New System.Drawing.Size(139, 121)
        Me.lstPrintGroup.TabIndex = 16
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.optYearCurrent)
        Me.GroupBox9.Controls.Add(Me.optYearAll)
        Me.GroupBox9.Location = New System.Drawing.Point(29, 104)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(210, 84)
        Me.GroupBox9.TabIndex = 11
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Print all or current year(s)"
        '
        'optYearCurrent
        '
        Me.optYearCurrent.AutoSize = True
        Me.optYearCurrent.Location = New System.Drawing.Point(16, 55)
        Me.optYearCurrent.Name = "optYearCurrent"
        Me.optYearCurrent.Size = New System.Drawing.Size(178, 17)
        Me.optYearCurrent.TabIndex = 17
        Me.optYearCurrent.Text = "Print just their current year's data"
        Me.optYearCurrent.UseVisualStyleBackColor = True
        '
        'optYearAll
        '
        Me.optYearAll.AutoSize = True
        Me.optYearAll.Location = New System.Drawing.Point(16, 32)
        Me.optYearAll.Name = "optYearAll"
        Me.optYearAll.Size = New System.Drawing.Size(179, 17)
        Me.optYearAll.TabIndex = 16
        Me.optYearAll.Text = " Print ALL of each student's data"
        Me.optYearAll.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(26, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(401, 39)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = resources.GetString("Label26.Text")
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(30, 332)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(209, 36)
        Me.Button7.TabIndex = 9
        Me.Button7.Text = "Proceed to print"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(26, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(142, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "Exports of Student Data"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(312, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Select those to print"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.optSeparate)
        Me.GroupBox12.Controls.Add(Me.otAllinone)
        Me.GroupBox12.Location = New System.Drawing.Point(165, 287)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(117, 85)
        Me.GroupBox12.TabIndex = 14
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = " Print "
        '
        'optSeparate
        '
        Me.optSeparate.AutoSize = True
        Me.optSeparate.Location = New System.Drawing.Point(13, 50)
        Me.optSeparate.Name = "optSeparate"
        Me.optSeparate.Size = New System.Drawing.Size(88, 17)
        Me.optSeparate.TabIndex = 1
        Me.optSeparate.Text = "Separate lists"
        Me.optSeparate.UseVisualStyleBackColor = True
        '
        'otAllinone
        '
        Me.otAllinone.AutoSize = True
        Me.otAllinone.Checked = True
        Me.otAllinone.Location = New System.Drawing.Point(13, 27)
        Me.otAllinone.Name = "otAllinone"
        Me.otAllinone.Size = New System.Drawing.Size(83, 17)
        Me.otAllinone.TabIndex = 0
        Me.otAllinone.TabStop = True
        Me.otAllinone.Text = "All in one list"
        Me.otAllinone.UseVisualStyleBackColor = True
        '
        'frmFIPrints
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1022, 673)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmFIPrints"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.cpp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.optOrder1.ResumeLayout(False)
        Me.optOrder1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.optByYear.ResumeLayout(False)
        Me.optByYear.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
