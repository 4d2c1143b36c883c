Partial Class frmFIConfig
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtDigits As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents chkAllocate As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchedules As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsers As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAlarm As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents chkAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents chk1234 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPassword As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cmdGlobals As System.Windows.Forms.Button
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents chkRecord As System.Windows.Forms.CheckBox

    Friend WithEvents lblStaff As System.Windows.Forms.Label
    Friend WithEvents grdStaff As FlexCell.Grid
    Friend WithEvents pnlPasswords As System.Windows.Forms.Panel
    Friend WithEvents optpassword2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPassword1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton35 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton36 As System.Windows.Forms.RadioButton
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents RadioButton37 As System.Windows.Forms.RadioButton
    Friend WithEvents chkConfig As System.Windows.Forms.CheckBox
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPhotoDir As System.Windows.Forms.TextBox
    Friend WithEvents cmbPhotoformat As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinutes As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optNo As System.Windows.Forms.RadioButton
    Friend WithEvents optYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cmdcalendar As System.Windows.Forms.Button
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage

    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents grdEvents As FlexCell.Grid
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
End Class
