Partial Class frmGEN_DisplayGraph_XY
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.btnRestoreDefault = New System.Windows.Forms.Button()
		Me.cmdSaveDefault = New System.Windows.Forms.Button()
		Me.cmdLoadDefault = New System.Windows.Forms.Button()
		Me.cmdDefault_Cancel = New System.Windows.Forms.Button()
		Me.cmdValidate = New System.Windows.Forms.Button()
		Me.SSTab1 = New System.Windows.Forms.TabControl()
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
		Me.CurveProperties0 = New CurveProperties()
		Me.tChartCurveList = New Steema.TeeChart.ChartListBox(components)
		Me.frameCurves_GEN = New System.Windows.Forms.GroupBox()
		Me.CurvesDisplay0 = New CurvesDisplay()
		Me.checkMemory = New System.Windows.Forms.CheckBox()
		Me.FrameAnalyticalCurves = New System.Windows.Forms.GroupBox()
		Me.txtNbPoints = New System.Windows.Forms.TextBox()
		Me.checkAnalytical_LogScale = New System.Windows.Forms.CheckBox()
		Me.lblAnalPtNb = New System.Windows.Forms.Label()
		Me.FrameCheckBoxsTools = New System.Windows.Forms.Panel()
		Me.CheckPsensors = New System.Windows.Forms.CheckBox()
		Me.CheckBlocTimes = New System.Windows.Forms.CheckBox()
		Me.checkKnots = New System.Windows.Forms.CheckBox()
		Me.checkFullWindow = New System.Windows.Forms.CheckBox()
		Me.checkOrigine = New System.Windows.Forms.CheckBox()
		Me.checkReticule = New System.Windows.Forms.CheckBox()
		Me.FrameCurvesLabel = New System.Windows.Forms.Panel()
		Me._lblCurve_1 = New System.Windows.Forms.Label()
		Me._lblCurve_0 = New System.Windows.Forms.Label()
		Me._lblCurve_2 = New System.Windows.Forms.Label()
		Me.CheckLegend = New System.Windows.Forms.CheckBox()
		Me._Label_Curve_Nb_0 = New System.Windows.Forms.Label()
		Me._Label_Curve_Nb_2 = New System.Windows.Forms.Label()
		Me.lblPtsCurves = New System.Windows.Forms.Label()
		Me._Label_Curve_Nb_1 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
		Me.AxisProperties0 = New AxisProperties()
		Me.CheckEchangeAxe = New System.Windows.Forms.CheckBox()
		Me.FrameAxesGrids = New System.Windows.Forms.GroupBox()
		Me.txtGridWidth = New System.Windows.Forms.NumericUpDown()
		Me.optionDash = New System.Windows.Forms.RadioButton()
		Me.optionDot = New System.Windows.Forms.RadioButton()
		Me.optionSolid = New System.Windows.Forms.RadioButton()
		Me._lblAxesGrid_0 = New System.Windows.Forms.Label()
		Me.SSTabAxeY = New System.Windows.Forms.TabControl()
		Me._SSTabAxeY_TabPage0 = New System.Windows.Forms.TabPage()
		Me.AxisProperties1 = New AxisProperties()
		Me.lblAxesFormatNb = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
		Me.FrameGeneralColors = New System.Windows.Forms.GroupBox()
		Me.FrameGeneralDirection = New System.Windows.Forms.GroupBox()
		Me._OptionGradient_1 = New System.Windows.Forms.RadioButton()
		Me._OptionGradient_0 = New System.Windows.Forms.RadioButton()
		Me._OptionGradient_2 = New System.Windows.Forms.RadioButton()
		Me._OptionGradient_3 = New System.Windows.Forms.RadioButton()
		Me.cmdEndColor = New System.Windows.Forms.Button()
		Me.cmdStartColor = New System.Windows.Forms.Button()
		Me.txtGradient_EndColor = New System.Windows.Forms.TextBox()
		Me.txtGradient_StartColor = New System.Windows.Forms.TextBox()
		Me.checkGradient = New System.Windows.Forms.CheckBox()
		Me.cmdPanelColor = New System.Windows.Forms.Button()
		Me.txtPanelColor = New System.Windows.Forms.TextBox()
		Me.CheckNoBackColor = New System.Windows.Forms.CheckBox()
		Me.FrameGeneralDefaut = New System.Windows.Forms.GroupBox()
		Me.FrameGeneralMargin = New System.Windows.Forms.GroupBox()
		Me.HScroll3 = New System.Windows.Forms.HScrollBar()
		Me.HScroll4 = New System.Windows.Forms.HScrollBar()
		Me.VScroll3 = New System.Windows.Forms.VScrollBar()
		Me.VScroll4 = New System.Windows.Forms.VScrollBar()
		Me.cmdMargin_Reset = New System.Windows.Forms.Button()
		Me.FrameGeneralCaption = New System.Windows.Forms.GroupBox()
		Me.txtYTitle = New System.Windows.Forms.TextBox()
		Me.txtXTitle = New System.Windows.Forms.TextBox()
		Me.txtGraphTitle = New System.Windows.Forms.TextBox()
		Me.cmdFontsTitle = New System.Windows.Forms.Button()
		Me.HScrollLabelY = New System.Windows.Forms.HScrollBar()
		Me.HScrollLabelX = New System.Windows.Forms.HScrollBar()
		Me.checkXunitInCaption = New System.Windows.Forms.CheckBox()
		Me.checkYunitInCaption = New System.Windows.Forms.CheckBox()
		Me._LabelTitreAxes_1 = New System.Windows.Forms.Label()
		Me.LabelGraphTitle = New System.Windows.Forms.Label()
		Me._LabelTitreAxes_0 = New System.Windows.Forms.Label()
		Me.lblDistanceLeftAxis = New System.Windows.Forms.Label()
		Me.lblDistanceBottAxis = New System.Windows.Forms.Label()
		Me._LabelDistanceAxe_1 = New System.Windows.Forms.Label()
		Me._LabelDistanceAxe_0 = New System.Windows.Forms.Label()
		Me.cmdDefault_Caption = New System.Windows.Forms.Button()
		Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
		Me.cmdprint2 = New System.Windows.Forms.Button()
		Me.optionJPEG_bitmap = New System.Windows.Forms.RadioButton()
		Me.optionJPEG_Metafile = New System.Windows.Forms.RadioButton()
		Me.FrameExportFileType = New System.Windows.Forms.GroupBox()
		Me.cmdExport = New System.Windows.Forms.Button()
		Me.optionJPEG_JPEG = New System.Windows.Forms.RadioButton()
		Me.FrameExportClipboard = New System.Windows.Forms.GroupBox()
		Me.OptionJPEG = New System.Windows.Forms.RadioButton()
		Me.CommandCopy = New System.Windows.Forms.Button()
		Me.OptionBitmap = New System.Windows.Forms.RadioButton()
		Me.OptionMetafile = New System.Windows.Forms.RadioButton()
		Me.frameJPRG = New System.Windows.Forms.GroupBox()
		Me.checkJPEG_Gray = New System.Windows.Forms.CheckBox()
		Me.checkJPEG_Speed = New System.Windows.Forms.CheckBox()
		Me.HScroll_JPEG = New System.Windows.Forms.HScrollBar()
		Me.optionJPEG_PropH = New System.Windows.Forms.RadioButton()
		Me.optionJPEG_PropV = New System.Windows.Forms.RadioButton()
		Me.txtJPEG_SizeH = New System.Windows.Forms.TextBox()
		Me.txtJPEG_SizeV = New System.Windows.Forms.TextBox()
		Me.optionJPEG_HV = New System.Windows.Forms.RadioButton()
		Me.lblFile_Size = New System.Windows.Forms.Label()
		Me._lblExport_4 = New System.Windows.Forms.Label()
		Me.lblQuality = New System.Windows.Forms.Label()
		Me._lblExport_0 = New System.Windows.Forms.Label()
		Me._lblExport_2 = New System.Windows.Forms.Label()
		Me._lblExport_3 = New System.Windows.Forms.Label()
		Me._lblExport_1 = New System.Windows.Forms.Label()
		Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
		Me.frmWarningScientificNotation = New System.Windows.Forms.GroupBox()
		Me.txtWarning = New System.Windows.Forms.TextBox()
		Me.checkTable = New System.Windows.Forms.CheckBox()
		Me.FrameXY = New System.Windows.Forms.GroupBox()
		Me.txtYFormat_Table = New System.Windows.Forms.TextBox()
		Me.txtXFormat_Table = New System.Windows.Forms.TextBox()
		Me._lblXY_1 = New System.Windows.Forms.Label()
		Me._lblXY_0 = New System.Windows.Forms.Label()
		Me._lblXY_4 = New System.Windows.Forms.Label()
		Me._lblXY_3 = New System.Windows.Forms.Label()
		Me._lblXY_2 = New System.Windows.Forms.Label()
		Me.Frame_Z = New System.Windows.Forms.GroupBox()
		Me.txtZFormat_Table = New System.Windows.Forms.TextBox()
		Me.cboUnitZ = New System.Windows.Forms.ComboBox()
		Me._lblZ_2 = New System.Windows.Forms.Label()
		Me._lblZ_3 = New System.Windows.Forms.Label()
		Me._lblZ_0 = New System.Windows.Forms.Label()
		Me._lblZ_1 = New System.Windows.Forms.Label()
		Me.LabelTable = New System.Windows.Forms.Label()
		Me.cmdBackColor = New System.Windows.Forms.Button()
		Me.txtBackColor = New System.Windows.Forms.TextBox()
		Me.checkPanelBorder = New System.Windows.Forms.CheckBox()
		Me.CommonDialog_Font = New System.Windows.Forms.FontDialog()
		Me.CommonDialog_Color = New System.Windows.Forms.ColorDialog()
		Me.frame_BackColor = New System.Windows.Forms.Panel()
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		Me.frameCurves_GEN.SuspendLayout()
		Me.FrameAnalyticalCurves.SuspendLayout()
		Me.FrameCheckBoxsTools.SuspendLayout()
		Me.FrameCurvesLabel.SuspendLayout()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me.FrameAxesGrids.SuspendLayout()
		CType(Me.txtGridWidth, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSTabAxeY.SuspendLayout()
		Me._SSTabAxeY_TabPage0.SuspendLayout()
		Me._SSTab1_TabPage2.SuspendLayout()
		Me.FrameGeneralColors.SuspendLayout()
		Me.FrameGeneralDirection.SuspendLayout()
		Me.FrameGeneralDefaut.SuspendLayout()
		Me.FrameGeneralMargin.SuspendLayout()
		Me.FrameGeneralCaption.SuspendLayout()
		Me._SSTab1_TabPage3.SuspendLayout()
		Me.FrameExportFileType.SuspendLayout()
		Me.FrameExportClipboard.SuspendLayout()
		Me.frameJPRG.SuspendLayout()
		Me._SSTab1_TabPage4.SuspendLayout()
		Me.frmWarningScientificNotation.SuspendLayout()
		Me.FrameXY.SuspendLayout()
		Me.Frame_Z.SuspendLayout()
		Me.frame_BackColor.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnRestoreDefault
		'
		Me.btnRestoreDefault.Location = New System.Drawing.Point(14, 62)
		Me.btnRestoreDefault.Name = "btnRestoreDefault"
		Me.btnRestoreDefault.Size = New System.Drawing.Size(57, 38)
		Me.btnRestoreDefault.TabIndex = 3
		Me.btnRestoreDefault.TabStop = False
		Me.btnRestoreDefault.Text = "restore default"
		Me.ToolTip1.SetToolTip(Me.btnRestoreDefault, "will restore QUARIDOR default settings for graphs")
		Me.btnRestoreDefault.UseVisualStyleBackColor = True
		'
		'cmdSaveDefault
		'
		Me.cmdSaveDefault.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSaveDefault.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSaveDefault.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSaveDefault.Location = New System.Drawing.Point(14, 16)
		Me.cmdSaveDefault.Name = "cmdSaveDefault"
		Me.cmdSaveDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSaveDefault.Size = New System.Drawing.Size(57, 38)
		Me.cmdSaveDefault.TabIndex = 0
		Me.cmdSaveDefault.Text = "save as default"
		Me.ToolTip1.SetToolTip(Me.cmdSaveDefault, "Will save preferences for graphs")
		Me.cmdSaveDefault.UseVisualStyleBackColor = False
		'
		'cmdLoadDefault
		'
		Me.cmdLoadDefault.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLoadDefault.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLoadDefault.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLoadDefault.Location = New System.Drawing.Point(80, 16)
		Me.cmdLoadDefault.Name = "cmdLoadDefault"
		Me.cmdLoadDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLoadDefault.Size = New System.Drawing.Size(65, 38)
		Me.cmdLoadDefault.TabIndex = 1
		Me.cmdLoadDefault.Text = "load default"
		Me.ToolTip1.SetToolTip(Me.cmdLoadDefault, "Will load save preferences for display")
		Me.cmdLoadDefault.UseVisualStyleBackColor = False
		'
		'cmdDefault_Cancel
		'
		Me.cmdDefault_Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefault_Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDefault_Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefault_Cancel.Location = New System.Drawing.Point(77, 77)
		Me.cmdDefault_Cancel.Name = "cmdDefault_Cancel"
		Me.cmdDefault_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDefault_Cancel.Size = New System.Drawing.Size(68, 23)
		Me.cmdDefault_Cancel.TabIndex = 2
		Me.cmdDefault_Cancel.Text = "cancel"
		Me.ToolTip1.SetToolTip(Me.cmdDefault_Cancel, "cancel latest change in display")
		Me.cmdDefault_Cancel.UseVisualStyleBackColor = False
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(376, 160)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(93, 33)
		Me.cmdValidate.TabIndex = 1
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
		Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
		Me.SSTab1.Location = New System.Drawing.Point(3, 12)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 3
		Me.SSTab1.Size = New System.Drawing.Size(269, 623)
		Me.SSTab1.TabIndex = 0
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.Controls.Add(Me.CurveProperties0)
		Me._SSTab1_TabPage0.Controls.Add(Me.tChartCurveList)
		Me._SSTab1_TabPage0.Controls.Add(Me.frameCurves_GEN)
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(261, 597)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "curves"
		'
		'CurveProperties0
		'
		Me.CurveProperties0.LineColor = System.Drawing.Color.Blue
		Me.CurveProperties0.LineSize = 4
		Me.CurveProperties0.LineStyle = 0
		Me.CurveProperties0.Location = New System.Drawing.Point(12, 561)
		Me.CurveProperties0.Name = "CurveProperties0"
		Me.CurveProperties0.Size = New System.Drawing.Size(230, 23)
		Me.CurveProperties0.SymColor = System.Drawing.Color.Blue
		Me.CurveProperties0.SymSize = 4
		Me.CurveProperties0.symstyle = 0
		Me.CurveProperties0.TabIndex = 2
		'
		'tChartCurveList
		'
		Me.tChartCurveList.AllowDrop = True
		Me.tChartCurveList.FormattingEnabled = True
		Me.tChartCurveList.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.tChartCurveList.ItemHeight = 26
		Me.tChartCurveList.Location = New System.Drawing.Point(11, 403)
		Me.tChartCurveList.MultiSelect = False
		Me.tChartCurveList.Name = "tChartCurveList"
		Me.tChartCurveList.OtherItems = Nothing
		Me.tChartCurveList.SelectionMode = System.Windows.Forms.SelectionMode.One
		Me.tChartCurveList.Size = New System.Drawing.Size(238, 56)
		Me.tChartCurveList.TabIndex = 1
		'
		'frameCurves_GEN
		'
		Me.frameCurves_GEN.BackColor = System.Drawing.Color.Transparent
		Me.frameCurves_GEN.Controls.Add(Me.CurvesDisplay0)
		Me.frameCurves_GEN.Controls.Add(Me.checkMemory)
		Me.frameCurves_GEN.Controls.Add(Me.FrameAnalyticalCurves)
		Me.frameCurves_GEN.Controls.Add(Me.FrameCheckBoxsTools)
		Me.frameCurves_GEN.Controls.Add(Me.FrameCurvesLabel)
		Me.frameCurves_GEN.Controls.Add(Me.CheckLegend)
		Me.frameCurves_GEN.Controls.Add(Me._Label_Curve_Nb_0)
		Me.frameCurves_GEN.Controls.Add(Me._Label_Curve_Nb_2)
		Me.frameCurves_GEN.Controls.Add(Me.lblPtsCurves)
		Me.frameCurves_GEN.Controls.Add(Me._Label_Curve_Nb_1)
		Me.frameCurves_GEN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameCurves_GEN.Location = New System.Drawing.Point(4, 24)
		Me.frameCurves_GEN.Name = "frameCurves_GEN"
		Me.frameCurves_GEN.Padding = New System.Windows.Forms.Padding(0)
		Me.frameCurves_GEN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameCurves_GEN.Size = New System.Drawing.Size(261, 373)
		Me.frameCurves_GEN.TabIndex = 0
		Me.frameCurves_GEN.TabStop = False
		'
		'CurvesDisplay0
		'
		Me.CurvesDisplay0.Caption = "edited data points"
		Me.CurvesDisplay0.DisplayLine = 0
		Me.CurvesDisplay0.DisplayPts = 0
		Me.CurvesDisplay0.Location = New System.Drawing.Point(9, 120)
		Me.CurvesDisplay0.Name = "CurvesDisplay0"
		Me.CurvesDisplay0.NbCurve = 0
		Me.CurvesDisplay0.Size = New System.Drawing.Size(246, 33)
		Me.CurvesDisplay0.TabIndex = 7
		Me.CurvesDisplay0.Tag = Nothing
		'
		'checkMemory
		'
		Me.checkMemory.BackColor = System.Drawing.SystemColors.Control
		Me.checkMemory.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkMemory.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkMemory.Location = New System.Drawing.Point(51, 344)
		Me.checkMemory.Name = "checkMemory"
		Me.checkMemory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkMemory.Size = New System.Drawing.Size(161, 25)
		Me.checkMemory.TabIndex = 9
		Me.checkMemory.Text = "memory for multiple curves"
		Me.checkMemory.UseVisualStyleBackColor = False
		'
		'FrameAnalyticalCurves
		'
		Me.FrameAnalyticalCurves.BackColor = System.Drawing.SystemColors.Control
		Me.FrameAnalyticalCurves.Controls.Add(Me.txtNbPoints)
		Me.FrameAnalyticalCurves.Controls.Add(Me.checkAnalytical_LogScale)
		Me.FrameAnalyticalCurves.Controls.Add(Me.lblAnalPtNb)
		Me.FrameAnalyticalCurves.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameAnalyticalCurves.Location = New System.Drawing.Point(184, 160)
		Me.FrameAnalyticalCurves.Name = "FrameAnalyticalCurves"
		Me.FrameAnalyticalCurves.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameAnalyticalCurves.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameAnalyticalCurves.Size = New System.Drawing.Size(53, 34)
		Me.FrameAnalyticalCurves.TabIndex = 8
		Me.FrameAnalyticalCurves.TabStop = False
		Me.FrameAnalyticalCurves.Text = "nb pts"
		'
		'txtNbPoints
		'
		Me.txtNbPoints.AcceptsReturn = True
		Me.txtNbPoints.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtNbPoints.BackColor = System.Drawing.SystemColors.Window
		Me.txtNbPoints.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtNbPoints.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNbPoints.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNbPoints.Location = New System.Drawing.Point(5, 16)
		Me.txtNbPoints.Margin = New System.Windows.Forms.Padding(0)
		Me.txtNbPoints.MaximumSize = New System.Drawing.Size(44, 17)
		Me.txtNbPoints.MaxLength = 0
		Me.txtNbPoints.Name = "txtNbPoints"
		Me.txtNbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNbPoints.Size = New System.Drawing.Size(44, 13)
		Me.txtNbPoints.TabIndex = 1
		Me.txtNbPoints.Text = "500"
		Me.txtNbPoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'checkAnalytical_LogScale
		'
		Me.checkAnalytical_LogScale.BackColor = System.Drawing.SystemColors.Control
		Me.checkAnalytical_LogScale.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkAnalytical_LogScale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkAnalytical_LogScale.Location = New System.Drawing.Point(124, 20)
		Me.checkAnalytical_LogScale.Name = "checkAnalytical_LogScale"
		Me.checkAnalytical_LogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkAnalytical_LogScale.Size = New System.Drawing.Size(97, 25)
		Me.checkAnalytical_LogScale.TabIndex = 2
		Me.checkAnalytical_LogScale.Text = "X in Log scale"
		Me.checkAnalytical_LogScale.UseVisualStyleBackColor = False
		Me.checkAnalytical_LogScale.Visible = False
		'
		'lblAnalPtNb
		'
		Me.lblAnalPtNb.BackColor = System.Drawing.SystemColors.Control
		Me.lblAnalPtNb.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAnalPtNb.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAnalPtNb.Location = New System.Drawing.Point(120, 8)
		Me.lblAnalPtNb.Name = "lblAnalPtNb"
		Me.lblAnalPtNb.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAnalPtNb.Size = New System.Drawing.Size(33, 17)
		Me.lblAnalPtNb.TabIndex = 0
		Me.lblAnalPtNb.Text = "pts nb"
		'
		'FrameCheckBoxsTools
		'
		Me.FrameCheckBoxsTools.BackColor = System.Drawing.SystemColors.Control
		Me.FrameCheckBoxsTools.Controls.Add(Me.CheckPsensors)
		Me.FrameCheckBoxsTools.Controls.Add(Me.CheckBlocTimes)
		Me.FrameCheckBoxsTools.Controls.Add(Me.checkKnots)
		Me.FrameCheckBoxsTools.Controls.Add(Me.checkFullWindow)
		Me.FrameCheckBoxsTools.Controls.Add(Me.checkOrigine)
		Me.FrameCheckBoxsTools.Controls.Add(Me.checkReticule)
		Me.FrameCheckBoxsTools.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameCheckBoxsTools.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameCheckBoxsTools.Location = New System.Drawing.Point(4, 8)
		Me.FrameCheckBoxsTools.Name = "FrameCheckBoxsTools"
		Me.FrameCheckBoxsTools.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameCheckBoxsTools.Size = New System.Drawing.Size(253, 45)
		Me.FrameCheckBoxsTools.TabIndex = 0
		'
		'CheckPsensors
		'
		Me.CheckPsensors.BackColor = System.Drawing.SystemColors.Control
		Me.CheckPsensors.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPsensors.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckPsensors.Location = New System.Drawing.Point(171, 0)
		Me.CheckPsensors.Name = "CheckPsensors"
		Me.CheckPsensors.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPsensors.Size = New System.Drawing.Size(80, 21)
		Me.CheckPsensors.TabIndex = 1
		Me.CheckPsensors.Text = "x P sensors"
		Me.CheckPsensors.UseVisualStyleBackColor = False
		Me.CheckPsensors.Visible = False
		'
		'CheckBlocTimes
		'
		Me.CheckBlocTimes.AutoSize = True
		Me.CheckBlocTimes.BackColor = System.Drawing.SystemColors.Control
		Me.CheckBlocTimes.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckBlocTimes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBlocTimes.Location = New System.Drawing.Point(171, 20)
		Me.CheckBlocTimes.Name = "CheckBlocTimes"
		Me.CheckBlocTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckBlocTimes.Size = New System.Drawing.Size(79, 17)
		Me.CheckBlocTimes.TabIndex = 5
		Me.CheckBlocTimes.Text = "block times"
		Me.CheckBlocTimes.UseVisualStyleBackColor = False
		Me.CheckBlocTimes.Visible = False
		'
		'checkKnots
		'
		Me.checkKnots.BackColor = System.Drawing.SystemColors.Control
		Me.checkKnots.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKnots.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKnots.Location = New System.Drawing.Point(67, 20)
		Me.checkKnots.Name = "checkKnots"
		Me.checkKnots.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKnots.Size = New System.Drawing.Size(69, 21)
		Me.checkKnots.TabIndex = 4
		Me.checkKnots.Text = "knots"
		Me.checkKnots.UseVisualStyleBackColor = False
		Me.checkKnots.Visible = False
		'
		'checkFullWindow
		'
		Me.checkFullWindow.BackColor = System.Drawing.SystemColors.Control
		Me.checkFullWindow.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkFullWindow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkFullWindow.Location = New System.Drawing.Point(67, 2)
		Me.checkFullWindow.Name = "checkFullWindow"
		Me.checkFullWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkFullWindow.Size = New System.Drawing.Size(109, 17)
		Me.checkFullWindow.TabIndex = 2
		Me.checkFullWindow.Text = "graph full window"
		Me.checkFullWindow.UseVisualStyleBackColor = False
		'
		'checkOrigine
		'
		Me.checkOrigine.BackColor = System.Drawing.SystemColors.Control
		Me.checkOrigine.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkOrigine.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkOrigine.Location = New System.Drawing.Point(0, 2)
		Me.checkOrigine.Name = "checkOrigine"
		Me.checkOrigine.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkOrigine.Size = New System.Drawing.Size(73, 17)
		Me.checkOrigine.TabIndex = 0
		Me.checkOrigine.Text = "origine 0-0"
		Me.checkOrigine.UseVisualStyleBackColor = False
		'
		'checkReticule
		'
		Me.checkReticule.BackColor = System.Drawing.SystemColors.Control
		Me.checkReticule.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkReticule.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkReticule.Location = New System.Drawing.Point(0, 20)
		Me.checkReticule.Name = "checkReticule"
		Me.checkReticule.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkReticule.Size = New System.Drawing.Size(75, 21)
		Me.checkReticule.TabIndex = 3
		Me.checkReticule.Text = "reticle"
		Me.checkReticule.UseVisualStyleBackColor = False
		Me.checkReticule.Visible = False
		'
		'FrameCurvesLabel
		'
		Me.FrameCurvesLabel.BackColor = System.Drawing.SystemColors.Control
		Me.FrameCurvesLabel.Controls.Add(Me._lblCurve_1)
		Me.FrameCurvesLabel.Controls.Add(Me._lblCurve_0)
		Me.FrameCurvesLabel.Controls.Add(Me._lblCurve_2)
		Me.FrameCurvesLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameCurvesLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameCurvesLabel.Location = New System.Drawing.Point(4, 52)
		Me.FrameCurvesLabel.Name = "FrameCurvesLabel"
		Me.FrameCurvesLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameCurvesLabel.Size = New System.Drawing.Size(241, 45)
		Me.FrameCurvesLabel.TabIndex = 2
		'
		'_lblCurve_1
		'
		Me._lblCurve_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblCurve_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCurve_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCurve_1.Location = New System.Drawing.Point(7, 28)
		Me._lblCurve_1.Name = "_lblCurve_1"
		Me._lblCurve_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCurve_1.Size = New System.Drawing.Size(121, 13)
		Me._lblCurve_1.TabIndex = 2
		Me._lblCurve_1.Text = "2 : non ref fluid"
		'
		'_lblCurve_0
		'
		Me._lblCurve_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblCurve_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCurve_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCurve_0.Location = New System.Drawing.Point(7, 12)
		Me._lblCurve_0.Name = "_lblCurve_0"
		Me._lblCurve_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCurve_0.Size = New System.Drawing.Size(113, 17)
		Me._lblCurve_0.TabIndex = 0
		Me._lblCurve_0.Text = "1 : ref fluid"
		'
		'_lblCurve_2
		'
		Me._lblCurve_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblCurve_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCurve_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCurve_2.Location = New System.Drawing.Point(124, 12)
		Me._lblCurve_2.Name = "_lblCurve_2"
		Me._lblCurve_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCurve_2.Size = New System.Drawing.Size(109, 17)
		Me._lblCurve_2.TabIndex = 1
		Me._lblCurve_2.Text = "3 :  label_curve 3"
		'
		'CheckLegend
		'
		Me.CheckLegend.BackColor = System.Drawing.SystemColors.Control
		Me.CheckLegend.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckLegend.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckLegend.Location = New System.Drawing.Point(8, 32)
		Me.CheckLegend.Name = "CheckLegend"
		Me.CheckLegend.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckLegend.Size = New System.Drawing.Size(61, 17)
		Me.CheckLegend.TabIndex = 1
		Me.CheckLegend.Text = "legend"
		Me.CheckLegend.UseVisualStyleBackColor = False
		Me.CheckLegend.Visible = False
		'
		'_Label_Curve_Nb_0
		'
		Me._Label_Curve_Nb_0.AutoSize = True
		Me._Label_Curve_Nb_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Curve_Nb_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Curve_Nb_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_Curve_Nb_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Curve_Nb_0.Location = New System.Drawing.Point(167, 100)
		Me._Label_Curve_Nb_0.Name = "_Label_Curve_Nb_0"
		Me._Label_Curve_Nb_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Curve_Nb_0.Size = New System.Drawing.Size(14, 13)
		Me._Label_Curve_Nb_0.TabIndex = 6
		Me._Label_Curve_Nb_0.Text = "3"
		Me._Label_Curve_Nb_0.Visible = False
		'
		'_Label_Curve_Nb_2
		'
		Me._Label_Curve_Nb_2.AutoSize = True
		Me._Label_Curve_Nb_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Curve_Nb_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Curve_Nb_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_Curve_Nb_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Curve_Nb_2.Location = New System.Drawing.Point(139, 100)
		Me._Label_Curve_Nb_2.Name = "_Label_Curve_Nb_2"
		Me._Label_Curve_Nb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Curve_Nb_2.Size = New System.Drawing.Size(14, 13)
		Me._Label_Curve_Nb_2.TabIndex = 5
		Me._Label_Curve_Nb_2.Text = "2"
		Me._Label_Curve_Nb_2.Visible = False
		'
		'lblPtsCurves
		'
		Me.lblPtsCurves.AutoSize = True
		Me.lblPtsCurves.BackColor = System.Drawing.SystemColors.Control
		Me.lblPtsCurves.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPtsCurves.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPtsCurves.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPtsCurves.Location = New System.Drawing.Point(13, 100)
		Me.lblPtsCurves.Name = "lblPtsCurves"
		Me.lblPtsCurves.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPtsCurves.Size = New System.Drawing.Size(87, 13)
		Me.lblPtsCurves.TabIndex = 3
		Me.lblPtsCurves.Text = "points  curves"
		'
		'_Label_Curve_Nb_1
		'
		Me._Label_Curve_Nb_1.AutoSize = True
		Me._Label_Curve_Nb_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Curve_Nb_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Curve_Nb_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_Curve_Nb_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Curve_Nb_1.Location = New System.Drawing.Point(113, 100)
		Me._Label_Curve_Nb_1.Name = "_Label_Curve_Nb_1"
		Me._Label_Curve_Nb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Curve_Nb_1.Size = New System.Drawing.Size(14, 13)
		Me._Label_Curve_Nb_1.TabIndex = 4
		Me._Label_Curve_Nb_1.Text = "1"
		'
		'_SSTab1_TabPage1
		'
		Me._SSTab1_TabPage1.Controls.Add(Me.AxisProperties0)
		Me._SSTab1_TabPage1.Controls.Add(Me.CheckEchangeAxe)
		Me._SSTab1_TabPage1.Controls.Add(Me.FrameAxesGrids)
		Me._SSTab1_TabPage1.Controls.Add(Me.SSTabAxeY)
		Me._SSTab1_TabPage1.Controls.Add(Me.lblAxesFormatNb)
		Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		Me._SSTab1_TabPage1.Size = New System.Drawing.Size(261, 597)
		Me._SSTab1_TabPage1.TabIndex = 1
		Me._SSTab1_TabPage1.Text = "axes"
		'
		'AxisProperties0
		'
		Me.AxisProperties0.ActiveTextBoxFormat = Nothing
		Me.AxisProperties0.AutoScale = 1
		Me.AxisProperties0.AxeFormat = "0.000"
		Me.AxisProperties0.Caption = ""
		Me.AxisProperties0.Dock = System.Windows.Forms.DockStyle.Top
		Me.AxisProperties0.FontColor = System.Drawing.Color.Black
		Me.AxisProperties0.FontName = "Microsoft Sans Serif"
		Me.AxisProperties0.FontSize = 8.25!
		Me.AxisProperties0.FontStyle = System.Drawing.FontStyle.Regular
		Me.AxisProperties0.GridMajor = 0
		Me.AxisProperties0.GridMinor = 0
		Me.AxisProperties0.Increment = "1"
		Me.AxisProperties0.Location = New System.Drawing.Point(0, 0)
		Me.AxisProperties0.LogScale = 0
		Me.AxisProperties0.Max = "1"
		Me.AxisProperties0.Min = "12/07/10 12:09:31"
		Me.AxisProperties0.Name = "AxisProperties0"
		Me.AxisProperties0.Separation = 1
		Me.AxisProperties0.Size = New System.Drawing.Size(261, 223)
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
		Me.CheckEchangeAxe.BackColor = System.Drawing.SystemColors.Control
		Me.CheckEchangeAxe.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckEchangeAxe.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckEchangeAxe.Location = New System.Drawing.Point(56, 520)
		Me.CheckEchangeAxe.Name = "CheckEchangeAxe"
		Me.CheckEchangeAxe.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckEchangeAxe.Size = New System.Drawing.Size(153, 17)
		Me.CheckEchangeAxe.TabIndex = 3
		Me.CheckEchangeAxe.Text = "X : left axis, Y : bottom axis"
		Me.CheckEchangeAxe.UseVisualStyleBackColor = False
		'
		'FrameAxesGrids
		'
		Me.FrameAxesGrids.BackColor = System.Drawing.SystemColors.Control
		Me.FrameAxesGrids.Controls.Add(Me.txtGridWidth)
		Me.FrameAxesGrids.Controls.Add(Me.optionDash)
		Me.FrameAxesGrids.Controls.Add(Me.optionDot)
		Me.FrameAxesGrids.Controls.Add(Me.optionSolid)
		Me.FrameAxesGrids.Controls.Add(Me._lblAxesGrid_0)
		Me.FrameAxesGrids.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameAxesGrids.Location = New System.Drawing.Point(5, 479)
		Me.FrameAxesGrids.Name = "FrameAxesGrids"
		Me.FrameAxesGrids.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameAxesGrids.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameAxesGrids.Size = New System.Drawing.Size(241, 37)
		Me.FrameAxesGrids.TabIndex = 2
		Me.FrameAxesGrids.TabStop = False
		Me.FrameAxesGrids.Text = "Major Grid"
		'
		'txtGridWidth
		'
		Me.txtGridWidth.Location = New System.Drawing.Point(183, 13)
		Me.txtGridWidth.Name = "txtGridWidth"
		Me.txtGridWidth.Size = New System.Drawing.Size(38, 20)
		Me.txtGridWidth.TabIndex = 3
		'
		'optionDash
		'
		Me.optionDash.BackColor = System.Drawing.SystemColors.Control
		Me.optionDash.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionDash.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionDash.Location = New System.Drawing.Point(50, 13)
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
		Me.optionDot.Location = New System.Drawing.Point(3, 13)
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
		Me.optionSolid.Location = New System.Drawing.Point(99, 13)
		Me.optionSolid.Name = "optionSolid"
		Me.optionSolid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionSolid.Size = New System.Drawing.Size(50, 17)
		Me.optionSolid.TabIndex = 2
		Me.optionSolid.TabStop = True
		Me.optionSolid.Text = "solid"
		Me.optionSolid.UseVisualStyleBackColor = False
		'
		'_lblAxesGrid_0
		'
		Me._lblAxesGrid_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblAxesGrid_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAxesGrid_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblAxesGrid_0.Location = New System.Drawing.Point(152, 15)
		Me._lblAxesGrid_0.Name = "_lblAxesGrid_0"
		Me._lblAxesGrid_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAxesGrid_0.Size = New System.Drawing.Size(36, 16)
		Me._lblAxesGrid_0.TabIndex = 4
		Me._lblAxesGrid_0.Text = "width"
		'
		'SSTabAxeY
		'
		Me.SSTabAxeY.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
		Me.SSTabAxeY.Controls.Add(Me._SSTabAxeY_TabPage0)
		Me.SSTabAxeY.ItemSize = New System.Drawing.Size(42, 18)
		Me.SSTabAxeY.Location = New System.Drawing.Point(5, 221)
		Me.SSTabAxeY.Name = "SSTabAxeY"
		Me.SSTabAxeY.SelectedIndex = 0
		Me.SSTabAxeY.Size = New System.Drawing.Size(253, 258)
		Me.SSTabAxeY.TabIndex = 1
		'
		'_SSTabAxeY_TabPage0
		'
		Me._SSTabAxeY_TabPage0.Controls.Add(Me.AxisProperties1)
		Me._SSTabAxeY_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._SSTabAxeY_TabPage0.Name = "_SSTabAxeY_TabPage0"
		Me._SSTabAxeY_TabPage0.Size = New System.Drawing.Size(245, 232)
		Me._SSTabAxeY_TabPage0.TabIndex = 0
		Me._SSTabAxeY_TabPage0.Text = "Tab 0"
		'
		'AxisProperties1
		'
		Me.AxisProperties1.ActiveTextBoxFormat = Nothing
		Me.AxisProperties1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
		Me.AxisProperties1.Location = New System.Drawing.Point(0, 0)
		Me.AxisProperties1.LogScale = 0
		Me.AxisProperties1.Max = "1"
		Me.AxisProperties1.Min = "12/07/10 12:09:31"
		Me.AxisProperties1.Name = "AxisProperties1"
		Me.AxisProperties1.Separation = 1
		Me.AxisProperties1.Size = New System.Drawing.Size(249, 210)
		Me.AxisProperties1.TabIndex = 0
		Me.AxisProperties1.TickMinor = 0
		Me.AxisProperties1.txtIncrementF = Nothing
		Me.AxisProperties1.txtMaxF = Nothing
		Me.AxisProperties1.txtMinF = Nothing
		Me.AxisProperties1.unit = ""
		Me.AxisProperties1.Unittype = "Unit"
		'
		'lblAxesFormatNb
		'
		Me.lblAxesFormatNb.BackColor = System.Drawing.SystemColors.Control
		Me.lblAxesFormatNb.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAxesFormatNb.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAxesFormatNb.Location = New System.Drawing.Point(10, 540)
		Me.lblAxesFormatNb.Name = "lblAxesFormatNb"
		Me.lblAxesFormatNb.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAxesFormatNb.Size = New System.Drawing.Size(242, 14)
		Me.lblAxesFormatNb.TabIndex = 4
		Me.lblAxesFormatNb.Text = "number format: +0.00 or 0.000E+00 or #.###E-0"
		'
		'_SSTab1_TabPage2
		'
		Me._SSTab1_TabPage2.Controls.Add(Me.FrameGeneralColors)
		Me._SSTab1_TabPage2.Controls.Add(Me.FrameGeneralDefaut)
		Me._SSTab1_TabPage2.Controls.Add(Me.FrameGeneralMargin)
		Me._SSTab1_TabPage2.Controls.Add(Me.FrameGeneralCaption)
		Me._SSTab1_TabPage2.Controls.Add(Me.cmdDefault_Caption)
		Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
		Me._SSTab1_TabPage2.Size = New System.Drawing.Size(261, 597)
		Me._SSTab1_TabPage2.TabIndex = 2
		Me._SSTab1_TabPage2.Text = "general"
		'
		'FrameGeneralColors
		'
		Me.FrameGeneralColors.BackColor = System.Drawing.SystemColors.Control
		Me.FrameGeneralColors.Controls.Add(Me.FrameGeneralDirection)
		Me.FrameGeneralColors.Controls.Add(Me.cmdEndColor)
		Me.FrameGeneralColors.Controls.Add(Me.cmdStartColor)
		Me.FrameGeneralColors.Controls.Add(Me.txtGradient_EndColor)
		Me.FrameGeneralColors.Controls.Add(Me.txtGradient_StartColor)
		Me.FrameGeneralColors.Controls.Add(Me.checkGradient)
		Me.FrameGeneralColors.Controls.Add(Me.cmdPanelColor)
		Me.FrameGeneralColors.Controls.Add(Me.txtPanelColor)
		Me.FrameGeneralColors.Controls.Add(Me.CheckNoBackColor)
		Me.FrameGeneralColors.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameGeneralColors.Location = New System.Drawing.Point(8, 130)
		Me.FrameGeneralColors.Name = "FrameGeneralColors"
		Me.FrameGeneralColors.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameGeneralColors.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameGeneralColors.Size = New System.Drawing.Size(241, 177)
		Me.FrameGeneralColors.TabIndex = 2
		Me.FrameGeneralColors.TabStop = False
		'
		'FrameGeneralDirection
		'
		Me.FrameGeneralDirection.BackColor = System.Drawing.SystemColors.Control
		Me.FrameGeneralDirection.Controls.Add(Me._OptionGradient_1)
		Me.FrameGeneralDirection.Controls.Add(Me._OptionGradient_0)
		Me.FrameGeneralDirection.Controls.Add(Me._OptionGradient_2)
		Me.FrameGeneralDirection.Controls.Add(Me._OptionGradient_3)
		Me.FrameGeneralDirection.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameGeneralDirection.Location = New System.Drawing.Point(7, 112)
		Me.FrameGeneralDirection.Name = "FrameGeneralDirection"
		Me.FrameGeneralDirection.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameGeneralDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameGeneralDirection.Size = New System.Drawing.Size(218, 57)
		Me.FrameGeneralDirection.TabIndex = 11
		Me.FrameGeneralDirection.TabStop = False
		Me.FrameGeneralDirection.Text = "Direction"
		'
		'_OptionGradient_1
		'
		Me._OptionGradient_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionGradient_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionGradient_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionGradient_1.Location = New System.Drawing.Point(21, 16)
		Me._OptionGradient_1.Name = "_OptionGradient_1"
		Me._OptionGradient_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionGradient_1.Size = New System.Drawing.Size(81, 17)
		Me._OptionGradient_1.TabIndex = 0
		Me._OptionGradient_1.TabStop = True
		Me._OptionGradient_1.Text = "top bottom"
		Me._OptionGradient_1.UseVisualStyleBackColor = False
		'
		'_OptionGradient_0
		'
		Me._OptionGradient_0.BackColor = System.Drawing.SystemColors.Control
		Me._OptionGradient_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionGradient_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionGradient_0.Location = New System.Drawing.Point(21, 32)
		Me._OptionGradient_0.Name = "_OptionGradient_0"
		Me._OptionGradient_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionGradient_0.Size = New System.Drawing.Size(85, 17)
		Me._OptionGradient_0.TabIndex = 2
		Me._OptionGradient_0.TabStop = True
		Me._OptionGradient_0.Text = "left right"
		Me._OptionGradient_0.UseVisualStyleBackColor = False
		'
		'_OptionGradient_2
		'
		Me._OptionGradient_2.AutoSize = True
		Me._OptionGradient_2.BackColor = System.Drawing.SystemColors.Control
		Me._OptionGradient_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionGradient_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionGradient_2.Location = New System.Drawing.Point(119, 16)
		Me._OptionGradient_2.Name = "_OptionGradient_2"
		Me._OptionGradient_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionGradient_2.Size = New System.Drawing.Size(74, 17)
		Me._OptionGradient_2.TabIndex = 1
		Me._OptionGradient_2.TabStop = True
		Me._OptionGradient_2.Text = "diagonal 1"
		Me._OptionGradient_2.UseVisualStyleBackColor = False
		'
		'_OptionGradient_3
		'
		Me._OptionGradient_3.AutoSize = True
		Me._OptionGradient_3.BackColor = System.Drawing.SystemColors.Control
		Me._OptionGradient_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionGradient_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionGradient_3.Location = New System.Drawing.Point(119, 32)
		Me._OptionGradient_3.Name = "_OptionGradient_3"
		Me._OptionGradient_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionGradient_3.Size = New System.Drawing.Size(74, 17)
		Me._OptionGradient_3.TabIndex = 3
		Me._OptionGradient_3.TabStop = True
		Me._OptionGradient_3.Text = "diagonal 2"
		Me._OptionGradient_3.UseVisualStyleBackColor = False
		'
		'cmdEndColor
		'
		Me.cmdEndColor.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEndColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEndColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEndColor.Location = New System.Drawing.Point(138, 88)
		Me.cmdEndColor.Name = "cmdEndColor"
		Me.cmdEndColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEndColor.Size = New System.Drawing.Size(81, 22)
		Me.cmdEndColor.TabIndex = 10
		Me.cmdEndColor.Text = "end color"
		Me.cmdEndColor.UseVisualStyleBackColor = False
		'
		'cmdStartColor
		'
		Me.cmdStartColor.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStartColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStartColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStartColor.Location = New System.Drawing.Point(138, 64)
		Me.cmdStartColor.Name = "cmdStartColor"
		Me.cmdStartColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStartColor.Size = New System.Drawing.Size(81, 22)
		Me.cmdStartColor.TabIndex = 8
		Me.cmdStartColor.Text = "start color"
		Me.cmdStartColor.UseVisualStyleBackColor = False
		'
		'txtGradient_EndColor
		'
		Me.txtGradient_EndColor.AcceptsReturn = True
		Me.txtGradient_EndColor.BackColor = System.Drawing.SystemColors.Window
		Me.txtGradient_EndColor.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGradient_EndColor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGradient_EndColor.Location = New System.Drawing.Point(105, 88)
		Me.txtGradient_EndColor.MaxLength = 0
		Me.txtGradient_EndColor.Name = "txtGradient_EndColor"
		Me.txtGradient_EndColor.ReadOnly = True
		Me.txtGradient_EndColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGradient_EndColor.Size = New System.Drawing.Size(17, 20)
		Me.txtGradient_EndColor.TabIndex = 9
		'
		'txtGradient_StartColor
		'
		Me.txtGradient_StartColor.AcceptsReturn = True
		Me.txtGradient_StartColor.BackColor = System.Drawing.Color.Yellow
		Me.txtGradient_StartColor.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGradient_StartColor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGradient_StartColor.Location = New System.Drawing.Point(105, 64)
		Me.txtGradient_StartColor.MaxLength = 0
		Me.txtGradient_StartColor.Name = "txtGradient_StartColor"
		Me.txtGradient_StartColor.ReadOnly = True
		Me.txtGradient_StartColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGradient_StartColor.Size = New System.Drawing.Size(17, 20)
		Me.txtGradient_StartColor.TabIndex = 7
		'
		'checkGradient
		'
		Me.checkGradient.AutoSize = True
		Me.checkGradient.BackColor = System.Drawing.SystemColors.Control
		Me.checkGradient.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkGradient.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkGradient.Location = New System.Drawing.Point(3, 67)
		Me.checkGradient.Name = "checkGradient"
		Me.checkGradient.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkGradient.Size = New System.Drawing.Size(93, 17)
		Me.checkGradient.TabIndex = 6
		Me.checkGradient.Text = "panel gradient"
		Me.checkGradient.UseVisualStyleBackColor = False
		'
		'cmdPanelColor
		'
		Me.cmdPanelColor.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPanelColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPanelColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPanelColor.Location = New System.Drawing.Point(7, 19)
		Me.cmdPanelColor.Name = "cmdPanelColor"
		Me.cmdPanelColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPanelColor.Size = New System.Drawing.Size(73, 22)
		Me.cmdPanelColor.TabIndex = 3
		Me.cmdPanelColor.Text = "panel color"
		Me.cmdPanelColor.UseVisualStyleBackColor = False
		'
		'txtPanelColor
		'
		Me.txtPanelColor.AcceptsReturn = True
		Me.txtPanelColor.BackColor = System.Drawing.SystemColors.Window
		Me.txtPanelColor.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPanelColor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPanelColor.Location = New System.Drawing.Point(105, 21)
		Me.txtPanelColor.MaxLength = 0
		Me.txtPanelColor.Name = "txtPanelColor"
		Me.txtPanelColor.ReadOnly = True
		Me.txtPanelColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPanelColor.Size = New System.Drawing.Size(17, 20)
		Me.txtPanelColor.TabIndex = 4
		Me.txtPanelColor.TabStop = False
		'
		'CheckNoBackColor
		'
		Me.CheckNoBackColor.BackColor = System.Drawing.SystemColors.Control
		Me.CheckNoBackColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckNoBackColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckNoBackColor.Location = New System.Drawing.Point(138, 24)
		Me.CheckNoBackColor.Name = "CheckNoBackColor"
		Me.CheckNoBackColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckNoBackColor.Size = New System.Drawing.Size(97, 17)
		Me.CheckNoBackColor.TabIndex = 2
		Me.CheckNoBackColor.Text = "no back color"
		Me.CheckNoBackColor.UseVisualStyleBackColor = False
		'
		'FrameGeneralDefaut
		'
		Me.FrameGeneralDefaut.BackColor = System.Drawing.SystemColors.Control
		Me.FrameGeneralDefaut.Controls.Add(Me.btnRestoreDefault)
		Me.FrameGeneralDefaut.Controls.Add(Me.cmdSaveDefault)
		Me.FrameGeneralDefaut.Controls.Add(Me.cmdLoadDefault)
		Me.FrameGeneralDefaut.Controls.Add(Me.cmdDefault_Cancel)
		Me.FrameGeneralDefaut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameGeneralDefaut.Location = New System.Drawing.Point(8, 14)
		Me.FrameGeneralDefaut.Name = "FrameGeneralDefaut"
		Me.FrameGeneralDefaut.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameGeneralDefaut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameGeneralDefaut.Size = New System.Drawing.Size(153, 110)
		Me.FrameGeneralDefaut.TabIndex = 0
		Me.FrameGeneralDefaut.TabStop = False
		Me.FrameGeneralDefaut.Text = "settings"
		'
		'FrameGeneralMargin
		'
		Me.FrameGeneralMargin.BackColor = System.Drawing.SystemColors.Control
		Me.FrameGeneralMargin.Controls.Add(Me.HScroll3)
		Me.FrameGeneralMargin.Controls.Add(Me.HScroll4)
		Me.FrameGeneralMargin.Controls.Add(Me.VScroll3)
		Me.FrameGeneralMargin.Controls.Add(Me.VScroll4)
		Me.FrameGeneralMargin.Controls.Add(Me.cmdMargin_Reset)
		Me.FrameGeneralMargin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameGeneralMargin.Location = New System.Drawing.Point(168, 14)
		Me.FrameGeneralMargin.Name = "FrameGeneralMargin"
		Me.FrameGeneralMargin.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameGeneralMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameGeneralMargin.Size = New System.Drawing.Size(81, 110)
		Me.FrameGeneralMargin.TabIndex = 1
		Me.FrameGeneralMargin.TabStop = False
		Me.FrameGeneralMargin.Text = "margins"
		'
		'HScroll3
		'
		Me.HScroll3.Cursor = System.Windows.Forms.Cursors.Default
		Me.HScroll3.LargeChange = 1
		Me.HScroll3.Location = New System.Drawing.Point(8, 38)
		Me.HScroll3.Maximum = 75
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
		Me.HScroll4.Location = New System.Drawing.Point(48, 38)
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
		Me.VScroll3.Location = New System.Drawing.Point(32, 14)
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
		Me.VScroll4.Location = New System.Drawing.Point(32, 54)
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
		Me.cmdMargin_Reset.Location = New System.Drawing.Point(16, 85)
		Me.cmdMargin_Reset.Name = "cmdMargin_Reset"
		Me.cmdMargin_Reset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMargin_Reset.Size = New System.Drawing.Size(49, 22)
		Me.cmdMargin_Reset.TabIndex = 4
		Me.cmdMargin_Reset.Text = "Reset"
		Me.cmdMargin_Reset.UseVisualStyleBackColor = False
		'
		'FrameGeneralCaption
		'
		Me.FrameGeneralCaption.BackColor = System.Drawing.SystemColors.Control
		Me.FrameGeneralCaption.Controls.Add(Me.txtYTitle)
		Me.FrameGeneralCaption.Controls.Add(Me.txtXTitle)
		Me.FrameGeneralCaption.Controls.Add(Me.txtGraphTitle)
		Me.FrameGeneralCaption.Controls.Add(Me.cmdFontsTitle)
		Me.FrameGeneralCaption.Controls.Add(Me.HScrollLabelY)
		Me.FrameGeneralCaption.Controls.Add(Me.HScrollLabelX)
		Me.FrameGeneralCaption.Controls.Add(Me.checkXunitInCaption)
		Me.FrameGeneralCaption.Controls.Add(Me.checkYunitInCaption)
		Me.FrameGeneralCaption.Controls.Add(Me._LabelTitreAxes_1)
		Me.FrameGeneralCaption.Controls.Add(Me.LabelGraphTitle)
		Me.FrameGeneralCaption.Controls.Add(Me._LabelTitreAxes_0)
		Me.FrameGeneralCaption.Controls.Add(Me.lblDistanceLeftAxis)
		Me.FrameGeneralCaption.Controls.Add(Me.lblDistanceBottAxis)
		Me.FrameGeneralCaption.Controls.Add(Me._LabelDistanceAxe_1)
		Me.FrameGeneralCaption.Controls.Add(Me._LabelDistanceAxe_0)
		Me.FrameGeneralCaption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameGeneralCaption.Location = New System.Drawing.Point(8, 313)
		Me.FrameGeneralCaption.Name = "FrameGeneralCaption"
		Me.FrameGeneralCaption.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameGeneralCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameGeneralCaption.Size = New System.Drawing.Size(241, 246)
		Me.FrameGeneralCaption.TabIndex = 3
		Me.FrameGeneralCaption.TabStop = False
		Me.FrameGeneralCaption.Text = "captions"
		'
		'txtYTitle
		'
		Me.txtYTitle.AcceptsReturn = True
		Me.txtYTitle.BackColor = System.Drawing.SystemColors.Window
		Me.txtYTitle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYTitle.Location = New System.Drawing.Point(43, 92)
		Me.txtYTitle.MaxLength = 0
		Me.txtYTitle.Name = "txtYTitle"
		Me.txtYTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYTitle.Size = New System.Drawing.Size(193, 20)
		Me.txtYTitle.TabIndex = 4
		'
		'txtXTitle
		'
		Me.txtXTitle.AcceptsReturn = True
		Me.txtXTitle.BackColor = System.Drawing.SystemColors.Window
		Me.txtXTitle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXTitle.Location = New System.Drawing.Point(43, 60)
		Me.txtXTitle.MaxLength = 0
		Me.txtXTitle.Name = "txtXTitle"
		Me.txtXTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXTitle.Size = New System.Drawing.Size(193, 20)
		Me.txtXTitle.TabIndex = 2
		'
		'txtGraphTitle
		'
		Me.txtGraphTitle.AcceptsReturn = True
		Me.txtGraphTitle.BackColor = System.Drawing.SystemColors.Window
		Me.txtGraphTitle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGraphTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGraphTitle.Location = New System.Drawing.Point(43, 28)
		Me.txtGraphTitle.MaxLength = 0
		Me.txtGraphTitle.Name = "txtGraphTitle"
		Me.txtGraphTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGraphTitle.Size = New System.Drawing.Size(193, 20)
		Me.txtGraphTitle.TabIndex = 0
		'
		'cmdFontsTitle
		'
		Me.cmdFontsTitle.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFontsTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFontsTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFontsTitle.Location = New System.Drawing.Point(60, 216)
		Me.cmdFontsTitle.Name = "cmdFontsTitle"
		Me.cmdFontsTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFontsTitle.Size = New System.Drawing.Size(93, 22)
		Me.cmdFontsTitle.TabIndex = 14
		Me.cmdFontsTitle.Text = "fonts"
		Me.cmdFontsTitle.UseVisualStyleBackColor = False
		'
		'HScrollLabelY
		'
		Me.HScrollLabelY.Cursor = System.Windows.Forms.Cursors.Default
		Me.HScrollLabelY.LargeChange = 1
		Me.HScrollLabelY.Location = New System.Drawing.Point(136, 136)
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
		Me.HScrollLabelX.Location = New System.Drawing.Point(136, 160)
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
		Me.checkXunitInCaption.Location = New System.Drawing.Point(8, 180)
		Me.checkXunitInCaption.Name = "checkXunitInCaption"
		Me.checkXunitInCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkXunitInCaption.Size = New System.Drawing.Size(105, 34)
		Me.checkXunitInCaption.TabIndex = 12
		Me.checkXunitInCaption.Text = "bottom axis unit in caption"
		Me.checkXunitInCaption.UseVisualStyleBackColor = False
		'
		'checkYunitInCaption
		'
		Me.checkYunitInCaption.BackColor = System.Drawing.SystemColors.Control
		Me.checkYunitInCaption.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkYunitInCaption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkYunitInCaption.Location = New System.Drawing.Point(128, 180)
		Me.checkYunitInCaption.Name = "checkYunitInCaption"
		Me.checkYunitInCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkYunitInCaption.Size = New System.Drawing.Size(110, 34)
		Me.checkYunitInCaption.TabIndex = 13
		Me.checkYunitInCaption.Text = "left axis unit in caption"
		Me.checkYunitInCaption.UseVisualStyleBackColor = False
		'
		'_LabelTitreAxes_1
		'
		Me._LabelTitreAxes_1.AutoSize = True
		Me._LabelTitreAxes_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelTitreAxes_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelTitreAxes_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelTitreAxes_1.Location = New System.Drawing.Point(3, 94)
		Me._LabelTitreAxes_1.Name = "_LabelTitreAxes_1"
		Me._LabelTitreAxes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelTitreAxes_1.Size = New System.Drawing.Size(21, 13)
		Me._LabelTitreAxes_1.TabIndex = 5
		Me._LabelTitreAxes_1.Text = "left"
		Me._LabelTitreAxes_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelGraphTitle
		'
		Me.LabelGraphTitle.AutoSize = True
		Me.LabelGraphTitle.BackColor = System.Drawing.SystemColors.Control
		Me.LabelGraphTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelGraphTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelGraphTitle.Location = New System.Drawing.Point(3, 30)
		Me.LabelGraphTitle.Name = "LabelGraphTitle"
		Me.LabelGraphTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelGraphTitle.Size = New System.Drawing.Size(23, 13)
		Me.LabelGraphTitle.TabIndex = 1
		Me.LabelGraphTitle.Text = "title"
		Me.LabelGraphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_LabelTitreAxes_0
		'
		Me._LabelTitreAxes_0.AutoSize = True
		Me._LabelTitreAxes_0.BackColor = System.Drawing.SystemColors.Control
		Me._LabelTitreAxes_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelTitreAxes_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelTitreAxes_0.Location = New System.Drawing.Point(3, 62)
		Me._LabelTitreAxes_0.Name = "_LabelTitreAxes_0"
		Me._LabelTitreAxes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelTitreAxes_0.Size = New System.Drawing.Size(39, 13)
		Me._LabelTitreAxes_0.TabIndex = 3
		Me._LabelTitreAxes_0.Text = "bottom"
		Me._LabelTitreAxes_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblDistanceLeftAxis
		'
		Me.lblDistanceLeftAxis.BackColor = System.Drawing.Color.Transparent
		Me.lblDistanceLeftAxis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDistanceLeftAxis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDistanceLeftAxis.Location = New System.Drawing.Point(200, 136)
		Me.lblDistanceLeftAxis.Name = "lblDistanceLeftAxis"
		Me.lblDistanceLeftAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDistanceLeftAxis.Size = New System.Drawing.Size(33, 17)
		Me.lblDistanceLeftAxis.TabIndex = 8
		Me.lblDistanceLeftAxis.Text = "0"
		'
		'lblDistanceBottAxis
		'
		Me.lblDistanceBottAxis.BackColor = System.Drawing.Color.Transparent
		Me.lblDistanceBottAxis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDistanceBottAxis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDistanceBottAxis.Location = New System.Drawing.Point(200, 160)
		Me.lblDistanceBottAxis.Name = "lblDistanceBottAxis"
		Me.lblDistanceBottAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDistanceBottAxis.Size = New System.Drawing.Size(33, 17)
		Me.lblDistanceBottAxis.TabIndex = 11
		Me.lblDistanceBottAxis.Text = "0"
		'
		'_LabelDistanceAxe_1
		'
		Me._LabelDistanceAxe_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelDistanceAxe_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelDistanceAxe_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelDistanceAxe_1.Location = New System.Drawing.Point(4, 136)
		Me._LabelDistanceAxe_1.Name = "_LabelDistanceAxe_1"
		Me._LabelDistanceAxe_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelDistanceAxe_1.Size = New System.Drawing.Size(129, 17)
		Me._LabelDistanceAxe_1.TabIndex = 6
		Me._LabelDistanceAxe_1.Text = "distance from left axis"
		Me._LabelDistanceAxe_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_LabelDistanceAxe_0
		'
		Me._LabelDistanceAxe_0.BackColor = System.Drawing.SystemColors.Control
		Me._LabelDistanceAxe_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelDistanceAxe_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelDistanceAxe_0.Location = New System.Drawing.Point(4, 160)
		Me._LabelDistanceAxe_0.Name = "_LabelDistanceAxe_0"
		Me._LabelDistanceAxe_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelDistanceAxe_0.Size = New System.Drawing.Size(129, 17)
		Me._LabelDistanceAxe_0.TabIndex = 9
		Me._LabelDistanceAxe_0.Text = "distance from bottom axis"
		Me._LabelDistanceAxe_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdDefault_Caption
		'
		Me.cmdDefault_Caption.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefault_Caption.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDefault_Caption.Enabled = False
		Me.cmdDefault_Caption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefault_Caption.Location = New System.Drawing.Point(120, 565)
		Me.cmdDefault_Caption.Name = "cmdDefault_Caption"
		Me.cmdDefault_Caption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDefault_Caption.Size = New System.Drawing.Size(113, 22)
		Me.cmdDefault_Caption.TabIndex = 4
		Me.cmdDefault_Caption.TabStop = False
		Me.cmdDefault_Caption.Text = "default captions"
		Me.cmdDefault_Caption.UseVisualStyleBackColor = False
		Me.cmdDefault_Caption.Visible = False
		'
		'_SSTab1_TabPage3
		'
		Me._SSTab1_TabPage3.Controls.Add(Me.cmdprint2)
		Me._SSTab1_TabPage3.Controls.Add(Me.optionJPEG_bitmap)
		Me._SSTab1_TabPage3.Controls.Add(Me.optionJPEG_Metafile)
		Me._SSTab1_TabPage3.Controls.Add(Me.FrameExportFileType)
		Me._SSTab1_TabPage3.Controls.Add(Me.optionJPEG_JPEG)
		Me._SSTab1_TabPage3.Controls.Add(Me.FrameExportClipboard)
		Me._SSTab1_TabPage3.Controls.Add(Me.frameJPRG)
		Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
		Me._SSTab1_TabPage3.Size = New System.Drawing.Size(261, 597)
		Me._SSTab1_TabPage3.TabIndex = 3
		Me._SSTab1_TabPage3.Text = "export "
		'
		'cmdprint2
		'
		Me.cmdprint2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdprint2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdprint2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdprint2.Location = New System.Drawing.Point(150, 520)
		Me.cmdprint2.Name = "cmdprint2"
		Me.cmdprint2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdprint2.Size = New System.Drawing.Size(57, 22)
		Me.cmdprint2.TabIndex = 6
		Me.cmdprint2.Text = "print"
		Me.cmdprint2.UseVisualStyleBackColor = False
		Me.cmdprint2.Visible = False
		'
		'optionJPEG_bitmap
		'
		Me.optionJPEG_bitmap.BackColor = System.Drawing.SystemColors.Control
		Me.optionJPEG_bitmap.Checked = True
		Me.optionJPEG_bitmap.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionJPEG_bitmap.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionJPEG_bitmap.Location = New System.Drawing.Point(32, 196)
		Me.optionJPEG_bitmap.Name = "optionJPEG_bitmap"
		Me.optionJPEG_bitmap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionJPEG_bitmap.Size = New System.Drawing.Size(65, 17)
		Me.optionJPEG_bitmap.TabIndex = 2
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
		Me.optionJPEG_Metafile.Location = New System.Drawing.Point(101, 196)
		Me.optionJPEG_Metafile.Name = "optionJPEG_Metafile"
		Me.optionJPEG_Metafile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionJPEG_Metafile.Size = New System.Drawing.Size(69, 17)
		Me.optionJPEG_Metafile.TabIndex = 3
		Me.optionJPEG_Metafile.TabStop = True
		Me.optionJPEG_Metafile.Text = "&Metafile"
		Me.optionJPEG_Metafile.UseVisualStyleBackColor = False
		Me.optionJPEG_Metafile.Visible = False
		'
		'FrameExportFileType
		'
		Me.FrameExportFileType.BackColor = System.Drawing.SystemColors.Control
		Me.FrameExportFileType.Controls.Add(Me.cmdExport)
		Me.FrameExportFileType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameExportFileType.Location = New System.Drawing.Point(5, 108)
		Me.FrameExportFileType.Name = "FrameExportFileType"
		Me.FrameExportFileType.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameExportFileType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameExportFileType.Size = New System.Drawing.Size(247, 68)
		Me.FrameExportFileType.TabIndex = 1
		Me.FrameExportFileType.TabStop = False
		Me.FrameExportFileType.Text = "export graph as picture"
		'
		'cmdExport
		'
		Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExport.Location = New System.Drawing.Point(41, 25)
		Me.cmdExport.Name = "cmdExport"
		Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExport.Size = New System.Drawing.Size(165, 31)
		Me.cmdExport.TabIndex = 0
		Me.cmdExport.Text = "export graph"
		Me.cmdExport.UseVisualStyleBackColor = False
		'
		'optionJPEG_JPEG
		'
		Me.optionJPEG_JPEG.BackColor = System.Drawing.SystemColors.Control
		Me.optionJPEG_JPEG.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionJPEG_JPEG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionJPEG_JPEG.Location = New System.Drawing.Point(174, 196)
		Me.optionJPEG_JPEG.Name = "optionJPEG_JPEG"
		Me.optionJPEG_JPEG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionJPEG_JPEG.Size = New System.Drawing.Size(69, 17)
		Me.optionJPEG_JPEG.TabIndex = 4
		Me.optionJPEG_JPEG.TabStop = True
		Me.optionJPEG_JPEG.Text = "&JPEG"
		Me.optionJPEG_JPEG.UseVisualStyleBackColor = False
		Me.optionJPEG_JPEG.Visible = False
		'
		'FrameExportClipboard
		'
		Me.FrameExportClipboard.BackColor = System.Drawing.SystemColors.Control
		Me.FrameExportClipboard.Controls.Add(Me.OptionJPEG)
		Me.FrameExportClipboard.Controls.Add(Me.CommandCopy)
		Me.FrameExportClipboard.Controls.Add(Me.OptionBitmap)
		Me.FrameExportClipboard.Controls.Add(Me.OptionMetafile)
		Me.FrameExportClipboard.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameExportClipboard.Location = New System.Drawing.Point(5, 13)
		Me.FrameExportClipboard.Name = "FrameExportClipboard"
		Me.FrameExportClipboard.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameExportClipboard.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameExportClipboard.Size = New System.Drawing.Size(247, 89)
		Me.FrameExportClipboard.TabIndex = 0
		Me.FrameExportClipboard.TabStop = False
		Me.FrameExportClipboard.Text = "copy graph to clipboard"
		'
		'OptionJPEG
		'
		Me.OptionJPEG.BackColor = System.Drawing.SystemColors.Control
		Me.OptionJPEG.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionJPEG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionJPEG.Location = New System.Drawing.Point(160, 24)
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
		Me.CommandCopy.Location = New System.Drawing.Point(41, 47)
		Me.CommandCopy.Name = "CommandCopy"
		Me.CommandCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommandCopy.Size = New System.Drawing.Size(165, 29)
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
		Me.frameJPRG.Controls.Add(Me.checkJPEG_Gray)
		Me.frameJPRG.Controls.Add(Me.checkJPEG_Speed)
		Me.frameJPRG.Controls.Add(Me.HScroll_JPEG)
		Me.frameJPRG.Controls.Add(Me.optionJPEG_PropH)
		Me.frameJPRG.Controls.Add(Me.optionJPEG_PropV)
		Me.frameJPRG.Controls.Add(Me.txtJPEG_SizeH)
		Me.frameJPRG.Controls.Add(Me.txtJPEG_SizeV)
		Me.frameJPRG.Controls.Add(Me.optionJPEG_HV)
		Me.frameJPRG.Controls.Add(Me.lblFile_Size)
		Me.frameJPRG.Controls.Add(Me._lblExport_4)
		Me.frameJPRG.Controls.Add(Me.lblQuality)
		Me.frameJPRG.Controls.Add(Me._lblExport_0)
		Me.frameJPRG.Controls.Add(Me._lblExport_2)
		Me.frameJPRG.Controls.Add(Me._lblExport_3)
		Me.frameJPRG.Controls.Add(Me._lblExport_1)
		Me.frameJPRG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameJPRG.Location = New System.Drawing.Point(5, 235)
		Me.frameJPRG.Name = "frameJPRG"
		Me.frameJPRG.Padding = New System.Windows.Forms.Padding(0)
		Me.frameJPRG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameJPRG.Size = New System.Drawing.Size(247, 209)
		Me.frameJPRG.TabIndex = 5
		Me.frameJPRG.TabStop = False
		Me.frameJPRG.Text = "JPEG"
		Me.frameJPRG.Visible = False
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
		Me.optionJPEG_PropH.Size = New System.Drawing.Size(113, 17)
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
		Me.optionJPEG_PropV.Size = New System.Drawing.Size(113, 17)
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
		Me.optionJPEG_HV.Checked = True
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
		Me.lblFile_Size.TabIndex = 14
		Me.lblFile_Size.Text = "0 bytes"
		'
		'_lblExport_4
		'
		Me._lblExport_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblExport_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblExport_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblExport_4.Location = New System.Drawing.Point(8, 184)
		Me._lblExport_4.Name = "_lblExport_4"
		Me._lblExport_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblExport_4.Size = New System.Drawing.Size(105, 21)
		Me._lblExport_4.TabIndex = 13
		Me._lblExport_4.Text = "JPEG file size:"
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
		'_lblExport_0
		'
		Me._lblExport_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblExport_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblExport_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblExport_0.Location = New System.Drawing.Point(8, 24)
		Me._lblExport_0.Name = "_lblExport_0"
		Me._lblExport_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblExport_0.Size = New System.Drawing.Size(37, 17)
		Me._lblExport_0.TabIndex = 0
		Me._lblExport_0.Text = "Quality:"
		'
		'_lblExport_2
		'
		Me._lblExport_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblExport_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblExport_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblExport_2.Location = New System.Drawing.Point(152, 88)
		Me._lblExport_2.Name = "_lblExport_2"
		Me._lblExport_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblExport_2.Size = New System.Drawing.Size(73, 17)
		Me._lblExport_2.TabIndex = 6
		Me._lblExport_2.Text = "H size (pixels)"
		'
		'_lblExport_3
		'
		Me._lblExport_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblExport_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblExport_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblExport_3.Location = New System.Drawing.Point(152, 128)
		Me._lblExport_3.Name = "_lblExport_3"
		Me._lblExport_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblExport_3.Size = New System.Drawing.Size(73, 17)
		Me._lblExport_3.TabIndex = 10
		Me._lblExport_3.Text = "Vsize (pixels)"
		'
		'_lblExport_1
		'
		Me._lblExport_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblExport_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblExport_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblExport_1.Location = New System.Drawing.Point(72, 72)
		Me._lblExport_1.Name = "_lblExport_1"
		Me._lblExport_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblExport_1.Size = New System.Drawing.Size(81, 21)
		Me._lblExport_1.TabIndex = 5
		Me._lblExport_1.Text = "image size"
		'
		'_SSTab1_TabPage4
		'
		Me._SSTab1_TabPage4.Controls.Add(Me.frmWarningScientificNotation)
		Me._SSTab1_TabPage4.Controls.Add(Me.checkTable)
		Me._SSTab1_TabPage4.Controls.Add(Me.FrameXY)
		Me._SSTab1_TabPage4.Controls.Add(Me.Frame_Z)
		Me._SSTab1_TabPage4.Controls.Add(Me.LabelTable)
		Me._SSTab1_TabPage4.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
		Me._SSTab1_TabPage4.Size = New System.Drawing.Size(261, 597)
		Me._SSTab1_TabPage4.TabIndex = 4
		Me._SSTab1_TabPage4.Text = "table"
		'
		'frmWarningScientificNotation
		'
		Me.frmWarningScientificNotation.BackColor = System.Drawing.SystemColors.Control
		Me.frmWarningScientificNotation.Controls.Add(Me.txtWarning)
		Me.frmWarningScientificNotation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmWarningScientificNotation.Location = New System.Drawing.Point(5, 343)
		Me.frmWarningScientificNotation.Name = "frmWarningScientificNotation"
		Me.frmWarningScientificNotation.Padding = New System.Windows.Forms.Padding(0)
		Me.frmWarningScientificNotation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmWarningScientificNotation.Size = New System.Drawing.Size(247, 57)
		Me.frmWarningScientificNotation.TabIndex = 4
		Me.frmWarningScientificNotation.TabStop = False
		Me.frmWarningScientificNotation.Text = "Warning"
		'
		'txtWarning
		'
		Me.txtWarning.AcceptsReturn = True
		Me.txtWarning.BackColor = System.Drawing.SystemColors.Window
		Me.txtWarning.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWarning.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWarning.Location = New System.Drawing.Point(5, 16)
		Me.txtWarning.MaxLength = 0
		Me.txtWarning.Multiline = True
		Me.txtWarning.Name = "txtWarning"
		Me.txtWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWarning.Size = New System.Drawing.Size(239, 33)
		Me.txtWarning.TabIndex = 0
		Me.txtWarning.TabStop = False
		Me.txtWarning.Text = "txtWarning"
		'
		'checkTable
		'
		Me.checkTable.AutoSize = True
		Me.checkTable.BackColor = System.Drawing.SystemColors.Control
		Me.checkTable.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkTable.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkTable.Location = New System.Drawing.Point(91, 58)
		Me.checkTable.Name = "checkTable"
		Me.checkTable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkTable.Size = New System.Drawing.Size(58, 17)
		Me.checkTable.TabIndex = 1
		Me.checkTable.Text = "Tables"
		Me.checkTable.UseVisualStyleBackColor = False
		'
		'FrameXY
		'
		Me.FrameXY.BackColor = System.Drawing.SystemColors.Control
		Me.FrameXY.Controls.Add(Me.txtYFormat_Table)
		Me.FrameXY.Controls.Add(Me.txtXFormat_Table)
		Me.FrameXY.Controls.Add(Me._lblXY_1)
		Me.FrameXY.Controls.Add(Me._lblXY_0)
		Me.FrameXY.Controls.Add(Me._lblXY_4)
		Me.FrameXY.Controls.Add(Me._lblXY_3)
		Me.FrameXY.Controls.Add(Me._lblXY_2)
		Me.FrameXY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameXY.Location = New System.Drawing.Point(5, 89)
		Me.FrameXY.Name = "FrameXY"
		Me.FrameXY.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameXY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameXY.Size = New System.Drawing.Size(247, 121)
		Me.FrameXY.TabIndex = 2
		Me.FrameXY.TabStop = False
		'
		'txtYFormat_Table
		'
		Me.txtYFormat_Table.AcceptsReturn = True
		Me.txtYFormat_Table.BackColor = System.Drawing.SystemColors.Window
		Me.txtYFormat_Table.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYFormat_Table.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYFormat_Table.Location = New System.Drawing.Point(142, 56)
		Me.txtYFormat_Table.MaxLength = 0
		Me.txtYFormat_Table.Name = "txtYFormat_Table"
		Me.txtYFormat_Table.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYFormat_Table.Size = New System.Drawing.Size(81, 20)
		Me.txtYFormat_Table.TabIndex = 5
		Me.txtYFormat_Table.Text = "0.000"
		'
		'txtXFormat_Table
		'
		Me.txtXFormat_Table.AcceptsReturn = True
		Me.txtXFormat_Table.BackColor = System.Drawing.SystemColors.Window
		Me.txtXFormat_Table.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXFormat_Table.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXFormat_Table.Location = New System.Drawing.Point(26, 56)
		Me.txtXFormat_Table.MaxLength = 0
		Me.txtXFormat_Table.Name = "txtXFormat_Table"
		Me.txtXFormat_Table.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXFormat_Table.Size = New System.Drawing.Size(81, 20)
		Me.txtXFormat_Table.TabIndex = 4
		Me.txtXFormat_Table.Text = "0.000"
		'
		'_lblXY_1
		'
		Me._lblXY_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblXY_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblXY_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblXY_1.Location = New System.Drawing.Point(174, 16)
		Me._lblXY_1.Name = "_lblXY_1"
		Me._lblXY_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblXY_1.Size = New System.Drawing.Size(17, 17)
		Me._lblXY_1.TabIndex = 1
		Me._lblXY_1.Text = "Y"
		'
		'_lblXY_0
		'
		Me._lblXY_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblXY_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblXY_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblXY_0.Location = New System.Drawing.Point(50, 16)
		Me._lblXY_0.Name = "_lblXY_0"
		Me._lblXY_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblXY_0.Size = New System.Drawing.Size(17, 17)
		Me._lblXY_0.TabIndex = 0
		Me._lblXY_0.Text = "X"
		'
		'_lblXY_4
		'
		Me._lblXY_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblXY_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblXY_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblXY_4.Location = New System.Drawing.Point(24, 80)
		Me._lblXY_4.Name = "_lblXY_4"
		Me._lblXY_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblXY_4.Size = New System.Drawing.Size(169, 33)
		Me._lblXY_4.TabIndex = 6
		Me._lblXY_4.Text = "examples for display: +0.00 or 0.000E+00 or #.###E-0"
		'
		'_lblXY_3
		'
		Me._lblXY_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblXY_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblXY_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblXY_3.Location = New System.Drawing.Point(142, 40)
		Me._lblXY_3.Name = "_lblXY_3"
		Me._lblXY_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblXY_3.Size = New System.Drawing.Size(81, 17)
		Me._lblXY_3.TabIndex = 3
		Me._lblXY_3.Text = "number format"
		'
		'_lblXY_2
		'
		Me._lblXY_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblXY_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblXY_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblXY_2.Location = New System.Drawing.Point(26, 40)
		Me._lblXY_2.Name = "_lblXY_2"
		Me._lblXY_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblXY_2.Size = New System.Drawing.Size(81, 17)
		Me._lblXY_2.TabIndex = 2
		Me._lblXY_2.Text = "number format"
		'
		'Frame_Z
		'
		Me.Frame_Z.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_Z.Controls.Add(Me.txtZFormat_Table)
		Me.Frame_Z.Controls.Add(Me.cboUnitZ)
		Me.Frame_Z.Controls.Add(Me._lblZ_2)
		Me.Frame_Z.Controls.Add(Me._lblZ_3)
		Me.Frame_Z.Controls.Add(Me._lblZ_0)
		Me.Frame_Z.Controls.Add(Me._lblZ_1)
		Me.Frame_Z.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_Z.Location = New System.Drawing.Point(5, 216)
		Me.Frame_Z.Name = "Frame_Z"
		Me.Frame_Z.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_Z.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_Z.Size = New System.Drawing.Size(247, 121)
		Me.Frame_Z.TabIndex = 3
		Me.Frame_Z.TabStop = False
		'
		'txtZFormat_Table
		'
		Me.txtZFormat_Table.AcceptsReturn = True
		Me.txtZFormat_Table.BackColor = System.Drawing.SystemColors.Window
		Me.txtZFormat_Table.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZFormat_Table.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtZFormat_Table.Location = New System.Drawing.Point(33, 88)
		Me.txtZFormat_Table.MaxLength = 0
		Me.txtZFormat_Table.Name = "txtZFormat_Table"
		Me.txtZFormat_Table.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZFormat_Table.Size = New System.Drawing.Size(81, 20)
		Me.txtZFormat_Table.TabIndex = 4
		Me.txtZFormat_Table.Text = "0.000"
		'
		'cboUnitZ
		'
		Me.cboUnitZ.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitZ.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitZ.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitZ.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnitZ.Location = New System.Drawing.Point(146, 88)
		Me.cboUnitZ.Name = "cboUnitZ"
		Me.cboUnitZ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitZ.Size = New System.Drawing.Size(65, 21)
		Me.cboUnitZ.TabIndex = 5
		'
		'_lblZ_2
		'
		Me._lblZ_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblZ_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblZ_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblZ_2.Location = New System.Drawing.Point(33, 64)
		Me._lblZ_2.Name = "_lblZ_2"
		Me._lblZ_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblZ_2.Size = New System.Drawing.Size(81, 17)
		Me._lblZ_2.TabIndex = 2
		Me._lblZ_2.Text = "number format"
		'
		'_lblZ_3
		'
		Me._lblZ_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblZ_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblZ_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblZ_3.Location = New System.Drawing.Point(163, 64)
		Me._lblZ_3.Name = "_lblZ_3"
		Me._lblZ_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblZ_3.Size = New System.Drawing.Size(33, 17)
		Me._lblZ_3.TabIndex = 3
		Me._lblZ_3.Text = "unit"
		'
		'_lblZ_0
		'
		Me._lblZ_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblZ_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblZ_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblZ_0.Location = New System.Drawing.Point(64, 16)
		Me._lblZ_0.Name = "_lblZ_0"
		Me._lblZ_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblZ_0.Size = New System.Drawing.Size(97, 17)
		Me._lblZ_0.TabIndex = 0
		Me._lblZ_0.Text = "Multi Curve"
		'
		'_lblZ_1
		'
		Me._lblZ_1.BackColor = System.Drawing.Color.Transparent
		Me._lblZ_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblZ_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblZ_1.Location = New System.Drawing.Point(72, 40)
		Me._lblZ_1.Name = "_lblZ_1"
		Me._lblZ_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblZ_1.Size = New System.Drawing.Size(73, 17)
		Me._lblZ_1.TabIndex = 1
		Me._lblZ_1.Text = "Y"
		'
		'LabelTable
		'
		Me.LabelTable.BackColor = System.Drawing.SystemColors.Control
		Me.LabelTable.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelTable.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelTable.Location = New System.Drawing.Point(16, 20)
		Me.LabelTable.Name = "LabelTable"
		Me.LabelTable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelTable.Size = New System.Drawing.Size(217, 33)
		Me.LabelTable.TabIndex = 0
		Me.LabelTable.Text = "values of variables displayed in curves are displayed in tables"
		'
		'cmdBackColor
		'
		Me.cmdBackColor.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBackColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBackColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBackColor.Location = New System.Drawing.Point(366, 227)
		Me.cmdBackColor.Name = "cmdBackColor"
		Me.cmdBackColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBackColor.Size = New System.Drawing.Size(73, 22)
		Me.cmdBackColor.TabIndex = 0
		Me.cmdBackColor.Text = "Back color"
		Me.cmdBackColor.UseVisualStyleBackColor = False
		Me.cmdBackColor.Visible = False
		'
		'txtBackColor
		'
		Me.txtBackColor.AcceptsReturn = True
		Me.txtBackColor.BackColor = System.Drawing.SystemColors.Desktop
		Me.txtBackColor.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBackColor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBackColor.Location = New System.Drawing.Point(400, 276)
		Me.txtBackColor.MaxLength = 0
		Me.txtBackColor.Name = "txtBackColor"
		Me.txtBackColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBackColor.Size = New System.Drawing.Size(17, 20)
		Me.txtBackColor.TabIndex = 1
		Me.txtBackColor.TabStop = False
		Me.txtBackColor.Visible = False
		'
		'checkPanelBorder
		'
		Me.checkPanelBorder.BackColor = System.Drawing.SystemColors.Control
		Me.checkPanelBorder.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPanelBorder.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPanelBorder.Location = New System.Drawing.Point(391, 308)
		Me.checkPanelBorder.Name = "checkPanelBorder"
		Me.checkPanelBorder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPanelBorder.Size = New System.Drawing.Size(57, 17)
		Me.checkPanelBorder.TabIndex = 5
		Me.checkPanelBorder.Text = "Border"
		Me.checkPanelBorder.UseVisualStyleBackColor = False
		Me.checkPanelBorder.Visible = False
		'
		'CommonDialog_Font
		'
		Me.CommonDialog_Font.ShowColor = True
		'
		'frame_BackColor
		'
		Me.frame_BackColor.BackColor = System.Drawing.SystemColors.Control
		Me.frame_BackColor.Controls.Add(Me.SSTab1)
		Me.frame_BackColor.Cursor = System.Windows.Forms.Cursors.Default
		Me.frame_BackColor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frame_BackColor.Location = New System.Drawing.Point(0, 0)
		Me.frame_BackColor.Name = "frame_BackColor"
		Me.frame_BackColor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frame_BackColor.Size = New System.Drawing.Size(270, 665)
		Me.frame_BackColor.TabIndex = 0
		'
		'frmGEN_DisplayGraph_XY
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(275, 641)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.frame_BackColor)
		Me.Controls.Add(Me.cmdBackColor)
		Me.Controls.Add(Me.txtBackColor)
		Me.Controls.Add(Me.checkPanelBorder)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGEN_DisplayGraph_XY"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "16"
		Me.Text = "display graphs and tables"
		Me.SSTab1.ResumeLayout(False)
		Me._SSTab1_TabPage0.ResumeLayout(False)
		Me.frameCurves_GEN.ResumeLayout(False)
		Me.frameCurves_GEN.PerformLayout()
		Me.FrameAnalyticalCurves.ResumeLayout(False)
		Me.FrameAnalyticalCurves.PerformLayout()
		Me.FrameCheckBoxsTools.ResumeLayout(False)
		Me.FrameCheckBoxsTools.PerformLayout()
		Me.FrameCurvesLabel.ResumeLayout(False)
		Me._SSTab1_TabPage1.ResumeLayout(False)
		Me.FrameAxesGrids.ResumeLayout(False)
		CType(Me.txtGridWidth, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSTabAxeY.ResumeLayout(False)
		Me._SSTabAxeY_TabPage0.ResumeLayout(False)
		Me._SSTab1_TabPage2.ResumeLayout(False)
		Me.FrameGeneralColors.ResumeLayout(False)
		Me.FrameGeneralColors.PerformLayout()
		Me.FrameGeneralDirection.ResumeLayout(False)
		Me.FrameGeneralDirection.PerformLayout()
		Me.FrameGeneralDefaut.ResumeLayout(False)
		Me.FrameGeneralMargin.ResumeLayout(False)
		Me.FrameGeneralCaption.ResumeLayout(False)
		Me.FrameGeneralCaption.PerformLayout()
		Me._SSTab1_TabPage3.ResumeLayout(False)
		Me.FrameExportFileType.ResumeLayout(False)
		Me.FrameExportClipboard.ResumeLayout(False)
		Me.frameJPRG.ResumeLayout(False)
		Me.frameJPRG.PerformLayout()
		Me._SSTab1_TabPage4.ResumeLayout(False)
		Me._SSTab1_TabPage4.PerformLayout()
		Me.frmWarningScientificNotation.ResumeLayout(False)
		Me.frmWarningScientificNotation.PerformLayout()
		Me.FrameXY.ResumeLayout(False)
		Me.FrameXY.PerformLayout()
		Me.Frame_Z.ResumeLayout(False)
		Me.Frame_Z.PerformLayout()
		Me.frame_BackColor.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
