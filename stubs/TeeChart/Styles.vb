' Stand-in for Steema.TeeChart.Styles (series and their kinds Line, Points, Bar, HorizBar, the point
' lists, pointer, marks and the enums), written from QUARIDOR's calls. A series holds its points and
' every value the code sets; positions on screen come from the axes of the chart it belongs to.
Imports Steema.TeeChart.Drawing

Namespace Steema.TeeChart.Styles

    ' Enums in TeeChart's member order (the code sets some of them by number).
    Public Enum PointerStyles
        Rectangle
        Circle
        Triangle
        DownTriangle
        Cross
        DiagCross
        Star
        Diamond
        SmallDot
        [Nothing]
        LeftTriangle
        RightTriangle
    End Enum
    Public Enum MarksStyles
        Value
        Percent
        Label
        LabelPercent
        LabelValue
        Legend
        PercentTotal
        LabelPercentTotal
        XValue
        XY
    End Enum
    Public Enum ValueListOrder
        None
        Ascending
        Descending
    End Enum
    <Flags> Public Enum RecalcOptions
        OnDelete = 1
        OnModify = 2
        OnInsert = 4
        OnClear = 8
    End Enum
    Public Enum PointerSizeUnits
        Pixels
        Axis
    End Enum
    Public Enum BarRounding
        Side
        AllSides
    End Enum

    Public Class ValueList
        Friend ReadOnly Items As New List(Of Double)
        Public Property Order As ValueListOrder = ValueListOrder.None
        Public Property DateTime As Boolean
        Public Property DataMember As String = ""
        Public Property Name As String = ""
        Default Public Property Value(index As Integer) As Double
            Get
                Return Items(index)
            End Get
            Set(v As Double)
                Items(index) = v
            End Set
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public ReadOnly Property Maximum As Double
            Get
                Return If(Items.Count = 0, 0, Items.Max())
            End Get
        End Property
        Public ReadOnly Property Minimum As Double
            Get
                Return If(Items.Count = 0, 0, Items.Min())
            End Get
        End Property
        Public ReadOnly Property Total As Double
            Get
                Return Items.Sum()
            End Get
        End Property
        Public ReadOnly Property TotalABS As Double
            Get
                Return Items.Sum(Function(v) Math.Abs(v))
            End Get
        End Property
        ''' <summary>Index of the first value equal to v, or -1.</summary>
        Public Function Locate(v As Double) As Integer
            Return Items.IndexOf(v)
        End Function
    End Class

    ''' <summary>One point of a series; setting X, Y or Color changes the series.</summary>
    Public Class SeriesXYPoint
        Private ReadOnly s As Series, i As Integer
        Friend Sub New(series As Series, index As Integer)
            s = series : i = index
        End Sub
        Public Property X As Double
            Get
                Return s.XValues(i)
            End Get
            Set(v As Double)
                s.XValues(i) = v : s.Changed()
            End Set
        End Property
        Public Property Y As Double
            Get
                Return s.YValues(i)
            End Get
            Set(v As Double)
                s.YValues(i) = v : s.Changed()
            End Set
        End Property
        Public Property Color As Color
            Get
                Return If(s.Colors(i) = Color.Empty, s.Color, s.Colors(i))
            End Get
            Set(v As Color)
                s.Colors(i) = v : s.Changed()
            End Set
        End Property
        Public Property Label As String
            Get
                Return s.Labels(i)
            End Get
            Set(v As String)
                s.Labels(i) = v : s.Changed()
            End Set
        End Property
    End Class

    Public Class SeriesMarks
        Public Property Visible As Boolean
        Public Property Style As MarksStyles = MarksStyles.Label
        Public Property OnTop As Boolean
        Public Property MultiLine As Boolean
        Public Property Text As String = ""
        Public Property Font As New ChartFont
        Public Property Color As Color = Color.LightYellow
        Public Property Transparent As Boolean
        Public Property Brush As New ChartBrush With {.Color = Color.LightYellow}
    End Class

    Public Class LegendItem
        Public Property Visible As Boolean = True
    End Class

    Public Class SeriesPointer
        Public Property Visible As Boolean = True
        Public Property Style As PointerStyles = PointerStyles.Rectangle
        Public Property HorizSize As Integer = 4
        Public Property VertSize As Integer = 4
        Public Property SizeDouble As Double
        Public Property SizeUnits As PointerSizeUnits = PointerSizeUnits.Pixels
        Public Property Color As Color
            Get
                Return Brush.Color
            End Get
            Set(v As Color)
                Brush.Color = v
            End Set
        End Property
        Public Property Brush As New ChartBrush
        Public Property Pen As New ChartPen
        Public Property Dark3D As Boolean = True
        Public Property Draw3D As Boolean = True
        Public Property InflateMargins As Boolean = True
        Friend Sub CopyFrom(o As SeriesPointer)
            Visible = o.Visible : Style = o.Style : HorizSize = o.HorizSize : VertSize = o.VertSize
            SizeDouble = o.SizeDouble : SizeUnits = o.SizeUnits : Brush.Color = o.Brush.Color
            Pen.Color = o.Pen.Color : Pen.Width = o.Pen.Width : Pen.Visible = o.Pen.Visible
        End Sub
    End Class

    Public Class GetPointerStyleEventArgs
        Inherits EventArgs
        Public Property ValueIndex As Integer
        Public Property Style As PointerStyles
        Public Property Color As Color
    End Class

    ''' <summary>The base of every series: points (X, Y, label, colour) and their formatting.</summary>
    Public Class Series
        Inherits TeeBase
        Friend Chart As TChart
        Public ReadOnly Property XValues As New ValueList With {.Order = ValueListOrder.Ascending, .DataMember = "X"}
        Public ReadOnly Property YValues As New ValueList With {.DataMember = "Y"}
        Public ReadOnly Property Labels As New List(Of String)
        Friend ReadOnly Colors As New List(Of Color)
        Private _visible As Boolean = True
        Public Property Title As String = ""
        Public Property ColorEach As Boolean
        Public Property Cursor As Cursor = Cursors.Default
        Public Property OriginalCursor As Cursor
        Public Property Marks As New SeriesMarks
        Public Property Legend As New LegendItem
        Public Property VertAxis As VerticalAxis = VerticalAxis.Left
        Public Property HorizAxis As HorizontalAxis = HorizontalAxis.Bottom
        Public Property CustomVertAxis As Axis
        Public Property CustomHorizAxis As Axis
        Public Property RecalcOptions As RecalcOptions = RecalcOptions.OnDelete Or RecalcOptions.OnModify Or RecalcOptions.OnInsert Or RecalcOptions.OnClear
        Public Property TreatNaNAsNull As Boolean = True
        Public Property ClickableLine As Boolean = True
        Public Property ShowInLegend As Boolean = True
        Public Property Brush As New ChartBrush
        Public Property Pen As New ChartPen
        Public Overridable Property Color As Color
            Get
                Return Brush.Color
            End Get
            Set(v As Color)
                Brush.Color = v : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v : Changed()
            End Set
        End Property
        Public Property Active As Boolean
            Get
                Return Visible
            End Get
            Set(v As Boolean)
                Visible = v
            End Set
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return XValues.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As SeriesXYPoint
            Get
                Return New SeriesXYPoint(Me, index)
            End Get
        End Property

        Friend Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub

        ''' <summary>Adds a point, kept in X order when XValues.Order is Ascending; returns its index.</summary>
        Public Function Add(x As Double, y As Double, text As String, color As Color) As Integer
            Dim i As Integer = XValues.Count
            If XValues.Order = ValueListOrder.Ascending Then
                While i > 0 AndAlso XValues.Items(i - 1) > x : i -= 1 : End While
            ElseIf XValues.Order = ValueListOrder.Descending Then
                While i > 0 AndAlso XValues.Items(i - 1) < x : i -= 1 : End While
            End If
            XValues.Items.Insert(i, x) : YValues.Items.Insert(i, y)
            Labels.Insert(i, If(text, "")) : Colors.Insert(i, color)
            Changed()
            Return i
        End Function
        Public Function Add(x As Double, y As Double) As Integer
            Return Add(x, y, "", Color.Empty)
        End Function
        Public Function Add(x As Double, y As Double, text As String) As Integer
            Return Add(x, y, text, Color.Empty)
        End Function
        Public Function Add(x As Double, y As Double, color As Color) As Integer
            Return Add(x, y, "", color)
        End Function
        ''' <summary>Adds the points (x(i), y(i)).</summary>
        Public Sub Add(x As Double(), y As Double())
            For i = 0 To Math.Min(x.Length, y.Length) - 1 : Add(x(i), y(i), "", Color.Empty) : Next
        End Sub
        Public Function Add(y As Double) As Integer
            Return Add(XValues.Count, y, "", Color.Empty)
        End Function

        Public Sub Clear()
            XValues.Items.Clear() : YValues.Items.Clear() : Labels.Clear() : Colors.Clear()
            Changed()
        End Sub
        Public Sub Delete(index As Integer)
            XValues.Items.RemoveAt(index) : YValues.Items.RemoveAt(index) : Labels.RemoveAt(index) : Colors.RemoveAt(index)
            Changed()
        End Sub

        ''' <summary>Copies the formatting and the points of another series.</summary>
        Public Overridable Sub Assign(source As Series)
            Title = source.Title : Tag = source.Tag : _visible = source.Visible : ColorEach = source.ColorEach
            Brush.Color = source.Brush.Color : Pen.Color = source.Pen.Color : Pen.Width = source.Pen.Width
            VertAxis = source.VertAxis : HorizAxis = source.HorizAxis
            CustomVertAxis = source.CustomVertAxis : CustomHorizAxis = source.CustomHorizAxis
            Marks.Visible = source.Marks.Visible : Marks.Style = source.Marks.Style
            Legend.Visible = source.Legend.Visible : Cursor = source.Cursor
            XValues.Order = source.XValues.Order
            XValues.Items.Clear() : XValues.Items.AddRange(source.XValues.Items)
            YValues.Items.Clear() : YValues.Items.AddRange(source.YValues.Items)
            Labels.Clear() : Labels.AddRange(source.Labels)
            Colors.Clear() : Colors.AddRange(source.Colors)
            Changed()
        End Sub

        Public Function GetVertAxis() As Axis
            If CustomVertAxis IsNot Nothing Then Return CustomVertAxis
            If Chart Is Nothing Then Return Nothing
            Return If(VertAxis = VerticalAxis.Right, Chart.Axes.Right, Chart.Axes.Left)
        End Function
        Public Function GetHorizAxis() As Axis
            If CustomHorizAxis IsNot Nothing Then Return CustomHorizAxis
            If Chart Is Nothing Then Return Nothing
            Return If(HorizAxis = HorizontalAxis.Top, Chart.Axes.Top, Chart.Axes.Bottom)
        End Function

        Public Function CalcXPos(index As Integer) As Integer
            Return GetHorizAxis().CalcXPosValue(XValues(index))
        End Function
        Public Function CalcYPos(index As Integer) As Integer
            Return GetVertAxis().CalcYPosValue(YValues(index))
        End Function
        Public Function CalcXPosValue(v As Double) As Integer
            Return GetHorizAxis().CalcXPosValue(v)
        End Function
        Public Function CalcYPosValue(v As Double) As Integer
            Return GetVertAxis().CalcYPosValue(v)
        End Function
        Public Function XScreenToValue(px As Integer) As Double
            Return GetHorizAxis().CalcPosPoint(px)
        End Function
        Public Function YScreenToValue(py As Integer) As Double
            Return GetVertAxis().CalcPosPoint(py)
        End Function

        Friend Overridable ReadOnly Property HitSize As Integer
            Get
                Return 3
            End Get
        End Property
        Friend Overridable ReadOnly Property HitsLine As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Index of the point under the pixel (x, y), or of the segment start for a clickable
        ''' line; -1 when none.</summary>
        Public Overridable Function Clicked(x As Integer, y As Integer) As Integer
            If Chart Is Nothing OrElse Not Visible Then Return -1
            Dim tol As Integer = HitSize + 2
            For i As Integer = 0 To Count - 1
                If Math.Abs(CalcXPos(i) - x) <= tol AndAlso Math.Abs(CalcYPos(i) - y) <= tol Then Return i
            Next
            If HitsLine AndAlso ClickableLine Then
                For i As Integer = 0 To Count - 2
                    Dim x0 = CalcXPos(i), y0 = CalcYPos(i), x1 = CalcXPos(i + 1), y1 = CalcYPos(i + 1)
                    Dim dx As Double = x1 - x0, dy As Double = y1 - y0, l2 = dx * dx + dy * dy
                    Dim t As Double = If(l2 = 0, 0, Math.Max(0, Math.Min(1, ((x - x0) * dx + (y - y0) * dy) / l2)))
                    Dim ex = x0 + t * dx - x, ey = y0 + t * dy - y
                    If ex * ex + ey * ey <= 9 Then Return i
                Next
            End If
            Return -1
        End Function
        Public Function Clicked(p As Point) As Integer
            Return Clicked(p.X, p.Y)
        End Function

        ''' <summary>The colour a point is drawn with: its own only when ColorEach.</summary>
        Friend Function PointColor(i As Integer) As Color
            Return If(ColorEach AndAlso Colors(i) <> Color.Empty, Colors(i), Color)
        End Function
    End Class

    ''' <summary>A series drawn with a pointer at each point and, for lines, a pen between them.</summary>
    Public Class CustomPoint
        Inherits Series
        Public Property Pointer As New SeriesPointer
        Public Property LinePen As New ChartPen
        Public Event GetPointerStyle(series As CustomPoint, e As GetPointerStyleEventArgs)
        ''' <summary>Setting the series colour colours its pointer too.</summary>
        Public Overrides Property Color As Color
            Get
                Return MyBase.Color
            End Get
            Set(v As Color)
                MyBase.Color = v : Pointer.Brush.Color = v
            End Set
        End Property
        ''' <summary>The fill of point i's pointer: its own colour when ColorEach, else the pointer's.</summary>
        Friend Function PointerColor(i As Integer) As Color
            Return If(ColorEach AndAlso Colors(i) <> Color.Empty, Colors(i), Pointer.Brush.Color)
        End Function
        Friend Function StyleOf(i As Integer) As PointerStyles
            Dim e As New GetPointerStyleEventArgs With {.ValueIndex = i, .Style = Pointer.Style, .Color = PointerColor(i)}
            RaiseEvent GetPointerStyle(Me, e)
            Return e.Style
        End Function
        Friend Overrides ReadOnly Property HitSize As Integer
            Get
                Return If(Pointer.Visible, Math.Max(Pointer.HorizSize, Pointer.VertSize), 0)
            End Get
        End Property
        Public Overrides Sub Assign(source As Series)
            MyBase.Assign(source)
            Dim o = TryCast(source, CustomPoint)
            If o IsNot Nothing Then
                Pointer.CopyFrom(o.Pointer)
                LinePen.Color = o.LinePen.Color : LinePen.Width = o.LinePen.Width : LinePen.Style = o.LinePen.Style : LinePen.Visible = o.LinePen.Visible
            End If
        End Sub
    End Class

    Public Class Points
        Inherits CustomPoint
    End Class

    Public Class Line
        Inherits CustomPoint
        Public Sub New()
            Pointer.Visible = False
        End Sub
        Friend Overrides ReadOnly Property HitsLine As Boolean
            Get
                Return True
            End Get
        End Property
        Public Overrides Property Color As Color
            Get
                Return MyBase.Color
            End Get
            Set(v As Color)
                MyBase.Color = v : LinePen.Color = v
            End Set
        End Property
    End Class

    Public Class Bar
        Inherits Series
        Public Property CustomBarWidth As Integer
        Public Property BarWidthPercent As Integer = 70
        Public Property UseOrigin As Boolean
        Public Property Origin As Double
        Public Property BarRound As BarRounding = BarRounding.Side
        Friend Overridable ReadOnly Property IsHoriz As Boolean
            Get
                Return False
            End Get
        End Property
        ''' <summary>The pixel rectangle of bar i.</summary>
        Friend Function BarRect(i As Integer) As Rectangle
            Dim w As Integer = If(CustomBarWidth > 0, CustomBarWidth, 8)
            Dim o As Double = If(UseOrigin, Origin, 0)
            If IsHoriz Then
                Dim yc = CalcYPos(i), x0 = CalcXPosValue(o), x1 = CalcXPos(i)
                Return Rectangle.FromLTRB(Math.Min(x0, x1), yc - w \ 2, Math.Max(x0, x1), yc + w \ 2)
            End If
            Dim xc = CalcXPos(i), y0 = CalcYPosValue(o), y1 = CalcYPos(i)
            Return Rectangle.FromLTRB(xc - w \ 2, Math.Min(y0, y1), xc + w \ 2, Math.Max(y0, y1))
        End Function
        Public Overrides Function Clicked(x As Integer, y As Integer) As Integer
            If Chart Is Nothing OrElse Not Visible Then Return -1
            For i As Integer = 0 To Count - 1
                If BarRect(i).Contains(x, y) Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class HorizBar
        Inherits Bar
        Friend Overrides ReadOnly Property IsHoriz As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

End Namespace

Namespace Steema.TeeChart.Styles
    Public Enum HorizontalAxis
        Top
        Bottom
        Both
        Custom
    End Enum
    Public Enum VerticalAxis
        Left
        Right
        Both
        Custom
    End Enum
End Namespace
