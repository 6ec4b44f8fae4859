<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Home
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = frmGEN_Main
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
	Public WithEvents _OptionTPFExperiment_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionTPFExperiment_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionTPFExperiment_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionTPFExperiment_0 As System.Windows.Forms.RadioButton
    Public WithEvents frameExperiment As System.Windows.Forms.GroupBox
    Public WithEvents cmdInfos As System.Windows.Forms.Button
    Public WithEvents cmdSampleFluids As System.Windows.Forms.Button
    Public WithEvents cmdExper_BlocTimes As System.Windows.Forms.Button
    Public WithEvents cmdExper_type As System.Windows.Forms.Button
    Public WithEvents FrameGeneral As System.Windows.Forms.GroupBox
    Public WithEvents cmdDataPoints As System.Windows.Forms.Button
    Public WithEvents cmdPc As System.Windows.Forms.Button
    Public WithEvents cmdKr As System.Windows.Forms.Button
    Public WithEvents FrameData As System.Windows.Forms.GroupBox
    Public WithEvents cmdAnalytical_RelPerm As System.Windows.Forms.Button
    Public WithEvents cmdOptim As System.Windows.Forms.Button
    Public WithEvents cmdSimul As System.Windows.Forms.Button
    Public WithEvents cmd_PcCentri As System.Windows.Forms.Button
    Public WithEvents cmd_KrCentri As System.Windows.Forms.Button
    Public WithEvents FrameCalculation As System.Windows.Forms.GroupBox
    Public WithEvents cmdReport As System.Windows.Forms.Button
    Public WithEvents lblReport As System.Windows.Forms.Label
    Public WithEvents frameReport As System.Windows.Forms.GroupBox
    Public WithEvents PictureLogo_Licenced_Client As System.Windows.Forms.PictureBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public CommonDialogPrint As System.Windows.Forms.PrintDialog

    Public OptionTPFExperiment() As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Home))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frameExperiment = New System.Windows.Forms.GroupBox()
        Me._OptionTPFExperiment_3 = New System.Windows.Forms.RadioButton()
        Me._OptionTPFExperiment_2 = New System.Windows.Forms.RadioButton()
        Me._OptionTPFExperiment_1 = New System.Windows.Forms.RadioButton()
        Me._OptionTPFExperiment_0 = New System.Windows.Forms.RadioButton()
        Me.FrameGeneral = New System.Windows.Forms.GroupBox()
        Me.cmdInfos = New System.Windows.Forms.Button()
        Me.cmdSampleFluids = New System.Windows.Forms.Button()
        Me.cmdExper_BlocTimes = New System.Windows.Forms.Button()
        Me.cmdExper_type = New System.Windows.Forms.Button()
        Me.FrameData = New System.Windows.Forms.GroupBox()
        Me.cmdDataPoints = New System.Windows.Forms.Button()
        Me.cmdPc = New System.Windows.Forms.Button()
        Me.cmdKr = New System.Windows.Forms.Button()
        Me.FrameCalculation = New System.Windows.Forms.GroupBox()
        Me.cmdAnalytical_RelPerm = New System.Windows.Forms.Button()
        Me.cmdOptim = New System.Windows.Forms.Button()
        Me.cmdSimul = New System.Windows.Forms.Button()
        Me.cmd_PcCentri = New System.Windows.Forms.Button()
        Me.cmd_KrCentri = New System.Windows.Forms.Button()
        Me.frameReport = New System.Windows.Forms.GroupBox()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.lblReport = New System.Windows.Forms.Label()
        Me.PictureLogo_Licenced_Client = New System.Windows.Forms.PictureBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.CommonDialogPrint = New System.Windows.Forms.PrintDialog()
        Me.frameExperiment.SuspendLayout()
        Me.FrameGeneral.SuspendLayout()
        Me.FrameData.SuspendLayout()
        Me.FrameCalculation.SuspendLayout()
        Me.frameReport.SuspendLayout()
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frameExperiment
        '
        Me.frameExperiment.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameExperiment.Controls.Add(Me._OptionTPFExperiment_3)
        Me.frameExperiment.Controls.Add(Me._OptionTPFExperiment_2)
        Me.frameExperiment.Controls.Add(Me._OptionTPFExperiment_1)
        Me.frameExperiment.Controls.Add(Me._OptionTPFExperiment_0)
        Me.frameExperiment.ForeColor = System.Drawing.Color.White
        Me.frameExperiment.Location = New System.Drawing.Point(6, 72)
        Me.frameExperiment.Name = "frameExperiment"
        Me.frameExperiment.Padding = New System.Windows.Forms.Padding(0)
        Me.frameExperiment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameExperiment.Size = New System.Drawing.Size(165, 121)
        Me.frameExperiment.TabIndex = 1
        Me.frameExperiment.TabStop = False
        Me.frameExperiment.Text = "experiment"
        '
        '_OptionTPFExperiment_3
        '
        Me._OptionTPFExperiment_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionTPFExperiment_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionTPFExperiment_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionTPFExperiment_3.Location = New System.Drawing.Point(22, 96)
        Me._OptionTPFExperiment_3.Name = "_OptionTPFExperiment_3"
        Me._OptionTPFExperiment_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionTPFExperiment_3.Size = New System.Drawing.Size(120, 17)
        Me._OptionTPFExperiment_3.TabIndex = 3
        Me._OptionTPFExperiment_3.Text = "other"
        Me._OptionTPFExperiment_3.UseVisualStyleBackColor = False
        '
        '_OptionTPFExperiment_2
        '
        Me._OptionTPFExperiment_2.AutoSize = True
        Me._OptionTPFExperiment_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionTPFExperiment_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionTPFExperiment_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionTPFExperiment_2.Location = New System.Drawing.Point(22, 75)
        Me._OptionTPFExperiment_2.Name = "_OptionTPFExperiment_2"
        Me._OptionTPFExperiment_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionTPFExperiment_2.Size = New System.Drawing.Size(120, 17)
        Me._OptionTPFExperiment_2.TabIndex = 2
        Me._OptionTPFExperiment_2.Text = "Kr/Pc centrifugation"
        Me._OptionTPFExperiment_2.UseVisualStyleBackColor = False
        '
        '_OptionTPFExperiment_1
        '
        Me._OptionTPFExperiment_1.AutoSize = True
        Me._OptionTPFExperiment_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionTPFExperiment_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionTPFExperiment_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionTPFExperiment_1.Location = New System.Drawing.Point(22, 54)
        Me._OptionTPFExperiment_1.Name = "_OptionTPFExperiment_1"
        Me._OptionTPFExperiment_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionTPFExperiment_1.Size = New System.Drawing.Size(129, 17)
        Me._OptionTPFExperiment_1.TabIndex = 1
        Me._OptionTPFExperiment_1.Text = "Kr/Pc 2 fluids injected"
        Me._OptionTPFExperiment_1.UseVisualStyleBackColor = False
        '
        '_OptionTPFExperiment_0
        '
        Me._OptionTPFExperiment_0.AutoSize = True
        Me._OptionTPFExperiment_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionTPFExperiment_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionTPFExperiment_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionTPFExperiment_0.Location = New System.Drawing.Point(22, 32)
        Me._OptionTPFExperiment_0.Name = "_OptionTPFExperiment_0"
        Me._OptionTPFExperiment_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionTPFExperiment_0.Size = New System.Drawing.Size(124, 17)
        Me._OptionTPFExperiment_0.TabIndex = 0
        Me._OptionTPFExperiment_0.Text = "Kr/Pc 1 fluid injected"
        Me._OptionTPFExperiment_0.UseVisualStyleBackColor = False
        '
        'FrameGeneral
        '
        Me.FrameGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameGeneral.Controls.Add(Me.cmdInfos)
        Me.FrameGeneral.Controls.Add(Me.cmdSampleFluids)
        Me.FrameGeneral.Controls.Add(Me.cmdExper_BlocTimes)
        Me.FrameGeneral.Controls.Add(Me.cmdExper_type)
        Me.FrameGeneral.ForeColor = System.Drawing.Color.White
        Me.FrameGeneral.Location = New System.Drawing.Point(6, 196)
        Me.FrameGeneral.Name = "FrameGeneral"
        Me.FrameGeneral.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGeneral.Size = New System.Drawing.Size(165, 81)
        Me.FrameGeneral.TabIndex = 2
        Me.FrameGeneral.TabStop = False
        Me.FrameGeneral.Text = "general"
        '
        'cmdInfos
        '
        Me.cmdInfos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInfos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfos.Location = New System.Drawing.Point(8, 24)
        Me.cmdInfos.Name = "cmdInfos"
        Me.cmdInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfos.Size = New System.Drawing.Size(73, 21)
        Me.cmdInfos.TabIndex = 0
        Me.cmdInfos.Text = "info"
        Me.cmdInfos.UseVisualStyleBackColor = False
        '
        'cmdSampleFluids
        '
        Me.cmdSampleFluids.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSampleFluids.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSampleFluids.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSampleFluids.Location = New System.Drawing.Point(84, 24)
        Me.cmdSampleFluids.Name = "cmdSampleFluids"
        Me.cmdSampleFluids.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSampleFluids.Size = New System.Drawing.Size(73, 21)
        Me.cmdSampleFluids.TabIndex = 1
        Me.cmdSampleFluids.Text = "sample/fluids"
        Me.cmdSampleFluids.UseVisualStyleBackColor = False
        '
        'cmdExper_BlocTimes
        '
        Me.cmdExper_BlocTimes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExper_BlocTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExper_BlocTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExper_BlocTimes.Location = New System.Drawing.Point(84, 52)
        Me.cmdExper_BlocTimes.Name = "cmdExper_BlocTimes"
        Me.cmdExper_BlocTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExper_BlocTimes.Size = New System.Drawing.Size(73, 21)
        Me.cmdExper_BlocTimes.TabIndex = 3
        Me.cmdExper_BlocTimes.Text = "block times"
        Me.cmdExper_BlocTimes.UseVisualStyleBackColor = False
        '
        'cmdExper_type
        '
        Me.cmdExper_type.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExper_type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExper_type.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExper_type.Location = New System.Drawing.Point(8, 52)
        Me.cmdExper_type.Name = "cmdExper_type"
        Me.cmdExper_type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExper_type.Size = New System.Drawing.Size(73, 21)
        Me.cmdExper_type.TabIndex = 2
        Me.cmdExper_type.Text = "experiment"
        Me.cmdExper_type.UseVisualStyleBackColor = False
        '
        'FrameData
        '
        Me.FrameData.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameData.Controls.Add(Me.cmdDataPoints)
        Me.FrameData.Controls.Add(Me.cmdPc)
        Me.FrameData.Controls.Add(Me.cmdKr)
        Me.FrameData.ForeColor = System.Drawing.Color.White
        Me.FrameData.Location = New System.Drawing.Point(6, 280)
        Me.FrameData.Name = "FrameData"
        Me.FrameData.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameData.Size = New System.Drawing.Size(165, 77)
        Me.FrameData.TabIndex = 3
        Me.FrameData.TabStop = False
        Me.FrameData.Text = "data input"
        '
        'cmdDataPoints
        '
        Me.cmdDataPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDataPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDataPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDataPoints.Location = New System.Drawing.Point(28, 20)
        Me.cmdDataPoints.Name = "cmdDataPoints"
        Me.cmdDataPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDataPoints.Size = New System.Drawing.Size(113, 21)
        Me.cmdDataPoints.TabIndex = 0
        Me.cmdDataPoints.Text = "Load/fit Data"
        Me.cmdDataPoints.UseVisualStyleBackColor = False
        '
        'cmdPc
        '
        Me.cmdPc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPc.Location = New System.Drawing.Point(87, 48)
        Me.cmdPc.Name = "cmdPc"
        Me.cmdPc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPc.Size = New System.Drawing.Size(54, 21)
        Me.cmdPc.TabIndex = 2
        Me.cmdPc.Text = "Pc input"
        Me.cmdPc.UseVisualStyleBackColor = False
        '
        'cmdKr
        '
        Me.cmdKr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKr.Location = New System.Drawing.Point(28, 48)
        Me.cmdKr.Name = "cmdKr"
        Me.cmdKr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKr.Size = New System.Drawing.Size(54, 21)
        Me.cmdKr.TabIndex = 1
        Me.cmdKr.Text = "Kr input"
        Me.cmdKr.UseVisualStyleBackColor = False
        '
        'FrameCalculation
        '
        Me.FrameCalculation.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameCalculation.Controls.Add(Me.cmdAnalytical_RelPerm)
        Me.FrameCalculation.Controls.Add(Me.cmdOptim)
        Me.FrameCalculation.Controls.Add(Me.cmdSimul)
        Me.FrameCalculation.Controls.Add(Me.cmd_PcCentri)
        Me.FrameCalculation.Controls.Add(Me.cmd_KrCentri)
        Me.FrameCalculation.ForeColor = System.Drawing.Color.White
        Me.FrameCalculation.Location = New System.Drawing.Point(6, 360)
        Me.FrameCalculation.Name = "FrameCalculation"
        Me.FrameCalculation.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCalculation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCalculation.Size = New System.Drawing.Size(165, 121)
        Me.FrameCalculation.TabIndex = 4
        Me.FrameCalculation.TabStop = False
        Me.FrameCalculation.Text = "calculation"
        '
        'cmdAnalytical_RelPerm
        '
        Me.cmdAnalytical_RelPerm.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalytical_RelPerm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalytical_RelPerm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalytical_RelPerm.Location = New System.Drawing.Point(28, 18)
        Me.cmdAnalytical_RelPerm.Name = "cmdAnalytical_RelPerm"
        Me.cmdAnalytical_RelPerm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalytical_RelPerm.Size = New System.Drawing.Size(114, 38)
        Me.cmdAnalytical_RelPerm.TabIndex = 0
        Me.cmdAnalytical_RelPerm.TabStop = False
        Me.cmdAnalytical_RelPerm.Text = "analytical steady-state"
        Me.cmdAnalytical_RelPerm.UseVisualStyleBackColor = False
        '
        'cmdOptim
        '
        Me.cmdOptim.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOptim.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOptim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOptim.Location = New System.Drawing.Point(28, 88)
        Me.cmdOptim.Name = "cmdOptim"
        Me.cmdOptim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOptim.Size = New System.Drawing.Size(114, 25)
        Me.cmdOptim.TabIndex = 4
        Me.cmdOptim.Text = "optimization"
        Me.cmdOptim.UseVisualStyleBackColor = False
        '
        'cmdSimul
        '
        Me.cmdSimul.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSimul.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSimul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSimul.Location = New System.Drawing.Point(28, 60)
        Me.cmdSimul.Name = "cmdSimul"
        Me.cmdSimul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSimul.Size = New System.Drawing.Size(114, 25)
        Me.cmdSimul.TabIndex = 3
        Me.cmdSimul.Text = "numerical simulation"
        Me.cmdSimul.UseVisualStyleBackColor = False
        '
        'cmd_PcCentri
        '
        Me.cmd_PcCentri.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_PcCentri.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_PcCentri.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_PcCentri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_PcCentri.Location = New System.Drawing.Point(88, 20)
        Me.cmd_PcCentri.Name = "cmd_PcCentri"
        Me.cmd_PcCentri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_PcCentri.Size = New System.Drawing.Size(71, 34)
        Me.cmd_PcCentri.TabIndex = 2
        Me.cmd_PcCentri.TabStop = False
        Me.cmd_PcCentri.Text = "analytical Pc Forbes"
        Me.cmd_PcCentri.UseVisualStyleBackColor = False
        '
        'cmd_KrCentri
        '
        Me.cmd_KrCentri.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_KrCentri.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_KrCentri.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_KrCentri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_KrCentri.Location = New System.Drawing.Point(8, 20)
        Me.cmd_KrCentri.Name = "cmd_KrCentri"
        Me.cmd_KrCentri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_KrCentri.Size = New System.Drawing.Size(71, 34)
        Me.cmd_KrCentri.TabIndex = 1
        Me.cmd_KrCentri.TabStop = False
        Me.cmd_KrCentri.Text = "relative permeability"
        Me.cmd_KrCentri.UseVisualStyleBackColor = False
        '
        'frameReport
        '
        Me.frameReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameReport.Controls.Add(Me.cmdReport)
        Me.frameReport.Controls.Add(Me.lblReport)
        Me.frameReport.ForeColor = System.Drawing.Color.White
        Me.frameReport.Location = New System.Drawing.Point(6, 484)
        Me.frameReport.Name = "frameReport"
        Me.frameReport.Padding = New System.Windows.Forms.Padding(0)
        Me.frameReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameReport.Size = New System.Drawing.Size(165, 65)
        Me.frameReport.TabIndex = 5
        Me.frameReport.TabStop = False
        Me.frameReport.Text = "reports"
        '
        'cmdReport
        '
        Me.cmdReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReport.Location = New System.Drawing.Point(28, 34)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReport.Size = New System.Drawing.Size(113, 25)
        Me.cmdReport.TabIndex = 1
        Me.cmdReport.Text = "save report"
        Me.cmdReport.UseVisualStyleBackColor = False
        '
        'lblReport
        '
        Me.lblReport.BackColor = System.Drawing.Color.Transparent
        Me.lblReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReport.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblReport.Location = New System.Drawing.Point(32, 13)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReport.Size = New System.Drawing.Size(123, 20)
        Me.lblReport.TabIndex = 0
        Me.lblReport.Text = "units same as graphs"
        '
        'PictureLogo_Licenced_Client
        '
        Me.PictureLogo_Licenced_Client.BackColor = System.Drawing.SystemColors.Window
        Me.PictureLogo_Licenced_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureLogo_Licenced_Client.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureLogo_Licenced_Client.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureLogo_Licenced_Client.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureLogo_Licenced_Client.Location = New System.Drawing.Point(33, 8)
        Me.PictureLogo_Licenced_Client.Name = "PictureLogo_Licenced_Client"
        Me.PictureLogo_Licenced_Client.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureLogo_Licenced_Client.Size = New System.Drawing.Size(105, 57)
        Me.PictureLogo_Licenced_Client.TabIndex = 0
        Me.PictureLogo_Licenced_Client.TabStop = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(264, 16)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(57, 25)
        Me.cmdValidate.TabIndex = 0
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frmTPF_Home
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ClientSize = New System.Drawing.Size(176, 554)
        Me.ControlBox = False
        Me.Controls.Add(Me.frameExperiment)
        Me.Controls.Add(Me.FrameGeneral)
        Me.Controls.Add(Me.FrameData)
        Me.Controls.Add(Me.FrameCalculation)
        Me.Controls.Add(Me.frameReport)
        Me.Controls.Add(Me.PictureLogo_Licenced_Client)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(16, 27)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "3"
        Me.Text = "TPF - Main Window"
        Me.frameExperiment.ResumeLayout(False)
        Me.frameExperiment.PerformLayout()
        Me.FrameGeneral.ResumeLayout(False)
        Me.FrameData.ResumeLayout(False)
        Me.FrameCalculation.ResumeLayout(False)
        Me.frameReport.ResumeLayout(False)
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
