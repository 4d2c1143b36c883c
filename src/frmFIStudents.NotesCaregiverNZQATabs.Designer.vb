Partial Class frmFIStudents
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFIStudents))
        '
        'Panel11
        '
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(260, 24)
        Me.Panel11.TabIndex = 1
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(3, 4)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(145, 14)
        Me.Label68.TabIndex = 1
        Me.Label68.Text = "important for your career"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label67)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(260, 24)
        Me.Panel10.TabIndex = 0
        '
        'Label67
        '
        Me.Label67.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(-15, 4)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(275, 14)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "Record details of option subjects which might be"
        '
        'grd9opts
        '
        Me.grd9opts.CheckedImage = CType(resources.GetObject("grd9opts.CheckedImage"), System.Drawing.Bitmap)
        Me.grd9opts.Cols = 3
        Me.grd9opts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd9opts.ExtendLastCol = True
        Me.grd9opts.Location = New System.Drawing.Point(3, 51)
        Me.grd9opts.Name = "grd9opts"
        Me.grd9opts.ScrollBars = FlexCell.ScrollBarsEnum.Vertical
        Me.grd9opts.Size = New System.Drawing.Size(254, 168)
        Me.grd9opts.TabIndex = 4
        Me.grd9opts.UncheckedImage = CType(resources.GetObject("grd9opts.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.rtbGeneralNotes)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(520, 729)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "General Notes"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'rtbGeneralNotes
        '
        Me.rtbGeneralNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbGeneralNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbGeneralNotes.Location = New System.Drawing.Point(9, 14)
        Me.rtbGeneralNotes.Name = "rtbGeneralNotes"
        Me.rtbGeneralNotes.Size = New System.Drawing.Size(432, 475)
        Me.rtbGeneralNotes.TabIndex = 0
        Me.rtbGeneralNotes.Text = ""
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(520, 729)
        Me.TabPage13.TabIndex = 12
        Me.TabPage13.Text = "Caregiver Details"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel18, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel19, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel20, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.grdCGComments, 0, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.txtMailto)
        Me.Panel18.Controls.Add(Me.Label69)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(520, 40)
        Me.Panel18.TabIndex = 0
        '
        'txtMailto
        '
        Me.txtMailto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailto.Location = New System.Drawing.Point(161, 14)
        Me.txtMailto.Name = "txtMailto"
        Me.txtMailto.Size = New System.Drawing.Size(260, 21)
        Me.txtMailto.TabIndex = 1
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(17, 17)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(122, 13)
        Me.Label69.TabIndex = 0
        Me.Label69.Text = "Caregiver salutation"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.txtCG2Relationship)
        Me.Panel19.Controls.Add(Me.txtCG1Relationship)
        Me.Panel19.Controls.Add(Me.Label175)
        Me.Panel19.Controls.Add(Me.Label174)
        Me.Panel19.Controls.Add(Me.Button2)
        Me.Panel19.Controls.Add(Me.Button1)
        Me.Panel19.Controls.Add(Me.txtCG2Email)
        Me.Panel19.Controls.Add(Me.txtCG2Cphone)
        Me.Panel19.Controls.Add(Me.txtCG2Wphone)
        Me.Panel19.Controls.Add(Me.txtCG2Hphone)
        Me.Panel19.Controls.Add(Me.txtCG2Add4)
        Me.Panel19.Controls.Add(Me.txtCG2Add3)
        Me.Panel19.Controls.Add(Me.txtCG2Add2)
        Me.Panel19.Controls.Add(Me.txtCG2Add1)
        Me.Panel19.Controls.Add(Me.txtCG2Name)
        Me.Panel19.Controls.Add(Me.txtCG1Email)
        Me.Panel19.Controls.Add(Me.txtCG1Cphone)
        Me.Panel19.Controls.Add(Me.txtCG1Wphone)
        Me.Panel19.Controls.Add(Me.txtCG1Hphone)
        Me.Panel19.Controls.Add(Me.txtCG1Add4)
        Me.Panel19.Controls.Add(Me.txtCG1Add3)
        Me.Panel19.Controls.Add(Me.txtCG1Add2)
        Me.Panel19.Controls.Add(Me.txtCG1Add1)
        Me.Panel19.Controls.Add(Me.txtCG1Name)
        Me.Panel19.Controls.Add(Me.Label83)
        Me.Panel19.Controls.Add(Me.Label82)
        Me.Panel19.Controls.Add(Me.Label81)
        Me.Panel19.Controls.Add(Me.Label80)
        Me.Panel19.Controls.Add(Me.Label79)
        Me.Panel19.Controls.Add(Me.Label78)
        Me.Panel19.Controls.Add(Me.Label77)
        Me.Panel19.Controls.Add(Me.Label76)
        Me.Panel19.Controls.Add(Me.Label75)
        Me.Panel19.Controls.Add(Me.Label74)
        Me.Panel19.Controls.Add(Me.Label73)
        Me.Panel19.Controls.Add(Me.Label72)
        Me.Panel19.Controls.Add(Me.Label71)
        Me.Panel19.Controls.Add(Me.Label70)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.Font = New System.Drawing.Font("Vrinda", 8.25!)
        Me.Panel19.Location = New System.Drawing.Point(0, 40)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(520, 368)
        Me.Panel19.TabIndex = 1
        '
        'txtCG2Relationship
        '
        Me.txtCG2Relationship.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Relationship.Location = New System.Drawing.Point(405, 270)
        Me.txtCG2Relationship.MaxLength = 30
        Me.txtCG2Relationship.Name = "txtCG2Relationship"
        Me.txtCG2Relationship.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Relationship.TabIndex = 55
        '
        'txtCG1Relationship
        '
        Me.txtCG1Relationship.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Relationship.Location = New System.Drawing.Point(109, 269)
        Me.txtCG1Relationship.MaxLength = 30
        Me.txtCG1Relationship.Name = "txtCG1Relationship"
        Me.txtCG1Relationship.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Relationship.TabIndex = 54
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.Location = New System.Drawing.Point(291, 273)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(65, 13)
        Me.Label175.TabIndex = 53
        Me.Label175.Text = "Relationship"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.Location = New System.Drawing.Point(17, 273)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(65, 13)
        Me.Label174.TabIndex = 52
        Me.Label174.Text = "Relationship"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(358, 241)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(41, 21)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "Send"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(62, 242)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 20)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "Send"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtCG2Email
        '
        Me.txtCG2Email.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Email.Location = New System.Drawing.Point(405, 242)
        Me.txtCG2Email.Name = "txtCG2Email"
        Me.txtCG2Email.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Email.TabIndex = 19
        '
        'txtCG2Cphone
        '
        Me.txtCG2Cphone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Cphone.Location = New System.Drawing.Point(405, 218)
        Me.txtCG2Cphone.Name = "txtCG2Cphone"
        Me.txtCG2Cphone.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Cphone.TabIndex = 18
        '
        'txtCG2Wphone
        '
        Me.txtCG2Wphone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Wphone.Location = New System.Drawing.Point(405, 194)
        Me.txtCG2Wphone.Name = "txtCG2Wphone"
        Me.txtCG2Wphone.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Wphone.TabIndex = 17
        '
        'txtCG2Hphone
        '
        Me.txtCG2Hphone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Hphone.Location = New System.Drawing.Point(405, 170)
        Me.txtCG2Hphone.Name = "txtCG2Hphone"
        Me.txtCG2Hphone.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Hphone.TabIndex = 16
        '
        'txtCG2Add4
        '
        Me.txtCG2Add4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Add4.Location = New System.Drawing.Point(405, 136)
        Me.txtCG2Add4.Name = "txtCG2Add4"
        Me.txtCG2Add4.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Add4.TabIndex = 15
        '
        'txtCG2Add3
        '
        Me.txtCG2Add3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Add3.Location = New System.Drawing.Point(405, 114)
        Me.txtCG2Add3.Name = "txtCG2Add3"
        Me.txtCG2Add3.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Add3.TabIndex = 14
        '
        'txtCG2Add2
        '
        Me.txtCG2Add2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Add2.Location = New System.Drawing.Point(405, 90)
        Me.txtCG2Add2.Name = "txtCG2Add2"
        Me.txtCG2Add2.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Add2.TabIndex = 13
        '
        'txtCG2Add1
        '
        Me.txtCG2Add1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Add1.Location = New System.Drawing.Point(405, 66)
        Me.txtCG2Add1.Name = "txtCG2Add1"
        Me.txtCG2Add1.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Add1.TabIndex = 12
        '
        'txtCG2Name
        '
        Me.txtCG2Name.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG2Name.Location = New System.Drawing.Point(405, 34)
        Me.txtCG2Name.Name = "txtCG2Name"
        Me.txtCG2Name.Size = New System.Drawing.Size(151, 21)
        Me.txtCG2Name.TabIndex = 11
        '
        'txtCG1Email
        '
        Me.txtCG1Email.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Email.Location = New System.Drawing.Point(109, 242)
        Me.txtCG1Email.Name = "txtCG1Email"
        Me.txtCG1Email.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Email.TabIndex = 10
        '
        'txtCG1Cphone
        '
        Me.txtCG1Cphone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Cphone.Location = New System.Drawing.Point(109, 218)
        Me.txtCG1Cphone.Name = "txtCG1Cphone"
        Me.txtCG1Cphone.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Cphone.TabIndex = 9
        '
        'txtCG1Wphone
        '
        Me.txtCG1Wphone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Wphone.Location = New System.Drawing.Point(109, 194)
        Me.txtCG1Wphone.Name = "txtCG1Wphone"
        Me.txtCG1Wphone.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Wphone.TabIndex = 8
        '
        'txtCG1Hphone
        '
        Me.txtCG1Hphone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Hphone.Location = New System.Drawing.Point(109, 170)
        Me.txtCG1Hphone.Name = "txtCG1Hphone"
        Me.txtCG1Hphone.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Hphone.TabIndex = 7
        '
        'txtCG1Add4
        '
        Me.txtCG1Add4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Add4.Location = New System.Drawing.Point(109, 136)
        Me.txtCG1Add4.Name = "txtCG1Add4"
        Me.txtCG1Add4.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Add4.TabIndex = 6
        '
        'txtCG1Add3
        '
        Me.txtCG1Add3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Add3.Location = New System.Drawing.Point(109, 114)
        Me.txtCG1Add3.Name = "txtCG1Add3"
        Me.txtCG1Add3.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Add3.TabIndex = 5
        '
        'txtCG1Add2
        '
        Me.txtCG1Add2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Add2.Location = New System.Drawing.Point(109, 92)
        Me.txtCG1Add2.Name = "txtCG1Add2"
        Me.txtCG1Add2.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Add2.TabIndex = 4
        '
        'txtCG1Add1
        '
        Me.txtCG1Add1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Add1.Location = New System.Drawing.Point(109, 68)
        Me.txtCG1Add1.Name = "txtCG1Add1"
        Me.txtCG1Add1.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Add1.TabIndex = 3
        '
        'txtCG1Name
        '
        Me.txtCG1Name.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCG1Name.Location = New System.Drawing.Point(109, 34)
        Me.txtCG1Name.Name = "txtCG1Name"
        Me.txtCG1Name.Size = New System.Drawing.Size(151, 21)
        Me.txtCG1Name.TabIndex = 2
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(289, 11)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(76, 14)
        Me.Label83.TabIndex = 14
        Me.Label83.Text = "Caregiver 2"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(289, 245)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(31, 13)
        Me.Label82.TabIndex = 13
        Me.Label82.Text = "Email"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(289, 222)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(57, 13)
        Me.Label81.TabIndex = 12
        Me.Label81.Text = "Cell Phone"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(289, 197)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(65, 13)
        Me.Label80.TabIndex = 11
        Me.Label80.Text = "Work Phone"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(289, 176)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(67, 13)
        Me.Label79.TabIndex = 10
        Me.Label79.Text = "Home Phone"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(289, 71)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(46, 13)
        Me.Label78.TabIndex = 9
        Me.Label78.Text = "Address"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(289, 37)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(34, 13)
        Me.Label77.TabIndex = 8
        Me.Label77.Text = "Name"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(17, 245)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(31, 13)
        Me.Label76.TabIndex = 7
        Me.Label76.Text = "Email"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(17, 222)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(57, 13)
        Me.Label75.TabIndex = 6
        Me.Label75.Text = "Cell Phone"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(17, 197)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(65, 13)
        Me.Label74.TabIndex = 5
        Me.Label74.Text = "Work Phone"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(17, 176)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(67, 13)
        Me.Label73.TabIndex = 4
        Me.Label73.Text = "Home Phone"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(17, 71)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(46, 13)
        Me.Label72.TabIndex = 3
        Me.Label72.Text = "Address"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(17, 37)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(34, 13)
        Me.Label71.TabIndex = 2
        Me.Label71.Text = "Name"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(17, 11)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(76, 14)
        Me.Label70.TabIndex = 1
        Me.Label70.Text = "Caregiver 1"
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.Label84)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel20.Location = New System.Drawing.Point(0, 408)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(520, 25)
        Me.Panel20.TabIndex = 2
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(17, 5)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(133, 14)
        Me.Label84.TabIndex = 1
        Me.Label84.Text = "Caregiver Comments"
        '
        'grdCGComments
        '
        Me.grdCGComments.CheckedImage = CType(resources.GetObject("grdCGComments.CheckedImage"), System.Drawing.Bitmap)
        Me.grdCGComments.Cols = 3
        Me.grdCGComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCGComments.ExtendLastCol = True
        Me.grdCGComments.Location = New System.Drawing.Point(3, 436)
        Me.grdCGComments.Name = "grdCGComments"
        Me.grdCGComments.Size = New System.Drawing.Size(514, 239)
        Me.grdCGComments.TabIndex = 3
        Me.grdCGComments.UncheckedImage = CType(resources.GetObject("grdCGComments.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.TableLayoutPanel18)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(520, 729)
        Me.TabPage14.TabIndex = 13
        Me.TabPage14.Text = "NZQA standards"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.Panel43, 0, 0)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 2
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel18.TabIndex = 0
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.grdHold)
        Me.Panel43.Controls.Add(Me.cmbDisplay)
        Me.Panel43.Controls.Add(Me.Label141)
        Me.Panel43.Controls.Add(Me.cmdExportnzqa)
        Me.Panel43.Controls.Add(Me.grdLitNum)
        Me.Panel43.Controls.Add(Me.Label139)
        Me.Panel43.Controls.Add(Me.cmdPrintStandards)
        Me.Panel43.Controls.Add(Me.grdSummary)
        Me.Panel43.Controls.Add(Me.grdUnits)
        Me.Panel43.Controls.Add(Me.cmdNZQAUpdate)
        Me.Panel43.Controls.Add(Me.Label127)
        Me.Panel43.Controls.Add(Me.Label126)
        Me.Panel43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel43.Location = New System.Drawing.Point(3, 3)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(514, 663)
        Me.Panel43.TabIndex = 0
        '
        'grdHold
        '
        Me.grdHold.CheckedImage = CType(resources.GetObject("grdHold.CheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.Location = New System.Drawing.Point(10, 187)
        Me.grdHold.Name = "grdHold"
        Me.grdHold.Size = New System.Drawing.Size(82, 56)
        Me.grdHold.TabIndex = 11
        Me.grdHold.UncheckedImage = CType(resources.GetObject("grdHold.UncheckedImage"), System.Drawing.Bitmap)
        Me.grdHold.Visible = False
        '
        'cmbDisplay
        '
        Me.cmbDisplay.FormattingEnabled = True
        Me.cmbDisplay.Location = New System.Drawing.Point(140, 103)
        Me.cmbDisplay.Name = "cmbDisplay"
        Me.cmbDisplay.Size = New System.Drawing.Size(99, 21)
        Me.cmbDisplay.TabIndex = 10
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(23, 105)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(111, 13)
        Me.Label141.TabIndex = 9
        Me.Label141.Text = "Display standards for :"
        '
        'cmdExportnzqa
        '
        Me.cmdExportnzqa.Location = New System.Drawing.Point(397, 72)
        Me.cmdExportnzqa.Name = "cmdExportnzqa"
        Me.cmdExportnzqa.Size = New System.Drawing.Size(134, 23)
        Me.cmdExportnzqa.TabIndex = 8
        Me.cmdExportnzqa.Text = "Export this information"
        Me.cmdExportnzqa.UseVisualStyleBackColor = True
        '
        'grdLitNum
        '
        Me.grdLitNum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdLitNum.CheckedImage = CType(resources.GetObject("grdLitNum.CheckedImage"), System.Drawing.Bitmap)
        Me.grdLitNum.Cols = 4
        Me.grdLitNum.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdLitNum.FixedCols = 4
        Me.grdLitNum.FixedRows = 3
        Me.grdLitNum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdLitNum.LeftCol = 4
        Me.grdLitNum.Location = New System.Drawing.Point(23, 594)
        Me.grdLitNum.Name = "grdLitNum"
        Me.grdLitNum.Rows = 3
        Me.grdLitNum.Size = New System.Drawing.Size(462, 64)
        Me.grdLitNum.TabIndex = 7
        Me.grdLitNum.TopRow = 3
        Me.grdLitNum.UncheckedImage = CType(resources.GetObject("grdLitNum.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label139.Location = New System.Drawing.Point(21, 78)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(354, 13)
        Me.Label139.TabIndex = 6
        Me.Label139.Text = "Double-click in a column heading to sort on that column. Repeat to resort."
        '
        'cmdPrintStandards
        '
        Me.cmdPrintStandards.Location = New System.Drawing.Point(397, 45)
        Me.cmdPrintStandards.Name = "cmdPrintStandards"
        Me.cmdPrintStandards.Size = New System.Drawing.Size(134, 23)
        Me.cmdPrintStandards.TabIndex = 5
        Me.cmdPrintStandards.Text = "Print this screen"
        Me.cmdPrintStandards.UseVisualStyleBackColor = True
        '
        'grdSummary
        '
        Me.grdSummary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSummary.CheckedImage = CType(resources.GetObject("grdSummary.CheckedImage"), System.Drawing.Bitmap)
        Me.grdSummary.Location = New System.Drawing.Point(24, 508)
        Me.grdSummary.Name = "grdSummary"
        Me.grdSummary.Size = New System.Drawing.Size(462, 80)
        Me.grdSummary.TabIndex = 4
        Me.grdSummary.UncheckedImage = CType(resources.GetObject("grdSummary.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdUnits
        '
        Me.grdUnits.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdUnits.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grdUnits.CheckedImage = CType(resources.GetObject("grdUnits.CheckedImage"), System.Drawing.Bitmap)
        Me.grdUnits.Location = New System.Drawing.Point(23, 133)
        Me.grdUnits.Name = "grdUnits"
        Me.grdUnits.Size = New System.Drawing.Size(462, 365)
        Me.grdUnits.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.grdUnits, "tt")
        Me.grdUnits.UncheckedImage = CType(resources.GetObject("grdUnits.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmdNZQAUpdate
        '
        Me.cmdNZQAUpdate.Location = New System.Drawing.Point(397, 7)
        Me.cmdNZQAUpdate.Name = "cmdNZQAUpdate"
        Me.cmdNZQAUpdate.Size = New System.Drawing.Size(134, 36)
        Me.cmdNZQAUpdate.TabIndex = 2
        Me.cmdNZQAUpdate.Text = "Update from :"
        Me.cmdNZQAUpdate.UseVisualStyleBackColor = True
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(20, 30)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(370, 39)
        Me.Label127.TabIndex = 1
        Me.Label127.Text = resources.GetString("Label127.Text")
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(21, 6)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(117, 16)
        Me.Label126.TabIndex = 0
        Me.Label126.Text = "NZQA Standards "
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Panel5)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(520, 729)
        Me.TabPage15.TabIndex = 14
        Me.TabPage15.Text = "Events"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.SplitContainer2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(520, 729)
        Me.Panel5.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Panel1MinSize = 18
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.cmdAdd2Events)
        Me.SplitContainer2.Panel2.Controls.Add(Me.grdEvents)
        Me.SplitContainer2.Panel2MinSize = 18
        Me.SplitContainer2.Size = New System.Drawing.Size(520, 729)
        Me.SplitContainer2.SplitterDistance = 23
        Me.SplitContainer2.TabIndex = 0
        '
        'cmdAdd2Events
        '
        Me.cmdAdd2Events.Location = New System.Drawing.Point(266, 1)
        Me.cmdAdd2Events.Name = "cmdAdd2Events"
        Me.cmdAdd2Events.Size = New System.Drawing.Size(25, 19)
        Me.cmdAdd2Events.TabIndex = 0
        Me.cmdAdd2Events.Text = "..."
        Me.cmdAdd2Events.UseVisualStyleBackColor = True
        '
        'grdEvents
        '
        Me.grdEvents.CheckedImage = CType(resources.GetObject("grdEvents.CheckedImage"), System.Drawing.Bitmap)
        Me.grdEvents.DefaultFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEvents.ExtendLastCol = True
        Me.grdEvents.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEvents.Location = New System.Drawing.Point(0, 0)
        Me.grdEvents.Name = "grdEvents"
        Me.grdEvents.Size = New System.Drawing.Size(520, 702)
        Me.grdEvents.TabIndex = 1
        Me.grdEvents.UncheckedImage = CType(resources.GetObject("grdEvents.UncheckedImage"), System.Drawing.Bitmap)
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(520, 729)
        Me.TabPage16.TabIndex = 15
        Me.TabPage16.Text = "Work Experince"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.grdStar, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grdGateway, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.grdGWCourses, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.75027!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.12455!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.12518!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(520, 729)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel6.Controls.Add(Me.cmdStar)
        Me.Panel6.Controls.Add(Me.Label56)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(520, 26)
        Me.Panel6.TabIndex = 0
        '
        'cmdStar
        '
        Me.cmdStar.Location = New System.Drawing.Point(446, 7)
        Me.cmdStar.Name = "cmdStar"
        Me.cmdStar.Size = New System.Drawing.Size(144, 20)
        Me.cmdStar.TabIndex = 1
        Me.cmdStar.Text = "Update from STAR"
        Me.cmdStar.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(23, 8)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(148, 14)
        Me.Label56.TabIndex = 0
        Me.Label56.Text = "Star Courses Attended"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel7.Controls.Add(Me.cmdGateway)
        Me.Panel7.Controls.Add(Me.Label57)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 288)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(520, 24)
        Me.Panel7.TabIndex = 1
        '
        'cmdGateway
        '
        Me.cmdGateway.Location = New System.Drawing.Point(446, 2)
        Me.cmdGateway.Name = "cmdGateway"
        Me.cmdGateway.Size = New System.Drawing.Size(144, 21)
        Me.cmdGateway.TabIndex = 2
        Me.cmdGateway.Text = "Update from Gateway"
        Me.cmdGateway.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(24, 5)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(212, 14)
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "Gateway Placements and Courses"
        '
        'grdStar
        '
        Me.grdStar.AllowUserSort = True
        Me.grdStar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grdStar.CheckedImage = CType(resources.GetObject("grdStar.CheckedImage"), System.Drawing.Bitmap)
        Me.grdStar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdStar.Location = New System.Drawing.Point(3, 29)
        Me.grdStar.Name = "grdStar"
        Me.grdStar.Size = New System.Drawing.Size(514, 256)
        Me.grdStar.TabIndex = 3
        Me.grdStar.UncheckedImage = CType(resources.GetObject("grdStar.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdGateway
        '
        Me.grdGateway.AllowUserSort = True
        Me.grdGateway.CheckedImage = CType(resources.GetObject("grdGateway.CheckedImage"), System.Drawing.Bitmap)
        Me.grdGateway.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGateway.Location = New System.Drawing.Point(3, 312)
        Me.grdGateway.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.grdGateway.Name = "grdGateway"
        Me.grdGateway.Size = New System.Drawing.Size(514, 168)
        Me.grdGateway.TabIndex = 4
        Me.grdGateway.UncheckedImage = CType(resources.GetObject("grdGateway.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdGWCourses
        '
        Me.grdGWCourses.AllowUserSort = True
        Me.grdGWCourses.CheckedImage = CType(resources.GetObject("grdGWCourses.CheckedImage"), System.Drawing.Bitmap)
        Me.grdGWCourses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGWCourses.Location = New System.Drawing.Point(3, 480)
        Me.grdGWCourses.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.grdGWCourses.Name = "grdGWCourses"
        Me.grdGWCourses.Size = New System.Drawing.Size(514, 168)
        Me.grdGWCourses.TabIndex = 6
        Me.grdGWCourses.UncheckedImage = CType(resources.GetObject("grdGWCourses.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 651)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(514, 75)
        Me.Panel8.TabIndex = 7
        '
        'TabPage23
        '
        Me.TabPage23.Controls.Add(Me.cmdAdddestinations)
        Me.TabPage23.Controls.Add(Me.rtbContact)
        Me.TabPage23.Controls.Add(Me.grdEmployments)
        Me.TabPage23.Controls.Add(Me.grdAchievements)
        Me.TabPage23.Controls.Add(Me.cmbDestination)
        Me.TabPage23.Controls.Add(Me.txtDateleft)
        Me.TabPage23.Controls.Add(Me.Label116)
        Me.TabPage23.Controls.Add(Me.Label115)
        Me.TabPage23.Controls.Add(Me.Label114)
        Me.TabPage23.Controls.Add(Me.Label113)
        Me.TabPage23.Controls.Add(Me.Label112)
        Me.TabPage23.Location = New System.Drawing.Point(4, 22)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Size = New System.Drawing.Size(520, 729)
        Me.TabPage23.TabIndex = 16
        Me.TabPage23.Text = "Destination Details"
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'cmdAdddestinations
        '
        Me.cmdAdddestinations.Location = New System.Drawing.Point(509, 52)
        Me.cmdAdddestinations.Name = "cmdAdddestinations"
        Me.cmdAdddestinations.Size = New System.Drawing.Size(24, 21)
        Me.cmdAdddestinations.TabIndex = 10
        Me.cmdAdddestinations.Text = "..."
        Me.cmdAdddestinations.UseVisualStyleBackColor = True
        '
        'rtbContact
        '
        Me.rtbContact.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbContact.Location = New System.Drawing.Point(30, 453)
        Me.rtbContact.Name = "rtbContact"
        Me.rtbContact.Size = New System.Drawing.Size(665, 104)
        Me.rtbContact.TabIndex = 9
        Me.rtbContact.Text = ""
        '
        'grdEmployments
        '
        Me.grdEmployments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdEmployments.CheckedImage = CType(resources.GetObject("grdEmployments.CheckedImage"), System.Drawing.Bitmap)
        Me.grdEmployments.Location = New System.Drawing.Point(28, 284)
        Me.grdEmployments.Name = "grdEmployments"
        Me.grdEmployments.Size = New System.Drawing.Size(667, 122)
        Me.grdEmployments.TabIndex = 8
        Me.grdEmployments.UncheckedImage = CType(resources.GetObject("grdEmployments.UncheckedImage"), System.Drawing.Bitmap)
        '
        'grdAchievements
        '
        Me.grdAchievements.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdAchievements.CheckedImage = CType(resources.GetObject("grdAchievements.CheckedImage"), System.Drawing.Bitmap)
        Me.grdAchievements.Location = New System.Drawing.Point(27, 113)
        Me.grdAchievements.Name = "grdAchievements"
        Me.grdAchievements.Size = New System.Drawing.Size(668, 131)
        Me.grdAchievements.TabIndex = 7
        Me.grdAchievements.UncheckedImage = CType(resources.GetObject("grdAchievements.UncheckedImage"), System.Drawing.Bitmap)
        '
        'cmbDestination
        '
        Me.cmbDestination.FormattingEnabled = True
        Me.cmbDestination.Location = New System.Drawing.Point(194, 52)
        Me.cmbDestination.MaxLength = 100
        Me.cmbDestination.Name = "cmbDestination"
        Me.cmbDestination.Size = New System.Drawing.Size(309, 21)
        Me.cmbDestination.TabIndex = 6
        '
        'txtDateleft
        '
        Me.txtDateleft.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateleft.Location = New System.Drawing.Point(396, 17)
        Me.txtDateleft.MaxLength = 10
        Me.txtDateleft.Name = "txtDateleft"
        Me.txtDateleft.Size = New System.Drawing.Size(107, 22)
        Me.txtDateleft.TabIndex = 5
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(25, 425)
        Me.Label116.Name = "Label116"
    End Sub

End Class
