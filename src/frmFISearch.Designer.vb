<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFISearch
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFISearch))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtlook = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.vsfFound = New FlexCell.Grid
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(264, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Search for :"
        '
        'txtlook
        '
        Me.txtlook.Location = New System.Drawing.Point(332, 21)
        Me.txtlook.Name = "txtlook"
        Me.txtlook.Size = New System.Drawing.Size(109, 20)
        Me.txtlook.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(421, 231)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(247, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(243, 78)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'vsfFound
        '
        Me.vsfFound.CheckedImage = CType(resources.GetObject("vsfFound.CheckedImage"), System.Drawing.Bitmap)
        Me.vsfFound.Cols = 3
        Me.vsfFound.Dock = System.Windows.Forms.DockStyle.Left
        Me.vsfFound.Location = New System.Drawing.Point(0, 0)
        Me.vsfFound.Name = "vsfFound"
        Me.vsfFound.Size = New System.Drawing.Size(232, 285)
        Me.vsfFound.TabIndex = 6
        Me.vsfFound.UncheckedImage = CType(resources.GetObject("vsfFound.UncheckedImage"), System.Drawing.Bitmap)
        '
        'frmFISearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(511, 285)
        Me.ControlBox = False
        Me.Controls.Add(Me.vsfFound)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtlook)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "frmFISearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Student search utility"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtlook As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents vsfFound As FlexCell.Grid
End Class
