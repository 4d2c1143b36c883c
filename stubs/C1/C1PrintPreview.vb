' Stands in for ComponentOne's C1PrintPreview (C1.Win.C1PrintPreview): a control that shows a
' C1PrintDocument's pages, with the toolbar buttons the designers create.
Imports System.ComponentModel
Imports Doc = C1.C1PrintDocument.C1PrintDocument

Namespace C1.Win.C1PrintPreview

    ' The designers name the same actions in three ways; each name has the value of its action.
    Public Enum ToolBarButtonActionEnum
        None = 0
        _Unknown = 0
        FileOpen = 2
        FileSave = 3
        FilePrint = 4
        Print = 4
        PageSetup = 5
        Reflow = 6
        [Stop] = 7
        BackgroundBuildCancel = 7
        ShowNavigationBar = 8
        NavBar = 8
        MouseHand = 9
        HandTool = 9
        MouseZoom = 10
        ZoomInTool = 10
        MouseZoomOut = 11
        ZoomOutTool = 11
        MouseSelect = 12
        TextSelect = 12
        FindText = 13
        GoFirst = 14
        FirstPage = 14
        GoPrevious = 15
        PrevPage = 15
        GoNext = 16
        NextPage = 16
        GoLast = 17
        LastPage = 17
        HistoryPrevious = 18
        HistoryPrev = 18
        HistoryNext = 19
        ZoomOut = 20
        ZoomIn = 21
        ViewActualSize = 22
        ActualSize = 22
        ViewFullPage = 23
        FullPage = 23
        ViewPageWidth = 24
        PageWidth = 24
        ViewTwoPages = 25
        TwoPage = 25
        ViewFourPages = 26
        FourPage = 26
        Help = 28
        DocumentInfo = 29
        DocInfo = 29
    End Enum

    Public Class PreviewToolBarButton
        Inherits ToolBarButton
        Public Property Action As ToolBarButtonActionEnum
    End Class

    Public Class PreviewNavigationBar
        Inherits Panel
        Public ReadOnly Property OutlineView As New TreeView With {.Dock = DockStyle.Fill}
        Public ReadOnly Property ThumbnailsView As New ListView With {.Dock = DockStyle.Fill, .View = View.List, .MultiSelect = False}
        Public Shadows Property Padding As Point

        Public Sub New()
            Width = 160
            Dock = DockStyle.Left
            Controls.Add(ThumbnailsView)
            Controls.Add(OutlineView)
        End Sub
    End Class

    Public Class C1PrintPreview
        Inherits UserControl
        Implements ISupportInitialize

        Public ReadOnly Property ToolBar As New ToolBar With {.Appearance = ToolBarAppearance.Flat, .TextAlign = ToolBarTextAlign.Right, .ShowToolTips = True}
        Public ReadOnly Property NavigationBar As New PreviewNavigationBar
        Public ReadOnly Property Splitter As New Splitter With {.Dock = DockStyle.Left}
        Public ReadOnly Property StatusBar As New StatusBar
        Public Property C1DPageSettings As String
        Private ReadOnly mView As New PageView(Me)
        Private mDoc As Doc

        Public Sub New()
            Controls.AddRange(New Control() {mView, Splitter, NavigationBar, StatusBar, ToolBar})
            AddHandler ToolBar.ButtonClick, Sub(s, e) DoAction(CType(e.Button, PreviewToolBarButton).Action)
            AddHandler NavigationBar.VisibleChanged, Sub(s, e) Splitter.Visible = NavigationBar.Visible
            AddHandler NavigationBar.ThumbnailsView.SelectedIndexChanged, Sub(s, e)
                                                                              If NavigationBar.ThumbnailsView.SelectedIndices.Count > 0 Then GoTo1(NavigationBar.ThumbnailsView.SelectedIndices(0))
                                                                          End Sub
        End Sub

        Public ReadOnly Property C1PreviewNavigationBar As PreviewNavigationBar
            Get
                Return NavigationBar
            End Get
        End Property

        Public Property Document As Doc
            Get
                Return mDoc
            End Get
            Set(ByVal value As Doc)
                If mDoc IsNot Nothing Then RemoveHandler mDoc.Changed, AddressOf DocChanged
                mDoc = value
                If mDoc IsNot Nothing Then AddHandler mDoc.Changed, AddressOf DocChanged
                DocChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Without the designers' picture list, each button gets a small drawn picture for its action.
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If ToolBar.ImageList Is Nothing Then
                ToolBar.ImageList = New ImageList With {.ImageSize = New Size(16, 16)}
                For i = 0 To 29
                    ToolBar.ImageList.Images.Add(Glyph(CType(i, ToolBarButtonActionEnum)))
                Next
                For Each b In ToolBar.Buttons.OfType(Of PreviewToolBarButton)()
                    b.ImageIndex = b.Action
                Next
            End If
            MyBase.OnLoad(e)
            RefreshState()
        End Sub

        Private Shared Function Glyph(ByVal a As ToolBarButtonActionEnum) As Bitmap
            Dim bmp As New Bitmap(16, 16), txt = ";;O;;;S;R;X;N;;;;I;;|<;<;>;>|;<<;>>;;;1:1;;;;;;?;i".Split(";"c)(a)
            Using g = Graphics.FromImage(bmp), f As New Font("Arial", 6.5!, FontStyle.Bold)
                Select Case a
                    Case ToolBarButtonActionEnum.FileSave : g.FillRectangle(Brushes.SteelBlue, 2, 2, 12, 12) : g.FillRectangle(Brushes.White, 5, 2, 6, 5)
                    Case ToolBarButtonActionEnum.FilePrint : g.FillRectangle(Brushes.DimGray, 1, 6, 14, 6) : g.FillRectangle(Brushes.White, 4, 2, 8, 5) : g.DrawRectangle(Pens.Black, 4, 2, 8, 12)
                    Case ToolBarButtonActionEnum.MouseHand : g.FillEllipse(Brushes.Peru, 3, 6, 10, 9) : g.FillRectangle(Brushes.Peru, 4, 1, 2, 7) : g.FillRectangle(Brushes.Peru, 7, 0, 2, 7) : g.FillRectangle(Brushes.Peru, 10, 1, 2, 7)
                    Case ToolBarButtonActionEnum.MouseZoom, ToolBarButtonActionEnum.MouseZoomOut, ToolBarButtonActionEnum.ZoomIn, ToolBarButtonActionEnum.ZoomOut, ToolBarButtonActionEnum.FindText
                        g.DrawEllipse(Pens.Black, 1, 1, 10, 10) : g.DrawLine(New Pen(Color.Black, 2), 10, 10, 15, 15)
                        If a <> ToolBarButtonActionEnum.FindText Then g.DrawLine(Pens.Black, 3, 6, 9, 6)
                        If a = ToolBarButtonActionEnum.MouseZoom OrElse a = ToolBarButtonActionEnum.ZoomIn Then g.DrawLine(Pens.Black, 6, 3, 6, 9)
                    Case ToolBarButtonActionEnum.ViewFullPage, ToolBarButtonActionEnum.ViewPageWidth, ToolBarButtonActionEnum.PageSetup : g.FillRectangle(Brushes.White, 3, 1, 10, 14) : g.DrawRectangle(Pens.Black, 3, 1, 10, 14)
                    Case ToolBarButtonActionEnum.ViewTwoPages : g.DrawRectangle(Pens.Black, 1, 2, 6, 11) : g.DrawRectangle(Pens.Black, 9, 2, 6, 11)
                    Case ToolBarButtonActionEnum.ViewFourPages : g.DrawRectangle(Pens.Black, 1, 1, 6, 6) : g.DrawRectangle(Pens.Black, 9, 1, 6, 6) : g.DrawRectangle(Pens.Black, 1, 9, 6, 6) : g.DrawRectangle(Pens.Black, 9, 9, 6, 6)
                End Select
                If a = ToolBarButtonActionEnum.ViewPageWidth Then g.DrawLine(Pens.Black, 4, 8, 12, 8)
                Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    g.DrawString(txt, f, Brushes.Black, New RectangleF(-4, 0, 24, 16), sf)
                End Using
            End Using
            Return bmp
        End Function

        Private Sub DocChanged(ByVal sender As Object, ByVal e As EventArgs)
            mView.Doc = mDoc
            mView.StartPage = 0
            NavigationBar.ThumbnailsView.Items.Clear()
            For i = 1 To mView.PageCount
                NavigationBar.ThumbnailsView.Items.Add("Page " & i)
            Next
            RefreshState()
        End Sub

        Private Sub GoTo1(ByVal page As Integer)
            mView.StartPage = Math.Max(0, Math.Min(page, mView.PageCount - 1))
            RefreshState()
        End Sub

        Private Sub SetZoom(ByVal z As Single)
            mView.Zoom = Math.Max(0.1!, Math.Min(z, 8))
            mView.Fit = False
            RefreshState()
        End Sub

        Private Sub SetLayout(ByVal cols As Integer, ByVal rows As Integer)
            mView.Cols = cols
            mView.Rows = rows
            mView.Fit = True
            RefreshState()
        End Sub

        Friend Sub DoAction(ByVal a As ToolBarButtonActionEnum)
            ' FileOpen, PageSetup, Reflow, Stop, HistoryPrevious, HistoryNext and Help have no
            ' case here, and MouseSelect only records the tool, because PageView does nothing with
            ' it on a drag. Those buttons therefore do nothing in this stub, unlike the
            ' ComponentOne preview, whose toolbar buttons carry out their named actions.
            Select Case a
                Case ToolBarButtonActionEnum.FilePrint
                    If mDoc IsNot Nothing Then mDoc.Print(True)
                Case ToolBarButtonActionEnum.FileSave
                    If mDoc Is Nothing Then Return
                    Using dlg As New SaveFileDialog With {.Filter = "PDF|*.pdf", .DefaultExt = "pdf"}
                        If dlg.ShowDialog() = DialogResult.OK Then mDoc.ExportToPDF(dlg.FileName, False, False)
                    End Using
                Case ToolBarButtonActionEnum.DocInfo
                    If mDoc IsNot Nothing Then MsgBox(mDoc.DocumentName & vbCrLf & mView.PageCount & " page(s)", MsgBoxStyle.Information)
                Case ToolBarButtonActionEnum.ShowNavigationBar
                    NavigationBar.Visible = Not NavigationBar.Visible
                Case ToolBarButtonActionEnum.MouseHand, ToolBarButtonActionEnum.MouseZoom, ToolBarButtonActionEnum.MouseZoomOut, ToolBarButtonActionEnum.MouseSelect
                    mView.Tool = a
                Case ToolBarButtonActionEnum.FindText
                    Dim s = InputBox("Find text")
                    For i = mView.StartPage + 1 To mView.PageCount - 1
                        If s <> "" AndAlso mDoc.Pages(i).Text.IndexOf(s, StringComparison.CurrentCultureIgnoreCase) >= 0 Then GoTo1(i) : Exit For
                    Next
                Case ToolBarButtonActionEnum.GoFirst : GoTo1(0)
                Case ToolBarButtonActionEnum.GoPrevious : GoTo1(mView.StartPage - 1)
                Case ToolBarButtonActionEnum.GoNext : GoTo1(mView.StartPage + 1)
                Case ToolBarButtonActionEnum.GoLast : GoTo1(mView.PageCount - 1)
                Case ToolBarButtonActionEnum.ZoomIn : SetZoom(mView.Zoom * 1.25!)
                Case ToolBarButtonActionEnum.ZoomOut : SetZoom(mView.Zoom / 1.25!)
                Case ToolBarButtonActionEnum.ViewActualSize : SetLayout(1, 1) : SetZoom(1)
                Case ToolBarButtonActionEnum.ViewFullPage : SetLayout(1, 1)
                Case ToolBarButtonActionEnum.ViewPageWidth : SetLayout(1, 1) : SetZoom(mView.WidthZoom)
                Case ToolBarButtonActionEnum.ViewTwoPages : SetLayout(2, 1)
                Case ToolBarButtonActionEnum.ViewFourPages : SetLayout(2, 2)
            End Select
            RefreshState()
        End Sub

        Private Sub RefreshState()
            Dim n = mView.PageCount, p = mView.StartPage
            For Each b In ToolBar.Buttons.OfType(Of PreviewToolBarButton)()
                Select Case b.Action
                    Case ToolBarButtonActionEnum.GoFirst, ToolBarButtonActionEnum.GoPrevious : b.Enabled = p > 0
                    Case ToolBarButtonActionEnum.GoNext, ToolBarButtonActionEnum.GoLast : b.Enabled = p < n - 1
                    Case ToolBarButtonActionEnum.FilePrint, ToolBarButtonActionEnum.FileSave : b.Enabled = n > 0
                    Case ToolBarButtonActionEnum.MouseHand, ToolBarButtonActionEnum.MouseZoom, ToolBarButtonActionEnum.MouseZoomOut, ToolBarButtonActionEnum.MouseSelect
                        b.Pushed = b.Action = mView.Tool
                    Case ToolBarButtonActionEnum.ShowNavigationBar : b.Pushed = NavigationBar.Visible
                    Case ToolBarButtonActionEnum.ViewActualSize : b.Pushed = Not mView.Fit AndAlso mView.Zoom = 1
                    Case ToolBarButtonActionEnum.ViewFullPage : b.Pushed = mView.Fit AndAlso mView.Cols = 1 AndAlso mView.Rows = 1
                    Case ToolBarButtonActionEnum.ViewTwoPages : b.Pushed = mView.Fit AndAlso mView.Cols = 2 AndAlso mView.Rows = 1
                    Case ToolBarButtonActionEnum.ViewFourPages : b.Pushed = mView.Fit AndAlso mView.Rows = 2
                End Select
            Next
            StatusBar.Text = If(n = 0, "", "Page " & (p + 1) & " of " & n)
            mView.UpdateScroll()
            mView.Invalidate()
        End Sub

        ' Paints the pages: Cols x Rows of them from StartPage, fitted to the window or at Zoom (1 = actual size).
        Private Class PageView
            Inherits Panel
            Private Const Gap As Integer = 10
            Private ReadOnly mOwner As C1PrintPreview
            Private mDpi As Single = 96, mDrag As Point, mScroll As Point
            Friend Doc As Doc
            Friend StartPage As Integer, Cols As Integer = 1, Rows As Integer = 1
            Friend Zoom As Single = 1, Fit As Boolean = True
            Friend Tool As ToolBarButtonActionEnum = ToolBarButtonActionEnum.MouseHand

            Public Sub New(ByVal owner As C1PrintPreview)
                mOwner = owner
                Dock = DockStyle.Fill
                BackColor = Color.DimGray
                AutoScroll = True
                DoubleBuffered = True
                ResizeRedraw = True
            End Sub

            Friend ReadOnly Property PageCount As Integer
                Get
                    Return If(Doc Is Nothing, 0, Doc.Pages.Count)
                End Get
            End Property

            Private ReadOnly Property PageSize As SizeF
                Get
                    If PageCount = 0 Then Return New SizeF(827, 1169)
                    Dim p = Doc.Pages(Math.Min(StartPage, PageCount - 1))
                    Return New SizeF(p.Width, p.Height)
                End Get
            End Property

            ' Pixels for a hundredth of an inch.
            Private ReadOnly Property PxScale As Single
                Get
                    If Not Fit Then Return Zoom * mDpi / 100
                    Dim s = PageSize
                    Return Math.Max(0.01!, Math.Min(((ClientSize.Width - Gap) / Cols - Gap) / s.Width, ((ClientSize.Height - Gap) / Rows - Gap) / s.Height))
                End Get
            End Property

            Friend ReadOnly Property WidthZoom As Single
                Get
                    Return (ClientSize.Width - 3 * Gap) / PageSize.Width * 100 / mDpi
                End Get
            End Property

            Friend Sub UpdateScroll()
                If Fit Then Zoom = PxScale * 100 / mDpi
                Dim s = PageSize, k = PxScale
                AutoScrollMinSize = If(Fit, Size.Empty, New Size(CInt(Cols * (s.Width * k + Gap) + Gap), CInt(Rows * (s.Height * k + Gap) + Gap)))
            End Sub

            Protected Overrides Sub OnResize(ByVal e As EventArgs)
                MyBase.OnResize(e)
                If Fit Then UpdateScroll()
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                MyBase.OnPaint(e)
                Dim g = e.Graphics
                mDpi = g.DpiX
                g.PageUnit = GraphicsUnit.Pixel
                Dim k = PxScale, s = PageSize, cw = s.Width * k + Gap, ch = s.Height * k + Gap
                Dim ox = Math.Max(Gap, (ClientSize.Width - Cols * cw + Gap) / 2) + AutoScrollPosition.X
                Dim oy = Math.Max(Gap, (ClientSize.Height - Rows * ch + Gap) / 2) + AutoScrollPosition.Y
                For i = 0 To Cols * Rows - 1
                    Dim n = StartPage + i
                    If n >= PageCount Then Exit For
                    Dim p = Doc.Pages(n), x = ox + (i Mod Cols) * cw, y = oy + (i \ Cols) * ch
                    g.ResetTransform()
                    g.FillRectangle(Brushes.White, x, y, p.Width * k, p.Height * k)
                    g.DrawRectangle(Pens.Black, x, y, p.Width * k, p.Height * k)
                    g.TranslateTransform(x, y)
                    g.ScaleTransform(k, k)
                    g.SetClip(New RectangleF(0, 0, p.Width, p.Height))
                    Doc.DrawPage(g, p)
                    g.ResetClip()
                Next
            End Sub

            Protected Overrides Sub OnScroll(ByVal se As ScrollEventArgs)
                MyBase.OnScroll(se)
                Invalidate()
            End Sub

            Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
                If Fit Then mOwner.DoAction(If(e.Delta < 0, ToolBarButtonActionEnum.GoNext, ToolBarButtonActionEnum.GoPrevious)) Else MyBase.OnMouseWheel(e) : Invalidate()
            End Sub

            Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
                MyBase.OnMouseDown(e)
                mDrag = e.Location
                mScroll = New Point(-AutoScrollPosition.X, -AutoScrollPosition.Y)
                If Tool = ToolBarButtonActionEnum.MouseZoom Then mOwner.DoAction(ToolBarButtonActionEnum.ZoomIn)
                If Tool = ToolBarButtonActionEnum.MouseZoomOut Then mOwner.DoAction(ToolBarButtonActionEnum.ZoomOut)
            End Sub

            Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
                MyBase.OnMouseMove(e)
                If e.Button <> MouseButtons.Left OrElse Tool <> ToolBarButtonActionEnum.MouseHand Then Return
                AutoScrollPosition = New Point(mScroll.X - (e.X - mDrag.X), mScroll.Y - (e.Y - mDrag.Y))
                Invalidate()
            End Sub
        End Class
    End Class
End Namespace
