' Stands in for ComponentOne's C1PrintDocument render objects and styles (C1.C1PrintDocument):
' tables, text, images, styles, units and enums as the program uses them, plus the laid-out pages.
Namespace C1.C1PrintDocument

    Public Enum UnitTypeEnum
        Point = 0
        Cm = 1
        Mm = 2
        Millimeter = 2
        Inch = 3
    End Enum

    Public Enum AlignHorzEnum
        Left = 0
        Near = 0
        Center = 1
        Right = 2
    End Enum

    Public Enum AlignVertEnum
        Top = 0
        Center = 1
        Middle = 1
        Bottom = 2
    End Enum

    Public Enum ImageAlignHorzEnum
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Enum ImageAlignVertEnum
        Top = 0
        Center = 1
        Bottom = 2
    End Enum

    Public Class NewPageStartedEventArgs
        Inherits EventArgs
    End Class

    Public Class RenderedInfo
        ' In hundredths of an inch from the top left of the page body.
        Public Property RenderedArea As RectangleF
    End Class

    Public Class Unit
        Public Property DefaultType As Boolean
        Public Property UnitValue As String = ""

        ''' <summary>
        ''' This stub keeps the string as given in UnitValue without parsing or checking it, unlike
        ''' the library's conversion, which reads a number and a unit from the text.
        ''' </summary>
        Public Shared Widening Operator CType(ByVal s As String) As Unit
            Return New Unit With {.UnitValue = s}
        End Operator
    End Class

    Public Class UnitRectangle
        Public Property LeftUnit As Unit
    End Class

    Public Class LineDef
        Public Property WidthPt As Double = 1
    End Class

    Public Class ImageAlignDef
        Public Property StretchHorz As Boolean
        Public Property StretchVert As Boolean
        Public Property AlignHorz As ImageAlignHorzEnum
        Public Property AlignVert As ImageAlignVertEnum
    End Class

    Public Class C1DocStyle
        Private mH As AlignHorzEnum?, mV As AlignVertEnum?

        Public Sub New()
        End Sub

        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub

        Public Property Font As Font
        Public Property BackColor As Color = Color.Empty
        Public Property WordWrap As Boolean = True
        Public Property TextAngle As Integer
        Public Property Padding As UnitRectangle
        Public ReadOnly Property ShapeLine As New LineDef
        Public ReadOnly Property ImageAlign As New ImageAlignDef

        Public Property TextAlignHorz As AlignHorzEnum
            Get
                Return mH.GetValueOrDefault
            End Get
            Set(ByVal value As AlignHorzEnum)
                mH = value
            End Set
        End Property

        Public Property TextAlignVert As AlignVertEnum
            Get
                Return mV.GetValueOrDefault
            End Get
            Set(ByVal value As AlignVertEnum)
                mV = value
            End Set
        End Property

        ' The first style that sets a value gives it (the styles are passed nearest first).
        Friend Shared Function Merge(ByVal ParamArray s() As C1DocStyle) As C1DocStyle
            Dim r As New C1DocStyle
            For Each x In s
                If x Is Nothing Then Continue For
                If r.Font Is Nothing Then r.Font = x.Font
                If r.BackColor.IsEmpty Then r.BackColor = x.BackColor
                If Not r.mH.HasValue Then r.mH = x.mH
                If Not r.mV.HasValue Then r.mV = x.mV
            Next
            Return r
        End Function
    End Class

    Public Class RenderText
        Public Property Text As String = ""
        Public ReadOnly Property Style As New C1DocStyle
    End Class

    Public Class DocumentElement
        ' In the document's DefaultUnit.
        Public Property Height As Double
    End Class

    Public Class DocumentElementWithRO
        Inherits DocumentElement
        Public ReadOnly Property RenderText As New RenderText
    End Class

    Public Class TableCell
        Inherits DocumentElementWithRO
        Public ReadOnly Property Style As New C1DocStyle
        Public Property SpanRows As Integer = 1

        Public ReadOnly Property StyleTableCell As C1DocStyle
            Get
                Return Style
            End Get
        End Property
    End Class

    Public Class TableColumn
        Public Property WidthStr As String = ""
        Public ReadOnly Property StyleTableCell As New C1DocStyle
    End Class

    Public Class TableColumns
        Friend ReadOnly List As New List(Of TableColumn)

        Default Public ReadOnly Property Item(ByVal i As Integer) As TableColumn
            Get
                Return List(i)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Sub AddSome(ByVal n As Integer)
            For i = 1 To n
                List.Add(New TableColumn)
            Next
        End Sub
    End Class

    Public Class TableRow
        Public Property HeightStr As String = ""
        Friend ReadOnly Cells As New Dictionary(Of Integer, TableCell)
    End Class

    Public Class TableRows
        Friend ReadOnly List As New List(Of TableRow)

        Default Public ReadOnly Property Item(ByVal i As Integer) As TableRow
            Get
                Return List(i)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Sub AddSome(ByVal n As Integer)
            For i = 1 To n
                List.Add(New TableRow)
            Next
        End Sub

        Public Sub Clear()
            List.Clear()
        End Sub
    End Class

    Public Class TableBody
        Public ReadOnly Property Rows As New TableRows
        Public ReadOnly Property StyleTableCell As New C1DocStyle

        Public ReadOnly Property Cell(ByVal row As Integer, ByVal col As Integer) As TableCell
            Get
                While Rows.Count <= row
                    Rows.AddSome(1)
                End While
                Dim c As TableCell = Nothing
                If Not Rows(row).Cells.TryGetValue(col, c) Then
                    c = New TableCell
                    Rows(row).Cells(col) = c
                End If
                Return c
            End Get
        End Property
    End Class

    Public Class RenderTable
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub

        Public ReadOnly Property Columns As New TableColumns
        Public ReadOnly Property Body As New TableBody
        Public ReadOnly Property StyleTableCell As New C1DocStyle

        Public Sub Dispose()
        End Sub
    End Class

    Public Class RenderImage
        Public Sub New(ByVal doc As C1PrintDocument)
        End Sub

        Public ReadOnly Property Style As New C1DocStyle
    End Class

    Public Class RenderArea
    End Class

    ' One thing drawn on a page; positions and sizes in hundredths of an inch from the page's top left.
    Public Class PageItem
        Public Bounds As RectangleF
        Public Lines As String() = {}
        Public Font As Font
        Public LineHeight As Single
        Public Pad As Single
        Public ForeColor As Color = Color.Black
        Public BackColor As Color = Color.Empty
        Public BorderPt As Single
        Public Align As AlignHorzEnum
        Public VAlign As AlignVertEnum
        Public Image As Image

        Public ReadOnly Property Text As String
            Get
                Return String.Join(vbCrLf, Lines)
            End Get
        End Property
    End Class

    ' A laid-out page: its paper size (hundredths of an inch, as oriented) and what is drawn on it.
    Public Class DocPage
        Public Landscape As Boolean
        Public Width As Single, Height As Single
        Public Body As RectangleF
        Public ReadOnly Items As New List(Of PageItem)

        ' The page's text, one drawn line a line, header first and footer last.
        Public ReadOnly Property Text As String
            Get
                Return String.Join(vbCrLf, Items.Where(Function(i) i.Lines.Length > 0).Select(Function(i) i.Text))
            End Get
        End Property
    End Class
End Namespace
