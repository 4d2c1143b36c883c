Partial Class frmFIStudents
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIStudents))
        '
        'Label144
        '
        Me.Label144.Size = New System.Drawing.Size(52, 26)
        Me.Label144.TabIndex = 26
        Me.Label144.Text = "Address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Physical)"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(78, 237)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(32, 13)
        Me.Label166.TabIndex = 58
        Me.Label166.Text = "Email"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(14, 194)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(38, 13)
        Me.Label143.TabIndex = 29
        Me.Label143.Text = "Phone"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(78, 216)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(57, 13)
        Me.Label165.TabIndex = 57
        Me.Label165.Text = "Cell phone"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(14, 21)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(50, 13)
        Me.Label154.TabIndex = 43
        Me.Label154.Text = "Employer"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(78, 194)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(38, 13)
        Me.Label164.TabIndex = 56
        Me.Label164.Text = "Phone"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(14, 43)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(44, 13)
        Me.Label161.TabIndex = 51
        Me.Label161.Text = "Contact"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(78, 137)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(45, 26)
        Me.Label163.TabIndex = 55
        Me.Label163.Text = "Address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Postal)"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(73, 21)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(50, 13)
        Me.Label159.TabIndex = 52
        Me.Label159.Text = "Employer"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(73, 64)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(52, 26)
        Me.Label162.TabIndex = 54
        Me.Label162.Text = "Address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Physical)"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(73, 43)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(44, 13)
        Me.Label160.TabIndex = 53
        Me.Label160.Text = "Contact"
        '
        'grdWork
        '
        Me.grdWork.AllowUserResizing = FlexCell.ResizeEnum.None
        Me.grdWork.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdWork.CheckedImage = CType(resources.GetObject("grdWork.CheckedImage"), System.Drawing.Bitmap)
        Me.grdWork.ExtendLastCol = True
        Me.grdWork.Location = New System.Drawing.Point(26, 2)
        Me.grdWork.Name = "grdWork"
        Me.grdWork.Size = New System.Drawing.Size(465, 164)
        Me.grdWork.TabIndex = 62
        Me.grdWork.UncheckedImage = CType(resources.GetObject("grdWork.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmdDeleteExperience
        '
        Me.cmdDeleteExperience.Location = New System.Drawing.Point(197, 526)
        Me.cmdDeleteExperience.Name = "cmdDeleteExperience"
        Me.cmdDeleteExperience.Size = New System.Drawing.Size(137, 28)
        Me.cmdDeleteExperience.TabIndex = 61
        Me.cmdDeleteExperience.Text = "Delete this experience"
        Me.cmdDeleteExperience.UseVisualStyleBackColor = True
        '
        'cmdAddExperience
        '
        Me.cmdAddExperience.Location = New System.Drawing.Point(47, 527)
        Me.cmdAddExperience.Name = "cmdAddExperience"
        Me.cmdAddExperience.Size = New System.Drawing.Size(139, 27)
        Me.cmdAddExperience.TabIndex = 60
        Me.cmdAddExperience.Text = "Add a new experience"
        Me.cmdAddExperience.UseVisualStyleBackColor = True
        '
        'cmdUpdatecategories
        '
        Me.cmdUpdatecategories.Location = New System.Drawing.Point(260, 224)
        Me.cmdUpdatecategories.Name = "cmdUpdatecategories"
        Me.cmdUpdatecategories.Size = New System.Drawing.Size(24, 21)
        Me.cmdUpdatecategories.TabIndex = 48
        Me.cmdUpdatecategories.Text = "..."
        Me.cmdUpdatecategories.UseVisualStyleBackColor = True
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(12, 349)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(41, 13)
        Me.Label157.TabIndex = 46
        Me.Label157.Text = "Weeks"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(12, 376)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(59, 13)
        Me.Label156.TabIndex = 45
        Me.Label156.Text = "Times note"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(23, 456)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(51, 13)
        Me.Label155.TabIndex = 44
        Me.Label155.Text = "Comment"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(12, 253)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(50, 13)
        Me.Label153.TabIndex = 42
        Me.Label153.Text = "Employer"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(12, 277)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(53, 13)
        Me.Label152.TabIndex = 41
        Me.Label152.Text = "Start date"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(12, 301)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(50, 13)
        Me.Label151.TabIndex = 40
        Me.Label151.Text = "End date"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(12, 325)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(66, 13)
        Me.Label150.TabIndex = 39
        Me.Label150.Text = "Hours/week"
        '
        'cmbEmployer
        '
        Me.cmbEmployer.FormattingEnabled = True
        Me.cmbEmployer.Location = New System.Drawing.Point(85, 249)
        Me.cmbEmployer.Name = "cmbEmployer"
        Me.cmbEmployer.Size = New System.Drawing.Size(169, 21)
        Me.cmbEmployer.TabIndex = 404
        '
        'cmbExpcat
        '
        Me.cmbExpcat.FormattingEnabled = True
        Me.cmbExpcat.Location = New System.Drawing.Point(85, 224)
        Me.cmbExpcat.Name = "cmbExpcat"
        Me.cmbExpcat.Size = New System.Drawing.Size(169, 21)
        Me.cmbExpcat.TabIndex = 403
        '
        'txtStartdate
        '
        Me.txtStartdate.Location = New System.Drawing.Point(85, 274)
        Me.txtStartdate.Name = "txtStartdate"
        Me.txtStartdate.Size = New System.Drawing.Size(199, 20)
        Me.txtStartdate.TabIndex = 405
        '
        'txtEnddate
        '
        Me.txtEnddate.Location = New System.Drawing.Point(85, 298)
        Me.txtEnddate.Name = "txtEnddate"
        Me.txtEnddate.Size = New System.Drawing.Size(199, 20)
        Me.txtEnddate.TabIndex = 406
        '
        'txtWeeks
        '
        Me.txtWeeks.Location = New System.Drawing.Point(86, 346)
        Me.txtWeeks.Name = "txtWeeks"
        Me.txtWeeks.Size = New System.Drawing.Size(198, 20)
        Me.txtWeeks.TabIndex = 408
        '
        'txtTimesnote
        '
        Me.txtTimesnote.Location = New System.Drawing.Point(86, 370)
        Me.txtTimesnote.Multiline = True
        Me.txtTimesnote.Name = "txtTimesnote"
        Me.txtTimesnote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTimesnote.Size = New System.Drawing.Size(198, 80)
        Me.txtTimesnote.TabIndex = 409
        '
        'txtExpComment
        '
        Me.txtExpComment.Location = New System.Drawing.Point(87, 456)
        Me.txtExpComment.Multiline = True
        Me.txtExpComment.Name = "txtExpComment"
        Me.txtExpComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtExpComment.Size = New System.Drawing.Size(458, 65)
        Me.txtExpComment.TabIndex = 410
        '
        'txtHoursperweek
        '
        Me.txtHoursperweek.Location = New System.Drawing.Point(86, 322)
        Me.txtHoursperweek.Name = "txtHoursperweek"
        Me.txtHoursperweek.Size = New System.Drawing.Size(198, 20)
        Me.txtHoursperweek.TabIndex = 407
        '
        'txtExperience
        '
        Me.txtExperience.Location = New System.Drawing.Point(85, 200)
        Me.txtExperience.Name = "txtExperience"
        Me.txtExperience.Size = New System.Drawing.Size(199, 20)
        Me.txtExperience.TabIndex = 402
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(12, 205)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(60, 13)
        Me.Label142.TabIndex = 33
        Me.Label142.Text = "Experience"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(12, 229)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(49, 13)
        Me.Label148.TabIndex = 19
        Me.Label148.Text = "Category"
        '
        'cmdUpdateemployer
        '
        Me.cmdUpdateemployer.Location = New System.Drawing.Point(260, 247)
        Me.cmdUpdateemployer.Name = "cmdUpdateemployer"
        Me.cmdUpdateemployer.Size = New System.Drawing.Size(24, 21)
        Me.cmdUpdateemployer.TabIndex = 1
        Me.cmdUpdateemployer.Text = "..."
        Me.cmdUpdateemployer.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmdEmailelse)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Button10)
        Me.Panel4.Controls.Add(Me.Button9)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Controls.Add(Me.rtbNotes)
        Me.Panel4.Controls.Add(Me.Button7)
        Me.Panel4.Controls.Add(Me.lblYeartop)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(500, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(528, 251)
        Me.Panel4.TabIndex = 4
        '
        'cmdEmailelse
        '
        Me.cmdEmailelse.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdEmailelse.Location = New System.Drawing.Point(353, 238)
        Me.cmdEmailelse.Name = "cmdEmailelse"
        Me.cmdEmailelse.Size = New System.Drawing.Size(144, 22)
        Me.cmdEmailelse.TabIndex = 8
        Me.cmdEmailelse.Text = "Email to someone else"
        Me.cmdEmailelse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "General notes"
        '
        'Button10
        '
        Me.Button10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button10.Location = New System.Drawing.Point(203, 238)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(144, 22)
        Me.Button10.TabIndex = 5
        Me.Button10.Text = "Email to student"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button9.Location = New System.Drawing.Point(98, 238)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(99, 22)
        Me.Button9.TabIndex = 4
        Me.Button9.Text = "Save to Notes"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button8.Location = New System.Drawing.Point(-7, 238)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(99, 22)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "Print"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'rtbNotes
        '
        Me.rtbNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbNotes.Location = New System.Drawing.Point(17, 79)
        Me.rtbNotes.Name = "rtbNotes"
        Me.rtbNotes.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbNotes.Size = New System.Drawing.Size(492, 187)
        Me.rtbNotes.TabIndex = 2
        Me.rtbNotes.Text = ""
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.Location = New System.Drawing.Point(401, 1)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(113, 22)
        Me.Button7.TabIndex = 1
        Me.Button7.Text = "Session notes"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'lblYeartop
        '
        Me.lblYeartop.AutoSize = True
        Me.lblYeartop.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYeartop.Location = New System.Drawing.Point(10, 3)
        Me.lblYeartop.Name = "lblYeartop"
        Me.lblYeartop.Size = New System.Drawing.Size(162, 16)
        Me.lblYeartop.TabIndex = 0
        Me.lblYeartop.Tag = "name"
        Me.lblYeartop.Text = "Information for student"
        '
        'ofd1
        '
        Me.ofd1.FileName = "OpenFileDialog1"
        '
        'frmFIStudents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 755)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frmFIStudents"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picYellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.TabControl6.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage26.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel35.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.TabControl7.ResumeLayout(False)
        Me.TabPage27.ResumeLayout(False)
        Me.TabPage27.PerformLayout()
        Me.TabPage28.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage24.ResumeLayout(False)
        Me.TabPage24.PerformLayout()
        Me.TabPage25.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.TabPage17.PerformLayout()
        Me.TabPage18.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage19.ResumeLayout(False)
        Me.TabPage19.PerformLayout()
        Me.TabPage20.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage21.PerformLayout()
        Me.TabPage22.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl9.ResumeLayout(False)
        Me.TabPage32.ResumeLayout(False)
        Me.TabPage33.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.Panel42.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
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
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.Panel43.ResumeLayout(False)
        Me.Panel43.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabPage23.ResumeLayout(False)
        Me.TabPage23.PerformLayout()
        Me.TabPage29.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.TabControl8.ResumeLayout(False)
        Me.TabPage30.ResumeLayout(False)
        Me.TabPage30.PerformLayout()
        Me.TabPage31.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        Me.Panel40.PerformLayout()
        Me.Panel41.ResumeLayout(False)
        Me.Panel41.PerformLayout()
        Me.TabPage35.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.Panel44.ResumeLayout(False)
        Me.TabControl10.ResumeLayout(False)
        Me.TabPage36.ResumeLayout(False)
        Me.TabPage36.PerformLayout()
        Me.TabPage37.ResumeLayout(False)
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        Me.Panel45.PerformLayout()
        Me.Panel46.ResumeLayout(False)
        Me.Panel46.PerformLayout()
        Me.TabPage38.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
