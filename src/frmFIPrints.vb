' Declares the controls and private state for a Windows form whose class is split across partial
' files. The controls are a C1 print document and a C1 print preview with a set of toolbar
' buttons, plus tab pages holding panels, list boxes, radio buttons and group boxes for choosing
' what to print, and three FlexCell grids. Option Strict Off allows late binding and implicit
' narrowing conversions in this file, so a bad conversion fails at run time, not compile time.
' Every control field is Friend WithEvents, so handlers declared with Handles follow whatever
' object the field currently holds, and other code in the assembly can reach it. The fields after
' the controls are declared with Dim, so they are private to the class, shared by all its methods,
' and start at their type defaults.
Option Strict Off
Option Explicit On

Imports FlexCell
Imports C1.Win.C1PrintPreview
Imports C1.C1PrintDocument


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFIPrints
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' When a WithEvents field is reassigned, its Handles handlers are detached from the old object
    ''' and attached to the new one, so a replacement document keeps its events wired without
    ''' AddHandler calls.
    ''' </summary>
    Friend WithEvents cpd1 As C1.C1PrintDocument.C1PrintDocument
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cpp1 As C1.Win.C1PrintPreview.C1PrintPreview
    ''' <summary>
    ''' Every toolbar field has the same type, including the ones named as separators, so code that
    ''' picks buttons by type alone cannot tell a separator from an action button.
    ''' </summary>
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
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdGenerateanalysis As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmdPredesignedlists As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstYears As System.Windows.Forms.ListBox
    Friend WithEvents optFormat2 As System.Windows.Forms.RadioButton
    Friend WithEvents optFormat1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdPrintLists As System.Windows.Forms.Button
    Friend WithEvents cmdPredesignedanalyses As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lstLists As System.Windows.Forms.ListBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents lstPrintGroup As System.Windows.Forms.ListBox
    Friend WithEvents optYearlevels As System.Windows.Forms.RadioButton
    Friend WithEvents optByClass As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This field is declared as a GroupBox even though its prefix matches the radio buttons, so
    ''' code must use it as a container; it has no Checked property to read.
    ''' </summary>
    Friend WithEvents optByYear As System.Windows.Forms.GroupBox
    Friend WithEvents optNZQADetails As System.Windows.Forms.RadioButton
    Friend WithEvents optFIDetails As System.Windows.Forms.RadioButton
    Friend WithEvents optBoth As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents optYearCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents optYearAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblWhichkid As System.Windows.Forms.Label
    Friend WithEvents grdHold As FlexCell.Grid
    Friend WithEvents grdSummary As FlexCell.Grid
    Friend WithEvents grdLitnum As FlexCell.Grid
    Friend WithEvents optPurpose As System.Windows.Forms.RadioButton
    Friend WithEvents optGender As System.Windows.Forms.RadioButton
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents lstClass As System.Windows.Forms.ListBox
    Friend WithEvents optBy_group As System.Windows.Forms.RadioButton
    Friend WithEvents optBy_class As System.Windows.Forms.RadioButton
    Friend WithEvents optBy_year As System.Windows.Forms.RadioButton
    Friend WithEvents optAllstudents As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents optSeparate As System.Windows.Forms.RadioButton
    Friend WithEvents otAllinone As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Each Boolean field below starts False and each numeric field starts at zero, so a check made
    ''' before the code assigns one reads that default.
    ''' </summary>
    Dim bStarted As Boolean
    ''' <summary>
    ''' Long is 64-bit in Visual Basic .NET, wider than the 32-bit Integer used for the other
    ''' numeric fields here.
    ''' </summary>
    Dim lUDListrec As Long
    ''' <summary>
    ''' Starts at 0, which is neither value its comment lists, so code that reads it before
    ''' assignment matches neither case.
    ''' </summary>
    Dim iPurpose As Integer         '1=list, 2 = analysis
    Dim cpdactive As Boolean
    ''' <summary>
    ''' Holds no array until a ReDim runs, so indexing it or calling UBound on it before then throws
    ''' instead of returning zero.
    ''' </summary>
    Dim sTotals() As Single
    Dim bTotals As Boolean
    ''' <summary>
    ''' Starts as Nothing until assigned, so any member call on it before assignment throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim sExportfilename As String
    Dim iFexport As Integer
    Dim sHeadmessage As String
    Dim bSetting As Boolean

    Dim iDocrow As Integer
    Dim bLoading As Boolean
    Dim lDocrec As Long
    ''' <summary>
    ''' Starts at 0, the first value its comment lists, so an unassigned field cannot be told apart
    ''' from that case.
    ''' </summary>
    Dim iType As Integer        '0 = Standard analysis, 1 = Offered analysis 2 = Chosen analysis 3 = prefences 4 = subjects 5=courses
    Dim sf As Single
    Dim hf As Single

    Dim sDocument As String
    ''' <summary>
    ''' Also starts at 0, the value its comment names, so that behaviour is what applies until the
    ''' code sets something else.
    ''' </summary>
    Dim iFormat As Integer      '0 = omit analysis etc..
    Dim bDocstarted As Boolean

    ''' <summary>
    ''' Like the totals array, it is Nothing until a ReDim sizes it, so it must be sized before any
    ''' element is read or written.
    ''' </summary>
    Dim sStandards() As String  'Standards to be printed for each student
    ''' <summary>
    ''' This field and the three after it start as Nothing until code assigns them, so a member call
    ''' on any of them before then throws.
    ''' </summary>
    Dim sNumeracy1 As String    'First numeracy standard offered
    Dim sNumeracy2 As String    'Second numeracy standard offered
    Dim sLiteracy1 As String    'First literacy standard offered
    Dim sLiteracy2 As String  'Second literacy standard offered

End Class
