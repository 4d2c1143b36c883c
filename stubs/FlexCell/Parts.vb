' Stand-in for the FlexCell grid library (FlexCell.dll): its enums and the cell, column, row, range,
' image and combo objects that Grid hands out, with the members the program calls.
Namespace FlexCell
    ' Alignment is horizontal * 4 + vertical (1 left/top, 2 centre, 3 right/bottom).
    Public Enum AlignmentEnum
        General = 0
        LeftCenter = 6
        LeftMiddle = 6
        CenterCenter = 10
        CenterMiddle = 10
        RightCenter = 14
    End Enum
    Public Enum CellTypeEnum
        TextBox = 0
        ComboBox = 1
        CheckBox = 2
    End Enum
    Public Enum SortEnum
        Ascending = 0
        Descending = 1
    End Enum
    Public Enum ScrollBarsEnum
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum
    Public Enum SelectionModeEnum
        Free = 0
        ByRow = 1
    End Enum
    Public Enum BorderStyleEnum
        None = 0
        FixedSingle = 1
    End Enum
    Public Enum FixedRowColStyleEnum
        Flat = 0
    End Enum
    Public Enum ResizeEnum
        None = 0
        Both = 3
    End Enum

    Public Class Cell
        Private ReadOnly g As Grid
        Friend txt As String = "", back As Color, bold As Boolean, wrap As Boolean, key As String = ""
        Friend type As CellTypeEnum?
        Friend Sub New(ByVal grid As Grid)
            g = grid
        End Sub
        Private Sub Redraw()
            If g IsNot Nothing Then g.Invalidate()
        End Sub
        Public Property Text As String
            Get
                Return txt
            End Get
            Set(ByVal value As String)
                txt = If(value, "") : Redraw()
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return If(back.IsEmpty, Color.White, back)
            End Get
            Set(ByVal value As Color)
                back = value : Redraw()
            End Set
        End Property
        Public Property FontBold As Boolean
            Get
                Return bold
            End Get
            Set(ByVal value As Boolean)
                bold = value : Redraw()
            End Set
        End Property
        Public Property WrapText As Boolean
            Get
                Return wrap
            End Get
            Set(ByVal value As Boolean)
                wrap = value : Redraw()
            End Set
        End Property
        Public Property CellType As CellTypeEnum
            Get
                Return type.GetValueOrDefault()
            End Get
            Set(ByVal value As CellTypeEnum)
                type = value : Redraw()
            End Set
        End Property
        Public ReadOnly Property ImageKey As String
            Get
                Return key
            End Get
        End Property
        Public Sub SetImage(ByVal imageKey As String)
            key = If(imageKey, "") : Redraw()
        End Sub
        Friend Sub Clear(ByVal textOnly As Boolean)
            txt = ""
            If textOnly Then Return
            back = Color.Empty : bold = False : wrap = False : key = "" : type = Nothing
        End Sub
    End Class

    Public Class Column
        Private ReadOnly g As Grid
        Friend w As Integer = 60, align As AlignmentEnum, type As CellTypeEnum
        Friend Sub New(ByVal grid As Grid)
            g = grid
        End Sub
        Private ReadOnly Property Index As Integer
            Get
                Return If(g Is Nothing, -1, g.ColList.IndexOf(Me))
            End Get
        End Property
        Public Property Width As Integer
            Get
                Return w
            End Get
            Set(ByVal value As Integer)
                w = Math.Max(0, value)
                If g IsNot Nothing Then g.Changed()
            End Set
        End Property
        Public Property Alignment As AlignmentEnum
            Get
                Return align
            End Get
            Set(ByVal value As AlignmentEnum)
                align = value
                If g IsNot Nothing Then g.Invalidate()
            End Set
        End Property
        Public Property CellType As CellTypeEnum
            Get
                Return type
            End Get
            Set(ByVal value As CellTypeEnum)
                type = value
                If g IsNot Nothing Then g.Invalidate()
            End Set
        End Property
        Public Property MaxLength As Integer
        Public Sub AutoFit()
            Dim c = Index
            If c < 0 Then Return
            Dim m = 10
            For Each r In g.RowList
                If r.h > 0 AndAlso r.Cells(c).txt <> "" Then m = Math.Max(m, CInt(Grid.Measure.MeasureString(r.Cells(c).txt, g.CellFont(r.Cells(c))).Width) + 8)
            Next
            Width = m
        End Sub
        Public Sub Sort(Optional ByVal order As SortEnum = SortEnum.Ascending)
            If Index >= 0 Then g.SortBy(Index, order = SortEnum.Descending)
        End Sub
    End Class

    Public Class Row
        Private ReadOnly g As Grid
        Friend h As Integer = 20
        Friend ReadOnly Cells As New List(Of Cell)
        Friend Sub New(ByVal grid As Grid, ByVal cols As Integer)
            g = grid
            For i = 1 To cols
                Cells.Add(New Cell(grid))
            Next
        End Sub
        Public Property Height As Integer
            Get
                Return h
            End Get
            Set(ByVal value As Integer)
                h = Math.Max(0, value)
                If g IsNot Nothing Then g.Changed()
            End Set
        End Property
        Public Sub AutoFit()
            If g Is Nothing Then Return
            Dim m = g.Font.Height + 6
            For c = 0 To Cells.Count - 1
                Dim w = g.ColList(c).w
                If w > 0 AndAlso Cells(c).txt <> "" Then
                    Dim f = g.CellFont(Cells(c))
                    Dim sz = If(Cells(c).wrap, Grid.Measure.MeasureString(Cells(c).txt, f, Math.Max(1, w - 4)), Grid.Measure.MeasureString(Cells(c).txt, f))
                    m = Math.Max(m, CInt(sz.Height) + 6)
                End If
            Next
            Height = m
        End Sub
    End Class

    Public Class Range
        Private ReadOnly g As Grid
        Public ReadOnly Property FirstRow As Integer
        Public ReadOnly Property FirstCol As Integer
        Public ReadOnly Property LastRow As Integer
        Public ReadOnly Property LastCol As Integer
        Friend Sub New(ByVal grid As Grid, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            g = grid
            FirstRow = Math.Min(r1, r2) : LastRow = Math.Max(r1, r2)
            FirstCol = Math.Min(c1, c2) : LastCol = Math.Max(c1, c2)
        End Sub
        Private Sub Clear(ByVal textOnly As Boolean)
            For r = Math.Max(0, FirstRow) To Math.Min(LastRow, g.Rows - 1)
                For c = Math.Max(0, FirstCol) To Math.Min(LastCol, g.Cols - 1)
                    g.RowList(r).Cells(c).Clear(textOnly)
                Next
            Next
            g.Invalidate()
        End Sub
        Public Sub ClearAll()
            Clear(False)
        End Sub
        Public Sub ClearText()
            Clear(True)
        End Sub
        Public Sub DeleteByRow()
            g.DeleteRows(FirstRow, LastRow)
        End Sub
    End Class

    Public Class ActiveCell
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Friend Sub New(ByVal r As Integer, ByVal c As Integer)
            Row = r : Col = c
        End Sub
    End Class

    Public Class ImageCollection
        Private ReadOnly map As New Dictionary(Of String, Image)(StringComparer.OrdinalIgnoreCase)
        Public Sub Add(ByVal image As Image, ByVal key As String)
            map(key) = image
        End Sub
        ' A file that cannot be read leaves the key without an image.
        Public Sub Add(ByVal fileName As String, ByVal key As String)
            Try
                map(key) = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(fileName.Replace("\"c, IO.Path.DirectorySeparatorChar))))
            Catch ex As Exception
            End Try
        End Sub
        Default Public ReadOnly Property Item(ByVal key As String) As Image
            Get
                Dim img As Image = Nothing
                If key <> "" Then map.TryGetValue(key, img)
                Return img
            End Get
        End Property
    End Class

    ' The drop-down that a ComboBox column's cells edit with.
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox
        Public Property DropDownFont As Font
            Get
                Return Font
            End Get
            Set(ByVal value As Font)
                Font = value
            End Set
        End Property
    End Class
End Namespace
