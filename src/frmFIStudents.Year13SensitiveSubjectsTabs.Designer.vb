Partial Class frmFIStudents
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIStudents))
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.TabControl4)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel23.Location = New System.Drawing.Point(0, 20)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(520, 659)
        Me.Panel23.TabIndex = 0
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage21)
        Me.TabControl4.Controls.Add(Me.TabPage22)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl4.Location = New System.Drawing.Point(0, 0)
        Me.TabControl4.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.Padding = New System.Drawing.Point(12, 6)
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(520, 659)
        Me.TabControl4.TabIndex = 1
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.txtDest13)
        Me.TabPage21.Controls.Add(Me.Label99)
        Me.TabPage21.Controls.Add(Me.Label123)
        Me.TabPage21.Controls.Add(Me.lstvalues13)
        Me.TabPage21.Controls.Add(Me.cmdCopyx129)
        Me.TabPage21.Controls.Add(Me.cmdCopyx126)
        Me.TabPage21.Controls.Add(Me.cmdCopyx125)
        Me.TabPage21.Controls.Add(Me.cmdCopyx124)
        Me.TabPage21.Controls.Add(Me.cmdCopyx123)
        Me.TabPage21.Controls.Add(Me.cmdCopyx122)
        Me.TabPage21.Controls.Add(Me.cmdCopyx121)
        Me.TabPage21.Controls.Add(Me.lstSkills13)
        Me.TabPage21.Controls.Add(Me.Label103)
        Me.TabPage21.Controls.Add(Me.lstBestsubs13)
        Me.TabPage21.Controls.Add(Me.lstFavsubs13)
        Me.TabPage21.Controls.Add(Me.txtQualities13)
        Me.TabPage21.Controls.Add(Me.txtIdeas13)
        Me.TabPage21.Controls.Add(Me.Label104)
        Me.TabPage21.Controls.Add(Me.Label105)
        Me.TabPage21.Controls.Add(Me.Label106)
        Me.TabPage21.Controls.Add(Me.Label107)
        Me.TabPage21.Controls.Add(Me.lstInterests13)
        Me.TabPage21.Controls.Add(Me.Label109)
        Me.TabPage21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage21.Location = New System.Drawing.Point(4, 31)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(512, 624)
        Me.TabPage21.TabIndex = 0
        Me.TabPage21.Text = "Interest, Skills, Subjects etc"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'txtDest13
        '
        Me.txtDest13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDest13.Location = New System.Drawing.Point(187, 425)
        Me.txtDest13.MaxLength = 40
        Me.txtDest13.Name = "txtDest13"
        Me.txtDest13.Size = New System.Drawing.Size(357, 23)
        Me.txtDest13.TabIndex = 112
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(22, 428)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(120, 16)
        Me.Label99.TabIndex = 111
        Me.Label99.Text = "Planned Destination" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(20, 345)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(157, 32)
        Me.Label123.TabIndex = 110
        Me.Label123.Text = "Ideas and Thoughts about" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "possible career paths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstvalues13
        '
        Me.lstvalues13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstvalues13.FormattingEnabled = True
        Me.lstvalues13.IntegralHeight = False
        Me.lstvalues13.ItemHeight = 14
        Me.lstvalues13.Location = New System.Drawing.Point(282, 242)
        Me.lstvalues13.Name = "lstvalues13"
        Me.lstvalues13.Size = New System.Drawing.Size(263, 71)
        Me.lstvalues13.TabIndex = 101
        '
        'cmdCopyx129
        '
        Me.cmdCopyx129.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx129.Location = New System.Drawing.Point(22, 380)
        Me.cmdCopyx129.Name = "cmdCopyx129"
        Me.cmdCopyx129.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx129.TabIndex = 100
        Me.cmdCopyx129.Text = "Copy from Yr 12"
        Me.cmdCopyx129.UseVisualStyleBackColor = True
        '
        'cmdCopyx126
        '
        Me.cmdCopyx126.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx126.Location = New System.Drawing.Point(449, 219)
        Me.cmdCopyx126.Name = "cmdCopyx126"
        Me.cmdCopyx126.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx126.TabIndex = 99
        Me.cmdCopyx126.Text = "Copy from Yr 12"
        Me.cmdCopyx126.UseVisualStyleBackColor = True
        '
        'cmdCopyx125
        '
        Me.cmdCopyx125.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx125.Location = New System.Drawing.Point(175, 219)
        Me.cmdCopyx125.Name = "cmdCopyx125"
        Me.cmdCopyx125.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx125.TabIndex = 98
        Me.cmdCopyx125.Text = "Copy from Yr 12"
        Me.cmdCopyx125.UseVisualStyleBackColor = True
        '
        'cmdCopyx124
        '
        Me.cmdCopyx124.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx124.Location = New System.Drawing.Point(449, 113)
        Me.cmdCopyx124.Name = "cmdCopyx124"
        Me.cmdCopyx124.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx124.TabIndex = 97
        Me.cmdCopyx124.Text = "Copy from Yr 12"
        Me.cmdCopyx124.UseVisualStyleBackColor = True
        '
        'cmdCopyx123
        '
        Me.cmdCopyx123.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx123.Location = New System.Drawing.Point(172, 113)
        Me.cmdCopyx123.Name = "cmdCopyx123"
        Me.cmdCopyx123.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx123.TabIndex = 96
        Me.cmdCopyx123.Text = "Copy from Yr 12"
        Me.cmdCopyx123.UseVisualStyleBackColor = True
        '
        'cmdCopyx122
        '
        Me.cmdCopyx122.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx122.Location = New System.Drawing.Point(449, 12)
        Me.cmdCopyx122.Name = "cmdCopyx122"
        Me.cmdCopyx122.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx122.TabIndex = 95
        Me.cmdCopyx122.Text = "Copy from Yr 12"
        Me.cmdCopyx122.UseVisualStyleBackColor = True
        '
        'cmdCopyx121
        '
        Me.cmdCopyx121.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx121.Location = New System.Drawing.Point(171, 12)
        Me.cmdCopyx121.Name = "cmdCopyx121"
        Me.cmdCopyx121.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx121.TabIndex = 94
        Me.cmdCopyx121.Text = "Copy from Yr 12"
        Me.cmdCopyx121.UseVisualStyleBackColor = True
        '
        'lstSkills13
        '
        Me.lstSkills13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSkills13.FormattingEnabled = True
        Me.lstSkills13.ItemHeight = 14
        Me.lstSkills13.Location = New System.Drawing.Point(281, 39)
        Me.lstSkills13.Name = "lstSkills13"
        Me.lstSkills13.Size = New System.Drawing.Size(263, 60)
        Me.lstSkills13.TabIndex = 93
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(283, 14)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(37, 16)
        Me.Label103.TabIndex = 92
        Me.Label103.Text = "Skills" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstBestsubs13
        '
        Me.lstBestsubs13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBestsubs13.FormattingEnabled = True
        Me.lstBestsubs13.ItemHeight = 14
        Me.lstBestsubs13.Location = New System.Drawing.Point(281, 139)
        Me.lstBestsubs13.Name = "lstBestsubs13"
        Me.lstBestsubs13.Size = New System.Drawing.Size(263, 60)
        Me.lstBestsubs13.TabIndex = 91
        '
        'lstFavsubs13
        '
        Me.lstFavsubs13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFavsubs13.FormattingEnabled = True
        Me.lstFavsubs13.ItemHeight = 14
        Me.lstFavsubs13.Location = New System.Drawing.Point(25, 139)
        Me.lstFavsubs13.Name = "lstFavsubs13"
        Me.lstFavsubs13.Size = New System.Drawing.Size(241, 60)
        Me.lstFavsubs13.TabIndex = 90
        '
        'txtQualities13
        '
        Me.txtQualities13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualities13.Location = New System.Drawing.Point(25, 242)
        Me.txtQualities13.Multiline = True
        Me.txtQualities13.Name = "txtQualities13"
        Me.txtQualities13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQualities13.Size = New System.Drawing.Size(244, 71)
        Me.txtQualities13.TabIndex = 88
        '
        'txtIdeas13
        '
        Me.txtIdeas13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdeas13.Location = New System.Drawing.Point(187, 342)
        Me.txtIdeas13.Multiline = True
        Me.txtIdeas13.Name = "txtIdeas13"
        Me.txtIdeas13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIdeas13.Size = New System.Drawing.Size(357, 69)
        Me.txtIdeas13.TabIndex = 87
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(283, 225)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(46, 16)
        Me.Label104.TabIndex = 86
        Me.Label104.Text = "Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(22, 222)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(141, 16)
        Me.Label105.TabIndex = 85
        Me.Label105.Text = "Qualities and Strengths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(293, 111)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(85, 16)
        Me.Label106.TabIndex = 84
        Me.Label106.Text = "Best Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(22, 116)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(114, 16)
        Me.Label107.TabIndex = 83
        Me.Label107.Text = "Favourite Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstInterests13
        '
        Me.lstInterests13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstInterests13.FormattingEnabled = True
        Me.lstInterests13.ItemHeight = 14
        Me.lstInterests13.Location = New System.Drawing.Point(22, 39)
        Me.lstInterests13.Name = "lstInterests13"
        Me.lstInterests13.Size = New System.Drawing.Size(244, 60)
        Me.lstInterests13.TabIndex = 81
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(19, 15)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(58, 16)
        Me.Label109.TabIndex = 80
        Me.Label109.Text = "Interests" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPage22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage22.Location = New System.Drawing.Point(4, 31)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(512, 624)
        Me.TabPage22.TabIndex = 1
        Me.TabPage22.Text = "Achievements and Goals Action Plan"
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Panel28, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel29, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.grdAchievements13, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.grdGoals13, 0, 3)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(506, 618)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.cmdAch13)
        Me.Panel28.Controls.Add(Me.cmbAch13)
        Me.Panel28.Controls.Add(Me.Label171)
        Me.Panel28.Controls.Add(Me.Label110)
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel28.Location = New System.Drawing.Point(0, 0)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(506, 30)
        Me.Panel28.TabIndex = 0
        '
        'cmdAch13
        '
        Me.cmdAch13.Location = New System.Drawing.Point(495, 2)
        Me.cmdAch13.Name = "cmdAch13"
        Me.cmdAch13.Size = New System.Drawing.Size(24, 25)
        Me.cmdAch13.TabIndex = 6
        Me.cmdAch13.Text = "..."
        Me.cmdAch13.UseVisualStyleBackColor = True
        '
        'cmbAch13
        '
        Me.cmbAch13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAch13.FormattingEnabled = True
        Me.cmbAch13.Location = New System.Drawing.Point(338, 3)
        Me.cmbAch13.Name = "cmbAch13"
        Me.cmbAch13.Size = New System.Drawing.Size(156, 21)
        Me.cmbAch13.TabIndex = 5
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.Location = New System.Drawing.Point(177, 8)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(155, 13)
        Me.Label171.TabIndex = 4
        Me.Label171.Text = "Enter directory or select from :"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(6, 8)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(155, 16)
        Me.Label110.TabIndex = 0
        Me.Label110.Text = "Year 13 Achievements"
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.Label111)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel29.Location = New System.Drawing.Point(0, 309)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(506, 30)
        Me.Panel29.TabIndex = 1
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(6, 10)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(174, 16)
        Me.Label111.TabIndex = 1
        Me.Label111.Text = "Year 13 Goals Action Plan"
        '
        'grdAchievements13
        '
        Me.grdAchievements13.CheckedImage = CType(resources.GetObject("grdAchievements13.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAchievements13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAchievements13.Location = New System.Drawing.Point(3, 33)
        Me.grdAchievements13.Name = "grdAchievements13"
        Me.grdAchievements13.Size = New System.Drawing.Size(500, 273)
        Me.grdAchievements13.TabIndex = 2
        Me.grdAchievements13.UncheckedImage = CType(resources.GetObject("grdAchievements13.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdGoals13
        '
        Me.grdGoals13.CheckedImage = CType(resources.GetObject("grdGoals13.CheckedImage"), System.Drawing.Bitmap)
        Me.grdGoals13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGoals13.Location = New System.Drawing.Point(3, 342)
        Me.grdGoals13.Name = "grdGoals13"
        Me.grdGoals13.Size = New System.Drawing.Size(500, 273)
        Me.grdGoals13.TabIndex = 3
        Me.grdGoals13.UncheckedImage = CType(resources.GetObject("grdGoals13.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.SplitContainer1)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(520, 729)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "All years"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Panel1MinSize = 12
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl9)
        Me.SplitContainer1.Size = New System.Drawing.Size(520, 572)
        Me.SplitContainer1.SplitterDistance = 15
        Me.SplitContainer1.TabIndex = 1
        '
        'TabControl9
        '
        Me.TabControl9.Controls.Add(Me.TabPage32)
        Me.TabControl9.Controls.Add(Me.TabPage33)
        Me.TabControl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl9.ItemSize = New System.Drawing.Size(177, 26)
        Me.TabControl9.Location = New System.Drawing.Point(0, 0)
        Me.TabControl9.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl9.Name = "TabControl9"
        Me.TabControl9.Padding = New System.Drawing.Point(26, 3)
        Me.TabControl9.SelectedIndex = 0
        Me.TabControl9.Size = New System.Drawing.Size(520, 553)
        Me.TabControl9.TabIndex = 4
        '
        'TabPage32
        '
        Me.TabPage32.Controls.Add(Me.vsfAll)
        Me.TabPage32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage32.Location = New System.Drawing.Point(4, 30)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage32.Size = New System.Drawing.Size(512, 519)
        Me.TabPage32.TabIndex = 0
        Me.TabPage32.Text = "Interests, Skills etc"
        Me.TabPage32.UseVisualStyleBackColor = True
        '
        'vsfAll
        '
        Me.vsfAll.CheckedImage = CType(resources.GetObject("vsfAll.CheckedImage"), System.Drawing.Bitmap)
        Me.vsfAll.Cols = 3
        Me.vsfAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsfAll.ExtendLastCol = True
        Me.vsfAll.FixedCols = 2
        Me.vsfAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.vsfAll.LeftCol = 2
        Me.vsfAll.Location = New System.Drawing.Point(3, 3)
        Me.vsfAll.Name = "vsfAll"
        Me.vsfAll.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.vsfAll.Size = New System.Drawing.Size(506, 513)
        Me.vsfAll.TabIndex = 4
        Me.vsfAll.UncheckedImage = CType(resources.GetObject("vsfAll.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage33
        '
        Me.TabPage33.Controls.Add(Me.Panel42)
        Me.TabPage33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage33.Location = New System.Drawing.Point(4, 30)
        Me.TabPage33.Name = "TabPage33"
        Me.TabPage33.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage33.Size = New System.Drawing.Size(512, 519)
        Me.TabPage33.TabIndex = 1
        Me.TabPage33.Text = "Achievements and Goals Action Plan"
        Me.TabPage33.UseVisualStyleBackColor = True
        '
        'Panel42
        '
        Me.Panel42.Controls.Add(Me.grdAllGoals)
        Me.Panel42.Controls.Add(Me.grdAllAchievements)
        Me.Panel42.Controls.Add(Me.Label125)
        Me.Panel42.Controls.Add(Me.Label44)
        Me.Panel42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel42.Location = New System.Drawing.Point(3, 3)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(506, 513)
        Me.Panel42.TabIndex = 0
        '
        'grdAllGoals
        '
        Me.grdAllGoals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdAllGoals.CheckedImage = CType(resources.GetObject("grdAllGoals.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAllGoals.ExtendLastCol = True
        Me.grdAllGoals.Location = New System.Drawing.Point(3, 271)
        Me.grdAllGoals.Name = "grdAllGoals"
        Me.grdAllGoals.Size = New System.Drawing.Size(489, 220)
        Me.grdAllGoals.TabIndex = 3
        Me.grdAllGoals.UncheckedImage = CType(resources.GetObject("grdAllGoals.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdAllAchievements
        '
        Me.grdAllAchievements.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdAllAchievements.CheckedImage = CType(resources.GetObject("grdAllAchievements.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAllAchievements.ExtendLastCol = True
        Me.grdAllAchievements.Location = New System.Drawing.Point(3, 29)
        Me.grdAllAchievements.Name = "grdAllAchievements"
        Me.grdAllAchievements.Size = New System.Drawing.Size(489, 220)
        Me.grdAllAchievements.TabIndex = 2
        Me.grdAllAchievements.UncheckedImage = CType(resources.GetObject("grdAllAchievements.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(12, 250)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(119, 16)
        Me.Label125.TabIndex = 1
        Me.Label125.Text = "Goals Action Plan"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(12, 8)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(100, 16)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Achievements"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.vsfApps)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(520, 729)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Appointments"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'vsfApps
        '
        Me.vsfApps.AutoSize = True
        Me.vsfApps.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.vsfApps.CheckedImage = CType(resources.GetObject("vsfApps.CheckedImage"), System.Drawing.Bitmap)
        Me.vsfApps.Cols = 4
        Me.vsfApps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsfApps.ExtendLastCol = True
        Me.vsfApps.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.vsfApps.Location = New System.Drawing.Point(0, 0)
        Me.vsfApps.Name = "vsfApps"
        Me.vsfApps.Size = New System.Drawing.Size(520, 729)
        Me.vsfApps.TabIndex = 2
        Me.vsfApps.UncheckedImage = CType(resources.GetObject("vsfApps.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Panel9)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(520, 729)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Sensitive Information"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.txtDocphone)
        Me.Panel9.Controls.Add(Me.txtDoctor)
        Me.Panel9.Controls.Add(Me.Label177)
        Me.Panel9.Controls.Add(Me.Label176)
        Me.Panel9.Controls.Add(Me.txtMedical)
        Me.Panel9.Controls.Add(Me.Label128)
        Me.Panel9.Controls.Add(Me.cmdViewothers)
        Me.Panel9.Controls.Add(Me.Label60)
        Me.Panel9.Controls.Add(Me.Label58)
        Me.Panel9.Controls.Add(Me.rtbSensitive)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(520, 729)
        Me.Panel9.TabIndex = 0
        '
        'txtDocphone
        '
        Me.txtDocphone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocphone.Location = New System.Drawing.Point(394, 421)
        Me.txtDocphone.MaxLength = 30
        Me.txtDocphone.Name = "txtDocphone"
        Me.txtDocphone.Size = New System.Drawing.Size(198, 21)
        Me.txtDocphone.TabIndex = 64
        '
        'txtDoctor
        '
        Me.txtDoctor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoctor.Location = New System.Drawing.Point(63, 423)
        Me.txtDoctor.MaxLength = 30
        Me.txtDoctor.Name = "txtDoctor"
        Me.txtDoctor.Size = New System.Drawing.Size(213, 21)
        Me.txtDoctor.TabIndex = 63
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(316, 424)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(72, 13)
        Me.Label177.TabIndex = 62
        Me.Label177.Text = "Doctor Phone"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(18, 424)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(39, 13)
        Me.Label176.TabIndex = 61
        Me.Label176.Text = "Doctor"
        '
        'txtMedical
        '
        Me.txtMedical.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMedical.Location = New System.Drawing.Point(18, 450)
        Me.txtMedical.Multiline = True
        Me.txtMedical.Name = "txtMedical"
        Me.txtMedical.Size = New System.Drawing.Size(484, 214)
        Me.txtMedical.TabIndex = 5
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(18, 395)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(166, 13)
        Me.Label128.TabIndex = 4
        Me.Label128.Text = "Career-related medical information"
        '
        'cmdViewothers
        '
        Me.cmdViewothers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdViewothers.Location = New System.Drawing.Point(355, 42)
        Me.cmdViewothers.Name = "cmdViewothers"
        Me.cmdViewothers.Size = New System.Drawing.Size(147, 24)
        Me.cmdViewothers.TabIndex = 3
        Me.cmdViewothers.Text = "View names of the others"
        Me.cmdViewothers.UseVisualStyleBackColor = True
        Me.cmdViewothers.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(12, 18)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(416, 28)
        Me.Label60.TabIndex = 2
        Me.Label60.Text = "Please note that notes entered here may be viewed by only those signing" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in to this package using your entr" & _
            "y code and password"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(12, 54)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(157, 14)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "Others with sensitive notes"
        Me.Label58.Visible = False
        '
        'rtbSensitive
        '
        Me.rtbSensitive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbSensitive.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbSensitive.Location = New System.Drawing.Point(15, 80)
        Me.rtbSensitive.Name = "rtbSensitive"
        Me.rtbSensitive.Size = New System.Drawing.Size(487, 298)
        Me.rtbSensitive.TabIndex = 0
        Me.rtbSensitive.Text = ""
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(520, 729)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Subjects"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.grd14opts, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.grd13opts, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel17, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel16, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.grd12opts, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.grd11opts, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel15, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel14, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.grd10opts, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel13, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel12, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel11, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel10, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.grd9opts, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 8
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'grd14opts
        '
        Me.grd14opts.CheckedImage = CType(resources.GetObject("grd14opts.CheckedImage"), System.Drawing.Bitmap)
        Me.grd14opts.Cols = 3
        Me.grd14opts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd14opts.ExtendLastCol = True
        Me.grd14opts.Location = New System.Drawing.Point(263, 477)
        Me.grd14opts.Name = "grd14opts"
        Me.grd14opts.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grd14opts.Size = New System.Drawing.Size(254, 198)
        Me.grd14opts.TabIndex = 13
        Me.grd14opts.UncheckedImage = CType(resources.GetObject("grd14opts.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grd13opts
        '
        Me.grd13opts.CheckedImage = CType(resources.GetObject("grd13opts.CheckedImage"), System.Drawing.Bitmap)
        Me.grd13opts.Cols = 3
        Me.grd13opts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd13opts.ExtendLastCol = True
        Me.grd13opts.Location = New System.Drawing.Point(3, 477)
        Me.grd13opts.Name = "grd13opts"
        Me.grd13opts.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grd13opts.Size = New System.Drawing.Size(254, 198)
        Me.grd13opts.TabIndex = 12
        Me.grd13opts.UncheckedImage = CType(resources.GetObject("grd13opts.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.cmdImp14opts)
        Me.Panel17.Controls.Add(Me.Label61)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(260, 450)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(260, 24)
        Me.Panel17.TabIndex = 11
        '
        'cmdImp14opts
        '
        Me.cmdImp14opts.Location = New System.Drawing.Point(136, 1)
        Me.cmdImp14opts.Name = "cmdImp14opts"
        Me.cmdImp14opts.Size = New System.Drawing.Size(142, 22)
        Me.cmdImp14opts.TabIndex = 0
        Me.cmdImp14opts.Text = "Import from MUSAC"
        Me.cmdImp14opts.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(17, 6)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(91, 14)
        Me.Label61.TabIndex = 1
        Me.Label61.Text = "Yr 14 Options"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Label66)
        Me.Panel16.Controls.Add(Me.cmdImp13opts)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(0, 450)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(260, 24)
        Me.Panel16.TabIndex = 10
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(17, 5)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(91, 14)
        Me.Label66.TabIndex = 1
        Me.Label66.Text = "Yr 13 Options"
        '
        'cmdImp13opts
        '
        Me.cmdImp13opts.Location = New System.Drawing.Point(135, 1)
        Me.cmdImp13opts.Name = "cmdImp13opts"
        Me.cmdImp13opts.Size = New System.Drawing.Size(142, 22)
        Me.cmdImp13opts.TabIndex = 0
        Me.cmdImp13opts.Text = "Import from MUSAC"
        Me.cmdImp13opts.UseVisualStyleBackColor = True
        '
        'grd12opts
        '
        Me.grd12opts.CheckedImage = CType(resources.GetObject("grd12opts.CheckedImage"), System.Drawing.Bitmap)
        Me.grd12opts.Cols = 3
        Me.grd12opts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd12opts.ExtendLastCol = True
        Me.grd12opts.Location = New System.Drawing.Point(263, 249)
        Me.grd12opts.Name = "grd12opts"
        Me.grd12opts.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grd12opts.Size = New System.Drawing.Size(254, 198)
        Me.grd12opts.TabIndex = 9
        Me.grd12opts.UncheckedImage = CType(resources.GetObject("grd12opts.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grd11opts
        '
        Me.grd11opts.CheckedImage = CType(resources.GetObject("grd11opts.CheckedImage"), System.Drawing.Bitmap)
        Me.grd11opts.Cols = 3
        Me.grd11opts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd11opts.ExtendLastCol = True
        Me.grd11opts.Location = New System.Drawing.Point(3, 249)
        Me.grd11opts.Name = "grd11opts"
        Me.grd11opts.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grd11opts.Size = New System.Drawing.Size(254, 198)
        Me.grd11opts.TabIndex = 8
        Me.grd11opts.UncheckedImage = CType(resources.GetObject("grd11opts.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.cmdImp12opts)
        Me.Panel15.Controls.Add(Me.Label65)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(260, 222)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(260, 24)
        Me.Panel15.TabIndex = 7
        '
        'cmdImp12opts
        '
        Me.cmdImp12opts.Location = New System.Drawing.Point(136, 0)
        Me.cmdImp12opts.Name = "cmdImp12opts"
        Me.cmdImp12opts.Size = New System.Drawing.Size(142, 22)
        Me.cmdImp12opts.TabIndex = 0
        Me.cmdImp12opts.Text = "Import from MUSAC"
        Me.cmdImp12opts.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(17, 5)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(91, 14)
        Me.Label65.TabIndex = 1
        Me.Label65.Text = "Yr 12 Options"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.cmdImp11opts)
        Me.Panel14.Controls.Add(Me.Label64)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 222)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(260, 24)
        Me.Panel14.TabIndex = 6
        '
        'cmdImp11opts
        '
        Me.cmdImp11opts.Location = New System.Drawing.Point(135, 1)
        Me.cmdImp11opts.Name = "cmdImp11opts"
        Me.cmdImp11opts.Size = New System.Drawing.Size(142, 22)
        Me.cmdImp11opts.TabIndex = 0
        Me.cmdImp11opts.Text = "Import from MUSAC"
        Me.cmdImp11opts.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(17, 5)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(91, 14)
        Me.Label64.TabIndex = 1
        Me.Label64.Text = "Yr 11 Options"
        '
        'grd10opts
        '
        Me.grd10opts.CheckedImage = CType(resources.GetObject("grd10opts.CheckedImage"), System.Drawing.Bitmap)
        Me.grd10opts.Cols = 3
        Me.grd10opts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd10opts.ExtendLastCol = True
        Me.grd10opts.Location = New System.Drawing.Point(263, 51)
        Me.grd10opts.Name = "grd10opts"
        Me.grd10opts.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grd10opts.Size = New System.Drawing.Size(254, 168)
        Me.grd10opts.TabIndex = 5
        Me.grd10opts.UncheckedImage = CType(resources.GetObject("grd10opts.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.cmdImp10opts)
        Me.Panel13.Controls.Add(Me.Label63)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(260, 24)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(260, 24)
        Me.Panel13.TabIndex = 3
        '
        'cmdImp10opts
        '
        Me.cmdImp10opts.Location = New System.Drawing.Point(136, 0)
        Me.cmdImp10opts.Name = "cmdImp10opts"
        Me.cmdImp10opts.Size = New System.Drawing.Size(142, 22)
        Me.cmdImp10opts.TabIndex = 0
        Me.cmdImp10opts.Text = "Import from MUSAC"
        Me.cmdImp10opts.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(17, 4)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(91, 14)
        Me.Label63.TabIndex = 1
        Me.Label63.Text = "Yr 10 Options"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.cmdImp9opts)
        Me.Panel12.Controls.Add(Me.Label62)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 24)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(260, 24)
        Me.Panel12.TabIndex = 2
        '
        'cmdImp9opts
        '
        Me.cmdImp9opts.Location = New System.Drawing.Point(135, 0)
        Me.cmdImp9opts.Name = "cmdImp9opts"
        Me.cmdImp9opts.Size = New System.Drawing.Size(142, 22)
        Me.cmdImp9opts.TabIndex = 0
        Me.cmdImp9opts.Text = "Import from MUSAC"
        Me.cmdImp9opts.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(17, 4)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(83, 14)
        Me.Label62.TabIndex = 1
        Me.Label62.Text = "Yr 9 Options"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label68)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(260, 0)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
    End Sub

End Class
