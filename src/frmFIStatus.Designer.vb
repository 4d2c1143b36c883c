<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFIStatus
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
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdFileserver = New System.Windows.Forms.Button()
        Me.cmdFolder = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 12)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(436, 56)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "FI does not yet know where its data folder is. The data folder holds fi.mdb (or fibase.mdb, " & _
            "from which fi.mdb is made) and standards.txt. Please choose it."
        '
        'cmdFileserver
        '
        Me.cmdFileserver.Location = New System.Drawing.Point(12, 76)
        Me.cmdFileserver.Name = "cmdFileserver"
        Me.cmdFileserver.Size = New System.Drawing.Size(436, 26)
        Me.cmdFileserver.TabIndex = 1
        Me.cmdFileserver.Text = "The data is in this program's own folder"
        Me.cmdFileserver.UseVisualStyleBackColor = True
        '
        'cmdFolder
        '
        Me.cmdFolder.Location = New System.Drawing.Point(12, 108)
        Me.cmdFolder.Name = "cmdFolder"
        Me.cmdFolder.Size = New System.Drawing.Size(436, 26)
        Me.cmdFolder.TabIndex = 2
        Me.cmdFolder.Text = "Choose the data folder..."
        Me.cmdFolder.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(366, 148)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(82, 26)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Choose the folder that holds the FI data"
        '
        'frmFIStatus
        '
        Me.AcceptButton = Me.cmdFileserver
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(460, 186)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdFolder)
        Me.Controls.Add(Me.cmdFileserver)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFIStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FI - data folder"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdFileserver As System.Windows.Forms.Button
    Friend WithEvents cmdFolder As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
