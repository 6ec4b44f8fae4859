<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Graph_XY
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TChart = New Steema.TeeChart.TChart
        Me.Points1 = New Steema.TeeChart.Styles.Points
        Me.Line1 = New Steema.TeeChart.Styles.Line
        Me.Line2 = New Steema.TeeChart.Styles.Line
        Me.Points3 = New Steema.TeeChart.Styles.Points
        Me.Points2 = New Steema.TeeChart.Styles.Points
        Me.Bar2 = New Steema.TeeChart.Styles.Bar
        Me.Line3 = New Steema.TeeChart.Styles.Line
        Me.Line4 = New Steema.TeeChart.Styles.Line
        Me.Line5 = New Steema.TeeChart.Styles.Line
        Me.Line6 = New Steema.TeeChart.Styles.Line
        Me.Line7 = New Steema.TeeChart.Styles.Line
        Me.Line8 = New Steema.TeeChart.Styles.Line
        Me.Line9 = New Steema.TeeChart.Styles.Line
        Me.Line10 = New Steema.TeeChart.Styles.Line
        Me.Line11 = New Steema.TeeChart.Styles.Line
        Me.Line12 = New Steema.TeeChart.Styles.Line
        Me.Line13 = New Steema.TeeChart.Styles.Line
        Me.Line14 = New Steema.TeeChart.Styles.Line
        Me.Line15 = New Steema.TeeChart.Styles.Line
        Me.Line16 = New Steema.TeeChart.Styles.Line
        Me.Line17 = New Steema.TeeChart.Styles.Line
        Me.DragPoint0 = New Steema.TeeChart.Tools.DragPoint
        Me.DragPoint1 = New Steema.TeeChart.Tools.DragPoint
        Me.DragPoint2 = New Steema.TeeChart.Tools.DragPoint
        Me.MarksTip1 = New Steema.TeeChart.Tools.MarksTip
        Me.popUp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SuspendLayout()
        '
        'TChart
        '
        Me.TChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TChart.Aspect.View3D = False
        Me.TChart.Axes.Automatic = True
        Me.TChart.Cursor = System.Windows.Forms.Cursors.Default
        Me.TChart.Header.Text = ""
        Me.TChart.Legend.Visible = False
        Me.TChart.Location = New System.Drawing.Point(0, 0)
        Me.TChart.Name = "TChart"
        Me.TChart.Series.Add(Me.Points1)
        Me.TChart.Series.Add(Me.Line1)
        Me.TChart.Series.Add(Me.Line2)
        Me.TChart.Series.Add(Me.Points3)
        Me.TChart.Series.Add(Me.Points2)
        Me.TChart.Series.Add(Me.Bar2)
        Me.TChart.Series.Add(Me.Line3)
        Me.TChart.Series.Add(Me.Line4)
        Me.TChart.Series.Add(Me.Line5)
        Me.TChart.Series.Add(Me.Line6)
        Me.TChart.Series.Add(Me.Line7)
        Me.TChart.Series.Add(Me.Line8)
        Me.TChart.Series.Add(Me.Line9)
        Me.TChart.Series.Add(Me.Line10)
        Me.TChart.Series.Add(Me.Line11)
        Me.TChart.Series.Add(Me.Line12)
        Me.TChart.Series.Add(Me.Line13)
        Me.TChart.Series.Add(Me.Line14)
        Me.TChart.Series.Add(Me.Line15)
        Me.TChart.Series.Add(Me.Line16)
        Me.TChart.Series.Add(Me.Line17)
        Me.TChart.Size = New System.Drawing.Size(455, 400)
        Me.TChart.TabIndex = 0
        Me.TChart.Tools.Add(Me.MarksTip1)
        '
        'Points1
        '
        Me.Points1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points1.ColorEach = False
        Me.Points1.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points1.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points1.Pointer.InflateMargins = False
        Me.Points1.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points1.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
        Me.Points1.TreatNaNAsNull = True
        Me.Points1.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points1.Tag = "series0"
        Me.Points1.Title = "origin"
        Me.Points1.Visible = False
        Me.Points1.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line1
        '
        Me.Line1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line1.ColorEach = False
        Me.Line1.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line1.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line1.Pointer.InflateMargins = False
        Me.Line1.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line1.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line1.TreatNaNAsNull = True
        Me.Line1.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line1.Tag = "series1"
        Me.Line1.Title = "pressure sensors"
        Me.Line1.Visible = False
        Me.Line1.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line2
        '
        Me.Line2.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line2.ColorEach = False
        Me.Line2.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line2.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line2.Pointer.InflateMargins = False
        Me.Line2.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line2.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line2.TreatNaNAsNull = True
        Me.Line2.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line2.Tag = "series2"
        Me.Line2.Title = "reticule line"
        Me.Line2.Visible = False
        Me.Line2.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Points3
        '
        Me.Points3.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points3.ColorEach = False
        Me.Points3.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points3.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points3.Pointer.InflateMargins = False
        Me.Points3.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points3.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
        Me.Points3.TreatNaNAsNull = True
        Me.Points3.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points3.Tag = "series3"
        Me.Points3.Title = "reticule label"
        Me.Points3.Visible = False
        Me.Points3.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Points2
        '
        Me.Points2.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points2.ColorEach = False
        Me.Points2.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points2.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points2.Pointer.InflateMargins = False
        Me.Points2.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points2.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.DiagCross
        Me.Points2.TreatNaNAsNull = True
        Me.Points2.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points2.Tag = "series4"
        Me.Points2.Title = "knots"
        Me.Points2.Visible = False
        Me.Points2.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Bar2
        '
        Me.Bar2.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Bar2.ColorEach = False
        Me.Bar2.BarRound = Steema.TeeChart.Styles.BarRounding.Side
        Me.Bar2.Pen.Visible = False
        Me.Bar2.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Bar2.Tag = "series5"
        Me.Bar2.Title = "block times"
        Me.Bar2.Visible = False
        Me.Bar2.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line3
        '
        Me.Line3.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line3.ColorEach = False
        Me.Line3.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line3.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line3.Pointer.InflateMargins = False
        Me.Line3.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line3.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line3.TreatNaNAsNull = True
        Me.Line3.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line3.Tag = "series6"
        Me.Line3.Title = "edit points 1"
        Me.Line3.Visible = False
        Me.Line3.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line4
        '
        Me.Line4.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line4.ColorEach = False
        Me.Line4.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line4.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line4.Pointer.InflateMargins = False
        Me.Line4.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line4.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line4.TreatNaNAsNull = True
        Me.Line4.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line4.Tag = "series7"
        Me.Line4.Title = "edit points 2"
        Me.Line4.Visible = False
        Me.Line4.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line5
        '
        Me.Line5.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line5.ColorEach = False
        Me.Line5.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line5.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line5.Pointer.InflateMargins = False
        Me.Line5.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line5.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line5.TreatNaNAsNull = True
        Me.Line5.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line5.Tag = "series8"
        Me.Line5.Title = "edit points 3"
        Me.Line5.Visible = False
        Me.Line5.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line6
        '
        Me.Line6.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line6.ColorEach = False
        Me.Line6.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line6.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line6.Pointer.InflateMargins = False
        Me.Line6.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line6.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line6.TreatNaNAsNull = True
        Me.Line6.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line6.Tag = "series9"
        Me.Line6.Title = "fit 1"
        Me.Line6.Visible = False
        Me.Line6.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line7
        '
        Me.Line7.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line7.ColorEach = False
        Me.Line7.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line7.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line7.Pointer.InflateMargins = False
        Me.Line7.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line7.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line7.TreatNaNAsNull = True
        Me.Line7.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line7.Tag = "series10"
        Me.Line7.Title = "fit 2"
        Me.Line7.Visible = False
        Me.Line7.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line8
        '
        Me.Line8.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line8.ColorEach = False
        Me.Line8.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line8.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line8.Pointer.InflateMargins = False
        Me.Line8.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line8.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line8.TreatNaNAsNull = True
        Me.Line8.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line8.Tag = "series11"
        Me.Line8.Title = "fit 3"
        Me.Line8.Visible = False
        Me.Line8.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line9
        '
        Me.Line9.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line9.ColorEach = False
        Me.Line9.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line9.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line9.Pointer.InflateMargins = False
        Me.Line9.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line9.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line9.TreatNaNAsNull = True
        Me.Line9.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line9.Tag = "series12"
        Me.Line9.Title = "simulation 1"
        Me.Line9.Visible = False
        Me.Line9.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line10
        '
        Me.Line10.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line10.ColorEach = False
        Me.Line10.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line10.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line10.Pointer.InflateMargins = False
        Me.Line10.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line10.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line10.TreatNaNAsNull = True
        Me.Line10.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line10.Tag = "series13"
        Me.Line10.Title = "simulation 2"
        Me.Line10.Visible = False
        Me.Line10.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line11
        '
        Me.Line11.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line11.ColorEach = False
        Me.Line11.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line11.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line11.Pointer.InflateMargins = False
        Me.Line11.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line11.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line11.TreatNaNAsNull = True
        Me.Line11.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line11.Tag = "series14"
        Me.Line11.Title = "simulation 3"
        Me.Line11.Visible = False
        Me.Line11.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line12
        '
        Me.Line12.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line12.ColorEach = False
        Me.Line12.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line12.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line12.Pointer.InflateMargins = False
        Me.Line12.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line12.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line12.TreatNaNAsNull = True
        Me.Line12.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line12.Tag = "series15"
        Me.Line12.Title = "backup 1"
        Me.Line12.Visible = False
        Me.Line12.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line13
        '
        Me.Line13.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line13.ColorEach = False
        Me.Line13.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line13.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line13.Pointer.InflateMargins = False
        Me.Line13.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line13.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line13.TreatNaNAsNull = True
        Me.Line13.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line13.Tag = "series16"
        Me.Line13.Title = "backup 2"
        Me.Line13.Visible = False
        Me.Line13.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line14
        '
        Me.Line14.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line14.ColorEach = False
        Me.Line14.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line14.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line14.Pointer.InflateMargins = False
        Me.Line14.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line14.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line14.TreatNaNAsNull = True
        Me.Line14.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line14.Tag = "series17"
        Me.Line14.Title = "backup 3"
        Me.Line14.Visible = False
        Me.Line14.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line15
        '
        Me.Line15.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line15.ColorEach = False
        Me.Line15.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line15.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line15.Pointer.InflateMargins = False
        Me.Line15.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line15.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line15.TreatNaNAsNull = True
        Me.Line15.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line15.Tag = "series18"
        Me.Line15.Title = "optimized 1"
        Me.Line15.Visible = False
        Me.Line15.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line16
        '
        Me.Line16.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line16.ColorEach = False
        Me.Line16.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line16.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line16.Pointer.InflateMargins = False
        Me.Line16.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line16.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line16.TreatNaNAsNull = True
        Me.Line16.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line16.Tag = "series19"
        Me.Line16.Title = "optimized 2"
        Me.Line16.Visible = False
        Me.Line16.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'Line17
        '
        Me.Line17.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line17.ColorEach = False
        Me.Line17.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line17.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line17.Pointer.InflateMargins = False
        Me.Line17.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line17.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Line17.TreatNaNAsNull = True
        Me.Line17.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line17.Tag = "series20"
        Me.Line17.Title = "optimized 3"
        Me.Line17.Visible = False
        Me.Line17.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        '
        'DragPoint0, DragPoint1, DragPoint2: added to the chart when points may be moved
        '
        Me.DragPoint0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DragPoint1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DragPoint2.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'MarksTip1
        '
        Me.MarksTip1.Style = Steema.TeeChart.Styles.MarksStyles.XY
        '
        'popUp
        '
        Me.popUp.Name = "popUp"
        Me.popUp.Size = New System.Drawing.Size(61, 4)
        '
        'frmGEN_Graph_XY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(455, 400)
        Me.Controls.Add(Me.TChart)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Graph_XY"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "38"
        Me.Text = "Graph XY"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
