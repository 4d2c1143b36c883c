' Builds a print document from the rich text in the main form's editor. The text is split into
' segments, and each one becomes a page break, a special table or image, or a block of rich text.
' Special segments carry a marker such as Spec.table(107) whose number picks a renderer, and most
' renderers receive the bottom of the last rendered area as their top position. The logo and
' photograph routines both load an image file into the form's shared picture box and draw it with
' a fixed size at a computed position. Tick boxes are drawn as plain rectangles.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports C1.C1PrintDocument
Imports C1.Win.C1PrintPreview
Partial Module modFIPrints

    ''' <summary>
    ''' Has SplitandMerge break the editor's RTF into segments for lrec, lEmprec and lExrec, then
    ''' renders segments 1 to iRtfcount in order, so the printed order follows the segment order.
    ''' sNSID and sSms are passed only to the Gateway and Star tables.
    ''' </summary>
    Public Sub generate_document_main(ByRef cpd As C1.C1PrintDocument.C1PrintDocument,
                                    ByVal lrec As Long,
                                    ByVal lEmprec As Long,
                                    ByVal lExrec As Long,
                                    ByVal sNSID As String,
                                    ByVal sSms As String,
                                    ByVal sDocument As String,
                                    ByVal iWhich As System.Windows.Forms.Orientation)
        Dim i As Integer
        Dim w As Integer
        Dim ltoppos As Long
        Dim ch1 As String
        Dim s As String
        Dim h As Long

        ltoppos = cpd.PageSettings.Margins.Top
        ' The loop reads sRTFs and iRtfcount after SplitandMerge returns, so both are reset before
        ' the call. The string SplitandMerge returns is overwritten below before it is ever read.
        sRTFs = Nothing
        iRtfcount = 0
        s = SplitandMerge(frmFIMain.rtb1.Rtf, lrec, lEmprec, lExrec)
        For i = 1 To iRtfcount
            If (sRTFs(i) = "Page break") Then
                cpd.NewPage()
            ElseIf (sLeft(sRTFs(i), 10) = "Spec.table") Then
                Select Case (sRTFs(i))
                    Case ("Spec.table(92)")
                        ' Prints the current day as a two-digit day, an abbreviated month and a
                        ' four-digit year, followed by a line break.
                        cpd.RenderBlockText(Format(Today, "dd MMM yyyy") + vbNewLine)
                    Case ("Spec.table(95)")
                        ' Codes 95, 94 and 93 map to render_logo positions 0 (left), 1 (centre)
                        ' and 2 (right).
                        render_logo(cpd, 0)
                    Case ("Spec.table(94)")
                        render_logo(cpd, 1)
                    Case ("Spec.table(93)")
                        render_logo(cpd, 2)
                    Case ("Spec.table(96)")
                        ' Code 96 starts a new page and then switches the page settings to
                        ' portrait.
                        cpd.NewPage()
                        cpd.PageSettings.Landscape = False
                    Case ("Spec.table(97)")
                        ' The tick box sits near mid-page, level with the last rendered line. If
                        ' the bottom is 500, ltoppos is 478 and yTop is 482, so render_tickbox
                        ' draws from y 472 to 502, a 30-unit square starting at w.
                        w = cpd.PageSettings.PaperSize.Width / 2 - 80
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom - 22
                        render_tickbox(cpd, lrec, ltoppos + 4, w)
                    Case ("Spec.table(98)")
                        ' Right-hand tick box: with the bottom at 500, yTop is 484 and the square
                        ' spans y 474 to 504, starting 150 units left of the paper's right edge.
                        w = cpd.PageSettings.PaperSize.Width - 100
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_tickbox(cpd, lrec, ltoppos - 16, w - 50)

                    Case ("Spec.table(101)")
                        ' Each table below takes the bottom of the last rendered area as its top,
                        ' so it follows the text just above its marker.
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_Events_attended(cpd, lrec, ltoppos)
                    Case ("Spec.table(102)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_Star_courses(cpd, lrec, sSms, ltoppos)
                    Case ("Spec.table(103)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_Star_standards(cpd, lrec, sSms, ltoppos)
                    Case ("Spec.table(104)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_Gateway_placements(cpd, lrec, sNSID, ltoppos)
                    Case ("Spec.table(105)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_Gateway_standards(cpd, lrec, sNSID, ltoppos)
                    Case ("Spec.table(106)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_work_experience(cpd, lrec, ltoppos)

                    Case ("Spec.table(110)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_standards_summary(cpd, lrec, ltoppos, 0)
                    Case ("Spec.table(111)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_standards_summary(cpd, lrec, ltoppos, 1)
                    Case ("Spec.table(112)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_litnum_summary(cpd, lrec, ltoppos)
                    Case ("Spec.table(113)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_ncea_calculator(cpd, lrec, ltoppos)
                    Case ("Spec.table(107)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_photograph(cpd, lrec, ltoppos)
                    Case ("Spec.table(108)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_photograph(cpd, lrec, ltoppos, 1)
                    Case ("Spec.table(109)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_photograph(cpd, lrec, ltoppos, 2)
                    Case ("Spec.table(201)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        ' 201 is the personal qualities table in employer letters and Goals 14 in
                        ' student documents, which have no employer.
                        If lEmprec > 0 Then
                            render_personal_qualities(cpd, lrec, ltoppos)
                        Else
                            render_goals(cpd, lrec, ltoppos, 201)
                        End If
                    Case ("Spec.table(202)")
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_vocational(cpd, lrec, ltoppos)


                    Case ("Spec.table(307)"), ("Spec.table(137)"), ("Spec.table(146)"), ("Spec.table(155)"), ("Spec.table(164)"), ("Spec.table(173)"), ("Spec.table(182)"), ("Spec.table(191)"), ("Spec.table(200)")
                        ' The table number is the three digits before the closing bracket. For
                        ' "Spec.table(146)", sRight gives "146)", sLeft gives "146", and Val
                        ' passes 146. This assumes a three-digit code.
                        ch1 = sRight(sRTFs(i), 4)
                        ch1 = sLeft(ch1, 3)
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_achievements(cpd, lrec, ltoppos, Val(ch1))
                    Case ("Spec.table(308)"), ("Spec.table(138)"), ("Spec.table(147)"), ("Spec.table(156)"), ("Spec.table(165)"), ("Spec.table(174)"), ("Spec.table(183)"), ("Spec.table(192)"), ("Spec.table(201)")
                        ch1 = sRight(sRTFs(i), 4)
                        ch1 = sLeft(ch1, 3)
                        ltoppos = cpd.LastRenderedInfo.RenderedArea.Bottom
                        render_goals(cpd, lrec, ltoppos, Val(ch1))
                End Select
            Else

                ' The form's rich text box serves as an RTF-to-text converter. After this loop it
                ' holds the last text segment, not the user's original document.
                frmFIMain.rtb1.Rtf = sRTFs(i)
                s = frmFIMain.rtb1.Text
                ' Segments that are empty or only whitespace, such as a gap between two markers,
                ' are skipped so they add no blank block.
                If Trim(s) <> "" Then
                    h = cpd.AvailableBlockFlowHeight
                    Dim lDocstyle As New C1.C1PrintDocument.C1DocStyle(cpd)

                    Dim myLineDef3 As New C1.C1PrintDocument.LineDef
                    myLineDef3.WidthPt = 2 'Adjust appropriately
                    Dim rect3 As New C1.C1PrintDocument.UnitRectangle
                    Dim unit3 As New C1.C1PrintDocument.Unit
                    unit3 = "3mm"
                    rect3.LeftUnit = unit3
                    lDocstyle.Padding = rect3
                    cpd.RenderBlockRichText(sRTFs(i))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the logo file named in the "Doc logo" default near the top of the page at a fixed
    ''' size. iWhere 0 places it left, 1 centres it, and any other value places it right. It does
    ''' nothing when no file is set or the file is missing.
    ''' </summary>
    Public Sub render_logo(ByVal cpd As C1PrintDocument,
                            ByVal iWhere As Integer)
        Dim xpos As Integer
        Dim lwidth As Integer
        Dim lheight As Integer
        Dim ypos As Integer
        Dim aspectratio As Single
        Dim wsize As Integer
        Dim fname As String

        fname = get_default("Doc logo")
        If fname <> "" Then
            ' Dir returns an empty string when no file matches, so a stale path ends the call
            ' silently.
            If Dir(fname) = "" Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        wsize = Val(get_default("Logo width"))
        lheight = Val(get_default("Logo height"))

        ' Val returns 0 for a blank or non-numeric default, so the 170 by 140 size applies in
        ' those cases too.
        If wsize = 0 Then
            wsize = 170
        End If
        If lheight = 0 Then
            lheight = 140
        End If
        aspectratio = lheight / wsize   'get aspect ratio of image
        ' The logo is centred on y 60 when it fits. A height of 80 gives ypos 20, while the
        ' default 140 gives -10, which is clamped to 0.
        ypos = 60 - (lheight / 2)
        If ypos < 0 Then
            ypos = 0
        End If
        ' Loads the file into the form's picture box. render_photograph also uses this box, so
        ' each call replaces the previous image.
        frmFIMain.picLogo.Load(fname)

        'Work out the horizontal position of the logo
        If iWhere = 0 Then
            xpos = 0                        'left
        ElseIf iWhere = 1 Then
            lwidth = cpd.PageSettings.PaperSize.Width - cpd.PageSettings.Margins.Left - cpd.PageSettings.Margins.Right
            ' Centred within the area between the margins. For example, a content width of 650 and
            ' a logo width of 170 give xpos 240, and the right-hand case gives 650 - 170 - 20 =
            ' 460.
            xpos = (lwidth - wsize) / 2     'Centre
        Else
            lwidth = cpd.PageSettings.PaperSize.Width - cpd.PageSettings.Margins.Left - cpd.PageSettings.Margins.Right
            xpos = lwidth - wsize - 20     'Right
        End If
        Dim rend2 As RenderImage
        ' The RenderImage is built only for its style: the image is stretched to exactly wsize by
        ' lheight and anchored top-left.
        rend2 = New RenderImage(cpd)
        rend2.Style.ImageAlign.StretchHorz = True
        rend2.Style.ImageAlign.StretchVert = True
        rend2.Style.ImageAlign.AlignVert = ImageAlignVertEnum.Top
        rend2.Style.ImageAlign.AlignHorz = ImageAlignHorzEnum.Left
        cpd.RenderDirectImage(xpos, ypos, frmFIMain.picLogo.Image, wsize, lheight, rend2.Style)
    End Sub

    ''' <summary>
    ''' Draws the student's photograph, whose path is stored in field 144 of the student record, at
    ''' a fixed 100 by 160 size with its top at ytop. iWhere picks the horizontal position the same
    ''' way as in render_logo.
    ''' </summary>
    Public Sub render_photograph(ByVal cpd As C1PrintDocument,
                                    ByVal lrec As Long,
                                    ByVal ytop As Integer,
                                    Optional ByVal iWhere As Integer = 0)
        Dim xpos As Integer
        Dim lwidth As Integer
        Dim lheight As Integer
        Dim ypos As Integer
        Dim wsize As Integer
        Dim fname As String = ""
        Dim oStu As New WDABase
        fname = oStu.retrieve_student_data(lrec, 144)
        ' Only the path is needed from the record, so the data object is released before any file
        ' checks.
        oStu.Dispose()

        'Determine if there is a photograph to show
        If fname <> "" Then
            If Dir(fname) = "" Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        wsize = 100
        lheight = 160
        ypos = ytop
        frmFIMain.picLogo.Load(fname)

        'Work out the required horizontal position
        If iWhere = 0 Then
            xpos = 0                        'left
        ElseIf iWhere = 1 Then
            lwidth = cpd.PageSettings.PaperSize.Width - cpd.PageSettings.Margins.Left - cpd.PageSettings.Margins.Right
            xpos = (lwidth - wsize) / 2     'Centre
        Else
            lwidth = cpd.PageSettings.PaperSize.Width - cpd.PageSettings.Margins.Left - cpd.PageSettings.Margins.Right
            ' The right-hand photograph is inset 40 units from the content edge, where the logo is
            ' inset 20.
            xpos = lwidth - wsize - 40     'Right
        End If
        Dim rend2 As RenderImage
        rend2 = New RenderImage(cpd)
        rend2.Style.ImageAlign.StretchHorz = True
        rend2.Style.ImageAlign.StretchVert = True
        rend2.Style.ImageAlign.AlignVert = ImageAlignVertEnum.Top
        rend2.Style.ImageAlign.AlignHorz = ImageAlignHorzEnum.Left
        cpd.RenderDirectImage(xpos, ypos, frmFIMain.picLogo.Image, wsize, lheight, rend2.Style)
    End Sub
    ''' <summary>
    ''' lrec is not used. The box is a plain rectangle drawn with the module's lDocstyle3 style.
    ''' </summary>
    Private Sub render_tickbox(ByVal cpd As C1PrintDocument,
                            ByVal lrec As Long,
                            ByVal yTop As Integer,
                            ByVal xleft As Integer,
                            Optional ByVal iSize As Integer = 30)

        ' The square is raised 10 units above yTop. With the default size of 30 and a yTop of 482,
        ' it spans y 472 to 502 and x from xleft to xleft + 30.
        cpd.RenderDirectRectangle(xleft, yTop - 10, xleft + iSize, yTop + iSize - 10, lDocstyle3)

    End Sub
End Module
