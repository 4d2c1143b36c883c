' Stand-in for the FlexCell grid control (FlexCell.Grid in FlexCell.dll): a drawn grid with fixed
' rows/columns, in-place editing, selection and scrolling, with the members the program calls.
Imports System.Linq

Namespace FlexCell
    Public Class Grid
        Inherits Control

        Public Class LeaveCellEventArgs
            Inherits EventArgs
            Public ReadOnly Property Row As Integer
            Public ReadOnly Property Col As Integer
            Public Sub New(ByVal r As Integer, ByVal c As Integer)
                Row = r : Col = c
            End Sub
        End Class

        Public Event LeaveCell(ByVal Sender As Object, ByVal e As LeaveCellEventArgs)
        Public Event Load As EventHandler

        Friend Shared ReadOnly Measure As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        Friend ReadOnly RowList As New List(Of Row)
        Friend ReadOnly ColList As New List(Of Column)
        Private fixR As Integer = 1, fixC As Integer = 1, topR As Integer = 1, leftC As Integer = 1
        Private actR As Integer = 1, actC As Integer = 1, selR As Integer = 1, selC As Integer = 1
        Private mRow As Integer = -1, mCol As Integer = -1, edR As Integer, edC As Integer
        Private ReadOnly vbar As New VScrollBar, hbar As New HScrollBar, editor As New TextBox
        Private ReadOnly combos As New Dictionary(Of Integer, ComboBox)
        Private editCombo As ComboBox, editing As Boolean, dragging As Boolean, showV As Boolean, showH As Boolean
        Private inScroll As Boolean, sortAsc As Boolean, dblHandlers As Integer, boldFont As Font
        Private extLast As Boolean, bStyle As BorderStyleEnum = BorderStyleEnum.FixedSingle, sBars As ScrollBarsEnum = ScrollBarsEnum.Both

        Public ReadOnly Property Images As New ImageCollection
        Public Property CheckedImage As Image
        Public Property UncheckedImage As Image
        Public Property AllowUserSort As Boolean
        Public Property AllowUserResizing As ResizeEnum
        Public Property AllowUserReorderColumn As Boolean
        Public Property FixedRowColStyle As FixedRowColStyleEnum
        Public Property AutoSizeMode As AutoSizeMode
        Public Property SelectionMode As SelectionModeEnum
        Public Property BackColorSel As Color = Color.FromArgb(200, 220, 245)
        Public Property DisplayFocusRect As Boolean = True

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.UserMouse, True)
            BackColor = Color.White
            vbar.Visible = False : hbar.Visible = False : editor.Visible = False
            editor.BorderStyle = System.Windows.Forms.BorderStyle.None
            Controls.AddRange(New Control() {vbar, hbar, editor})
            AddHandler vbar.ValueChanged, Sub() ScrollTo(vbar.Value, leftC)
            AddHandler hbar.ValueChanged, Sub() ScrollTo(topR, hbar.Value)
            AddHandler editor.KeyDown, AddressOf EditKeyDown
            AddHandler editor.Leave, Sub() EndEdit(True, False)
            Cols = 5 : Rows = 10
        End Sub

        ' Editing starts on a double-click only where no DoubleClick handler takes it.
        Public Shadows Custom Event DoubleClick As EventHandler
            AddHandler(ByVal value As EventHandler)
                AddHandler MyBase.DoubleClick, value : dblHandlers += 1
            End AddHandler
            RemoveHandler(ByVal value As EventHandler)
                RemoveHandler MyBase.DoubleClick, value : dblHandlers -= 1
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
            End RaiseEvent
        End Event

#Region "Structure"
        Public Property Rows As Integer
            Get
                Return RowList.Count
            End Get
            Set(ByVal value As Integer)
                EndEdit(True, True)
                value = Math.Max(0, value)
                If value < RowList.Count Then RowList.RemoveRange(value, RowList.Count - value)
                While RowList.Count < value
                    RowList.Add(New Row(Me, ColList.Count))
                End While
                Changed()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return ColList.Count
            End Get
            Set(ByVal value As Integer)
                EndEdit(True, True)
                value = Math.Max(0, value)
                If value < ColList.Count Then
                    Dim n = ColList.Count - value
                    ColList.RemoveRange(value, n)
                    For Each r In RowList
                        r.Cells.RemoveRange(value, n)
                    Next
                End If
                While ColList.Count < value
                    ColList.Add(New Column(Me))
                    For Each r In RowList
                        r.Cells.Add(New Cell(Me))
                    Next
                End While
                Changed()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return fixR
            End Get
            Set(ByVal value As Integer)
                fixR = Math.Max(0, value) : actR = Math.Max(actR, fixR) : selR = actR : Changed()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return fixC
            End Get
            Set(ByVal value As Integer)
                fixC = Math.Max(0, value) : actC = Math.Max(actC, fixC) : selC = actC : Changed()
            End Set
        End Property

        Public Function Cell(ByVal r As Integer, ByVal c As Integer) As Cell
            If r >= 0 AndAlso r < RowList.Count AndAlso c >= 0 AndAlso c < ColList.Count Then Return RowList(r).Cells(c)
            Return New Cell(Nothing)
        End Function

        Public Function Column(ByVal c As Integer) As Column
            If c >= 0 AndAlso c < ColList.Count Then Return ColList(c)
            Return New Column(Nothing)
        End Function

        Public Function Row(ByVal r As Integer) As Row
            If r >= 0 AndAlso r < RowList.Count Then Return RowList(r)
            Return New Row(Nothing, 0) With {.h = 0}
        End Function

        Public Function Range(ByVal firstRow As Integer, ByVal firstCol As Integer, ByVal lastRow As Integer, ByVal lastCol As Integer) As Range
            Return New Range(Me, firstRow, firstCol, lastRow, lastCol)
        End Function

        Public ReadOnly Property Selection As Range
            Get
                If SelectionMode = SelectionModeEnum.ByRow Then Return New Range(Me, actR, fixC, selR, ColList.Count - 1)
                Return New Range(Me, actR, actC, selR, selC)
            End Get
        End Property

        Public ReadOnly Property ActiveCell As ActiveCell
            Get
                Return New ActiveCell(actR, actC)
            End Get
        End Property

        Public Function ComboBox(ByVal col As Integer) As ComboBox
            Dim cb As ComboBox = Nothing
            If Not combos.TryGetValue(col, cb) Then
                cb = New ComboBox With {.Visible = False}
                AddHandler cb.SelectionChangeCommitted, Sub() EndEdit(True, True, cb.GetItemText(cb.SelectedItem))
                AddHandler cb.Leave, Sub() EndEdit(True, False)
                AddHandler cb.KeyDown, AddressOf EditKeyDown
                combos(col) = cb : Controls.Add(cb)
            End If
            Return cb
        End Function

        Public Sub RemoveItem(ByVal r As Integer)
            DeleteRows(r, r)
        End Sub

        Friend Sub DeleteRows(ByVal r1 As Integer, ByVal r2 As Integer)
            EndEdit(True, True)
            For r = Math.Min(r2, RowList.Count - 1) To Math.Max(r1, 0) Step -1
                RowList.RemoveAt(r)
            Next
            selR = actR : selC = actC : Changed()
        End Sub

        Friend Sub SortBy(ByVal c As Integer, ByVal desc As Boolean)
            EndEdit(True, True)
            Dim nf = Math.Min(fixR, RowList.Count)
            Dim key = Function(x As Row) x.Cells(c).txt
            ' Rows with no text at all (sized but never filled) stay at the end.
            Dim blank = RowList.Skip(nf).Where(Function(x) x.Cells.All(Function(k) k.txt = "")).ToList()
            Dim sorted = RowList.Skip(nf).Except(blank).OrderBy(Function(x) If(IsNumeric(key(x)), 0, 1)).ThenBy(Function(x) If(IsNumeric(key(x)), Val(key(x)), 0)).
                ThenBy(key, StringComparer.CurrentCultureIgnoreCase).ToList()
            If desc Then sorted.Reverse()
            sorted.AddRange(blank)
            RowList.RemoveRange(nf, RowList.Count - nf)
            RowList.AddRange(sorted)
            Invalidate()
        End Sub
#End Region

#Region "Appearance and scrolling"
        Public Shadows Property DefaultFont As Font
            Get
                Return Font
            End Get
            Set(ByVal value As Font)
                Font = value
            End Set
        End Property

        Public Property BorderStyle As BorderStyleEnum
            Get
                Return bStyle
            End Get
            Set(ByVal value As BorderStyleEnum)
                bStyle = value : Invalidate()
            End Set
        End Property

        Public Property ScrollBars As ScrollBarsEnum
            Get
                Return sBars
            End Get
            Set(ByVal value As ScrollBarsEnum)
                sBars = value : Changed()
            End Set
        End Property

        Public Property ExtendLastCol As Boolean
            Get
                Return extLast
            End Get
            Set(ByVal value As Boolean)
                extLast = value : Changed()
            End Set
        End Property

        Public Property TopRow As Integer
            Get
                Return topR
            End Get
            Set(ByVal value As Integer)
                topR = value : Changed()
            End Set
        End Property

        Public Property LeftCol As Integer
            Get
                Return leftC
            End Get
            Set(ByVal value As Integer)
                leftC = value : Changed()
            End Set
        End Property

        Public ReadOnly Property MouseRow As Integer
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property MouseCol As Integer
            Get
                Return mCol
            End Get
        End Property

        Friend Function CellFont(ByVal cl As Cell) As Font
            If Not cl.bold Then Return Font
            If boldFont Is Nothing Then boldFont = New Font(Font, FontStyle.Bold)
            Return boldFont
        End Function

        Friend Sub Changed()
            UpdateScroll() : Invalidate()
        End Sub

        Private Function Extent(ByVal rowsAxis As Boolean, ByVal i As Integer) As Integer
            Return If(rowsAxis, RowList(i).h, ColList(i).w)
        End Function

        Private Function Fixed(ByVal rowsAxis As Boolean) As Integer
            Return Math.Min(If(rowsAxis, fixR, fixC), If(rowsAxis, RowList.Count, ColList.Count))
        End Function

        Private ReadOnly Property CellArea As Rectangle
            Get
                Return New Rectangle(0, 0, ClientSize.Width - If(showV, vbar.Width, 0), ClientSize.Height - If(showH, hbar.Height, 0))
            End Get
        End Property

        ' The shown rows (or columns): {index, start, size}, fixed ones first, then from TopRow/LeftCol.
        Private Function Spans(ByVal rowsAxis As Boolean) As List(Of Integer())
            Dim n = If(rowsAxis, RowList.Count, ColList.Count), nf = Fixed(rowsAxis)
            Dim first = Math.Max(If(rowsAxis, topR, leftC), nf)
            Dim limit = If(rowsAxis, CellArea.Height, CellArea.Width)
            Dim lst As New List(Of Integer()), pos = 0
            For Each i In Enumerable.Range(0, nf).Concat(Enumerable.Range(first, Math.Max(0, n - first)))
                If pos >= limit Then Exit For
                Dim sz = Extent(rowsAxis, i)
                If sz > 0 Then lst.Add({i, pos, sz}) : pos += sz
            Next
            If Not rowsAxis AndAlso extLast AndAlso lst.Count > 0 AndAlso lst(lst.Count - 1)(0) = n - 1 AndAlso pos < limit Then lst(lst.Count - 1)(2) += limit - pos
            Return lst
        End Function

        ' The highest TopRow/LeftCol still needed to bring the last row/column into view.
        Private Function MaxFirst(ByVal rowsAxis As Boolean, ByVal avail As Integer) As Integer
            Dim n = If(rowsAxis, RowList.Count, ColList.Count), nf = Fixed(rowsAxis), t = n, acc = 0
            For i = 0 To nf - 1
                avail -= Extent(rowsAxis, i)
            Next
            Do While t - 1 >= nf AndAlso acc + Extent(rowsAxis, t - 1) <= avail
                t -= 1 : acc += Extent(rowsAxis, t)
            Loop
            Return Math.Max(nf, Math.Min(t, n - 1))
        End Function

        Private Sub UpdateScroll()
            If inScroll Then Return
            inScroll = True
            Dim w = ClientSize.Width, h = ClientSize.Height
            Dim bw = SystemInformation.VerticalScrollBarWidth, bh = SystemInformation.HorizontalScrollBarHeight
            Dim allowV = sBars = ScrollBarsEnum.Vertical OrElse sBars = ScrollBarsEnum.Both
            Dim allowH = sBars = ScrollBarsEnum.Horizontal OrElse sBars = ScrollBarsEnum.Both
            showV = allowV AndAlso MaxFirst(True, h) > Fixed(True)
            showH = allowH AndAlso MaxFirst(False, w - If(showV, bw, 0)) > Fixed(False)
            If showH AndAlso Not showV Then showV = allowV AndAlso MaxFirst(True, h - bh) > Fixed(True)
            Dim maxT = MaxFirst(True, h - If(showH, bh, 0)), maxL = MaxFirst(False, w - If(showV, bw, 0))
            topR = Math.Max(Fixed(True), Math.Min(topR, maxT))
            leftC = Math.Max(Fixed(False), Math.Min(leftC, maxL))
            SetBar(vbar, showV, Fixed(True), topR, maxT, RowList.Count)
            SetBar(hbar, showH, Fixed(False), leftC, maxL, ColList.Count)
            vbar.SetBounds(w - bw, 0, bw, Math.Max(0, h - If(showH, bh, 0)))
            hbar.SetBounds(0, h - bh, Math.Max(0, w - If(showV, bw, 0)), bh)
            inScroll = False
        End Sub

        Private Shared Sub SetBar(ByVal bar As ScrollBar, ByVal show As Boolean, ByVal min As Integer, ByVal value As Integer, ByVal max As Integer, ByVal n As Integer)
            bar.Visible = show
            If Not show Then Return
            bar.Minimum = 0 : bar.Maximum = n : bar.Minimum = min
            bar.LargeChange = Math.Max(1, n - max) : bar.SmallChange = 1
            bar.Maximum = max + bar.LargeChange - 1 : bar.Value = value
        End Sub

        Private Sub ScrollTo(ByVal r As Integer, ByVal c As Integer)
            If inScroll Then Return
            EndEdit(True, True)
            topR = r : leftC = c : Invalidate()
        End Sub

        Private Sub EnsureVisible(ByVal r As Integer, ByVal c As Integer)
            If r >= fixR Then
                If r < topR Then topR = r
                Do While topR < r AndAlso Not FullyShown(Spans(True), r, CellArea.Height)
                    topR += 1
                Loop
            End If
            If c >= fixC Then
                If c < leftC Then leftC = c
                Do While leftC < c AndAlso Not FullyShown(Spans(False), c, CellArea.Width)
                    leftC += 1
                Loop
            End If
            Changed()
        End Sub

        Private Shared Function FullyShown(ByVal s As List(Of Integer()), ByVal i As Integer, ByVal limit As Integer) As Boolean
            Return s.Any(Function(x) x(0) = i AndAlso x(1) + x(2) <= limit)
        End Function

        Private Function CellRect(ByVal r As Integer, ByVal c As Integer) As Rectangle
            Dim rs = Spans(True).FirstOrDefault(Function(x) x(0) = r), cs = Spans(False).FirstOrDefault(Function(x) x(0) = c)
            If rs Is Nothing OrElse cs Is Nothing Then Return Rectangle.Empty
            Return New Rectangle(cs(1), rs(1), cs(2), rs(2))
        End Function

        Private Sub HitTest(ByVal x As Integer, ByVal y As Integer)
            mRow = -1 : mCol = -1
            If Not CellArea.Contains(x, y) Then Return
            For Each s In Spans(True)
                If y >= s(1) AndAlso y < s(1) + s(2) Then mRow = s(0)
            Next
            For Each s In Spans(False)
                If x >= s(1) AndAlso x < s(1) + s(2) Then mCol = s(0)
            Next
        End Sub

        Private Function EffType(ByVal r As Integer, ByVal c As Integer) As CellTypeEnum
            Dim cl = RowList(r).Cells(c)
            Return If(cl.type.HasValue, cl.type.Value, ColList(c).type)
        End Function

        Private Function InSel(ByVal r As Integer, ByVal c As Integer) As Boolean
            If r < Math.Min(actR, selR) OrElse r > Math.Max(actR, selR) Then Return False
            Return SelectionMode = SelectionModeEnum.ByRow OrElse (c >= Math.Min(actC, selC) AndAlso c <= Math.Max(actC, selC))
        End Function

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Changed()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            boldFont = Nothing : Invalidate()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g = e.Graphics
            g.SetClip(CellArea)
            Dim rs = Spans(True), cs = Spans(False)
            For Each r In rs
                For Each c In cs
                    PaintCell(g, r(0), c(0), New Rectangle(c(1), r(1), c(2), r(2)))
                Next
            Next
            If DisplayFocusRect AndAlso Not editing AndAlso actR >= fixR AndAlso actC >= fixC AndAlso actR < Rows AndAlso actC < Cols Then
                Dim rc = CellRect(actR, actC)
                If Not rc.IsEmpty Then ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(rc, -1, -1))
            End If
            g.ResetClip()
            If bStyle = BorderStyleEnum.FixedSingle Then g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal rc As Rectangle)
            Dim cl = RowList(r).Cells(c), fx = r < fixR OrElse c < fixC
            Dim back = If(fx, SystemColors.Control, If(cl.back.IsEmpty, BackColor, cl.back))
            If Not fx AndAlso InSel(r, c) AndAlso (SelectionMode = SelectionModeEnum.ByRow OrElse r <> actR OrElse c <> actC) Then back = BackColorSel
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            Dim p = If(fx, SystemPens.ControlDark, Pens.Silver)
            g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            If Not fx AndAlso EffType(r, c) = CellTypeEnum.CheckBox Then
                Dim s = Math.Min(13, Math.Min(rc.Width, rc.Height) - 2)
                ControlPaint.DrawCheckBox(g, rc.X + (rc.Width - s) \ 2, rc.Y + (rc.Height - s) \ 2, s, s,
                                          If(IsChecked(cl.txt), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                Return
            End If
            Dim tr = Rectangle.Inflate(rc, -2, -1)
            Dim img = Images(cl.key)
            If img IsNot Nothing AndAlso tr.Width > 0 AndAlso tr.Height > 0 Then
                Dim sc = Math.Min(1.0, Math.Min(tr.Width / img.Width, tr.Height / img.Height))
                Dim iw = CInt(img.Width * sc), ih = CInt(img.Height * sc)
                g.DrawImage(img, tr.X, tr.Y + (tr.Height - ih) \ 2, iw, ih)
                tr.X += iw + 2 : tr.Width -= iw + 2
            End If
            If cl.txt = "" OrElse tr.Width <= 0 Then Return
            Dim a = CInt(ColList(c).align)
            Using sf As New StringFormat, br As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                sf.Alignment = If(a \ 4 = 2, StringAlignment.Center, If(a \ 4 = 3, StringAlignment.Far, StringAlignment.Near))
                sf.LineAlignment = If(a Mod 4 = 1, StringAlignment.Near, If(a Mod 4 = 3, StringAlignment.Far, StringAlignment.Center))
                If Not cl.wrap Then sf.FormatFlags = StringFormatFlags.NoWrap : sf.Trimming = StringTrimming.EllipsisCharacter
                g.DrawString(cl.txt, CellFont(cl), br, tr, sf)
            End Using
        End Sub

        Private Shared Function IsChecked(ByVal s As String) As Boolean
            Return s = "1" OrElse String.Equals(s, "True", StringComparison.OrdinalIgnoreCase)
        End Function
#End Region

#Region "Mouse, keys and editing"
        ' Moves the active cell, raising LeaveCell for the cell left.
        Private Sub SetActive(ByVal r As Integer, ByVal c As Integer)
            If r <> actR OrElse c <> actC Then
                Dim oldR = actR, oldC = actC
                actR = r : actC = c
                If oldR >= fixR AndAlso oldR < Rows AndAlso oldC >= fixC AndAlso oldC < Cols Then RaiseEvent LeaveCell(Me, New LeaveCellEventArgs(oldR, oldC))
            End If
            selR = actR : selC = actC
            EnsureVisible(actR, actC)
        End Sub

        Private Sub Toggle(ByVal r As Integer, ByVal c As Integer)
            Dim cl = RowList(r).Cells(c)
            cl.Text = If(IsChecked(cl.txt), "0", "1")
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            EndEdit(True, True)
            If Not Focused Then Focus()
            HitTest(e.X, e.Y)
            If e.Button = MouseButtons.Left AndAlso mRow >= 0 AndAlso mCol >= 0 Then
                If mRow < fixR Then
                    If AllowUserSort AndAlso mCol >= fixC AndAlso e.Clicks = 1 Then sortAsc = Not sortAsc : SortBy(mCol, Not sortAsc)
                ElseIf mCol >= fixC Then
                    If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                        selR = mRow : selC = mCol : Invalidate()
                    Else
                        SetActive(mRow, mCol)
                        If EffType(mRow, mCol) = CellTypeEnum.CheckBox AndAlso e.Clicks = 1 Then Toggle(mRow, mCol)
                    End If
                    dragging = True
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            HitTest(e.X, e.Y)
            If dragging AndAlso mRow >= fixR AndAlso mCol >= fixC AndAlso (mRow <> selR OrElse mCol <> selC) Then
                selR = mRow : selC = mCol : Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            dragging = False
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Left AndAlso mRow = actR AndAlso mCol = actC AndAlso actR >= fixR AndAlso actC >= fixC AndAlso
               actR < Rows AndAlso actC < Cols AndAlso Not IsDisposed AndAlso EffType(actR, actC) = CellTypeEnum.ComboBox Then BeginEdit(Nothing)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            If dblHandlers = 0 AndAlso Not IsDisposed AndAlso mRow = actR AndAlso mCol = actC Then BeginEdit(Nothing)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            EndEdit(True, True)
            topR -= Math.Sign(e.Delta) * 3 : Changed()
            MyBase.OnMouseWheel(e)
        End Sub

        ' Focus moving into the grid's own editor is no entry into the grid.
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            If Not editing Then MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            EndEdit(True, False)
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Select Case e.KeyCode
                Case Keys.Up : MoveBy(-1, 0)
                Case Keys.Down : MoveBy(1, 0)
                Case Keys.Left : MoveBy(0, -1)
                Case Keys.Right : MoveBy(0, 1)
                Case Keys.PageUp : MoveBy(-10, 0)
                Case Keys.PageDown : MoveBy(10, 0)
                Case Keys.F2 : BeginEdit(Nothing)
                Case Keys.Space
                    If actR >= fixR AndAlso actR < Rows AndAlso actC >= fixC AndAlso actC < Cols AndAlso EffType(actR, actC) = CellTypeEnum.CheckBox Then Toggle(actR, actC)
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> " "c Then BeginEdit(e.KeyChar.ToString) : e.Handled = True
        End Sub

        ' Steps the active cell, passing over hidden rows and columns.
        Private Sub MoveBy(ByVal dr As Integer, ByVal dc As Integer)
            Dim r = Math.Max(actR, fixR), c = Math.Max(actC, fixC), n = Math.Max(Math.Abs(dr), Math.Abs(dc))
            For k = 1 To n
                Dim r2 = r + Math.Sign(dr), c2 = c + Math.Sign(dc)
                Do While r2 >= fixR AndAlso r2 < Rows AndAlso RowList(r2).h = 0
                    r2 += Math.Sign(dr)
                Loop
                Do While c2 >= fixC AndAlso c2 < Cols AndAlso ColList(c2).w = 0
                    c2 += Math.Sign(dc)
                Loop
                If r2 < fixR OrElse r2 >= Rows OrElse c2 < fixC OrElse c2 >= Cols Then Exit For
                r = r2 : c = c2
            Next
            If r < Rows AndAlso c < Cols Then SetActive(r, c)
        End Sub

        Private Sub BeginEdit(ByVal init As String)
            If editing OrElse Not Enabled OrElse actR < fixR OrElse actC < fixC OrElse actR >= Rows OrElse actC >= Cols Then Return
            Dim t = EffType(actR, actC)
            If t = CellTypeEnum.CheckBox Then Return
            EnsureVisible(actR, actC)
            Dim rc = CellRect(actR, actC)
            If rc.IsEmpty Then Return
            Dim cl = RowList(actR).Cells(actC)
            editing = True : edR = actR : edC = actC
            If t = CellTypeEnum.ComboBox Then
                editCombo = ComboBox(actC)
                editCombo.Bounds = rc : editCombo.Text = If(init, cl.txt)
                editCombo.Visible = True : editCombo.Focus()
                If init Is Nothing Then editCombo.DroppedDown = True Else editCombo.SelectionStart = editCombo.Text.Length
            Else
                editCombo = Nothing
                editor.Font = CellFont(cl)
                editor.MaxLength = If(ColList(actC).MaxLength > 0, ColList(actC).MaxLength, 32767)
                editor.Bounds = New Rectangle(rc.X + 2, rc.Y + 2, rc.Width - 4, rc.Height - 4)
                editor.Text = If(init, cl.txt) : editor.Visible = True : editor.Focus()
                editor.SelectionStart = editor.Text.Length
            End If
            Invalidate()
        End Sub

        Private Sub EndEdit(ByVal commit As Boolean, ByVal refocus As Boolean, Optional ByVal text As String = Nothing)
            If Not editing Then Return
            editing = False
            Dim ctl As Control = editor
            If editCombo IsNot Nothing Then ctl = editCombo
            If commit Then Cell(edR, edC).Text = If(text, ctl.Text)
            If refocus AndAlso ctl.Focused Then Focus()
            ctl.Visible = False
            Invalidate()
        End Sub

        Private Sub EditKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If editCombo IsNot Nothing AndAlso editCombo.DroppedDown AndAlso e.KeyCode <> Keys.Escape Then Return
            Select Case e.KeyCode
                Case Keys.Enter : EndEdit(True, True)
                Case Keys.Escape : EndEdit(False, True)
                Case Keys.Up : EndEdit(True, True) : MoveBy(-1, 0)
                Case Keys.Down : EndEdit(True, True) : MoveBy(1, 0)
                Case Else : Return
            End Select
            e.Handled = True : e.SuppressKeyPress = True
        End Sub
#End Region
    End Class
End Namespace
