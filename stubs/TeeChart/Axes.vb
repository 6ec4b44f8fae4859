' Stand-in for Steema.TeeChart's axes (Axes, Axis with its title, labels, grid and ticks), written
' from QUARIDOR's calls. An axis holds its range (set, or computed from the series on it when
' Automatic) and turns values into pixels of the chart rectangle and back, linear or logarithmic.
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles

Namespace Steema.TeeChart

    Public Enum PositionUnits
        Percent
        Pixels
    End Enum

    Public Class AxisTitle
        Public Property Caption As String = ""
        Public Property Text As String
            Get
                Return Caption
            End Get
            Set(v As String)
                Caption = v
            End Set
        End Property
        Public Property Visible As Boolean = True
        Public Property Font As New ChartFont
        Public Property Angle As Integer
        Public Property AutoPosition As Boolean = True
        Public Property CustomPosition As Boolean
        Public Property Left As Integer
        Public Property Top As Integer
    End Class

    Public Class AxisLabels
        Public Property Visible As Boolean = True
        Public Property Font As New ChartFont
        Public Property ValueFormat As String = "#,##0.###"
        Public Property DateTimeFormat As String = ""
        Public Property Separation As Integer = 10
        Public Property CustomSize As Integer
        Public Property MultiLine As Boolean
        Public Property Angle As Integer
        ''' <summary>The space the labels took at the last drawing.</summary>
        Public Property Size As Size
    End Class

    Public Class AxisTicks
        Inherits ChartPen
        Public Property Length As Integer = 4
    End Class

    Public Class Axis
        Friend Chart As TChart
        Private _auto As Boolean = True, _min As Double, _max As Double
        Private _autoMin As Double = 0, _autoMax As Double = 1
        Public Property Horizontal As Boolean
        Public Property OtherSide As Boolean
        Public Property Visible As Boolean = True
        Public Property Logarithmic As Boolean
        Public Property LogarithmicBase As Double = 10
        Public Property Increment As Double
        Public Property FixedLabelSize As Boolean = True
        Public Property TickOnLabelsOnly As Boolean = True
        Public Property PositionUnits As PositionUnits = PositionUnits.Percent
        Public Property RelativePosition As Double
        Public Property StartPosition As Double = 0
        Public Property EndPosition As Double = 100
        Public Property Inverted As Boolean
        Public Property Title As New AxisTitle
        Public Property Labels As New AxisLabels
        Public Property Grid As New ChartPen With {.Color = Color.Gray, .Style = Drawing2D.DashStyle.Dot}
        Public Property MinorGrid As New ChartPen With {.Visible = False, .Color = Color.LightGray}
        Public Property MinorTicks As New AxisTicks
        Public Property Ticks As New AxisTicks
        Public Property AxisPen As New ChartPen
        Public Property MinorTickCount As Integer = 3

        Public Sub New()
        End Sub
        Public Sub New(horizontal As Boolean, otherSide As Boolean, c As Chart)
            Me.Horizontal = horizontal : Me.OtherSide = otherSide
            If c IsNot Nothing Then Chart = c.Owner
        End Sub

        Public Property Automatic As Boolean
            Get
                Return _auto
            End Get
            Set(v As Boolean)
                _auto = v
                If Chart IsNot Nothing Then Chart.Invalidate()
            End Set
        End Property
        Public Property AutomaticMinimum As Boolean
            Get
                Return _auto
            End Get
            Set(v As Boolean)
                _auto = v
            End Set
        End Property
        Public Property AutomaticMaximum As Boolean
            Get
                Return _auto
            End Get
            Set(v As Boolean)
                _auto = v
            End Set
        End Property
        ''' <summary>The lowest value shown: the one set, or when Automatic the one computed from the data.</summary>
        Public Property Minimum As Double
            Get
                If _auto Then ComputeAuto() : Return _autoMin
                Return _min
            End Get
            Set(v As Double)
                _min = v
                If Chart IsNot Nothing Then Chart.Invalidate()
            End Set
        End Property
        Public Property Maximum As Double
            Get
                If _auto Then ComputeAuto() : Return _autoMax
                Return _max
            End Get
            Set(v As Double)
                _max = v
                If Chart IsNot Nothing Then Chart.Invalidate()
            End Set
        End Property
        Public Sub SetMinMax(min As Double, max As Double)
            _auto = False : _min = min : _max = max
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
        Public Sub AdjustMaxMin()
            ComputeAuto()
        End Sub
        Public ReadOnly Property IsDateTime As Boolean
            Get
                Return SeriesOn().Any(Function(s) If(Horizontal, s.XValues.DateTime, s.YValues.DateTime))
            End Get
        End Property
        Public ReadOnly Property IsCustom As Boolean
            Get
                Return Chart IsNot Nothing AndAlso Chart.Axes.Custom.IndexOf(Me) >= 0
            End Get
        End Property

        ''' <summary>The active series drawn against this axis.</summary>
        Friend Function SeriesOn() As IEnumerable(Of Series)
            If Chart Is Nothing Then Return New Series() {}
            Return Chart.Series.Cast(Of Series)().Where(Function(s) s.Visible AndAlso
                If(Horizontal, s.GetHorizAxis() Is Me, s.GetVertAxis() Is Me))
        End Function
        Private Function Values(ofX As Boolean, Optional positive As Boolean = False) As IEnumerable(Of Double)
            Return SeriesOn().SelectMany(Function(s) If(ofX, s.XValues.Items, s.YValues.Items)).
                Where(Function(v) Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v) AndAlso (Not positive OrElse v > 0))
        End Function
        Public Function MinXValue() As Double
            Dim v = Values(True) : Return If(v.Any(), v.Min(), 0)
        End Function
        Public Function MaxXValue() As Double
            Dim v = Values(True) : Return If(v.Any(), v.Max(), 0)
        End Function
        Public Function MinYValue() As Double
            Dim v = Values(False) : Return If(v.Any(), v.Min(), 0)
        End Function
        Public Function MaxYValue() As Double
            Dim v = Values(False) : Return If(v.Any(), v.Max(), 0)
        End Function

        Friend Sub ComputeAuto()
            Dim lo As Double, hi As Double
            Dim v = Values(Horizontal, Logarithmic)
            If v.Any() Then lo = v.Min() : hi = v.Max()
            If hi <= lo Then
                If Logarithmic AndAlso lo > 0 Then hi = lo * 10 : lo /= 10 Else hi = lo + 1 : lo -= If(hi - 1 = 0, 0, 1)
            End If
            _autoMin = lo : _autoMax = hi
        End Sub

        ''' <summary>The pixel span of the axis inside the chart rectangle: start and length.</summary>
        Private Sub Span(ByRef p0 As Double, ByRef len As Double)
            Dim r As Rectangle = If(Chart Is Nothing, New Rectangle(0, 0, 100, 100), Chart.Chart.ChartRect)
            If Horizontal Then
                p0 = r.X + r.Width * StartPosition / 100 : len = r.Width * (EndPosition - StartPosition) / 100
            Else
                p0 = r.Y + r.Height * StartPosition / 100 : len = r.Height * (EndPosition - StartPosition) / 100
            End If
        End Sub
        Private Function Frac(v As Double) As Double
            Dim lo = Minimum, hi = Maximum
            If Logarithmic AndAlso lo > 0 AndAlso hi > 0 AndAlso v > 0 Then
                Return (Math.Log(v) - Math.Log(lo)) / (Math.Log(hi) - Math.Log(lo))
            End If
            Return If(hi = lo, 0, (v - lo) / (hi - lo))
        End Function
        ''' <summary>Pixel of a value on this axis.</summary>
        Public Function CalcPosValue(v As Double) As Integer
            Dim p0 As Double, len As Double : Span(p0, len)
            Dim f = Frac(v) : If Inverted Then f = 1 - f
            Dim px = If(Horizontal, p0 + f * len, p0 + len - f * len)
            Return CInt(Math.Max(-100000, Math.Min(100000, px)))
        End Function
        Public Function CalcXPosValue(v As Double) As Integer
            Return CalcPosValue(v)
        End Function
        Public Function CalcYPosValue(v As Double) As Integer
            Return CalcPosValue(v)
        End Function
        ''' <summary>Value at a pixel on this axis.</summary>
        Public Function CalcPosPoint(px As Integer) As Double
            Dim p0 As Double, len As Double : Span(p0, len)
            If len = 0 Then Return Minimum
            Dim f = If(Horizontal, (px - p0) / len, (p0 + len - px) / len)
            If Inverted Then f = 1 - f
            Dim lo = Minimum, hi = Maximum
            If Logarithmic AndAlso lo > 0 AndAlso hi > 0 Then Return Math.Exp(Math.Log(lo) + f * (Math.Log(hi) - Math.Log(lo)))
            Return lo + f * (hi - lo)
        End Function
        ''' <summary>The pixel where the axis line is drawn.</summary>
        Public ReadOnly Property Position As Integer
            Get
                If Chart Is Nothing Then Return 0
                Dim r = Chart.Chart.ChartRect
                Dim rel = If(PositionUnits = PositionUnits.Pixels, RelativePosition, RelativePosition * If(Horizontal, r.Height, r.Width) / 100)
                If Horizontal Then Return CInt(If(OtherSide, r.Top - rel, r.Bottom + rel))
                Return CInt(If(OtherSide, r.Right + rel, r.Left - rel))
            End Get
        End Property
        Public Function Clicked(x As Integer, y As Integer) As Boolean
            If Horizontal Then Return Math.Abs(y - Position) <= 4
            Return Math.Abs(x - Position) <= 4
        End Function
    End Class

    Public Class CustomAxes
        Implements IEnumerable
        Private ReadOnly owner As TChart
        Private ReadOnly list As New List(Of Axis)
        Friend Sub New(c As TChart)
            owner = c
        End Sub
        Public Function Add(a As Axis) As Integer
            a.Chart = owner : list.Add(a) : owner.Invalidate()
            Return list.Count - 1
        End Function
        Public Sub Remove(a As Axis)
            list.Remove(a) : owner.Invalidate()
        End Sub
        Public Sub RemoveAt(i As Integer)
            list.RemoveAt(i) : owner.Invalidate()
        End Sub
        Public Sub Clear()
            list.Clear() : owner.Invalidate()
        End Sub
        Public Function IndexOf(a As Axis) As Integer
            Return list.IndexOf(a)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Axis
            Get
                Return list(i)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.GetEnumerator()
        End Function
    End Class

    Public Class Axes
        Public ReadOnly Property Left As Axis
        Public ReadOnly Property Right As Axis
        Public ReadOnly Property Top As Axis
        Public ReadOnly Property Bottom As Axis
        Public ReadOnly Property Custom As CustomAxes
        Public Property Visible As Boolean = True
        Friend Sub New(c As TChart)
            Left = New Axis With {.Chart = c}
            Right = New Axis With {.Chart = c, .OtherSide = True}
            Top = New Axis With {.Chart = c, .Horizontal = True, .OtherSide = True}
            Bottom = New Axis With {.Chart = c, .Horizontal = True}
            Custom = New CustomAxes(c)
        End Sub
        ''' <summary>Sets or reads Automatic of the four standard axes together.</summary>
        Public Property Automatic As Boolean
            Get
                Return Left.Automatic AndAlso Right.Automatic AndAlso Top.Automatic AndAlso Bottom.Automatic
            End Get
            Set(v As Boolean)
                Left.Automatic = v : Right.Automatic = v : Top.Automatic = v : Bottom.Automatic = v
            End Set
        End Property
        ''' <summary>Every axis: the four standard ones then the custom ones.</summary>
        Friend Function All() As List(Of Axis)
            Dim l As New List(Of Axis) From {Left, Right, Top, Bottom}
            l.AddRange(Custom.Cast(Of Axis)())
            Return l
        End Function
    End Class

End Namespace
