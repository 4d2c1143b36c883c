Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIStudents))
        Me.Label116.Size = New System.Drawing.Size(89, 14)
        Me.Label116.TabIndex = 4
        Me.Label116.Text = "Contact Details"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(24, 260)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(145, 14)
        Me.Label115.TabIndex = 3
        Me.Label115.Text = "Subsequent Employment"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(20, 87)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(154, 14)
        Me.Label114.TabIndex = 2
        Me.Label114.Text = "Subsequent Achievements"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(20, 58)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(129, 14)
        Me.Label113.TabIndex = 1
        Me.Label113.Text = "Immediate destination"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(20, 23)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(93, 14)
        Me.Label112.TabIndex = 0
        Me.Label112.Text = "Date left school"
        '
        'TabPage29
        '
        Me.TabPage29.Controls.Add(Me.TableLayoutPanel16)
        Me.TabPage29.Location = New System.Drawing.Point(4, 22)
        Me.TabPage29.Name = "TabPage29"
        Me.TabPage29.Size = New System.Drawing.Size(520, 729)
        Me.TabPage29.TabIndex = 17
        Me.TabPage29.Text = "Year 9"
        Me.TabPage29.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 1
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.Panel39, 0, 1)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 3
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel16.TabIndex = 2
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.TabControl8)
        Me.Panel39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel39.Location = New System.Drawing.Point(0, 20)
        Me.Panel39.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(520, 659)
        Me.Panel39.TabIndex = 0
        '
        'TabControl8
        '
        Me.TabControl8.Controls.Add(Me.TabPage30)
        Me.TabControl8.Controls.Add(Me.TabPage31)
        Me.TabControl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl8.Location = New System.Drawing.Point(0, 0)
        Me.TabControl8.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl8.Name = "TabControl8"
        Me.TabControl8.Padding = New System.Drawing.Point(12, 6)
        Me.TabControl8.SelectedIndex = 0
        Me.TabControl8.Size = New System.Drawing.Size(520, 659)
        Me.TabControl8.TabIndex = 0
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.txtDest9)
        Me.TabPage30.Controls.Add(Me.Label108)
        Me.TabPage30.Controls.Add(Me.Label124)
        Me.TabPage30.Controls.Add(Me.lstValues9)
        Me.TabPage30.Controls.Add(Me.cmdCopyx89)
        Me.TabPage30.Controls.Add(Me.cmdCopyx86)
        Me.TabPage30.Controls.Add(Me.cmdCopyx85)
        Me.TabPage30.Controls.Add(Me.cmdCopyx84)
        Me.TabPage30.Controls.Add(Me.cmdCopyx83)
        Me.TabPage30.Controls.Add(Me.cmdCopyx82)
        Me.TabPage30.Controls.Add(Me.cmdCopyx81)
        Me.TabPage30.Controls.Add(Me.lstSkills9)
        Me.TabPage30.Controls.Add(Me.Label39)
        Me.TabPage30.Controls.Add(Me.lstBestsubs9)
        Me.TabPage30.Controls.Add(Me.lstFavsubs9)
        Me.TabPage30.Controls.Add(Me.txtQualities9)
        Me.TabPage30.Controls.Add(Me.txtIdeas9)
        Me.TabPage30.Controls.Add(Me.Label40)
        Me.TabPage30.Controls.Add(Me.Label41)
        Me.TabPage30.Controls.Add(Me.Label42)
        Me.TabPage30.Controls.Add(Me.Label43)
        Me.TabPage30.Controls.Add(Me.lstInterests9)
        Me.TabPage30.Controls.Add(Me.Label45)
        Me.TabPage30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage30.Location = New System.Drawing.Point(4, 31)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(512, 624)
        Me.TabPage30.TabIndex = 0
        Me.TabPage30.Text = "Interest, Skills, Subjects etc"
        Me.TabPage30.UseVisualStyleBackColor = True
        '
        'txtDest9
        '
        Me.txtDest9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDest9.Location = New System.Drawing.Point(187, 421)
        Me.txtDest9.MaxLength = 40
        Me.txtDest9.Name = "txtDest9"
        Me.txtDest9.Size = New System.Drawing.Size(357, 23)
        Me.txtDest9.TabIndex = 115
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(22, 424)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(120, 16)
        Me.Label108.TabIndex = 114
        Me.Label108.Text = "Planned Destination" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(20, 341)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(157, 32)
        Me.Label124.TabIndex = 113
        Me.Label124.Text = "Ideas and Thoughts about" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "possible career paths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstValues9
        '
        Me.lstValues9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstValues9.FormattingEnabled = True
        Me.lstValues9.IntegralHeight = False
        Me.lstValues9.ItemHeight = 14
        Me.lstValues9.Location = New System.Drawing.Point(281, 241)
        Me.lstValues9.Name = "lstValues9"
        Me.lstValues9.Size = New System.Drawing.Size(263, 72)
        Me.lstValues9.TabIndex = 101
        '
        'cmdCopyx89
        '
        Me.cmdCopyx89.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx89.Location = New System.Drawing.Point(22, 376)
        Me.cmdCopyx89.Name = "cmdCopyx89"
        Me.cmdCopyx89.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx89.TabIndex = 100
        Me.cmdCopyx89.Text = "Copy from Yr 8"
        Me.cmdCopyx89.UseVisualStyleBackColor = True
        '
        'cmdCopyx86
        '
        Me.cmdCopyx86.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx86.Location = New System.Drawing.Point(449, 219)
        Me.cmdCopyx86.Name = "cmdCopyx86"
        Me.cmdCopyx86.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx86.TabIndex = 99
        Me.cmdCopyx86.Text = "Copy from Yr 8"
        Me.cmdCopyx86.UseVisualStyleBackColor = True
        '
        'cmdCopyx85
        '
        Me.cmdCopyx85.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx85.Location = New System.Drawing.Point(174, 219)
        Me.cmdCopyx85.Name = "cmdCopyx85"
        Me.cmdCopyx85.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx85.TabIndex = 98
        Me.cmdCopyx85.Text = "Copy from Yr 8"
        Me.cmdCopyx85.UseVisualStyleBackColor = True
        '
        'cmdCopyx84
        '
        Me.cmdCopyx84.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx84.Location = New System.Drawing.Point(449, 113)
        Me.cmdCopyx84.Name = "cmdCopyx84"
        Me.cmdCopyx84.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx84.TabIndex = 97
        Me.cmdCopyx84.Text = "Copy from Yr 8"
        Me.cmdCopyx84.UseVisualStyleBackColor = True
        '
        'cmdCopyx83
        '
        Me.cmdCopyx83.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx83.Location = New System.Drawing.Point(171, 113)
        Me.cmdCopyx83.Name = "cmdCopyx83"
        Me.cmdCopyx83.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx83.TabIndex = 96
        Me.cmdCopyx83.Text = "Copy from Yr 8"
        Me.cmdCopyx83.UseVisualStyleBackColor = True
        '
        'cmdCopyx82
        '
        Me.cmdCopyx82.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx82.Location = New System.Drawing.Point(449, 12)
        Me.cmdCopyx82.Name = "cmdCopyx82"
        Me.cmdCopyx82.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx82.TabIndex = 95
        Me.cmdCopyx82.Text = "Copy from Yr 8"
        Me.cmdCopyx82.UseVisualStyleBackColor = True
        '
        'cmdCopyx81
        '
        Me.cmdCopyx81.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopyx81.Location = New System.Drawing.Point(171, 12)
        Me.cmdCopyx81.Name = "cmdCopyx81"
        Me.cmdCopyx81.Size = New System.Drawing.Size(95, 22)
        Me.cmdCopyx81.TabIndex = 94
        Me.cmdCopyx81.Text = "Copy from Yr 8"
        Me.cmdCopyx81.UseVisualStyleBackColor = True
        '
        'lstSkills9
        '
        Me.lstSkills9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSkills9.FormattingEnabled = True
        Me.lstSkills9.ItemHeight = 14
        Me.lstSkills9.Location = New System.Drawing.Point(281, 39)
        Me.lstSkills9.Name = "lstSkills9"
        Me.lstSkills9.Size = New System.Drawing.Size(263, 60)
        Me.lstSkills9.TabIndex = 93
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(283, 14)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 16)
        Me.Label39.TabIndex = 92
        Me.Label39.Text = "Skills" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstBestsubs9
        '
        Me.lstBestsubs9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBestsubs9.FormattingEnabled = True
        Me.lstBestsubs9.ItemHeight = 14
        Me.lstBestsubs9.Location = New System.Drawing.Point(281, 139)
        Me.lstBestsubs9.Name = "lstBestsubs9"
        Me.lstBestsubs9.Size = New System.Drawing.Size(263, 60)
        Me.lstBestsubs9.TabIndex = 91
        '
        'lstFavsubs9
        '
        Me.lstFavsubs9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFavsubs9.FormattingEnabled = True
        Me.lstFavsubs9.ItemHeight = 14
        Me.lstFavsubs9.Location = New System.Drawing.Point(25, 139)
        Me.lstFavsubs9.Name = "lstFavsubs9"
        Me.lstFavsubs9.Size = New System.Drawing.Size(241, 60)
        Me.lstFavsubs9.TabIndex = 90
        '
        'txtQualities9
        '
        Me.txtQualities9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualities9.Location = New System.Drawing.Point(25, 242)
        Me.txtQualities9.Multiline = True
        Me.txtQualities9.Name = "txtQualities9"
        Me.txtQualities9.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQualities9.Size = New System.Drawing.Size(244, 71)
        Me.txtQualities9.TabIndex = 88
        '
        'txtIdeas9
        '
        Me.txtIdeas9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdeas9.Location = New System.Drawing.Point(187, 342)
        Me.txtIdeas9.Multiline = True
        Me.txtIdeas9.Name = "txtIdeas9"
        Me.txtIdeas9.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIdeas9.Size = New System.Drawing.Size(357, 69)
        Me.txtIdeas9.TabIndex = 87
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(283, 225)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(46, 16)
        Me.Label40.TabIndex = 86
        Me.Label40.Text = "Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(22, 222)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(141, 16)
        Me.Label41.TabIndex = 85
        Me.Label41.Text = "Qualities and Strengths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(293, 111)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(85, 16)
        Me.Label42.TabIndex = 84
        Me.Label42.Text = "Best Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(22, 116)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(114, 16)
        Me.Label43.TabIndex = 83
        Me.Label43.Text = "Favourite Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstInterests9
        '
        Me.lstInterests9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstInterests9.FormattingEnabled = True
        Me.lstInterests9.ItemHeight = 14
        Me.lstInterests9.Location = New System.Drawing.Point(22, 39)
        Me.lstInterests9.Name = "lstInterests9"
        Me.lstInterests9.Size = New System.Drawing.Size(244, 60)
        Me.lstInterests9.TabIndex = 81
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(19, 15)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(58, 16)
        Me.Label45.TabIndex = 80
        Me.Label45.Text = "Interests" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabPage31
        '
        Me.TabPage31.Controls.Add(Me.TableLayoutPanel17)
        Me.TabPage31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage31.Location = New System.Drawing.Point(4, 31)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage31.Size = New System.Drawing.Size(512, 624)
        Me.TabPage31.TabIndex = 1
        Me.TabPage31.Text = "Achievements and Goals Action Plan"
        Me.TabPage31.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.Panel40, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Panel41, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.grdAchievements9, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.grdGoals9, 0, 3)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 4
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(506, 618)
        Me.TableLayoutPanel17.TabIndex = 0
        '
        'Panel40
        '
        Me.Panel40.Controls.Add(Me.Label172)
        Me.Panel40.Controls.Add(Me.cmbAch9)
        Me.Panel40.Controls.Add(Me.cmdAch9)
        Me.Panel40.Controls.Add(Me.Label46)
        Me.Panel40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel40.Location = New System.Drawing.Point(0, 0)
        Me.Panel40.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(506, 30)
        Me.Panel40.TabIndex = 0
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.Location = New System.Drawing.Point(187, 10)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(147, 13)
        Me.Label172.TabIndex = 9
        Me.Label172.Text = "Enter directly or select from :"
        '
        'cmbAch9
        '
        Me.cmbAch9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAch9.FormattingEnabled = True
        Me.cmbAch9.Location = New System.Drawing.Point(340, 3)
        Me.cmbAch9.Name = "cmbAch9"
        Me.cmbAch9.Size = New System.Drawing.Size(154, 21)
        Me.cmbAch9.TabIndex = 8
        '
        'cmdAch9
        '
        Me.cmdAch9.Location = New System.Drawing.Point(496, 0)
        Me.cmdAch9.Name = "cmdAch9"
        Me.cmdAch9.Size = New System.Drawing.Size(24, 25)
        Me.cmdAch9.TabIndex = 7
        Me.cmdAch9.Text = "..."
        Me.cmdAch9.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 8)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(147, 16)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Year 9 Achievements"
        '
        'Panel41
        '
        Me.Panel41.Controls.Add(Me.Label47)
        Me.Panel41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel41.Location = New System.Drawing.Point(0, 309)
        Me.Panel41.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(506, 30)
        Me.Panel41.TabIndex = 1
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(166, 16)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Year 9 Goals Action Plan"
        '
        'grdAchievements9
        '
        Me.grdAchievements9.CheckedImage = CType(resources.GetObject("grdAchievements9.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAchievements9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAchievements9.Location = New System.Drawing.Point(3, 33)
        Me.grdAchievements9.Name = "grdAchievements9"
        Me.grdAchievements9.Size = New System.Drawing.Size(500, 273)
        Me.grdAchievements9.TabIndex = 2
        Me.grdAchievements9.UncheckedImage = CType(resources.GetObject("grdAchievements9.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdGoals9
        '
        Me.grdGoals9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grdGoals9.CheckedImage = CType(resources.GetObject("grdGoals9.CheckedImage"), System.Drawing.Bitmap)
        Me.grdGoals9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGoals9.Location = New System.Drawing.Point(3, 342)
        Me.grdGoals9.Name = "grdGoals9"
        Me.grdGoals9.Size = New System.Drawing.Size(500, 273)
        Me.grdGoals9.TabIndex = 3
        Me.grdGoals9.UncheckedImage = CType(resources.GetObject("grdGoals9.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage34
        '
        Me.TabPage34.Location = New System.Drawing.Point(4, 22)
        Me.TabPage34.Name = "TabPage34"
        Me.TabPage34.Size = New System.Drawing.Size(520, 729)
        Me.TabPage34.TabIndex = 18
        Me.TabPage34.UseVisualStyleBackColor = True
        '
        'TabPage35
        '
        Me.TabPage35.Controls.Add(Me.TableLayoutPanel19)
        Me.TabPage35.Location = New System.Drawing.Point(4, 22)
        Me.TabPage35.Name = "TabPage35"
        Me.TabPage35.Size = New System.Drawing.Size(520, 729)
        Me.TabPage35.TabIndex = 19
        Me.TabPage35.Text = "Year 14"
        Me.TabPage35.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 1
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.Panel44, 0, 1)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 3
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel19.TabIndex = 3
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.TabControl10)
        Me.Panel44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel44.Location = New System.Drawing.Point(0, 20)
        Me.Panel44.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(520, 659)
        Me.Panel44.TabIndex = 0
        '
        'TabControl10
        '
        Me.TabControl10.Controls.Add(Me.TabPage36)
        Me.TabControl10.Controls.Add(Me.TabPage37)
        Me.TabControl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl10.Location = New System.Drawing.Point(0, 0)
        Me.TabControl10.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl10.Name = "TabControl10"
        Me.TabControl10.Padding = New System.Drawing.Point(12, 6)
        Me.TabControl10.SelectedIndex = 0
        Me.TabControl10.Size = New System.Drawing.Size(520, 659)
        Me.TabControl10.TabIndex = 0
        '
        'TabPage36
        '
        Me.TabPage36.Controls.Add(Me.txtDest14)
        Me.TabPage36.Controls.Add(Me.Label129)
        Me.TabPage36.Controls.Add(Me.lstValues14)
        Me.TabPage36.Controls.Add(Me.lstSkills14)
        Me.TabPage36.Controls.Add(Me.Label130)
        Me.TabPage36.Controls.Add(Me.lstBestsubs14)
        Me.TabPage36.Controls.Add(Me.lstFavsubs14)
        Me.TabPage36.Controls.Add(Me.txtQualities14)
        Me.TabPage36.Controls.Add(Me.txtIdeas14)
        Me.TabPage36.Controls.Add(Me.Label131)
        Me.TabPage36.Controls.Add(Me.Label132)
        Me.TabPage36.Controls.Add(Me.Label133)
        Me.TabPage36.Controls.Add(Me.Label134)
        Me.TabPage36.Controls.Add(Me.Label135)
        Me.TabPage36.Controls.Add(Me.lstInterests14)
        Me.TabPage36.Controls.Add(Me.Label136)
        Me.TabPage36.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage36.Location = New System.Drawing.Point(4, 31)
        Me.TabPage36.Name = "TabPage36"
        Me.TabPage36.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage36.Size = New System.Drawing.Size(512, 624)
        Me.TabPage36.TabIndex = 0
        Me.TabPage36.Text = "Interest, Skills, Subjects etc"
        Me.TabPage36.UseVisualStyleBackColor = True
        '
        'txtDest14
        '
        Me.txtDest14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDest14.Location = New System.Drawing.Point(187, 422)
        Me.txtDest14.MaxLength = 40
        Me.txtDest14.Name = "txtDest14"
        Me.txtDest14.Size = New System.Drawing.Size(357, 23)
        Me.txtDest14.TabIndex = 103
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(22, 425)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(120, 16)
        Me.Label129.TabIndex = 102
        Me.Label129.Text = "Planned Destination" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstValues14
        '
        Me.lstValues14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstValues14.FormattingEnabled = True
        Me.lstValues14.IntegralHeight = False
        Me.lstValues14.ItemHeight = 14
        Me.lstValues14.Location = New System.Drawing.Point(281, 241)
        Me.lstValues14.Name = "lstValues14"
        Me.lstValues14.Size = New System.Drawing.Size(263, 72)
        Me.lstValues14.TabIndex = 101
        '
        'lstSkills14
        '
        Me.lstSkills14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSkills14.FormattingEnabled = True
        Me.lstSkills14.ItemHeight = 14
        Me.lstSkills14.Location = New System.Drawing.Point(281, 39)
        Me.lstSkills14.Name = "lstSkills14"
        Me.lstSkills14.Size = New System.Drawing.Size(263, 60)
        Me.lstSkills14.TabIndex = 93
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(283, 14)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(37, 16)
        Me.Label130.TabIndex = 92
        Me.Label130.Text = "Skills" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstBestsubs14
        '
        Me.lstBestsubs14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstBestsubs14.FormattingEnabled = True
        Me.lstBestsubs14.ItemHeight = 14
        Me.lstBestsubs14.Location = New System.Drawing.Point(281, 139)
        Me.lstBestsubs14.Name = "lstBestsubs14"
        Me.lstBestsubs14.Size = New System.Drawing.Size(263, 60)
        Me.lstBestsubs14.TabIndex = 91
        '
        'lstFavsubs14
        '
        Me.lstFavsubs14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFavsubs14.FormattingEnabled = True
        Me.lstFavsubs14.ItemHeight = 14
        Me.lstFavsubs14.Location = New System.Drawing.Point(25, 139)
        Me.lstFavsubs14.Name = "lstFavsubs14"
        Me.lstFavsubs14.Size = New System.Drawing.Size(241, 60)
        Me.lstFavsubs14.TabIndex = 90
        '
        'txtQualities14
        '
        Me.txtQualities14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQualities14.Location = New System.Drawing.Point(25, 242)
        Me.txtQualities14.Multiline = True
        Me.txtQualities14.Name = "txtQualities14"
        Me.txtQualities14.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQualities14.Size = New System.Drawing.Size(244, 71)
        Me.txtQualities14.TabIndex = 88
        '
        'txtIdeas14
        '
        Me.txtIdeas14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdeas14.Location = New System.Drawing.Point(187, 342)
        Me.txtIdeas14.Multiline = True
        Me.txtIdeas14.Name = "txtIdeas14"
        Me.txtIdeas14.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIdeas14.Size = New System.Drawing.Size(357, 69)
        Me.txtIdeas14.TabIndex = 87
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(283, 225)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(46, 16)
        Me.Label131.TabIndex = 86
        Me.Label131.Text = "Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(22, 222)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(141, 16)
        Me.Label132.TabIndex = 85
        Me.Label132.Text = "Qualities and Strengths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(283, 113)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(85, 16)
        Me.Label133.TabIndex = 84
        Me.Label133.Text = "Best Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(22, 116)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(114, 16)
        Me.Label134.TabIndex = 83
        Me.Label134.Text = "Favourite Subjects" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(20, 342)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(157, 32)
        Me.Label135.TabIndex = 82
        Me.Label135.Text = "Ideas and Thoughts about" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "possible career paths" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstInterests14
        '
        Me.lstInterests14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstInterests14.FormattingEnabled = True
        Me.lstInterests14.ItemHeight = 14
        Me.lstInterests14.Location = New System.Drawing.Point(22, 39)
        Me.lstInterests14.Name = "lstInterests14"
        Me.lstInterests14.Size = New System.Drawing.Size(244, 60)
        Me.lstInterests14.TabIndex = 81
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(19, 15)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(58, 16)
        Me.Label136.TabIndex = 80
        Me.Label136.Text = "Interests" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabPage37
        '
        Me.TabPage37.Controls.Add(Me.TableLayoutPanel20)
        Me.TabPage37.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage37.Location = New System.Drawing.Point(4, 31)
        Me.TabPage37.Name = "TabPage37"
        Me.TabPage37.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage37.Size = New System.Drawing.Size(512, 624)
        Me.TabPage37.TabIndex = 1
        Me.TabPage37.Text = "Achievements and Goals Action Plan"
        Me.TabPage37.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 1
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.Panel45, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Panel46, 0, 2)
        Me.TableLayoutPanel20.Controls.Add(Me.grdAchievements14, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.grdGoals14, 0, 3)
        Me.TableLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 4
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(506, 618)
        Me.TableLayoutPanel20.TabIndex = 0
        '
        'Panel45
        '
        Me.Panel45.Controls.Add(Me.cmdAch14)
        Me.Panel45.Controls.Add(Me.cmbAch14)
        Me.Panel45.Controls.Add(Me.Label173)
        Me.Panel45.Controls.Add(Me.Label137)
        Me.Panel45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel45.Location = New System.Drawing.Point(0, 0)
        Me.Panel45.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(506, 30)
        Me.Panel45.TabIndex = 0
        '
        'cmdAch14
        '
        Me.cmdAch14.Location = New System.Drawing.Point(495, 2)
        Me.cmdAch14.Name = "cmdAch14"
        Me.cmdAch14.Size = New System.Drawing.Size(24, 25)
        Me.cmdAch14.TabIndex = 6
        Me.cmdAch14.Text = "..."
        Me.cmdAch14.UseVisualStyleBackColor = True
        '
        'cmbAch14
        '
        Me.cmbAch14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAch14.FormattingEnabled = True
        Me.cmbAch14.Location = New System.Drawing.Point(338, 3)
        Me.cmbAch14.Name = "cmbAch14"
        Me.cmbAch14.Size = New System.Drawing.Size(156, 21)
        Me.cmbAch14.TabIndex = 5
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.Location = New System.Drawing.Point(177, 8)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(155, 13)
        Me.Label173.TabIndex = 4
        Me.Label173.Text = "Enter directory or select from :"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(6, 8)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(155, 16)
        Me.Label137.TabIndex = 0
        Me.Label137.Text = "Year 14 Achievements"
        '
        'Panel46
        '
        Me.Panel46.Controls.Add(Me.Label138)
        Me.Panel46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel46.Location = New System.Drawing.Point(0, 309)
        Me.Panel46.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(506, 30)
        Me.Panel46.TabIndex = 1
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(6, 10)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(174, 16)
        Me.Label138.TabIndex = 1
        Me.Label138.Text = "Year 14 Goals Action Plan"
        '
        'grdAchievements14
        '
        Me.grdAchievements14.CheckedImage = CType(resources.GetObject("grdAchievements14.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAchievements14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdAchievements14.Location = New System.Drawing.Point(3, 33)
        Me.grdAchievements14.Name = "grdAchievements14"
        Me.grdAchievements14.Size = New System.Drawing.Size(500, 273)
        Me.grdAchievements14.TabIndex = 2
        Me.grdAchievements14.UncheckedImage = CType(resources.GetObject("grdAchievements14.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdGoals14
        '
        Me.grdGoals14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grdGoals14.CheckedImage = CType(resources.GetObject("grdGoals14.CheckedImage"), System.Drawing.Bitmap)
        Me.grdGoals14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGoals14.Location = New System.Drawing.Point(3, 342)
        Me.grdGoals14.Name = "grdGoals14"
        Me.grdGoals14.Size = New System.Drawing.Size(500, 273)
        Me.grdGoals14.TabIndex = 3
        Me.grdGoals14.UncheckedImage = CType(resources.GetObject("grdGoals14.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage38
        '
        Me.TabPage38.Controls.Add(Me.SplitContainer3)
        Me.TabPage38.Location = New System.Drawing.Point(4, 22)
        Me.TabPage38.Name = "TabPage38"
        Me.TabPage38.Size = New System.Drawing.Size(520, 729)
        Me.TabPage38.TabIndex = 20
        Me.TabPage38.Text = "Photos"
        Me.TabPage38.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label140)
        Me.SplitContainer3.Panel1MinSize = 12
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtStudentyear)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label158)
        Me.SplitContainer3.Panel2.Controls.Add(Me.cmdGatewayUpdate)
        Me.SplitContainer3.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer3.Panel2.Controls.Add(Me.grdWork)
        Me.SplitContainer3.Panel2.Controls.Add(Me.cmdDeleteExperience)
        Me.SplitContainer3.Panel2.Controls.Add(Me.cmdAddExperience)
        Me.SplitContainer3.Panel2.Controls.Add(Me.cmdUpdatecategories)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label157)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label156)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label155)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label153)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label152)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label151)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label150)
        Me.SplitContainer3.Panel2.Controls.Add(Me.cmbEmployer)
        Me.SplitContainer3.Panel2.Controls.Add(Me.cmbExpcat)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtStartdate)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtEnddate)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtWeeks)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtTimesnote)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtExpComment)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtHoursperweek)
        Me.SplitContainer3.Panel2.Controls.Add(Me.txtExperience)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label142)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label148)
        Me.SplitContainer3.Panel2.Controls.Add(Me.cmdUpdateemployer)
        Me.SplitContainer3.Size = New System.Drawing.Size(520, 729)
        Me.SplitContainer3.SplitterDistance = 37
        Me.SplitContainer3.TabIndex = 0
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(23, 9)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(122, 15)
        Me.Label140.TabIndex = 0
        Me.Label140.Text = "Work Experiences"
        '
        'txtStudentyear
        '
        Me.txtStudentyear.Location = New System.Drawing.Point(197, 176)
        Me.txtStudentyear.Name = "txtStudentyear"
        Me.txtStudentyear.Size = New System.Drawing.Size(87, 20)
        Me.txtStudentyear.TabIndex = 401
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(12, 179)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(109, 13)
        Me.Label158.TabIndex = 65
        Me.Label158.Text = "Student year (e.g. 12)"
        '
        'cmdGatewayUpdate
        '
        Me.cmdGatewayUpdate.Location = New System.Drawing.Point(344, 527)
        Me.cmdGatewayUpdate.Name = "cmdGatewayUpdate"
        Me.cmdGatewayUpdate.Size = New System.Drawing.Size(193, 28)
        Me.cmdGatewayUpdate.TabIndex = 64
        Me.cmdGatewayUpdate.Text = "Update from Gateway Placements"
        Me.cmdGatewayUpdate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label146)
        Me.GroupBox1.Controls.Add(Me.Label149)
        Me.GroupBox1.Controls.Add(Me.Label147)
        Me.GroupBox1.Controls.Add(Me.Label145)
        Me.GroupBox1.Controls.Add(Me.Label167)
        Me.GroupBox1.Controls.Add(Me.Label144)
        Me.GroupBox1.Controls.Add(Me.Label166)
        Me.GroupBox1.Controls.Add(Me.Label143)
        Me.GroupBox1.Controls.Add(Me.Label165)
        Me.GroupBox1.Controls.Add(Me.Label154)
        Me.GroupBox1.Controls.Add(Me.Label164)
        Me.GroupBox1.Controls.Add(Me.Label161)
        Me.GroupBox1.Controls.Add(Me.Label163)
        Me.GroupBox1.Controls.Add(Me.Label159)
        Me.GroupBox1.Controls.Add(Me.Label162)
        Me.GroupBox1.Controls.Add(Me.Label160)
        Me.GroupBox1.Location = New System.Drawing.Point(303, 172)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(241, 278)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Employer Details "
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(14, 137)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(45, 26)
        Me.Label146.TabIndex = 22
        Me.Label146.Text = "Address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Postal)"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(14, 257)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(46, 13)
        Me.Label149.TabIndex = 17
        Me.Label149.Text = "Website"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(14, 216)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(24, 13)
        Me.Label147.TabIndex = 21
        Me.Label147.Text = "Cell"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(14, 237)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(32, 13)
        Me.Label145.TabIndex = 24
        Me.Label145.Text = "Email"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(79, 257)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(46, 13)
        Me.Label167.TabIndex = 59
        Me.Label167.Text = "Website"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(14, 64)
        Me.Label144.Name = "Label144"
    End Sub
End Class
