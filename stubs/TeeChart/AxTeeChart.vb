' Stand-in for the TeeChart ActiveX control of the MAP tool (AxTeeChart.AxTChart, its surface series
' and the TeeChart enums the code names), written from QUARIDOR's calls. The surface is drawn as a
' colour grid (columns x rows, one cell per value) and exported as JPEG frames.
Imports System.Drawing.Imaging

Namespace TeeChart
    Public Enum EJPEGPerformance
        jpegBestQuality
        jpegBestSpeed
    End Enum
    Public Enum EMouseButton
        mbLeft
        mbRight
        mbMiddle
    End Enum
End Namespace

Namespace AxTeeChart

    Public Class AxPen
        Public Property Visible As Boolean = True
        Public Property Color As UInteger
    End Class

    ''' <summary>Series(i) of the ActiveX chart; asSurface gives its surface view (the same object).</summary>
    Public Class AxSeries
        Friend ReadOnly Owner As AxTChart
        Friend ReadOnly Xs As New List(Of Double), Ys As New List(Of Double), Zs As New List(Of Double)
        Public Property UseColorRange As Boolean = True
        Public Property UsePalette As Boolean
        Public Property StartColor As UInteger
        Public Property EndColor As UInteger = &HFFFFFFUI
        Public Property MidColor As UInteger = &H20000000UI
        Public Property Pen As New AxPen
        Public Property NumXValues As Integer
        Public Property NumZValues As Integer
        Public Property Active As Boolean = True
        Friend Sub New(c As AxTChart)
            Owner = c
        End Sub
        Public ReadOnly Property asSurface As AxSeries
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Ys.Count
            End Get
        End Property
        Public Sub Clear()
            Xs.Clear() : Ys.Clear() : Zs.Clear() : Owner.Invalidate()
        End Sub
        Public Function AddXYZ(x As Double, y As Double, z As Double, label As String, color As UInteger) As Integer
            Xs.Add(x) : Ys.Add(y) : Zs.Add(z)
            Return Ys.Count - 1
        End Function
        ''' <summary>The colour of a value between lo and hi: grey range or rainbow palette.</summary>
        Friend Function ColorOf(v As Double, lo As Double, hi As Double) As Color
            Dim f = If(hi > lo, (v - lo) / (hi - lo), 0.5)
            f = Math.Max(0, Math.Min(1, f))
            If UsePalette OrElse Not UseColorRange Then
                Dim hue = 240 * (1 - f), c = 1.0, x = c * (1 - Math.Abs((hue / 60) Mod 2 - 1))
                Dim rgb = {{c, x, 0.0}, {x, c, 0.0}, {0.0, c, x}, {0.0, x, c}, {x, 0.0, c}, {c, 0.0, x}}
                Dim k = Math.Min(5, CInt(Math.Floor(hue / 60)))
                Return Color.FromArgb(CInt(255 * rgb(k, 0)), CInt(255 * rgb(k, 1)), CInt(255 * rgb(k, 2)))
            End If
            Dim a = ColorTranslator.FromOle(CInt(StartColor And &HFFFFFFUI)), b = ColorTranslator.FromOle(CInt(EndColor And &HFFFFFFUI))
            Return Color.FromArgb(CInt(a.R + f * (CInt(b.R) - a.R)), CInt(a.G + f * (CInt(b.G) - a.G)), CInt(a.B + f * (CInt(b.B) - a.B)))
        End Function
    End Class

    Public Class AxPanel
        Public Property MarginTop As Integer
        Public Property MarginBottom As Integer
        Public Property MarginLeft As Integer
        Public Property MarginRight As Integer
    End Class
    Public Class AxWalls
        Public Property Visible As Boolean = True
    End Class
    Public Class AxAspect
        Public Property View3D As Boolean
        Public Property Orthogonal As Boolean = True
        Public Property Chart3DPercent As Integer = 15
        Public Property Elevation As Integer = 345
        Public Property Perspective As Integer
        Public Property Rotation As Integer = 345
    End Class

    Public Class AxExport
        Private ReadOnly owner As AxTChart
        Friend Sub New(c As AxTChart)
            owner = c
        End Sub
        ''' <summary>Writes the chart, drawn at width x height, as a JPEG of the given quality.</summary>
        Public Sub SaveToJPEGFile(fileName As String, grayScale As Boolean, performance As TeeChart.EJPEGPerformance, quality As Integer, width As Integer, height As Integer)
            Using bmp As New Bitmap(Math.Max(1, width), Math.Max(1, height))
                Using g = Graphics.FromImage(bmp) : owner.DrawGrid(g, width, height, grayScale) : End Using
                Dim codec = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
                Dim ps As New EncoderParameters(1)
                ps.Param(0) = New EncoderParameter(Encoder.Quality, CLng(Math.Max(0, Math.Min(100, quality))))
                bmp.Save(fileName, codec, ps)
            End Using
        End Sub
    End Class

    Public Class AxTChart
        Inherits UserControl
        Implements ComponentModel.ISupportInitialize
        Private ReadOnly list As New List(Of AxSeries)
        Public Property OcxState As AxHost.State
        Public ReadOnly Property Panel As New AxPanel
        Public ReadOnly Property Walls As New AxWalls
        Public ReadOnly Property Aspect As New AxAspect
        Public ReadOnly Property Export As AxExport
        Public Sub New()
            list.Add(New AxSeries(Me))
            Export = New AxExport(Me)
            DoubleBuffered = True
        End Sub
        Public ReadOnly Property Series(index As Integer) As AxSeries
            Get
                Return list(index)
            End Get
        End Property
        Public ReadOnly Property SeriesCount As Integer
            Get
                Return list.Count
            End Get
        End Property
        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Sub Repaint()
            Refresh()
        End Sub
        Public Sub ShowEditor()
            Using f As New Form With {.Text = "Chart editor", .Width = 400, .Height = 400}
                f.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = Me.Aspect})
                f.ShowDialog()
            End Using
            Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            DrawGrid(e.Graphics, Width, Height, False)
        End Sub
        ''' <summary>Draws series 0 as a grid of NumXValues columns by NumZValues rows, one colour per value.</summary>
        Friend Sub DrawGrid(g As Graphics, w As Integer, h As Integer, gray As Boolean)
            g.Clear(Color.White)
            Dim s = list(0)
            If s.Count = 0 Then Return
            Dim x0 = s.Xs.Min(), x1 = s.Xs.Max(), z0 = s.Zs.Min(), z1 = s.Zs.Max()
            Dim lo = s.Ys.Min(), hi = s.Ys.Max()
            Dim l = w * Panel.MarginLeft / 100.0, r = w - w * Panel.MarginRight / 100.0
            Dim t = h * Panel.MarginTop / 100.0, b = h - h * Panel.MarginBottom / 100.0
            Dim cw = (r - l) / (x1 - x0 + 1), chh = (b - t) / (z1 - z0 + 1)
            For i = 0 To s.Count - 1
                Dim c = s.ColorOf(s.Ys(i), lo, hi)
                If gray Then Dim v = CInt(0.3 * c.R + 0.59 * c.G + 0.11 * c.B) : c = Color.FromArgb(v, v, v)
                Using br As New SolidBrush(c)
                    g.FillRectangle(br, CSng(l + (s.Xs(i) - x0) * cw), CSng(b - (s.Zs(i) - z0 + 1) * chh), CSng(cw + 1), CSng(chh + 1))
                End Using
            Next
        End Sub
    End Class

    ' Event arguments of the ActiveX chart, named by handlers of frmGEN_Graph_XY that no event reaches.
    Public Class ITChartEvents_OnGetSeriesMarkEvent
        Public seriesIndex As Integer, valueIndex As Integer, markText As String
    End Class
    Public Class ITChartEvents_OnMouseDownEvent
        Public button As TeeChart.EMouseButton, shift As Integer, x As Integer, y As Integer
    End Class
    Public Class ITChartEvents_OnMouseEnterSeriesEvent
        Public seriesIndex As Integer
    End Class
    Public Class ITChartEvents_OnMouseLeaveSeriesEvent
        Public seriesIndex As Integer
    End Class
    Public Class ITChartEvents_OnClickAxisEvent
        Public axis As Integer, button As TeeChart.EMouseButton, shift As Integer, x As Integer, y As Integer
    End Class

End Namespace
