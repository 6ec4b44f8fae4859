<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Graph_EditPoints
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Graph_EditPoints))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TChart = New Steema.TeeChart.TChart
        Me.Points1 = New Steema.TeeChart.Styles.Points
        Me.Points2 = New Steema.TeeChart.Styles.Points
        Me.Points3 = New Steema.TeeChart.Styles.Points
        Me.Points4 = New Steema.TeeChart.Styles.Points
        Me.Points5 = New Steema.TeeChart.Styles.Points
        Me.Bar1 = New Steema.TeeChart.Styles.Bar
        Me.Line1 = New Steema.TeeChart.Styles.Line
        Me.Points6 = New Steema.TeeChart.Styles.Points
        Me.Line2 = New Steema.TeeChart.Styles.Line
        Me.Line3 = New Steema.TeeChart.Styles.Line
        Me.Line4 = New Steema.TeeChart.Styles.Line
        Me.Line5 = New Steema.TeeChart.Styles.Line
        Me.Points7 = New Steema.TeeChart.Styles.Points
        Me.DragPoint1 = New Steema.TeeChart.Tools.DragPoint
        Me.MarksTip1 = New Steema.TeeChart.Tools.MarksTip
        Me.SuspendLayout()
        '
        'TChart
        '
        Me.TChart.Aspect.View3D = False
        Me.TChart.Axes.Automatic = True
        Me.TChart.Cursor = System.Windows.Forms.Cursors.Default
        Me.TChart.Legend.Visible = False
        Me.TChart.Location = New System.Drawing.Point(12, 29)
        Me.TChart.Name = "TChart"
        Me.TChart.Series.Add(Me.Points1)
        Me.TChart.Series.Add(Me.Points2)
        Me.TChart.Series.Add(Me.Points3)
        Me.TChart.Series.Add(Me.Points4)
        Me.TChart.Series.Add(Me.Points5)
        Me.TChart.Series.Add(Me.Bar1)
        Me.TChart.Series.Add(Me.Line1)
        Me.TChart.Series.Add(Me.Points6)
        Me.TChart.Series.Add(Me.Line2)
        Me.TChart.Series.Add(Me.Line3)
        Me.TChart.Series.Add(Me.Line4)
        Me.TChart.Series.Add(Me.Line5)
        Me.TChart.Series.Add(Me.Points7)
        Me.TChart.Size = New System.Drawing.Size(431, 359)
        Me.TChart.TabIndex = 0
        Me.TChart.Tools.Add(Me.DragPoint1)
        Me.TChart.Tools.Add(Me.MarksTip1)
        '
        'Points1
        '
        Me.Points1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points1.ColorEach = False
        Me.Points1.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Points1.OriginalCursor = System.Windows.Forms.Cursors.Default
        Me.Points1.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points1.Pointer.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(163, Byte), Integer))
        Me.Points1.Pointer.InflateMargins = False
        Me.Points1.Pointer.SizeDouble = 0
        Me.Points1.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points1.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Points1.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points1.Title = "origin"
        Me.Points1.TreatNaNAsNull = True
        Me.Points1.Visible = False
        Me.Points1.XValues.DataMember = "X"
        Me.Points1.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Points1.YValues.DataMember = "Y"
        '
        'Points2
        '
        Me.Points2.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Points2.ColorEach = False
        Me.Points2.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Points2.OriginalCursor = Nothing
        Me.Points2.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Points2.Pointer.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.Points2.Pointer.Dark3D = False
        Me.Points2.Pointer.Draw3D = False
        Me.Points2.Pointer.InflateMargins = False
        Me.Points2.Pointer.Pen.Width = 2
        Me.Points2.Pointer.SizeDouble = 0
        Me.Points2.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points2.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
        Me.Points2.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points2.Title = "end points"
        Me.Points2.TreatNaNAsNull = True
        Me.Points2.Visible = False
        Me.Points2.XValues.DataMember = "X"
        Me.Points2.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Points2.YValues.DataMember = "Y"
        '
        'Points3
        '
        Me.Points3.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Points3.ColorEach = False
        Me.Points3.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(12, Byte), Integer))
        Me.Points3.OriginalCursor = Nothing
        Me.Points3.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Points3.Pointer.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Points3.Pointer.InflateMargins = False
        Me.Points3.Pointer.Pen.Width = 2
        Me.Points3.Pointer.SizeDouble = 0
        Me.Points3.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points3.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.DiagCross
        Me.Points3.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points3.Title = "added points"
        Me.Points3.TreatNaNAsNull = True
        Me.Points3.Visible = False
        Me.Points3.XValues.DataMember = "X"
        Me.Points3.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Points3.YValues.DataMember = "Y"
        '
        'Points4
        '
        Me.Points4.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Points4.ColorEach = False
        Me.Points4.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(101, Byte), Integer))
        Me.Points4.OriginalCursor = Nothing
        Me.Points4.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Points4.Pointer.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(168, Byte), Integer))
        Me.Points4.Pointer.Dark3D = False
        Me.Points4.Pointer.Draw3D = False
        Me.Points4.Pointer.InflateMargins = False
        Me.Points4.Pointer.SizeDouble = 0
        Me.Points4.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points4.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Circle
        Me.Points4.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points4.Title = "knots"
        Me.Points4.TreatNaNAsNull = True
        Me.Points4.Visible = False
        Me.Points4.XValues.DataMember = "X"
        Me.Points4.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Points4.YValues.DataMember = "Y"
        '
        'Points5
        '
        Me.Points5.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points5.ColorEach = False
        Me.Points5.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Points5.OriginalCursor = Nothing
        Me.Points5.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points5.Pointer.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(107, Byte), Integer))
        Me.Points5.Pointer.InflateMargins = False
        Me.Points5.Pointer.Pen.Width = 2
        Me.Points5.Pointer.SizeDouble = 0
        Me.Points5.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points5.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
        Me.Points5.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points5.Title = "MinMax"
        Me.Points5.TreatNaNAsNull = True
        Me.Points5.Visible = False
        Me.Points5.XValues.DataMember = "X"
        Me.Points5.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Points5.YValues.DataMember = "Y"
        '
        'Bar1
        '
        Me.Bar1.BarRound = Steema.TeeChart.Styles.BarRounding.Side
        Me.Bar1.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Bar1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Bar1.ColorEach = False
        Me.Bar1.OriginalCursor = Nothing
        Me.Bar1.Pen.Color = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Bar1.Pen.Visible = False
        Me.Bar1.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Bar1.Title = "Block times"
        Me.Bar1.Visible = False
        Me.Bar1.XValues.DataMember = "X"
        Me.Bar1.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Bar1.YValues.DataMember = "Bar"
        '
        'Line1
        '
        Me.Line1.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line1.ColorEach = False
        Me.Line1.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(5, Byte), Integer), CType(CType(8, Byte), Integer))
        Me.Line1.OriginalCursor = Nothing
        Me.Line1.Pointer.InflateMargins = False
        Me.Line1.Pointer.SizeDouble = 0
        Me.Line1.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line1.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line1.Title = "reticule line"
        Me.Line1.TreatNaNAsNull = True
        Me.Line1.Visible = False
        Me.Line1.XValues.DataMember = "X"
        Me.Line1.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line1.YValues.DataMember = "Y"
        '
        'Points6
        '
        Me.Points6.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points6.ColorEach = False
        Me.Points6.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Points6.OriginalCursor = Nothing
        Me.Points6.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Points6.Pointer.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(93, Byte), Integer))
        Me.Points6.Pointer.InflateMargins = False
        Me.Points6.Pointer.SizeDouble = 0
        Me.Points6.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points6.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
        Me.Points6.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points6.Title = "reticule label"
        Me.Points6.TreatNaNAsNull = True
        Me.Points6.XValues.DataMember = "X"
        Me.Points6.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Points6.YValues.DataMember = "Y"
        '
        'Line2
        '
        Me.Line2.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line2.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line2.ColorEach = False
        Me.Line2.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.Line2.OriginalCursor = Nothing
        Me.Line2.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line2.Pointer.Dark3D = False
        Me.Line2.Pointer.Draw3D = False
        Me.Line2.Pointer.InflateMargins = False
        Me.Line2.Pointer.SizeDouble = 0
        Me.Line2.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line2.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Triangle
        Me.Line2.Pointer.Visible = True
        Me.Line2.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line2.Title = "raw data points"
        Me.Line2.TreatNaNAsNull = True
        Me.Line2.Visible = False
        Me.Line2.XValues.DataMember = "X"
        Me.Line2.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line2.YValues.DataMember = "Y"
        '
        'Line3
        '
        Me.Line3.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line3.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line3.ColorEach = False
        Me.Line3.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.Line3.OriginalCursor = Nothing
        Me.Line3.Pointer.InflateMargins = False
        Me.Line3.Pointer.SizeDouble = 0
        Me.Line3.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line3.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line3.Title = "corrected date points"
        Me.Line3.TreatNaNAsNull = True
        Me.Line3.Visible = False
        Me.Line3.XValues.DataMember = "X"
        Me.Line3.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line3.YValues.DataMember = "Y"
        '
        'Line4
        '
        Me.Line4.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line4.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line4.ColorEach = False
        Me.Line4.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Line4.OriginalCursor = Nothing
        Me.Line4.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line4.Pointer.Dark3D = False
        Me.Line4.Pointer.Draw3D = False
        Me.Line4.Pointer.InflateMargins = False
        Me.Line4.Pointer.Pen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line4.Pointer.SizeDouble = 0
        Me.Line4.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line4.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.DiagCross
        Me.Line4.Pointer.Visible = True
        Me.Line4.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line4.Title = "edited data points"
        Me.Line4.TreatNaNAsNull = True
        Me.Line4.XValues.DataMember = "X"
        Me.Line4.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line4.YValues.DataMember = "Y"
        '
        'Line5
        '
        Me.Line5.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line5.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line5.ColorEach = False
        Me.Line5.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.Line5.OriginalCursor = Nothing
        Me.Line5.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line5.Pointer.Dark3D = False
        Me.Line5.Pointer.Draw3D = False
        Me.Line5.Pointer.InflateMargins = False
        Me.Line5.Pointer.SizeDouble = 0
        Me.Line5.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Line5.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
        Me.Line5.Pointer.Visible = True
        Me.Line5.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Line5.Title = "fit"
        Me.Line5.TreatNaNAsNull = True
        Me.Line5.Visible = False
        Me.Line5.XValues.DataMember = "X"
        Me.Line5.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Line5.YValues.DataMember = "Y"
        '
        'Points7
        '
        Me.Points7.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Points7.ColorEach = False
        Me.Points7.LinePen.Color = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Points7.OriginalCursor = Nothing
        Me.Points7.Pointer.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Points7.Pointer.Brush.ForegroundColor = System.Drawing.Color.Empty
        Me.Points7.Pointer.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(163, Byte), Integer))
        Me.Points7.Pointer.Dark3D = False
        Me.Points7.Pointer.Draw3D = False
        Me.Points7.Pointer.InflateMargins = False
        Me.Points7.Pointer.Pen.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Points7.Pointer.SizeDouble = 0
        Me.Points7.Pointer.SizeUnits = Steema.TeeChart.Styles.PointerSizeUnits.Pixels
        Me.Points7.RecalcOptions = CType((((Steema.TeeChart.Styles.RecalcOptions.OnDelete Or Steema.TeeChart.Styles.RecalcOptions.OnModify) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnInsert) _
            Or Steema.TeeChart.Styles.RecalcOptions.OnClear), Steema.TeeChart.Styles.RecalcOptions)
        Me.Points7.Title = "Points for corrected data points"
        Me.Points7.TreatNaNAsNull = True
        Me.Points7.XValues.DataMember = "X"
        Me.Points7.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.Ascending
        Me.Points7.YValues.DataMember = "Y"
        '
        'DragPoint1
        '
        Me.DragPoint1.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'MarksTip1
        '
        Me.MarksTip1.Style = Steema.TeeChart.Styles.MarksStyles.XY
        '
        'frmGEN_Graph_EditPoints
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
        Me.Name = "frmGEN_Graph_EditPoints"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "37"
        Me.Text = "Curve fitting  Graph EditPoints"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TChart As Steema.TeeChart.TChart
    Friend WithEvents Points1 As Steema.TeeChart.Styles.Points
    Friend WithEvents Points2 As Steema.TeeChart.Styles.Points
    Friend WithEvents Points3 As Steema.TeeChart.Styles.Points
    Friend WithEvents Points4 As Steema.TeeChart.Styles.Points
    Friend WithEvents Points5 As Steema.TeeChart.Styles.Points
    Friend WithEvents Bar1 As Steema.TeeChart.Styles.Bar
    Friend WithEvents Line1 As Steema.TeeChart.Styles.Line
    Friend WithEvents Points6 As Steema.TeeChart.Styles.Points
    Friend WithEvents Line2 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line3 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line4 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line5 As Steema.TeeChart.Styles.Line
    Friend WithEvents Points7 As Steema.TeeChart.Styles.Points
    Friend WithEvents DragPoint1 As Steema.TeeChart.Tools.DragPoint
    Friend WithEvents MarksTip1 As Steema.TeeChart.Tools.MarksTip
#End Region
End Class
