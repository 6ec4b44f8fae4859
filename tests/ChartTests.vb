Imports System.Windows.Forms
Imports QUARIDOR
Imports Steema.TeeChart.Styles

' The chart jobs: a module's result graph (here Curve Fitting's Y(X) graph).
Public Class ChartTests
    ' A Curve Fitting project with six points y = 2x + 1: ticking graph 1 in the graph selection
    ' draws the points and the linear fit through them, with the axes on the data range.
    ' A Curve Fitting project with six points y = 2x + 1, graph 1 ticked in the graph selection.
    Private Shared Sub CurveFittingGraph()
        LogIn()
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
               ' As the data import leaves them: the whole range, SI units.
               VAR_EditPoints(1).LastPoint_Nb = 6
               For i = 1 To GEN_IndexMax
                   VAR_InfoGraph_XY(i).UnitXFactor = 1 : VAR_InfoGraph_XY(i).UnitYFactor = 1
                   VAR_InfoGraph_EditPoints(i).UnitXFactor = 1 : VAR_InfoGraph_EditPoints(i).UnitYFactor = 1
               Next
               Select_Initialisation()
               Forms.frmTOOLS_LISS_GraphTable_Selection.Show()
               Forms.frmTOOLS_LISS_GraphTable_Selection.check_1.CheckState = CheckState.Unchecked
               Forms.frmTOOLS_LISS_GraphTable_Selection.check_1.CheckState = CheckState.Checked
           End Sub)
    End Sub

    Private Shared Sub CloseProject()
        Pump(200)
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
End Class
