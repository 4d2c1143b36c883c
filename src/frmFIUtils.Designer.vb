<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFIUtils
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIUtils))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdCompact = New System.Windows.Forms.Button
        Me.cmdUpdates = New System.Windows.Forms.Button
        Me.cmdSenddb = New System.Windows.Forms.Button
        Me.cmdStandards = New System.Windows.Forms.Button
        Me.cmdGlobals = New System.Windows.Forms.Button
        Me.cmdAudit = New System.Windows.Forms.Button
        Me.cmdEmails = New System.Windows.Forms.Button
        Me.cmdArchives = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.tabUtils = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.CheckBox32 = New System.Windows.Forms.CheckBox
        Me.CheckBox23 = New System.Windows.Forms.CheckBox
        Me.txtWho = New System.Windows.Forms.TextBox
        Me.cmdSelect2 = New System.Windows.Forms.Button
        Me.cmdSelect1 = New System.Windows.Forms.Button
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.grdDbase1 = New FlexCell.Grid()
        Me.grdDbase2 = New FlexCell.Grid()
        Me.cmbDBase2 = New System.Windows.Forms.ComboBox
        Me.cmbDBase1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lstGlobals = New System.Windows.Forms.ListBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.txtEvent = New System.Windows.Forms.TextBox
        Me.txtDate1 = New System.Windows.Forms.TextBox
        Me.txtYear1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.TxtDate3 = New System.Windows.Forms.TextBox
        Me.txtGoal = New System.Windows.Forms.TextBox
        Me.txtDate2 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.lstPasswords = New System.Windows.Forms.ListBox
        Me.lstEntrycodes = New System.Windows.Forms.ListBox
        Me.chkPassword = New System.Windows.Forms.CheckBox
        Me.chkEntrycode = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.Label38 = New System.Windows.Forms.Label
        Me.cmdSelall = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmdProceed = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblSelected = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.grdSelect = New FlexCell.Grid()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox
        Me.CheckBox24 = New System.Windows.Forms.CheckBox
        Me.CheckBox30 = New System.Windows.Forms.CheckBox
        Me.CheckBox25 = New System.Windows.Forms.CheckBox
        Me.CheckBox29 = New System.Windows.Forms.CheckBox
        Me.CheckBox26 = New System.Windows.Forms.CheckBox
        Me.CheckBox28 = New System.Windows.Forms.CheckBox
        Me.CheckBox27 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblEmailcount = New System.Windows.Forms.Label
        Me.cmdSelect5 = New System.Windows.Forms.Button
        Me.cmdSelect4 = New System.Windows.Forms.Button
        Me.CheckBox22 = New System.Windows.Forms.CheckBox
        Me.cmdSendemails = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdSelect3 = New System.Windows.Forms.Button
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.grdEmails = New FlexCell.Grid()
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmdPrintsudit = New System.Windows.Forms.Button
        Me.cmdClearaudit = New System.Windows.Forms.Button
        Me.grdAudit = New FlexCell.Grid()
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.grpDone = New System.Windows.Forms.GroupBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.pgb1 = New System.Windows.Forms.ProgressBar
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.lstStandards = New System.Windows.Forms.ListBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.cmdTelriza = New System.Windows.Forms.Button
        Me.grdHold = New FlexCell.Grid
        Me.chk14 = New System.Windows.Forms.CheckBox
        Me.chk13 = New System.Windows.Forms.CheckBox
        Me.chk12 = New System.Windows.Forms.CheckBox
        Me.chk11 = New System.Windows.Forms.CheckBox
        Me.chk10 = New System.Windows.Forms.CheckBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.lstGateway = New System.Windows.Forms.ListBox
        Me.cmdGateway = New System.Windows.Forms.Button
        Me.lstStar = New System.Windows.Forms.ListBox
        Me.cmdStar = New System.Windows.Forms.Button
        Me.lst1 = New System.Windows.Forms.ListBox
        Me.cmdNZQA = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label49 = New System.Windows.Forms.Label
        Me.lblFilename = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.chkAppointments = New System.Windows.Forms.CheckBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.cmdCompactRepair = New System.Windows.Forms.Button
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabUtils.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.grpDone.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(952, 667)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdCompact)
        Me.Panel1.Controls.Add(Me.cmdUpdates)
        Me.Panel1.Controls.Add(Me.cmdSenddb)
        Me.Panel1.Controls.Add(Me.cmdStandards)
        Me.Panel1.Controls.Add(Me.cmdGlobals)
        Me.Panel1.Controls.Add(Me.cmdAudit)
        Me.Panel1.Controls.Add(Me.cmdEmails)
        Me.Panel1.Controls.Add(Me.cmdArchives)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(154, 661)
        Me.Panel1.TabIndex = 6
        '
        'cmdCompact
        '
        Me.cmdCompact.Location = New System.Drawing.Point(9, 308)
        Me.cmdCompact.Name = "cmdCompact"
        Me.cmdCompact.Size = New System.Drawing.Size(131, 33)
        Me.cmdCompact.TabIndex = 15
        Me.cmdCompact.Text = "Compact your database"
        Me.cmdCompact.UseVisualStyleBackColor = True
        '
        'cmdUpdates
        '
        Me.cmdUpdates.Location = New System.Drawing.Point(9, 189)
        Me.cmdUpdates.Name = "cmdUpdates"
        Me.cmdUpdates.Size = New System.Drawing.Size(131, 33)
        Me.cmdUpdates.TabIndex = 14
        Me.cmdUpdates.Text = "Global updates"
        Me.cmdUpdates.UseVisualStyleBackColor = True
        '
        'cmdSenddb
        '
        Me.cmdSenddb.Location = New System.Drawing.Point(9, 269)
        Me.cmdSenddb.Name = "cmdSenddb"
        Me.cmdSenddb.Size = New System.Drawing.Size(131, 33)
        Me.cmdSenddb.TabIndex = 13
        Me.cmdSenddb.Text = "Send your database"
        Me.cmdSenddb.UseVisualStyleBackColor = True
        '
        'cmdStandards
        '
        Me.cmdStandards.Location = New System.Drawing.Point(9, 228)
        Me.cmdStandards.Name = "cmdStandards"
        Me.cmdStandards.Size = New System.Drawing.Size(131, 33)
        Me.cmdStandards.TabIndex = 13
        Me.cmdStandards.Text = "Update NZQAStandards"
        Me.cmdStandards.UseVisualStyleBackColor = True
        '
        'cmdGlobals
        '
        Me.cmdGlobals.Location = New System.Drawing.Point(9, 150)
        Me.cmdGlobals.Name = "cmdGlobals"
        Me.cmdGlobals.Size = New System.Drawing.Size(131, 33)
        Me.cmdGlobals.TabIndex = 12
        Me.cmdGlobals.Text = "Global data entry"
        Me.cmdGlobals.UseVisualStyleBackColor = True
        '
        'cmdAudit
        '
        Me.cmdAudit.Location = New System.Drawing.Point(9, 111)
        Me.cmdAudit.Name = "cmdAudit"
        Me.cmdAudit.Size = New System.Drawing.Size(131, 33)
        Me.cmdAudit.TabIndex = 11
        Me.cmdAudit.Text = "View Student Audit Trail"
        Me.cmdAudit.UseVisualStyleBackColor = True
        '
        'cmdEmails
        '
        Me.cmdEmails.Location = New System.Drawing.Point(9, 72)
        Me.cmdEmails.Name = "cmdEmails"
        Me.cmdEmails.Size = New System.Drawing.Size(131, 33)
        Me.cmdEmails.TabIndex = 10
        Me.cmdEmails.Text = "Global Emails"
        Me.cmdEmails.UseVisualStyleBackColor = True
        '
        'cmdArchives
        '
        Me.cmdArchives.FlatAppearance.BorderSize = 0
        Me.cmdArchives.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdArchives.Location = New System.Drawing.Point(9, 33)
        Me.cmdArchives.Name = "cmdArchives"
        Me.cmdArchives.Size = New System.Drawing.Size(131, 33)
        Me.cmdArchives.TabIndex = 7
        Me.cmdArchives.Text = "Archive Management"
        Me.cmdArchives.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(154, 661)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(163, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(786, 661)
        Me.TableLayoutPanel2.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.tabUtils)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(780, 605)
        Me.Panel2.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(780, 10)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'tabUtils
        '
        Me.tabUtils.Controls.Add(Me.TabPage1)
        Me.tabUtils.Controls.Add(Me.TabPage2)
        Me.tabUtils.Controls.Add(Me.TabPage3)
        Me.tabUtils.Controls.Add(Me.TabPage4)
        Me.tabUtils.Controls.Add(Me.TabPage5)
        Me.tabUtils.Controls.Add(Me.TabPage6)
        Me.tabUtils.Controls.Add(Me.TabPage7)
        Me.tabUtils.Controls.Add(Me.TabPage16)
        Me.tabUtils.Controls.Add(Me.TabPage17)
        Me.tabUtils.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabUtils.Location = New System.Drawing.Point(0, 0)
        Me.tabUtils.Name = "tabUtils"
        Me.tabUtils.SelectedIndex = 0
        Me.tabUtils.Size = New System.Drawing.Size(780, 605)
        Me.tabUtils.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(772, 579)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox6)
        Me.Panel3.Controls.Add(Me.PictureBox5)
        Me.Panel3.Controls.Add(Me.CheckBox32)
        Me.Panel3.Controls.Add(Me.CheckBox23)
        Me.Panel3.Controls.Add(Me.txtWho)
        Me.Panel3.Controls.Add(Me.cmdSelect2)
        Me.Panel3.Controls.Add(Me.cmdSelect1)
        Me.Panel3.Controls.Add(Me.CheckBox8)
        Me.Panel3.Controls.Add(Me.CheckBox14)
        Me.Panel3.Controls.Add(Me.CheckBox9)
        Me.Panel3.Controls.Add(Me.CheckBox13)
        Me.Panel3.Controls.Add(Me.CheckBox10)
        Me.Panel3.Controls.Add(Me.CheckBox12)
        Me.Panel3.Controls.Add(Me.CheckBox11)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Controls.Add(Me.CheckBox7)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.CheckBox6)
        Me.Panel3.Controls.Add(Me.CheckBox3)
        Me.Panel3.Controls.Add(Me.CheckBox5)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.PictureBox4)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.grdDbase1)
        Me.Panel3.Controls.Add(Me.grdDbase2)
        Me.Panel3.Controls.Add(Me.cmbDBase2)
        Me.Panel3.Controls.Add(Me.cmbDBase1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(766, 573)
        Me.Panel3.TabIndex = 0
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(315, 54)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox6.TabIndex = 51
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(272, 54)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox5.TabIndex = 50
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'CheckBox32
        '
        Me.CheckBox32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox32.Location = New System.Drawing.Point(705, 512)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox32.TabIndex = 49
        Me.CheckBox32.Text = "14"
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox23.Location = New System.Drawing.Point(301, 512)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox23.TabIndex = 48
        Me.CheckBox23.Text = "14"
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'txtWho
        '
        Me.txtWho.Location = New System.Drawing.Point(21, 118)
        Me.txtWho.Name = "txtWho"
        Me.txtWho.Size = New System.Drawing.Size(317, 20)
        Me.txtWho.TabIndex = 47
        Me.txtWho.Visible = False
        '
        'cmdSelect2
        '
        Me.cmdSelect2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect2.Location = New System.Drawing.Point(506, 535)
        Me.cmdSelect2.Name = "cmdSelect2"
        Me.cmdSelect2.Size = New System.Drawing.Size(176, 24)
        Me.cmdSelect2.TabIndex = 46
        Me.cmdSelect2.Text = "Select all displayed students"
        Me.cmdSelect2.UseVisualStyleBackColor = True
        '
        'cmdSelect1
        '
        Me.cmdSelect1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect1.Location = New System.Drawing.Point(97, 535)
        Me.cmdSelect1.Name = "cmdSelect1"
        Me.cmdSelect1.Size = New System.Drawing.Size(176, 24)
        Me.cmdSelect1.TabIndex = 45
        Me.cmdSelect1.Text = "Select all displayed students"
        Me.cmdSelect1.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox8.Location = New System.Drawing.Point(424, 512)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox8.TabIndex = 38
        Me.CheckBox8.Text = "7"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox14.Location = New System.Drawing.Point(658, 512)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox14.TabIndex = 44
        Me.CheckBox14.Text = "13"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox9.Location = New System.Drawing.Point(461, 512)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox9.TabIndex = 39
        Me.CheckBox9.Text = "8"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox13.Location = New System.Drawing.Point(615, 512)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox13.TabIndex = 43
        Me.CheckBox13.Text = "12"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox10.Location = New System.Drawing.Point(496, 512)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox10.TabIndex = 40
        Me.CheckBox10.Text = "9"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox12.Location = New System.Drawing.Point(573, 512)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox12.TabIndex = 42
        Me.CheckBox12.Text = "11"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox11.Location = New System.Drawing.Point(531, 512)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox11.TabIndex = 41
        Me.CheckBox11.Text = "10"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Location = New System.Drawing.Point(23, 512)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox1.TabIndex = 31
        Me.CheckBox1.Text = "7"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox7.Location = New System.Drawing.Point(257, 512)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox7.TabIndex = 37
        Me.CheckBox7.Text = "13"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox2.Location = New System.Drawing.Point(60, 512)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox2.TabIndex = 32
        Me.CheckBox2.Text = "8"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox6.Location = New System.Drawing.Point(214, 512)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox6.TabIndex = 36
        Me.CheckBox6.Text = "12"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox3.Location = New System.Drawing.Point(95, 512)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox3.TabIndex = 33
        Me.CheckBox3.Text = "9"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox5.Location = New System.Drawing.Point(172, 512)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox5.TabIndex = 35
        Me.CheckBox5.Text = "11"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox4.Location = New System.Drawing.Point(130, 512)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox4.TabIndex = 34
        Me.CheckBox4.Text = "10"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(230, 54)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox3.TabIndex = 16
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(345, 297)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(73, 67)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Transfer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Students" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <------"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(164, 54)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(25, 23)
        Me.PictureBox4.TabIndex = 15
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(345, 224)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 67)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Transfer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Students" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  ------>"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'grdDbase1
        '
        Me.grdDbase1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdDbase1.BackColorSel = System.Drawing.SystemColors.Window
        Me.grdDbase1.CheckedImage = CType(resources.GetObject("grdDbase1.CheckedImage"), System.Drawing.Bitmap)
        Me.grdDbase1.Location = New System.Drawing.Point(21, 146)
        Me.grdDbase1.Name = "grdDbase1"
        Me.grdDbase1.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdDbase1.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdDbase1.Size = New System.Drawing.Size(318, 359)
        Me.grdDbase1.TabIndex = 7
        Me.grdDbase1.UncheckedImage = CType(resources.GetObject("grdDbase1.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdDbase2
        '
        Me.grdDbase2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdDbase2.BackColorSel = System.Drawing.SystemColors.Window
        Me.grdDbase2.CheckedImage = CType(resources.GetObject("grdDbase2.CheckedImage"), System.Drawing.Bitmap)
        Me.grdDbase2.Location = New System.Drawing.Point(424, 139)
        Me.grdDbase2.Name = "grdDbase2"
        Me.grdDbase2.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdDbase2.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdDbase2.Size = New System.Drawing.Size(319, 366)
        Me.grdDbase2.TabIndex = 6
        Me.grdDbase2.UncheckedImage = CType(resources.GetObject("grdDbase2.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmbDBase2
        '
        Me.cmbDBase2.FormattingEnabled = True
        Me.cmbDBase2.Location = New System.Drawing.Point(424, 90)
        Me.cmbDBase2.Name = "cmbDBase2"
        Me.cmbDBase2.Size = New System.Drawing.Size(319, 21)
        Me.cmbDBase2.TabIndex = 5
        '
        'cmbDBase1
        '
        Me.cmbDBase1.FormattingEnabled = True
        Me.cmbDBase1.Location = New System.Drawing.Point(21, 89)
        Me.cmbDBase1.Name = "cmbDBase1"
        Me.cmbDBase1.Size = New System.Drawing.Size(318, 21)
        Me.cmbDBase1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(421, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Database Two"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Database One"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(537, 28)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "You can use this utility to transfer students between the main database and one of" & _
            " the archive " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "databases, or between two of the archive databases"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(772, 579)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lstGlobals)
        Me.Panel6.Controls.Add(Me.Label41)
        Me.Panel6.Controls.Add(Me.TabControl1)
        Me.Panel6.Controls.Add(Me.Label38)
        Me.Panel6.Controls.Add(Me.cmdSelall)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.cmdProceed)
        Me.Panel6.Controls.Add(Me.Label23)
        Me.Panel6.Controls.Add(Me.lblSelected)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.grdSelect)
        Me.Panel6.Controls.Add(Me.CheckBox31)
        Me.Panel6.Controls.Add(Me.CheckBox24)
        Me.Panel6.Controls.Add(Me.CheckBox30)
        Me.Panel6.Controls.Add(Me.CheckBox25)
        Me.Panel6.Controls.Add(Me.CheckBox29)
        Me.Panel6.Controls.Add(Me.CheckBox26)
        Me.Panel6.Controls.Add(Me.CheckBox28)
        Me.Panel6.Controls.Add(Me.CheckBox27)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(766, 573)
        Me.Panel6.TabIndex = 0
        '
        'lstGlobals
        '
        Me.lstGlobals.FormattingEnabled = True
        Me.lstGlobals.Location = New System.Drawing.Point(447, 108)
        Me.lstGlobals.Name = "lstGlobals"
        Me.lstGlobals.Size = New System.Drawing.Size(286, 108)
        Me.lstGlobals.TabIndex = 113
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(378, 239)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(287, 14)
        Me.Label41.TabIndex = 112
        Me.Label41.Text = "Step 3     Fill in the details of the global entry"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Location = New System.Drawing.Point(377, 269)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(360, 230)
        Me.TabControl1.TabIndex = 111
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Panel9)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(352, 204)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "Events"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(346, 198)
        Me.Panel9.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Panel13)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(346, 198)
        Me.Panel10.TabIndex = 1
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.txtComment)
        Me.Panel13.Controls.Add(Me.txtEvent)
        Me.Panel13.Controls.Add(Me.txtDate1)
        Me.Panel13.Controls.Add(Me.txtYear1)
        Me.Panel13.Controls.Add(Me.Label22)
        Me.Panel13.Controls.Add(Me.Label28)
        Me.Panel13.Controls.Add(Me.Label27)
        Me.Panel13.Controls.Add(Me.Label24)
        Me.Panel13.Controls.Add(Me.Label19)
        Me.Panel13.Controls.Add(Me.Label18)
        Me.Panel13.Controls.Add(Me.Label17)
        Me.Panel13.Controls.Add(Me.Label16)
        Me.Panel13.Controls.Add(Me.Label13)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(346, 198)
        Me.Panel13.TabIndex = 1
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(80, 100)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(197, 20)
        Me.txtComment.TabIndex = 111
        '
        'txtEvent
        '
        Me.txtEvent.Location = New System.Drawing.Point(80, 78)
        Me.txtEvent.Name = "txtEvent"
        Me.txtEvent.Size = New System.Drawing.Size(197, 20)
        Me.txtEvent.TabIndex = 110
        '
        'txtDate1
        '
        Me.txtDate1.Location = New System.Drawing.Point(80, 56)
        Me.txtDate1.MaxLength = 10
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(80, 20)
        Me.txtDate1.TabIndex = 109
        '
        'txtYear1
        '
        Me.txtYear1.Location = New System.Drawing.Point(80, 33)
        Me.txtYear1.MaxLength = 2
        Me.txtYear1.Name = "txtYear1"
        Me.txtYear1.Size = New System.Drawing.Size(80, 20)
        Me.txtYear1.TabIndex = 88
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(225, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(111, 13)
        Me.Label22.TabIndex = 108
        Me.Label22.Text = "* Required information"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(168, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(11, 13)
        Me.Label28.TabIndex = 107
        Me.Label28.Text = "*"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(285, 75)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(11, 13)
        Me.Label27.TabIndex = 106
        Me.Label27.Text = "*"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(168, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 13)
        Me.Label24.TabIndex = 105
        Me.Label24.Text = "*"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 90
        Me.Label19.Text = "Date"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 89
        Me.Label18.Text = "Event"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 13)
        Me.Label17.TabIndex = 88
        Me.Label17.Text = "Comment"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 13)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "Year (e.g. 12)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(166, 14)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "Add an Event Attendance"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Panel11)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(352, 204)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "Goal"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(346, 198)
        Me.Panel11.TabIndex = 0
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.TxtDate3)
        Me.Panel12.Controls.Add(Me.txtGoal)
        Me.Panel12.Controls.Add(Me.txtDate2)
        Me.Panel12.Controls.Add(Me.Label30)
        Me.Panel12.Controls.Add(Me.Label20)
        Me.Panel12.Controls.Add(Me.Label21)
        Me.Panel12.Controls.Add(Me.Label14)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(346, 198)
        Me.Panel12.TabIndex = 0
        '
        'TxtDate3
        '
        Me.TxtDate3.Location = New System.Drawing.Point(72, 30)
        Me.TxtDate3.MaxLength = 10
        Me.TxtDate3.Name = "TxtDate3"
        Me.TxtDate3.Size = New System.Drawing.Size(80, 20)
        Me.TxtDate3.TabIndex = 112
        '
        'txtGoal
        '
        Me.txtGoal.Location = New System.Drawing.Point(72, 56)
        Me.txtGoal.Name = "txtGoal"
        Me.txtGoal.Size = New System.Drawing.Size(197, 20)
        Me.txtGoal.TabIndex = 110
        '
        'txtDate2
        '
        Me.txtDate2.Location = New System.Drawing.Point(72, 81)
        Me.txtDate2.MaxLength = 10
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(80, 20)
        Me.txtDate2.TabIndex = 111
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 33)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(30, 13)
        Me.Label30.TabIndex = 109
        Me.Label30.Text = "Date"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 59)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 13)
        Me.Label20.TabIndex = 108
        Me.Label20.Text = "Goal Detail"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 81)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 26)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "Date for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "completion"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(248, 14)
        Me.Label14.TabIndex = 81
        Me.Label14.Text = "Add new goal to students current year"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Panel14)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(352, 204)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "Notes"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Label42)
        Me.Panel14.Controls.Add(Me.txtNotes)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(352, 204)
        Me.Panel14.TabIndex = 97
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(3, 4)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(228, 14)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "Add the following to student notes"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(20, 32)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(308, 103)
        Me.txtNotes.TabIndex = 0
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Panel15)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(352, 204)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "Entry codes"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Label44)
        Me.Panel15.Controls.Add(Me.Label43)
        Me.Panel15.Controls.Add(Me.lstPasswords)
        Me.Panel15.Controls.Add(Me.lstEntrycodes)
        Me.Panel15.Controls.Add(Me.chkPassword)
        Me.Panel15.Controls.Add(Me.chkEntrycode)
        Me.Panel15.Controls.Add(Me.Label15)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(352, 204)
        Me.Panel15.TabIndex = 0
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(17, 178)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(288, 13)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "* N.B. Any spaces, hyphens or apostrophes will be removed"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(17, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(151, 13)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "for e.g. Robin George Bloggs *"
        '
        'lstPasswords
        '
        Me.lstPasswords.FormattingEnabled = True
        Me.lstPasswords.Location = New System.Drawing.Point(188, 76)
        Me.lstPasswords.Name = "lstPasswords"
        Me.lstPasswords.Size = New System.Drawing.Size(150, 95)
        Me.lstPasswords.TabIndex = 4
        '
        'lstEntrycodes
        '
        Me.lstEntrycodes.FormattingEnabled = True
        Me.lstEntrycodes.Location = New System.Drawing.Point(20, 76)
        Me.lstEntrycodes.Name = "lstEntrycodes"
        Me.lstEntrycodes.Size = New System.Drawing.Size(144, 95)
        Me.lstEntrycodes.TabIndex = 3
        '
        'chkPassword
        '
        Me.chkPassword.AutoSize = True
        Me.chkPassword.Location = New System.Drawing.Point(188, 30)
        Me.chkPassword.Name = "chkPassword"
        Me.chkPassword.Size = New System.Drawing.Size(140, 17)
        Me.chkPassword.TabIndex = 2
        Me.chkPassword.Text = "Allocate new passwords"
        Me.chkPassword.UseVisualStyleBackColor = True
        '
        'chkEntrycode
        '
        Me.chkEntrycode.AutoSize = True
        Me.chkEntrycode.Location = New System.Drawing.Point(20, 30)
        Me.chkEntrycode.Name = "chkEntrycode"
        Me.chkEntrycode.Size = New System.Drawing.Size(145, 17)
        Me.chkEntrycode.TabIndex = 1
        Me.chkEntrycode.Text = "Allocate new entry codes"
        Me.chkEntrycode.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(278, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Allocate new entry codes and/or passwords"
        '
        'TabPage12
        '
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(352, 204)
        Me.TabPage12.TabIndex = 4
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(352, 204)
        Me.TabPage13.TabIndex = 5
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(352, 204)
        Me.TabPage14.TabIndex = 6
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(352, 204)
        Me.TabPage15.TabIndex = 7
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(58, 127)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(253, 13)
        Me.Label38.TabIndex = 110
        Me.Label38.Text = "  Click on a student's class to select all in that class  "
        '
        'cmdSelall
        '
        Me.cmdSelall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelall.Location = New System.Drawing.Point(25, 542)
        Me.cmdSelall.Name = "cmdSelall"
        Me.cmdSelall.Size = New System.Drawing.Size(188, 24)
        Me.cmdSelall.TabIndex = 109
        Me.cmdSelall.Text = "Select all displayed students"
        Me.cmdSelall.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(581, 253)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(11, 13)
        Me.Label29.TabIndex = 108
        Me.Label29.Text = "*"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(443, 69)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(266, 28)
        Me.Label26.TabIndex = 105
        Me.Label26.Text = "Select the data area to which you wish to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "make a global" & _
            " entry" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(698, 279)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 13)
        Me.Label25.TabIndex = 100
        Me.Label25.Text = "*"
        '
        'cmdProceed
        '
        Me.cmdProceed.Location = New System.Drawing.Point(464, 518)
        Me.cmdProceed.Name = "cmdProceed"
        Me.cmdProceed.Size = New System.Drawing.Size(220, 30)
        Me.cmdProceed.TabIndex = 95
        Me.cmdProceed.Text = "Proceed to add information"
        Me.cmdProceed.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(375, 526)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 14)
        Me.Label23.TabIndex = 98
        Me.Label23.Text = "Step 4"
        '
        'lblSelected
        '
        Me.lblSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Location = New System.Drawing.Point(233, 548)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(107, 13)
        Me.lblSelected.TabIndex = 82
        Me.lblSelected.Text = "Students selected : 0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(374, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 14)
        Me.Label12.TabIndex = 78
        Me.Label12.Text = "Step 2     "
        '
        'grdSelect
        '
        Me.grdSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdSelect.BackColorSel = System.Drawing.SystemColors.Window
        Me.grdSelect.CheckedImage = CType(resources.GetObject("grdSelect.CheckedImage"), System.Drawing.Bitmap)
        Me.grdSelect.Location = New System.Drawing.Point(25, 150)
        Me.grdSelect.Name = "grdSelect"
        Me.grdSelect.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdSelect.Size = New System.Drawing.Size(322, 386)
        Me.grdSelect.TabIndex = 77
        Me.grdSelect.UncheckedImage = CType(resources.GetObject("grdSelect.UncheckedImage"), System.Drawing.Bitmap)
        '
        'CheckBox31
        '
        Me.CheckBox31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox31.Location = New System.Drawing.Point(302, 99)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox31.TabIndex = 76
        Me.CheckBox31.Text = "14"
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox24.Location = New System.Drawing.Point(24, 99)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox24.TabIndex = 69
        Me.CheckBox24.Text = "7"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox30.Location = New System.Drawing.Point(258, 99)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox30.TabIndex = 75
        Me.CheckBox30.Text = "13"
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox25.Location = New System.Drawing.Point(61, 99)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox25.TabIndex = 70
        Me.CheckBox25.Text = "8"
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox29.Location = New System.Drawing.Point(215, 99)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox29.TabIndex = 74
        Me.CheckBox29.Text = "12"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox26.Location = New System.Drawing.Point(96, 99)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox26.TabIndex = 71
        Me.CheckBox26.Text = "9"
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'CheckBox28
        '
        Me.CheckBox28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox28.Location = New System.Drawing.Point(175, 99)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox28.TabIndex = 73
        Me.CheckBox28.Text = "11"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox27.Location = New System.Drawing.Point(131, 99)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox27.TabIndex = 72
        Me.CheckBox27.Text = "10"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(21, 69)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(197, 14)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Step 1      Select the students "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(507, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "This process may be used to globally enter the same information on a number of st" & _
            "udents at the same time."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(22, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Global entry of student data"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(772, 579)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.lblEmailcount)
        Me.Panel4.Controls.Add(Me.cmdSelect5)
        Me.Panel4.Controls.Add(Me.cmdSelect4)
        Me.Panel4.Controls.Add(Me.CheckBox22)
        Me.Panel4.Controls.Add(Me.cmdSendemails)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.cmdSelect3)
        Me.Panel4.Controls.Add(Me.CheckBox15)
        Me.Panel4.Controls.Add(Me.CheckBox21)
        Me.Panel4.Controls.Add(Me.CheckBox16)
        Me.Panel4.Controls.Add(Me.CheckBox20)
        Me.Panel4.Controls.Add(Me.CheckBox17)
        Me.Panel4.Controls.Add(Me.CheckBox19)
        Me.Panel4.Controls.Add(Me.CheckBox18)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.grdEmails)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(772, 579)
        Me.Panel4.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(19, 512)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(127, 13)
        Me.Label32.TabIndex = 72
        Me.Label32.Text = "Select students to display"
        '
        'lblEmailcount
        '
        Me.lblEmailcount.AutoSize = True
        Me.lblEmailcount.Location = New System.Drawing.Point(554, 316)
        Me.lblEmailcount.Name = "lblEmailcount"
        Me.lblEmailcount.Size = New System.Drawing.Size(146, 13)
        Me.lblEmailcount.TabIndex = 71
        Me.lblEmailcount.Text = "Number of emails selected : 0"
        '
        'cmdSelect5
        '
        Me.cmdSelect5.Location = New System.Drawing.Point(426, 32)
        Me.cmdSelect5.Name = "cmdSelect5"
        Me.cmdSelect5.Size = New System.Drawing.Size(46, 40)
        Me.cmdSelect5.TabIndex = 70
        Me.cmdSelect5.Text = "Select all"
        Me.cmdSelect5.UseVisualStyleBackColor = True
        '
        'cmdSelect4
        '
        Me.cmdSelect4.Location = New System.Drawing.Point(376, 32)
        Me.cmdSelect4.Name = "cmdSelect4"
        Me.cmdSelect4.Size = New System.Drawing.Size(46, 40)
        Me.cmdSelect4.TabIndex = 69
        Me.cmdSelect4.Text = "Select all"
        Me.cmdSelect4.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox22.Location = New System.Drawing.Point(316, 537)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox22.TabIndex = 68
        Me.CheckBox22.Text = "14"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'cmdSendemails
        '
        Me.cmdSendemails.Location = New System.Drawing.Point(570, 445)
        Me.cmdSendemails.Name = "cmdSendemails"
        Me.cmdSendemails.Size = New System.Drawing.Size(165, 23)
        Me.cmdSendemails.TabIndex = 65
        Me.cmdSendemails.Text = "Proceed to email dialogue"
        Me.cmdSendemails.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(554, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(181, 210)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'cmdSelect3
        '
        Me.cmdSelect3.Location = New System.Drawing.Point(326, 32)
        Me.cmdSelect3.Name = "cmdSelect3"
        Me.cmdSelect3.Size = New System.Drawing.Size(46, 40)
        Me.cmdSelect3.TabIndex = 61
        Me.cmdSelect3.Text = "Select all"
        Me.cmdSelect3.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox15.Location = New System.Drawing.Point(22, 537)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox15.TabIndex = 54
        Me.CheckBox15.Text = "7"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox21.Location = New System.Drawing.Point(272, 537)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox21.TabIndex = 60
        Me.CheckBox21.Text = "13"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox16.Location = New System.Drawing.Point(62, 537)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox16.TabIndex = 55
        Me.CheckBox16.Text = "8"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox20.Location = New System.Drawing.Point(228, 537)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox20.TabIndex = 59
        Me.CheckBox20.Text = "12"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox17.Location = New System.Drawing.Point(106, 537)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(32, 17)
        Me.CheckBox17.TabIndex = 56
        Me.CheckBox17.Text = "9"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox19.Location = New System.Drawing.Point(188, 537)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox19.TabIndex = 58
        Me.CheckBox19.Text = "11"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox18.Location = New System.Drawing.Point(144, 537)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(38, 17)
        Me.CheckBox18.TabIndex = 57
        Me.CheckBox18.Text = "10"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(263, 26)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "The students listed are those with email addresses for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "either themselves or their fi" & _
            "rst and/or second caregiver"
        '
        'grdEmails
        '
        Me.grdEmails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdEmails.BackColorSel = System.Drawing.SystemColors.Window
        Me.grdEmails.CheckedImage = CType(resources.GetObject("grdEmails.CheckedImage"), System.Drawing.Bitmap)
        Me.grdEmails.Location = New System.Drawing.Point(22, 74)
        Me.grdEmails.Name = "grdEmails"
        Me.grdEmails.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grdEmails.Size = New System.Drawing.Size(498, 425)
        Me.grdEmails.TabIndex = 2
        Me.grdEmails.UncheckedImage = CType(resources.GetObject("grdEmails.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Global Email Sender"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(772, 579)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Audit Trail"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(772, 579)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.cmdPrintsudit)
        Me.Panel5.Controls.Add(Me.cmdClearaudit)
        Me.Panel5.Controls.Add(Me.grdAudit)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(766, 523)
        Me.Panel5.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(422, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(185, 13)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "Double-click a column heading to sort"
        '
        'cmdPrintsudit
        '
        Me.cmdPrintsudit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintsudit.Location = New System.Drawing.Point(186, 492)
        Me.cmdPrintsudit.Name = "cmdPrintsudit"
        Me.cmdPrintsudit.Size = New System.Drawing.Size(157, 28)
        Me.cmdPrintsudit.TabIndex = 4
        Me.cmdPrintsudit.Text = "Print selected rows"
        Me.cmdPrintsudit.UseVisualStyleBackColor = True
        '
        'cmdClearaudit
        '
        Me.cmdClearaudit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdClearaudit.Location = New System.Drawing.Point(23, 492)
        Me.cmdClearaudit.Name = "cmdClearaudit"
        Me.cmdClearaudit.Size = New System.Drawing.Size(157, 28)
        Me.cmdClearaudit.TabIndex = 3
        Me.cmdClearaudit.Text = "Clear Audit Trail"
        Me.cmdClearaudit.UseVisualStyleBackColor = True
        '
        'grdAudit
        '
        Me.grdAudit.AllowUserReorderColumn = True
        Me.grdAudit.AllowUserSort = True
        Me.grdAudit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdAudit.CheckedImage = CType(resources.GetObject("grdAudit.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAudit.Location = New System.Drawing.Point(23, 73)
        Me.grdAudit.Name = "grdAudit"
        Me.grdAudit.SelectionMode = FlexCell.SelectionModeEnum.ByRow
        Me.grdAudit.Size = New System.Drawing.Size(727, 413)
        Me.grdAudit.TabIndex = 2
        Me.grdAudit.UncheckedImage = CType(resources.GetObject("grdAudit.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(338, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "The following entries and changes have been recorded via FIStudent"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(180, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Student Access Audit Trail"
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(772, 579)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(772, 579)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Standards"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.grpDone)
        Me.Panel7.Controls.Add(Me.pgb1)
        Me.Panel7.Controls.Add(Me.Button5)
        Me.Panel7.Controls.Add(Me.Label37)
        Me.Panel7.Controls.Add(Me.lstStandards)
        Me.Panel7.Controls.Add(Me.Label36)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.Label33)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(772, 579)
        Me.Panel7.TabIndex = 0
        '
        'grpDone
        '
        Me.grpDone.BackColor = System.Drawing.Color.Gold
        Me.grpDone.Controls.Add(Me.Label52)
        Me.grpDone.Location = New System.Drawing.Point(39, 244)
        Me.grpDone.Name = "grpDone"
        Me.grpDone.Size = New System.Drawing.Size(369, 52)
        Me.grpDone.TabIndex = 10
        Me.grpDone.TabStop = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(20, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(328, 16)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "The current file of standards has already been imported"
        '
        'pgb1
        '
        Me.pgb1.Location = New System.Drawing.Point(172, 164)
        Me.pgb1.Maximum = 30
        Me.pgb1.Name = "pgb1"
        Me.pgb1.Size = New System.Drawing.Size(124, 24)
        Me.pgb1.Step = 1
        Me.pgb1.TabIndex = 9
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(20, 162)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(146, 26)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "Import the standards"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.LightSalmon
        Me.Label37.Location = New System.Drawing.Point(303, 114)
        Me.Label37.Margin = New System.Windows.Forms.Padding(6)
        Me.Label37.Name = "Label37"
        Me.Label37.Padding = New System.Windows.Forms.Padding(6)
        Me.Label37.Size = New System.Drawing.Size(142, 77)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "Please note :  During this " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "process only every fiftieth " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "standard will be" & _
            " listed. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Don't worry - they ARE all " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "being imported."
        '
        'lstStandards
        '
        Me.lstStandards.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstStandards.FormattingEnabled = True
        Me.lstStandards.Location = New System.Drawing.Point(20, 194)
        Me.lstStandards.Name = "lstStandards"
        Me.lstStandards.Size = New System.Drawing.Size(425, 355)
        Me.lstStandards.TabIndex = 5
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(17, 114)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(149, 15)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "The file 'standards.txt'"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(17, 86)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(436, 13)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Please ensure that the file 'standards.txt' from NZQA has been copied into your \f" & _
            "i directory."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(17, 47)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(461, 26)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "To carry out this process you must have obtained the file 'standards'txt' from NZ" & _
            "QA." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This process will extract the latest versi" & _
            "ons of units standards from that file into your FI database. "
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(17, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(279, 15)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Import the latest unit standards from NZQA"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Panel8)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(772, 579)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Updates"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cmdTelriza)
        Me.Panel8.Controls.Add(Me.grdHold)
        Me.Panel8.Controls.Add(Me.chk14)
        Me.Panel8.Controls.Add(Me.chk13)
        Me.Panel8.Controls.Add(Me.chk12)
        Me.Panel8.Controls.Add(Me.chk11)
        Me.Panel8.Controls.Add(Me.chk10)
        Me.Panel8.Controls.Add(Me.Label40)
        Me.Panel8.Controls.Add(Me.lstGateway)
        Me.Panel8.Controls.Add(Me.cmdGateway)
        Me.Panel8.Controls.Add(Me.lstStar)
        Me.Panel8.Controls.Add(Me.cmdStar)
        Me.Panel8.Controls.Add(Me.lst1)
        Me.Panel8.Controls.Add(Me.cmdNZQA)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(772, 579)
        Me.Panel8.TabIndex = 0
        '
        'cmdTelriza
        '
        Me.cmdTelriza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTelriza.Location = New System.Drawing.Point(20, 538)
        Me.cmdTelriza.Name = "cmdTelriza"
        Me.cmdTelriza.Size = New System.Drawing.Size(174, 27)
        Me.cmdTelriza.TabIndex = 17
        Me.cmdTelriza.Text = "Telriza Duplicate Removal"
        Me.cmdTelriza.UseVisualStyleBackColor = True
        Me.cmdTelriza.Visible = False
        '
        'grdHold
        '
        Me.grdHold.CheckedImage = CType(resources.GetObject("grdHold.CheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.Location = New System.Drawing.Point(678, 12)
        Me.grdHold.Name = "grdHold"
        Me.grdHold.Size = New System.Drawing.Size(65, 68)
        Me.grdHold.TabIndex = 16
        Me.grdHold.UncheckedImage = CType(resources.GetObject("grdHold.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.Visible = False
        '
        'chk14
        '
        Me.chk14.AutoSize = True
        Me.chk14.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk14.Checked = True
        Me.chk14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk14.Location = New System.Drawing.Point(498, 53)
        Me.chk14.Name = "chk14"
        Me.chk14.Size = New System.Drawing.Size(63, 17)
        Me.chk14.TabIndex = 15
        Me.chk14.Text = "Year 14"
        Me.chk14.UseVisualStyleBackColor = True
        '
        'chk13
        '
        Me.chk13.AutoSize = True
        Me.chk13.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk13.Checked = True
        Me.chk13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk13.Location = New System.Drawing.Point(397, 53)
        Me.chk13.Name = "chk13"
        Me.chk13.Size = New System.Drawing.Size(63, 17)
        Me.chk13.TabIndex = 14
        Me.chk13.Text = "Year 13"
        Me.chk13.UseVisualStyleBackColor = True
        '
        'chk12
        '
        Me.chk12.AutoSize = True
        Me.chk12.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk12.Checked = True
        Me.chk12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk12.Location = New System.Drawing.Point(305, 53)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(63, 17)
        Me.chk12.TabIndex = 13
        Me.chk12.Text = "Year 12"
        Me.chk12.UseVisualStyleBackColor = True
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk11.Checked = True
        Me.chk11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk11.Location = New System.Drawing.Point(221, 52)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(63, 17)
        Me.chk11.TabIndex = 12
        Me.chk11.Text = "Year 11"
        Me.chk11.UseVisualStyleBackColor = True
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk10.Checked = True
        Me.chk10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk10.Location = New System.Drawing.Point(128, 53)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(63, 17)
        Me.chk10.TabIndex = 11
        Me.chk10.Text = "Year 10"
        Me.chk10.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(20, 53)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(85, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "Include those in "
        '
        'lstGateway
        '
        Me.lstGateway.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstGateway.FormattingEnabled = True
        Me.lstGateway.Location = New System.Drawing.Point(468, 164)
        Me.lstGateway.Name = "lstGateway"
        Me.lstGateway.Size = New System.Drawing.Size(223, 368)
        Me.lstGateway.TabIndex = 6
        '
        'cmdGateway
        '
        Me.cmdGateway.Location = New System.Drawing.Point(468, 102)
        Me.cmdGateway.Name = "cmdGateway"
        Me.cmdGateway.Size = New System.Drawing.Size(223, 39)
        Me.cmdGateway.TabIndex = 5
        Me.cmdGateway.Text = "Update from Gateway"
        Me.cmdGateway.UseVisualStyleBackColor = True
        '
        'lstStar
        '
        Me.lstStar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstStar.FormattingEnabled = True
        Me.lstStar.Location = New System.Drawing.Point(221, 164)
        Me.lstStar.Name = "lstStar"
        Me.lstStar.Size = New System.Drawing.Size(223, 368)
        Me.lstStar.TabIndex = 4
        '
        'cmdStar
        '
        Me.cmdStar.Location = New System.Drawing.Point(221, 102)
        Me.cmdStar.Name = "cmdStar"
        Me.cmdStar.Size = New System.Drawing.Size(223, 39)
        Me.cmdStar.TabIndex = 3
        Me.cmdStar.Text = "Update from Star"
        Me.cmdStar.UseVisualStyleBackColor = True
        '
        'lst1
        '
        Me.lst1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lst1.FormattingEnabled = True
        Me.lst1.Location = New System.Drawing.Point(21, 164)
        Me.lst1.Name = "lst1"
        Me.lst1.Size = New System.Drawing.Size(173, 368)
        Me.lst1.TabIndex = 2
        '
        'cmdNZQA
        '
        Me.cmdNZQA.Location = New System.Drawing.Point(21, 102)
        Me.cmdNZQA.Name = "cmdNZQA"
        Me.cmdNZQA.Size = New System.Drawing.Size(173, 39)
        Me.cmdNZQA.TabIndex = 1
        Me.cmdNZQA.Text = "Update all NZQA standards"
        Me.cmdNZQA.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(11, 18)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Global Updates "
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.Panel16)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(772, 579)
        Me.TabPage16.TabIndex = 7
        Me.TabPage16.Text = "Send db"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Button3)
        Me.Panel16.Controls.Add(Me.Label51)
        Me.Panel16.Controls.Add(Me.Label50)
        Me.Panel16.Controls.Add(Me.Label48)
        Me.Panel16.Controls.Add(Me.Button2)
        Me.Panel16.Controls.Add(Me.Label49)
        Me.Panel16.Controls.Add(Me.lblFilename)
        Me.Panel16.Controls.Add(Me.Label47)
        Me.Panel16.Controls.Add(Me.Label45)
        Me.Panel16.Controls.Add(Me.Label46)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(0, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(772, 579)
        Me.Panel16.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(20, 397)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(163, 33)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Print these instructions"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(58, 359)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(300, 14)
        Me.Label51.TabIndex = 5
        Me.Label51.Text = "Email database to :   dbsupport@helpdesk.example"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(17, 294)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(411, 39)
        Me.Label50.TabIndex = 9
        Me.Label50.Text = "Remember to include in the email a reminder as to why you are sending the backup," & _
            " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "along with the name of any student or any " & _
            "other relevant details to enable us to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "reproduce the problem."
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(17, 254)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(404, 26)
        Me.Label48.TabIndex = 8
        Me.Label48.Text = "If you do not know how to zip (compress) a file than please ask your IT person fo" & _
            "r " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "assistance then email to compressed file to the above address."
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(19, 140)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(177, 33)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Copy and rename your database"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(14, 86)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(419, 39)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = resources.GetString("Label49.Text")
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilename.Location = New System.Drawing.Point(17, 184)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(184, 13)
        Me.lblFilename.TabIndex = 5
        Me.lblFilename.Text = "Copied file name : File not yet copied"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(17, 210)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(432, 26)
        Me.Label47.TabIndex = 4
        Me.Label47.Text = "Having clicked the button above the database will now have been copied and renamed" & _
            ".  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The next task is to compress it and to then email it to   dbsupport@helpdesk.example"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(17, 43)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(424, 26)
        Me.Label45.TabIndex = 3
        Me.Label45.Text = "Should it ever be necessary to send a copy of your database to Selbetor Software " & _
            "Ltd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "then please follow these instructions. "
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(14, 16)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(332, 16)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "How to send a copy of your database to Selbetor"
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.Panel17)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(772, 579)
        Me.TabPage17.TabIndex = 8
        Me.TabPage17.Text = "Compact"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.chkAppointments)
        Me.Panel17.Controls.Add(Me.Label53)
        Me.Panel17.Controls.Add(Me.Label54)
        Me.Panel17.Controls.Add(Me.Label55)
        Me.Panel17.Controls.Add(Me.Label56)
        Me.Panel17.Controls.Add(Me.Label57)
        Me.Panel17.Controls.Add(Me.Label58)
        Me.Panel17.Controls.Add(Me.Label59)
        Me.Panel17.Controls.Add(Me.Label60)
        Me.Panel17.Controls.Add(Me.Label61)
        Me.Panel17.Controls.Add(Me.Label62)
        Me.Panel17.Controls.Add(Me.Label63)
        Me.Panel17.Controls.Add(Me.Label64)
        Me.Panel17.Controls.Add(Me.Label65)
        Me.Panel17.Controls.Add(Me.cmdCompactRepair)
        Me.Panel17.Controls.Add(Me.Label66)
        Me.Panel17.Controls.Add(Me.Label67)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(0, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(772, 579)
        Me.Panel17.TabIndex = 0
        '
        'chkAppointments
        '
        Me.chkAppointments.AutoSize = True
        Me.chkAppointments.Checked = True
        Me.chkAppointments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAppointments.Location = New System.Drawing.Point(70, 273)
        Me.chkAppointments.Name = "chkAppointments"
        Me.chkAppointments.Size = New System.Drawing.Size(442, 17)
        Me.chkAppointments.TabIndex = 48
        Me.chkAppointments.Text = "Tick this box if you would also like to remove any appointments relating to previ" & _
            "ous years"
        Me.chkAppointments.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Crimson
        Me.Label53.Location = New System.Drawing.Point(390, 334)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(125, 14)
        Me.Label53.TabIndex = 47
        Me.Label53.Text = "Process terminated"
        Me.Label53.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Green
        Me.Label54.Location = New System.Drawing.Point(390, 171)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(72, 14)
        Me.Label54.TabIndex = 46
        Me.Label54.Text = "Succeeded"
        Me.Label54.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Green
        Me.Label55.Location = New System.Drawing.Point(390, 237)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(72, 14)
        Me.Label55.TabIndex = 45
        Me.Label55.Text = "Succeeded"
        Me.Label55.Visible = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Green
        Me.Label56.Location = New System.Drawing.Point(390, 215)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(72, 14)
        Me.Label56.TabIndex = 44
        Me.Label56.Text = "Succeeded"
        Me.Label56.Visible = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(463, 237)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(163, 14)
        Me.Label57.TabIndex = 43
        Me.Label57.Text = "Database size after process :"
        Me.Label57.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(463, 171)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(177, 14)
        Me.Label58.TabIndex = 42
        Me.Label58.Text = "Database size prior to process :"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Green
        Me.Label59.Location = New System.Drawing.Point(390, 193)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(72, 14)
        Me.Label59.TabIndex = 41
        Me.Label59.Text = "Succeeded"
        Me.Label59.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(646, 171)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(26, 14)
        Me.Label60.TabIndex = 40
        Me.Label60.Text = "size"
        Me.Label60.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(646, 237)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(26, 14)
        Me.Label61.TabIndex = 39
        Me.Label61.Text = "size"
        Me.Label61.Visible = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(69, 237)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(262, 14)
        Me.Label62.TabIndex = 38
        Me.Label62.Text = "4.  And the copy renamed back to the original" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(69, 215)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(300, 14)
        Me.Label63.TabIndex = 37
        Me.Label63.Text = "3.  If successfull your original database will be deleted"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(69, 193)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(251, 14)
        Me.Label64.TabIndex = 36
        Me.Label64.Text = "2.  Attempt to compact and repair the copy"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(69, 171)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(214, 14)
        Me.Label65.TabIndex = 35
        Me.Label65.Text = "1.  Make two copies of your database"
        '
        'cmdCompactRepair
        '
        Me.cmdCompactRepair.Location = New System.Drawing.Point(89, 324)
        Me.cmdCompactRepair.Name = "cmdCompactRepair"
        Me.cmdCompactRepair.Size = New System.Drawing.Size(205, 35)
        Me.cmdCompactRepair.TabIndex = 34
        Me.cmdCompactRepair.Text = "Begin the process"
        Me.cmdCompactRepair.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(37, 63)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(466, 84)
        Me.Label66.TabIndex = 33
        Me.Label66.Text = resources.GetString("Label66.Text")
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(37, 32)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(327, 14)
        Me.Label67.TabIndex = 32
        Me.Label67.Text = "Compact and repair your Future Indicative database"
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'Timer3
        '
        Me.Timer3.Interval = 2000
        '
        'Timer4
        '
        Me.Timer4.Interval = 2000
        '
        'frmFIUtils
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 667)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmFIUtils"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabUtils.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.grpDone.ResumeLayout(False)
        Me.grpDone.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabPage16.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.TabPage17.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdSelect2 As System.Windows.Forms.Button
    Friend WithEvents cmdSelect1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmdSelect3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
End Class
