' Stands in for ComponentOne's C1PrintDocument (C1.C1PrintDocument.C1PrintDocument): keeps what the
' program renders, lays it out on pages (hundredths of an inch), prints the pages and exports a PDF.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Globalization

Namespace C1.C1PrintDocument

    ' Page setup as the program reads and sets it (Mono's own PageSettings needs an installed printer).
    Public Class DocPageSettings
        Public Property Landscape As Boolean
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PaperSize As New PaperSize("A4", 827, 1169)

        Public ReadOnly Property PrintableArea As RectangleF
            Get
                If Landscape Then Return New RectangleF(0, 0, PaperSize.Height, PaperSize.Width)
                Return New RectangleF(0, 0, PaperSize.Width, PaperSize.Height)
            End Get
        End Property
    End Class

    Public Class C1PrintDocument
        Inherits Component

        Public Event NewPageStarted(ByVal sender As C1PrintDocument, ByVal e As NewPageStartedEventArgs)
        Friend Event Changed As EventHandler

        Private Shared ReadOnly DefaultFont As New Font("Arial", 10)
        Private Shared ReadOnly Measurer As Graphics = MakeMeasurer()
        Private Shared ReadOnly WorldFonts As New Dictionary(Of Font, Font)
        Private ReadOnly mPrinter As New DocPrinter(Me)
        Private mPage As DocPage
        Private mY As Single
        Private mInEvent As Boolean
        Private mSettings As String = ""

        Public Property ColumnSpacingStr As String = ""
        Public ReadOnly Property ColumnSpacingUnit As New Unit
        Public Property DefaultUnit As UnitTypeEnum = UnitTypeEnum.Inch
        Public Property DocumentName As String = ""
        Public ReadOnly Property PageSettings As New DocPageSettings
        Public ReadOnly Property PageHeader As New DocumentElementWithRO
        Public ReadOnly Property PageFooter As New DocumentElementWithRO
        Public ReadOnly Property LastRenderedInfo As New RenderedInfo
        Public ReadOnly Property IsGenerating As Boolean
        ' The laid-out pages, in order.
        Public ReadOnly Property Pages As New List(Of DocPage)

        ' The printing document that Print sends the pages through; its PrintPage is raised once a page.
        Public ReadOnly Property PrintDocument As PrintDocument
            Get
                Return mPrinter
            End Get
        End Property

        ' "landscape:False;margins:100,100,100,100;papersize:827,1169,..." as the designers store it.
        Public Property C1DPageSettings As String
            Get
                Return mSettings
            End Get
            Set(ByVal value As String)
                mSettings = value
                For Each part In value.Split(";"c)
                    Dim kv = part.Split(":"c), v = If(kv.Length > 1, kv(1).Split(","c), {""})
                    Select Case kv(0)
                        Case "landscape" : PageSettings.Landscape = (v(0) = "True")
                        Case "margins" : PageSettings.Margins = New Margins(CInt(v(0)), CInt(v(1)), CInt(v(2)), CInt(v(3)))
                        Case "papersize" : PageSettings.PaperSize = New PaperSize("Custom", CInt(v(0)), CInt(v(1)))
                    End Select
                Next
            End Set
        End Property

        ' Height left for block content on the current page.
        Public ReadOnly Property AvailableBlockFlowHeight As Single
            Get
                EnsurePage()
                Return mPage.Body.Height - mY
            End Get
        End Property

        Public Sub StartDoc()
            Pages.Clear()
            mPage = Nothing
            _IsGenerating = True
            OpenPage()
        End Sub

        Public Sub EndDoc()
            ClosePage()
            _IsGenerating = False
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub KillDoc()
            Pages.Clear()
            mPage = Nothing
            _IsGenerating = False
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub NewPage()
            ClosePage()
            OpenPage()
        End Sub

        Public Sub RenderBlockText(ByVal text As String)
            AddText(text, DefaultFont, Color.Black)
        End Sub

        ''' <summary>
        ''' In this stub inline text is laid out like block text: each call starts on a new line at
        ''' the left edge of the body. The library's RenderInlineText instead continues on the
        ''' current line after earlier inline text.
        ''' </summary>
        Public Sub RenderInlineText(ByVal text As String)
            AddText(text, DefaultFont, Color.Black)
        End Sub

        Public Sub RenderInlineText(ByVal text As String, ByVal font As Font, ByVal color As Color)
            AddText(text, font, color)
        End Sub

        ''' <summary>
        ''' Only the plain text of the RTF is kept here, drawn in the fixed default font in black,
        ''' so bold, colours, sizes and paragraph formatting in the source are lost. The library
        ''' renders the rich text with its formatting.
        ''' </summary>
        Public Sub RenderBlockRichText(ByVal rtf As String)
            Using rtb As New RichTextBox
                rtb.Rtf = rtf
                AddText(rtb.Text, DefaultFont, Color.Black)
            End Using
        End Sub

        ' Renders a grid (anything with Rows, Cols, Cell(r, c).Text and Column(c).Width) as a table.
        Public Sub RenderBlockControlSmart(ByVal ctl As Control)
            Dim g As Object = ctl, t As New RenderTable(Me), n As Integer = 0
            For c = 0 To g.Cols - 1
                If g.Column(c).Width > 0 Then
                    t.Columns.AddSome(1)
                    t.Columns(n).WidthStr = (CSng(g.Column(c).Width) / 96).ToString(CultureInfo.InvariantCulture) & "in"
                    For r = 0 To g.Rows - 1
                        t.Body.Cell(r, n).RenderText.Text = "" & g.Cell(r, c).Text
                    Next
                    n += 1
                End If
            Next
            RenderBlock(t)
        End Sub

        ' Positions are in hundredths of an inch from the top left of the page body.
        Public Sub RenderDirectImage(ByVal x As Single, ByVal y As Single, ByVal img As Image, ByVal w As Single, ByVal h As Single, ByVal style As C1DocStyle)
            If img Is Nothing Then Return
            EnsurePage()
            mPage.Items.Add(New PageItem With {.Bounds = New RectangleF(mPage.Body.X + x, mPage.Body.Y + y, w, h), .Image = New Bitmap(img)})
            LastRenderedInfo.RenderedArea = New RectangleF(x, y, w, h)
        End Sub

        Public Sub RenderDirectRectangle(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal style As C1DocStyle)
            EnsurePage()
            mPage.Items.Add(New PageItem With {.Bounds = New RectangleF(mPage.Body.X + x1, mPage.Body.Y + y1, x2 - x1, y2 - y1),
                            .BackColor = style.BackColor, .BorderPt = CSng(style.ShapeLine.WidthPt)})
            LastRenderedInfo.RenderedArea = RectangleF.FromLTRB(x1, y1, x2, y2)
        End Sub

        Public Sub RenderBlock(ByVal t As RenderTable)
            Const PadX As Single = 4, PadY As Single = 2
            EnsurePage()
            Dim nc = t.Columns.Count, nr = t.Body.Rows.Count
            If nc = 0 OrElse nr = 0 Then Return
            Dim w(nc - 1) As Single, x(nc) As Single, free = mPage.Body.Width, nAuto = 0
            For c = 0 To nc - 1
                w(c) = ParseLength(t.Columns(c).WidthStr)
                If w(c) > 0 Then free -= w(c) Else nAuto += 1
            Next
            For c = 0 To nc - 1
                If w(c) <= 0 Then w(c) = Math.Max(free / nAuto, 20)
                x(c + 1) = x(c) + w(c)
            Next
            ' Cell contents, row heights and row spans (spanEnd = last row of a cell, -1 where covered).
            Dim h(nr - 1) As Single, items(nr - 1, nc - 1) As PageItem, spanEnd(nr - 1, nc - 1) As Integer, need(nr - 1, nc - 1) As Single
            For r = 0 To nr - 1
                h(r) = ParseLength(t.Body.Rows(r).HeightStr)
                For c = 0 To nc - 1
                    If spanEnd(r, c) < 0 Then Continue For
                    Dim cell = t.Body.Cell(r, c)
                    Dim st = C1DocStyle.Merge(cell.Style, cell.RenderText.Style, t.Columns(c).StyleTableCell, t.Body.StyleTableCell, t.StyleTableCell)
                    Dim f = Fix(If(st.Font, DefaultFont)), lh = LineHeight(f)
                    Dim lines = Wrap(cell.RenderText.Text, f, w(c) - 2 * PadX)
                    items(r, c) = New PageItem With {.Lines = lines.ToArray, .Font = f, .LineHeight = lh, .Pad = PadX, .BackColor = st.BackColor,
                                                     .BorderPt = 0.5, .Align = st.TextAlignHorz, .VAlign = st.TextAlignVert}
                    need(r, c) = Math.Max(lines.Count, 1) * lh + 2 * PadY
                    ' Only the row span of a cell is read in this stub, and no column span is
                    ' applied. A cell meant to cover several columns stays in its own column,
                    ' whereas the library's RenderTable merges cells across columns as well as
                    ' rows.
                    spanEnd(r, c) = Math.Min(r + Math.Max(cell.SpanRows, 1), nr) - 1
                    For k = r + 1 To spanEnd(r, c)
                        spanEnd(k, c) = -1
                    Next
                    If spanEnd(r, c) = r Then h(r) = Math.Max(h(r), need(r, c))
                Next
            Next
            For r = 0 To nr - 1
                For c = 0 To nc - 1
                    If spanEnd(r, c) > r Then
                        Dim sum = SumOf(h, r, spanEnd(r, c))
                        If sum < need(r, c) Then h(spanEnd(r, c)) += need(r, c) - sum
                    End If
                Next
            Next
            ' Rows go onto the page in groups that no row span crosses.
            Dim r0 = 0, top0 As Single = 0, page As DocPage = Nothing
            While r0 < nr
                Dim r1 = r0
                For r = r0 To nr - 1
                    If r > r1 Then Exit For
                    For c = 0 To nc - 1
                        r1 = Math.Max(r1, spanEnd(r, c))
                    Next
                Next
                Dim y = Place(SumOf(h, r0, r1))
                If page IsNot mPage Then page = mPage : top0 = y
                For r = r0 To r1
                    For c = 0 To nc - 1
                        If items(r, c) Is Nothing Then Continue For
                        items(r, c).Bounds = New RectangleF(mPage.Body.X + x(c), mPage.Body.Y + y, w(c), SumOf(h, r, spanEnd(r, c)))
                        mPage.Items.Add(items(r, c))
                    Next
                    y += h(r)
                Next
                r0 = r1 + 1
            End While
            LastRenderedInfo.RenderedArea = New RectangleF(0, top0, x(nc), mY - top0)
        End Sub

        Public Sub Print(ByVal showDialog As Boolean)
            If Pages.Count = 0 Then Return
            If PrinterSettings.InstalledPrinters.Count = 0 Then
                mPrinter.PrintWithoutPrinter()
                Console.Error.WriteLine("No printer is installed: the document was not printed.")
                Return
            End If
            If showDialog Then
                Using dlg As New PrintDialog With {.Document = mPrinter, .UseEXDialog = True}
                    If dlg.ShowDialog() <> DialogResult.OK Then Return
                End Using
            End If
            Try
                mPrinter.Print()
            Catch ex As Exception
                MsgBox("Printing failed: " & ex.Message)
            End Try
        End Sub

        ' Writes the laid-out pages through PDFsharp, in hundredths of an inch as DrawPage does.
        Public Sub ExportToPDF(ByVal fileName As String, ByVal b1 As Boolean, ByVal b2 As Boolean)
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New DejaVuFonts
            Using pdf As New PdfSharp.Pdf.PdfDocument
                For Each p In Pages
                    Dim pg = pdf.AddPage
                    pg.Width = PdfSharp.Drawing.XUnit.FromPoint(p.Width * 0.72)
                    pg.Height = PdfSharp.Drawing.XUnit.FromPoint(p.Height * 0.72)
                    Using g = PdfSharp.Drawing.XGraphics.FromPdfPage(pg)
                        g.ScaleTransform(0.72)
                        For Each it In p.Items
                            Dim b = it.Bounds
                            If Not it.BackColor.IsEmpty Then g.DrawRectangle(New PdfSharp.Drawing.XSolidBrush(PdfSharp.Drawing.XColor.FromArgb(it.BackColor.ToArgb)), b.X, b.Y, b.Width, b.Height)
                            If it.Image IsNot Nothing Then
                                Using ms As New IO.MemoryStream
                                    it.Image.Save(ms, Imaging.ImageFormat.Png)
                                    ms.Position = 0
                                    g.DrawImage(PdfSharp.Drawing.XImage.FromStream(ms), b.X, b.Y, b.Width, b.Height)
                                End Using
                            End If
                            If it.Lines.Length > 0 Then
                                Dim y = TextTop(it), br = New PdfSharp.Drawing.XSolidBrush(PdfSharp.Drawing.XColor.FromArgb(it.ForeColor.ToArgb))
                                Dim f As New PdfSharp.Drawing.XFont(it.Font.FontFamily.Name, it.Font.Size, CType(it.Font.Style, PdfSharp.Drawing.XFontStyleEx))
                                Dim fmt = If(it.Align = AlignHorzEnum.Center, PdfSharp.Drawing.XStringFormats.TopCenter, If(it.Align = AlignHorzEnum.Right, PdfSharp.Drawing.XStringFormats.TopRight, PdfSharp.Drawing.XStringFormats.TopLeft))
                                For Each line In it.Lines
                                    g.DrawString(line, f, br, New PdfSharp.Drawing.XRect(b.X + it.Pad, y, b.Width - 2 * it.Pad, it.LineHeight), fmt)
                                    y += it.LineHeight
                                Next
                            End If
                            If it.BorderPt > 0 Then g.DrawRectangle(New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColors.Black, it.BorderPt / 0.72), b.X, b.Y, b.Width, b.Height)
                        Next
                    End Using
                Next
                pdf.Save(fileName)
            End Using
        End Sub

        ' PDFsharp finds no fonts on Linux by itself: every family is drawn in DejaVu (fonts-dejavu-core).
        Private Class DejaVuFonts
            Implements PdfSharp.Fonts.IFontResolver

            Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
                Dim face = If(familyName.Contains("Times") OrElse familyName.Contains("Roman"), "DejaVuSerif", "DejaVuSans")
                Return New PdfSharp.Fonts.FontResolverInfo(face & If(bold, "-Bold", ""), False, italic)
            End Function

            Public Function GetFont(ByVal faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
                Return IO.File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf")
            End Function
        End Class

        ' Draws a page on g, whose world units must be hundredths of an inch with the page's top left at 0, 0.
        Friend Sub DrawPage(ByVal g As Graphics, ByVal p As DocPage)
            For Each it In p.Items
                Dim b = it.Bounds
                If Not it.BackColor.IsEmpty Then
                    Using br As New SolidBrush(it.BackColor)
                        g.FillRectangle(br, b)
                    End Using
                End If
                If it.Image IsNot Nothing Then g.DrawImage(it.Image, b)
                Dim y = TextTop(it)
                Using br As New SolidBrush(it.ForeColor), sf = MakeFormat(it.Align)
                    For Each line In it.Lines
                        g.DrawString(line, it.Font, br, New RectangleF(b.X + it.Pad, y, b.Width - 2 * it.Pad, it.LineHeight * 2), sf)
                        y += it.LineHeight
                    Next
                End Using
                If it.BorderPt > 0 Then
                    Using pen As New Pen(Color.Black, it.BorderPt * 100 / 72)
                        g.DrawRectangle(pen, b.X, b.Y, b.Width, b.Height)
                    End Using
                End If
            Next
        End Sub

        Friend Shared Function TextTop(ByVal it As PageItem) As Single
            Dim th = it.Lines.Length * it.LineHeight, b = it.Bounds
            Select Case it.VAlign
                Case AlignVertEnum.Center : Return b.Y + (b.Height - th) / 2
                Case AlignVertEnum.Bottom : Return b.Bottom - th - 2
                Case Else : Return b.Y + If(it.Pad > 0, 2, 0)
            End Select
        End Function

        Friend Shared Function MakeFormat(ByVal a As AlignHorzEnum) As StringFormat
            Dim sf = CType(StringFormat.GenericTypographic.Clone, StringFormat)
            sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoWrap Or StringFormatFlags.NoClip
            sf.Alignment = If(a = AlignHorzEnum.Center, StringAlignment.Center, If(a = AlignHorzEnum.Right, StringAlignment.Far, StringAlignment.Near))
            Return sf
        End Function

        Friend Shared Function Measure(ByVal s As String, ByVal f As Font) As Single
            Using sf = MakeFormat(AlignHorzEnum.Left)
                SyncLock Measurer
                    Return Measurer.MeasureString(s, f, PointF.Empty, sf).Width
                End SyncLock
            End Using
        End Function

        Private Shared Function MakeMeasurer() As Graphics
            Dim g = Graphics.FromImage(New Bitmap(1, 1))
            g.PageUnit = GraphicsUnit.Pixel
            Return g
        End Function

        Private Shared Function LineHeight(ByVal f As Font) As Single
            SyncLock Measurer
                Return f.GetHeight(Measurer)
            End SyncLock
        End Function

        ' The font sized in world units (hundredths of an inch); pixel-sized fonts are taken at 96 pixels an inch.
        Private Shared Function Fix(ByVal f As Font) As Font
            Dim w As Font = Nothing
            SyncLock WorldFonts
                If Not WorldFonts.TryGetValue(f, w) Then
                    w = New Font(f.FontFamily, If(f.Unit = GraphicsUnit.Pixel, f.Size * 100 / 96, f.SizeInPoints * 100 / 72), f.Style, GraphicsUnit.World)
                    WorldFonts(f) = w
                End If
            End SyncLock
            Return w
        End Function

        Private Shared Function SumOf(ByVal h() As Single, ByVal a As Integer, ByVal b As Integer) As Single
            Dim s As Single = 0
            For i = a To b
                s += h(i)
            Next
            Return s
        End Function

        Private Shared Function Wrap(ByVal text As String, ByVal f As Font, ByVal width As Single) As List(Of String)
            Dim res As New List(Of String)
            For Each para In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbTab, "    ").Split(vbLf(0))
                If Measure(para, f) <= width Then res.Add(para) : Continue For
                Dim line = ""
                For Each word In para.Split(" "c)
                    Dim t = If(line = "", word, line & " " & word)
                    If line <> "" AndAlso Measure(t, f) > width Then
                        res.Add(line)
                        line = word
                    Else
                        line = t
                    End If
                Next
                res.Add(line)
            Next
            Return res
        End Function

        ' A length such as "4.0cm", "6mm", "0.5in" or a bare number in DefaultUnit; 0 when not given.
        Private Function ParseLength(ByVal s As String) As Single
            Dim m = System.Text.RegularExpressions.Regex.Match(s, "^\s*([0-9]*\.?[0-9]+)\s*(cm|mm|in|pt)?\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not m.Success Then Return 0
            Dim v = Double.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture)
            Select Case m.Groups(2).Value.ToLower
                Case "cm" : Return CSng(v * 100 / 2.54)
                Case "mm" : Return CSng(v * 100 / 25.4)
                Case "in" : Return CSng(v * 100)
                Case "pt" : Return CSng(v * 100 / 72)
                Case Else : Return ToHundredths(v)
            End Select
        End Function

        Private Function ToHundredths(ByVal v As Double) As Single
            Select Case DefaultUnit
                Case UnitTypeEnum.Cm : Return CSng(v * 100 / 2.54)
                Case UnitTypeEnum.Mm : Return CSng(v * 100 / 25.4)
                Case UnitTypeEnum.Point : Return CSng(v * 100 / 72)
                Case Else : Return CSng(v * 100)
            End Select
        End Function

        Private Sub AddText(ByVal text As String, ByVal font As Font, ByVal color As Color)
            EnsurePage()
            If text.EndsWith(vbCrLf) Then
                text = text.Substring(0, text.Length - 2)
            ElseIf text.EndsWith(vbCr) OrElse text.EndsWith(vbLf) Then
                text = text.Substring(0, text.Length - 1)
            End If
            font = Fix(font)
            Dim lh = LineHeight(font), top0 As Single = 0, page As DocPage = Nothing
            For Each line In Wrap(text, font, mPage.Body.Width)
                Dim y = Place(lh)
                If page IsNot mPage Then page = mPage : top0 = y
                mPage.Items.Add(New PageItem With {.Bounds = New RectangleF(mPage.Body.X, mPage.Body.Y + y, mPage.Body.Width, lh),
                                .Lines = {line}, .Font = font, .LineHeight = lh, .ForeColor = color})
            Next
            LastRenderedInfo.RenderedArea = New RectangleF(0, top0, mPage.Body.Width, mY - top0)
        End Sub

        ' Makes room for h on the current page, or starts a new one; returns the top (from the body's top).
        Private Function Place(ByVal h As Single) As Single
            EnsurePage()
            If mY > 0 AndAlso mY + h > mPage.Body.Height Then NewPage()
            Dim y = mY
            mY += h
            Return y
        End Function

        ' An empty page takes the page settings as they are now (e.g. a change of orientation after NewPage).
        Private Sub EnsurePage()
            If mPage Is Nothing Then OpenPage()
            If mPage.Items.Count > 0 OrElse mY > 0 Then Return
            Dim ps = PageSettings, w As Single = ps.PaperSize.Width, h As Single = ps.PaperSize.Height, m = ps.Margins
            If ps.Landscape Then
                Dim t = w : w = h : h = t
            End If
            Dim hh = ToHundredths(PageHeader.Height), fh = ToHundredths(PageFooter.Height)
            mPage.Landscape = ps.Landscape
            mPage.Width = w
            mPage.Height = h
            mPage.Body = New RectangleF(m.Left, m.Top + hh, w - m.Left - m.Right, h - m.Top - m.Bottom - hh - fh)
        End Sub

        Private Sub OpenPage()
            mPage = New DocPage
            Pages.Add(mPage)
            mY = 0
            EnsurePage()
            If mInEvent Then Return
            mInEvent = True
            Try
                RaiseEvent NewPageStarted(Me, New NewPageStartedEventArgs)
            Finally
                mInEvent = False
            End Try
        End Sub

        ' Adds the page header (first) and footer (last) to the page being left.
        Private Sub ClosePage()
            If mPage Is Nothing Then Return
            Dim b = mPage.Body, hh = ToHundredths(PageHeader.Height), fh = ToHundredths(PageFooter.Height)
            If hh > 0 Then mPage.Items.Insert(0, Band(PageHeader, New RectangleF(b.X, b.Y - hh, b.Width, hh)))
            If fh > 0 Then mPage.Items.Add(Band(PageFooter, New RectangleF(b.X, b.Bottom, b.Width, fh)))
            mPage = Nothing
        End Sub

        Private Function Band(ByVal e As DocumentElementWithRO, ByVal r As RectangleF) As PageItem
            Dim st = e.RenderText.Style, f = Fix(If(st.Font, DefaultFont))
            Return New PageItem With {.Bounds = r, .Lines = e.RenderText.Text.Replace(vbCrLf, vbLf).Split(vbLf(0)), .Font = f,
                                      .LineHeight = LineHeight(f), .Align = st.TextAlignHorz, .VAlign = st.TextAlignVert}
        End Function

        ' The System.Drawing.Printing document behind Print: it draws the pages one by one.
        Private Class DocPrinter
            Inherits PrintDocument
            Private ReadOnly mDoc As C1PrintDocument
            Private mIndex As Integer, mNoPrinter As Boolean

            Public Sub New(ByVal doc As C1PrintDocument)
                mDoc = doc
            End Sub

            Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
                mIndex = 0
                DocumentName = mDoc.DocumentName
                MyBase.OnBeginPrint(e)
            End Sub

            Protected Overrides Sub OnQueryPageSettings(ByVal e As QueryPageSettingsEventArgs)
                If mIndex < mDoc.Pages.Count Then e.PageSettings.Landscape = mDoc.Pages(mIndex).Landscape
                MyBase.OnQueryPageSettings(e)
            End Sub

            Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
                Dim g = e.Graphics, state = g.Save()
                g.PageUnit = GraphicsUnit.Display
                If mNoPrinter Then g.ScaleTransform(0.96!, 0.96!)
                mDoc.DrawPage(g, mDoc.Pages(mIndex))
                g.Restore(state)
                mIndex += 1
                e.HasMorePages = mIndex < mDoc.Pages.Count
                MyBase.OnPrintPage(e)
            End Sub

            ' With no printer installed, the pages are drawn on blank bitmaps as if printed.
            Friend Sub PrintWithoutPrinter()
                OnBeginPrint(New PrintEventArgs)
                mNoPrinter = True
                Dim more = True
                While more
                    Dim p = mDoc.Pages(mIndex), r As New Rectangle(0, 0, CInt(p.Width), CInt(p.Height))
                    Using bmp As New Bitmap(CInt(p.Width * 0.96), CInt(p.Height * 0.96)), g = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        Dim e As New PrintPageEventArgs(g, Rectangle.Round(p.Body), r, New PageSettings)
                        OnPrintPage(e)
                        more = e.HasMorePages
                    End Using
                End While
                mNoPrinter = False
                OnEndPrint(New PrintEventArgs)
            End Sub
        End Class
    End Class
End Namespace
