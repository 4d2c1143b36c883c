<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFISchedule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFISchedule))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbUsers = New System.Windows.Forms.ComboBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.cmdHide = New System.Windows.Forms.Button
        Me.lblCount = New System.Windows.Forms.Label
        Me.cmdPrintday = New System.Windows.Forms.Button
        Me.cmdhelp1 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.vsfDay = New FlexCell.Grid
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtStudent = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblClass = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDatemade = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbOthers = New System.Windows.Forms.ComboBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbPurpose = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbNotified = New System.Windows.Forms.ComboBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtBefore = New System.Windows.Forms.TextBox
        Me.chkBefore = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDetails = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtAfter = New System.Windows.Forms.TextBox
        Me.chkAfter = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtDateafter = New System.Windows.Forms.TextBox
        Me.cmdEmail = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdJump = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdPrevWeek = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdNextWeek = New System.Windows.Forms.Button
        Me.chkWeekend = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmdPrintweek = New System.Windows.Forms.Button
        Me.cmdRepeat = New System.Windows.Forms.Button
        Me.cmdHelp2 = New System.Windows.Forms.Button
        Me.vsfWeek = New FlexCell.Grid
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.cmdLastmonth = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmdNextmonth = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmdHelp3 = New System.Windows.Forms.Button
        Me.lstApps = New System.Windows.Forms.ListBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.vsfmonth = New FlexCell.Grid
        Me.lstApps2 = New System.Windows.Forms.ListBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtDays = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmdPrintAlarms = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.grdAlarms = New FlexCell.Grid
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.cmbUsers)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1264, 44)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(560, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Appointment Schedule"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(600, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(130, 18)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Show the schedule of"
        '
        'cmbUsers
        '
        Me.cmbUsers.Location = New System.Drawing.Point(732, 11)
        Me.cmbUsers.Name = "cmbUsers"
        Me.cmbUsers.Size = New System.Drawing.Size(220, 21)
        Me.cmbUsers.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 44)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1264, 816)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.cmdHide)
        Me.TabPage1.Controls.Add(Me.lblCount)
        Me.TabPage1.Controls.Add(Me.cmdPrintday)
        Me.TabPage1.Controls.Add(Me.cmdhelp1)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtStudent)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.lblClass)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.lblDate)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.lblTime)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.lblDatemade)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.cmbOthers)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.cmbPurpose)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.cmbNotified)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtBefore)
        Me.TabPage1.Controls.Add(Me.chkBefore)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtDetails)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.txtAfter)
        Me.TabPage1.Controls.Add(Me.chkAfter)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtDateafter)
        Me.TabPage1.Controls.Add(Me.cmdEmail)
        Me.TabPage1.Controls.Add(Me.cmdPrint)
        Me.TabPage1.Controls.Add(Me.cmdDelete)
        Me.TabPage1.Controls.Add(Me.cmdJump)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1256, 790)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Day view"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 26)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "<"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(46, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(302, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 26)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = ">"
        '
        'cmdHide
        '
        Me.cmdHide.Location = New System.Drawing.Point(350, 8)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(190, 26)
        Me.cmdHide.TabIndex = 3
        Me.cmdHide.Text = "Display only appointments"
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(556, 13)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(160, 18)
        Me.lblCount.TabIndex = 4
        '
        'cmdPrintday
        '
        Me.cmdPrintday.Location = New System.Drawing.Point(856, 8)
        Me.cmdPrintday.Name = "cmdPrintday"
        Me.cmdPrintday.Size = New System.Drawing.Size(90, 26)
        Me.cmdPrintday.TabIndex = 5
        Me.cmdPrintday.Text = "Print day"
        '
        'cmdhelp1
        '
        Me.cmdhelp1.Location = New System.Drawing.Point(952, 8)
        Me.cmdhelp1.Name = "cmdhelp1"
        Me.cmdhelp1.Size = New System.Drawing.Size(70, 26)
        Me.cmdhelp1.TabIndex = 6
        Me.cmdhelp1.Text = "Help"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.vsfDay)
        Me.Panel4.Location = New System.Drawing.Point(8, 40)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1014, 430)
        Me.Panel4.TabIndex = 7
        '
        'vsfDay
        '
        Me.vsfDay.Location = New System.Drawing.Point(0, 0)
        Me.vsfDay.Name = "vsfDay"
        Me.vsfDay.Size = New System.Drawing.Size(1014, 430)
        Me.vsfDay.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1030, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(1050, 40)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(8, 483)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Student"
        '
        'txtStudent
        '
        Me.txtStudent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStudent.Location = New System.Drawing.Point(80, 480)
        Me.txtStudent.Name = "txtStudent"
        Me.txtStudent.Size = New System.Drawing.Size(280, 20)
        Me.txtStudent.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(375, 483)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 18)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Class"
        '
        'lblClass
        '
        Me.lblClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClass.Location = New System.Drawing.Point(418, 480)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(70, 20)
        Me.lblClass.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(500, 483)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 18)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Date"
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDate.Location = New System.Drawing.Point(538, 480)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(90, 20)
        Me.lblDate.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(640, 483)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 18)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Time"
        '
        'lblTime
        '
        Me.lblTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTime.Location = New System.Drawing.Point(678, 480)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(80, 20)
        Me.lblTime.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(770, 483)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 18)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Date made"
        '
        'lblDatemade
        '
        Me.lblDatemade.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDatemade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDatemade.Location = New System.Drawing.Point(842, 480)
        Me.lblDatemade.Name = "lblDatemade"
        Me.lblDatemade.Size = New System.Drawing.Size(90, 20)
        Me.lblDatemade.TabIndex = 19
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.Location = New System.Drawing.Point(8, 515)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 18)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Other entry"
        '
        'cmbOthers
        '
        Me.cmbOthers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbOthers.Location = New System.Drawing.Point(80, 512)
        Me.cmbOthers.Name = "cmbOthers"
        Me.cmbOthers.Size = New System.Drawing.Size(250, 21)
        Me.cmbOthers.TabIndex = 21
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(334, 511)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(26, 23)
        Me.Button5.TabIndex = 22
        Me.Button5.Text = "..."
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(375, 515)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 18)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Purpose"
        '
        'cmbPurpose
        '
        Me.cmbPurpose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbPurpose.Location = New System.Drawing.Point(432, 512)
        Me.cmbPurpose.Name = "cmbPurpose"
        Me.cmbPurpose.Size = New System.Drawing.Size(230, 21)
        Me.cmbPurpose.TabIndex = 24
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(666, 511)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 23)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "..."
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(706, 515)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 18)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Notified"
        '
        'cmbNotified
        '
        Me.cmbNotified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbNotified.Location = New System.Drawing.Point(763, 512)
        Me.cmbNotified.Name = "cmbNotified"
        Me.cmbNotified.Size = New System.Drawing.Size(169, 21)
        Me.cmbNotified.TabIndex = 27
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(936, 511)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(26, 23)
        Me.Button4.TabIndex = 28
        Me.Button4.Text = "..."
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.Location = New System.Drawing.Point(8, 546)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(320, 18)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Before the appointment"
        '
        'txtBefore
        '
        Me.txtBefore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBefore.Location = New System.Drawing.Point(8, 566)
        Me.txtBefore.Multiline = True
        Me.txtBefore.Name = "txtBefore"
        Me.txtBefore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBefore.Size = New System.Drawing.Size(320, 110)
        Me.txtBefore.TabIndex = 30
        '
        'chkBefore
        '
        Me.chkBefore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkBefore.Location = New System.Drawing.Point(8, 680)
        Me.chkBefore.Name = "chkBefore"
        Me.chkBefore.Size = New System.Drawing.Size(120, 20)
        Me.chkBefore.TabIndex = 31
        Me.chkBefore.Text = "Done"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.Location = New System.Drawing.Point(340, 546)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(330, 18)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Appointment details"
        '
        'txtDetails
        '
        Me.txtDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDetails.Location = New System.Drawing.Point(340, 566)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetails.Size = New System.Drawing.Size(330, 110)
        Me.txtDetails.TabIndex = 33
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.Location = New System.Drawing.Point(682, 546)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(330, 18)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "After the appointment"
        '
        'txtAfter
        '
        Me.txtAfter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAfter.Location = New System.Drawing.Point(682, 566)
        Me.txtAfter.Multiline = True
        Me.txtAfter.Name = "txtAfter"
        Me.txtAfter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAfter.Size = New System.Drawing.Size(340, 110)
        Me.txtAfter.TabIndex = 35
        '
        'chkAfter
        '
        Me.chkAfter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAfter.Location = New System.Drawing.Point(682, 680)
        Me.chkAfter.Name = "chkAfter"
        Me.chkAfter.Size = New System.Drawing.Size(80, 20)
        Me.chkAfter.TabIndex = 36
        Me.chkAfter.Text = "Done"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.Location = New System.Drawing.Point(800, 682)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 18)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Due date"
        '
        'txtDateafter
        '
        Me.txtDateafter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDateafter.Location = New System.Drawing.Point(862, 679)
        Me.txtDateafter.Name = "txtDateafter"
        Me.txtDateafter.Size = New System.Drawing.Size(90, 20)
        Me.txtDateafter.TabIndex = 38
        '
        'cmdEmail
        '
        Me.cmdEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEmail.Location = New System.Drawing.Point(8, 712)
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(90, 28)
        Me.cmdEmail.TabIndex = 39
        Me.cmdEmail.Text = "Email"
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Location = New System.Drawing.Point(104, 712)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(90, 28)
        Me.cmdPrint.TabIndex = 40
        Me.cmdPrint.Text = "Print"
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Location = New System.Drawing.Point(200, 712)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(90, 28)
        Me.cmdDelete.TabIndex = 41
        Me.cmdDelete.Text = "Delete"
        '
        'cmdJump
        '
        Me.cmdJump.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdJump.Location = New System.Drawing.Point(296, 712)
        Me.cmdJump.Name = "cmdJump"
        Me.cmdJump.Size = New System.Drawing.Size(140, 28)
        Me.cmdJump.TabIndex = 42
        Me.cmdJump.Text = "Go to student's data"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmdPrevWeek)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.cmdNextWeek)
        Me.TabPage2.Controls.Add(Me.chkWeekend)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.cmdPrintweek)
        Me.TabPage2.Controls.Add(Me.cmdRepeat)
        Me.TabPage2.Controls.Add(Me.cmdHelp2)
        Me.TabPage2.Controls.Add(Me.vsfWeek)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1256, 790)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Week view"
        '
        'cmdPrevWeek
        '
        Me.cmdPrevWeek.Location = New System.Drawing.Point(8, 8)
        Me.cmdPrevWeek.Name = "cmdPrevWeek"
        Me.cmdPrevWeek.Size = New System.Drawing.Size(32, 26)
        Me.cmdPrevWeek.TabIndex = 0
        Me.cmdPrevWeek.Text = "<"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(46, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(250, 20)
        Me.Label13.TabIndex = 1
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdNextWeek
        '
        Me.cmdNextWeek.Location = New System.Drawing.Point(302, 8)
        Me.cmdNextWeek.Name = "cmdNextWeek"
        Me.cmdNextWeek.Size = New System.Drawing.Size(32, 26)
        Me.cmdNextWeek.TabIndex = 2
        Me.cmdNextWeek.Text = ">"
        '
        'chkWeekend
        '
        Me.chkWeekend.Location = New System.Drawing.Point(350, 11)
        Me.chkWeekend.Name = "chkWeekend"
        Me.chkWeekend.Size = New System.Drawing.Size(110, 20)
        Me.chkWeekend.TabIndex = 3
        Me.chkWeekend.Text = "Hide weekend"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(470, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 18)
        Me.Label12.TabIndex = 4
        '
        'cmdPrintweek
        '
        Me.cmdPrintweek.Location = New System.Drawing.Point(660, 8)
        Me.cmdPrintweek.Name = "cmdPrintweek"
        Me.cmdPrintweek.Size = New System.Drawing.Size(90, 26)
        Me.cmdPrintweek.TabIndex = 5
        Me.cmdPrintweek.Text = "Print week"
        '
        'cmdRepeat
        '
        Me.cmdRepeat.Location = New System.Drawing.Point(756, 8)
        Me.cmdRepeat.Name = "cmdRepeat"
        Me.cmdRepeat.Size = New System.Drawing.Size(190, 26)
        Me.cmdRepeat.TabIndex = 6
        Me.cmdRepeat.Text = "Repeat non-student entries"
        '
        'cmdHelp2
        '
        Me.cmdHelp2.Location = New System.Drawing.Point(952, 8)
        Me.cmdHelp2.Name = "cmdHelp2"
        Me.cmdHelp2.Size = New System.Drawing.Size(70, 26)
        Me.cmdHelp2.TabIndex = 7
        Me.cmdHelp2.Text = "Help"
        '
        'vsfWeek
        '
        Me.vsfWeek.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.vsfWeek.Location = New System.Drawing.Point(8, 40)
        Me.vsfWeek.Name = "vsfWeek"
        Me.vsfWeek.Size = New System.Drawing.Size(1240, 742)
        Me.vsfWeek.TabIndex = 8
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cmdLastmonth)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.cmdNextmonth)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.cmdHelp3)
        Me.TabPage3.Controls.Add(Me.lstApps)
        Me.TabPage3.Controls.Add(Me.Panel9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1256, 790)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Month view"
        '
        'cmdLastmonth
        '
        Me.cmdLastmonth.Location = New System.Drawing.Point(8, 8)
        Me.cmdLastmonth.Name = "cmdLastmonth"
        Me.cmdLastmonth.Size = New System.Drawing.Size(32, 26)
        Me.cmdLastmonth.TabIndex = 0
        Me.cmdLastmonth.Text = "<"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(46, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(250, 20)
        Me.Label16.TabIndex = 1
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdNextmonth
        '
        Me.cmdNextmonth.Location = New System.Drawing.Point(302, 8)
        Me.cmdNextmonth.Name = "cmdNextmonth"
        Me.cmdNextmonth.Size = New System.Drawing.Size(32, 26)
        Me.cmdNextmonth.TabIndex = 2
        Me.cmdNextmonth.Text = ">"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(350, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 18)
        Me.Label15.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(1000, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 18)
        Me.Label17.TabIndex = 4
        '
        'cmdHelp3
        '
        Me.cmdHelp3.Location = New System.Drawing.Point(900, 8)
        Me.cmdHelp3.Name = "cmdHelp3"
        Me.cmdHelp3.Size = New System.Drawing.Size(70, 26)
        Me.cmdHelp3.TabIndex = 5
        Me.cmdHelp3.Text = "Help"
        '
        'lstApps
        '
        Me.lstApps.Location = New System.Drawing.Point(600, 8)
        Me.lstApps.Name = "lstApps"
        Me.lstApps.Size = New System.Drawing.Size(120, 20)
        Me.lstApps.Sorted = True
        Me.lstApps.TabIndex = 6
        Me.lstApps.Visible = False
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.Controls.Add(Me.vsfmonth)
        Me.Panel9.Controls.Add(Me.lstApps2)
        Me.Panel9.Location = New System.Drawing.Point(8, 40)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1240, 742)
        Me.Panel9.TabIndex = 7
        '
        'vsfmonth
        '
        Me.vsfmonth.Dock = System.Windows.Forms.DockStyle.Left
        Me.vsfmonth.Location = New System.Drawing.Point(0, 0)
        Me.vsfmonth.Name = "vsfmonth"
        Me.vsfmonth.Size = New System.Drawing.Size(992, 742)
        Me.vsfmonth.TabIndex = 0
        '
        'lstApps2
        '
        Me.lstApps2.Dock = System.Windows.Forms.DockStyle.Right
        Me.lstApps2.IntegralHeight = False
        Me.lstApps2.Location = New System.Drawing.Point(1004, 0)
        Me.lstApps2.Name = "lstApps2"
        Me.lstApps2.Size = New System.Drawing.Size(236, 742)
        Me.lstApps2.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.txtDays)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.cmdPrintAlarms)
        Me.TabPage4.Controls.Add(Me.Button6)
        Me.TabPage4.Controls.Add(Me.grdAlarms)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1256, 790)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Tasks"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(140, 18)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Show tasks due within"
        '
        'txtDays
        '
        Me.txtDays.Location = New System.Drawing.Point(150, 10)
        Me.txtDays.Name = "txtDays"
        Me.txtDays.Size = New System.Drawing.Size(40, 20)
        Me.txtDays.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(196, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 18)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "days"
        '
        'cmdPrintAlarms
        '
        Me.cmdPrintAlarms.Location = New System.Drawing.Point(250, 8)
        Me.cmdPrintAlarms.Name = "cmdPrintAlarms"
        Me.cmdPrintAlarms.Size = New System.Drawing.Size(90, 26)
        Me.cmdPrintAlarms.TabIndex = 3
        Me.cmdPrintAlarms.Text = "Print tasks"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(346, 8)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(70, 26)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "Help"
        '
        'grdAlarms
        '
        Me.grdAlarms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdAlarms.Location = New System.Drawing.Point(8, 40)
        Me.grdAlarms.Name = "grdAlarms"
        Me.grdAlarms.Size = New System.Drawing.Size(1240, 742)
        Me.grdAlarms.TabIndex = 5
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'frmFISchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 860)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFISchedule"
        Me.Text = "Appointments"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents cmdPrintday As System.Windows.Forms.Button
    Friend WithEvents cmdPrintweek As System.Windows.Forms.Button
    Friend WithEvents cmdPrintAlarms As System.Windows.Forms.Button
    Friend WithEvents cmdPrevWeek As System.Windows.Forms.Button
    Friend WithEvents cmdNextWeek As System.Windows.Forms.Button
    Friend WithEvents cmdLastmonth As System.Windows.Forms.Button
    Friend WithEvents cmdNextmonth As System.Windows.Forms.Button
    Friend WithEvents cmdhelp1 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp2 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents vsfmonth As FlexCell.Grid
    Friend WithEvents lstApps As System.Windows.Forms.ListBox
    Friend WithEvents lstApps2 As System.Windows.Forms.ListBox
End Class
