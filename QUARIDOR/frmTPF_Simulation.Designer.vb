<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Simulation
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
		'MDIParent is set outside the designer due to MS VC++ bug
        Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show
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
    Public WithEvents CheckDurationFromBlockTimes As System.Windows.Forms.CheckBox
    Public WithEvents cboDuration_unit As System.Windows.Forms.ComboBox
    Public WithEvents txtDuration As System.Windows.Forms.TextBox
    Public WithEvents FrameDuration As System.Windows.Forms.GroupBox
    Public WithEvents txtSmallestDx As System.Windows.Forms.TextBox
    Public WithEvents txt_GridBase As System.Windows.Forms.TextBox
    Public WithEvents cboSolverType As System.Windows.Forms.ComboBox
    Public WithEvents CheckDetectionOscillation As System.Windows.Forms.CheckBox
    Public WithEvents CheckNon_Uniform_Grid As System.Windows.Forms.CheckBox
    Public WithEvents txtNb_maille As System.Windows.Forms.TextBox
    Public WithEvents txtdelta_sat As System.Windows.Forms.TextBox
    Public WithEvents _lblParam_3 As System.Windows.Forms.Label
    Public WithEvents _lblParam_2 As System.Windows.Forms.Label
    Public WithEvents _lblParam_0 As System.Windows.Forms.Label
    Public WithEvents _lblParam_1 As System.Windows.Forms.Label
    Public WithEvents FrameParameters As System.Windows.Forms.GroupBox
    Public WithEvents check_inertial As System.Windows.Forms.CheckBox
    Public WithEvents CheckHysteresis As System.Windows.Forms.CheckBox
    Public WithEvents CheckHeterogen As System.Windows.Forms.CheckBox
    Public WithEvents TxtSat_Moy As System.Windows.Forms.TextBox
    Public WithEvents cmdStartStep As System.Windows.Forms.Button
    Public WithEvents cmdNum_Simul As System.Windows.Forms.Button
    Public WithEvents cmdPauseContinue As System.Windows.Forms.Button
    Public WithEvents cmdStep As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents check_Pc_Nul As System.Windows.Forms.CheckBox
    Public WithEvents _lblSim_1 As System.Windows.Forms.Label
    Public WithEvents lblBlocTime As System.Windows.Forms.Label
    Public WithEvents _lblSim_0 As System.Windows.Forms.Label
    Public WithEvents frameSimulation As System.Windows.Forms.GroupBox
    Public WithEvents txtEndPoints_SatMax As System.Windows.Forms.TextBox
    Public WithEvents txtEndPoints_SatMin As System.Windows.Forms.TextBox
    Public WithEvents cboEndPoints_Type As System.Windows.Forms.ComboBox
    Public WithEvents cbo_SatInit_SatUnit As System.Windows.Forms.ComboBox
    Public WithEvents lblSimulation_EndPoints As System.Windows.Forms.Label
    Public WithEvents _lblEndPoints_0 As System.Windows.Forms.Label
    Public WithEvents _lblEndPoints_2 As System.Windows.Forms.Label
    Public WithEvents _lblEndPoints_1 As System.Windows.Forms.Label
    Public WithEvents frameSaturation As System.Windows.Forms.GroupBox
    Public WithEvents cmdBackUpSim As System.Windows.Forms.Button
    Public WithEvents FrameBackUpSim As System.Windows.Forms.GroupBox
    Public WithEvents txtBase As System.Windows.Forms.TextBox
    Public WithEvents ChecklogScale_reverse As System.Windows.Forms.CheckBox
    Public WithEvents checkLogScale As System.Windows.Forms.CheckBox
    Public WithEvents cboResults_Data As System.Windows.Forms.ComboBox
    Public WithEvents optionResults_BlocTimes As System.Windows.Forms.RadioButton
    Public WithEvents optionResults_Data As System.Windows.Forms.RadioButton
    Public WithEvents txtSimul_NbPoints As System.Windows.Forms.TextBox
    Public WithEvents lblBase As System.Windows.Forms.Label
    Public WithEvents lblSimul_NbPoints As System.Windows.Forms.Label
    Public WithEvents frameResults As System.Windows.Forms.GroupBox
    Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.FrameDuration = New System.Windows.Forms.GroupBox
        Me.CheckDurationFromBlockTimes = New System.Windows.Forms.CheckBox
        Me.cboDuration_unit = New System.Windows.Forms.ComboBox
        Me.txtDuration = New System.Windows.Forms.TextBox
        Me.FrameParameters = New System.Windows.Forms.GroupBox
        Me.txtSmallestDx = New System.Windows.Forms.TextBox
        Me.txt_GridBase = New System.Windows.Forms.TextBox
        Me.cboSolverType = New System.Windows.Forms.ComboBox
        Me.CheckDetectionOscillation = New System.Windows.Forms.CheckBox
        Me.CheckNon_Uniform_Grid = New System.Windows.Forms.CheckBox
        Me.txtNb_maille = New System.Windows.Forms.TextBox
        Me.txtdelta_sat = New System.Windows.Forms.TextBox
        Me._lblParam_3 = New System.Windows.Forms.Label
        Me._lblParam_2 = New System.Windows.Forms.Label
        Me._lblParam_0 = New System.Windows.Forms.Label
        Me._lblParam_1 = New System.Windows.Forms.Label
        Me.frameSimulation = New System.Windows.Forms.GroupBox
        Me.lblBlocTime = New System.Windows.Forms.Label
        Me.check_EOR_BT = New System.Windows.Forms.CheckBox
        Me.check_inertial = New System.Windows.Forms.CheckBox
        Me.CheckHysteresis = New System.Windows.Forms.CheckBox
        Me.CheckHeterogen = New System.Windows.Forms.CheckBox
        Me.TxtSat_Moy = New System.Windows.Forms.TextBox
        Me.cmdStartStep = New System.Windows.Forms.Button
        Me.cmdNum_Simul = New System.Windows.Forms.Button
        Me.cmdPauseContinue = New System.Windows.Forms.Button
        Me.cmdStep = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.check_Pc_Nul = New System.Windows.Forms.CheckBox
        Me._lblSim_1 = New System.Windows.Forms.Label
        Me._lblSim_0 = New System.Windows.Forms.Label
        Me.frameSaturation = New System.Windows.Forms.GroupBox
        Me.txtEndPoints_SatMax = New System.Windows.Forms.TextBox
        Me.txtEndPoints_SatMin = New System.Windows.Forms.TextBox
        Me.cboEndPoints_Type = New System.Windows.Forms.ComboBox
        Me.cbo_SatInit_SatUnit = New System.Windows.Forms.ComboBox
        Me.lblSimulation_EndPoints = New System.Windows.Forms.Label
        Me._lblEndPoints_0 = New System.Windows.Forms.Label
        Me._lblEndPoints_2 = New System.Windows.Forms.Label
        Me._lblEndPoints_1 = New System.Windows.Forms.Label
        Me.FrameBackUpSim = New System.Windows.Forms.GroupBox
        Me.cmdBackUpSim = New System.Windows.Forms.Button
        Me.frameResults = New System.Windows.Forms.GroupBox
        Me.txtBase = New System.Windows.Forms.TextBox
        Me.ChecklogScale_reverse = New System.Windows.Forms.CheckBox
        Me.checkLogScale = New System.Windows.Forms.CheckBox
        Me.cboResults_Data = New System.Windows.Forms.ComboBox
        Me.optionResults_BlocTimes = New System.Windows.Forms.RadioButton
        Me.optionResults_Data = New System.Windows.Forms.RadioButton
        Me.txtSimul_NbPoints = New System.Windows.Forms.TextBox
        Me.lblBase = New System.Windows.Forms.Label
        Me.lblSimul_NbPoints = New System.Windows.Forms.Label
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.FrameDuration.SuspendLayout()
        Me.FrameParameters.SuspendLayout()
        Me.frameSimulation.SuspendLayout()
        Me.frameSaturation.SuspendLayout()
        Me.FrameBackUpSim.SuspendLayout()
        Me.frameResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameDuration
        '
        Me.FrameDuration.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameDuration.Controls.Add(Me.CheckDurationFromBlockTimes)
        Me.FrameDuration.Controls.Add(Me.cboDuration_unit)
        Me.FrameDuration.Controls.Add(Me.txtDuration)
        Me.FrameDuration.ForeColor = System.Drawing.Color.Black
        Me.FrameDuration.Location = New System.Drawing.Point(5, 119)
        Me.FrameDuration.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameDuration.Name = "FrameDuration"
        Me.FrameDuration.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDuration.Size = New System.Drawing.Size(231, 80)
        Me.FrameDuration.TabIndex = 9
        Me.FrameDuration.TabStop = False
        Me.FrameDuration.Text = "duration"
        '
        'CheckDurationFromBlockTimes
        '
        Me.CheckDurationFromBlockTimes.AutoSize = True
        Me.CheckDurationFromBlockTimes.BackColor = System.Drawing.SystemColors.Control
        Me.CheckDurationFromBlockTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckDurationFromBlockTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckDurationFromBlockTimes.Location = New System.Drawing.Point(21, 54)
        Me.CheckDurationFromBlockTimes.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckDurationFromBlockTimes.Name = "CheckDurationFromBlockTimes"
        Me.CheckDurationFromBlockTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckDurationFromBlockTimes.Size = New System.Drawing.Size(196, 21)
        Me.CheckDurationFromBlockTimes.TabIndex = 12
        Me.CheckDurationFromBlockTimes.Text = "from corrected block times"
        Me.CheckDurationFromBlockTimes.UseVisualStyleBackColor = False
        '
        'cboDuration_unit
        '
        Me.cboDuration_unit.BackColor = System.Drawing.SystemColors.Window
        Me.cboDuration_unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDuration_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDuration_unit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDuration_unit.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboDuration_unit.Location = New System.Drawing.Point(128, 25)
        Me.cboDuration_unit.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDuration_unit.Name = "cboDuration_unit"
        Me.cboDuration_unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDuration_unit.Size = New System.Drawing.Size(85, 24)
        Me.cboDuration_unit.TabIndex = 11
        '
        'txtDuration
        '
        Me.txtDuration.AcceptsReturn = True
        Me.txtDuration.BackColor = System.Drawing.SystemColors.Window
        Me.txtDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDuration.Location = New System.Drawing.Point(21, 25)
        Me.txtDuration.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDuration.MaxLength = 0
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDuration.Size = New System.Drawing.Size(85, 22)
        Me.txtDuration.TabIndex = 10
        Me.txtDuration.Text = "Text1"
        '
        'FrameParameters
        '
        Me.FrameParameters.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameParameters.Controls.Add(Me.txtSmallestDx)
        Me.FrameParameters.Controls.Add(Me.txt_GridBase)
        Me.FrameParameters.Controls.Add(Me.cboSolverType)
        Me.FrameParameters.Controls.Add(Me.CheckDetectionOscillation)
        Me.FrameParameters.Controls.Add(Me.CheckNon_Uniform_Grid)
        Me.FrameParameters.Controls.Add(Me.txtNb_maille)
        Me.FrameParameters.Controls.Add(Me.txtdelta_sat)
        Me.FrameParameters.Controls.Add(Me._lblParam_3)
        Me.FrameParameters.Controls.Add(Me._lblParam_2)
        Me.FrameParameters.Controls.Add(Me._lblParam_0)
        Me.FrameParameters.Controls.Add(Me._lblParam_1)
        Me.FrameParameters.ForeColor = System.Drawing.Color.Black
        Me.FrameParameters.Location = New System.Drawing.Point(5, 512)
        Me.FrameParameters.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameParameters.Name = "FrameParameters"
        Me.FrameParameters.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameParameters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameParameters.Size = New System.Drawing.Size(231, 169)
        Me.FrameParameters.TabIndex = 38
        Me.FrameParameters.TabStop = False
        Me.FrameParameters.Text = "parameters"
        '
        'txtSmallestDx
        '
        Me.txtSmallestDx.AcceptsReturn = True
        Me.txtSmallestDx.BackColor = System.Drawing.SystemColors.Window
        Me.txtSmallestDx.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSmallestDx.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSmallestDx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSmallestDx.Location = New System.Drawing.Point(149, 144)
        Me.txtSmallestDx.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSmallestDx.MaxLength = 0
        Me.txtSmallestDx.Name = "txtSmallestDx"
        Me.txtSmallestDx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSmallestDx.Size = New System.Drawing.Size(69, 15)
        Me.txtSmallestDx.TabIndex = 49
        Me.txtSmallestDx.TabStop = False
        Me.txtSmallestDx.Text = "0"
        '
        'txt_GridBase
        '
        Me.txt_GridBase.AcceptsReturn = True
        Me.txt_GridBase.BackColor = System.Drawing.SystemColors.Window
        Me.txt_GridBase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_GridBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_GridBase.Location = New System.Drawing.Point(181, 113)
        Me.txt_GridBase.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_GridBase.MaxLength = 0
        Me.txt_GridBase.Name = "txt_GridBase"
        Me.txt_GridBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_GridBase.Size = New System.Drawing.Size(37, 22)
        Me.txt_GridBase.TabIndex = 44
        Me.txt_GridBase.Text = "Text1"
        '
        'cboSolverType
        '
        Me.cboSolverType.BackColor = System.Drawing.SystemColors.Window
        Me.cboSolverType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSolverType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSolverType.Location = New System.Drawing.Point(15, 20)
        Me.cboSolverType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSolverType.Name = "cboSolverType"
        Me.cboSolverType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSolverType.Size = New System.Drawing.Size(209, 24)
        Me.cboSolverType.TabIndex = 39
        Me.cboSolverType.Text = "Combo1"
        '
        'CheckDetectionOscillation
        '
        Me.CheckDetectionOscillation.BackColor = System.Drawing.SystemColors.Control
        Me.CheckDetectionOscillation.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckDetectionOscillation.Enabled = False
        Me.CheckDetectionOscillation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckDetectionOscillation.Location = New System.Drawing.Point(235, 103)
        Me.CheckDetectionOscillation.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckDetectionOscillation.Name = "CheckDetectionOscillation"
        Me.CheckDetectionOscillation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckDetectionOscillation.Size = New System.Drawing.Size(167, 21)
        Me.CheckDetectionOscillation.TabIndex = 45
        Me.CheckDetectionOscillation.TabStop = False
        Me.CheckDetectionOscillation.Text = "speed-up on plateau"
        Me.CheckDetectionOscillation.UseVisualStyleBackColor = False
        Me.CheckDetectionOscillation.Visible = False
        '
        'CheckNon_Uniform_Grid
        '
        Me.CheckNon_Uniform_Grid.BackColor = System.Drawing.SystemColors.Control
        Me.CheckNon_Uniform_Grid.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckNon_Uniform_Grid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckNon_Uniform_Grid.Location = New System.Drawing.Point(5, 114)
        Me.CheckNon_Uniform_Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckNon_Uniform_Grid.Name = "CheckNon_Uniform_Grid"
        Me.CheckNon_Uniform_Grid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckNon_Uniform_Grid.Size = New System.Drawing.Size(135, 21)
        Me.CheckNon_Uniform_Grid.TabIndex = 46
        Me.CheckNon_Uniform_Grid.Text = "non uniform grid"
        Me.CheckNon_Uniform_Grid.UseVisualStyleBackColor = False
        '
        'txtNb_maille
        '
        Me.txtNb_maille.AcceptsReturn = True
        Me.txtNb_maille.BackColor = System.Drawing.SystemColors.Window
        Me.txtNb_maille.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNb_maille.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNb_maille.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNb_maille.Location = New System.Drawing.Point(133, 84)
        Me.txtNb_maille.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNb_maille.MaxLength = 0
        Me.txtNb_maille.Name = "txtNb_maille"
        Me.txtNb_maille.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNb_maille.Size = New System.Drawing.Size(85, 26)
        Me.txtNb_maille.TabIndex = 43
        '
        'txtdelta_sat
        '
        Me.txtdelta_sat.AcceptsReturn = True
        Me.txtdelta_sat.BackColor = System.Drawing.SystemColors.Window
        Me.txtdelta_sat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdelta_sat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdelta_sat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdelta_sat.Location = New System.Drawing.Point(133, 57)
        Me.txtdelta_sat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdelta_sat.MaxLength = 0
        Me.txtdelta_sat.Name = "txtdelta_sat"
        Me.txtdelta_sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdelta_sat.Size = New System.Drawing.Size(85, 26)
        Me.txtdelta_sat.TabIndex = 41
        '
        '_lblParam_3
        '
        Me._lblParam_3.AutoSize = True
        Me._lblParam_3.BackColor = System.Drawing.Color.Transparent
        Me._lblParam_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParam_3.Location = New System.Drawing.Point(59, 143)
        Me._lblParam_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblParam_3.Name = "_lblParam_3"
        Me._lblParam_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_3.Size = New System.Drawing.Size(77, 17)
        Me._lblParam_3.TabIndex = 48
        Me._lblParam_3.Text = "smallest dx"
        '
        '_lblParam_2
        '
        Me._lblParam_2.AutoSize = True
        Me._lblParam_2.BackColor = System.Drawing.Color.Transparent
        Me._lblParam_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParam_2.Location = New System.Drawing.Point(141, 115)
        Me._lblParam_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblParam_2.Name = "_lblParam_2"
        Me._lblParam_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_2.Size = New System.Drawing.Size(39, 17)
        Me._lblParam_2.TabIndex = 47
        Me._lblParam_2.Text = "base"
        '
        '_lblParam_0
        '
        Me._lblParam_0.BackColor = System.Drawing.Color.Transparent
        Me._lblParam_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_0.ForeColor = System.Drawing.Color.Black
        Me._lblParam_0.Location = New System.Drawing.Point(11, 48)
        Me._lblParam_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblParam_0.Name = "_lblParam_0"
        Me._lblParam_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_0.Size = New System.Drawing.Size(108, 36)
        Me._lblParam_0.TabIndex = 40
        Me._lblParam_0.Text = "accuracy  DeltaSat ( 0.01)"
        '
        '_lblParam_1
        '
        Me._lblParam_1.BackColor = System.Drawing.Color.Transparent
        Me._lblParam_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_1.ForeColor = System.Drawing.Color.Black
        Me._lblParam_1.Location = New System.Drawing.Point(16, 85)
        Me._lblParam_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblParam_1.Name = "_lblParam_1"
        Me._lblParam_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_1.Size = New System.Drawing.Size(108, 21)
        Me._lblParam_1.TabIndex = 42
        Me._lblParam_1.Text = "nb grids (30)"
        '
        'frameSimulation
        '
        Me.frameSimulation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frameSimulation.Controls.Add(Me.lblBlocTime)
        Me.frameSimulation.Controls.Add(Me.check_EOR_BT)
        Me.frameSimulation.Controls.Add(Me.check_inertial)
        Me.frameSimulation.Controls.Add(Me.CheckHysteresis)
        Me.frameSimulation.Controls.Add(Me.CheckHeterogen)
        Me.frameSimulation.Controls.Add(Me.TxtSat_Moy)
        Me.frameSimulation.Controls.Add(Me.cmdStartStep)
        Me.frameSimulation.Controls.Add(Me.cmdNum_Simul)
        Me.frameSimulation.Controls.Add(Me.cmdPauseContinue)
        Me.frameSimulation.Controls.Add(Me.cmdStep)
        Me.frameSimulation.Controls.Add(Me.cmdStop)
        Me.frameSimulation.Controls.Add(Me.check_Pc_Nul)
        Me.frameSimulation.Controls.Add(Me._lblSim_1)
        Me.frameSimulation.Controls.Add(Me._lblSim_0)
        Me.frameSimulation.ForeColor = System.Drawing.Color.Black
        Me.frameSimulation.Location = New System.Drawing.Point(5, 198)
        Me.frameSimulation.Margin = New System.Windows.Forms.Padding(4)
        Me.frameSimulation.Name = "frameSimulation"
        Me.frameSimulation.Padding = New System.Windows.Forms.Padding(0)
        Me.frameSimulation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSimulation.Size = New System.Drawing.Size(231, 145)
        Me.frameSimulation.TabIndex = 13
        Me.frameSimulation.TabStop = False
        Me.frameSimulation.Text = "simulation"
        '
        'lblBlocTime
        '
        Me.lblBlocTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBlocTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBlocTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlocTime.Location = New System.Drawing.Point(178, 120)
        Me.lblBlocTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBlocTime.Name = "lblBlocTime"
        Me.lblBlocTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBlocTime.Size = New System.Drawing.Size(39, 17)
        Me.lblBlocTime.TabIndex = 26
        Me.lblBlocTime.Text = "0"
        Me.lblBlocTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'check_EOR_BT
        '
        Me.check_EOR_BT.AutoSize = True
        Me.check_EOR_BT.BackColor = System.Drawing.SystemColors.Control
        Me.check_EOR_BT.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_EOR_BT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_EOR_BT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_EOR_BT.Location = New System.Drawing.Point(5, 62)
        Me.check_EOR_BT.Margin = New System.Windows.Forms.Padding(4)
        Me.check_EOR_BT.Name = "check_EOR_BT"
        Me.check_EOR_BT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_EOR_BT.Size = New System.Drawing.Size(82, 20)
        Me.check_EOR_BT.TabIndex = 53
        Me.check_EOR_BT.Text = "BT-EOR"
        Me.check_EOR_BT.UseVisualStyleBackColor = False
        '
        'check_inertial
        '
        Me.check_inertial.AutoSize = True
        Me.check_inertial.BackColor = System.Drawing.SystemColors.Control
        Me.check_inertial.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_inertial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_inertial.Location = New System.Drawing.Point(5, 41)
        Me.check_inertial.Margin = New System.Windows.Forms.Padding(4)
        Me.check_inertial.Name = "check_inertial"
        Me.check_inertial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_inertial.Size = New System.Drawing.Size(72, 21)
        Me.check_inertial.TabIndex = 16
        Me.check_inertial.Text = "inertial"
        Me.check_inertial.UseVisualStyleBackColor = False
        '
        'CheckHysteresis
        '
        Me.CheckHysteresis.AutoSize = True
        Me.CheckHysteresis.BackColor = System.Drawing.SystemColors.Control
        Me.CheckHysteresis.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckHysteresis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckHysteresis.Location = New System.Drawing.Point(96, 41)
        Me.CheckHysteresis.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckHysteresis.Name = "CheckHysteresis"
        Me.CheckHysteresis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckHysteresis.Size = New System.Drawing.Size(94, 21)
        Me.CheckHysteresis.TabIndex = 17
        Me.CheckHysteresis.Text = "hysteresis"
        Me.CheckHysteresis.UseVisualStyleBackColor = False
        '
        'CheckHeterogen
        '
        Me.CheckHeterogen.BackColor = System.Drawing.SystemColors.Control
        Me.CheckHeterogen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckHeterogen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckHeterogen.Location = New System.Drawing.Point(96, 20)
        Me.CheckHeterogen.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckHeterogen.Name = "CheckHeterogen"
        Me.CheckHeterogen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckHeterogen.Size = New System.Drawing.Size(131, 21)
        Me.CheckHeterogen.TabIndex = 15
        Me.CheckHeterogen.Text = "heterogeneous"
        Me.CheckHeterogen.UseVisualStyleBackColor = False
        '
        'TxtSat_Moy
        '
        Me.TxtSat_Moy.AcceptsReturn = True
        Me.TxtSat_Moy.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSat_Moy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtSat_Moy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSat_Moy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSat_Moy.Location = New System.Drawing.Point(53, 120)
        Me.TxtSat_Moy.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSat_Moy.MaxLength = 0
        Me.TxtSat_Moy.Name = "TxtSat_Moy"
        Me.TxtSat_Moy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSat_Moy.Size = New System.Drawing.Size(48, 15)
        Me.TxtSat_Moy.TabIndex = 24
        Me.TxtSat_Moy.TabStop = False
        Me.TxtSat_Moy.Text = "0.000"
        '
        'cmdStartStep
        '
        Me.cmdStartStep.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartStep.CausesValidation = False
        Me.cmdStartStep.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStartStep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartStep.Location = New System.Drawing.Point(15, 89)
        Me.cmdStartStep.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStartStep.Name = "cmdStartStep"
        Me.cmdStartStep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartStep.Size = New System.Drawing.Size(77, 26)
        Me.cmdStartStep.TabIndex = 20
        Me.cmdStartStep.Text = "start step"
        Me.cmdStartStep.UseVisualStyleBackColor = False
        '
        'cmdNum_Simul
        '
        Me.cmdNum_Simul.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNum_Simul.CausesValidation = False
        Me.cmdNum_Simul.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNum_Simul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNum_Simul.Location = New System.Drawing.Point(95, 64)
        Me.cmdNum_Simul.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNum_Simul.Name = "cmdNum_Simul"
        Me.cmdNum_Simul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNum_Simul.Size = New System.Drawing.Size(60, 26)
        Me.cmdNum_Simul.TabIndex = 18
        Me.cmdNum_Simul.Text = "run"
        Me.cmdNum_Simul.UseVisualStyleBackColor = False
        '
        'cmdPauseContinue
        '
        Me.cmdPauseContinue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPauseContinue.CausesValidation = False
        Me.cmdPauseContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPauseContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPauseContinue.Location = New System.Drawing.Point(159, 64)
        Me.cmdPauseContinue.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPauseContinue.Name = "cmdPauseContinue"
        Me.cmdPauseContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPauseContinue.Size = New System.Drawing.Size(61, 26)
        Me.cmdPauseContinue.TabIndex = 21
        Me.cmdPauseContinue.Text = "pause"
        Me.cmdPauseContinue.UseVisualStyleBackColor = False
        '
        'cmdStep
        '
        Me.cmdStep.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStep.CausesValidation = False
        Me.cmdStep.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStep.Location = New System.Drawing.Point(95, 89)
        Me.cmdStep.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStep.Name = "cmdStep"
        Me.cmdStep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStep.Size = New System.Drawing.Size(60, 26)
        Me.cmdStep.TabIndex = 21
        Me.cmdStep.Text = "step"
        Me.cmdStep.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.CausesValidation = False
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(159, 89)
        Me.cmdStop.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(61, 26)
        Me.cmdStop.TabIndex = 22
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'check_Pc_Nul
        '
        Me.check_Pc_Nul.AutoSize = True
        Me.check_Pc_Nul.BackColor = System.Drawing.SystemColors.Control
        Me.check_Pc_Nul.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Pc_Nul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Pc_Nul.Location = New System.Drawing.Point(5, 20)
        Me.check_Pc_Nul.Margin = New System.Windows.Forms.Padding(4)
        Me.check_Pc_Nul.Name = "check_Pc_Nul"
        Me.check_Pc_Nul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_Pc_Nul.Size = New System.Drawing.Size(70, 21)
        Me.check_Pc_Nul.TabIndex = 14
        Me.check_Pc_Nul.Text = "Pc = 0"
        Me.check_Pc_Nul.UseVisualStyleBackColor = False
        '
        '_lblSim_1
        '
        Me._lblSim_1.AutoSize = True
        Me._lblSim_1.BackColor = System.Drawing.Color.Transparent
        Me._lblSim_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSim_1.ForeColor = System.Drawing.Color.Black
        Me._lblSim_1.Location = New System.Drawing.Point(106, 120)
        Me._lblSim_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblSim_1.Name = "_lblSim_1"
        Me._lblSim_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSim_1.Size = New System.Drawing.Size(71, 17)
        Me._lblSim_1.TabIndex = 25
        Me._lblSim_1.Text = "block time"
        '
        '_lblSim_0
        '
        Me._lblSim_0.BackColor = System.Drawing.Color.Transparent
        Me._lblSim_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSim_0.ForeColor = System.Drawing.Color.Black
        Me._lblSim_0.Location = New System.Drawing.Point(10, 119)
        Me._lblSim_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblSim_0.Name = "_lblSim_0"
        Me._lblSim_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSim_0.Size = New System.Drawing.Size(52, 25)
        Me._lblSim_0.TabIndex = 23
        Me._lblSim_0.Text = "<Sw>"
        '
        'frameSaturation
        '
        Me.frameSaturation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frameSaturation.Controls.Add(Me.txtEndPoints_SatMax)
        Me.frameSaturation.Controls.Add(Me.txtEndPoints_SatMin)
        Me.frameSaturation.Controls.Add(Me.cboEndPoints_Type)
        Me.frameSaturation.Controls.Add(Me.cbo_SatInit_SatUnit)
        Me.frameSaturation.Controls.Add(Me.lblSimulation_EndPoints)
        Me.frameSaturation.Controls.Add(Me._lblEndPoints_0)
        Me.frameSaturation.Controls.Add(Me._lblEndPoints_2)
        Me.frameSaturation.Controls.Add(Me._lblEndPoints_1)
        Me.frameSaturation.ForeColor = System.Drawing.Color.Black
        Me.frameSaturation.Location = New System.Drawing.Point(5, 0)
        Me.frameSaturation.Margin = New System.Windows.Forms.Padding(4)
        Me.frameSaturation.Name = "frameSaturation"
        Me.frameSaturation.Padding = New System.Windows.Forms.Padding(0)
        Me.frameSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSaturation.Size = New System.Drawing.Size(231, 119)
        Me.frameSaturation.TabIndex = 0
        Me.frameSaturation.TabStop = False
        Me.frameSaturation.Text = "end points"
        '
        'txtEndPoints_SatMax
        '
        Me.txtEndPoints_SatMax.AcceptsReturn = True
        Me.txtEndPoints_SatMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndPoints_SatMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPoints_SatMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPoints_SatMax.Location = New System.Drawing.Point(128, 89)
        Me.txtEndPoints_SatMax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEndPoints_SatMax.MaxLength = 0
        Me.txtEndPoints_SatMax.Name = "txtEndPoints_SatMax"
        Me.txtEndPoints_SatMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndPoints_SatMax.Size = New System.Drawing.Size(85, 22)
        Me.txtEndPoints_SatMax.TabIndex = 8
        Me.txtEndPoints_SatMax.Text = "Text1"
        '
        'txtEndPoints_SatMin
        '
        Me.txtEndPoints_SatMin.AcceptsReturn = True
        Me.txtEndPoints_SatMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndPoints_SatMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPoints_SatMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPoints_SatMin.Location = New System.Drawing.Point(21, 89)
        Me.txtEndPoints_SatMin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEndPoints_SatMin.MaxLength = 0
        Me.txtEndPoints_SatMin.Name = "txtEndPoints_SatMin"
        Me.txtEndPoints_SatMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndPoints_SatMin.Size = New System.Drawing.Size(85, 22)
        Me.txtEndPoints_SatMin.TabIndex = 7
        Me.txtEndPoints_SatMin.Text = "Text1"
        '
        'cboEndPoints_Type
        '
        Me.cboEndPoints_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboEndPoints_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEndPoints_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndPoints_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEndPoints_Type.Items.AddRange(New Object() {"value", "from Kr", "from Pc"})
        Me.cboEndPoints_Type.Location = New System.Drawing.Point(11, 39)
        Me.cboEndPoints_Type.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEndPoints_Type.Name = "cboEndPoints_Type"
        Me.cboEndPoints_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEndPoints_Type.Size = New System.Drawing.Size(117, 24)
        Me.cboEndPoints_Type.TabIndex = 2
        '
        'cbo_SatInit_SatUnit
        '
        Me.cbo_SatInit_SatUnit.BackColor = System.Drawing.SystemColors.Window
        Me.cbo_SatInit_SatUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbo_SatInit_SatUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_SatInit_SatUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbo_SatInit_SatUnit.Items.AddRange(New Object() {"0.00", "%"})
        Me.cbo_SatInit_SatUnit.Location = New System.Drawing.Point(165, 39)
        Me.cbo_SatInit_SatUnit.Margin = New System.Windows.Forms.Padding(4)
        Me.cbo_SatInit_SatUnit.Name = "cbo_SatInit_SatUnit"
        Me.cbo_SatInit_SatUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbo_SatInit_SatUnit.Size = New System.Drawing.Size(59, 24)
        Me.cbo_SatInit_SatUnit.TabIndex = 3
        '
        'lblSimulation_EndPoints
        '
        Me.lblSimulation_EndPoints.BackColor = System.Drawing.Color.Transparent
        Me.lblSimulation_EndPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSimulation_EndPoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSimulation_EndPoints.Location = New System.Drawing.Point(11, 20)
        Me.lblSimulation_EndPoints.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSimulation_EndPoints.Name = "lblSimulation_EndPoints"
        Me.lblSimulation_EndPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSimulation_EndPoints.Size = New System.Drawing.Size(204, 21)
        Me.lblSimulation_EndPoints.TabIndex = 1
        Me.lblSimulation_EndPoints.Text = "Label3"
        Me.lblSimulation_EndPoints.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblEndPoints_0
        '
        Me._lblEndPoints_0.BackColor = System.Drawing.Color.Transparent
        Me._lblEndPoints_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEndPoints_0.ForeColor = System.Drawing.Color.Black
        Me._lblEndPoints_0.Location = New System.Drawing.Point(134, 42)
        Me._lblEndPoints_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblEndPoints_0.Name = "_lblEndPoints_0"
        Me._lblEndPoints_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEndPoints_0.Size = New System.Drawing.Size(33, 21)
        Me._lblEndPoints_0.TabIndex = 4
        Me._lblEndPoints_0.Text = "unit"
        '
        '_lblEndPoints_2
        '
        Me._lblEndPoints_2.BackColor = System.Drawing.Color.Transparent
        Me._lblEndPoints_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEndPoints_2.ForeColor = System.Drawing.Color.Black
        Me._lblEndPoints_2.Location = New System.Drawing.Point(152, 69)
        Me._lblEndPoints_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblEndPoints_2.Name = "_lblEndPoints_2"
        Me._lblEndPoints_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEndPoints_2.Size = New System.Drawing.Size(41, 21)
        Me._lblEndPoints_2.TabIndex = 6
        Me._lblEndPoints_2.Text = "max"
        '
        '_lblEndPoints_1
        '
        Me._lblEndPoints_1.BackColor = System.Drawing.Color.Transparent
        Me._lblEndPoints_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEndPoints_1.ForeColor = System.Drawing.Color.Black
        Me._lblEndPoints_1.Location = New System.Drawing.Point(53, 69)
        Me._lblEndPoints_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblEndPoints_1.Name = "_lblEndPoints_1"
        Me._lblEndPoints_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEndPoints_1.Size = New System.Drawing.Size(35, 21)
        Me._lblEndPoints_1.TabIndex = 5
        Me._lblEndPoints_1.Text = "min"
        '
        'FrameBackUpSim
        '
        Me.FrameBackUpSim.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameBackUpSim.Controls.Add(Me.cmdBackUpSim)
        Me.FrameBackUpSim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameBackUpSim.Location = New System.Drawing.Point(5, 674)
        Me.FrameBackUpSim.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameBackUpSim.Name = "FrameBackUpSim"
        Me.FrameBackUpSim.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameBackUpSim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameBackUpSim.Size = New System.Drawing.Size(231, 52)
        Me.FrameBackUpSim.TabIndex = 50
        Me.FrameBackUpSim.TabStop = False
        '
        'cmdBackUpSim
        '
        Me.cmdBackUpSim.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBackUpSim.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBackUpSim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBackUpSim.Location = New System.Drawing.Point(43, 14)
        Me.cmdBackUpSim.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBackUpSim.Name = "cmdBackUpSim"
        Me.cmdBackUpSim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBackUpSim.Size = New System.Drawing.Size(151, 31)
        Me.cmdBackUpSim.TabIndex = 51
        Me.cmdBackUpSim.Text = "save simulation"
        Me.cmdBackUpSim.UseVisualStyleBackColor = False
        '
        'frameResults
        '
        Me.frameResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frameResults.Controls.Add(Me.txtBase)
        Me.frameResults.Controls.Add(Me.ChecklogScale_reverse)
        Me.frameResults.Controls.Add(Me.checkLogScale)
        Me.frameResults.Controls.Add(Me.cboResults_Data)
        Me.frameResults.Controls.Add(Me.optionResults_BlocTimes)
        Me.frameResults.Controls.Add(Me.optionResults_Data)
        Me.frameResults.Controls.Add(Me.txtSimul_NbPoints)
        Me.frameResults.Controls.Add(Me.lblBase)
        Me.frameResults.Controls.Add(Me.lblSimul_NbPoints)
        Me.frameResults.ForeColor = System.Drawing.Color.Black
        Me.frameResults.Location = New System.Drawing.Point(5, 345)
        Me.frameResults.Margin = New System.Windows.Forms.Padding(4)
        Me.frameResults.Name = "frameResults"
        Me.frameResults.Padding = New System.Windows.Forms.Padding(0)
        Me.frameResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameResults.Size = New System.Drawing.Size(231, 169)
        Me.frameResults.TabIndex = 27
        Me.frameResults.TabStop = False
        Me.frameResults.Text = "times for results"
        '
        'txtBase
        '
        Me.txtBase.AcceptsReturn = True
        Me.txtBase.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase.Location = New System.Drawing.Point(160, 139)
        Me.txtBase.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBase.MaxLength = 0
        Me.txtBase.Name = "txtBase"
        Me.txtBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase.Size = New System.Drawing.Size(51, 22)
        Me.txtBase.TabIndex = 33
        Me.txtBase.Text = "10.00"
        '
        'ChecklogScale_reverse
        '
        Me.ChecklogScale_reverse.BackColor = System.Drawing.SystemColors.Control
        Me.ChecklogScale_reverse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChecklogScale_reverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChecklogScale_reverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChecklogScale_reverse.Location = New System.Drawing.Point(10, 140)
        Me.ChecklogScale_reverse.Margin = New System.Windows.Forms.Padding(4)
        Me.ChecklogScale_reverse.Name = "ChecklogScale_reverse"
        Me.ChecklogScale_reverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChecklogScale_reverse.Size = New System.Drawing.Size(103, 21)
        Me.ChecklogScale_reverse.TabIndex = 36
        Me.ChecklogScale_reverse.Text = "reverse"
        Me.ChecklogScale_reverse.UseVisualStyleBackColor = False
        '
        'checkLogScale
        '
        Me.checkLogScale.BackColor = System.Drawing.SystemColors.Control
        Me.checkLogScale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkLogScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkLogScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkLogScale.Location = New System.Drawing.Point(10, 120)
        Me.checkLogScale.Margin = New System.Windows.Forms.Padding(4)
        Me.checkLogScale.Name = "checkLogScale"
        Me.checkLogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkLogScale.Size = New System.Drawing.Size(103, 21)
        Me.checkLogScale.TabIndex = 34
        Me.checkLogScale.Text = "log scale"
        Me.checkLogScale.UseVisualStyleBackColor = False
        '
        'cboResults_Data
        '
        Me.cboResults_Data.BackColor = System.Drawing.SystemColors.Window
        Me.cboResults_Data.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboResults_Data.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboResults_Data.Location = New System.Drawing.Point(43, 44)
        Me.cboResults_Data.Margin = New System.Windows.Forms.Padding(4)
        Me.cboResults_Data.Name = "cboResults_Data"
        Me.cboResults_Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboResults_Data.Size = New System.Drawing.Size(171, 24)
        Me.cboResults_Data.TabIndex = 29
        Me.cboResults_Data.Text = "Combo1"
        '
        'optionResults_BlocTimes
        '
        Me.optionResults_BlocTimes.AutoSize = True
        Me.optionResults_BlocTimes.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optionResults_BlocTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionResults_BlocTimes.ForeColor = System.Drawing.Color.Black
        Me.optionResults_BlocTimes.Location = New System.Drawing.Point(11, 69)
        Me.optionResults_BlocTimes.Margin = New System.Windows.Forms.Padding(4)
        Me.optionResults_BlocTimes.Name = "optionResults_BlocTimes"
        Me.optionResults_BlocTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionResults_BlocTimes.Size = New System.Drawing.Size(131, 21)
        Me.optionResults_BlocTimes.TabIndex = 30
        Me.optionResults_BlocTimes.TabStop = True
        Me.optionResults_BlocTimes.Text = "from block times"
        Me.optionResults_BlocTimes.UseVisualStyleBackColor = False
        '
        'optionResults_Data
        '
        Me.optionResults_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optionResults_Data.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionResults_Data.ForeColor = System.Drawing.Color.Black
        Me.optionResults_Data.Location = New System.Drawing.Point(11, 20)
        Me.optionResults_Data.Margin = New System.Windows.Forms.Padding(4)
        Me.optionResults_Data.Name = "optionResults_Data"
        Me.optionResults_Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionResults_Data.Size = New System.Drawing.Size(140, 31)
        Me.optionResults_Data.TabIndex = 28
        Me.optionResults_Data.TabStop = True
        Me.optionResults_Data.Text = "from exp. data"
        Me.optionResults_Data.UseVisualStyleBackColor = False
        '
        'txtSimul_NbPoints
        '
        Me.txtSimul_NbPoints.AcceptsReturn = True
        Me.txtSimul_NbPoints.BackColor = System.Drawing.SystemColors.Window
        Me.txtSimul_NbPoints.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSimul_NbPoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSimul_NbPoints.Location = New System.Drawing.Point(160, 94)
        Me.txtSimul_NbPoints.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSimul_NbPoints.MaxLength = 0
        Me.txtSimul_NbPoints.Name = "txtSimul_NbPoints"
        Me.txtSimul_NbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSimul_NbPoints.Size = New System.Drawing.Size(51, 22)
        Me.txtSimul_NbPoints.TabIndex = 32
        Me.txtSimul_NbPoints.Text = "Text1"
        '
        'lblBase
        '
        Me.lblBase.BackColor = System.Drawing.Color.Transparent
        Me.lblBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase.Location = New System.Drawing.Point(117, 141)
        Me.lblBase.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBase.Name = "lblBase"
        Me.lblBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase.Size = New System.Drawing.Size(41, 21)
        Me.lblBase.TabIndex = 35
        Me.lblBase.Text = "base"
        '
        'lblSimul_NbPoints
        '
        Me.lblSimul_NbPoints.AutoSize = True
        Me.lblSimul_NbPoints.BackColor = System.Drawing.Color.Transparent
        Me.lblSimul_NbPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSimul_NbPoints.ForeColor = System.Drawing.Color.Black
        Me.lblSimul_NbPoints.Location = New System.Drawing.Point(21, 96)
        Me.lblSimul_NbPoints.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSimul_NbPoints.Name = "lblSimul_NbPoints"
        Me.lblSimul_NbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSimul_NbPoints.Size = New System.Drawing.Size(138, 17)
        Me.lblSimul_NbPoints.TabIndex = 31
        Me.lblSimul_NbPoints.Text = "points per block time"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(48, 453)
        Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(81, 31)
        Me.cmdValidate.TabIndex = 37
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frmTPF_Simulation
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(240, 725)
        Me.Controls.Add(Me.FrameDuration)
        Me.Controls.Add(Me.FrameParameters)
        Me.Controls.Add(Me.frameSimulation)
        Me.Controls.Add(Me.frameSaturation)
        Me.Controls.Add(Me.FrameBackUpSim)
        Me.Controls.Add(Me.frameResults)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(671, 19)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Simulation"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "70"
        Me.Text = "Simulation"
        Me.FrameDuration.ResumeLayout(False)
        Me.FrameDuration.PerformLayout()
        Me.FrameParameters.ResumeLayout(False)
        Me.FrameParameters.PerformLayout()
        Me.frameSimulation.ResumeLayout(False)
        Me.frameSimulation.PerformLayout()
        Me.frameSaturation.ResumeLayout(False)
        Me.frameSaturation.PerformLayout()
        Me.FrameBackUpSim.ResumeLayout(False)
        Me.frameResults.ResumeLayout(False)
        Me.frameResults.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents check_EOR_BT As System.Windows.Forms.CheckBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
#End Region 
End Class
