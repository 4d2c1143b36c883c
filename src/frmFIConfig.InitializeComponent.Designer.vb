Imports System
Imports System.Data
Imports System.Object
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Strings
Imports FlexCell
Imports System.Reflection
Imports System.IO

Partial Public Class frmFIConfig
     Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIConfig))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.cmdChoices = New System.Windows.Forms.Button
        Me.cmdLogo = New System.Windows.Forms.Button
        Me.cmdcalendar = New System.Windows.Forms.Button
        Me.cmdGlobals = New System.Windows.Forms.Button
        Me.cmdStudents = New System.Windows.Forms.Button
        Me.cmdUsers = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.cmdOptcodes = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.btnSMS = New System.Windows.Forms.Button
        Me.btnTimes = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.tabConfig = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkConfig = New System.Windows.Forms.CheckBox
        Me.pnlPasswords = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.optpassword2 = New System.Windows.Forms.RadioButton
        Me.optPassword1 = New System.Windows.Forms.RadioButton
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblStaff = New System.Windows.Forms.Label
        Me.grdStaff = New FlexCell.Grid
        Me.chkRecord = New System.Windows.Forms.CheckBox
        Me.chkUsers = New System.Windows.Forms.CheckBox
        Me.chkSchedules = New System.Windows.Forms.CheckBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtEntrycode = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.grdUsers = New FlexCell.Grid
        Me.Label27 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtGatewayPath = New System.Windows.Forms.TextBox
        Me.optgateway2 = New System.Windows.Forms.RadioButton
        Me.optGateway1 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtStarPath = New System.Windows.Forms.TextBox
        Me.optStar2 = New System.Windows.Forms.RadioButton
        Me.OptStar1 = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.cmbPassword = New System.Windows.Forms.ComboBox
        Me.chk1234 = New System.Windows.Forms.CheckBox
        Me.txtDigits = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.chkAllocate = New System.Windows.Forms.CheckBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtCMPath = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.optNeither = New System.Windows.Forms.RadioButton
        Me.optKamar = New System.Windows.Forms.RadioButton
        Me.optMUSAC = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cmbAlarm = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.chkAlarm = New System.Windows.Forms.CheckBox
        Me.vsfSched = New FlexCell.Grid
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmdForecolour = New System.Windows.Forms.Button
        Me.cmdBackcolour = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.picPalette1 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.txtProvider = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.grdCodes = New FlexCell.Grid
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.RadioButton35 = New System.Windows.Forms.RadioButton
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.RadioButton36 = New System.Windows.Forms.RadioButton
        Me.Label55 = New System.Windows.Forms.Label
        Me.RadioButton37 = New System.Windows.Forms.RadioButton
        Me.lblYear = New System.Windows.Forms.Label
        Me.cmbYear = New System.Windows.Forms.ComboBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.RadioButton25 = New System.Windows.Forms.RadioButton
        Me.RadioButton22 = New System.Windows.Forms.RadioButton
        Me.Label47 = New System.Windows.Forms.Label
        Me.RadioButton23 = New System.Windows.Forms.RadioButton
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.RadioButton34 = New System.Windows.Forms.RadioButton
        Me.RadioButton20 = New System.Windows.Forms.RadioButton
        Me.Label46 = New System.Windows.Forms.Label
        Me.RadioButton21 = New System.Windows.Forms.RadioButton
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.RadioButton33 = New System.Windows.Forms.RadioButton
        Me.RadioButton18 = New System.Windows.Forms.RadioButton
        Me.Label45 = New System.Windows.Forms.Label
        Me.RadioButton19 = New System.Windows.Forms.RadioButton
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.RadioButton32 = New System.Windows.Forms.RadioButton
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.RadioButton17 = New System.Windows.Forms.RadioButton
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.RadioButton31 = New System.Windows.Forms.RadioButton
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.Label43 = New System.Windows.Forms.Label
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.RadioButton30 = New System.Windows.Forms.RadioButton
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.Label42 = New System.Windows.Forms.Label
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.RadioButton29 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.Label41 = New System.Windows.Forms.Label
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.RadioButton28 = New System.Windows.Forms.RadioButton
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.Label40 = New System.Windows.Forms.Label
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.RadioButton27 = New System.Windows.Forms.RadioButton
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.Label39 = New System.Windows.Forms.Label
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.RadioButton26 = New System.Windows.Forms.RadioButton
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.RadioButton24 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.Label37 = New System.Windows.Forms.Label
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.chkStudentAccess2 = New System.Windows.Forms.CheckBox
        Me.chkStudentaccess1 = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtPhotoDir = New System.Windows.Forms.TextBox
        Me.cmbPhotoformat = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.txtMinutes = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.optNo = New System.Windows.Forms.RadioButton
        Me.optYes = New System.Windows.Forms.RadioButton
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.grdEvents = New FlexCell.Grid
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.cmdSelectLogo = New System.Windows.Forms.Button
        Me.Label64 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtEntry = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.txtcategory = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConfig.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlPasswords.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPalette1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdChoices)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdLogo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdcalendar)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdGlobals)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdStudents)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdUsers)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmdOptcodes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnSMS)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnTimes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabConfig)
        Me.SplitContainer1.Size = New System.Drawing.Size(935, 676)
        Me.SplitContainer1.SplitterDistance = 156
        Me.SplitContainer1.TabIndex = 4
        '
        'cmdChoices
        '
        Me.cmdChoices.Location = New System.Drawing.Point(12, 445)
        Me.cmdChoices.Name = "cmdChoices"
        Me.cmdChoices.Size = New System.Drawing.Size(131, 33)
        Me.cmdChoices.TabIndex = 17
        Me.cmdChoices.Text = "Edit Student Popups"
        Me.cmdChoices.UseVisualStyleBackColor = True
        '
        'cmdLogo
        '
        Me.cmdLogo.Location = New System.Drawing.Point(12, 403)
        Me.cmdLogo.Name = "cmdLogo"
        Me.cmdLogo.Size = New System.Drawing.Size(131, 33)
        Me.cmdLogo.TabIndex = 16
        Me.cmdLogo.Text = "Document Logo"
        Me.cmdLogo.UseVisualStyleBackColor = True
        '
        'cmdcalendar
        '
        Me.cmdcalendar.Location = New System.Drawing.Point(12, 364)
        Me.cmdcalendar.Name = "cmdcalendar"
        Me.cmdcalendar.Size = New System.Drawing.Size(131, 33)
        Me.cmdcalendar.TabIndex = 15
        Me.cmdcalendar.Text = "Event Calendar"
        Me.cmdcalendar.UseVisualStyleBackColor = True
        '
        'cmdGlobals
        '
        Me.cmdGlobals.FlatAppearance.BorderSize = 0
        Me.cmdGlobals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGlobals.Location = New System.Drawing.Point(12, 51)
        Me.cmdGlobals.Name = "cmdGlobals"
        Me.cmdGlobals.Size = New System.Drawing.Size(131, 33)
        Me.cmdGlobals.TabIndex = 14
        Me.cmdGlobals.Text = "Global Settings"
        Me.cmdGlobals.UseVisualStyleBackColor = True
        '
        'cmdStudents
        '
        Me.cmdStudents.Location = New System.Drawing.Point(12, 325)
        Me.cmdStudents.Name = "cmdStudents"
        Me.cmdStudents.Size = New System.Drawing.Size(131, 33)
        Me.cmdStudents.TabIndex = 13
        Me.cmdStudents.Text = "FIStudent Rights"
        Me.cmdStudents.UseVisualStyleBackColor = True
        '
        'cmdUsers
        '
        Me.cmdUsers.FlatAppearance.BorderSize = 0
        Me.cmdUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUsers.Location = New System.Drawing.Point(12, 12)
        Me.cmdUsers.Name = "cmdUsers"
        Me.cmdUsers.Size = New System.Drawing.Size(131, 33)
        Me.cmdUsers.TabIndex = 12
        Me.cmdUsers.Text = "Users"
        Me.cmdUsers.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 286)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(131, 33)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "The 'Copy from' buttons" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Button4.UseVisualStyleBackColor = True
        '
        'cmdOptcodes
        '
        Me.cmdOptcodes.Location = New System.Drawing.Point(12, 247)
        Me.cmdOptcodes.Name = "cmdOptcodes"
        Me.cmdOptcodes.Size = New System.Drawing.Size(131, 33)
        Me.cmdOptcodes.TabIndex = 10
        Me.cmdOptcodes.Text = "Option codes"
        Me.cmdOptcodes.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 208)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(131, 33)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Sending Emails"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 169)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(131, 33)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Custom Colours"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnSMS
        '
        Me.btnSMS.Location = New System.Drawing.Point(12, 130)
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.Size = New System.Drawing.Size(131, 33)
        Me.btnSMS.TabIndex = 7
        Me.btnSMS.Text = "Package links"
        Me.btnSMS.UseVisualStyleBackColor = True
        '
        'btnTimes
        '
        Me.btnTimes.FlatAppearance.BorderSize = 0
        Me.btnTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimes.Location = New System.Drawing.Point(12, 91)
        Me.btnTimes.Name = "btnTimes"
        Me.btnTimes.Size = New System.Drawing.Size(131, 33)
        Me.btnTimes.TabIndex = 6
        Me.btnTimes.Text = "Appointment Times"
        Me.btnTimes.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(156, 676)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(775, 10)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'tabConfig
        '
        Me.tabConfig.Controls.Add(Me.TabPage3)
        Me.tabConfig.Controls.Add(Me.TabPage2)
        Me.tabConfig.Controls.Add(Me.TabPage1)
        Me.tabConfig.Controls.Add(Me.TabPage4)
        Me.tabConfig.Controls.Add(Me.TabPage5)
        Me.tabConfig.Controls.Add(Me.TabPage6)
        Me.tabConfig.Controls.Add(Me.TabPage7)
        Me.tabConfig.Controls.Add(Me.TabPage8)
        Me.tabConfig.Controls.Add(Me.TabPage9)
        Me.tabConfig.Controls.Add(Me.TabPage10)
        Me.tabConfig.Controls.Add(Me.TabPage11)
        Me.tabConfig.Controls.Add(Me.TabPage12)
        Me.tabConfig.Controls.Add(Me.TabPage13)
        Me.tabConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabConfig.Location = New System.Drawing.Point(0, 0)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.SelectedIndex = 0
        Me.tabConfig.Size = New System.Drawing.Size(775, 676)
        Me.tabConfig.TabIndex = 3
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(767, 650)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Users"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkConfig)
        Me.Panel3.Controls.Add(Me.pnlPasswords)
        Me.Panel3.Controls.Add(Me.lblStaff)
        Me.Panel3.Controls.Add(Me.grdStaff)
        Me.Panel3.Controls.Add(Me.chkRecord)
        Me.Panel3.Controls.Add(Me.chkUsers)
        Me.Panel3.Controls.Add(Me.chkSchedules)
        Me.Panel3.Controls.Add(Me.txtName)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.CheckBox9)
        Me.Panel3.Controls.Add(Me.CheckBox8)
        Me.Panel3.Controls.Add(Me.txtPassword)
        Me.Panel3.Controls.Add(Me.txtEntrycode)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.cmdAdd)
        Me.Panel3.Controls.Add(Me.grdUsers)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(767, 650)
        Me.Panel3.TabIndex = 0
        '
        'chkConfig
        '
        Me.chkConfig.AutoSize = True
        Me.chkConfig.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkConfig.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConfig.Location = New System.Drawing.Point(238, 333)
        Me.chkConfig.Name = "chkConfig"
        Me.chkConfig.Size = New System.Drawing.Size(200, 18)
        Me.chkConfig.TabIndex = 24
        Me.chkConfig.Text = "Can alter configuration settings "
        Me.chkConfig.UseVisualStyleBackColor = True
        '
        'pnlPasswords
        '
        Me.pnlPasswords.Controls.Add(Me.Label24)
        Me.pnlPasswords.Controls.Add(Me.optpassword2)
        Me.pnlPasswords.Controls.Add(Me.optPassword1)
        Me.pnlPasswords.Controls.Add(Me.lblPassword)
        Me.pnlPasswords.Location = New System.Drawing.Point(465, 50)
        Me.pnlPasswords.Name = "pnlPasswords"
        Me.pnlPasswords.Size = New System.Drawing.Size(286, 77)
        Me.pnlPasswords.TabIndex = 23
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(20, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(233, 26)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "Passwords will default to entry code as MUSAC " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "passwords canno" & _
            "t be decrypted here"
        '
        'optpassword2
        '
        Me.optpassword2.AutoSize = True
        Me.optpassword2.Location = New System.Drawing.Point(3, 57)
        Me.optpassword2.Name = "optpassword2"
        Me.optpassword2.Size = New System.Drawing.Size(278, 17)
        Me.optpassword2.TabIndex = 23
        Me.optpassword2.Text = "Use Surname as entry code && First name as password"
        Me.optpassword2.UseVisualStyleBackColor = True
        '
        'optPassword1
        '
        Me.optPassword1.AutoSize = True
        Me.optPassword1.Checked = True
        Me.optPassword1.Location = New System.Drawing.Point(3, 3)
        Me.optPassword1.Name = "optPassword1"
        Me.optPassword1.Size = New System.Drawing.Size(173, 17)
        Me.optPassword1.TabIndex = 22
        Me.optPassword1.TabStop = True
        Me.optPassword1.Text = "Use MUSAC's staff entry codes"
        Me.optPassword1.UseVisualStyleBackColor = True
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(45, 42)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(0, 13)
        Me.lblPassword.TabIndex = 12
        Me.lblPassword.Visible = False
        '
        'lblStaff
        '
        Me.lblStaff.AutoSize = True
        Me.lblStaff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStaff.Location = New System.Drawing.Point(544, 28)
        Me.lblStaff.Name = "lblStaff"
        Me.lblStaff.Size = New System.Drawing.Size(133, 13)
        Me.lblStaff.TabIndex = 20
        Me.lblStaff.Text = "Add staff from MUSAC"
        '
        'grdStaff
        '
        Me.grdStaff.CheckedImage = CType(resources.GetObject("grdStaff.CheckedImage"), System.Drawing.Bitmap)
        Me.grdStaff.Location = New System.Drawing.Point(465, 133)
        Me.grdStaff.Name = "grdStaff"
        Me.grdStaff.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdStaff.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdStaff.Size = New System.Drawing.Size(286, 360)
        Me.grdStaff.TabIndex = 19
        Me.grdStaff.UncheckedImage = CType(resources.GetObject("grdStaff.UncheckedImage"), System.Drawing.Bitmap)
        '
        'chkRecord
        '
        Me.chkRecord.AutoSize = True
        Me.chkRecord.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRecord.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRecord.Location = New System.Drawing.Point(239, 295)
        Me.chkRecord.Name = "chkRecord"
        Me.chkRecord.Size = New System.Drawing.Size(199, 32)
        Me.chkRecord.TabIndex = 18
        Me.chkRecord.Text = "Can delete records of student  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "data changes"
        Me.chkRecord.UseVisualStyleBackColor = True
        '
        'chkUsers
        '
        Me.chkUsers.AutoSize = True
        Me.chkUsers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUsers.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUsers.Location = New System.Drawing.Point(238, 272)
        Me.chkUsers.Name = "chkUsers"
        Me.chkUsers.Size = New System.Drawing.Size(200, 18)
        Me.chkUsers.TabIndex = 17
        Me.chkUsers.Text = "Can access User definitions       "
        Me.chkUsers.UseVisualStyleBackColor = True
        '
        'chkSchedules
        '
        Me.chkSchedules.AutoSize = True
        Me.chkSchedules.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSchedules.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSchedules.Location = New System.Drawing.Point(238, 244)
        Me.chkSchedules.Name = "chkSchedules"
        Me.chkSchedules.Size = New System.Drawing.Size(200, 18)
        Me.chkSchedules.TabIndex = 16
        Me.chkSchedules.Text = "Can access others' schedules    "
        Me.chkSchedules.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(332, 77)
        Me.txtName.MaxLength = 30
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(102, 22)
        Me.txtName.TabIndex = 11
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(234, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 14)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "User name"
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.Location = New System.Drawing.Point(235, 216)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(203, 18)
        Me.CheckBox9.TabIndex = 15
        Me.CheckBox9.Text = "Can access Senstive Notes        "
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.Location = New System.Drawing.Point(237, 186)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(201, 18)
        Me.CheckBox8.TabIndex = 14
        Me.CheckBox8.Text = "Can reveal students' passwords "
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(332, 136)
        Me.txtPassword.MaxLength = 10
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(102, 22)
        Me.txtPassword.TabIndex = 13
        '
        'txtEntrycode
        '
        Me.txtEntrycode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntrycode.Location = New System.Drawing.Point(332, 105)
        Me.txtEntrycode.MaxLength = 20
        Me.txtEntrycode.Name = "txtEntrycode"
        Me.txtEntrycode.Size = New System.Drawing.Size(102, 22)
        Me.txtEntrycode.TabIndex = 12
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(234, 139)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 14)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Password"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(234, 108)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(67, 14)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Entry code"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(28, 456)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(177, 27)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Remove the selected user"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(28, 423)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(177, 27)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Add a new user"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'grdUsers
        '
        Me.grdUsers.CheckedImage = CType(resources.GetObject("grdUsers.CheckedImage"), System.Drawing.Bitmap)
        Me.grdUsers.Location = New System.Drawing.Point(28, 58)
        Me.grdUsers.Name = "grdUsers"
        Me.grdUsers.Size = New System.Drawing.Size(177, 359)
        Me.grdUsers.TabIndex = 1
        Me.grdUsers.UncheckedImage = CType(resources.GetObject("grdUsers.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(31, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(249, 14)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "People given rights to use this package"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(767, 650)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Paths"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtGatewayPath)
        Me.GroupBox3.Controls.Add(Me.optgateway2)
        Me.GroupBox3.Controls.Add(Me.optGateway1)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(33, 442)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(586, 115)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Gateway Path "
        '
        'txtGatewayPath
        '
        Me.txtGatewayPath.Location = New System.Drawing.Point(224, 51)
        Me.txtGatewayPath.Name = "txtGatewayPath"
        Me.txtGatewayPath.Size = New System.Drawing.Size(196, 20)
        Me.txtGatewayPath.TabIndex = 18
        '
        'optgateway2
        '
        Me.optgateway2.AutoSize = True
        Me.optgateway2.Location = New System.Drawing.Point(39, 81)
        Me.optgateway2.Name = "optgateway2"
        Me.optgateway2.Size = New System.Drawing.Size(151, 17)
        Me.optgateway2.TabIndex = 17
        Me.optgateway2.Text = "We are not using Gateway"
        Me.optgateway2.UseVisualStyleBackColor = True
        '
        'optGateway1
        '
        Me.optGateway1.AutoSize = True
        Me.optGateway1.Location = New System.Drawing.Point(39, 51)
        Me.optGateway1.Name = "optGateway1"
        Me.optGateway1.Size = New System.Drawing.Size(133, 17)
        Me.optGateway1.TabIndex = 16
        Me.optGateway1.Text = "We are using Gateway"
        Me.optGateway1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(453, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Is your school using Selbetor's Gateway Management package?"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtStarPath)
        Me.GroupBox2.Controls.Add(Me.optStar2)
        Me.GroupBox2.Controls.Add(Me.OptStar1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(33, 328)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(586, 108)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Star path "
        '
        'txtStarPath
        '
        Me.txtStarPath.Location = New System.Drawing.Point(222, 53)
        Me.txtStarPath.Name = "txtStarPath"
        Me.txtStarPath.Size = New System.Drawing.Size(196, 20)
        Me.txtStarPath.TabIndex = 15
        '
        'optStar2
        '
        Me.optStar2.AutoSize = True
        Me.optStar2.Location = New System.Drawing.Point(37, 76)
        Me.optStar2.Name = "optStar2"
        Me.optStar2.Size = New System.Drawing.Size(128, 17)
        Me.optStar2.TabIndex = 14
        Me.optStar2.Text = "We are not using Star"
        Me.optStar2.UseVisualStyleBackColor = True
        '
        'OptStar1
        '
        Me.OptStar1.AutoSize = True
        Me.OptStar1.Location = New System.Drawing.Point(37, 53)
        Me.OptStar1.Name = "OptStar1"
        Me.OptStar1.Size = New System.Drawing.Size(110, 17)
        Me.OptStar1.TabIndex = 13
        Me.OptStar1.Text = "We are using Star"
        Me.OptStar1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(33, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(421, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Is your school using Selbetor's Star Management package?"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.cmbPassword)
        Me.GroupBox1.Controls.Add(Me.chk1234)
        Me.GroupBox1.Controls.Add(Me.txtDigits)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.chkAllocate)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.txtCMPath)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.optNeither)
        Me.GroupBox1.Controls.Add(Me.optKamar)
        Me.GroupBox1.Controls.Add(Me.optMUSAC)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(33, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(586, 316)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " SMS Path "
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(333, 274)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(85, 13)
        Me.Label50.TabIndex = 20
        Me.Label50.Text = "Password format"
        '
        'cmbPassword
        '
        Me.cmbPassword.FormattingEnabled = True
        Me.cmbPassword.Location = New System.Drawing.Point(424, 271)
        Me.cmbPassword.Name = "cmbPassword"
        Me.cmbPassword.Size = New System.Drawing.Size(127, 21)
        Me.cmbPassword.TabIndex = 19
        '
        'chk1234
        '
        Me.chk1234.AutoSize = True
        Me.chk1234.Location = New System.Drawing.Point(40, 273)
        Me.chk1234.Name = "chk1234"
        Me.chk1234.Size = New System.Drawing.Size(270, 17)
        Me.chk1234.TabIndex = 18
        Me.chk1234.Text = "Initially, allocate every student the default pin : 1234"
        Me.chk1234.UseVisualStyleBackColor = True
        '
        'txtDigits
        '
        Me.txtDigits.Location = New System.Drawing.Point(525, 248)
        Me.txtDigits.MaxLength = 1
        Me.txtDigits.Name = "txtDigits"
        Me.txtDigits.Size = New System.Drawing.Size(27, 20)
        Me.txtDigits.TabIndex = 17
        Me.txtDigits.Text = "4"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(333, 251)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(147, 13)
        Me.Label49.TabIndex = 16
        Me.Label49.Text = "Password (pin number) digits :"
        '
        'chkAllocate
        '
        Me.chkAllocate.AutoSize = True
        Me.chkAllocate.Location = New System.Drawing.Point(40, 250)
        Me.chkAllocate.Name = "chkAllocate"
        Me.chkAllocate.Size = New System.Drawing.Size(234, 17)
        Me.chkAllocate.TabIndex = 15
        Me.chkAllocate.Text = "Yes, do allocate entry codes and passwords"
        Me.chkAllocate.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(33, 160)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(528, 78)
        Me.Label48.TabIndex = 14
        Me.Label48.Text = resources.GetString("Label48.Text")
        '
        'txtCMPath
        '
        Me.txtCMPath.Location = New System.Drawing.Point(219, 72)
        Me.txtCMPath.Name = "txtCMPath"
        Me.txtCMPath.Size = New System.Drawing.Size(199, 20)
        Me.txtCMPath.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(219, 98)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(199, 26)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "What do we do to link to Kamar?"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'optNeither
        '
        Me.optNeither.AutoSize = True
        Me.optNeither.Location = New System.Drawing.Point(35, 131)
        Me.optNeither.Name = "optNeither"
        Me.optNeither.Size = New System.Drawing.Size(164, 17)
        Me.optNeither.TabIndex = 11
        Me.optNeither.Text = "We are using neither of these"
        Me.optNeither.UseVisualStyleBackColor = True
        '
        'optKamar
        '
        Me.optKamar.AutoSize = True
        Me.optKamar.Location = New System.Drawing.Point(36, 103)
        Me.optKamar.Name = "optKamar"
        Me.optKamar.Size = New System.Drawing.Size(121, 17)
        Me.optKamar.TabIndex = 10
        Me.optKamar.Text = "We are using Kamar"
        Me.optKamar.UseVisualStyleBackColor = True
        '
        'optMUSAC
        '
        Me.optMUSAC.AutoSize = True
        Me.optMUSAC.Checked = True
        Me.optMUSAC.Location = New System.Drawing.Point(35, 75)
        Me.optMUSAC.Name = "optMUSAC"
        Me.optMUSAC.Size = New System.Drawing.Size(129, 17)
        Me.optMUSAC.TabIndex = 9
        Me.optMUSAC.TabStop = True
        Me.optMUSAC.Text = "We are using MUSAC"
        Me.optMUSAC.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(317, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "If so then information stored there will be available to this package"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(303, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Is your school using one of these systems?"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage1.Controls.Add(Me.cmbAlarm)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.chkAlarm)
        Me.TabPage1.Controls.Add(Me.vsfSched)
        Me.TabPage1.Controls.Add(Me.RadioButton3)
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(767, 650)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Schedule"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmbAlarm
        '
        Me.cmbAlarm.FormattingEnabled = True
        Me.cmbAlarm.Location = New System.Drawing.Point(554, 35)
        Me.cmbAlarm.Name = "cmbAlarm"
        Me.cmbAlarm.Size = New System.Drawing.Size(51, 21)
        Me.cmbAlarm.TabIndex = 10
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(442, 39)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(106, 13)
        Me.Label51.TabIndex = 9
        Me.Label51.Text = "Minutes in advance :"
        '
        'chkAlarm
        '
        Me.chkAlarm.AutoSize = True
        Me.chkAlarm.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAlarm.Location = New System.Drawing.Point(282, 38)
        Me.chkAlarm.Name = "chkAlarm"
        Me.chkAlarm.Size = New System.Drawing.Size(146, 17)
        Me.chkAlarm.TabIndex = 8
        Me.chkAlarm.Text = "Appointment alarm Active"
        Me.chkAlarm.UseVisualStyleBackColor = True
        '
        'vsfSched
        '
        Me.vsfSched.CheckedImage = CType(resources.GetObject("vsfSched.CheckedImage"), System.Drawing.Bitmap)
        Me.vsfSched.Location = New System.Drawing.Point(15, 58)
        Me.vsfSched.Name = "vsfSched"
        Me.vsfSched.Size = New System.Drawing.Size(766, 410)
        Me.vsfSched.TabIndex = 6
        Me.vsfSched.UncheckedImage = CType(resources.GetObject("vsfSched.UncheckedImage"), System.Drawing.Bitmap)
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton3.Location = New System.Drawing.Point(567, 17)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(55, 17)
        Me.RadioButton3.TabIndex = 5
        Me.RadioButton3.Text = "Month"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton2.Location = New System.Drawing.Point(507, 17)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.Text = "Week"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton1.Location = New System.Drawing.Point(280, 17)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(221, 17)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.Text = "Preferred initial schedule display         Day"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 26)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Specify the daily appointment times.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Use right-click to insert or dele" & _
            "te a blank entry."
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.cmdForecolour)
        Me.TabPage4.Controls.Add(Me.cmdBackcolour)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.TextBox8)
        Me.TabPage4.Controls.Add(Me.TextBox7)
        Me.TabPage4.Controls.Add(Me.TextBox6)
        Me.TabPage4.Controls.Add(Me.TextBox5)
        Me.TabPage4.Controls.Add(Me.TextBox4)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.PictureBox9)
        Me.TabPage4.Controls.Add(Me.PictureBox8)
        Me.TabPage4.Controls.Add(Me.PictureBox7)
        Me.TabPage4.Controls.Add(Me.PictureBox6)
        Me.TabPage4.Controls.Add(Me.TextBox2)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.TextBox1)
        Me.TabPage4.Controls.Add(Me.PictureBox5)
        Me.TabPage4.Controls.Add(Me.PictureBox3)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.picPalette1)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(767, 650)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Colours"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 312)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Sample possibilities"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(24, 188)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Your choice "
        '
        'cmdForecolour
        '
        Me.cmdForecolour.Location = New System.Drawing.Point(228, 130)
        Me.cmdForecolour.Name = "cmdForecolour"
        Me.cmdForecolour.Size = New System.Drawing.Size(115, 36)
        Me.cmdForecolour.TabIndex = 27
        Me.cmdForecolour.Text = "Select your foreground colour"
        Me.cmdForecolour.UseVisualStyleBackColor = True
        '
        'cmdBackcolour
        '
        Me.cmdBackcolour.Location = New System.Drawing.Point(97, 130)
        Me.cmdBackcolour.Name = "cmdBackcolour"
        Me.cmdBackcolour.Size = New System.Drawing.Size(109, 36)
        Me.cmdBackcolour.TabIndex = 26
        Me.cmdBackcolour.Text = "Select your background colour"
        Me.cmdBackcolour.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(319, 65)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = resources.GetString("Label15.Text")
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(146, 356)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(60, 23)
        Me.TextBox8.TabIndex = 24
        Me.TextBox8.Text = "Data"
        '
        'TextBox7
        '
        Me.TextBox7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(362, 356)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(61, 23)
        Me.TextBox7.TabIndex = 23
        Me.TextBox7.Text = "Data"
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(146, 468)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(60, 23)
        Me.TextBox6.TabIndex = 22
        Me.TextBox6.Text = "Data"
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(146, 412)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 23)
        Me.TextBox5.TabIndex = 21
        Me.TextBox5.Text = "Data"
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(362, 412)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(61, 23)
        Me.TextBox4.TabIndex = 20
        Me.TextBox4.Text = "Data"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(38, 415)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 16)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Description"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.BlueViolet
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(38, 471)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 16)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Description"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label12.Location = New System.Drawing.Point(38, 359)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Windows default"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.ForestGreen
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Yellow
        Me.Label11.Location = New System.Drawing.Point(272, 359)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Description"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Khaki
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(272, 415)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Description"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Location = New System.Drawing.Point(19, 339)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(205, 52)
        Me.PictureBox9.TabIndex = 12
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.BlueViolet
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Location = New System.Drawing.Point(19, 455)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(205, 52)
        Me.PictureBox8.TabIndex = 11
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Location = New System.Drawing.Point(19, 397)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(205, 52)
        Me.PictureBox7.TabIndex = 10
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.ForestGreen
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(239, 339)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(205, 52)
        Me.PictureBox6.TabIndex = 9
        Me.PictureBox6.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(362, 468)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(61, 23)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Text = "Data"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Firebrick
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Yellow
        Me.Label8.Location = New System.Drawing.Point(272, 471)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Description"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(297, 241)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(97, 23)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Text = "Data"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Khaki
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(239, 397)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(205, 52)
        Me.PictureBox5.TabIndex = 5
        Me.PictureBox5.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Firebrick
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(239, 455)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(205, 52)
        Me.PictureBox3.TabIndex = 3
        Me.PictureBox3.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(52, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(163, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Your text will be this colour"
        '
        'picPalette1
        '
        Me.picPalette1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.picPalette1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPalette1.Location = New System.Drawing.Point(19, 213)
        Me.picPalette1.Name = "picPalette1"
        Me.picPalette1.Size = New System.Drawing.Size(425, 87)
        Me.picPalette1.TabIndex = 1
        Me.picPalette1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(228, 19)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Selection of Colour Palette"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txtProvider)
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.txtEmail)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(767, 650)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Emails"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'txtProvider
        '
        Me.txtProvider.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvider.Location = New System.Drawing.Point(23, 268)
        Me.txtProvider.Name = "txtProvider"
        Me.txtProvider.Size = New System.Drawing.Size(335, 22)
        Me.txtProvider.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(20, 185)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(381, 64)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(23, 139)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(335, 22)
        Me.txtEmail.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(18, 107)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(360, 16)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "1.  The email address FROM which you are sending the email"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(20, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(410, 32)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Before you can send emails from within this program you must specify" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "two pieces of i" & _
            "nformation relating to your school's email system."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Sending Emails"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(767, 650)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Option codes"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.grdCodes)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(767, 650)
        Me.Panel1.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(22, 107)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(508, 26)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "For each subject in the left hand column enter the codes in the right hand column" & _
            ", separated by commas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e.g. Mathematics might use " & _
            "codes MAT, MAT111, MAT202, MAT3, LM1"
        '
        'grdCodes
        '
        Me.grdCodes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCodes.CheckedImage = CType(resources.GetObject("grdCodes.CheckedImage"), System.Drawing.Bitmap)
        Me.grdCodes.Location = New System.Drawing.Point(25, 146)
        Me.grdCodes.Name = "grdCodes"
        Me.grdCodes.Size = New System.Drawing.Size(707, 327)
        Me.grdCodes.TabIndex = 2
        Me.grdCodes.UncheckedImage = CType(resources.GetObject("grdCodes.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(21, 51)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(567, 39)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(22, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(203, 14)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Option subjects and their codes"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel2)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(767, 650)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Copy From"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CheckBox7)
        Me.Panel2.Controls.Add(Me.CheckBox6)
        Me.Panel2.Controls.Add(Me.CheckBox5)
        Me.Panel2.Controls.Add(Me.CheckBox4)
        Me.Panel2.Controls.Add(Me.CheckBox3)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(767, 650)
        Me.Panel2.TabIndex = 0
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.Location = New System.Drawing.Point(43, 342)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(290, 18)
        Me.CheckBox7.TabIndex = 10
        Me.CheckBox7.Text = "The buttons for 'Ideas and Thoughts' are visible"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.Location = New System.Drawing.Point(43, 307)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(215, 18)
        Me.CheckBox6.TabIndex = 9
        Me.CheckBox6.Text = "The buttons for 'Values' are visible"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(43, 271)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(307, 18)
        Me.CheckBox5.TabIndex = 8
        Me.CheckBox5.Text = "The buttons for 'Qualities and Strengths' are visible"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(43, 232)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(253, 18)
        Me.CheckBox4.TabIndex = 7
        Me.CheckBox4.Text = "The buttons for 'Best subjects' are visible"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(43, 193)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(279, 18)
        Me.CheckBox3.TabIndex = 6
        Me.CheckBox3.Text = "The buttons for 'Favourite subjects' are visible"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(43, 154)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(204, 18)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "The buttons for 'Skills' are visible"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(43, 123)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(229, 18)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "The buttons for 'Interests' are visible"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(40, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(442, 56)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = resources.GetString("Label26.Text")
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(767, 650)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Blank"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Panel4)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(767, 650)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Student entry"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel16)
        Me.Panel4.Controls.Add(Me.lblYear)
        Me.Panel4.Controls.Add(Me.cmbYear)
        Me.Panel4.Controls.Add(Me.Panel14)
        Me.Panel4.Controls.Add(Me.Panel13)
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Controls.Add(Me.Panel11)
        Me.Panel4.Controls.Add(Me.Panel10)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label38)
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.Label35)
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.chkStudentAccess2)
        Me.Panel4.Controls.Add(Me.chkStudentaccess1)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(767, 650)
        Me.Panel4.TabIndex = 0
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.RadioButton35)
        Me.Panel16.Controls.Add(Me.CheckBox15)
        Me.Panel16.Controls.Add(Me.RadioButton36)
        Me.Panel16.Controls.Add(Me.Label55)
        Me.Panel16.Controls.Add(Me.RadioButton37)
        Me.Panel16.Location = New System.Drawing.Point(26, 289)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(730, 26)
        Me.Panel16.TabIndex = 26
        '
        'RadioButton35
        '
        Me.RadioButton35.AutoSize = True
        Me.RadioButton35.Location = New System.Drawing.Point(198, 4)
        Me.RadioButton35.Name = "RadioButton35"
        Me.RadioButton35.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton35.TabIndex = 18
        Me.RadioButton35.Text = "Neither"
        Me.RadioButton35.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox15.Location = New System.Drawing.Point(473, 5)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(252, 17)
        Me.CheckBox15.TabIndex = 16
        Me.CheckBox15.Text = "They can use the Gateway auto-update buttons"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'RadioButton36
        '
        Me.RadioButton36.AutoSize = True
        Me.RadioButton36.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton36.Name = "RadioButton36"
        Me.RadioButton36.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton36.TabIndex = 14
        Me.RadioButton36.Text = "Edit"
        Me.RadioButton36.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(10, 4)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(154, 13)
        Me.Label55.TabIndex = 13
        Me.Label55.Text = "Access their Work Experiences"
        '
        'RadioButton37
        '
        Me.RadioButton37.AutoSize = True
        Me.RadioButton37.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton37.Name = "RadioButton37"
        Me.RadioButton37.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton37.TabIndex = 0
        Me.RadioButton37.Text = "View"
        Me.RadioButton37.UseVisualStyleBackColor = True
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(311, 126)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(159, 19)
        Me.lblYear.TabIndex = 25
        Me.lblYear.Text = " Year Restrictions "
        '
        'cmbYear
        '
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Items.AddRange(New Object() {"Year 7", "Year 8", "Year 9", "Year 10", "Year 11", "Year 12", "Year 13", "Year 14"})
        Me.cmbYear.Location = New System.Drawing.Point(47, 124)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(67, 21)
        Me.cmbYear.TabIndex = 24
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.RadioButton25)
        Me.Panel14.Controls.Add(Me.RadioButton22)
        Me.Panel14.Controls.Add(Me.Label47)
        Me.Panel14.Controls.Add(Me.RadioButton23)
        Me.Panel14.Location = New System.Drawing.Point(26, 195)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(367, 23)
        Me.Panel14.TabIndex = 23
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Location = New System.Drawing.Point(198, 3)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton25.TabIndex = 15
        Me.RadioButton25.Text = "Neither"
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Location = New System.Drawing.Point(320, 3)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton22.TabIndex = 14
        Me.RadioButton22.Text = "Edit"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(10, 4)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(143, 13)
        Me.Label47.TabIndex = 13
        Me.Label47.Text = "Access their Personal details"
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(263, 3)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton23.TabIndex = 0
        Me.RadioButton23.Text = "View"
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.RadioButton34)
        Me.Panel13.Controls.Add(Me.RadioButton20)
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Controls.Add(Me.RadioButton21)
        Me.Panel13.Location = New System.Drawing.Point(26, 426)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(367, 23)
        Me.Panel13.TabIndex = 22
        '
        'RadioButton34
        '
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.Location = New System.Drawing.Point(198, 2)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton34.TabIndex = 18
        Me.RadioButton34.Text = "Neither"
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'RadioButton20
        '
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton20.TabIndex = 14
        Me.RadioButton20.Text = "Edit"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(10, 4)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(153, 13)
        Me.Label46.TabIndex = 13
        Me.Label46.Text = "Access their Logon / Password"
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton21.TabIndex = 0
        Me.RadioButton21.Text = "View"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.RadioButton33)
        Me.Panel12.Controls.Add(Me.RadioButton18)
        Me.Panel12.Controls.Add(Me.Label45)
        Me.Panel12.Controls.Add(Me.RadioButton19)
        Me.Panel12.Location = New System.Drawing.Point(26, 405)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(367, 23)
        Me.Panel12.TabIndex = 21
        '
        'RadioButton33
        '
        Me.RadioButton33.AutoSize = True
        Me.RadioButton33.Location = New System.Drawing.Point(198, 2)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton33.TabIndex = 18
        Me.RadioButton33.Text = "Neither"
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton18.TabIndex = 14
        Me.RadioButton18.Text = "Edit"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(10, 4)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(156, 13)
        Me.Label45.TabIndex = 13
        Me.Label45.Text = "Access their Destination details"
        '
        'RadioButton19
        '
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton19.TabIndex = 0
        Me.RadioButton19.Text = "View"
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.RadioButton32)
        Me.Panel11.Controls.Add(Me.RadioButton16)
        Me.Panel11.Controls.Add(Me.Label44)
        Me.Panel11.Controls.Add(Me.RadioButton17)
        Me.Panel11.Location = New System.Drawing.Point(26, 382)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(367, 23)
        Me.Panel11.TabIndex = 20
        '
        'RadioButton32
        '
        Me.RadioButton32.AutoSize = True
        Me.RadioButton32.Location = New System.Drawing.Point(198, 2)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton32.TabIndex = 18
        Me.RadioButton32.Text = "Neither"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton16.TabIndex = 14
        Me.RadioButton16.Text = "Edit"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(10, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(149, 13)
        Me.Label44.TabIndex = 13
        Me.Label44.Text = "Access their Caregiver details"
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton17.TabIndex = 0
        Me.RadioButton17.Text = "View"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.RadioButton31)
        Me.Panel10.Controls.Add(Me.RadioButton14)
        Me.Panel10.Controls.Add(Me.Label43)
        Me.Panel10.Controls.Add(Me.RadioButton15)
        Me.Panel10.Location = New System.Drawing.Point(26, 359)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(367, 23)
        Me.Panel10.TabIndex = 19
        '
        'RadioButton31
        '
        Me.RadioButton31.AutoSize = True
        Me.RadioButton31.Location = New System.Drawing.Point(198, 2)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton31.TabIndex = 18
        Me.RadioButton31.Text = "Neither"
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton14.TabIndex = 14
        Me.RadioButton14.Text = "Edit"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(10, 4)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(135, 13)
        Me.Label43.TabIndex = 13
        Me.Label43.Text = "Access their General notes"
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton15.TabIndex = 0
        Me.RadioButton15.Text = "View"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.RadioButton30)
        Me.Panel9.Controls.Add(Me.CheckBox13)
        Me.Panel9.Controls.Add(Me.RadioButton12)
        Me.Panel9.Controls.Add(Me.Label42)
        Me.Panel9.Controls.Add(Me.RadioButton13)
        Me.Panel9.Location = New System.Drawing.Point(26, 338)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(730, 23)
        Me.Panel9.TabIndex = 18
        '
        'RadioButton30
        '
        Me.RadioButton30.AutoSize = True
        Me.RadioButton30.Location = New System.Drawing.Point(198, 2)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton30.TabIndex = 18
        Me.RadioButton30.Text = "Neither"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox13.Location = New System.Drawing.Point(568, 2)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox13.TabIndex = 17
        Me.CheckBox13.Text = "They can add new events *"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton12.TabIndex = 14
        Me.RadioButton12.Text = "Edit"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(10, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(137, 13)
        Me.Label42.TabIndex = 13
        Me.Label42.Text = "Access their Events history"
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton13.TabIndex = 0
        Me.RadioButton13.Text = "View"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.CheckBox14)
        Me.Panel8.Controls.Add(Me.RadioButton29)
        Me.Panel8.Controls.Add(Me.RadioButton10)
        Me.Panel8.Controls.Add(Me.Label41)
        Me.Panel8.Controls.Add(Me.RadioButton11)
        Me.Panel8.Location = New System.Drawing.Point(26, 315)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(730, 23)
        Me.Panel8.TabIndex = 17
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox14.Location = New System.Drawing.Point(366, 2)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(359, 17)
        Me.CheckBox14.TabIndex = 19
        Me.CheckBox14.Text = "They can update their standards from the MUSAC database/Kamar file"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        Me.RadioButton29.AutoSize = True
        Me.RadioButton29.Location = New System.Drawing.Point(198, 1)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton29.TabIndex = 18
        Me.RadioButton29.Text = "Neither"
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(320, 1)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton10.TabIndex = 14
        Me.RadioButton10.Text = "Edit"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(10, 4)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(148, 13)
        Me.Label41.TabIndex = 13
        Me.Label41.Text = "Access their NZQA Standards"
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton11.TabIndex = 0
        Me.RadioButton11.Text = "View"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.RadioButton28)
        Me.Panel7.Controls.Add(Me.CheckBox11)
        Me.Panel7.Controls.Add(Me.RadioButton8)
        Me.Panel7.Controls.Add(Me.Label40)
        Me.Panel7.Controls.Add(Me.RadioButton9)
        Me.Panel7.Location = New System.Drawing.Point(26, 263)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(730, 26)
        Me.Panel7.TabIndex = 16
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Location = New System.Drawing.Point(198, 4)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton28.TabIndex = 18
        Me.RadioButton28.Text = "Neither"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox11.Location = New System.Drawing.Point(430, 5)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(295, 17)
        Me.CheckBox11.TabIndex = 16
        Me.CheckBox11.Text = "They can use the Star and Gateway auto-update buttons"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton8.TabIndex = 14
        Me.RadioButton8.Text = "Edit"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(10, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(172, 13)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "Access their Pathways information"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton9.TabIndex = 0
        Me.RadioButton9.Text = "View"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.RadioButton27)
        Me.Panel6.Controls.Add(Me.CheckBox12)
        Me.Panel6.Controls.Add(Me.RadioButton6)
        Me.Panel6.Controls.Add(Me.Label39)
        Me.Panel6.Controls.Add(Me.RadioButton7)
        Me.Panel6.Location = New System.Drawing.Point(26, 240)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(730, 23)
        Me.Panel6.TabIndex = 15
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Location = New System.Drawing.Point(198, 2)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton27.TabIndex = 18
        Me.RadioButton27.Text = "Neither"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox12.Location = New System.Drawing.Point(518, 2)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(207, 17)
        Me.CheckBox12.TabIndex = 17
        Me.CheckBox12.Text = "They can use the auto-update buttons"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton6.TabIndex = 14
        Me.RadioButton6.Text = "Edit"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(10, 4)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(145, 13)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "Access their Subjects history"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(263, 1)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.Text = "View"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.RadioButton26)
        Me.Panel5.Controls.Add(Me.CheckBox10)
        Me.Panel5.Controls.Add(Me.RadioButton24)
        Me.Panel5.Controls.Add(Me.RadioButton5)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Controls.Add(Me.RadioButton4)
        Me.Panel5.Location = New System.Drawing.Point(26, 218)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(730, 22)
        Me.Panel5.TabIndex = 14
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Location = New System.Drawing.Point(198, 2)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton26.TabIndex = 17
        Me.RadioButton26.Text = "Neither"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox10.Location = New System.Drawing.Point(563, 2)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(162, 17)
        Me.CheckBox10.TabIndex = 16
        Me.CheckBox10.Text = "They can add new choices *"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Location = New System.Drawing.Point(410, 2)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(147, 17)
        Me.RadioButton24.TabIndex = 15
        Me.RadioButton24.Text = "Edit only their current year"
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(320, 2)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(87, 17)
        Me.RadioButton5.TabIndex = 14
        Me.RadioButton5.Text = "Edit All Years"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(10, 4)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(123, 13)
        Me.Label37.TabIndex = 13
        Me.Label37.Text = "Access their Yearly data"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(263, 2)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.Text = "View"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(344, 273)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 13)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "Edit :"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(487, 459)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(223, 104)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = resources.GetString("Label36.Text")
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(56, 531)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(270, 52)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "Once there they can access any of the web sites listed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N.B" & _
            ". Students will NOT be able to add new categories, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sub-categories or web si" & _
            "tes themselves"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(44, 175)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(113, 13)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "Once there they can :"
        '
        'chkStudentAccess2
        '
        Me.chkStudentAccess2.AutoSize = True
        Me.chkStudentAccess2.Location = New System.Drawing.Point(24, 501)
        Me.chkStudentAccess2.Name = "chkStudentAccess2"
        Me.chkStudentAccess2.Size = New System.Drawing.Size(147, 17)
        Me.chkStudentAccess2.TabIndex = 4
        Me.chkStudentAccess2.Text = "Access the web site utility"
        Me.chkStudentAccess2.UseVisualStyleBackColor = True
        '
        'chkStudentaccess1
        '
        Me.chkStudentaccess1.AutoSize = True
        Me.chkStudentaccess1.Location = New System.Drawing.Point(26, 155)
        Me.chkStudentaccess1.Name = "chkStudentaccess1"
        Me.chkStudentaccess1.Size = New System.Drawing.Size(131, 17)
        Me.chkStudentaccess1.TabIndex = 3
        Me.chkStudentaccess1.Text = "Access their own data"
        Me.chkStudentaccess1.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(23, 126)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(192, 14)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "In                     students can :"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(23, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(677, 65)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = resources.GetString("Label32.Text")
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(23, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(187, 16)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "The Student Access Module"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Panel15)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(767, 650)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Globals"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.GroupBox6)
        Me.Panel15.Controls.Add(Me.GroupBox5)
        Me.Panel15.Controls.Add(Me.GroupBox4)
        Me.Panel15.Controls.Add(Me.Label52)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(767, 650)
        Me.Panel15.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtPhotoDir)
        Me.GroupBox6.Controls.Add(Me.cmbPhotoformat)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.GroupBox6.Controls.Add(Me.Label56)
        Me.GroupBox6.Location = New System.Drawing.Point(23, 316)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(565, 98)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " Student Photographs "
        '
        'txtPhotoDir
        '
        Me.txtPhotoDir.Location = New System.Drawing.Point(234, 28)
        Me.txtPhotoDir.Name = "txtPhotoDir"
        Me.txtPhotoDir.Size = New System.Drawing.Size(225, 20)
        Me.txtPhotoDir.TabIndex = 4
        '
        'cmbPhotoformat
        '
        Me.cmbPhotoformat.FormattingEnabled = True
        Me.cmbPhotoformat.Location = New System.Drawing.Point(234, 58)
        Me.cmbPhotoformat.Name = "cmbPhotoformat"
        Me.cmbPhotoformat.Size = New System.Drawing.Size(225, 21)
        Me.cmbPhotoformat.TabIndex = 3
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(17, 61)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(198, 13)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Photograph file names follow the format :"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(78, 96)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(45, 13)
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "Label57"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(17, 31)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(202, 13)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "Student photographs are in the directory :"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBox16)
        Me.GroupBox5.Controls.Add(Me.txtMinutes)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Location = New System.Drawing.Point(23, 204)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(565, 93)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " Check for Student Messages "
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(18, 31)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(254, 17)
        Me.CheckBox16.TabIndex = 2
        Me.CheckBox16.Text = "Check for message from students on first login ..."
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'txtMinutes
        '
        Me.txtMinutes.Location = New System.Drawing.Point(130, 60)
        Me.txtMinutes.Name = "txtMinutes"
        Me.txtMinutes.Size = New System.Drawing.Size(29, 20)
        Me.txtMinutes.TabIndex = 1
        Me.txtMinutes.Text = "5"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(14, 63)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(292, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "... and thereafter every             minutes   (Zero = dont check)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optNo)
        Me.GroupBox4.Controls.Add(Me.optYes)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Location = New System.Drawing.Point(23, 50)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(569, 130)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Student changes "
        '
        'optNo
        '
        Me.optNo.AutoSize = True
        Me.optNo.Location = New System.Drawing.Point(355, 95)
        Me.optNo.Name = "optNo"
        Me.optNo.Size = New System.Drawing.Size(39, 17)
        Me.optNo.TabIndex = 3
        Me.optNo.Text = "No"
        Me.optNo.UseVisualStyleBackColor = True
        '
        'optYes
        '
        Me.optYes.AutoSize = True
        Me.optYes.Location = New System.Drawing.Point(297, 95)
        Me.optYes.Name = "optYes"
        Me.optYes.Size = New System.Drawing.Size(43, 17)
        Me.optYes.TabIndex = 2
        Me.optYes.TabStop = True
        Me.optYes.Text = "Yes"
        Me.optYes.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(17, 97)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(255, 13)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "Do you wish to use this change notification process?"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(17, 29)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(521, 52)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = resources.GetString("Label53.Text")
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(20, 19)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(112, 16)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Global settings"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Panel17)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(767, 650)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Calendar"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.grdEvents)
        Me.Panel17.Controls.Add(Me.Label61)
        Me.Panel17.Controls.Add(Me.Label60)
        Me.Panel17.Controls.Add(Me.Label59)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(0, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(767, 650)
        Me.Panel17.TabIndex = 0
        '
        'grdEvents
        '
        Me.grdEvents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdEvents.CheckedImage = CType(resources.GetObject("grdEvents.CheckedImage"), System.Drawing.Bitmap)
        Me.grdEvents.DisplayFocusRect = False
        Me.grdEvents.ExtendLastCol = True
        Me.grdEvents.Location = New System.Drawing.Point(25, 122)
        Me.grdEvents.Name = "grdEvents"
        Me.grdEvents.Size = New System.Drawing.Size(703, 404)
        Me.grdEvents.TabIndex = 3
        Me.grdEvents.UncheckedImage = CType(resources.GetObject("grdEvents.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(22, 63)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(522, 39)
        Me.Label61.TabIndex = 2
        Me.Label61.Text = resources.GetString("Label61.Text")
        '
        'Label60
        '
        Me.Label60.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(22, 552)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(370, 26)
        Me.Label60.TabIndex = 1
        Me.Label60.Text = "*  A request is send from the Student module and is stored in the FI database." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It will be" & _
            " made available to a staff member the next time he or she enters FI."
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(22, 29)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(106, 16)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = "Event Calendar"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label62)
        Me.TabPage12.Controls.Add(Me.Label63)
        Me.TabPage12.Controls.Add(Me.Button7)
        Me.TabPage12.Controls.Add(Me.Button8)
        Me.TabPage12.Controls.Add(Me.Button9)
        Me.TabPage12.Controls.Add(Me.Button10)
        Me.TabPage12.Controls.Add(Me.picLogo)
        Me.TabPage12.Controls.Add(Me.cmdSelectLogo)
        Me.TabPage12.Controls.Add(Me.Label64)
        Me.TabPage12.Controls.Add(Me.PictureBox4)
        Me.TabPage12.Controls.Add(Me.Label65)
        Me.TabPage12.Controls.Add(Me.Label66)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(767, 650)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "Doc logo"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(457, 354)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(92, 13)
        Me.Label62.TabIndex = 24
        Me.Label62.Text = "logo title (invisible)"
        Me.Label62.Visible = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(31, 511)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(88, 13)
        Me.Label63.TabIndex = 23
        Me.Label63.Text = "Reshape buttons"
        '
        'Button7
        '
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(77, 565)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(37, 22)
        Me.Button7.TabIndex = 20
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(34, 565)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(37, 22)
        Me.Button8.TabIndex = 21
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(77, 537)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(37, 22)
        Me.Button9.TabIndex = 22
        Me.Button9.Text = ">"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(34, 537)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(37, 22)
        Me.Button10.TabIndex = 19
        Me.Button10.Text = "<"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Location = New System.Drawing.Point(154, 464)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(170, 140)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 18
        Me.picLogo.TabStop = False
        '
        'cmdSelectLogo
        '
        Me.cmdSelectLogo.Location = New System.Drawing.Point(25, 464)
        Me.cmdSelectLogo.Name = "cmdSelectLogo"
        Me.cmdSelectLogo.Size = New System.Drawing.Size(98, 28)
        Me.cmdSelectLogo.TabIndex = 17
        Me.cmdSelectLogo.Text = "Select your Logo"
        Me.cmdSelectLogo.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(22, 354)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(409, 91)
        Me.Label64.TabIndex = 16
        Me.Label64.Text = resources.GetString("Label64.Text")
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(25, 98)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(601, 223)
        Me.PictureBox4.TabIndex = 15
        Me.PictureBox4.TabStop = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(22, 56)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(383, 26)
        Me.Label65.TabIndex = 14
        Me.Label65.Text = "You may design your own documents and have the logo specified below printed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "at the top of " & _
            "the document on the left hand side, in the middle or on the right."
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(22, 26)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(105, 14)
        Me.Label66.TabIndex = 13
        Me.Label66.Text = "Document Logo"
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Panel18)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(767, 650)
        Me.TabPage13.TabIndex = 12
        Me.TabPage13.Text = "Choices"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.Label69)
        Me.Panel18.Controls.Add(Me.txtEntry)
        Me.Panel18.Controls.Add(Me.Label70)
        Me.Panel18.Controls.Add(Me.txtcategory)
        Me.Panel18.Controls.Add(Me.Label71)
        Me.Panel18.Controls.Add(Me.ListBox3)
        Me.Panel18.Controls.Add(Me.Label73)
        Me.Panel18.Controls.Add(Me.ListBox2)
        Me.Panel18.Controls.Add(Me.Label74)
        Me.Panel18.Controls.Add(Me.Label75)
        Me.Panel18.Controls.Add(Me.ListBox1)
        Me.Panel18.Controls.Add(Me.Label67)
        Me.Panel18.Controls.Add(Me.Label68)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(767, 650)
        Me.Panel18.TabIndex = 0
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(30, 423)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(139, 65)
        Me.Label69.TabIndex = 25
        Me.Label69.Text = "To remove a selection from" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "either of the lists on the right" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "firs" & _
            "t select the item then" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "right-click on the item to be" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "removed"
        '
        'txtEntry
        '
        Me.txtEntry.Location = New System.Drawing.Point(349, 471)
        Me.txtEntry.Name = "txtEntry"
        Me.txtEntry.Size = New System.Drawing.Size(144, 20)
        Me.txtEntry.TabIndex = 24
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(346, 423)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(132, 39)
        Me.Label70.TabIndex = 23
        Me.Label70.Text = "To add a new entry to the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "list on the right type below " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "then p" & _
            "ress <Enter>"
        '
        'txtcategory
        '
        Me.txtcategory.Location = New System.Drawing.Point(190, 471)
        Me.txtcategory.Name = "txtcategory"
        Me.txtcategory.Size = New System.Drawing.Size(144, 20)
        Me.txtcategory.TabIndex = 22
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(187, 423)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(132, 39)
        Me.Label71.TabIndex = 21
        Me.Label71.Text = "To add a new category to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the list above type below " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "then p" & _
            "ress <Enter>"
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.Location = New System.Drawing.Point(349, 147)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(170, 264)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 19
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(346, 121)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(66, 13)
        Me.Label73.TabIndex = 18
        Me.Label73.Text = "Select from :"
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(190, 147)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(144, 264)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 17
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(187, 121)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(110, 13)
        Me.Label74.TabIndex = 16
        Me.Label74.Text = "Select category from :"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(24, 121)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(71, 13)
        Me.Label75.TabIndex = 15
        Me.Label75.Text = "Select Popup"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(25, 147)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(144, 264)
        Me.ListBox1.TabIndex = 14
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(21, 63)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(381, 26)
        Me.Label67.TabIndex = 4
        Me.Label67.Text = "Students sometimes add undesirable choices to the various popups which they " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "may be given the " & _
            "right to edit.  Use the process below to edit these choices."
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(21, 29)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(157, 16)
        Me.Label68.TabIndex = 3
        Me.Label68.Text = "Student Popup Choices"
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'frmFIConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(935, 676)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmFIConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Furture Indicative Configuration"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConfig.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlPasswords.ResumeLayout(False)
        Me.pnlPasswords.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPalette1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
