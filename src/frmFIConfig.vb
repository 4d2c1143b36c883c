' Declares the controls and per-form state of a Windows Forms configuration window, as one part of
' the partial class frmFIConfig. The layout nests a SplitContainer and a TabControl with several
' TabPages. These pages hold labels, text boxes, radio buttons, check boxes, picture boxes,
' buttons, list boxes and three FlexCell grids, plus colour, folder and open-file dialog
' components. Every field from SplitContainer1 through ListBox1 is Friend WithEvents, so handlers
' in any part of the class can bind to them with Handles clauses and other code in the assembly
' can reach them. The Imports at the top affect name lookup only within this file, not in the
' class's other parts.
Imports Microsoft.VisualBasic.FileIO
Imports JRO
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFIConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's non-visual components as an IContainer; it is Private and not WithEvents,
    ''' so no Handles clause can bind to it and it stays hidden from the rest of the assembly.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because this and the following control fields are WithEvents, assigning a new object to one
    ''' detaches Handles-bound handlers from the old instance and attaches them to the new one, so
    ''' replacing a control at run time carries its handlers over.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tabConfig As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnTimes As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnSMS As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' FolderBrowserDialog, like ColorDialog1 and ofd1 below, is a component rather than a visible
    ''' control; it appears only when ShowDialog is called, and its SelectedPath should be read only
    ''' after that returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCMPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons exclude each other per parent container, not per declaration order;
    ''' optNeither, optKamar and optMUSAC act as one choice only if they share a parent, and the
    ''' same holds for the gateway, star and RadioButton1 to RadioButton3 sets.
    ''' </summary>
    Friend WithEvents optNeither As System.Windows.Forms.RadioButton
    Friend WithEvents optKamar As System.Windows.Forms.RadioButton
    Friend WithEvents optMUSAC As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGatewayPath As System.Windows.Forms.TextBox
    Friend WithEvents optgateway2 As System.Windows.Forms.RadioButton
    Friend WithEvents optGateway1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtStarPath As System.Windows.Forms.TextBox
    Friend WithEvents optStar2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptStar1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents picPalette1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmdBackcolour As System.Windows.Forms.Button
    ''' <summary>
    ''' ColorDialog returns its pick in its Color property, which reflects the user's choice only
    ''' when ShowDialog returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdForecolour As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtProvider As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' vsfSched, grdCodes and grdUsers are FlexCell.Grid instances rather than WinForms
    ''' DataGridView controls, so their rows, cells and events follow that library's API.
    ''' </summary>
    Friend WithEvents vsfSched As FlexCell.Grid
    Friend WithEvents cmdOptcodes As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents grdCodes As FlexCell.Grid
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdUsers As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents grdUsers As FlexCell.Grid
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox shows typed characters in plain view unless PasswordChar or UseSystemPasswordChar
    ''' is set on it.
    ''' </summary>
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtEntrycode As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents cmdStudents As System.Windows.Forms.Button
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chkStudentAccess2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkStudentaccess1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cmdLogo As System.Windows.Forms.Button
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSelectLogo As System.Windows.Forms.Button
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    ''' <summary>
    ''' ofd1 is an OpenFileDialog; its Filter and InitialDirectory properties govern what it lists,
    ''' and FileName is the value to read after ShowDialog returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdChoices As System.Windows.Forms.Button
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtEntry As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtcategory As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' The private fields from here down have no initializers, so the String ones start as Nothing;
    ''' calling a String instance method on one before it is assigned throws NullReferenceException.
    ''' </summary>
    Private sDatain As String
    ''' <summary>
    ''' bSetting, like bFull_user, is a Boolean and starts False until code sets it.
    ''' </summary>
    Private bSetting As Boolean
    ''' <summary>
    ''' In VB.NET Long is 64-bit and Integer is 32-bit, so luserrec holds up to
    ''' 9,223,372,036,854,775,807 while lUserrow tops out at 2,147,483,647; copying luserrec into an
    ''' Integer needs an explicit conversion under Option Strict On and throws OverflowException
    ''' when the value exceeds that range.
    ''' </summary>
    Private luserrec As Long
    Private lUserrow As Integer
    ''' <summary>
    ''' sYear is held as a String, so comparing or sorting it uses text rules: "10" sorts before
    ''' "9".
    ''' </summary>
    Private sYear As String
    ''' <summary>
    ''' iRowhold is a 32-bit Integer that starts at 0, so reading it before any assignment yields 0
    ''' rather than an error.
    ''' </summary>
    Private iRowhold As Integer
    Private bFull_user As Boolean
    ''' <summary>
    ''' sHead, like sDatain and sYear, follows the Nothing default noted above.
    ''' </summary>
    Private sHead As String

End Class
