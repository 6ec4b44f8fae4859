' Stand-in for Steema.TeeChart.TChart (the chart control) and its parts: series collection and groups,
' header, legend, panel, walls, aspect, zoom, export and printer. Written from QUARIDOR's calls: it
' holds what the code sets, answers what it reads, handles zoom, point dragging and series clicks with
' the mouse, raises the events the code handles, and draws through ZedGraph (Render.vb).
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles
Imports Steema.TeeChart.Tools

Namespace Steema.TeeChart

    Public Enum LegendAlignments
        Left
        Right
        Top
        Bottom
    End Enum
    Public Enum LegendTextStyles
        Plain
        LeftValue
        RightValue
        LeftPercent
        RightPercent
        XValue
        Value
        Percent
        XAndValue
        XAndPercent
    End Enum

    Public Class SeriesGroup
        Public Property Name As String = ""
        Public ReadOnly Property Series As New List(Of Series)
        Public Sub Show()
            For Each s In Series : s.Visible = True : Next
        End Sub
        Public Sub Hide()
            For Each s In Series : s.Visible = False : Next
        End Sub
    End Class

    Public Class SeriesGroups
        Inherits List(Of SeriesGroup)
        Public Overloads Function Add(name As String) As SeriesGroup
            Dim g As New SeriesGroup With {.Name = name}
            MyBase.Add(g)
            Return g
        End Function
    End Class

    Public Class SeriesCollection
        Implements IEnumerable
        Private ReadOnly owner As TChart
        Private ReadOnly list As New List(Of Series)
        Public ReadOnly Property Groups As New SeriesGroups
        Friend Sub New(c As TChart)
            owner = c
        End Sub
        Public Function Add(s As Series) As Series
            s.Chart = owner : list.Add(s) : owner.Invalidate()
            Return s
        End Function
        Default Public Property Item(i As Integer) As Series
            Get
                Return list(i)
            End Get
            Set(s As Series)
                s.Chart = owner : list(i) = s : owner.Invalidate()
            End Set
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Public Function IndexOf(s As Series) As Integer
            Return list.IndexOf(s)
        End Function
        Public Function Contains(s As Series) As Boolean
            Return list.Contains(s)
        End Function
        Public Sub RemoveAt(i As Integer)
            list(i).Chart = Nothing : list.RemoveAt(i) : owner.Invalidate()
        End Sub
        Public Sub Remove(s As Series)
            If list.Remove(s) Then s.Chart = Nothing
            owner.Invalidate()
        End Sub
        Public Sub Clear()
            list.Clear() : owner.Invalidate()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.GetEnumerator()
        End Function
    End Class

    Public Class Legend
        Public Property Visible As Boolean = True
        Public Property Alignment As LegendAlignments = LegendAlignments.Right
        Public Property TextStyle As LegendTextStyles = LegendTextStyles.Plain
        Public Property Series As Series
        Public Property ResizeChart As Boolean = True
        Public Property Inverted As Boolean
        Public Property Font As New ChartFont
        Public Property CheckBoxes As Boolean
    End Class

    Public Class Title
        Public Property Visible As Boolean = True
        Public Property Font As New ChartFont With {.Size = 10}
        Public Property Lines As String() = {}
        Public Property Text As String
            Get
                Return String.Join(vbCrLf, Lines)
            End Get
            Set(v As String)
                Lines = If(v, "").Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
            End Set
        End Property
    End Class

    Public Class Panel
        Public Property MarginLeft As Double = 3
        Public Property MarginRight As Double = 3
        Public Property MarginTop As Double = 4
        Public Property MarginBottom As Double = 4
        Public Property Color As Color = Color.White
        Public Property BorderRound As Integer
        Public Property Gradient As New Gradient
        Public Property Brush As New ChartBrush
        Public Property Transparent As Boolean
    End Class

    Public Class Wall
        Public Property Visible As Boolean = True
        Public Property Color As Color = Color.White
        Public Property Transparent As Boolean
        Public Property Gradient As New Gradient
        Public Property Brush As New ChartBrush
        Public Property Pen As New ChartPen
    End Class

    Public Class Walls
        Public Property Visible As Boolean = True
        Public Property Back As New Wall
        Public Property Left As New Wall
        Public Property Bottom As New Wall
    End Class

    Public Class Aspect
        Public Property View3D As Boolean
        Public Property Chart3DPercent As Integer = 15
        Public Property Elevation As Integer = 345
        Public Property Rotation As Integer = 345
        Public Property Orthogonal As Boolean = True
    End Class

    Public Class Zoom
        Friend Owner As TChart
        Public Property Allow As Boolean = True
        Public Property Animated As Boolean
        Public Property Zoomed As Boolean
        Public Property Active As Boolean
            Get
                Return Allow
            End Get
            Set(v As Boolean)
                Allow = v
            End Set
        End Property
        Public Sub Undo()
            Owner.UndoZoom()
        End Sub
        Public Sub ZoomRect(r As Rectangle)
            Owner.ZoomTo(r)
        End Sub
    End Class

    ''' <summary>The chart's geometry, as tools and the code reach it (TChart.Chart).</summary>
    Public Class Chart
        Friend ReadOnly Owner As TChart
        Friend Sub New(c As TChart)
            Owner = c
        End Sub
        Public ReadOnly Property ChartRect As Rectangle
            Get
                Dim sz = If(Owner.DrawSize.IsEmpty, Owner.Size, Owner.DrawSize)
                Return Owner.ComputeChartRect(sz.Width, sz.Height)
            End Get
        End Property
        Public ReadOnly Property Axes As Axes
            Get
                Return Owner.Axes
            End Get
        End Property
        Public ReadOnly Property Series As SeriesCollection
            Get
                Return Owner.Series
            End Get
        End Property
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return Owner.Tools
            End Get
        End Property
    End Class

    Public Class ImageFormat
        Private ReadOnly owner As TChart, fmt As Imaging.ImageFormat
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Enhanced As Boolean = True
        Friend Sub New(c As TChart, f As Imaging.ImageFormat)
            owner = c : fmt = f
        End Sub
        Public Sub Save(fileName As String)
            Using bmp = owner.Snapshot(Width, Height)
                If fmt Is Imaging.ImageFormat.Emf Then
                    ' No metafile encoder here: the picture is written as PNG under the name given.
                    bmp.Save(fileName, Imaging.ImageFormat.Png)
                Else
                    bmp.Save(fileName, fmt)
                End If
            End Using
        End Sub
        Public Sub Save(stream As IO.Stream)
            Using bmp = owner.Snapshot(Width, Height) : bmp.Save(stream, If(fmt Is Imaging.ImageFormat.Emf, Imaging.ImageFormat.Png, fmt)) : End Using
        End Sub
        Public Sub CopyToClipboard()
            owner.Export.CopyToClipboard()
        End Sub
    End Class

    Public Class ExportImage
        Public ReadOnly Property Bitmap As ImageFormat
        Public ReadOnly Property JPEG As ImageFormat
        Public ReadOnly Property GIF As ImageFormat
        Public ReadOnly Property PNG As ImageFormat
        Public ReadOnly Property TIFF As ImageFormat
        Public ReadOnly Property Metafile As ImageFormat
        Friend Sub New(c As TChart)
            Bitmap = New ImageFormat(c, Imaging.ImageFormat.Bmp) : JPEG = New ImageFormat(c, Imaging.ImageFormat.Jpeg)
            GIF = New ImageFormat(c, Imaging.ImageFormat.Gif) : PNG = New ImageFormat(c, Imaging.ImageFormat.Png)
            TIFF = New ImageFormat(c, Imaging.ImageFormat.Tiff) : Metafile = New ImageFormat(c, Imaging.ImageFormat.Emf)
        End Sub
    End Class

    Public Class Export
        Private ReadOnly owner As TChart
        Public ReadOnly Property Image As ExportImage
        Friend Sub New(c As TChart)
            owner = c : Image = New ExportImage(c)
        End Sub
        Public Sub CopyToClipboard()
            Clipboard.SetImage(owner.Snapshot(0, 0)) ' the clipboard keeps the picture: it is not disposed here
        End Sub
    End Class

    Public Class Printer
        Private ReadOnly owner As TChart
        Public Property Landscape As Boolean = True
        Friend Sub New(c As TChart)
            owner = c
        End Sub
        Private Function Document() As Printing.PrintDocument
            Dim d As New Printing.PrintDocument
            d.DefaultPageSettings.Landscape = Landscape
            AddHandler d.PrintPage, Sub(s, e)
                                        Using bmp = owner.Snapshot(0, 0)
                                            Dim r = e.MarginBounds, k = Math.Min(r.Width / bmp.Width, r.Height / bmp.Height)
                                            e.Graphics.DrawImage(bmp, r.X, r.Y, CInt(bmp.Width * k), CInt(bmp.Height * k))
                                        End Using
                                    End Sub
            Return d
        End Function
        Public Sub Preview()
            Using dlg As New PrintPreviewDialog With {.Document = Document()}
                dlg.ShowDialog()
            End Using
        End Sub
        Public Sub Print()
            Document().Print()
        End Sub
    End Class

    ''' <summary>The chart control.</summary>
    Public Class TChart
        Inherits UserControl

        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Axes As Axes
        Public ReadOnly Property Tools As ToolsCollection
        Public ReadOnly Property Chart As Chart
        Public ReadOnly Property Export As Export
        Public ReadOnly Property Printer As Printer
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property Header As New Title With {.Text = "TeeChart"}
        Public ReadOnly Property Footer As New Title With {.Visible = False}
        Public ReadOnly Property Panel As New Panel
        Public ReadOnly Property Walls As New Walls
        Public ReadOnly Property Aspect As New Aspect
        Public ReadOnly Property Zoom As Zoom

        Public Event ClickSeries(sender As Object, s As Series, valueIndex As Integer, e As MouseEventArgs)
        Public Event ClickAxis(sender As Object, e As MouseEventArgs)
        Public Event BeforeDrawAxes(sender As Object, g As Graphics3D)
        Public Event AfterDraw(sender As Object, g As Graphics3D)
        Public Event Zoomed As EventHandler
        Public Event UndoneZoom As EventHandler
        Public Shadows Event Scroll As EventHandler

        Public Sub New()
            Series = New SeriesCollection(Me) : Axes = New Axes(Me) : Tools = New ToolsCollection(Me)
            Chart = New Chart(Me) : Export = New Export(Me) : Printer = New Printer(Me)
            Zoom = New Zoom With {.Owner = Me}
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Friend DrawSize As Size = Size.Empty
        Public ReadOnly Property SeriesCount As Integer
            Get
                Return Series.Count
            End Get
        End Property

        ''' <summary>The plot rectangle for a chart of the given size: panel margins, header, legend and axis labels taken off.</summary>
        Friend Function ComputeChartRect(w As Integer, h As Integer) As Rectangle
            Dim l = CInt(w * Panel.MarginLeft / 100) + If(Axes.Left.Visible AndAlso Axes.Visible, 55, 10)
            Dim r = w - CInt(w * Panel.MarginRight / 100) - If(Axes.Right.Visible AndAlso Axes.Visible AndAlso Axes.Right.SeriesOn().Any(), 55, 10)
            Dim t = CInt(h * Panel.MarginTop / 100) + If(Header.Visible AndAlso Header.Text <> "", 10 + CInt(Header.Font.Size * 2 * Header.Lines.Length), 5)
            Dim b = h - CInt(h * Panel.MarginBottom / 100) - If(Axes.Bottom.Visible AndAlso Axes.Visible, 40, 10)
            If Legend.Visible AndAlso ShownInLegend().Any() Then
                Select Case Legend.Alignment
                    Case LegendAlignments.Right : r -= 130
                    Case LegendAlignments.Left : l += 130
                    Case LegendAlignments.Top : t += 25
                    Case LegendAlignments.Bottom : b -= 25
                End Select
            End If
            Return Rectangle.FromLTRB(l, t, Math.Max(l + 10, r), Math.Max(t + 10, b))
        End Function
        Friend Function ShownInLegend() As IEnumerable(Of Series)
            Return Series.Cast(Of Series)().Where(Function(s) s.Visible AndAlso s.Legend.Visible AndAlso s.ShowInLegend AndAlso s.Title <> "")
        End Function

        Public Overloads Sub Refresh()
            MyBase.Refresh()
        End Sub

        Public Sub ShowEditor()
            Using f As New Form With {.Text = "Chart editor", .Width = 420, .Height = 520, .StartPosition = FormStartPosition.CenterParent}
                f.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = Me})
                f.ShowDialog()
            End Using
            Invalidate()
        End Sub

        ' ---- zoom -------------------------------------------------------------------------------
        Private saved As List(Of Tuple(Of Axis, Boolean, Double, Double))
        Friend Sub ZoomTo(r As Rectangle)
            If saved Is Nothing Then
                saved = Axes.All().Select(Function(a) Tuple.Create(a, a.Automatic, a.Minimum, a.Maximum)).ToList()
            End If
            For Each a In Axes.All()
                Dim v0 = a.CalcPosPoint(If(a.Horizontal, r.Left, r.Bottom)), v1 = a.CalcPosPoint(If(a.Horizontal, r.Right, r.Top))
                a.SetMinMax(Math.Min(v0, v1), Math.Max(v0, v1))
            Next
            Zoom.Zoomed = True
            Invalidate()
            RaiseEvent Zoomed(Me, EventArgs.Empty)
        End Sub
        Friend Sub UndoZoom()
            If saved IsNot Nothing Then
                For Each t In saved
                    t.Item1.SetMinMax(t.Item3, t.Item4) : t.Item1.Automatic = t.Item2
                Next
                saved = Nothing
            End If
            Zoom.Zoomed = False
            Invalidate()
            RaiseEvent UndoneZoom(Me, EventArgs.Empty)
        End Sub

        ' ---- mouse ------------------------------------------------------------------------------
        Private downAt As Point, zoomBox As Rectangle?, dragTool As DragPoint, dragIndex As Integer = -1
        Private scrollTool As AxisScroll, scrollFrom As Point
        Private ReadOnly tip As New ToolTip
        Private tipText As String = ""

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            downAt = e.Location
            For Each t In Tools.OfType(Of DragPoint)()
                If e.Button = MouseButtons.Left AndAlso t.Active AndAlso t.Series IsNot Nothing AndAlso t.Series.Visible Then
                    Dim i = t.Series.Clicked(e.X, e.Y)
                    If i >= 0 Then dragTool = t : dragIndex = i : Exit For
                End If
            Next
            If dragTool Is Nothing Then
                For Each t In Tools.OfType(Of AxisScroll)()
                    If t.Active AndAlso t.Axis IsNot Nothing AndAlso t.Axis.Clicked(e.X, e.Y) Then scrollTool = t : scrollFrom = e.Location : Return
                Next
            End If
            For k = Series.Count - 1 To 0 Step -1
                Dim s = Series(k), i = s.Clicked(e.X, e.Y)
                If i >= 0 Then
                    RaiseEvent ClickSeries(Me, s, i, e)
                    Return
                End If
            Next
            If dragTool IsNot Nothing Then Return
            For Each a In Axes.All()
                If a.Visible AndAlso a.Clicked(e.X, e.Y) Then RaiseEvent ClickAxis(a, e) : Return
            Next
            If e.Button = MouseButtons.Left AndAlso Zoom.Allow Then zoomBox = New Rectangle(e.Location, Size.Empty)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button = MouseButtons.None Then dragTool = Nothing : scrollTool = Nothing : zoomBox = Nothing ' released elsewhere (a dialog took the mouse)
            If dragTool IsNot Nothing Then
                Dim s = dragTool.Series
                If dragTool.Style <> DragPointStyles.Y Then s.XValues(dragIndex) = s.XScreenToValue(e.X)
                If dragTool.Style <> DragPointStyles.X Then s.YValues(dragIndex) = s.YScreenToValue(e.Y)
                Invalidate()
                dragTool.OnDrag(dragIndex)
            ElseIf scrollTool IsNot Nothing Then
                Dim a = scrollTool.Axis, p0 = If(a.Horizontal, scrollFrom.X, scrollFrom.Y), p1 = If(a.Horizontal, e.X, e.Y)
                Dim d = a.CalcPosPoint(p0) - a.CalcPosPoint(p1)
                a.SetMinMax(a.Minimum + d, a.Maximum + d)
                scrollFrom = e.Location
                Invalidate()
                RaiseEvent Scroll(Me, EventArgs.Empty)
            ElseIf zoomBox.HasValue Then
                zoomBox = Rectangle.FromLTRB(Math.Min(downAt.X, e.X), Math.Min(downAt.Y, e.Y), Math.Max(downAt.X, e.X), Math.Max(downAt.Y, e.Y))
                Invalidate()
            Else
                Dim text = ""
                For Each t In Tools.OfType(Of MarksTip)().Where(Function(m) m.Active)
                    For k = Series.Count - 1 To 0 Step -1
                        Dim i = Series(k).Clicked(e.X, e.Y)
                        If i >= 0 Then text = t.TextOf(Series(k), i) : Exit For
                    Next
                Next
                If text <> tipText Then tipText = text : tip.SetToolTip(Me, text)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If zoomBox.HasValue Then
                Dim r = zoomBox.Value : zoomBox = Nothing
                If e.X > downAt.X + 3 AndAlso e.Y > downAt.Y + 3 Then
                    ZoomTo(r)
                ElseIf e.X < downAt.X - 3 OrElse e.Y < downAt.Y - 3 Then
                    UndoZoom()
                End If
                Invalidate()
            End If
            dragTool = Nothing : dragIndex = -1 : scrollTool = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        ' ---- drawing ----------------------------------------------------------------------------
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Render.Draw(Me, e.Graphics, Width, Height)
            If zoomBox.HasValue Then
                Using p As New Pen(Color.Black) With {.DashStyle = Drawing2D.DashStyle.Dash}
                    e.Graphics.DrawRectangle(p, zoomBox.Value)
                End Using
            End If
        End Sub
        Friend Sub RaiseBeforeDrawAxes(g As Graphics)
            RaiseEvent BeforeDrawAxes(Me, New Graphics3D(g))
        End Sub
        Friend Sub RaiseAfterDraw(g As Graphics)
            RaiseEvent AfterDraw(Me, New Graphics3D(g))
        End Sub
        ''' <summary>The chart drawn on a bitmap (its own size when w or h is 0).</summary>
        Friend Function Snapshot(w As Integer, h As Integer) As Bitmap
            If w <= 0 Then w = Math.Max(Width, 10)
            If h <= 0 Then h = Math.Max(Height, 10)
            Dim bmp As New Bitmap(w, h)
            Using g = Graphics.FromImage(bmp)
                DrawSize = New Size(w, h)
                Try
                    Render.Draw(Me, g, w, h)
                Finally
                    DrawSize = Size.Empty
                End Try
            End Using
            Return bmp
        End Function
    End Class

End Namespace
