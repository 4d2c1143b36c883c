' Holds the controls of a Windows Forms form as Friend WithEvents fields, so code elsewhere in the
' same assembly can reach them and methods with Handles clauses can bind to their events. The
' class is Partial, so its other members sit in other declarations of frmFIUtils. Each field is
' Nothing until a control instance is assigned to it, and any use before then raises a
' NullReferenceException.
Partial Public Class frmFIUtils
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Because each field is WithEvents, assigning a new control to it moves every Handles-bound
    ''' handler from the old instance to the new one, and assigning Nothing detaches those handlers.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdSendemails As System.Windows.Forms.Button
    Friend WithEvents txtWho As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' grdAudit and grdSelect are the only fields typed as FlexCell.Grid rather than a
    ''' System.Windows.Forms control, so code that handles them needs the FlexCell library
    ''' referenced.
    ''' </summary>
    Friend WithEvents grdAudit As FlexCell.Grid
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdClearaudit As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' These eleven check boxes are declared out of numeric order. Declaration order has no effect
    ''' on layout or tab order; those come from how the controls are added and their properties.
    ''' </summary>
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox31 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox30 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox25 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox29 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox26 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox28 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox27 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox32 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Handles clause naming grdSelect binds only to events defined by FlexCell.Grid.
    ''' </summary>
    Friend WithEvents grdSelect As FlexCell.Grid
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents cmdProceed As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmdSelall As System.Windows.Forms.Button
    Friend WithEvents cmdPrintsudit As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSelect5 As System.Windows.Forms.Button
    Friend WithEvents cmdSelect4 As System.Windows.Forms.Button
    Friend WithEvents lblEmailcount As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmdStandards As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lstStandards As System.Windows.Forms.ListBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmdUpdates As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lstGateway As System.Windows.Forms.ListBox
    Friend WithEvents cmdGateway As System.Windows.Forms.Button
    Friend WithEvents lstStar As System.Windows.Forms.ListBox
    Friend WithEvents cmdStar As System.Windows.Forms.Button
    ''' <summary>
    ''' Renaming any of these fields also requires updating every Handles clause and reference to
    ''' it, or the project will not compile.
    ''' </summary>
    Friend WithEvents lst1 As System.Windows.Forms.ListBox
End Class
