' Builds printed student output with the C1 print document library. setup_printer resets a
' document, sets orientation, margins, millimetre units and zero header and footer height, then
' creates Arial pixel fonts and doc styles held in module-level fields. render_Events_attended
' reads one student's Events text from the database and renders a heading, a bold one-row header
' table and a body table with one row per "~"-terminated entry, splitting each entry on "|" into
' year, date, event and comment. The styles are shared module state that only setup_printer fills,
' so code that uses them needs that call first.
Option Strict Off
Option Explicit On
Imports System.Math
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview

Partial Module modFIPrints
    'Sizing Factors
    Private sf As Single 'scaling factor
    Private hf As Single
    Private widefactor As Single

    Private sFontname As String
    Private sFontsize As Single
    'set up generic fonts
    Private sfont1 As Font
    Private sfont2 As Font
    Private sfont3 As Font
    Private sfont4 As Font
    Private sfont5 As Font
    Private sfont6 As Font
    Private sfont7 As Font
    Private sfont8 As Font
    Private sfont10 As Font
    Private sfont11 As Font
    Private sfont12 As Font

    'Document style templates
    Private lDocstyle1 As C1DocStyle
    Private lDocstyle2 As C1DocStyle
    Private lDocstyle3 As C1DocStyle
    Private lDocstyle4 As C1DocStyle
    Private lDocstyle5 As C1DocStyle
    Private lDocstyle6 As C1DocStyle
    Private lDocstyle7 As C1DocStyle
    Private lDocstyle8 As C1DocStyle
    Private lDocstyle9 As C1DocStyle
    Private lDocstyle10 As C1DocStyle
    Private lDocstyle11 As C1DocStyle
    Private lDocstyle12 As C1DocStyle
    Private lBlocksolid As C1DocStyle
    Private lBlocksolid2 As C1DocStyle


    'messages
    Private sMessage As String
    ''' <summary>
    ''' Declared with upper bound 10, so it holds eleven elements, indexes 0 to 10.
    ''' </summary>
    Private sStandards(10) As String
    ''' <summary>
    ''' KillDoc clears whatever the document already held, so each call starts a fresh document;
    ''' iOrientation 0 gives portrait and any other value gives landscape.
    ''' </summary>
    Public Sub setup_printer(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal iOrientation As Integer)

        With cpd
            .KillDoc()
            If iOrientation = 0 Then
                .PageSettings.Landscape = False
            Else
                .PageSettings.Landscape = True
            End If
            .PageSettings.Margins.Left = 30
            .PageSettings.Margins.Right = 30
            .PageSettings.Margins.Top = 25
            .PageSettings.Margins.Bottom = 25

            .DefaultUnit = C1.C1PrintDocument.UnitTypeEnum.Mm
            ' Zero header and footer height lets body content use the whole area inside the
            ' margins.
            .PageHeader.Height = 0
            .PageFooter.Height = 0
        End With
        'headers
        sFontname = "Arial"
        sFontsize = 48
        ' GraphicsUnit.Pixel makes these sizes pixels rather than points.
        sfont1 = New Font(sFontname, sFontsize, FontStyle.Bold, GraphicsUnit.Pixel) 'big heading
        sFontsize = 32
        sfont2 = New Font(sFontname, sFontsize, FontStyle.Bold, GraphicsUnit.Pixel) 'main heading
        sFontsize = 20
        sfont3 = New Font(sFontname, sFontsize, FontStyle.Bold, GraphicsUnit.Pixel) 'subheading
        sfont4 = New Font(sFontname, sFontsize, FontStyle.Regular, GraphicsUnit.Pixel) 'main fieldname
        sFontsize = 14
        sfont5 = New Font(sFontname, sFontsize, FontStyle.Regular, GraphicsUnit.Pixel) 'normal text
        sfont6 = New Font(sFontname, sFontsize, FontStyle.Bold, GraphicsUnit.Pixel) 'Label
        sFontsize = 16
        sfont7 = New Font(sFontname, sFontsize, FontStyle.Bold, GraphicsUnit.Pixel) 'Standard
        sFontsize = 12
        sfont8 = New Font(sFontname, sFontsize, FontStyle.Regular, GraphicsUnit.Pixel) 'Label

        sFontsize = 8
        sfont10 = New Font(sFontname, sFontsize, FontStyle.Regular, GraphicsUnit.Pixel)
        sFontsize = 26
        sfont11 = New Font(sFontname, sFontsize, FontStyle.Bold, GraphicsUnit.Pixel) 'big module heading
        sfont12 = New Font(sFontname, sFontsize, FontStyle.Regular, GraphicsUnit.Pixel)


        lDocstyle1 = New C1DocStyle(cpd)
        lDocstyle1.Font = sfont1

        lDocstyle2 = New C1DocStyle(cpd)
        lDocstyle2.Font = sfont2


        lDocstyle3 = New C1DocStyle(cpd)
        lDocstyle3.Font = sfont3

        lDocstyle4 = New C1DocStyle(cpd)
        lDocstyle4.Font = sfont4

        lDocstyle5 = New C1DocStyle(cpd)
        lDocstyle5.Font = sfont5
        lDocstyle5.WordWrap = True


        lDocstyle6 = New C1DocStyle(cpd)
        lDocstyle6.Font = sfont6
        lDocstyle6.WordWrap = True


        lDocstyle7 = New C1DocStyle(cpd)
        lDocstyle7.Font = sfont7


        lDocstyle8 = New C1DocStyle(cpd)
        lDocstyle8.Font = sfont8

        ' Reuses the bold 14-pixel sfont6 with word wrap, but turns the text 90 degrees.
        lDocstyle9 = New C1DocStyle(cpd)
        lDocstyle9.Font = sfont6
        lDocstyle9.WordWrap = True
        lDocstyle9.TextAngle = 90

        lDocstyle10 = New C1DocStyle(cpd)
        lDocstyle10.Font = sfont10


        lDocstyle11 = New C1DocStyle(cpd)
        lDocstyle11.Font = sfont11


        lDocstyle12 = New C1DocStyle(cpd)
        lDocstyle12.Font = sfont12


        ' Both block styles use the 48-pixel heading font with a fill colour; lBlocksolid2 also
        ' sets a 2-point shape line width.
        lBlocksolid = New C1DocStyle(cpd)
        lBlocksolid.Font = sfont1
        lBlocksolid.BackColor = Color.Cornsilk

        lBlocksolid2 = New C1DocStyle(cpd)
        lBlocksolid2.Font = sfont1
        lBlocksolid2.BackColor = Color.Khaki
        lBlocksolid2.ShapeLine.WidthPt = 2


    End Sub

    Public Sub render_Events_attended(ByVal cpd As C1.C1PrintDocument.C1PrintDocument, ByVal lrec As Long, ByVal ypos As Integer)

        Dim oDT As DataTable
        Dim oWDA As WDABase
        Dim sSQL As String
        Dim sEvents As String = ""
        Dim i As Integer
        Dim iPos As Integer
        Dim sWork As String
        oWDA = New WDABase
        oWDA.OpenConnection()

        ' The numeric ID is appended as plain text, so the query matches a single student record.
        sSQL = "Select [Events] from [Students] where [ID] = " + lrec.ToString
        oWDA.SQL = sSQL

        oWDA.InitialiseCommand()
        oWDA.InitialiseDataAdapter()

        oDT = New DataTable
        oWDA.FillDataTable(oDT)
        ' With no matching row sEvents stays "", which later gives a body table with zero rows;
        ' the leading "" & turns the field value into a string.
        If oDT.Rows.Count > 0 Then
            sEvents = "" & oDT.Rows.Item(0).Item(0)
        End If

        ' The text is already held in sEvents, so the data objects are released before any
        ' rendering.
        oDT.Dispose()
        oWDA.Dispose()


        cpd.RenderBlockText("Events Attended" & vbCr & vbCr)

        'get the key events

        Dim table As New C1.C1PrintDocument.RenderTable(cpd)
        table.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Bold)
        table.Columns.AddSome(4)
        table.Body.Rows.AddSome(1)

        table.Columns(0).WidthStr = "1.5cm"
        table.Columns(1).WidthStr = "3.0cm"
        table.Columns(2).WidthStr = "5.5cm"
        table.Columns(3).WidthStr = "8.0cm"

        table.StyleTableCell.BackColor = Color.Goldenrod

        table.Body.Cell(0, 0).RenderText.Text = "Year"
        table.Body.Cell(0, 1).RenderText.Text = "Date"
        table.Body.Cell(0, 2).RenderText.Text = "Event"
        table.Body.Cell(0, 3).RenderText.Text = "Comment"

        cpd.RenderBlock(table)

        table.Dispose()

        Dim iRowcount As Integer
        iRowcount = 0

        ' Rows equal the count of "~" characters, so each entry must end with "~"; text after the
        ' last "~" is never rendered. Example: "2019|1 Mar|Fair|Good~2020|2 Apr|Show|Ok~" gives 2
        ' rows.
        For i = 1 To Len(sEvents) 'count number of occurences of separator
            If Mid(sEvents, i, 1) = "~" Then iRowcount = iRowcount + 1
        Next i


        table = New C1.C1PrintDocument.RenderTable(cpd)
        table.Body.StyleTableCell.Font = New Font("Tahoma", 10, FontStyle.Regular)
        table.Columns.AddSome(4)
        table.Body.Rows.AddSome(iRowcount)

        table.Columns(0).WidthStr = "1.5cm"
        table.Columns(1).WidthStr = "3.0cm"
        table.Columns(2).WidthStr = "5.5cm"
        table.Columns(3).WidthStr = "8.0cm"

        table.StyleTableCell.BackColor = Color.White

        'populate field
        For i = 1 To iRowcount

            ' Splits at the first "~": sWork gets the current entry and sEvents keeps the rest for
            ' the next pass, e.g. "a|b|c|d~rest" gives sWork "a|b|c|d" and sEvents "rest".
            iPos = InStr(sEvents, "~")
            sWork = sLeft(sEvents, iPos - 1)
            sEvents = sRight(sEvents, Len(sEvents) - iPos)
            'split string into event elements
            iPos = InStr(sWork, "|")
            If iPos > 0 Then
                table.Body.Cell(i - 1, 0).RenderText.Text = sLeft(sWork, iPos - 1)
                sWork = sRight(sWork, Len(sWork) - iPos)
                iPos = InStr(sWork, "|")
                If iPos > 0 Then
                    table.Body.Cell(i - 1, 1).RenderText.Text = sLeft(sWork, iPos - 1)
                    sWork = sRight(sWork, Len(sWork) - iPos)
                    iPos = InStr(sWork, "|")
                    If iPos > 0 Then
                        table.Body.Cell(i - 1, 2).RenderText.Text = sLeft(sWork, iPos - 1)
                        ' Everything after the third "|" goes to Comment, including any further
                        ' "|" characters.
                        table.Body.Cell(i - 1, 3).RenderText.Text = sRight(sWork, Len(sWork) - iPos)
                    End If
                End If
            End If
        Next i

        cpd.RenderBlock(table)

        table.Dispose()
        ' The trailing carriage return adds space after the table before any following content.
        cpd.RenderBlockText(vbCr)

    End Sub

End Module
