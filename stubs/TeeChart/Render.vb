' Part of the TeeChart stand-in: draws a TChart through ZedGraph. The ZedGraph pane gets the chart's
' own plot rectangle and axis ranges, so what it draws sits where the Axis.Calc* functions say.
Imports Steema.TeeChart.Styles
Imports Steema.TeeChart.Tools
Imports ZG = ZedGraph

Namespace Steema.TeeChart

    Friend Module Render

        Private Function Symbol(p As PointerStyles) As ZG.SymbolType
            Select Case p
                Case PointerStyles.Rectangle : Return ZG.SymbolType.Square
                Case PointerStyles.Circle, PointerStyles.SmallDot : Return ZG.SymbolType.Circle
                Case PointerStyles.Triangle, PointerStyles.LeftTriangle, PointerStyles.RightTriangle : Return ZG.SymbolType.Triangle
                Case PointerStyles.DownTriangle : Return ZG.SymbolType.TriangleDown
                Case PointerStyles.Cross : Return ZG.SymbolType.Plus
                Case PointerStyles.DiagCross : Return ZG.SymbolType.XCross
                Case PointerStyles.Star : Return ZG.SymbolType.Star
                Case PointerStyles.Diamond : Return ZG.SymbolType.Diamond
                Case Else : Return ZG.SymbolType.None
            End Select
        End Function

        Private Sub SetFont(fs As ZG.FontSpec, f As Drawing.ChartFont)
            fs.Family = f.Name : fs.Size = f.Size : fs.FontColor = f.Color
            fs.IsBold = f.Bold : fs.IsItalic = f.Italic : fs.IsUnderline = f.Underline
            fs.Border.IsVisible = False : fs.Fill.IsVisible = False
        End Sub

        ''' <summary>Copies one TeeChart axis onto a ZedGraph axis.</summary>
        Private Sub SetAxis(z As ZG.Axis, a As Axis, show As Boolean, g As Graphics)
            z.IsVisible = show AndAlso a.Visible
            Dim lo = a.Minimum, hi = a.Maximum
            If a.Logarithmic AndAlso (lo <= 0 OrElse hi <= 0) Then a.Logarithmic = False
            z.Type = If(a.Logarithmic, ZG.AxisType.Log, If(a.IsDateTime, ZG.AxisType.Date, ZG.AxisType.Linear))
            z.Scale.Min = lo : z.Scale.Max = hi
            z.Scale.MinAuto = False : z.Scale.MaxAuto = False
            z.Scale.MinGrace = 0 : z.Scale.MaxGrace = 0
            If a.Increment > 0 AndAlso Not a.Logarithmic AndAlso (hi - lo) / a.Increment < 200 Then z.Scale.MajorStep = a.Increment : z.Scale.MajorStepAuto = False
            z.Scale.IsReverse = a.Inverted
            z.Scale.IsVisible = a.Labels.Visible
            Dim labelFormat = If(a.IsDateTime, a.Labels.DateTimeFormat, a.Labels.ValueFormat)
            If labelFormat <> "" Then z.Scale.Format = labelFormat : z.Scale.FormatAuto = False
            SetFont(z.Scale.FontSpec, a.Labels.Font)
            z.Title.Text = a.Title.Caption : z.Title.IsVisible = a.Title.Visible AndAlso a.Title.Caption <> ""
            SetFont(z.Title.FontSpec, a.Title.Font)
            z.MajorGrid.IsVisible = a.Grid.Visible : z.MajorGrid.Color = a.Grid.Color
            z.MinorGrid.IsVisible = a.MinorGrid.Visible : z.MinorGrid.Color = a.MinorGrid.Color
            z.MinorTic.IsAllTics = a.MinorTicks.Visible
            z.Color = a.AxisPen.Color
            Using f = a.Labels.Font.DrawingFont()
                Dim w = Math.Max(g.MeasureString(Fmt(lo), f).Width, g.MeasureString(Fmt(hi), f).Width)
                a.Labels.Size = New Size(If(a.Horizontal, 0, CInt(w)), f.Height)
            End Using
        End Sub

        Private Function Pts(s As Series, idx As IEnumerable(Of Integer)) As ZG.PointPairList
            Dim l As New ZG.PointPairList
            For Each i In idx
                Dim x = s.XValues(i), y = s.YValues(i)
                If Double.IsNaN(x) OrElse Double.IsNaN(y) Then l.Add(ZG.PointPairBase.Missing, ZG.PointPairBase.Missing) Else l.Add(x, y)
            Next
            Return l
        End Function

        Private Sub Place(c As ZG.CurveItem, s As Series, pane As ZG.GraphPane, yIndex As Dictionary(Of Axis, Integer), ch As TChart)
            Dim v = s.GetVertAxis()
            If v Is ch.Axes.Right Then
                c.IsY2Axis = True
            ElseIf yIndex.ContainsKey(v) Then
                c.YAxisIndex = yIndex(v)
            End If
            c.IsX2Axis = s.GetHorizAxis() Is ch.Axes.Top
        End Sub

        Friend Function Fmt(v As Double) As String
            Return v.ToString("#,##0.###")
        End Function

        ''' <summary>The text of a point's mark in the given style.</summary>
        Friend Function MarkText(s As Series, i As Integer, style As MarksStyles) As String
            Dim y = s.YValues(i), x = s.XValues(i), lab = s.Labels(i)
            Select Case style
                Case MarksStyles.Value : Return Fmt(y)
                Case MarksStyles.XValue : Return Fmt(x)
                Case MarksStyles.XY : Return Fmt(x) & " " & Fmt(y)
                Case MarksStyles.LabelValue : Return If(lab = "", "", lab & " ") & Fmt(y)
                Case MarksStyles.Percent, MarksStyles.PercentTotal, MarksStyles.LabelPercent, MarksStyles.LabelPercentTotal
                    Dim tot = s.YValues.Items.Sum()
                    Return If(style = MarksStyles.LabelPercent OrElse style = MarksStyles.LabelPercentTotal, lab & " ", "") & If(tot = 0, "", (100 * y / tot).ToString("0.##") & " %")
                Case Else : Return If(lab <> "", lab, Fmt(y))
            End Select
        End Function

        Friend Sub Draw(ch As TChart, g As Graphics, w As Integer, h As Integer)
            g.Clear(ch.Panel.Color)
            If w < 30 OrElse h < 30 Then Return
            Try
                DrawPane(ch, g, w, h)
            Catch ex As Exception
                g.DrawString(ex.Message, SystemFonts.DefaultFont, Brushes.Red, 2, 2)
            End Try
        End Sub

        Private Sub DrawPane(ch As TChart, g As Graphics, w As Integer, h As Integer)
            Dim rect = ch.ComputeChartRect(w, h)
            Dim pane As New ZG.GraphPane(New RectangleF(0, 0, w, h), ch.Header.Text, "", "")
            pane.IsFontsScaled = False
            pane.Border.IsVisible = False
            pane.Title.IsVisible = ch.Header.Visible AndAlso ch.Header.Text <> ""
            SetFont(pane.Title.FontSpec, ch.Header.Font)
            pane.Fill = If(ch.Panel.Gradient.Visible, New ZG.Fill(ch.Panel.Gradient.StartColor, ch.Panel.Gradient.EndColor, 90.0F), New ZG.Fill(ch.Panel.Color))
            pane.Chart.Fill = New ZG.Fill(If(ch.Walls.Visible AndAlso ch.Walls.Back.Visible AndAlso Not ch.Walls.Back.Transparent, ch.Walls.Back.Color, ch.Panel.Color))
            pane.Chart.Rect = rect
            pane.Chart.IsRectAuto = False
            pane.Legend.IsVisible = ch.Legend.Visible
            pane.Legend.Position = {ZG.LegendPos.Left, ZG.LegendPos.Right, ZG.LegendPos.Top, ZG.LegendPos.Bottom}(ch.Legend.Alignment)
            SetFont(pane.Legend.FontSpec, ch.Legend.Font)

            Dim ax = ch.Axes
            SetAxis(pane.XAxis, ax.Bottom, ax.Visible, g)
            SetAxis(pane.X2Axis, ax.Top, ax.Visible AndAlso ax.Top.SeriesOn().Any(), g)
            SetAxis(pane.YAxis, ax.Left, ax.Visible, g)
            SetAxis(pane.Y2Axis, ax.Right, ax.Visible AndAlso ax.Right.SeriesOn().Any(), g)
            Dim yIndex As New Dictionary(Of Axis, Integer)
            For Each a As Axis In ax.Custom
                If a.Horizontal Then Continue For
                Dim z As New ZG.YAxis(a.Title.Caption)
                pane.YAxisList.Add(z) : yIndex(a) = pane.YAxisList.Count - 1
                SetAxis(z, a, ax.Visible, g)
            Next

            For Each band In ch.Tools.OfType(Of ColorBand)()
                If Not band.Active OrElse band.Axis Is Nothing Then Continue For
                Dim c = Color.FromArgb(255 * (100 - Math.Max(0, Math.Min(100, band.Brush.Transparency))) \ 100, band.Brush.Color)
                Dim a0 = band.Axis.CalcPosValue(band.Start), a1 = band.Axis.CalcPosValue(band.End)
                Dim r = If(band.Axis.Horizontal, RectangleF.FromLTRB(Math.Min(a0, a1), rect.Top, Math.Max(a0, a1), rect.Bottom),
                                                 RectangleF.FromLTRB(rect.Left, Math.Min(a0, a1), rect.Right, Math.Max(a0, a1)))
                Dim box As New ZG.BoxObj((r.X - rect.X) / rect.Width, (r.Y - rect.Y) / rect.Height, r.Width / rect.Width, r.Height / rect.Height, Color.Empty, c)
                box.Location.CoordinateFrame = ZG.CoordType.ChartFraction
                box.Border.IsVisible = band.Pen.Visible AndAlso band.Pen.Transparency < 100
                box.ZOrder = ZG.ZOrder.E_BehindCurves
                pane.GraphObjList.Add(box)
            Next

            For Each s As Series In ch.Series
                If Not s.Visible OrElse s.Count = 0 OrElse TypeOf s Is Bar Then Continue For
                Dim cp = TryCast(s, CustomPoint)
                Dim all = Enumerable.Range(0, s.Count)
                Dim inLegend = s.Legend.Visible AndAlso s.ShowInLegend AndAlso s.Title <> ""
                If TypeOf s Is Line Then ' the line is drawn in the series colour with the LinePen's width and style
                    Dim li = pane.AddCurve(s.Title, Pts(s, all), s.Color, ZG.SymbolType.None)
                    li.Line.IsVisible = cp.LinePen.Visible
                    li.Line.Width = Math.Max(1, cp.LinePen.Width)
                    li.Line.Style = cp.LinePen.Style
                    li.Label.IsVisible = inLegend
                    Place(li, s, pane, yIndex, ch)
                    inLegend = False
                End If
                If cp IsNot Nothing AndAlso cp.Pointer.Visible Then
                    ' one symbol curve per style and colour, so GetPointerStyle and point colours show
                    For Each grp In all.GroupBy(Function(i) Tuple.Create(cp.StyleOf(i), cp.PointerColor(i)))
                        Dim si = pane.AddCurve(If(inLegend, s.Title, ""), Pts(s, grp), grp.Key.Item2, Symbol(grp.Key.Item1))
                        si.Line.IsVisible = False
                        si.Symbol.Size = Math.Max(2, 2 * Math.Max(cp.Pointer.HorizSize, cp.Pointer.VertSize) - 1)
                        si.Symbol.Fill = If(cp.Pointer.Brush.Visible, New ZG.Fill(grp.Key.Item2), New ZG.Fill(Color.Empty))
                        si.Symbol.Fill.IsVisible = cp.Pointer.Brush.Visible
                        si.Symbol.Border.IsVisible = cp.Pointer.Pen.Visible
                        Dim lineOnly = {PointerStyles.Cross, PointerStyles.DiagCross, PointerStyles.Star, PointerStyles.SmallDot}.Contains(grp.Key.Item1)
                        si.Symbol.Border.Color = If(cp.Pointer.Brush.Visible AndAlso Not lineOnly, cp.Pointer.Pen.Color, grp.Key.Item2)
                        si.Symbol.Border.Width = Math.Max(1, cp.Pointer.Pen.Width)
                        si.Label.IsVisible = inLegend
                        Place(si, s, pane, yIndex, ch)
                        inLegend = False
                    Next
                End If
            Next

            pane.AxisChange(g)
            pane.Chart.Rect = rect
            pane.Draw(g)

            Dim clip = g.Clip
            g.SetClip(rect)
            For Each b In ch.Series.OfType(Of Bar)().Where(Function(x) x.Visible)
                For i = 0 To b.Count - 1
                    Using br As New SolidBrush(b.PointColor(i)) : g.FillRectangle(br, b.BarRect(i)) : End Using
                    If b.Pen.Visible Then Using p = b.Pen.MakePen() : g.DrawRectangle(p, b.BarRect(i)) : End Using
                Next
            Next
            g.Clip = clip
            For Each s As Series In ch.Series
                If Not s.Visible OrElse Not s.Marks.Visible Then Continue For
                Using f = s.Marks.Font.DrawingFont(), br As New SolidBrush(s.Marks.Font.Color)
                    For i = 0 To s.Count - 1
                        Dim t = MarkText(s, i, s.Marks.Style)
                        If t <> "" Then g.DrawString(t, f, br, s.CalcXPos(i) + 3, s.CalcYPos(i) - f.Height - 2)
                    Next
                End Using
            Next
            ch.RaiseBeforeDrawAxes(g)
            ch.RaiseAfterDraw(g)
        End Sub

    End Module

End Namespace
