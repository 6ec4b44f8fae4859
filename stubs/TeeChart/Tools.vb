' Stand-in for Steema.TeeChart.Tools (the tools collection and the DragPoint, MarksTip, AxisScroll and
' ColorBand tools), written from QUARIDOR's calls. The chart's mouse handling (Chart.vb) and drawing
' (Render.vb) use them.
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles

Namespace Steema.TeeChart.Tools

    Public Enum DragPointStyles
        Both
        X
        Y
    End Enum

    Public Class Tool
        Implements IDisposable
        Friend Owner As TChart
        Private _active As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(c As Chart)
            If c IsNot Nothing Then c.Owner.Tools.Add(Me)
        End Sub
        Public Property Active As Boolean
            Get
                Return _active
            End Get
            Set(v As Boolean)
                _active = v
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
        Public Property Chart As TChart
            Get
                Return Owner
            End Get
            Set(v As TChart)
                If v IsNot Nothing Then v.Tools.Add(Me)
            End Set
        End Property
        Public Sub Dispose() Implements IDisposable.Dispose
            If Owner IsNot Nothing Then Owner.Tools.Remove(Me)
        End Sub
    End Class

    Public Class ToolsCollection
        Implements IEnumerable
        Private ReadOnly c As TChart
        Private ReadOnly list As New List(Of Tool)
        Friend Sub New(chart As TChart)
            c = chart
        End Sub
        Public Function Add(t As Tool) As Tool
            If Not list.Contains(t) Then list.Add(t)
            t.Owner = c : c.Invalidate()
            Return t
        End Function
        Public Sub Remove(t As Tool)
            If list.Remove(t) Then t.Owner = Nothing
            c.Invalidate()
        End Sub
        Public Sub RemoveAt(i As Integer)
            Remove(list(i))
        End Sub
        Public Sub Clear()
            For Each t In list.ToArray() : Remove(t) : Next
        End Sub
        Public Function IndexOf(t As Tool) As Integer
            Return list.IndexOf(t)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Tool
            Get
                Return list(i)
            End Get
        End Property
        Public Function OfType(Of T As Tool)() As IEnumerable(Of T)
            Return list.OfType(Of T)().ToList()
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToList().GetEnumerator()
        End Function
    End Class

    ''' <summary>Lets the mouse move the points of a series; raises Drag with the point's index.</summary>
    Public Class DragPoint
        Inherits Tool
        Public Property Series As Series
        Public Property Style As DragPointStyles = DragPointStyles.Both
        Public Property Cursor As Cursor = Cursors.Hand
        Public Event Drag(sender As DragPoint, index As Integer)
        Public Sub New()
        End Sub
        Public Sub New(c As Chart)
            MyBase.New(c)
        End Sub
        Friend Sub OnDrag(index As Integer)
            RaiseEvent Drag(Me, index)
        End Sub
    End Class

    ''' <summary>Shows the mark of the point under the mouse as a tooltip.</summary>
    Public Class MarksTip
        Inherits Tool
        Public Property Style As MarksStyles = MarksStyles.Label
        Public Property Series As Series
        Public Sub New()
        End Sub
        Public Sub New(c As Chart)
            MyBase.New(c)
        End Sub
        Friend Function TextOf(s As Series, i As Integer) As String
            If Series IsNot Nothing AndAlso Series IsNot s Then Return ""
            Return Render.MarkText(s, i, Style)
        End Function
    End Class

    ''' <summary>Dragging its axis with the mouse scrolls the axis range.</summary>
    Public Class AxisScroll
        Inherits Tool
        Public Property Axis As Axis
        Public Sub New()
        End Sub
        Public Sub New(c As Chart)
            MyBase.New(c)
        End Sub
    End Class

    ''' <summary>A coloured band across the chart between Start and End on its axis.</summary>
    Public Class ColorBand
        Inherits Tool
        Public Property Axis As Axis
        Public Property Brush As New ChartBrush With {.Color = Color.LightYellow}
        Public Property Pen As New ChartPen
        Public Property Start As Double
        Public Property [End] As Double
        Public Property Transparency As Integer
            Get
                Return Brush.Transparency
            End Get
            Set(v As Integer)
                Brush.Transparency = v
            End Set
        End Property
        Public Property DrawBehind As Boolean = True
        Public Property Color As Color
            Get
                Return Brush.Color
            End Get
            Set(v As Color)
                Brush.Color = v
            End Set
        End Property
        Public Sub New()
        End Sub
        Public Sub New(c As Chart)
            MyBase.New(c)
        End Sub
    End Class

End Namespace
