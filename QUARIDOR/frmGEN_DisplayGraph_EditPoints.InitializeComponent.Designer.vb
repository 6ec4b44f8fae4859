Partial Class frmGEN_DisplayGraph_EditPoints
    Inherits System.Windows.Forms.Form

    'La procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.Frame13 = New System.Windows.Forms.GroupBox
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.CurveProperties0 = New CurveProperties
        Me.Frame9 = New System.Windows.Forms.GroupBox
        Me.tChartCurveList = New Steema.TeeChart.ChartListBox(Me.components)
        Me.checkAnalytical_P = New System.Windows.Forms.CheckBox
        Me.checkDataPoints_P = New System.Windows.Forms.CheckBox
        Me.checkeditPoints_P = New System.Windows.Forms.CheckBox
        Me.checkDataPoints_L = New System.Windows.Forms.CheckBox
        Me.checkeditPoints_Cor_P = New System.Windows.Forms.CheckBox
        Me.checkeditPoints_Cor_L = New System.Windows.Forms.CheckBox
        Me.checkeditPoints_L = New System.Windows.Forms.CheckBox
        Me.checkAnalytical_L = New System.Windows.Forms.CheckBox
        Me.checkEndPoints = New System.Windows.Forms.CheckBox
        Me.checkAddedPoints = New System.Windows.Forms.CheckBox
        Me.checkMinMax = New System.Windows.Forms.CheckBox
        Me.checkOrigine = New System.Windows.Forms.CheckBox
        Me.checkKnots = New System.Windows.Forms.CheckBox
        Me.txtNbPoints = New System.Windows.Forms.TextBox
        Me.checkReticule = New System.Windows.Forms.CheckBox
        Me.CheckBlocTimes = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.AxisProperties1 = New AxisProperties
        Me.AxisProperties0 = New AxisProperties
        Me.CheckEchangeAxe = New System.Windows.Forms.CheckBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.txtGridWidth = New System.Windows.Forms.NumericUpDown
        Me.optionDash = New System.Windows.Forms.RadioButton
        Me.optionDot = New System.Windows.Forms.RadioButton
        Me.optionSolid = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblAxesFormatNb = New System.Windows.Forms.Label
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cmdSaveDefault = New System.Windows.Forms.Button
        Me.cmdLoadDefault = New System.Windows.Forms.Button
        Me.cmdDefault_Cancel = New System.Windows.Forms.Button
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.HScroll3 = New System.Windows.Forms.HScrollBar
        Me.HScroll4 = New System.Windows.Forms.HScrollBar
        Me.VScroll3 = New System.Windows.Forms.VScrollBar
        Me.VScroll4 = New System.Windows.Forms.VScrollBar
        Me.cmdMargin_Reset = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.CheckNoBackColor = New System.Windows.Forms.CheckBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.cmdPanelColor = New System.Windows.Forms.Button
        Me.checkGradient = New System.Windows.Forms.CheckBox
        Me.txtStartColor = New System.Windows.Forms.TextBox
        Me.txtEndColor = New System.Windows.Forms.TextBox
        Me.cmdStartColor = New System.Windows.Forms.Button
        Me.cmdEndColor = New System.Windows.Forms.Button
        Me.Frame10 = New System.Windows.Forms.GroupBox
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Option3 = New System.Windows.Forms.RadioButton
        Me.Option4 = New System.Windows.Forms.RadioButton
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.cmdDefault_Caption = New System.Windows.Forms.Button
        Me.txtYTitle = New System.Windows.Forms.TextBox
        Me.txtXTitle = New System.Windows.Forms.TextBox
        Me.txtGraphTitle = New System.Windows.Forms.TextBox
        Me.cmdFontsTitle = New System.Windows.Forms.Button
        Me.HScrollLabelY = New System.Windows.Forms.HScrollBar
        Me.HScrollLabelX = New System.Windows.Forms.HScrollBar
        Me.checkXunitInCaption = New System.Windows.Forms.CheckBox
        Me.checkYunitInCaption = New System.Windows.Forms.CheckBox
        Me._LabelDistanceAxe_0 = New System.Windows.Forms.Label
        Me._LabelDistanceAxe_1 = New System.Windows.Forms.Label
        Me._LabelTitreAxes_0 = New System.Windows.Forms.Label
        Me.LabelGraphTitle = New System.Windows.Forms.Label
        Me._LabelTitreAxes_1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.cmdprint2 = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.cmdExport = New System.Windows.Forms.Button
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.OptionJPEG = New System.Windows.Forms.RadioButton
        Me.CommandCopy = New System.Windows.Forms.Button
        Me.OptionBitmap = New System.Windows.Forms.RadioButton
        Me.OptionMetafile = New System.Windows.Forms.RadioButton
        Me.frameJPRG = New System.Windows.Forms.GroupBox
        Me.optionJPEG_bitmap = New System.Windows.Forms.RadioButton
        Me.optionJPEG_Metafile = New System.Windows.Forms.RadioButton
        Me.checkJPEG_Gray = New System.Windows.Forms.CheckBox
        Me.optionJPEG_JPEG = New System.Windows.Forms.RadioButton
        Me.checkJPEG_Speed = New System.Windows.Forms.CheckBox
        Me.HScroll_JPEG = New System.Windows.Forms.HScrollBar
        Me.optionJPEG_PropH = New System.Windows.Forms.RadioButton
        Me.optionJPEG_PropV = New System.Windows.Forms.RadioButton
        Me.txtJPEG_SizeH = New System.Windows.Forms.TextBox
        Me.txtJPEG_SizeV = New System.Windows.Forms.TextBox
        Me.optionJPEG_HV = New System.Windows.Forms.RadioButton
        Me.lblFile_Size = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblQuality = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage
        Me.FrameFormat_Table = New System.Windows.Forms.GroupBox
        Me.txtXFormat_Table = New System.Windows.Forms.TextBox
        Me.txtYFormat_Table = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.checkTable = New System.Windows.Forms.CheckBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.checkPanelBorder = New System.Windows.Forms.CheckBox
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.cmdBackColor = New System.Windows.Forms.Button
        Me.CommonDialog_Font = New System.Windows.Forms.FontDialog
        Me.CommonDialog_Color = New System.Windows.Forms.ColorDialog
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.txtGridWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.frameJPRG.SuspendLayout()
        Me._SSTab1_TabPage4.SuspendLayout()
        Me.FrameFormat_Table.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(328, 176)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(57, 25)
        Me.cmdValidate.TabIndex = 2
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13.Location = New System.Drawing.Point(336, 112)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(145, 49)
        Me.Frame13.TabIndex = 1
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "graph size"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(8, 16)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 3
        Me.SSTab1.Size = New System.Drawing.Size(257, 575)
        Me.SSTab1.TabIndex = 0
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.CurveProperties0)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame9)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(249, 549)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "curves"
        '
        'CurveProperties0
        '
        Me.CurveProperties0.LineColor = System.Drawing.Color.Blue
        Me.CurveProperties0.LineSize = 4
        Me.CurveProperties0.LineStyle = 0
        Me.CurveProperties0.Location = New System.Drawing.Point(12, 488)
        Me.CurveProperties0.Name = "CurveProperties0"
        Me.CurveProperties0.Size = New System.Drawing.Size(230, 23)
        Me.CurveProperties0.SymColor = System.Drawing.Color.Blue
        Me.CurveProperties0.SymSize = 4
        Me.CurveProperties0.symstyle = 0
        Me.CurveProperties0.TabIndex = 1
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.tChartCurveList)
        Me.Frame9.Controls.Add(Me.checkAnalytical_P)
        Me.Frame9.Controls.Add(Me.checkDataPoints_P)
        Me.Frame9.Controls.Add(Me.checkeditPoints_P)
        Me.Frame9.Controls.Add(Me.checkDataPoints_L)
        Me.Frame9.Controls.Add(Me.checkeditPoints_Cor_P)
        Me.Frame9.Controls.Add(Me.checkeditPoints_Cor_L)
        Me.Frame9.Controls.Add(Me.checkeditPoints_L)
        Me.Frame9.Controls.Add(Me.checkAnalytical_L)
        Me.Frame9.Controls.Add(Me.checkEndPoints)
        Me.Frame9.Controls.Add(Me.checkAddedPoints)
        Me.Frame9.Controls.Add(Me.checkMinMax)
        Me.Frame9.Controls.Add(Me.checkOrigine)
        Me.Frame9.Controls.Add(Me.checkKnots)
        Me.Frame9.Controls.Add(Me.txtNbPoints)
        Me.Frame9.Controls.Add(Me.checkReticule)
        Me.Frame9.Controls.Add(Me.CheckBlocTimes)
        Me.Frame9.Controls.Add(Me.Label8)
        Me.Frame9.Controls.Add(Me.Label39)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(4, 3)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(245, 475)
        Me.Frame9.TabIndex = 0
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Curves"
        '
        'tChartCurveList
        '
        Me.tChartCurveList.AllowDrop = True
        Me.tChartCurveList.FormattingEnabled = True
        Me.tChartCurveList.Location = New System.Drawing.Point(3, 317)
        Me.tChartCurveList.MultiSelect = False
        Me.tChartCurveList.Name = "tChartCurveList"
        Me.tChartCurveList.OtherItems = Nothing
        Me.tChartCurveList.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.tChartCurveList.Size = New System.Drawing.Size(230, 100)
        Me.tChartCurveList.TabIndex = 18
        '
        'checkAnalytical_P
        '
        Me.checkAnalytical_P.BackColor = System.Drawing.SystemColors.Control
        Me.checkAnalytical_P.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkAnalytical_P.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkAnalytical_P.Location = New System.Drawing.Point(36, 246)
        Me.checkAnalytical_P.Name = "checkAnalytical_P"
        Me.checkAnalytical_P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkAnalytical_P.Size = New System.Drawing.Size(17, 17)
        Me.checkAnalytical_P.TabIndex = 14
        Me.checkAnalytical_P.Text = "Check4"
        Me.checkAnalytical_P.UseVisualStyleBackColor = False
        '
        'checkDataPoints_P
        '
        Me.checkDataPoints_P.BackColor = System.Drawing.SystemColors.Control
        Me.checkDataPoints_P.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDataPoints_P.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDataPoints_P.Location = New System.Drawing.Point(36, 174)
        Me.checkDataPoints_P.Name = "checkDataPoints_P"
        Me.checkDataPoints_P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDataPoints_P.Size = New System.Drawing.Size(17, 17)
        Me.checkDataPoints_P.TabIndex = 8
        Me.checkDataPoints_P.Text = "Check4"
        Me.checkDataPoints_P.UseVisualStyleBackColor = False
        '
        'checkeditPoints_P
        '
        Me.checkeditPoints_P.BackColor = System.Drawing.SystemColors.Control
        Me.checkeditPoints_P.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkeditPoints_P.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkeditPoints_P.Location = New System.Drawing.Point(36, 222)
        Me.checkeditPoints_P.Name = "checkeditPoints_P"
        Me.checkeditPoints_P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkeditPoints_P.Size = New System.Drawing.Size(17, 17)
        Me.checkeditPoints_P.TabIndex = 12
        Me.checkeditPoints_P.Text = "Check4"
        Me.checkeditPoints_P.UseVisualStyleBackColor = False
        '
        'checkDataPoints_L
        '
        Me.checkDataPoints_L.BackColor = System.Drawing.SystemColors.Control
        Me.checkDataPoints_L.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDataPoints_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDataPoints_L.Location = New System.Drawing.Point(68, 174)
        Me.checkDataPoints_L.Name = "checkDataPoints_L"
        Me.checkDataPoints_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDataPoints_L.Size = New System.Drawing.Size(113, 17)
        Me.checkDataPoints_L.TabIndex = 9
        Me.checkDataPoints_L.Text = "raw data points"
        Me.checkDataPoints_L.UseVisualStyleBackColor = False
        '
        'checkeditPoints_Cor_P
        '
        Me.checkeditPoints_Cor_P.BackColor = System.Drawing.SystemColors.Control
        Me.checkeditPoints_Cor_P.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkeditPoints_Cor_P.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkeditPoints_Cor_P.Location = New System.Drawing.Point(36, 198)
        Me.checkeditPoints_Cor_P.Name = "checkeditPoints_Cor_P"
        Me.checkeditPoints_Cor_P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkeditPoints_Cor_P.Size = New System.Drawing.Size(17, 17)
        Me.checkeditPoints_Cor_P.TabIndex = 10
        Me.checkeditPoints_Cor_P.Text = "Check4"
        Me.checkeditPoints_Cor_P.UseVisualStyleBackColor = False
        '
        'checkeditPoints_Cor_L
        '
        Me.checkeditPoints_Cor_L.BackColor = System.Drawing.SystemColors.Control
        Me.checkeditPoints_Cor_L.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkeditPoints_Cor_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkeditPoints_Cor_L.Location = New System.Drawing.Point(68, 198)
        Me.checkeditPoints_Cor_L.Name = "checkeditPoints_Cor_L"
        Me.checkeditPoints_Cor_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkeditPoints_Cor_L.Size = New System.Drawing.Size(129, 17)
        Me.checkeditPoints_Cor_L.TabIndex = 11
        Me.checkeditPoints_Cor_L.Text = "corrected data points"
        Me.checkeditPoints_Cor_L.UseVisualStyleBackColor = False
        '
        'checkeditPoints_L
        '
        Me.checkeditPoints_L.BackColor = System.Drawing.SystemColors.Control
        Me.checkeditPoints_L.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkeditPoints_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkeditPoints_L.Location = New System.Drawing.Point(68, 222)
        Me.checkeditPoints_L.Name = "checkeditPoints_L"
        Me.checkeditPoints_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkeditPoints_L.Size = New System.Drawing.Size(113, 17)
        Me.checkeditPoints_L.TabIndex = 13
        Me.checkeditPoints_L.Text = "edited data points"
        Me.checkeditPoints_L.UseVisualStyleBackColor = False
        '
        'checkAnalytical_L
        '
        Me.checkAnalytical_L.BackColor = System.Drawing.SystemColors.Control
        Me.checkAnalytical_L.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkAnalytical_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkAnalytical_L.Location = New System.Drawing.Point(68, 246)
        Me.checkAnalytical_L.Name = "checkAnalytical_L"
        Me.checkAnalytical_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkAnalytical_L.Size = New System.Drawing.Size(113, 17)
        Me.checkAnalytical_L.TabIndex = 15
        Me.checkAnalytical_L.Text = "fit (edited data)"
        Me.checkAnalytical_L.UseVisualStyleBackColor = False
        '
        'checkEndPoints
        '
        Me.checkEndPoints.BackColor = System.Drawing.SystemColors.Control
        Me.checkEndPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkEndPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkEndPoints.Location = New System.Drawing.Point(8, 64)
        Me.checkEndPoints.Name = "checkEndPoints"
        Me.checkEndPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkEndPoints.Size = New System.Drawing.Size(73, 17)
        Me.checkEndPoints.TabIndex = 2
        Me.checkEndPoints.Text = "end points"
        Me.checkEndPoints.UseVisualStyleBackColor = False
        '
        'checkAddedPoints
        '
        Me.checkAddedPoints.BackColor = System.Drawing.SystemColors.Control
        Me.checkAddedPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkAddedPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkAddedPoints.Location = New System.Drawing.Point(112, 64)
        Me.checkAddedPoints.Name = "checkAddedPoints"
        Me.checkAddedPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkAddedPoints.Size = New System.Drawing.Size(97, 17)
        Me.checkAddedPoints.TabIndex = 3
        Me.checkAddedPoints.Text = "points added"
        Me.checkAddedPoints.UseVisualStyleBackColor = False
        '
        'checkMinMax
        '
        Me.checkMinMax.BackColor = System.Drawing.SystemColors.Control
        Me.checkMinMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkMinMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkMinMax.Location = New System.Drawing.Point(8, 88)
        Me.checkMinMax.Name = "checkMinMax"
        Me.checkMinMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkMinMax.Size = New System.Drawing.Size(81, 17)
        Me.checkMinMax.TabIndex = 4
        Me.checkMinMax.Text = "Min or Max"
        Me.checkMinMax.UseVisualStyleBackColor = False
        '
        'checkOrigine
        '
        Me.checkOrigine.BackColor = System.Drawing.SystemColors.Control
        Me.checkOrigine.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkOrigine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkOrigine.Location = New System.Drawing.Point(8, 40)
        Me.checkOrigine.Name = "checkOrigine"
        Me.checkOrigine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkOrigine.Size = New System.Drawing.Size(89, 17)
        Me.checkOrigine.TabIndex = 0
        Me.checkOrigine.Text = "orgine 0-0"
        Me.checkOrigine.UseVisualStyleBackColor = False
        '
        'checkKnots
        '
        Me.checkKnots.BackColor = System.Drawing.SystemColors.Control
        Me.checkKnots.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkKnots.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkKnots.Location = New System.Drawing.Point(112, 88)
        Me.checkKnots.Name = "checkKnots"
        Me.checkKnots.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkKnots.Size = New System.Drawing.Size(57, 17)
        Me.checkKnots.TabIndex = 5
        Me.checkKnots.Text = "knots"
        Me.checkKnots.UseVisualStyleBackColor = False
        '
        'txtNbPoints
        '
        Me.txtNbPoints.AcceptsReturn = True
        Me.txtNbPoints.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbPoints.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbPoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbPoints.Location = New System.Drawing.Point(136, 291)
        Me.txtNbPoints.MaxLength = 0
        Me.txtNbPoints.Name = "txtNbPoints"
        Me.txtNbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbPoints.Size = New System.Drawing.Size(41, 20)
        Me.txtNbPoints.TabIndex = 17
        Me.txtNbPoints.Text = "500"
        '
        'checkReticule
        '
        Me.checkReticule.BackColor = System.Drawing.SystemColors.Control
        Me.checkReticule.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkReticule.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkReticule.Location = New System.Drawing.Point(112, 40)
        Me.checkReticule.Name = "checkReticule"
        Me.checkReticule.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkReticule.Size = New System.Drawing.Size(81, 17)
        Me.checkReticule.TabIndex = 1
        Me.checkReticule.Text = "reticle"
        Me.checkReticule.UseVisualStyleBackColor = False
        '
        'CheckBlocTimes
        '
        Me.CheckBlocTimes.AutoSize = True
        Me.CheckBlocTimes.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBlocTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBlocTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBlocTimes.Location = New System.Drawing.Point(48, 120)
        Me.CheckBlocTimes.Name = "CheckBlocTimes"
        Me.CheckBlocTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBlocTimes.Size = New System.Drawing.Size(79, 17)
        Me.CheckBlocTimes.TabIndex = 6
        Me.CheckBlocTimes.Text = "block times"
        Me.CheckBlocTimes.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(32, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(97, 17)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "points  curves"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(5, 285)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(132, 32)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "nb of points in analytical curves or tables"
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.AxisProperties1)
        Me._SSTab1_TabPage1.Controls.Add(Me.AxisProperties0)
        Me._SSTab1_TabPage1.Controls.Add(Me.CheckEchangeAxe)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage1.Controls.Add(Me.lblAxesFormatNb)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(249, 549)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "axes"
        '
        'AxisProperties1
        '
        Me.AxisProperties1.ActiveTextBoxFormat = Nothing
        Me.AxisProperties1.AutoScale = 0
        Me.AxisProperties1.AxeFormat = "0.000"
        Me.AxisProperties1.Caption = ""
        Me.AxisProperties1.FontColor = System.Drawing.Color.Black
        Me.AxisProperties1.FontName = "Microsoft Sans Serif"
        Me.AxisProperties1.FontSize = 8.25!
        Me.AxisProperties1.FontStyle = System.Drawing.FontStyle.Regular
        Me.AxisProperties1.GridMajor = 0
        Me.AxisProperties1.GridMinor = 0
        Me.AxisProperties1.Increment = "1"
        Me.AxisProperties1.Location = New System.Drawing.Point(0, 206)
        Me.AxisProperties1.LogScale = 0
        Me.AxisProperties1.Max = "1"
        Me.AxisProperties1.Min = "12/07/10 12:09:31"
        Me.AxisProperties1.Name = "AxisProperties1"
        Me.AxisProperties1.Separation = 1
        Me.AxisProperties1.Size = New System.Drawing.Size(249, 210)
        Me.AxisProperties1.TabIndex = 1
        Me.AxisProperties1.TickMinor = 0
        Me.AxisProperties1.txtIncrementF = Nothing
        Me.AxisProperties1.txtMaxF = Nothing
        Me.AxisProperties1.txtMinF = Nothing
        Me.AxisProperties1.unit = ""
        Me.AxisProperties1.Unittype = "Unit"
        '
        'AxisProperties0
        '
        Me.AxisProperties0.ActiveTextBoxFormat = Nothing
        Me.AxisProperties0.AutoScale = 0
        Me.AxisProperties0.AxeFormat = "0.000"
        Me.AxisProperties0.Caption = ""
        Me.AxisProperties0.FontColor = System.Drawing.Color.Black
        Me.AxisProperties0.FontName = "Microsoft Sans Serif"
        Me.AxisProperties0.FontSize = 8.25!
        Me.AxisProperties0.FontStyle = System.Drawing.FontStyle.Regular
        Me.AxisProperties0.GridMajor = 0
        Me.AxisProperties0.GridMinor = 0
        Me.AxisProperties0.Increment = "1"
        Me.AxisProperties0.Location = New System.Drawing.Point(0, 3)
        Me.AxisProperties0.LogScale = 0
        Me.AxisProperties0.Max = "1"
        Me.AxisProperties0.Min = "12/07/10 12:09:31"
        Me.AxisProperties0.Name = "AxisProperties0"
        Me.AxisProperties0.Separation = 1
        Me.AxisProperties0.Size = New System.Drawing.Size(249, 210)
        Me.AxisProperties0.TabIndex = 0
        Me.AxisProperties0.TickMinor = 0
        Me.AxisProperties0.txtIncrementF = Nothing
        Me.AxisProperties0.txtMaxF = Nothing
        Me.AxisProperties0.txtMinF = Nothing
        Me.AxisProperties0.unit = ""
        Me.AxisProperties0.Unittype = "Unit"
        '
        'CheckEchangeAxe
        '
        Me.CheckEchangeAxe.AutoSize = True
        Me.CheckEchangeAxe.BackColor = System.Drawing.SystemColors.Control
        Me.CheckEchangeAxe.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckEchangeAxe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckEchangeAxe.Location = New System.Drawing.Point(44, 505)
        Me.CheckEchangeAxe.Name = "CheckEchangeAxe"
        Me.CheckEchangeAxe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckEchangeAxe.Size = New System.Drawing.Size(152, 17)
        Me.CheckEchangeAxe.TabIndex = 3
        Me.CheckEchangeAxe.Text = "X : left axis, Y : bottom axis"
        Me.CheckEchangeAxe.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txtGridWidth)
        Me.Frame3.Controls.Add(Me.optionDash)
        Me.Frame3.Controls.Add(Me.optionDot)
        Me.Frame3.Controls.Add(Me.optionSolid)
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(5, 457)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(241, 41)
        Me.Frame3.TabIndex = 2
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Major Grid"
        '
        'txtGridWidth
        '
        Me.txtGridWidth.Location = New System.Drawing.Point(195, 16)
        Me.txtGridWidth.Name = "txtGridWidth"
        Me.txtGridWidth.Size = New System.Drawing.Size(38, 20)
        Me.txtGridWidth.TabIndex = 4
        '
        'optionDash
        '
        Me.optionDash.BackColor = System.Drawing.SystemColors.Control
        Me.optionDash.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionDash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionDash.Location = New System.Drawing.Point(48, 16)
        Me.optionDash.Name = "optionDash"
        Me.optionDash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionDash.Size = New System.Drawing.Size(49, 17)
        Me.optionDash.TabIndex = 1
        Me.optionDash.TabStop = True
        Me.optionDash.Text = "dash"
        Me.optionDash.UseVisualStyleBackColor = False
        '
        'optionDot
        '
        Me.optionDot.BackColor = System.Drawing.SystemColors.Control
        Me.optionDot.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionDot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionDot.Location = New System.Drawing.Point(8, 16)
        Me.optionDot.Name = "optionDot"
        Me.optionDot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionDot.Size = New System.Drawing.Size(41, 17)
        Me.optionDot.TabIndex = 0
        Me.optionDot.TabStop = True
        Me.optionDot.Text = "dot"
        Me.optionDot.UseVisualStyleBackColor = False
        '
        'optionSolid
        '
        Me.optionSolid.BackColor = System.Drawing.SystemColors.Control
        Me.optionSolid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionSolid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionSolid.Location = New System.Drawing.Point(104, 16)
        Me.optionSolid.Name = "optionSolid"
        Me.optionSolid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionSolid.Size = New System.Drawing.Size(48, 16)
        Me.optionSolid.TabIndex = 2
        Me.optionSolid.TabStop = True
        Me.optionSolid.Text = "solid"
        Me.optionSolid.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(152, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(37, 17)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "width"
        '
        'lblAxesFormatNb
        '
        Me.lblAxesFormatNb.AutoSize = True
        Me.lblAxesFormatNb.BackColor = System.Drawing.SystemColors.Control
        Me.lblAxesFormatNb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAxesFormatNb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAxesFormatNb.Location = New System.Drawing.Point(7, 532)
        Me.lblAxesFormatNb.Name = "lblAxesFormatNb"
        Me.lblAxesFormatNb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAxesFormatNb.Size = New System.Drawing.Size(236, 13)
        Me.lblAxesFormatNb.TabIndex = 4
        Me.lblAxesFormatNb.Text = "number format: +0.00 or 0.000E+00 or #.###E-0"
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame8)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame5)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(249, 549)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "general"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdSaveDefault)
        Me.Frame2.Controls.Add(Me.cmdLoadDefault)
        Me.Frame2.Controls.Add(Me.cmdDefault_Cancel)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 7)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(142, 114)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Settings"
        '
        'cmdSaveDefault
        '
        Me.cmdSaveDefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveDefault.Location = New System.Drawing.Point(11, 24)
        Me.cmdSaveDefault.Name = "cmdSaveDefault"
        Me.cmdSaveDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveDefault.Size = New System.Drawing.Size(57, 38)
        Me.cmdSaveDefault.TabIndex = 0
        Me.cmdSaveDefault.Text = "save as default"
        Me.cmdSaveDefault.UseVisualStyleBackColor = False
        '
        'cmdLoadDefault
        '
        Me.cmdLoadDefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadDefault.Location = New System.Drawing.Point(75, 24)
        Me.cmdLoadDefault.Name = "cmdLoadDefault"
        Me.cmdLoadDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadDefault.Size = New System.Drawing.Size(57, 38)
        Me.cmdLoadDefault.TabIndex = 1
        Me.cmdLoadDefault.Text = "load default"
        Me.cmdLoadDefault.UseVisualStyleBackColor = False
        '
        'cmdDefault_Cancel
        '
        Me.cmdDefault_Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefault_Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefault_Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefault_Cancel.Location = New System.Drawing.Point(43, 77)
        Me.cmdDefault_Cancel.Name = "cmdDefault_Cancel"
        Me.cmdDefault_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefault_Cancel.Size = New System.Drawing.Size(57, 25)
        Me.cmdDefault_Cancel.TabIndex = 2
        Me.cmdDefault_Cancel.Text = "cancel"
        Me.cmdDefault_Cancel.UseVisualStyleBackColor = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.HScroll3)
        Me.Frame8.Controls.Add(Me.HScroll4)
        Me.Frame8.Controls.Add(Me.VScroll3)
        Me.Frame8.Controls.Add(Me.VScroll4)
        Me.Frame8.Controls.Add(Me.cmdMargin_Reset)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(160, 7)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(81, 114)
        Me.Frame8.TabIndex = 1
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Margins"
        '
        'HScroll3
        '
        Me.HScroll3.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll3.LargeChange = 1
        Me.HScroll3.Location = New System.Drawing.Point(8, 40)
        Me.HScroll3.Maximum = 35
        Me.HScroll3.Minimum = 3
        Me.HScroll3.Name = "HScroll3"
        Me.HScroll3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll3.Size = New System.Drawing.Size(25, 17)
        Me.HScroll3.TabIndex = 1
        Me.HScroll3.TabStop = True
        Me.HScroll3.Value = 3
        '
        'HScroll4
        '
        Me.HScroll4.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll4.LargeChange = 1
        Me.HScroll4.Location = New System.Drawing.Point(48, 40)
        Me.HScroll4.Maximum = 35
        Me.HScroll4.Minimum = 3
        Me.HScroll4.Name = "HScroll4"
        Me.HScroll4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll4.Size = New System.Drawing.Size(25, 17)
        Me.HScroll4.TabIndex = 2
        Me.HScroll4.TabStop = True
        Me.HScroll4.Value = 5
        '
        'VScroll3
        '
        Me.VScroll3.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll3.LargeChange = 1
        Me.VScroll3.Location = New System.Drawing.Point(32, 16)
        Me.VScroll3.Maximum = 35
        Me.VScroll3.Minimum = 3
        Me.VScroll3.Name = "VScroll3"
        Me.VScroll3.Size = New System.Drawing.Size(17, 25)
        Me.VScroll3.TabIndex = 0
        Me.VScroll3.TabStop = True
        Me.VScroll3.Value = 3
        '
        'VScroll4
        '
        Me.VScroll4.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll4.LargeChange = 1
        Me.VScroll4.Location = New System.Drawing.Point(32, 56)
        Me.VScroll4.Maximum = 35
        Me.VScroll4.Minimum = 3
        Me.VScroll4.Name = "VScroll4"
        Me.VScroll4.Size = New System.Drawing.Size(17, 25)
        Me.VScroll4.TabIndex = 3
        Me.VScroll4.TabStop = True
        Me.VScroll4.Value = 3
        '
        'cmdMargin_Reset
        '
        Me.cmdMargin_Reset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMargin_Reset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMargin_Reset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMargin_Reset.Location = New System.Drawing.Point(16, 88)
        Me.cmdMargin_Reset.Name = "cmdMargin_Reset"
        Me.cmdMargin_Reset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMargin_Reset.Size = New System.Drawing.Size(49, 22)
        Me.cmdMargin_Reset.TabIndex = 4
        Me.cmdMargin_Reset.Text = "Reset"
        Me.cmdMargin_Reset.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CheckNoBackColor)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.cmdPanelColor)
        Me.Frame1.Controls.Add(Me.checkGradient)
        Me.Frame1.Controls.Add(Me.txtStartColor)
        Me.Frame1.Controls.Add(Me.txtEndColor)
        Me.Frame1.Controls.Add(Me.cmdStartColor)
        Me.Frame1.Controls.Add(Me.cmdEndColor)
        Me.Frame1.Controls.Add(Me.Frame10)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 123)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(241, 177)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        'CheckNoBackColor
        '
        Me.CheckNoBackColor.BackColor = System.Drawing.SystemColors.Control
        Me.CheckNoBackColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckNoBackColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckNoBackColor.Location = New System.Drawing.Point(132, 28)
        Me.CheckNoBackColor.Name = "CheckNoBackColor"
        Me.CheckNoBackColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckNoBackColor.Size = New System.Drawing.Size(97, 17)
        Me.CheckNoBackColor.TabIndex = 2
        Me.CheckNoBackColor.TabStop = False
        Me.CheckNoBackColor.Text = "no back color"
        Me.CheckNoBackColor.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(103, 24)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(17, 20)
        Me.Text1.TabIndex = 4
        Me.Text1.TabStop = False
        '
        'cmdPanelColor
        '
        Me.cmdPanelColor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPanelColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPanelColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPanelColor.Location = New System.Drawing.Point(7, 23)
        Me.cmdPanelColor.Name = "cmdPanelColor"
        Me.cmdPanelColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPanelColor.Size = New System.Drawing.Size(73, 22)
        Me.cmdPanelColor.TabIndex = 3
        Me.cmdPanelColor.Text = "Panel color"
        Me.cmdPanelColor.UseVisualStyleBackColor = False
        '
        'checkGradient
        '
        Me.checkGradient.AutoSize = True
        Me.checkGradient.BackColor = System.Drawing.SystemColors.Control
        Me.checkGradient.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkGradient.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkGradient.Location = New System.Drawing.Point(3, 66)
        Me.checkGradient.Name = "checkGradient"
        Me.checkGradient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkGradient.Size = New System.Drawing.Size(93, 17)
        Me.checkGradient.TabIndex = 8
        Me.checkGradient.Text = "panel gradient"
        Me.checkGradient.UseVisualStyleBackColor = False
        '
        'txtStartColor
        '
        Me.txtStartColor.AcceptsReturn = True
        Me.txtStartColor.BackColor = System.Drawing.Color.Yellow
        Me.txtStartColor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartColor.Location = New System.Drawing.Point(103, 64)
        Me.txtStartColor.MaxLength = 0
        Me.txtStartColor.Name = "txtStartColor"
        Me.txtStartColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStartColor.Size = New System.Drawing.Size(17, 20)
        Me.txtStartColor.TabIndex = 6
        '
        'txtEndColor
        '
        Me.txtEndColor.AcceptsReturn = True
        Me.txtEndColor.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndColor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndColor.Location = New System.Drawing.Point(103, 88)
        Me.txtEndColor.MaxLength = 0
        Me.txtEndColor.Name = "txtEndColor"
        Me.txtEndColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndColor.Size = New System.Drawing.Size(17, 20)
        Me.txtEndColor.TabIndex = 9
        '
        'cmdStartColor
        '
        Me.cmdStartColor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStartColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartColor.Location = New System.Drawing.Point(140, 64)
        Me.cmdStartColor.Name = "cmdStartColor"
        Me.cmdStartColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartColor.Size = New System.Drawing.Size(81, 22)
        Me.cmdStartColor.TabIndex = 7
        Me.cmdStartColor.Text = "Start color"
        Me.cmdStartColor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdStartColor.UseVisualStyleBackColor = False
        '
        'cmdEndColor
        '
        Me.cmdEndColor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEndColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEndColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEndColor.Location = New System.Drawing.Point(140, 88)
        Me.cmdEndColor.Name = "cmdEndColor"
        Me.cmdEndColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEndColor.Size = New System.Drawing.Size(81, 22)
        Me.cmdEndColor.TabIndex = 10
        Me.cmdEndColor.Text = "End color"
        Me.cmdEndColor.UseVisualStyleBackColor = False
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.Option1)
        Me.Frame10.Controls.Add(Me.Option2)
        Me.Frame10.Controls.Add(Me.Option3)
        Me.Frame10.Controls.Add(Me.Option4)
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(11, 112)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(210, 57)
        Me.Frame10.TabIndex = 11
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Direction"
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(107, 32)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(74, 17)
        Me.Option1.TabIndex = 3
        Me.Option1.TabStop = True
        Me.Option1.Text = "diagonal 2"
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(107, 16)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(74, 17)
        Me.Option2.TabIndex = 1
        Me.Option2.TabStop = True
        Me.Option2.Text = "diagonal 1"
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option3
        '
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(8, 32)
        Me.Option3.Name = "Option3"
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(85, 17)
        Me.Option3.TabIndex = 2
        Me.Option3.TabStop = True
        Me.Option3.Text = "left right"
        Me.Option3.UseVisualStyleBackColor = False
        '
        'Option4
        '
        Me.Option4.BackColor = System.Drawing.SystemColors.Control
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(8, 16)
        Me.Option4.Name = "Option4"
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(81, 17)
        Me.Option4.TabIndex = 0
        Me.Option4.TabStop = True
        Me.Option4.Text = "top bottom"
        Me.Option4.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.cmdDefault_Caption)
        Me.Frame5.Controls.Add(Me.txtYTitle)
        Me.Frame5.Controls.Add(Me.txtXTitle)
        Me.Frame5.Controls.Add(Me.txtGraphTitle)
        Me.Frame5.Controls.Add(Me.cmdFontsTitle)
        Me.Frame5.Controls.Add(Me.HScrollLabelY)
        Me.Frame5.Controls.Add(Me.HScrollLabelX)
        Me.Frame5.Controls.Add(Me.checkXunitInCaption)
        Me.Frame5.Controls.Add(Me.checkYunitInCaption)
        Me.Frame5.Controls.Add(Me._LabelDistanceAxe_0)
        Me.Frame5.Controls.Add(Me._LabelDistanceAxe_1)
        Me.Frame5.Controls.Add(Me._LabelTitreAxes_0)
        Me.Frame5.Controls.Add(Me.LabelGraphTitle)
        Me.Frame5.Controls.Add(Me._LabelTitreAxes_1)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Controls.Add(Me.Label6)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 306)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(241, 234)
        Me.Frame5.TabIndex = 3
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "captions"
        '
        'cmdDefault_Caption
        '
        Me.cmdDefault_Caption.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefault_Caption.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefault_Caption.Enabled = False
        Me.cmdDefault_Caption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefault_Caption.Location = New System.Drawing.Point(136, 212)
        Me.cmdDefault_Caption.Name = "cmdDefault_Caption"
        Me.cmdDefault_Caption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefault_Caption.Size = New System.Drawing.Size(113, 22)
        Me.cmdDefault_Caption.TabIndex = 15
        Me.cmdDefault_Caption.TabStop = False
        Me.cmdDefault_Caption.Text = "default captions"
        Me.cmdDefault_Caption.UseVisualStyleBackColor = False
        Me.cmdDefault_Caption.Visible = False
        '
        'txtYTitle
        '
        Me.txtYTitle.AcceptsReturn = True
        Me.txtYTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtYTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYTitle.Location = New System.Drawing.Point(44, 88)
        Me.txtYTitle.MaxLength = 0
        Me.txtYTitle.Name = "txtYTitle"
        Me.txtYTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYTitle.Size = New System.Drawing.Size(193, 20)
        Me.txtYTitle.TabIndex = 5
        '
        'txtXTitle
        '
        Me.txtXTitle.AcceptsReturn = True
        Me.txtXTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtXTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXTitle.Location = New System.Drawing.Point(44, 64)
        Me.txtXTitle.MaxLength = 0
        Me.txtXTitle.Name = "txtXTitle"
        Me.txtXTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXTitle.Size = New System.Drawing.Size(193, 20)
        Me.txtXTitle.TabIndex = 3
        '
        'txtGraphTitle
        '
        Me.txtGraphTitle.AcceptsReturn = True
        Me.txtGraphTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtGraphTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGraphTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGraphTitle.Location = New System.Drawing.Point(44, 40)
        Me.txtGraphTitle.MaxLength = 0
        Me.txtGraphTitle.Name = "txtGraphTitle"
        Me.txtGraphTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGraphTitle.Size = New System.Drawing.Size(193, 20)
        Me.txtGraphTitle.TabIndex = 1
        '
        'cmdFontsTitle
        '
        Me.cmdFontsTitle.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFontsTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFontsTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFontsTitle.Location = New System.Drawing.Point(64, 202)
        Me.cmdFontsTitle.Name = "cmdFontsTitle"
        Me.cmdFontsTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFontsTitle.Size = New System.Drawing.Size(90, 22)
        Me.cmdFontsTitle.TabIndex = 14
        Me.cmdFontsTitle.Text = "fonts"
        Me.cmdFontsTitle.UseVisualStyleBackColor = False
        '
        'HScrollLabelY
        '
        Me.HScrollLabelY.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScrollLabelY.LargeChange = 1
        Me.HScrollLabelY.Location = New System.Drawing.Point(136, 120)
        Me.HScrollLabelY.Minimum = 1
        Me.HScrollLabelY.Name = "HScrollLabelY"
        Me.HScrollLabelY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScrollLabelY.Size = New System.Drawing.Size(57, 17)
        Me.HScrollLabelY.TabIndex = 7
        Me.HScrollLabelY.TabStop = True
        Me.HScrollLabelY.Value = 1
        '
        'HScrollLabelX
        '
        Me.HScrollLabelX.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScrollLabelX.LargeChange = 1
        Me.HScrollLabelX.Location = New System.Drawing.Point(136, 144)
        Me.HScrollLabelX.Minimum = 1
        Me.HScrollLabelX.Name = "HScrollLabelX"
        Me.HScrollLabelX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScrollLabelX.Size = New System.Drawing.Size(57, 17)
        Me.HScrollLabelX.TabIndex = 10
        Me.HScrollLabelX.TabStop = True
        Me.HScrollLabelX.Value = 1
        '
        'checkXunitInCaption
        '
        Me.checkXunitInCaption.BackColor = System.Drawing.SystemColors.Control
        Me.checkXunitInCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkXunitInCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkXunitInCaption.Location = New System.Drawing.Point(8, 165)
        Me.checkXunitInCaption.Name = "checkXunitInCaption"
        Me.checkXunitInCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkXunitInCaption.Size = New System.Drawing.Size(97, 33)
        Me.checkXunitInCaption.TabIndex = 12
        Me.checkXunitInCaption.Text = "bottom axis unit in caption"
        Me.checkXunitInCaption.UseVisualStyleBackColor = False
        '
        'checkYunitInCaption
        '
        Me.checkYunitInCaption.BackColor = System.Drawing.SystemColors.Control
        Me.checkYunitInCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkYunitInCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkYunitInCaption.Location = New System.Drawing.Point(128, 165)
        Me.checkYunitInCaption.Name = "checkYunitInCaption"
        Me.checkYunitInCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkYunitInCaption.Size = New System.Drawing.Size(97, 33)
        Me.checkYunitInCaption.TabIndex = 13
        Me.checkYunitInCaption.Text = "left axis unit in caption"
        Me.checkYunitInCaption.UseVisualStyleBackColor = False
        '
        '_LabelDistanceAxe_0
        '
        Me._LabelDistanceAxe_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelDistanceAxe_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelDistanceAxe_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelDistanceAxe_0.Location = New System.Drawing.Point(8, 144)
        Me._LabelDistanceAxe_0.Name = "_LabelDistanceAxe_0"
        Me._LabelDistanceAxe_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelDistanceAxe_0.Size = New System.Drawing.Size(125, 17)
        Me._LabelDistanceAxe_0.TabIndex = 9
        Me._LabelDistanceAxe_0.Text = "distance from bottom axis"
        Me._LabelDistanceAxe_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelDistanceAxe_1
        '
        Me._LabelDistanceAxe_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelDistanceAxe_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelDistanceAxe_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelDistanceAxe_1.Location = New System.Drawing.Point(4, 120)
        Me._LabelDistanceAxe_1.Name = "_LabelDistanceAxe_1"
        Me._LabelDistanceAxe_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelDistanceAxe_1.Size = New System.Drawing.Size(129, 17)
        Me._LabelDistanceAxe_1.TabIndex = 6
        Me._LabelDistanceAxe_1.Text = "distance from left axis"
        Me._LabelDistanceAxe_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LabelTitreAxes_0
        '
        Me._LabelTitreAxes_0.AutoSize = True
        Me._LabelTitreAxes_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelTitreAxes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelTitreAxes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelTitreAxes_0.Location = New System.Drawing.Point(4, 67)
        Me._LabelTitreAxes_0.Name = "_LabelTitreAxes_0"
        Me._LabelTitreAxes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelTitreAxes_0.Size = New System.Drawing.Size(39, 13)
        Me._LabelTitreAxes_0.TabIndex = 2
        Me._LabelTitreAxes_0.Text = "bottom"
        Me._LabelTitreAxes_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelGraphTitle
        '
        Me.LabelGraphTitle.AutoSize = True
        Me.LabelGraphTitle.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGraphTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGraphTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGraphTitle.Location = New System.Drawing.Point(4, 43)
        Me.LabelGraphTitle.Name = "LabelGraphTitle"
        Me.LabelGraphTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGraphTitle.Size = New System.Drawing.Size(23, 13)
        Me.LabelGraphTitle.TabIndex = 0
        Me.LabelGraphTitle.Text = "title"
        Me.LabelGraphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_LabelTitreAxes_1
        '
        Me._LabelTitreAxes_1.AutoSize = True
        Me._LabelTitreAxes_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelTitreAxes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelTitreAxes_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelTitreAxes_1.Location = New System.Drawing.Point(4, 91)
        Me._LabelTitreAxes_1.Name = "_LabelTitreAxes_1"
        Me._LabelTitreAxes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelTitreAxes_1.Size = New System.Drawing.Size(21, 13)
        Me._LabelTitreAxes_1.TabIndex = 4
        Me._LabelTitreAxes_1.Text = "left"
        Me._LabelTitreAxes_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(200, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "0"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(200, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(33, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "0"
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.Controls.Add(Me.cmdprint2)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame4)
        Me._SSTab1_TabPage3.Controls.Add(Me.Frame6)
        Me._SSTab1_TabPage3.Controls.Add(Me.frameJPRG)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(249, 549)
        Me._SSTab1_TabPage3.TabIndex = 3
        Me._SSTab1_TabPage3.Text = "export "
        '
        'cmdprint2
        '
        Me.cmdprint2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdprint2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdprint2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdprint2.Location = New System.Drawing.Point(152, 504)
        Me.cmdprint2.Name = "cmdprint2"
        Me.cmdprint2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdprint2.Size = New System.Drawing.Size(65, 25)
        Me.cmdprint2.TabIndex = 3
        Me.cmdprint2.Text = "print"
        Me.cmdprint2.UseVisualStyleBackColor = False
        Me.cmdprint2.Visible = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmdExport)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 106)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(233, 71)
        Me.Frame4.TabIndex = 1
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "export graph as picture"
        '
        'cmdExport
        '
        Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExport.Location = New System.Drawing.Point(24, 26)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExport.Size = New System.Drawing.Size(185, 29)
        Me.cmdExport.TabIndex = 0
        Me.cmdExport.Text = "export graph"
        Me.cmdExport.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.OptionJPEG)
        Me.Frame6.Controls.Add(Me.CommandCopy)
        Me.Frame6.Controls.Add(Me.OptionBitmap)
        Me.Frame6.Controls.Add(Me.OptionMetafile)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 10)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(233, 89)
        Me.Frame6.TabIndex = 0
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "copy graph to clipboard"
        '
        'OptionJPEG
        '
        Me.OptionJPEG.BackColor = System.Drawing.SystemColors.Control
        Me.OptionJPEG.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionJPEG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionJPEG.Location = New System.Drawing.Point(156, 24)
        Me.OptionJPEG.Name = "OptionJPEG"
        Me.OptionJPEG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionJPEG.Size = New System.Drawing.Size(69, 17)
        Me.OptionJPEG.TabIndex = 2
        Me.OptionJPEG.TabStop = True
        Me.OptionJPEG.Text = "&JPEG"
        Me.OptionJPEG.UseVisualStyleBackColor = False
        '
        'CommandCopy
        '
        Me.CommandCopy.BackColor = System.Drawing.SystemColors.Control
        Me.CommandCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommandCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommandCopy.Location = New System.Drawing.Point(24, 48)
        Me.CommandCopy.Name = "CommandCopy"
        Me.CommandCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommandCopy.Size = New System.Drawing.Size(185, 29)
        Me.CommandCopy.TabIndex = 3
        Me.CommandCopy.Text = "&copy graph to clipboard..."
        Me.CommandCopy.UseVisualStyleBackColor = False
        '
        'OptionBitmap
        '
        Me.OptionBitmap.BackColor = System.Drawing.SystemColors.Control
        Me.OptionBitmap.Checked = True
        Me.OptionBitmap.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionBitmap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionBitmap.Location = New System.Drawing.Point(18, 24)
        Me.OptionBitmap.Name = "OptionBitmap"
        Me.OptionBitmap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionBitmap.Size = New System.Drawing.Size(65, 17)
        Me.OptionBitmap.TabIndex = 0
        Me.OptionBitmap.TabStop = True
        Me.OptionBitmap.Text = "&Bitmap"
        Me.OptionBitmap.UseVisualStyleBackColor = False
        '
        'OptionMetafile
        '
        Me.OptionMetafile.BackColor = System.Drawing.SystemColors.Control
        Me.OptionMetafile.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionMetafile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionMetafile.Location = New System.Drawing.Point(87, 24)
        Me.OptionMetafile.Name = "OptionMetafile"
        Me.OptionMetafile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionMetafile.Size = New System.Drawing.Size(69, 17)
        Me.OptionMetafile.TabIndex = 1
        Me.OptionMetafile.TabStop = True
        Me.OptionMetafile.Text = "&Metafile"
        Me.OptionMetafile.UseVisualStyleBackColor = False
        '
        'frameJPRG
        '
        Me.frameJPRG.BackColor = System.Drawing.SystemColors.Control
        Me.frameJPRG.Controls.Add(Me.optionJPEG_bitmap)
        Me.frameJPRG.Controls.Add(Me.optionJPEG_Metafile)
        Me.frameJPRG.Controls.Add(Me.checkJPEG_Gray)
        Me.frameJPRG.Controls.Add(Me.optionJPEG_JPEG)
        Me.frameJPRG.Controls.Add(Me.checkJPEG_Speed)
        Me.frameJPRG.Controls.Add(Me.HScroll_JPEG)
        Me.frameJPRG.Controls.Add(Me.optionJPEG_PropH)
        Me.frameJPRG.Controls.Add(Me.optionJPEG_PropV)
        Me.frameJPRG.Controls.Add(Me.txtJPEG_SizeH)
        Me.frameJPRG.Controls.Add(Me.txtJPEG_SizeV)
        Me.frameJPRG.Controls.Add(Me.optionJPEG_HV)
        Me.frameJPRG.Controls.Add(Me.lblFile_Size)
        Me.frameJPRG.Controls.Add(Me.Label19)
        Me.frameJPRG.Controls.Add(Me.lblQuality)
        Me.frameJPRG.Controls.Add(Me.Label22)
        Me.frameJPRG.Controls.Add(Me.Label18)
        Me.frameJPRG.Controls.Add(Me.Label23)
        Me.frameJPRG.Controls.Add(Me.Label24)
        Me.frameJPRG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameJPRG.Location = New System.Drawing.Point(8, 272)
        Me.frameJPRG.Name = "frameJPRG"
        Me.frameJPRG.Padding = New System.Windows.Forms.Padding(0)
        Me.frameJPRG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameJPRG.Size = New System.Drawing.Size(250, 209)
        Me.frameJPRG.TabIndex = 2
        Me.frameJPRG.TabStop = False
        Me.frameJPRG.Text = "JPEG"
        Me.frameJPRG.Visible = False
        '
        'optionJPEG_bitmap
        '
        Me.optionJPEG_bitmap.BackColor = System.Drawing.SystemColors.Control
        Me.optionJPEG_bitmap.Checked = True
        Me.optionJPEG_bitmap.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionJPEG_bitmap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionJPEG_bitmap.Location = New System.Drawing.Point(11, 182)
        Me.optionJPEG_bitmap.Name = "optionJPEG_bitmap"
        Me.optionJPEG_bitmap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionJPEG_bitmap.Size = New System.Drawing.Size(65, 17)
        Me.optionJPEG_bitmap.TabIndex = 13
        Me.optionJPEG_bitmap.TabStop = True
        Me.optionJPEG_bitmap.Text = "&Bitmap"
        Me.optionJPEG_bitmap.UseVisualStyleBackColor = False
        Me.optionJPEG_bitmap.Visible = False
        '
        'optionJPEG_Metafile
        '
        Me.optionJPEG_Metafile.BackColor = System.Drawing.SystemColors.Control
        Me.optionJPEG_Metafile.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionJPEG_Metafile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionJPEG_Metafile.Location = New System.Drawing.Point(11, 206)
        Me.optionJPEG_Metafile.Name = "optionJPEG_Metafile"
        Me.optionJPEG_Metafile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionJPEG_Metafile.Size = New System.Drawing.Size(69, 17)
        Me.optionJPEG_Metafile.TabIndex = 16
        Me.optionJPEG_Metafile.TabStop = True
        Me.optionJPEG_Metafile.Text = "&Metafile"
        Me.optionJPEG_Metafile.UseVisualStyleBackColor = False
        Me.optionJPEG_Metafile.Visible = False
        '
        'checkJPEG_Gray
        '
        Me.checkJPEG_Gray.BackColor = System.Drawing.SystemColors.Control
        Me.checkJPEG_Gray.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkJPEG_Gray.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkJPEG_Gray.Location = New System.Drawing.Point(144, 48)
        Me.checkJPEG_Gray.Name = "checkJPEG_Gray"
        Me.checkJPEG_Gray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkJPEG_Gray.Size = New System.Drawing.Size(81, 21)
        Me.checkJPEG_Gray.TabIndex = 4
        Me.checkJPEG_Gray.Text = "&Gray scale"
        Me.checkJPEG_Gray.UseVisualStyleBackColor = False
        '
        'optionJPEG_JPEG
        '
        Me.optionJPEG_JPEG.BackColor = System.Drawing.SystemColors.Control
        Me.optionJPEG_JPEG.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionJPEG_JPEG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionJPEG_JPEG.Location = New System.Drawing.Point(11, 230)
        Me.optionJPEG_JPEG.Name = "optionJPEG_JPEG"
        Me.optionJPEG_JPEG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionJPEG_JPEG.Size = New System.Drawing.Size(69, 17)
        Me.optionJPEG_JPEG.TabIndex = 17
        Me.optionJPEG_JPEG.TabStop = True
        Me.optionJPEG_JPEG.Text = "&JPEG"
        Me.optionJPEG_JPEG.UseVisualStyleBackColor = False
        Me.optionJPEG_JPEG.Visible = False
        '
        'checkJPEG_Speed
        '
        Me.checkJPEG_Speed.BackColor = System.Drawing.SystemColors.Control
        Me.checkJPEG_Speed.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkJPEG_Speed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkJPEG_Speed.Location = New System.Drawing.Point(8, 48)
        Me.checkJPEG_Speed.Name = "checkJPEG_Speed"
        Me.checkJPEG_Speed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkJPEG_Speed.Size = New System.Drawing.Size(129, 21)
        Me.checkJPEG_Speed.TabIndex = 3
        Me.checkJPEG_Speed.Text = "&Optimize for speed"
        Me.checkJPEG_Speed.UseVisualStyleBackColor = False
        '
        'HScroll_JPEG
        '
        Me.HScroll_JPEG.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll_JPEG.LargeChange = 1
        Me.HScroll_JPEG.Location = New System.Drawing.Point(48, 24)
        Me.HScroll_JPEG.Minimum = 5
        Me.HScroll_JPEG.Name = "HScroll_JPEG"
        Me.HScroll_JPEG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll_JPEG.Size = New System.Drawing.Size(133, 17)
        Me.HScroll_JPEG.TabIndex = 1
        Me.HScroll_JPEG.TabStop = True
        Me.HScroll_JPEG.Value = 90
        '
        'optionJPEG_PropH
        '
        Me.optionJPEG_PropH.BackColor = System.Drawing.SystemColors.Control
        Me.optionJPEG_PropH.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionJPEG_PropH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionJPEG_PropH.Location = New System.Drawing.Point(8, 120)
        Me.optionJPEG_PropH.Name = "optionJPEG_PropH"
        Me.optionJPEG_PropH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionJPEG_PropH.Size = New System.Drawing.Size(129, 18)
        Me.optionJPEG_PropH.TabIndex = 9
        Me.optionJPEG_PropH.TabStop = True
        Me.optionJPEG_PropH.Text = "proportional H fixed"
        Me.optionJPEG_PropH.UseVisualStyleBackColor = False
        '
        'optionJPEG_PropV
        '
        Me.optionJPEG_PropV.BackColor = System.Drawing.SystemColors.Control
        Me.optionJPEG_PropV.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionJPEG_PropV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionJPEG_PropV.Location = New System.Drawing.Point(8, 144)
        Me.optionJPEG_PropV.Name = "optionJPEG_PropV"
        Me.optionJPEG_PropV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionJPEG_PropV.Size = New System.Drawing.Size(129, 20)
        Me.optionJPEG_PropV.TabIndex = 11
        Me.optionJPEG_PropV.TabStop = True
        Me.optionJPEG_PropV.Text = "proportional V fixed"
        Me.optionJPEG_PropV.UseVisualStyleBackColor = False
        '
        'txtJPEG_SizeH
        '
        Me.txtJPEG_SizeH.AcceptsReturn = True
        Me.txtJPEG_SizeH.BackColor = System.Drawing.SystemColors.Window
        Me.txtJPEG_SizeH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtJPEG_SizeH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtJPEG_SizeH.Location = New System.Drawing.Point(144, 104)
        Me.txtJPEG_SizeH.MaxLength = 0
        Me.txtJPEG_SizeH.Name = "txtJPEG_SizeH"
        Me.txtJPEG_SizeH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtJPEG_SizeH.Size = New System.Drawing.Size(81, 20)
        Me.txtJPEG_SizeH.TabIndex = 8
        Me.txtJPEG_SizeH.Text = "Text5"
        '
        'txtJPEG_SizeV
        '
        Me.txtJPEG_SizeV.AcceptsReturn = True
        Me.txtJPEG_SizeV.BackColor = System.Drawing.SystemColors.Window
        Me.txtJPEG_SizeV.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtJPEG_SizeV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtJPEG_SizeV.Location = New System.Drawing.Point(144, 144)
        Me.txtJPEG_SizeV.MaxLength = 0
        Me.txtJPEG_SizeV.Name = "txtJPEG_SizeV"
        Me.txtJPEG_SizeV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtJPEG_SizeV.Size = New System.Drawing.Size(81, 20)
        Me.txtJPEG_SizeV.TabIndex = 12
        Me.txtJPEG_SizeV.Text = "Text5"
        '
        'optionJPEG_HV
        '
        Me.optionJPEG_HV.BackColor = System.Drawing.SystemColors.Control
        Me.optionJPEG_HV.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionJPEG_HV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionJPEG_HV.Location = New System.Drawing.Point(8, 96)
        Me.optionJPEG_HV.Name = "optionJPEG_HV"
        Me.optionJPEG_HV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionJPEG_HV.Size = New System.Drawing.Size(113, 17)
        Me.optionJPEG_HV.TabIndex = 7
        Me.optionJPEG_HV.TabStop = True
        Me.optionJPEG_HV.Text = "H and V fixed"
        Me.optionJPEG_HV.UseVisualStyleBackColor = False
        '
        'lblFile_Size
        '
        Me.lblFile_Size.BackColor = System.Drawing.SystemColors.Control
        Me.lblFile_Size.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile_Size.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFile_Size.Location = New System.Drawing.Point(128, 184)
        Me.lblFile_Size.Name = "lblFile_Size"
        Me.lblFile_Size.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile_Size.Size = New System.Drawing.Size(97, 17)
        Me.lblFile_Size.TabIndex = 15
        Me.lblFile_Size.Text = "0 bytes"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 184)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(105, 21)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "JPEG file size:"
        '
        'lblQuality
        '
        Me.lblQuality.BackColor = System.Drawing.SystemColors.Control
        Me.lblQuality.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQuality.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQuality.Location = New System.Drawing.Point(192, 24)
        Me.lblQuality.Name = "lblQuality"
        Me.lblQuality.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQuality.Size = New System.Drawing.Size(37, 17)
        Me.lblQuality.TabIndex = 2
        Me.lblQuality.Text = "90%"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(37, 17)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Quality:"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(152, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(73, 17)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "H size (pixels)"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(152, 128)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(73, 17)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Vsize (pixels)"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(72, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(81, 21)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "image size"
        '
        '_SSTab1_TabPage4
        '
        Me._SSTab1_TabPage4.Controls.Add(Me.FrameFormat_Table)
        Me._SSTab1_TabPage4.Controls.Add(Me.checkTable)
        Me._SSTab1_TabPage4.Controls.Add(Me.Label30)
        Me._SSTab1_TabPage4.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me._SSTab1_TabPage4.Size = New System.Drawing.Size(249, 549)
        Me._SSTab1_TabPage4.TabIndex = 4
        Me._SSTab1_TabPage4.Text = "table"
        '
        'FrameFormat_Table
        '
        Me.FrameFormat_Table.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFormat_Table.Controls.Add(Me.txtXFormat_Table)
        Me.FrameFormat_Table.Controls.Add(Me.txtYFormat_Table)
        Me.FrameFormat_Table.Controls.Add(Me.Label25)
        Me.FrameFormat_Table.Controls.Add(Me.Label26)
        Me.FrameFormat_Table.Controls.Add(Me.Label27)
        Me.FrameFormat_Table.Controls.Add(Me.Label28)
        Me.FrameFormat_Table.Controls.Add(Me.Label29)
        Me.FrameFormat_Table.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameFormat_Table.Location = New System.Drawing.Point(10, 74)
        Me.FrameFormat_Table.Name = "FrameFormat_Table"
        Me.FrameFormat_Table.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFormat_Table.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFormat_Table.Size = New System.Drawing.Size(230, 121)
        Me.FrameFormat_Table.TabIndex = 2
        Me.FrameFormat_Table.TabStop = False
        '
        'txtXFormat_Table
        '
        Me.txtXFormat_Table.AcceptsReturn = True
        Me.txtXFormat_Table.BackColor = System.Drawing.SystemColors.Window
        Me.txtXFormat_Table.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXFormat_Table.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXFormat_Table.Location = New System.Drawing.Point(18, 56)
        Me.txtXFormat_Table.MaxLength = 0
        Me.txtXFormat_Table.Name = "txtXFormat_Table"
        Me.txtXFormat_Table.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXFormat_Table.Size = New System.Drawing.Size(81, 20)
        Me.txtXFormat_Table.TabIndex = 4
        Me.txtXFormat_Table.Text = "0.000"
        '
        'txtYFormat_Table
        '
        Me.txtYFormat_Table.AcceptsReturn = True
        Me.txtYFormat_Table.BackColor = System.Drawing.SystemColors.Window
        Me.txtYFormat_Table.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYFormat_Table.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYFormat_Table.Location = New System.Drawing.Point(130, 56)
        Me.txtYFormat_Table.MaxLength = 0
        Me.txtYFormat_Table.Name = "txtYFormat_Table"
        Me.txtYFormat_Table.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYFormat_Table.Size = New System.Drawing.Size(81, 20)
        Me.txtYFormat_Table.TabIndex = 5
        Me.txtYFormat_Table.Text = "0.000"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(18, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(81, 17)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "number format"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(130, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(81, 17)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "number format"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(32, 80)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(169, 33)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "examples for display: +0.00 or 0.000E+00 or #.###E-0"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(42, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(17, 17)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "X"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(162, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(17, 17)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Y"
        '
        'checkTable
        '
        Me.checkTable.BackColor = System.Drawing.SystemColors.Control
        Me.checkTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTable.Location = New System.Drawing.Point(86, 50)
        Me.checkTable.Name = "checkTable"
        Me.checkTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTable.Size = New System.Drawing.Size(81, 25)
        Me.checkTable.TabIndex = 1
        Me.checkTable.Text = "Tables"
        Me.checkTable.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(13, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(217, 33)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "values of variables displayed in curves are displayed in tables"
        '
        'checkPanelBorder
        '
        Me.checkPanelBorder.BackColor = System.Drawing.SystemColors.Control
        Me.checkPanelBorder.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPanelBorder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPanelBorder.Location = New System.Drawing.Point(350, 233)
        Me.checkPanelBorder.Name = "checkPanelBorder"
        Me.checkPanelBorder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPanelBorder.Size = New System.Drawing.Size(57, 17)
        Me.checkPanelBorder.TabIndex = 5
        Me.checkPanelBorder.TabStop = False
        Me.checkPanelBorder.Text = "Border"
        Me.checkPanelBorder.UseVisualStyleBackColor = False
        Me.checkPanelBorder.Visible = False
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Desktop
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(414, 318)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(17, 20)
        Me.Text4.TabIndex = 1
        Me.Text4.TabStop = False
        Me.Text4.WordWrap = False
        '
        'cmdBackColor
        '
        Me.cmdBackColor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBackColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBackColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBackColor.Location = New System.Drawing.Point(373, 273)
        Me.cmdBackColor.Name = "cmdBackColor"
        Me.cmdBackColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBackColor.Size = New System.Drawing.Size(73, 22)
        Me.cmdBackColor.TabIndex = 0
        Me.cmdBackColor.TabStop = False
        Me.cmdBackColor.Text = "Back color"
        Me.cmdBackColor.UseVisualStyleBackColor = False
        Me.cmdBackColor.Visible = False
        '
        'frmGEN_DisplayGraph_EditPoints
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(598, 590)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.checkPanelBorder)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.cmdBackColor)
        Me.Controls.Add(Me.Frame13)
        Me.Controls.Add(Me.SSTab1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_DisplayGraph_EditPoints"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "17"
        Me.Text = "Display graphs and tables"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.txtGridWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.frameJPRG.ResumeLayout(False)
        Me.frameJPRG.PerformLayout()
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me.FrameFormat_Table.ResumeLayout(False)
        Me.FrameFormat_Table.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
