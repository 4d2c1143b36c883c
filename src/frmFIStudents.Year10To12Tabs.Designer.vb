Partial Class frmFIStudents
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIStudents))
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Panel31, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Panel32, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.grdAchievements10, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.grdGoals10, 0, 3)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 4
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(506, 618)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.cmdAch10)
        Me.Panel31.Controls.Add(Me.cmbAch10)
        Me.Panel31.Controls.Add(Me.Label59)
        Me.Panel31.Controls.Add(Me.Label54)
        Me.Panel31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel31.Location = New System.Drawing.Point(0, 0)
        Me.Panel31.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(506, 30)
        Me.Panel31.TabIndex = 0
        '
        'cmdAch10
        '
        Me.cmdAch10.Location = New System.Drawing.Point(495, 2)
        Me.cmdAch10.Name = "cmdAch10"
        Me.cmdAch10.Size = New System.Drawing.Size(24, 25)
        Me.cmdAch10.TabIndex = 6
        Me.cmdAch10.Text = "..."
        Me.cmdAch10.UseVisualStyleBackColor = True
        '
        'cmbAch10
        '
        Me.cmbAch10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAch10.FormattingEnabled = True
        Me.cmbAch10.Location = New System.Drawing.Point(338, 3)
        Me.cmbAch10.Name = "cmbAch10"
        Me.cmbAch10.Size = New System.Drawing.Size(156, 21)
        Me.cmbAch10.TabIndex = 5
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(177, 8)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(155, 13)
        Me.Label59.TabIndex = 4
        Me.Label59.Text = "Enter directory or select from :"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 8)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(155, 16)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "Year 10 Achievements"
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.Label55)
        Me.Panel32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel32.Location = New System.Drawing.Point(0, 309)
        Me.Panel32.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(506, 30)
        Me.Panel32.TabIndex = 1
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 10)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(174, 16)
        Me.Label55.TabIndex = 1
        Me.Label55.Text = "Year 10 Goals Action Plan"
        '
        'grdAchievements10
        '
        Me.grdAchievements10.CheckedImage = CType(resources.GetObject("grdAchievements10.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAchievements10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAchievements10.Location = New System.Drawing.Point(3, 33)
        Me.grdAchievements10.Name = "grdAchievements10"
        Me.grdAchievements10.Size = New System.Drawing.Size(500, 273)
        Me.grdAchievements10.TabIndex = 2
        Me.grdAchievements10.UncheckedImage = CType(resources.GetObject("grdAchievements10.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdGoals10
        '
        Me.grdGoals10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grdGoals10.CheckedImage = CType(resources.GetObject("grdGoals10.CheckedImage"), System.Drawing.Bitmap)
        Me.grdGoals10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGoals10.Location = New System.Drawing.Point(3, 342)
        Me.grdGoals10.Name = "grdGoals10"
        Me.grdGoals10.Size = New System.Drawing.Size(500, 273)
        Me.grdGoals10.TabIndex = 3
        Me.grdGoals10.UncheckedImage = CType(resources.GetObject("grdGoals10.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(520, 729)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Year 11"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel21, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.TabControl2)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(0, 20)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(520, 659)
        Me.Panel21.TabIndex = 0
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage17)
        Me.TabControl2.Controls.Add(Me.TabPage18)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Padding = New System.Drawing.Point(12, 6)
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(520, 659)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.txtDest11)
        Me.TabPage17.Controls.Add(Me.Label52)
        Me.TabPage17.Controls.Add(Me.Label121)
        Me.TabPage17.Controls.Add(Me.lstValues11)
        Me.TabPage17.Controls.Add(Me.cmdCopyx109)
        Me.TabPage17.Controls.Add(Me.cmdCopyx106)
        Me.TabPage17.Controls.Add(Me.cmdCopyx105)
        Me.TabPage17.Controls.Add(Me.cmdCopyx104)
        Me.TabPage17.Controls.Add(Me.cmdCopyx103)
        Me.TabPage17.Controls.Add(Me.cmdCopyx102)
        Me.TabPage17.Controls.Add(Me.cmdCopyx101)
        Me.TabPage17.Controls.Add(Me.lstSkills11)
        Me.TabPage17.Controls.Add(Me.Label85)
        Me.TabPage17.Controls.Add(Me.lstBestsubs11)
        Me.TabPage17.Controls.Add(Me.lstFavsubs11)
        Me.TabPage17.Controls.Add(Me.txtQualities11)
        Me.TabPage17.Controls.Add(Me.txtIdeas11)
        Me.TabPage17.Controls.Add(Me.Label86)
        Me.TabPage17.Controls.Add(Me.Label87)
        Me.TabPage17.Controls.Add(Me.Label88)
        Me.TabPage17.Controls.Add(Me.Label89)
        Me.TabPage17.Controls.Add(Me.lstInterests11)
        Me.TabPage17.Controls.Add(Me.Label91)
        Me.TabPage17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage17.Location = New System.Drawing.Point(4, 31)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(512, 624)
        Me.TabPage17.TabIndex = 0
        Me.TabPage17.Text = "Interest, Skills, Subjects etc"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'txtDest11
        '
        Me.txtDest11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDest11.Location = New System.Drawing.Point(187, 425)
        Me.txtDest11.MaxLength = 40
        Me.txtDest11.Name = "txtDest11"
        Me.txtDest11.Size = New System.Drawing.Size(357, 23)
        Me.txtDest11.TabIndex = 109
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(22, 428)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(120, 16)
        Me.Label52.TabIndex = 108
        Me.Label52.Text = "Planned Destination" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(20, 345)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(157, 32)
        Me.Label121.TabIndex = 107
        Me.Label121.Text = "Ideas and Thoughts about" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "possible career paths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstValues11
        '
        Me.lstValues11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstValues11.FormattingEnabled = True
        Me.lstValues11.IntegralHeight = False
        Me.lstValues11.ItemHeight = 14
        Me.lstValues11.Location = New System.Drawing.Point(281, 241)
        Me.lstValues11.Name = "lstValues11"
        Me.lstValues11.Size = New System.Drawing.Size(263, 72)
        Me.lstValues11.TabIndex = 101
        '
        'cmdCopyx109
        '
        Me.cmdCopyx109.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx109.Location = New System.Drawing.Point(23, 380)
        Me.cmdCopyx109.Name = "cmdCopyx109"
        Me.cmdCopyx109.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx109.TabIndex = 100
        Me.cmdCopyx109.Text = "Copy from Yr 10"
        Me.cmdCopyx109.UseVisualStyleBackColor = True
        '
        'cmdCopyx106
        '
        Me.cmdCopyx106.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx106.Location = New System.Drawing.Point(449, 219)
        Me.cmdCopyx106.Name = "cmdCopyx106"
        Me.cmdCopyx106.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx106.TabIndex = 99
        Me.cmdCopyx106.Text = "Copy from Yr 10"
        Me.cmdCopyx106.UseVisualStyleBackColor = True
        '
        'cmdCopyx105
        '
        Me.cmdCopyx105.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx105.Location = New System.Drawing.Point(174, 219)
        Me.cmdCopyx105.Name = "cmdCopyx105"
        Me.cmdCopyx105.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx105.TabIndex = 98
        Me.cmdCopyx105.Text = "Copy from Yr 10"
        Me.cmdCopyx105.UseVisualStyleBackColor = True
        '
        'cmdCopyx104
        '
        Me.cmdCopyx104.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx104.Location = New System.Drawing.Point(449, 113)
        Me.cmdCopyx104.Name = "cmdCopyx104"
        Me.cmdCopyx104.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx104.TabIndex = 97
        Me.cmdCopyx104.Text = "Copy from Yr 10"
        Me.cmdCopyx104.UseVisualStyleBackColor = True
        '
        'cmdCopyx103
        '
        Me.cmdCopyx103.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx103.Location = New System.Drawing.Point(171, 113)
        Me.cmdCopyx103.Name = "cmdCopyx103"
        Me.cmdCopyx103.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx103.TabIndex = 96
        Me.cmdCopyx103.Text = "Copy from Yr 10"
        Me.cmdCopyx103.UseVisualStyleBackColor = True
        '
        'cmdCopyx102
        '
        Me.cmdCopyx102.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx102.Location = New System.Drawing.Point(449, 12)
        Me.cmdCopyx102.Name = "cmdCopyx102"
        Me.cmdCopyx102.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx102.TabIndex = 95
        Me.cmdCopyx102.Text = "Copy from Yr 10"
        Me.cmdCopyx102.UseVisualStyleBackColor = True
        '
        'cmdCopyx101
        '
        Me.cmdCopyx101.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx101.Location = New System.Drawing.Point(171, 12)
        Me.cmdCopyx101.Name = "cmdCopyx101"
        Me.cmdCopyx101.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx101.TabIndex = 94
        Me.cmdCopyx101.Text = "Copy from Yr 10"
        Me.cmdCopyx101.UseVisualStyleBackColor = True
        '
        'lstSkills11
        '
        Me.lstSkills11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSkills11.FormattingEnabled = True
        Me.lstSkills11.ItemHeight = 14
        Me.lstSkills11.Location = New System.Drawing.Point(281, 39)
        Me.lstSkills11.Name = "lstSkills11"
        Me.lstSkills11.Size = New System.Drawing.Size(263, 60)
        Me.lstSkills11.TabIndex = 93
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(283, 14)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(37, 16)
        Me.Label85.TabIndex = 92
        Me.Label85.Text = "Skills" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstBestsubs11
        '
        Me.lstBestsubs11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBestsubs11.FormattingEnabled = True
        Me.lstBestsubs11.ItemHeight = 14
        Me.lstBestsubs11.Location = New System.Drawing.Point(281, 139)
        Me.lstBestsubs11.Name = "lstBestsubs11"
        Me.lstBestsubs11.Size = New System.Drawing.Size(263, 60)
        Me.lstBestsubs11.TabIndex = 91
        '
        'lstFavsubs11
        '
        Me.lstFavsubs11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFavsubs11.FormattingEnabled = True
        Me.lstFavsubs11.ItemHeight = 14
        Me.lstFavsubs11.Location = New System.Drawing.Point(25, 139)
        Me.lstFavsubs11.Name = "lstFavsubs11"
        Me.lstFavsubs11.Size = New System.Drawing.Size(241, 60)
        Me.lstFavsubs11.TabIndex = 90
        '
        'txtQualities11
        '
        Me.txtQualities11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualities11.Location = New System.Drawing.Point(25, 242)
        Me.txtQualities11.Multiline = True
        Me.txtQualities11.Name = "txtQualities11"
        Me.txtQualities11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQualities11.Size = New System.Drawing.Size(244, 71)
        Me.txtQualities11.TabIndex = 88
        '
        'txtIdeas11
        '
        Me.txtIdeas11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdeas11.Location = New System.Drawing.Point(187, 342)
        Me.txtIdeas11.Multiline = True
        Me.txtIdeas11.Name = "txtIdeas11"
        Me.txtIdeas11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIdeas11.Size = New System.Drawing.Size(357, 69)
        Me.txtIdeas11.TabIndex = 87
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(283, 225)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(46, 16)
        Me.Label86.TabIndex = 86
        Me.Label86.Text = "Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(22, 222)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(141, 16)
        Me.Label87.TabIndex = 85
        Me.Label87.Text = "Qualities and Strengths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(293, 111)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(85, 16)
        Me.Label88.TabIndex = 84
        Me.Label88.Text = "Best Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(22, 116)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(114, 16)
        Me.Label89.TabIndex = 83
        Me.Label89.Text = "Favourite Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstInterests11
        '
        Me.lstInterests11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstInterests11.FormattingEnabled = True
        Me.lstInterests11.ItemHeight = 14
        Me.lstInterests11.Location = New System.Drawing.Point(22, 39)
        Me.lstInterests11.Name = "lstInterests11"
        Me.lstInterests11.Size = New System.Drawing.Size(244, 60)
        Me.lstInterests11.TabIndex = 81
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(19, 15)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(58, 16)
        Me.Label91.TabIndex = 80
        Me.Label91.Text = "Interests" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage18.Location = New System.Drawing.Point(4, 31)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(512, 624)
        Me.TabPage18.TabIndex = 1
        Me.TabPage18.Text = "Achievements and Goals Action Plan"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Panel24, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel25, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.grdAchievements11, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.grdGoals11, 0, 3)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(506, 618)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.cmdAch11)
        Me.Panel24.Controls.Add(Me.cmbAch11)
        Me.Panel24.Controls.Add(Me.Label169)
        Me.Panel24.Controls.Add(Me.Label92)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(506, 30)
        Me.Panel24.TabIndex = 0
        '
        'cmdAch11
        '
        Me.cmdAch11.Location = New System.Drawing.Point(495, 2)
        Me.cmdAch11.Name = "cmdAch11"
        Me.cmdAch11.Size = New System.Drawing.Size(24, 25)
        Me.cmdAch11.TabIndex = 6
        Me.cmdAch11.Text = "..."
        Me.cmdAch11.UseVisualStyleBackColor = True
        '
        'cmbAch11
        '
        Me.cmbAch11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAch11.FormattingEnabled = True
        Me.cmbAch11.Location = New System.Drawing.Point(338, 3)
        Me.cmbAch11.Name = "cmbAch11"
        Me.cmbAch11.Size = New System.Drawing.Size(156, 21)
        Me.cmbAch11.TabIndex = 5
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.Location = New System.Drawing.Point(177, 8)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(155, 13)
        Me.Label169.TabIndex = 4
        Me.Label169.Text = "Enter directory or select from :"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(6, 8)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(155, 16)
        Me.Label92.TabIndex = 0
        Me.Label92.Text = "Year 11 Achievements"
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.Label93)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel25.Location = New System.Drawing.Point(0, 309)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(506, 30)
        Me.Panel25.TabIndex = 1
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(6, 10)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(174, 16)
        Me.Label93.TabIndex = 1
        Me.Label93.Text = "Year 11 Goals Action Plan"
        '
        'grdAchievements11
        '
        Me.grdAchievements11.CheckedImage = CType(resources.GetObject("grdAchievements11.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAchievements11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAchievements11.Location = New System.Drawing.Point(3, 33)
        Me.grdAchievements11.Name = "grdAchievements11"
        Me.grdAchievements11.Size = New System.Drawing.Size(500, 273)
        Me.grdAchievements11.TabIndex = 2
        Me.grdAchievements11.UncheckedImage = CType(resources.GetObject("grdAchievements11.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdGoals11
        '
        Me.grdGoals11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grdGoals11.CheckedImage = CType(resources.GetObject("grdGoals11.CheckedImage"), System.Drawing.Bitmap)
        Me.grdGoals11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGoals11.Location = New System.Drawing.Point(3, 342)
        Me.grdGoals11.Name = "grdGoals11"
        Me.grdGoals11.Size = New System.Drawing.Size(500, 273)
        Me.grdGoals11.TabIndex = 3
        Me.grdGoals11.UncheckedImage = CType(resources.GetObject("grdGoals11.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(520, 729)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Year 12"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Panel22, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.TabControl3)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(0, 20)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(520, 659)
        Me.Panel22.TabIndex = 0
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage19)
        Me.TabControl3.Controls.Add(Me.TabPage20)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl3.Location = New System.Drawing.Point(0, 0)
        Me.TabControl3.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.Padding = New System.Drawing.Point(12, 6)
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(520, 659)
        Me.TabControl3.TabIndex = 1
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.txtdest12)
        Me.TabPage19.Controls.Add(Me.Label90)
        Me.TabPage19.Controls.Add(Me.Label122)
        Me.TabPage19.Controls.Add(Me.lstValues12)
        Me.TabPage19.Controls.Add(Me.cmdCopyx119)
        Me.TabPage19.Controls.Add(Me.cmdCopyx116)
        Me.TabPage19.Controls.Add(Me.cmdCopyx115)
        Me.TabPage19.Controls.Add(Me.cmdCopyx114)
        Me.TabPage19.Controls.Add(Me.cmdCopyx113)
        Me.TabPage19.Controls.Add(Me.cmdCopyx112)
        Me.TabPage19.Controls.Add(Me.cmdCopyx111)
        Me.TabPage19.Controls.Add(Me.lstSkills12)
        Me.TabPage19.Controls.Add(Me.Label94)
        Me.TabPage19.Controls.Add(Me.lstBestsubs12)
        Me.TabPage19.Controls.Add(Me.lstFavsubs12)
        Me.TabPage19.Controls.Add(Me.txtQualities12)
        Me.TabPage19.Controls.Add(Me.txtIdeas12)
        Me.TabPage19.Controls.Add(Me.Label95)
        Me.TabPage19.Controls.Add(Me.Label96)
        Me.TabPage19.Controls.Add(Me.Label97)
        Me.TabPage19.Controls.Add(Me.Label98)
        Me.TabPage19.Controls.Add(Me.lstInterests12)
        Me.TabPage19.Controls.Add(Me.Label100)
        Me.TabPage19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage19.Location = New System.Drawing.Point(4, 31)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage19.Size = New System.Drawing.Size(512, 624)
        Me.TabPage19.TabIndex = 0
        Me.TabPage19.Text = "Interest, Skills, Subjects etc"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'txtdest12
        '
        Me.txtdest12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdest12.Location = New System.Drawing.Point(187, 425)
        Me.txtdest12.MaxLength = 40
        Me.txtdest12.Name = "txtdest12"
        Me.txtdest12.Size = New System.Drawing.Size(357, 23)
        Me.txtdest12.TabIndex = 112
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(22, 428)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(120, 16)
        Me.Label90.TabIndex = 111
        Me.Label90.Text = "Planned Destination" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(20, 345)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(157, 32)
        Me.Label122.TabIndex = 110
        Me.Label122.Text = "Ideas and Thoughts about" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "possible career paths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstValues12
        '
        Me.lstValues12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstValues12.FormattingEnabled = True
        Me.lstValues12.IntegralHeight = False
        Me.lstValues12.ItemHeight = 14
        Me.lstValues12.Location = New System.Drawing.Point(281, 242)
        Me.lstValues12.Name = "lstValues12"
        Me.lstValues12.Size = New System.Drawing.Size(263, 71)
        Me.lstValues12.TabIndex = 101
        '
        'cmdCopyx119
        '
        Me.cmdCopyx119.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx119.Location = New System.Drawing.Point(22, 380)
        Me.cmdCopyx119.Name = "cmdCopyx119"
        Me.cmdCopyx119.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx119.TabIndex = 100
        Me.cmdCopyx119.Text = "Copy from Yr 11"
        Me.cmdCopyx119.UseVisualStyleBackColor = True
        '
        'cmdCopyx116
        '
        Me.cmdCopyx116.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx116.Location = New System.Drawing.Point(449, 219)
        Me.cmdCopyx116.Name = "cmdCopyx116"
        Me.cmdCopyx116.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx116.TabIndex = 99
        Me.cmdCopyx116.Text = "Copy from Yr 11"
        Me.cmdCopyx116.UseVisualStyleBackColor = True
        '
        'cmdCopyx115
        '
        Me.cmdCopyx115.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx115.Location = New System.Drawing.Point(175, 219)
        Me.cmdCopyx115.Name = "cmdCopyx115"
        Me.cmdCopyx115.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx115.TabIndex = 98
        Me.cmdCopyx115.Text = "Copy from Yr 11"
        Me.cmdCopyx115.UseVisualStyleBackColor = True
        '
        'cmdCopyx114
        '
        Me.cmdCopyx114.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx114.Location = New System.Drawing.Point(449, 113)
        Me.cmdCopyx114.Name = "cmdCopyx114"
        Me.cmdCopyx114.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx114.TabIndex = 97
        Me.cmdCopyx114.Text = "Copy from Yr 11"
        Me.cmdCopyx114.UseVisualStyleBackColor = True
        '
        'cmdCopyx113
        '
        Me.cmdCopyx113.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx113.Location = New System.Drawing.Point(172, 113)
        Me.cmdCopyx113.Name = "cmdCopyx113"
        Me.cmdCopyx113.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx113.TabIndex = 96
        Me.cmdCopyx113.Text = "Copy from Yr 11"
        Me.cmdCopyx113.UseVisualStyleBackColor = True
        '
        'cmdCopyx112
        '
        Me.cmdCopyx112.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx112.Location = New System.Drawing.Point(449, 12)
        Me.cmdCopyx112.Name = "cmdCopyx112"
        Me.cmdCopyx112.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx112.TabIndex = 95
        Me.cmdCopyx112.Text = "Copy from Yr 11"
        Me.cmdCopyx112.UseVisualStyleBackColor = True
        '
        'cmdCopyx111
        '
        Me.cmdCopyx111.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx111.Location = New System.Drawing.Point(171, 12)
        Me.cmdCopyx111.Name = "cmdCopyx111"
        Me.cmdCopyx111.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx111.TabIndex = 94
        Me.cmdCopyx111.Text = "Copy from Yr 11"
        Me.cmdCopyx111.UseVisualStyleBackColor = True
        '
        'lstSkills12
        '
        Me.lstSkills12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSkills12.FormattingEnabled = True
        Me.lstSkills12.ItemHeight = 14
        Me.lstSkills12.Location = New System.Drawing.Point(281, 39)
        Me.lstSkills12.Name = "lstSkills12"
        Me.lstSkills12.Size = New System.Drawing.Size(263, 60)
        Me.lstSkills12.TabIndex = 93
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(283, 14)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(37, 16)
        Me.Label94.TabIndex = 92
        Me.Label94.Text = "Skills" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstBestsubs12
        '
        Me.lstBestsubs12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBestsubs12.FormattingEnabled = True
        Me.lstBestsubs12.ItemHeight = 14
        Me.lstBestsubs12.Location = New System.Drawing.Point(281, 139)
        Me.lstBestsubs12.Name = "lstBestsubs12"
        Me.lstBestsubs12.Size = New System.Drawing.Size(263, 60)
        Me.lstBestsubs12.TabIndex = 91
        '
        'lstFavsubs12
        '
        Me.lstFavsubs12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFavsubs12.FormattingEnabled = True
        Me.lstFavsubs12.ItemHeight = 14
        Me.lstFavsubs12.Location = New System.Drawing.Point(25, 139)
        Me.lstFavsubs12.Name = "lstFavsubs12"
        Me.lstFavsubs12.Size = New System.Drawing.Size(241, 60)
        Me.lstFavsubs12.TabIndex = 90
        '
        'txtQualities12
        '
        Me.txtQualities12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualities12.Location = New System.Drawing.Point(25, 242)
        Me.txtQualities12.Multiline = True
        Me.txtQualities12.Name = "txtQualities12"
        Me.txtQualities12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQualities12.Size = New System.Drawing.Size(244, 71)
        Me.txtQualities12.TabIndex = 88
        '
        'txtIdeas12
        '
        Me.txtIdeas12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdeas12.Location = New System.Drawing.Point(187, 342)
        Me.txtIdeas12.Multiline = True
        Me.txtIdeas12.Name = "txtIdeas12"
        Me.txtIdeas12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIdeas12.Size = New System.Drawing.Size(357, 69)
        Me.txtIdeas12.TabIndex = 87
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(283, 225)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(46, 16)
        Me.Label95.TabIndex = 86
        Me.Label95.Text = "Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(22, 222)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(141, 16)
        Me.Label96.TabIndex = 85
        Me.Label96.Text = "Qualities and Strengths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(293, 111)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(85, 16)
        Me.Label97.TabIndex = 84
        Me.Label97.Text = "Best Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(22, 116)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(114, 16)
        Me.Label98.TabIndex = 83
        Me.Label98.Text = "Favourite Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstInterests12
        '
        Me.lstInterests12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstInterests12.FormattingEnabled = True
        Me.lstInterests12.ItemHeight = 14
        Me.lstInterests12.Location = New System.Drawing.Point(22, 39)
        Me.lstInterests12.Name = "lstInterests12"
        Me.lstInterests12.Size = New System.Drawing.Size(244, 60)
        Me.lstInterests12.TabIndex = 81
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(19, 15)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(58, 16)
        Me.Label100.TabIndex = 80
        Me.Label100.Text = "Interests" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPage20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage20.Location = New System.Drawing.Point(4, 31)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(512, 624)
        Me.TabPage20.TabIndex = 1
        Me.TabPage20.Text = "Achievements and Goals Action Plan"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Panel26, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel27, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.grdAchievements12, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.grdGoals12, 0, 3)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 4
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(506, 618)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.cmdAch12)
        Me.Panel26.Controls.Add(Me.cmbAch12)
        Me.Panel26.Controls.Add(Me.Label170)
        Me.Panel26.Controls.Add(Me.Label101)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel26.Location = New System.Drawing.Point(0, 0)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(506, 30)
        Me.Panel26.TabIndex = 0
        '
        'cmdAch12
        '
        Me.cmdAch12.Location = New System.Drawing.Point(495, 2)
        Me.cmdAch12.Name = "cmdAch12"
        Me.cmdAch12.Size = New System.Drawing.Size(24, 25)
        Me.cmdAch12.TabIndex = 6
        Me.cmdAch12.Text = "..."
        Me.cmdAch12.UseVisualStyleBackColor = True
        '
        'cmbAch12
        '
        Me.cmbAch12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAch12.FormattingEnabled = True
        Me.cmbAch12.Location = New System.Drawing.Point(338, 3)
        Me.cmbAch12.Name = "cmbAch12"
        Me.cmbAch12.Size = New System.Drawing.Size(156, 21)
        Me.cmbAch12.TabIndex = 5
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.Location = New System.Drawing.Point(177, 8)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(155, 13)
        Me.Label170.TabIndex = 4
        Me.Label170.Text = "Enter directory or select from :"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(6, 8)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(155, 16)
        Me.Label101.TabIndex = 0
        Me.Label101.Text = "Year 12 Achievements"
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.Label102)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel27.Location = New System.Drawing.Point(0, 309)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(506, 30)
        Me.Panel27.TabIndex = 1
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(6, 10)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(174, 16)
        Me.Label102.TabIndex = 1
        Me.Label102.Text = "Year 12 Goals Action Plan"
        '
        'grdAchievements12
        '
        Me.grdAchievements12.CheckedImage = CType(resources.GetObject("grdAchievements12.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAchievements12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAchievements12.Location = New System.Drawing.Point(3, 33)
        Me.grdAchievements12.Name = "grdAchievements12"
        Me.grdAchievements12.Size = New System.Drawing.Size(500, 273)
        Me.grdAchievements12.TabIndex = 2
        Me.grdAchievements12.UncheckedImage = CType(resources.GetObject("grdAchievements12.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdGoals12
        '
        Me.grdGoals12.CheckedImage = CType(resources.GetObject("grdGoals12.CheckedImage"), System.Drawing.Bitmap)
        Me.grdGoals12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGoals12.Location = New System.Drawing.Point(3, 342)
        Me.grdGoals12.Name = "grdGoals12"
        Me.grdGoals12.Size = New System.Drawing.Size(500, 273)
        Me.grdGoals12.TabIndex = 3
        Me.grdGoals12.UncheckedImage = CType(resources.GetObject("grdGoals12.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(520, 729)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Year 13"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel23, 0, 1)
    End Sub

End Class
