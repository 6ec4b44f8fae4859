' Stand-in for Steema.TeeChart.Drawing (pens, brushes, fonts and the Graphics3D canvas handed to
' BeforeDrawAxes), written from QUARIDOR's calls. Values are held and used by the ZedGraph drawing.
Imports System.Drawing.Drawing2D

Namespace Steema.TeeChart.Drawing

    Public Class ChartPen
        Public Property Color As Color = Color.Black
        Public Property Width As Integer = 1
        Public Property Visible As Boolean = True
        Public Property Style As DashStyle = DashStyle.Solid
        Public Property Transparency As Integer
        Public Property Fill As New ChartBrush
        Friend Function MakePen() As Pen
            Dim p As New Pen(Color.FromArgb(255 * (100 - Math.Max(0, Math.Min(100, Transparency))) \ 100, Color), Math.Max(1, Width))
            p.DashStyle = Style
            Return p
        End Function
    End Class

    Public Class Gradient
        Public Property Visible As Boolean
        Public Property StartColor As Color = Color.White
        Public Property MiddleColor As Color = Color.Empty
        Public Property EndColor As Color = Color.White
        Public Property Direction As Integer
    End Class

    Public Class ChartBrush
        Public Property Color As Color = Color.White
        Public Property ForegroundColor As Color = Color.Empty
        Public Property Visible As Boolean = True
        Public Property Transparency As Integer
        Public Property Gradient As New Gradient
        ''' <summary>The code sets Vertical for a filled pointer and Horizontal for a hollow one; filled is the default.</summary>
        Public Property Style As HatchStyle = HatchStyle.Vertical
    End Class

    Public Class ChartFont
        Public Property Name As String = "Arial"
        Public Property Size As Single = 8
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
        Public Property Strikeout As Boolean
        Public Property Color As Color = Color.Black
        Public Property Brush As New ChartBrush With {.Color = Color.Black}
        Friend Function DrawingFont() As Font
            Dim st As FontStyle = If(Bold, FontStyle.Bold, 0) Or If(Italic, FontStyle.Italic, 0) Or If(Underline, FontStyle.Underline, 0) Or If(Strikeout, FontStyle.Strikeout, 0)
            Return New Font(Name, Math.Max(1.0F, Size), st)
        End Function
    End Class

    ''' <summary>The base of TeeChart's objects: the code reads a series' Tag through it.</summary>
    Public Class TeeBase
        Public Property Tag As Object
    End Class

    ''' <summary>The canvas a chart event draws on: text in the chart's pixels.</summary>
    Public Class Graphics3D
        Private ReadOnly g As Graphics
        Public Property Font As New ChartFont
        Public Property Pen As New ChartPen
        Public Property Brush As New ChartBrush
        Friend Sub New(gr As Graphics)
            g = gr
        End Sub
        Public Function TextWidth(text As String) As Single
            Using f = Font.DrawingFont() : Return g.MeasureString(text, f).Width : End Using
        End Function
        Public Function TextHeight(text As String) As Single
            Using f = Font.DrawingFont() : Return g.MeasureString(text, f).Height : End Using
        End Function
        Public Sub TextOut(x As Integer, y As Integer, text As String)
            Using f = Font.DrawingFont(), b As New SolidBrush(Font.Color)
                g.DrawString(text, f, b, x, y)
            End Using
        End Sub
        Public Sub Line(x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer)
            Using p = Pen.MakePen() : g.DrawLine(p, x0, y0, x1, y1) : End Using
        End Sub
        Public ReadOnly Property Graphics As Graphics
            Get
                Return g
            End Get
        End Property
    End Class

End Namespace
