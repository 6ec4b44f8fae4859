Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QUARIDOR
Imports Steema.TeeChart.Styles

' The chart jobs: a module's result graph (here Curve Fitting's Y(X) graph and PMD_Multi's panel
' graph) with its mouse work, settings window and export, the point editor's graph, and 2D Maps.
Public Class ChartTests
    ' A Curve Fitting project with six points y = 2x + 1, graph 1 ticked in the graph selection.
    Private Shared Sub CurveFittingGraph()
        LogIn()
        Messages.Clear()
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               Forms.frmGEN_Home.Show()
               Forms.frmGEN_Home.cmdLISS.PerformClick()
               With VAR_DataPoints(1)
                   .NbPoints = 6
                   ReDim .Values_SI(3, 6)
                   For i = 1 To 6
                       .Values_SI(1, i) = i : .Values_SI(2, i) = 2 * i + 1 : .Values_SI(3, i) = i
                   Next
               End With
               ' As the data import leaves them: the whole range.
               VAR_EditPoints(1).LastPoint_Nb = 6
               Select_Initialisation()
               Forms.frmTOOLS_LISS_GraphTable_Selection.Show()
               Forms.frmTOOLS_LISS_GraphTable_Selection.check_1.CheckState = CheckState.Unchecked
               Forms.frmTOOLS_LISS_GraphTable_Selection.check_1.CheckState = CheckState.Checked
           End Sub)
    End Sub

    ' Closes the project; no fault has escaped to the message loop, no unit factor was missing meanwhile.
    Private Shared Sub CloseProject()
        Pump(200)
        Assert.DoesNotContain(Messages, Function(m) m.StartsWith("exception") OrElse m.Contains("unit factor"))
        Ui(Sub()
               Navigation.Modif = False
               Forms.frmGEN_Main.mnuFileNew.PerformClick()
           End Sub)
    End Sub

    ' The graph draws the points and the linear fit through them, with the axes on the data range.
    <Fact>
    Public Sub CurveFittingGraphShowsPointsFitAndAxes()
        CurveFittingGraph()
        Ui(Sub()
               Dim chart = frmVAR_Graph_XY(1).TChart
               Assert.True(frmVAR_Graph_XY(1).Visible)
               Dim shown = chart.Series.Cast(Of Series)().Where(Function(s) s.Active AndAlso s.Count > 0).ToList()
               Dim pts = shown.Single(Function(s) s.Count = 6)
               Assert.Equal({1.0, 3.0, 6.0, 13.0}, {pts.XValues(0), pts.YValues(0), pts.XValues(5), pts.YValues(5)})
               Dim fit = shown.Single(Function(s) s.Count > 6)
               For k = 0 To fit.Count - 1 Step 50
                   Assert.Equal(2 * fit.XValues(k) + 1, fit.YValues(k), 6)
               Next
               Assert.Equal({1.0, 6.0, 3.0, 13.0}, {chart.Axes.Bottom.Minimum, chart.Axes.Bottom.Maximum, chart.Axes.Left.Minimum, chart.Axes.Left.Maximum})
               ' A table of one column whose header is a single field: the field labels the column, the value stays.
               With GEN_TableData : .NbCol = 2 : .NbRow = 1 : .tableau = {"", vbCr & "1" & vbTab & "5"} : .header = {"", "x (cm)"} : End With
               GEN_Affichage_Table(" table")
               Dim t = Application.OpenForms.OfType(Of frmGEN_Table)().Last()
               Assert.Equal({"5", "x (cm)"}, {CStr(t.flextable(0, 0).Value), CStr(t.flextable.Columns(0).HeaderCell.Value)})
               t.Close()
           End Sub)
        CloseProject()
    End Sub

    ' A control's own event, as it raises it (e.g. "MouseDown", "DoubleClick", "Validating").
    Private Shared Sub Raise(c As Control, what As String, e As EventArgs)
        GetType(Control).GetMethod("On" & what, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub
    ' The chart's left-button mouse events at a point of the chart.
    Friend Shared Sub Mouse(chart As Control, what As String, x As Integer, y As Integer)
        Raise(chart, "Mouse" & what, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub
    Private Shared Sub Xdo(args As String)
        Using x = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
            x.WaitForExit(5000)
        End Using
    End Sub

    ' Dragging a box down-right zooms on it (the window title says so), dragging back up-left undoes
    ' the zoom; a Shift-click on the curve at (3, 7) shows the number and value of the point there.
    <Fact>
    Public Sub GraphZoomsUndoesAndShowsAPointOnShiftClick()
        CurveFittingGraph()
        Dim g = frmVAR_Graph_XY(1)
        Dim chart = g.TChart, at As Drawing.Point
        Ui(Sub()
               Dim bx = chart.Axes.Bottom, ly = chart.Axes.Left
               Dim x0 = bx.CalcXPosValue(2), y0 = ly.CalcYPosValue(12), x1 = bx.CalcXPosValue(4), y1 = ly.CalcYPosValue(4)
               Mouse(chart, "Down", x0, y0)
               Mouse(chart, "Move", x1, y1)
               Mouse(chart, "Up", x1, y1)
               Assert.EndsWith("(zoomed in)", g.Text)
               Assert.Equal(2, bx.Minimum, 1) : Assert.Equal(4, bx.Maximum, 1) : Assert.Equal(4, ly.Minimum, 1) : Assert.Equal(12, ly.Maximum, 1)
               Mouse(chart, "Down", x1, y1)
               Mouse(chart, "Move", x0, y0)
               Mouse(chart, "Up", x0, y0)
               Assert.DoesNotContain("zoom", g.Text)
               Assert.Equal({1.0, 6.0, 3.0, 13.0}, {bx.Minimum, bx.Maximum, ly.Minimum, ly.Maximum})
               g.Activate() : chart.Focus()
               at = chart.PointToScreen(New Drawing.Point(chart.Width \ 2, chart.Height \ 2))
           End Sub)
        Messages.Clear()
        ' The key goes to the window under the pointer (no window manager here), which may take a while to see it.
        Xdo($"mousemove {at.X} {at.Y}")
        Dim shift As Boolean
        For i = 1 To 10
            Xdo("keydown shift")
            Pump(300)
            Ui(Sub() shift = Control.ModifierKeys = Keys.Shift)
            If shift Then Exit For
        Next
        Ui(Sub() Mouse(chart, "Down", chart.Axes.Bottom.CalcXPosValue(3), chart.Axes.Left.CalcYPosValue(7)))
        Xdo("keyup shift")
        Pump(400)
        Dim shown = Text.RegularExpressions.Regex.Match(Messages.Single(), "^Point # \d+\r\n\(x, y\): \(([\d.]+), ([\d.]+)\)$")
        Assert.True(shown.Success)
        Assert.InRange(Val(shown.Groups(1).Value), 2.95, 3.05) : Assert.InRange(Val(shown.Groups(2).Value), 6.9, 7.1)
        CloseProject()
    End Sub

    ' The settings window a double-click on the chart opens: the fit hidden and shown again dashed,
    ' the X axis set to 2..5, a log Y axis and a new title all show on the chart.
    <Fact>
    Public Sub ChartSettingsChangeWhatTheChartShows()
        CurveFittingGraph()
        Dim chart = frmVAR_Graph_XY(1).TChart
        Ui(Sub()
               Raise(chart, "DoubleClick", EventArgs.Empty)
               Dim f = Forms.frmGEN_DisplayGraph_XY
               Assert.True(f.Visible)
               Dim fit = f.CurvesDisplay.Single(Function(d) CStr(d.Tag) = "Analytical")
               fit._checkCurve_0.CheckState = CheckState.Unchecked
               Assert.False(chart.Series(9).Visible)
               fit._checkCurve_0.CheckState = CheckState.Checked
               Assert.True(chart.Series(9).Visible)
               Raise(fit.FrameCurvesDisplay, "Click", EventArgs.Empty)
               f.CurveProperties(0).cboLineStyle.SelectedIndex = 1
               Assert.Equal(Drawing.Drawing2D.DashStyle.Dash, CType(chart.Series(9), Line).LinePen.Style)
               f.SSTab1.SelectedIndex = 1
               With f.AxisProperties(0)
                   .checkAuto.CheckState = CheckState.Unchecked
                   .txtMin.Text = "2" : Raise(.txtMin, "Validating", New System.ComponentModel.CancelEventArgs)
                   .txtMax.Text = "5" : Raise(.txtMax, "Validating", New System.ComponentModel.CancelEventArgs)
               End With
               Assert.Equal({2.0, 5.0}, {chart.Axes.Bottom.Minimum, chart.Axes.Bottom.Maximum})
               f.AxisProperties(1).checkLogScale.CheckState = CheckState.Checked
               Assert.True(chart.Axes.Left.Logarithmic)
               f.SSTab1.SelectedIndex = 2
               f.txtGraphTitle.Text = "Linear fit" : Raise(f.txtGraphTitle, "Validating", New System.ComponentModel.CancelEventArgs)
               Assert.StartsWith("Linear fit", chart.Header.Text)
               f.Close()
           End Sub)
        CloseProject()
    End Sub

    ' In the settings window a graph title typed, then Tab, is applied with no message, and so is an
    ' X title typed, then Shift+Tab (Mono validated the focused box on each activation of the window,
    ' until the stack overflowed).
    <Fact>
    Public Sub GraphTitleTypedThenTabIsApplied()
        CurveFittingGraph()
        Dim chart = frmVAR_Graph_XY(1).TChart
        Ui(Sub()
               Raise(chart, "DoubleClick", EventArgs.Empty)
               Dim f = Forms.frmGEN_DisplayGraph_XY
               f.SSTab1.SelectedIndex = 2
               f.txtGraphTitle.Focus()
               f.txtGraphTitle.Text = "Linear fit"
               f.SelectNextControl(f.txtGraphTitle, True, True, True, True)
               Assert.StartsWith("Linear fit", chart.Header.Text)
               f.txtXTitle.Text = "time"
               f.SelectNextControl(f.txtXTitle, False, True, True, True)
               Assert.StartsWith("time", chart.Axes.Bottom.Title.Text)
               f.Close()
           End Sub)
        Assert.DoesNotContain(Messages, Function(m) m.StartsWith("error"))
        CloseProject()
    End Sub

    ' A log axis cannot start at 0: a minimum of 0 typed for a log X axis puts the axis back on
    ' automatic (the data range, 1 to 6) instead of drawing it from 0.
    <Fact>
    Public Sub LogAxisGivenAZeroMinimumFallsBackToTheDataRange()
        CurveFittingGraph()
        Dim chart = frmVAR_Graph_XY(1).TChart
        Ui(Sub()
               Raise(chart, "DoubleClick", EventArgs.Empty)
               Dim f = Forms.frmGEN_DisplayGraph_XY
               f.SSTab1.SelectedIndex = 1
               With f.AxisProperties(0)
                   .checkLogScale.CheckState = CheckState.Checked
                   .checkAuto.CheckState = CheckState.Unchecked
                   .txtMin.Text = "0" : Raise(.txtMin, "Validating", New System.ComponentModel.CancelEventArgs)
               End With
               Assert.True(chart.Axes.Bottom.Logarithmic)
               Assert.True(chart.Axes.Bottom.Automatic)
               Assert.Equal({1.0, 6.0}, {chart.Axes.Bottom.Minimum, chart.Axes.Bottom.Maximum})
               f.Close()
           End Sub)
        CloseProject()
    End Sub

    ' Export in the settings window: the save dialog (answered here as a user would: type PNG, a
    ' file name, Save) leads to the chart's picture written as a PNG of the chart's size.
    <Fact>
    Public Sub ChartExportsToAnImageFile()
        CurveFittingGraph()
        Dim dir = Path.Combine(Path.GetTempPath(), "chart-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file = Path.Combine(dir, "graph.png")
        Dim chart = frmVAR_Graph_XY(1).TChart
        Ui(Sub()
               AnswerFileDialog(file, 5)
               Raise(chart, "DoubleClick", EventArgs.Empty)
               Forms.frmGEN_DisplayGraph_XY.SSTab1.SelectedIndex = 3
               Forms.frmGEN_DisplayGraph_XY.cmdExport.PerformClick()
               Forms.frmGEN_DisplayGraph_XY.Close()
               Using img = Drawing.Image.FromFile(file)
                   Assert.Equal(Drawing.Imaging.ImageFormat.Png.Guid, img.RawFormat.Guid)
                   Assert.Equal(chart.Size, img.Size)
               End Using
           End Sub)
        Directory.Delete(dir, True)
        CloseProject()
    End Sub

    ' 2D Maps: two Campbell files (a header line, then "row, column, value" records of a 3 x 2 grid)
    ' exported as an animation: one numbered JPEG frame per file, each drawing its own grid
    ' (grey levels: the lowest value black, the highest white). A third file asked for is missing:
    ' that is reported and the animation ends; an emptied column box is ignored.
    <Fact>
    Public Sub MapWritesOneJpegFramePerCampbellFile()
        LogIn()
        Dim dir = Path.Combine(Path.GetTempPath(), "map-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For n = 1 To 2
            File.WriteAllLines(Path.Combine(dir, "camp.000" & n), {"Campbell"}.Concat(Enumerable.Range(1, 6).Select(Function(i) $"{(i - 1) \ 3 + 1},{(i - 1) Mod 3 + 1},{If(n = 1, i, 7 - i)}")))
        Next
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               Forms.frmGEN_Home.Show()
               Forms.frmGEN_Home.cmdMap.Enabled = True : Forms.frmGEN_Home.cmdMap.Visible = True
               Forms.frmGEN_Home.cmdMap.PerformClick()
               GEN_Info.Dir_Ascii = dir & Path.DirectorySeparatorChar
               With Forms.frmTOOLS_MAP_Home
                   For Each t In {(.txtNbCols, ""), (.txtNbCols, "3"), (.txtNbRows, "2"), (.txtNb_TextLines, "1")}
                       t.Item1.Text = t.Item2 : Raise(t.Item1, "Leave", EventArgs.Empty)
                   Next
                   .txtNbFiles.Text = "3" : .txtFirstFile_Name.Text = "camp" : .txtIncrement.Text = "1" : .txtFirstFile_Nb.Text = "1"
                   AnswerFileDialog(Path.Combine(dir, "frame"))
                   .cmdExport.PerformClick()
                   Assert.Equal(6, .TChart1.Series(0).Count)
                   Assert.Contains(Messages, Function(m) m.StartsWith("error in loading file"))
                   .Close()
               End With
           End Sub)
        For n = 1 To 2
            Using img As New Drawing.Bitmap(Path.Combine(dir, $"frame_{n}.jpg"))
                Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
                Assert.Equal(New Drawing.Size(750, 300), img.Size)
                Dim first = img.GetPixel(125, 225).GetBrightness(), last = img.GetPixel(625, 75).GetBrightness()
                Assert.True(If(n = 1, first < 0.1 And last > 0.9, first > 0.9 And last < 0.1))
            End Using
        Next
        Directory.Delete(dir, True)
    End Sub

    ' In the point editor (Edit points, then Move), dragging edit point 3 from (3, 7) up to y = 9
    ' moves it there in the data and on the chart; the main window's Undo puts it back. A
    ' double-click on the editor's chart opens its settings window.
    <Fact>
    Public Sub EditPointDragMovesItAndUndoRestoresIt()
        CurveFittingGraph()
        Ui(Sub()
               Forms.frmTOOLS_LISS_Home.cmdEditPoints.PerformClick()
               Forms.frmGEN_EditPoints.cmdMove.PerformClick()
               Dim chart = frmVAR_Graph_EditPoints(1).TChart, edited = chart.Series(10)
               Dim x = chart.Axes.Bottom.CalcXPosValue(3)
               Mouse(chart, "Down", x, chart.Axes.Left.CalcYPosValue(7))
               Mouse(chart, "Move", x, chart.Axes.Left.CalcYPosValue(9))
               Mouse(chart, "Up", x, chart.Axes.Left.CalcYPosValue(9))
               Assert.Equal(3, VAR_EditPoints(1).Values_SI(1, 3), 1) : Assert.Equal(9, VAR_EditPoints(1).Values_SI(2, 3), 1)
               Assert.Equal(9, edited.YValues(2), 1)
               Forms.frmGEN_Main._mnuEditUndo_1.PerformClick()
               Assert.Equal({3.0, 7.0}, {VAR_EditPoints(1).Values_SI(1, 3), VAR_EditPoints(1).Values_SI(2, 3)})
               Assert.Equal(7.0, edited.YValues(2))
               Raise(chart, "DoubleClick", EventArgs.Empty)
               Assert.True(Forms.frmGEN_DisplayGraph_EditPoints.Visible)
               Forms.frmGEN_DisplayGraph_EditPoints.Close()
           End Sub)
        CloseProject()
    End Sub

    ' Two drags of edit point 3 (7 to 9, then 9 to 11) kept by calculate: a move started and
    ' cancelled leaves the undo records and position as they were, so Undo takes back the second
    ' drag, and after one more cancelled move, the first.
    <Fact>
    Public Sub CancelledMoveKeepsTheUndoPosition()
        CurveFittingGraph()
        Ui(Sub()
               Forms.frmTOOLS_LISS_Home.cmdEditPoints.PerformClick()
               Dim ed = Forms.frmGEN_EditPoints
               ed.cmdMove.PerformClick()
               Dim chart = frmVAR_Graph_EditPoints(1).TChart
               For Each y In {9.0, 11.0}
                   Dim x = chart.Axes.Bottom.CalcXPosValue(3)
                   Mouse(chart, "Down", x, chart.Axes.Left.CalcYPosValue(y - 2))
                   Mouse(chart, "Move", x, chart.Axes.Left.CalcYPosValue(y))
                   Mouse(chart, "Up", x, chart.Axes.Left.CalcYPosValue(y))
               Next
               Assert.Equal(11, VAR_EditPoints(1).Values_SI(2, 3), 1)
               ed.cmdCalculate.PerformClick()
               For Each y In {9.0, 7.0}
                   ed.cmdMove.PerformClick()
                   ed.cmdresetMove.PerformClick()
                   Forms.frmGEN_Main._mnuEditUndo_1.PerformClick()
                   Assert.Equal(y, VAR_EditPoints(1).Values_SI(2, 3), 1)
               Next
           End Sub)
        CloseProject()
    End Sub

    ' PMD_Multi: the board's panel graph, ticked in the graph selection, has one Y axis per active
    ' channel (two custom axes beside the left one), each marked with its legend box; its settings
    ' window has one axis tab per Y axis.
    <Fact>
    Public Sub MultiChannelPanelGraphHasOneAxisAndLegendPerChannel()
        LogIn()
        Messages.Clear()
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               Forms.frmGEN_Home.Show()
               Raise(Forms.frmGEN_Home.cmdPMD_Multi, "Click", EventArgs.Empty)
               For i = 1 To 3 : Channel(i).Actif = True : Next
               Forms.frmGEN_Main.mnuDisplayGraph.PerformClick()
               Forms.frmDAQ_GraphTable_Selection_Multi.checkChannel_Display(DAQ.Total_NumberChannels + 1).CheckState = CheckState.Checked
               Dim g = frmVAR_Graph_XY(CShort(Forms.frmDAQ_GraphTable_Selection_Multi.checkChannel_Display(DAQ.Total_NumberChannels + 1).Tag))
               Assert.Equal(2, g.TChart.Axes.Custom.Count)
               Assert.Equal(3, g.Controls.OfType(Of PictureBox)().Count(Function(p) p.Visible))
               Raise(g.TChart, "DoubleClick", EventArgs.Empty)
               Assert.Equal(3, Forms.frmGEN_DisplayGraph_XY.SSTabAxeY.TabPages.Count)
               Assert.Equal(4, Forms.frmGEN_DisplayGraph_XY.AxisProperties.Length)     ' the X axis and one per Y axis
               Forms.frmGEN_DisplayGraph_XY.Close()
               Forms.frmDAQ_GraphTable_Selection_Multi.Close()
           End Sub)
        CloseProject()
    End Sub

    ' Two Phase Flow history matching on interpolated Kr: in the Kr result graph, dragging the third
    ' point of the reference fluid's Kr up to 0.4 moves that edit point; the main window's Undo puts
    ' it back.
    <Fact>
    Public Sub ResultGraphEditPointDragMovesItAndUndoRestoresIt()
        LogIn()
        Messages.Clear()
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               Forms.frmGEN_Home.Show()
               Forms.frmGEN_Home.cmdTPF.PerformClick()
               ' Both Kr as five data points, interpolated.
               For k = 2 To 3
                   With VAR_DataPoints(k)
                       .NbPoints = 5 : ReDim .Values_SI(3, 5)
                       For i = 1 To 5
                           .Values_SI(1, i) = 0.1 + 0.15 * i : .Values_SI(2, i) = If(k = 2, (i / 6) ^ 2, (1 - i / 6) ^ 2) : .Values_SI(3, i) = i
                       Next
                   End With
                   VAR_InfoProperties(k).Analytical_Type = "Akima Interpolation"
                   Indice = k : GEN_DataPoints_to_EditPoints()
               Next
               ' The Kr graph is open when the Kr history match starts.
               Indice = 4 : VAR_DisplayGraph_XY(4).Visible = True : TPF_Lance_Graph_XY()
               Application.OpenForms.OfType(Of frmTPF_Home)().Last().cmdOptim.PerformClick()
               Forms.frmTPF_Optim_Home.cmdKr.PerformClick()
               Dim chart = frmVAR_Graph_XY(4).TChart, kr = chart.Series(7)
               Dim x0 = kr.XValues(2), y0 = kr.YValues(2), px = kr.CalcXPos(2), py = kr.GetVertAxis.CalcYPosValue(0.4)
               Mouse(chart, "Down", px, kr.CalcYPos(2)) : Mouse(chart, "Move", px, py) : Mouse(chart, "Up", px, py)
               Assert.Equal(0.4, VAR_EditPoints(2).Values_SI(2, 3), 2)
               Assert.Equal(0.4, chart.Series(7).YValues(2), 2)
               frmVAR_Graph_XY(4).Activate()
               Forms.frmGEN_Main._mnuEditUndo_1.PerformClick()
               Assert.Equal({x0, y0}, {VAR_EditPoints(2).Values_SI(1, 3), VAR_EditPoints(2).Values_SI(2, 3)})
               Assert.Equal(y0, chart.Series(7).YValues(2))
               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(w) w.GetType().Name Like "frmTPF*" OrElse w Is frmVAR_Graph_XY(4)).Reverse().ToList()
                   f.Close()
               Next
           End Sub)
        CloseProject()
    End Sub

    ' Copy to clipboard (as the graph's menu does) puts the chart's picture there.
    <Fact>
    Public Sub GraphCopiesToTheClipboard()
        CurveFittingGraph()
        Ui(Sub()
               Clipboard.Clear()
               GEN_Info.GraphExport_Clip_Type = "bmp"
               GEN_Graph_Copy_Clipboard(frmVAR_Graph_XY(1).TChart)
               Assert.True(Clipboard.ContainsImage())
           End Sub)
        CloseProject()
    End Sub
    ' Two Phase Flow with Corey Kr, at a start that reads the saved preferences (the display
    ' template unfilled, as in a new process): the Kr graph ticked in the graph selection draws
    ' both model curves, Kr ref and Kr non-ref, with the model's values.
    <Fact>
    Public Sub TwoPhaseFlowKrGraphDrawsTheModelCurves()
        LogIn()
        Messages.Clear()
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               GEN_DisplayGraph_Sauvegarde_XY = Nothing
               ' The start's version (My.Application.Info: QUARIDOR.exe's when it runs; under the runner it may be the tests').
               GEN_Info.Version = GetType(frmGEN_Main).Assembly.GetName().Version.Major
               GENOpen_GetSetting()
               TPF_CleanUp()
               Forms.frmGEN_Home.Show()
               Forms.frmGEN_Home.cmdTPF.PerformClick()
               Application.OpenForms.OfType(Of frmTPF_Home)().Last().cmdKr.PerformClick()
               Forms.frmTPF_Kr_Home.cmdCorey.PerformClick()
               Forms.frmTPF_Kr_Home.Close()
               Forms.frmTPF_GraphTable_Selection.Show()
               Forms.frmTPF_GraphTable_Selection.checkKr_S.CheckState = CheckState.Checked
               Dim curves = frmVAR_Graph_XY(4).TChart.Series.Cast(Of Series)().Where(Function(c) c.Active AndAlso c.Count > 50).ToList()
               Assert.Equal(2, curves.Count)
               For k = 0 To 1
                   Dim kr As Double, ok As Boolean, c = curves(k), i = c.Count \ 2
                   Indice = k + 2 : Calcul_Analytical(c.XValues(i), kr, ok)
                   Assert.Equal(kr, c.YValues(i), 6)
               Next
               Forms.frmTPF_GraphTable_Selection.Close()
               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(w) w.GetType().Name Like "frmTPF*" OrElse w Is frmVAR_Graph_XY(4)).Reverse().ToList()
                   f.Close()
               Next
           End Sub)
        CloseProject()
    End Sub
End Class
