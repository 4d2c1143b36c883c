' Declares the controls and instance state of a Windows Forms form. No field has an initializer,
' so each starts at its type's default (Nothing for controls, strings and arrays, False for
' Boolean, 0 for Integer and Long) until other code assigns it. The controls are Friend WithEvents
' fields, so a handler that names one in a Handles clause is bound to whatever object that field
' holds at the time. Besides the standard WinForms controls, the form holds FlexCell.Grid grids, a
' C1PrintPreview with its own toolbar-button fields, and a C1PrintDocument. Option Strict Off lets
' the file's code convert between Long, Integer and String, and call members late-bound, without
' explicit casts, so conversion and member errors surface at run time instead of at compile time.
Option Strict Off
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFIStudents
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, not only from this
    ''' form. WithEvents turns the field into a property: assigning a different control moves every
    ''' Handles-bound handler from the old object to the new one, and assigning Nothing detaches
    ''' them all, so swapping a control at run time keeps its handlers without re-wiring.
    ''' </summary>
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' cmdYear7 to cmdYear13 are seven separate fields, declared out of numeric order after
    ''' cmdYear7, not an array. No index from 7 to 13 reaches them, so code that treats them alike
    ''' has to name each field.
    ''' </summary>
    Friend WithEvents cmdYear7 As System.Windows.Forms.Button
    Friend WithEvents cmdYear13 As System.Windows.Forms.Button
    Friend WithEvents cmdYear12 As System.Windows.Forms.Button
    Friend WithEvents cmdYear11 As System.Windows.Forms.Button
    Friend WithEvents cmdYear10 As System.Windows.Forms.Button
    Friend WithEvents cmdYear9 As System.Windows.Forms.Button
    Friend WithEvents cmdYear8 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtFamilyname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblYeartop As System.Windows.Forms.Label
    Friend WithEvents txtFirstnames As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdAllyears As System.Windows.Forms.Button
    Friend WithEvents cmdSensitive As System.Windows.Forms.Button
    Friend WithEvents cmdAppointments As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents lstUpdate As System.Windows.Forms.ListBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextBox.Text is a String, so a date held here is text. Converting it, for example with CDate
    ''' under Option Strict Off, follows the current culture's date order: the same "03/04" can
    ''' become 3 April or March 4 depending on the machine's settings.
    ''' </summary>
    Friend WithEvents txtDOB As System.Windows.Forms.TextBox
    Friend WithEvents txtClass As System.Windows.Forms.TextBox
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtNSID As System.Windows.Forms.TextBox
    Friend WithEvents txtPreferredname As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPostcode As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtLogon As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtCellphone As System.Windows.Forms.TextBox
    Friend WithEvents txtHomephone As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblSMSNumber As System.Windows.Forms.Label
    Friend WithEvents cmdNotes As System.Windows.Forms.Button
    Friend WithEvents cmdSubjects As System.Windows.Forms.Button
    Friend WithEvents cmbGender As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCaregivers As System.Windows.Forms.Button
    Friend WithEvents cmbEthnicity As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPassword As System.Windows.Forms.Button
    Friend WithEvents txtlook As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents rtbNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbGeneralNotes As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The WebBrowser control must be used on the UI thread that created it. Its Document is not
    ''' ready to read until DocumentCompleted has fired for the page being loaded.
    ''' </summary>
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdEmail As System.Windows.Forms.Button
    ''' <summary>
    ''' vsfStudents is the first of twelve FlexCell.Grid fields in this class. The others are
    ''' vsfApps, grdCGComments, grdAchievements13, grdGoals13, grdEmployments, grdAchievements,
    ''' grdAchievements14, grdGoals14, grdLitNum, grdWork and grdHold. Their rows, columns and cells
    ''' follow that library's own API, not the DataGridView API.
    ''' </summary>
    Friend WithEvents vsfStudents As FlexCell.Grid
    ''' <summary>
    ''' CheckBox1 to CheckBox7 are declared interleaved (1, 7, 2, 6, 3, 5, 4), and CheckBox8 sits
    ''' much further down. Declaration order here does not give their order on screen or in any
    ''' collection.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents vsfApps As FlexCell.Grid
    Friend WithEvents cmdEvents As System.Windows.Forms.Button
    Friend WithEvents cmdWork As System.Windows.Forms.Button
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmdAdd2Events As System.Windows.Forms.Button
    ''' <summary>
    ''' The txtCG2 boxes cover Name, Add1 to Add4, Hphone and, further down, Relationship. txtCG1
    ''' has Wphone, Cphone and Email as well. Code that copies one set onto the other therefore
    ''' finds no CG2 field for those three.
    ''' </summary>
    Friend WithEvents txtCG2Hphone As System.Windows.Forms.TextBox
    Friend WithEvents txtCG2Add4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCG2Add3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCG2Add2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCG2Add1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCG2Name As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Email As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Cphone As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Wphone As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Hphone As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Add4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Add3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Add2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Add1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Name As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents grdCGComments As FlexCell.Grid
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents cmdCopyx106 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx105 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx104 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx103 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx102 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx123 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx122 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx121 As System.Windows.Forms.Button
    Friend WithEvents lstSkills13 As System.Windows.Forms.ListBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents lstBestsubs13 As System.Windows.Forms.ListBox
    Friend WithEvents lstFavsubs13 As System.Windows.Forms.ListBox
    Friend WithEvents txtQualities13 As System.Windows.Forms.TextBox
    Friend WithEvents txtIdeas13 As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents lstInterests13 As System.Windows.Forms.ListBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents TabPage22 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents grdAchievements13 As FlexCell.Grid
    Friend WithEvents grdGoals13 As FlexCell.Grid
    Friend WithEvents cmdCopyx109 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx119 As System.Windows.Forms.Button
    Friend WithEvents cmdCopyx129 As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents cmdDestination As System.Windows.Forms.Button
    Friend WithEvents TabPage23 As System.Windows.Forms.TabPage
    Friend WithEvents rtbContact As System.Windows.Forms.RichTextBox
    Friend WithEvents grdEmployments As FlexCell.Grid
    Friend WithEvents grdAchievements As FlexCell.Grid
    Friend WithEvents cmbDestination As System.Windows.Forms.ComboBox
    Friend WithEvents txtDateleft As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents cmdAdddestinations As System.Windows.Forms.Button
    Friend WithEvents lstValues12 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' The lowercase v makes no difference. VB identifiers are case-insensitive, so code that
    ''' writes lstValues13 reaches this field, and declaring another lstValues13 in this class would
    ''' be a duplicate-name error.
    ''' </summary>
    Friend WithEvents lstvalues13 As System.Windows.Forms.ListBox
    Friend WithEvents lstValues11 As System.Windows.Forms.ListBox
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents TabControl6 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lstValues7 As System.Windows.Forms.ListBox
    Friend WithEvents lstSkills7 As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstBestsubs7 As System.Windows.Forms.ListBox
    Friend WithEvents lstFavsubs7 As System.Windows.Forms.ListBox
    Friend WithEvents txtQualities7 As System.Windows.Forms.TextBox
    Friend WithEvents txtQualities14 As System.Windows.Forms.TextBox
    Friend WithEvents txtIdeas14 As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents lstInterests14 As System.Windows.Forms.ListBox
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents TabPage37 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel45 As System.Windows.Forms.Panel
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Panel46 As System.Windows.Forms.Panel
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents grdAchievements14 As FlexCell.Grid
    Friend WithEvents grdGoals14 As FlexCell.Grid
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cmdEmailelse As System.Windows.Forms.Button
    Friend WithEvents cmdPrintStandards As System.Windows.Forms.Button
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents cmdExport4CV As System.Windows.Forms.Button
    ''' <summary>
    ''' sfd1, like ofd1 and ToolTip1, is a Component rather than a Control, so it never appears in
    ''' any Controls collection. A file dialog shows only when ShowDialog is called, and its
    ''' FileName is meaningful only when that call returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents sfd1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grdLitNum As FlexCell.Grid
    Friend WithEvents cmdPhotos As System.Windows.Forms.Button
    Friend WithEvents TabPage38 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents cmdExportnzqa As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    ''' <summary>
    ''' cpp1 and each PreviewToolBarButton field after it are separate WithEvents fields, separators
    ''' included. A Handles clause on one button therefore never runs for a click on another button.
    ''' </summary>
    Friend WithEvents cpp1 As C1.Win.C1PrintPreview.C1PrintPreview
    Friend WithEvents c1pBtnFileOpen1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnFileSave1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnFilePrint1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnPageSetup1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnReflow1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnStop1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnDocInfo1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnSeparator1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnShowNavigationBar1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnSeparator2 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnMouseHand1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnMouseZoom1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnMouseZoomOut1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnMouseSelect1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnFindText1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnSeparator3 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnGoFirst1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnGoPrev1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnGoNext1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnGoLast1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnSeparator4 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnHistoryPrev1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnHistoryNext1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnSeparator5 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnZoomOut1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnZoomIn1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnSeparator6 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnViewActualSize1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnViewFullPage1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnViewPageWidth1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnViewTwoPages1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnViewFourPages1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnSeparator7 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents c1pBtnHelp1 As C1.Win.C1PrintPreview.PreviewToolBarButton
    Friend WithEvents cpd1 As C1.C1PrintDocument.C1PrintDocument
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents cmbDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents cmdUpdateemployer As System.Windows.Forms.Button
    Friend WithEvents txtStartdate As System.Windows.Forms.TextBox
    Friend WithEvents txtEnddate As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtWeeks and txtHoursperweek hold numbers as text. Under Option Strict Off, an implicit
    ''' conversion such as assigning .Text to an Integer compiles, but it throws
    ''' InvalidCastException at run time when the box is blank or holds non-numeric text, and rounds
    ''' "2.5" to 2 (banker's rounding).
    ''' </summary>
    Friend WithEvents txtWeeks As System.Windows.Forms.TextBox
    Friend WithEvents txtTimesnote As System.Windows.Forms.TextBox
    Friend WithEvents txtExpComment As System.Windows.Forms.TextBox
    Friend WithEvents txtHoursperweek As System.Windows.Forms.TextBox
    Friend WithEvents txtExperience As System.Windows.Forms.TextBox
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents cmbEmployer As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExpcat As System.Windows.Forms.ComboBox
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents cmdUpdatecategories As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteExperience As System.Windows.Forms.Button
    Friend WithEvents cmdAddExperience As System.Windows.Forms.Button
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents grdWork As FlexCell.Grid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGatewayUpdate As System.Windows.Forms.Button
    Friend WithEvents txtStudentyear As System.Windows.Forms.TextBox
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents picYellow As System.Windows.Forms.PictureBox
    Friend WithEvents txtChangeddata As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grdHold As FlexCell.Grid
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    ''' <summary>
    ''' cmdAch7 to cmdAch14 and cmbAch7 to cmbAch14 form eight button/combo pairs, one for each
    ''' number from 7 to 14. The pair for 9 is declared last, after Label172. The labels beside them
    ''' do not share that numbering: lblAch7, then Label168, Label59 and others.
    ''' </summary>
    Friend WithEvents cmdAch7 As System.Windows.Forms.Button
    Friend WithEvents cmbAch7 As System.Windows.Forms.ComboBox
    Friend WithEvents lblAch7 As System.Windows.Forms.Label
    Friend WithEvents cmdAch8 As System.Windows.Forms.Button
    Friend WithEvents cmbAch8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents cmdAch10 As System.Windows.Forms.Button
    Friend WithEvents cmbAch10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cmdAch11 As System.Windows.Forms.Button
    Friend WithEvents cmbAch11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents cmdAch12 As System.Windows.Forms.Button
    Friend WithEvents cmbAch12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents cmdAch13 As System.Windows.Forms.Button
    Friend WithEvents cmbAch13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents cmdAch14 As System.Windows.Forms.Button
    Friend WithEvents cmbAch14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents cmbAch9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAch9 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPhotograph As System.Windows.Forms.Label
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtCG2Relationship As System.Windows.Forms.TextBox
    Friend WithEvents txtCG1Relationship As System.Windows.Forms.TextBox
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents txtDocphone As System.Windows.Forms.TextBox
    Friend WithEvents txtDoctor As System.Windows.Forms.TextBox
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents txtGroup As System.Windows.Forms.TextBox
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents chkRights As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The private fields from here on live as long as this form instance. A new instance of
    ''' frmFIStudents starts every one of them again from its default, whatever values an earlier
    ''' instance held.
    ''' </summary>
    Private sStudentname As String
    ''' <summary>
    ''' lStudentrec is the only Public field in the class; the controls are Friend and the other
    ''' state fields are Private. Because it is a plain field and not a property, writes to it raise
    ''' no event and run no code, so anything that depends on its value has to be refreshed by
    ''' whoever changes it.
    ''' </summary>
    Public lStudentrec As Long
    Private sdatain As String
    ''' <summary>
    ''' bUpdating, bLoading and the other Boolean fields start False for each new instance. Logic
    ''' that waits for one of them to be True stays off until code sets it.
    ''' </summary>
    Private bUpdating As Boolean
    Private iSensitive As Integer
    Private bLoading As Boolean
    ''' <summary>
    ''' Declared with empty parentheses, lStudlinks is Nothing until a ReDim or an assignment gives
    ''' it bounds. Calling UBound on it or indexing it before then throws instead of returning 0.
    ''' ReDim without Preserve discards the existing elements, so growing it step by step needs
    ''' ReDim Preserve.
    ''' </summary>
    Private lStudlinks() As Long
    ''' <summary>
    ''' Ten iStudent_ fields run from here to iStudent_logon, and five iStudent_..._update fields
    ''' follow. They are independent Integers, not an array, so each one is set and read by its own
    ''' name and starts at 0.
    ''' </summary>
    Private iStudent_personal As Integer
    Private iStudent_years As Integer
    Private iStudent_subjects As Integer
    Private iStudent_pathways As Integer
    Private iStudent_nzqa As Integer
    Private iStudent_events As Integer
    Private iStudent_general As Integer
    Private iStudent_caregivers As Integer
    Private iStudent_destination As Integer
    Private iStudent_logon As Integer
    Private iStudent_choices_update As Integer
    Private iStudent_pathway_update As Integer
    Private iStudent_MUSAC_update As Integer
    Private iStudent_subjects_update As Integer
    Private iStudent_events_update As Integer
    Private iUpdate As Integer
    Private bAutoallocate As Boolean
    Private iStudentrow As Integer
    Private bCommenting As Boolean
    Private iunitsource As Integer
    Private iExprow As Integer
    ''' <summary>
    ''' lExpID is a 64-bit Long, while iExprow beside it is a 32-bit Integer. Under Option Strict
    ''' Off, assigning a Long to any Integer field here compiles and fails only at run time: a value
    ''' of 3,000,000,000 throws OverflowException because Integer stops at 2,147,483,647, while
    ''' values up to that limit pass unchanged.
    ''' </summary>
    Private lExpID As Long
    Private bSetting As Boolean
    Private bCol1 As Boolean
    ''' <summary>
    ''' As with lStudlinks, sStandards is Nothing until it is dimensioned. Nothing in these
    ''' declarations links its length to iStandards, so the two stay consistent only if every writer
    ''' updates both.
    ''' </summary>
    Private sStandards() As String
    Private iStandards As Integer
    Private bDeldata As Boolean
    Private iachrow As Integer
    Private sPhotograph As String
    Private iLinks As Integer
    Private sSubsdone As String
    Private lCodelen As Long
    ' copyover: j = the replace question has been asked, h = it was answered Yes.
    Private j As Boolean
    Private h As Boolean
End Class
