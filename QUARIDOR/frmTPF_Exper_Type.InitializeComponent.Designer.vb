Partial Class frmTPF_Exper_Type
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.FramePressureSensor = New System.Windows.Forms.GroupBox()
		Me._cmdPsensors_1 = New System.Windows.Forms.Button()
		Me._cmdPsensors_0 = New System.Windows.Forms.Button()
		Me._lblPsensors_1 = New System.Windows.Forms.Label()
		Me._lblPsensors_0 = New System.Windows.Forms.Label()
		Me.FrameCentri_DAQ = New System.Windows.Forms.GroupBox()
		Me.cmdCentri_DAQ_ClearDirectory = New System.Windows.Forms.Button()
		Me.cboCentri_DAQ_Speed_Cor_U = New System.Windows.Forms.ComboBox()
		Me.cboCentri_DAQ_dX_Cor_U = New System.Windows.Forms.ComboBox()
		Me.cmdCentri_DAQ_Directory = New System.Windows.Forms.Button()
		Me.cboCentri_DAQ_Cor_Files = New System.Windows.Forms.ComboBox()
		Me.txtCentri_DAQ_TubeDiameter = New System.Windows.Forms.TextBox()
		Me.cbocentri_DAQ_TubeDiameter_U = New System.Windows.Forms.ComboBox()
		Me._lblCentri_DAQ_4 = New System.Windows.Forms.Label()
		Me._lblCentri_DAQ_3 = New System.Windows.Forms.Label()
		Me._lblCentri_DAQ_2 = New System.Windows.Forms.Label()
		Me._lblCentri_DAQ_1 = New System.Windows.Forms.Label()
		Me._lblCentri_DAQ_0 = New System.Windows.Forms.Label()
		Me.frameDeadVolumeOutlet = New System.Windows.Forms.GroupBox()
		Me.cboInitialFluid_DeadVolumeOutlet = New System.Windows.Forms.ComboBox()
		Me.txtOutlet_DeadVolume = New System.Windows.Forms.TextBox()
		Me.cboOutlet_DeadVolume_Unit = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.FramePorousPlate = New System.Windows.Forms.GroupBox()
		Me.CheckBoxEnterPcCurvesForEachPorousPlates = New System.Windows.Forms.CheckBox()
		Me.cboPorousPlate_Type = New System.Windows.Forms.ComboBox()
		Me._txtPorousPlate_L_1 = New System.Windows.Forms.TextBox()
		Me._txtPorousPlate_Perm_1 = New System.Windows.Forms.TextBox()
		Me._cboPorousPlate_Unit_1 = New System.Windows.Forms.ComboBox()
		Me._cboPorousPlate_Unit_0 = New System.Windows.Forms.ComboBox()
		Me._txtPorousPlate_L_0 = New System.Windows.Forms.TextBox()
		Me._txtPorousPlate_Perm_0 = New System.Windows.Forms.TextBox()
		Me._LblPorousPlate_3 = New System.Windows.Forms.Label()
		Me._lblPlate_1 = New System.Windows.Forms.Label()
		Me._lblPlate_0 = New System.Windows.Forms.Label()
		Me._LblPorousPlate_1 = New System.Windows.Forms.Label()
		Me._LblPorousPlate_0 = New System.Windows.Forms.Label()
		Me.frameCentri = New System.Windows.Forms.GroupBox()
		Me.cmdCalculate_b = New System.Windows.Forms.Button()
		Me.txtCentri_b = New System.Windows.Forms.TextBox()
		Me.txtCentriExternalPressure = New System.Windows.Forms.TextBox()
		Me.cbocentriExternalPressure_U = New System.Windows.Forms.ComboBox()
		Me.txtCentri_Plaque = New System.Windows.Forms.TextBox()
		Me.txtCentri_FreeLevel = New System.Windows.Forms.TextBox()
		Me.frameRminRmax = New System.Windows.Forms.Panel()
		Me._optionR_InputRadius_2 = New System.Windows.Forms.RadioButton()
		Me._txtCentri_InputRadius_2 = New System.Windows.Forms.TextBox()
		Me._txtCentri_InputRadius_1 = New System.Windows.Forms.TextBox()
		Me._txtCentri_InputRadius_0 = New System.Windows.Forms.TextBox()
		Me._optionR_InputRadius_0 = New System.Windows.Forms.RadioButton()
		Me._optionR_InputRadius_1 = New System.Windows.Forms.RadioButton()
		Me.cboLength_Unit = New System.Windows.Forms.ComboBox()
		Me._lblCentri_5 = New System.Windows.Forms.Label()
		Me._lblCentri_3 = New System.Windows.Forms.Label()
		Me._lblCentri_1 = New System.Windows.Forms.Label()
		Me._lblCentri_2 = New System.Windows.Forms.Label()
		Me._lblCentri_0 = New System.Windows.Forms.Label()
		Me.frameSaturation = New System.Windows.Forms.GroupBox()
		Me._optionSatInit_0 = New System.Windows.Forms.RadioButton()
		Me._optionSatInit_2 = New System.Windows.Forms.RadioButton()
		Me._optionSatInit_1 = New System.Windows.Forms.RadioButton()
		Me.txtSatInit = New System.Windows.Forms.TextBox()
		Me.cbo_SatInit_U = New System.Windows.Forms.ComboBox()
		Me._lblSatInit_Fluid_0 = New System.Windows.Forms.Label()
		Me.cDiaologOpen = New System.Windows.Forms.OpenFileDialog()
		Me.frameResistances = New System.Windows.Forms.GroupBox()
		Me.txtR_in = New System.Windows.Forms.TextBox()
		Me.txtR_Out = New System.Windows.Forms.TextBox()
		Me._lblResitance_2 = New System.Windows.Forms.Label()
		Me._lblResitance_1 = New System.Windows.Forms.Label()
		Me._lblResitance_0 = New System.Windows.Forms.Label()
		Me.frameGravity = New System.Windows.Forms.GroupBox()
		Me.FrameAngle = New System.Windows.Forms.Panel()
		Me.txtAngle = New System.Windows.Forms.TextBox()
		Me._lblGravity_1 = New System.Windows.Forms.Label()
		Me._lblGravity_2 = New System.Windows.Forms.Label()
		Me.optionHorizontal = New System.Windows.Forms.RadioButton()
		Me.optionTop = New System.Windows.Forms.RadioButton()
		Me.optionBottom = New System.Windows.Forms.RadioButton()
		Me._lblGravity_0 = New System.Windows.Forms.Label()
		Me.FramePatm = New System.Windows.Forms.GroupBox()
		Me.lblAbsoluteValue = New System.Windows.Forms.Label()
		Me.txtPatm = New System.Windows.Forms.TextBox()
		Me.cboPatm_U = New System.Windows.Forms.ComboBox()
		Me.FrameSatImmobile = New System.Windows.Forms.GroupBox()
		Me.cboSatImmobile_U = New System.Windows.Forms.ComboBox()
		Me.txtSatImmobile = New System.Windows.Forms.TextBox()
		Me.lblThirdPhase = New System.Windows.Forms.Label()
		Me.frameInjection_NonRef = New System.Windows.Forms.GroupBox()
		Me.optionInjection_NonRef_P = New System.Windows.Forms.RadioButton()
		Me.optionInjection_NonRef_Q = New System.Windows.Forms.RadioButton()
		Me.frameInjection_Ref = New System.Windows.Forms.GroupBox()
		Me.optionInjection_Ref_Q = New System.Windows.Forms.RadioButton()
		Me.optionInjection_Ref_P = New System.Windows.Forms.RadioButton()
		Me.frameCustom_Out = New System.Windows.Forms.GroupBox()
		Me.OptionOutlet_Hybrid = New System.Windows.Forms.RadioButton()
		Me.FrameOutletFeeFace = New System.Windows.Forms.Panel()
		Me.optionExit_NonRefFluid = New System.Windows.Forms.RadioButton()
		Me.optionExit_RefFluid = New System.Windows.Forms.RadioButton()
		Me.optionOutlet_PnQr = New System.Windows.Forms.RadioButton()
		Me.optionOutlet_QnPr = New System.Windows.Forms.RadioButton()
		Me.optionOutlet_Free = New System.Windows.Forms.RadioButton()
		Me.lblOutlet_PnQr = New System.Windows.Forms.Label()
		Me.lblOutlet_QnPr = New System.Windows.Forms.Label()
		Me.frameExperimentType = New System.Windows.Forms.GroupBox()
		Me._optionExperimentType_7 = New System.Windows.Forms.RadioButton()
		Me._optionExperimentType_6 = New System.Windows.Forms.RadioButton()
		Me._optionExperimentType_8 = New System.Windows.Forms.RadioButton()
		Me._optionExperimentType_0 = New System.Windows.Forms.RadioButton()
		Me._optionExperimentType_1 = New System.Windows.Forms.RadioButton()
		Me._optionExperimentType_3 = New System.Windows.Forms.RadioButton()
		Me._optionExperimentType_5 = New System.Windows.Forms.RadioButton()
		Me._optionExperimentType_2 = New System.Windows.Forms.RadioButton()
		Me._optionExperimentType_4 = New System.Windows.Forms.RadioButton()
		Me.pictBlanc = New System.Windows.Forms.PictureBox()
		Me.pictAffichage = New System.Windows.Forms.PictureBox()
		Me.frameExternalPressure = New System.Windows.Forms.GroupBox()
		Me.checkExternalPressure_Constant = New System.Windows.Forms.CheckBox()
		Me.txtExternalPressure = New System.Windows.Forms.TextBox()
		Me.cboExternalPressure_Unit = New System.Windows.Forms.ComboBox()
		Me.lblExternalPressure_Message = New System.Windows.Forms.Label()
		Me.cmdValidate = New System.Windows.Forms.Button()
		Me.frameDisplacementType = New System.Windows.Forms.GroupBox()
		Me.optionImbibition = New System.Windows.Forms.RadioButton()
		Me.optionDrainage = New System.Windows.Forms.RadioButton()
		Me.txtToolTip = New System.Windows.Forms.TextBox()
		Me.frameEOR = New System.Windows.Forms.GroupBox()
		Me.cmdEOR_parameters = New System.Windows.Forms.Button()
		Me.CheckEOR_enabled = New System.Windows.Forms.CheckBox()
		Me.FrameElectrical = New System.Windows.Forms.GroupBox()
		Me.cmdElectrical = New System.Windows.Forms.Button()
		Me.lblElectrodes = New System.Windows.Forms.Label()
		Me.CheckBoxShowMoreLess = New System.Windows.Forms.CheckBox()
		Me.FrameExternalPressure_Hybrid = New System.Windows.Forms.GroupBox()
		Me.Label_Hybrid_n = New System.Windows.Forms.Label()
		Me.Label_Hybrid_r = New System.Windows.Forms.Label()
		Me.txtExternalPressure_hybrid_n = New System.Windows.Forms.TextBox()
		Me.txtExternalPressure_hybrid_r = New System.Windows.Forms.TextBox()
		Me.cboExternalPressure_Hybrid_Unit = New System.Windows.Forms.ComboBox()
		Me.FramePressureSensor.SuspendLayout
		Me.FrameCentri_DAQ.SuspendLayout
		Me.frameDeadVolumeOutlet.SuspendLayout
		Me.FramePorousPlate.SuspendLayout
		Me.frameCentri.SuspendLayout
		Me.frameRminRmax.SuspendLayout
		Me.frameSaturation.SuspendLayout
		Me.frameResistances.SuspendLayout
		Me.frameGravity.SuspendLayout
		Me.FrameAngle.SuspendLayout
		Me.FramePatm.SuspendLayout
		Me.FrameSatImmobile.SuspendLayout
		Me.frameInjection_NonRef.SuspendLayout
		Me.frameInjection_Ref.SuspendLayout
		Me.frameCustom_Out.SuspendLayout
		Me.FrameOutletFeeFace.SuspendLayout
		Me.frameExperimentType.SuspendLayout
		CType(Me.pictBlanc,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.pictAffichage,System.ComponentModel.ISupportInitialize).BeginInit
		Me.frameExternalPressure.SuspendLayout
		Me.frameDisplacementType.SuspendLayout
		Me.frameEOR.SuspendLayout
		Me.FrameElectrical.SuspendLayout
		Me.FrameExternalPressure_Hybrid.SuspendLayout
		Me.SuspendLayout
		'
		'FramePressureSensor
		'
		Me.FramePressureSensor.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
		Me.FramePressureSensor.Controls.Add(Me._cmdPsensors_1)
		Me.FramePressureSensor.Controls.Add(Me._cmdPsensors_0)
		Me.FramePressureSensor.Controls.Add(Me._lblPsensors_1)
		Me.FramePressureSensor.Controls.Add(Me._lblPsensors_0)
		Me.FramePressureSensor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePressureSensor.Location = New System.Drawing.Point(168, 500)
		Me.FramePressureSensor.Name = "FramePressureSensor"
		Me.FramePressureSensor.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePressureSensor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePressureSensor.Size = New System.Drawing.Size(153, 63)
		Me.FramePressureSensor.TabIndex = 117
		Me.FramePressureSensor.TabStop = false
		Me.FramePressureSensor.Text = "Local pressure taps"
		Me.FramePressureSensor.Visible = false
		'
		'_cmdPsensors_1
		'
		Me._cmdPsensors_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdPsensors_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdPsensors_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdPsensors_1.Location = New System.Drawing.Point(80, 36)
		Me._cmdPsensors_1.Name = "_cmdPsensors_1"
		Me._cmdPsensors_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdPsensors_1.Size = New System.Drawing.Size(53, 21)
		Me._cmdPsensors_1.TabIndex = 122
		Me._cmdPsensors_1.Text = "remove"
		Me._cmdPsensors_1.UseVisualStyleBackColor = false
		'
		'_cmdPsensors_0
		'
		Me._cmdPsensors_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdPsensors_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdPsensors_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdPsensors_0.Location = New System.Drawing.Point(6, 36)
		Me._cmdPsensors_0.Name = "_cmdPsensors_0"
		Me._cmdPsensors_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdPsensors_0.Size = New System.Drawing.Size(73, 21)
		Me._cmdPsensors_0.TabIndex = 119
		Me._cmdPsensors_0.Text = "view/modify"
		Me._cmdPsensors_0.UseVisualStyleBackColor = false
		'
		'_lblPsensors_1
		'
		Me._lblPsensors_1.BackColor = System.Drawing.SystemColors.Window
		Me._lblPsensors_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblPsensors_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPsensors_1.ForeColor = System.Drawing.Color.Red
		Me._lblPsensors_1.Location = New System.Drawing.Point(134, 37)
		Me._lblPsensors_1.Name = "_lblPsensors_1"
		Me._lblPsensors_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPsensors_1.Size = New System.Drawing.Size(13, 21)
		Me._lblPsensors_1.TabIndex = 120
		Me._lblPsensors_1.Text = "!"
		Me._lblPsensors_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblPsensors_1.Visible = false
		'
		'_lblPsensors_0
		'
		Me._lblPsensors_0.BackColor = System.Drawing.Color.Transparent
		Me._lblPsensors_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPsensors_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPsensors_0.Location = New System.Drawing.Point(8, 18)
		Me._lblPsensors_0.Name = "_lblPsensors_0"
		Me._lblPsensors_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPsensors_0.Size = New System.Drawing.Size(133, 13)
		Me._lblPsensors_0.TabIndex = 118
		Me._lblPsensors_0.Text = "nb of sensors (2-20): 20"
		'
		'FrameCentri_DAQ
		'
		Me.FrameCentri_DAQ.BackColor = System.Drawing.SystemColors.Control
		Me.FrameCentri_DAQ.Controls.Add(Me.cmdCentri_DAQ_ClearDirectory)
		Me.FrameCentri_DAQ.Controls.Add(Me.cboCentri_DAQ_Speed_Cor_U)
		Me.FrameCentri_DAQ.Controls.Add(Me.cboCentri_DAQ_dX_Cor_U)
		Me.FrameCentri_DAQ.Controls.Add(Me.cmdCentri_DAQ_Directory)
		Me.FrameCentri_DAQ.Controls.Add(Me.cboCentri_DAQ_Cor_Files)
		Me.FrameCentri_DAQ.Controls.Add(Me.txtCentri_DAQ_TubeDiameter)
		Me.FrameCentri_DAQ.Controls.Add(Me.cbocentri_DAQ_TubeDiameter_U)
		Me.FrameCentri_DAQ.Controls.Add(Me._lblCentri_DAQ_4)
		Me.FrameCentri_DAQ.Controls.Add(Me._lblCentri_DAQ_3)
		Me.FrameCentri_DAQ.Controls.Add(Me._lblCentri_DAQ_2)
		Me.FrameCentri_DAQ.Controls.Add(Me._lblCentri_DAQ_1)
		Me.FrameCentri_DAQ.Controls.Add(Me._lblCentri_DAQ_0)
		Me.FrameCentri_DAQ.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameCentri_DAQ.Location = New System.Drawing.Point(340, 504)
		Me.FrameCentri_DAQ.Name = "FrameCentri_DAQ"
		Me.FrameCentri_DAQ.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameCentri_DAQ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameCentri_DAQ.Size = New System.Drawing.Size(308, 136)
		Me.FrameCentri_DAQ.TabIndex = 89
		Me.FrameCentri_DAQ.TabStop = false
		Me.FrameCentri_DAQ.Text = "Acquisition parameters"
		Me.FrameCentri_DAQ.Visible = false
		'
		'cmdCentri_DAQ_ClearDirectory
		'
		Me.cmdCentri_DAQ_ClearDirectory.AutoSize = true
		Me.cmdCentri_DAQ_ClearDirectory.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCentri_DAQ_ClearDirectory.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCentri_DAQ_ClearDirectory.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCentri_DAQ_ClearDirectory.Location = New System.Drawing.Point(60, 108)
		Me.cmdCentri_DAQ_ClearDirectory.Name = "cmdCentri_DAQ_ClearDirectory"
		Me.cmdCentri_DAQ_ClearDirectory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCentri_DAQ_ClearDirectory.Size = New System.Drawing.Size(136, 27)
		Me.cmdCentri_DAQ_ClearDirectory.TabIndex = 103
		Me.cmdCentri_DAQ_ClearDirectory.Text = "clear previous files"
		Me.cmdCentri_DAQ_ClearDirectory.UseVisualStyleBackColor = false
		'
		'cboCentri_DAQ_Speed_Cor_U
		'
		Me.cboCentri_DAQ_Speed_Cor_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboCentri_DAQ_Speed_Cor_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCentri_DAQ_Speed_Cor_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCentri_DAQ_Speed_Cor_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCentri_DAQ_Speed_Cor_U.Location = New System.Drawing.Point(132, 58)
		Me.cboCentri_DAQ_Speed_Cor_U.Name = "cboCentri_DAQ_Speed_Cor_U"
		Me.cboCentri_DAQ_Speed_Cor_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCentri_DAQ_Speed_Cor_U.Size = New System.Drawing.Size(65, 21)
		Me.cboCentri_DAQ_Speed_Cor_U.TabIndex = 100
		'
		'cboCentri_DAQ_dX_Cor_U
		'
		Me.cboCentri_DAQ_dX_Cor_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboCentri_DAQ_dX_Cor_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCentri_DAQ_dX_Cor_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCentri_DAQ_dX_Cor_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCentri_DAQ_dX_Cor_U.Location = New System.Drawing.Point(236, 58)
		Me.cboCentri_DAQ_dX_Cor_U.Name = "cboCentri_DAQ_dX_Cor_U"
		Me.cboCentri_DAQ_dX_Cor_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCentri_DAQ_dX_Cor_U.Size = New System.Drawing.Size(65, 21)
		Me.cboCentri_DAQ_dX_Cor_U.TabIndex = 99
		'
		'cmdCentri_DAQ_Directory
		'
		Me.cmdCentri_DAQ_Directory.AutoSize = true
		Me.cmdCentri_DAQ_Directory.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCentri_DAQ_Directory.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCentri_DAQ_Directory.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCentri_DAQ_Directory.Location = New System.Drawing.Point(244, 108)
		Me.cmdCentri_DAQ_Directory.Name = "cmdCentri_DAQ_Directory"
		Me.cmdCentri_DAQ_Directory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCentri_DAQ_Directory.Size = New System.Drawing.Size(67, 27)
		Me.cmdCentri_DAQ_Directory.TabIndex = 96
		Me.cmdCentri_DAQ_Directory.Text = "load file"
		Me.cmdCentri_DAQ_Directory.UseVisualStyleBackColor = false
		'
		'cboCentri_DAQ_Cor_Files
		'
		Me.cboCentri_DAQ_Cor_Files.BackColor = System.Drawing.SystemColors.Window
		Me.cboCentri_DAQ_Cor_Files.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboCentri_DAQ_Cor_Files.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCentri_DAQ_Cor_Files.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboCentri_DAQ_Cor_Files.Location = New System.Drawing.Point(60, 83)
		Me.cboCentri_DAQ_Cor_Files.Name = "cboCentri_DAQ_Cor_Files"
		Me.cboCentri_DAQ_Cor_Files.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboCentri_DAQ_Cor_Files.Size = New System.Drawing.Size(241, 21)
		Me.cboCentri_DAQ_Cor_Files.TabIndex = 95
		'
		'txtCentri_DAQ_TubeDiameter
		'
		Me.txtCentri_DAQ_TubeDiameter.AcceptsReturn = true
		Me.txtCentri_DAQ_TubeDiameter.BackColor = System.Drawing.SystemColors.Window
		Me.txtCentri_DAQ_TubeDiameter.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCentri_DAQ_TubeDiameter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCentri_DAQ_TubeDiameter.Location = New System.Drawing.Point(163, 19)
		Me.txtCentri_DAQ_TubeDiameter.MaxLength = 0
		Me.txtCentri_DAQ_TubeDiameter.Name = "txtCentri_DAQ_TubeDiameter"
		Me.txtCentri_DAQ_TubeDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCentri_DAQ_TubeDiameter.Size = New System.Drawing.Size(57, 20)
		Me.txtCentri_DAQ_TubeDiameter.TabIndex = 91
		Me.txtCentri_DAQ_TubeDiameter.Text = "0"
		'
		'cbocentri_DAQ_TubeDiameter_U
		'
		Me.cbocentri_DAQ_TubeDiameter_U.BackColor = System.Drawing.SystemColors.Window
		Me.cbocentri_DAQ_TubeDiameter_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbocentri_DAQ_TubeDiameter_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbocentri_DAQ_TubeDiameter_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbocentri_DAQ_TubeDiameter_U.Location = New System.Drawing.Point(236, 18)
		Me.cbocentri_DAQ_TubeDiameter_U.Name = "cbocentri_DAQ_TubeDiameter_U"
		Me.cbocentri_DAQ_TubeDiameter_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbocentri_DAQ_TubeDiameter_U.Size = New System.Drawing.Size(65, 21)
		Me.cbocentri_DAQ_TubeDiameter_U.TabIndex = 92
		'
		'_lblCentri_DAQ_4
		'
		Me._lblCentri_DAQ_4.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_DAQ_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_DAQ_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_DAQ_4.Location = New System.Drawing.Point(215, 62)
		Me._lblCentri_DAQ_4.Name = "_lblCentri_DAQ_4"
		Me._lblCentri_DAQ_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_DAQ_4.Size = New System.Drawing.Size(21, 13)
		Me._lblCentri_DAQ_4.TabIndex = 102
		Me._lblCentri_DAQ_4.Text = "dX"
		'
		'_lblCentri_DAQ_3
		'
		Me._lblCentri_DAQ_3.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_DAQ_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_DAQ_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_DAQ_3.Location = New System.Drawing.Point(57, 62)
		Me._lblCentri_DAQ_3.Name = "_lblCentri_DAQ_3"
		Me._lblCentri_DAQ_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_DAQ_3.Size = New System.Drawing.Size(65, 15)
		Me._lblCentri_DAQ_3.TabIndex = 101
		Me._lblCentri_DAQ_3.Text = "units: speed"
		'
		'_lblCentri_DAQ_2
		'
		Me._lblCentri_DAQ_2.AutoSize = true
		Me._lblCentri_DAQ_2.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_DAQ_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_DAQ_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_DAQ_2.Location = New System.Drawing.Point(7, 86)
		Me._lblCentri_DAQ_2.Name = "_lblCentri_DAQ_2"
		Me._lblCentri_DAQ_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_DAQ_2.Size = New System.Drawing.Size(52, 13)
		Me._lblCentri_DAQ_2.TabIndex = 94
		Me._lblCentri_DAQ_2.Text = "list of files"
		'
		'_lblCentri_DAQ_1
		'
		Me._lblCentri_DAQ_1.AutoSize = true
		Me._lblCentri_DAQ_1.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_DAQ_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_DAQ_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me._lblCentri_DAQ_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_DAQ_1.Location = New System.Drawing.Point(7, 42)
		Me._lblCentri_DAQ_1.Name = "_lblCentri_DAQ_1"
		Me._lblCentri_DAQ_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_DAQ_1.Size = New System.Drawing.Size(179, 13)
		Me._lblCentri_DAQ_1.TabIndex = 93
		Me._lblCentri_DAQ_1.Text = "Correction file for deformation:"
		'
		'_lblCentri_DAQ_0
		'
		Me._lblCentri_DAQ_0.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_DAQ_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_DAQ_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_DAQ_0.Location = New System.Drawing.Point(57, 22)
		Me._lblCentri_DAQ_0.Name = "_lblCentri_DAQ_0"
		Me._lblCentri_DAQ_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_DAQ_0.Size = New System.Drawing.Size(74, 16)
		Me._lblCentri_DAQ_0.TabIndex = 90
		Me._lblCentri_DAQ_0.Text = "tube diameter"
		'
		'frameDeadVolumeOutlet
		'
		Me.frameDeadVolumeOutlet.BackColor = System.Drawing.SystemColors.Control
		Me.frameDeadVolumeOutlet.Controls.Add(Me.cboInitialFluid_DeadVolumeOutlet)
		Me.frameDeadVolumeOutlet.Controls.Add(Me.txtOutlet_DeadVolume)
		Me.frameDeadVolumeOutlet.Controls.Add(Me.cboOutlet_DeadVolume_Unit)
		Me.frameDeadVolumeOutlet.Controls.Add(Me.Label2)
		Me.frameDeadVolumeOutlet.Controls.Add(Me.Label3)
		Me.frameDeadVolumeOutlet.ForeColor = System.Drawing.Color.Black
		Me.frameDeadVolumeOutlet.Location = New System.Drawing.Point(1137, 41)
		Me.frameDeadVolumeOutlet.Name = "frameDeadVolumeOutlet"
		Me.frameDeadVolumeOutlet.Padding = New System.Windows.Forms.Padding(0)
		Me.frameDeadVolumeOutlet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameDeadVolumeOutlet.Size = New System.Drawing.Size(153, 105)
		Me.frameDeadVolumeOutlet.TabIndex = 111
		Me.frameDeadVolumeOutlet.TabStop = false
		Me.frameDeadVolumeOutlet.Text = "Dead Volume outlet"
		'
		'cboInitialFluid_DeadVolumeOutlet
		'
		Me.cboInitialFluid_DeadVolumeOutlet.BackColor = System.Drawing.SystemColors.Window
		Me.cboInitialFluid_DeadVolumeOutlet.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboInitialFluid_DeadVolumeOutlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboInitialFluid_DeadVolumeOutlet.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboInitialFluid_DeadVolumeOutlet.Items.AddRange(New Object() {"ref fluid", "nonref fluid"})
		Me.cboInitialFluid_DeadVolumeOutlet.Location = New System.Drawing.Point(48, 74)
		Me.cboInitialFluid_DeadVolumeOutlet.Name = "cboInitialFluid_DeadVolumeOutlet"
		Me.cboInitialFluid_DeadVolumeOutlet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboInitialFluid_DeadVolumeOutlet.Size = New System.Drawing.Size(97, 21)
		Me.cboInitialFluid_DeadVolumeOutlet.TabIndex = 114
		'
		'txtOutlet_DeadVolume
		'
		Me.txtOutlet_DeadVolume.AcceptsReturn = true
		Me.txtOutlet_DeadVolume.BackColor = System.Drawing.SystemColors.Window
		Me.txtOutlet_DeadVolume.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOutlet_DeadVolume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.txtOutlet_DeadVolume.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOutlet_DeadVolume.Location = New System.Drawing.Point(16, 32)
		Me.txtOutlet_DeadVolume.MaxLength = 0
		Me.txtOutlet_DeadVolume.Name = "txtOutlet_DeadVolume"
		Me.txtOutlet_DeadVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOutlet_DeadVolume.Size = New System.Drawing.Size(58, 22)
		Me.txtOutlet_DeadVolume.TabIndex = 113
		Me.txtOutlet_DeadVolume.Text = "0"
		'
		'cboOutlet_DeadVolume_Unit
		'
		Me.cboOutlet_DeadVolume_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboOutlet_DeadVolume_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboOutlet_DeadVolume_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboOutlet_DeadVolume_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboOutlet_DeadVolume_Unit.Items.AddRange(New Object() {"cm3", "m3", "inch3", "foot3"})
		Me.cboOutlet_DeadVolume_Unit.Location = New System.Drawing.Point(80, 32)
		Me.cboOutlet_DeadVolume_Unit.Name = "cboOutlet_DeadVolume_Unit"
		Me.cboOutlet_DeadVolume_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboOutlet_DeadVolume_Unit.Size = New System.Drawing.Size(65, 21)
		Me.cboOutlet_DeadVolume_Unit.TabIndex = 112
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(12, 60)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(105, 17)
		Me.Label2.TabIndex = 116
		Me.Label2.Text = "initial fluid in outlet"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(12, 20)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(81, 17)
		Me.Label3.TabIndex = 115
		Me.Label3.Text = "dead volume"
		'
		'FramePorousPlate
		'
		Me.FramePorousPlate.BackColor = System.Drawing.SystemColors.Control
		Me.FramePorousPlate.Controls.Add(Me.CheckBoxEnterPcCurvesForEachPorousPlates)
		Me.FramePorousPlate.Controls.Add(Me.cboPorousPlate_Type)
		Me.FramePorousPlate.Controls.Add(Me._txtPorousPlate_L_1)
		Me.FramePorousPlate.Controls.Add(Me._txtPorousPlate_Perm_1)
		Me.FramePorousPlate.Controls.Add(Me._cboPorousPlate_Unit_1)
		Me.FramePorousPlate.Controls.Add(Me._cboPorousPlate_Unit_0)
		Me.FramePorousPlate.Controls.Add(Me._txtPorousPlate_L_0)
		Me.FramePorousPlate.Controls.Add(Me._txtPorousPlate_Perm_0)
		Me.FramePorousPlate.Controls.Add(Me._LblPorousPlate_3)
		Me.FramePorousPlate.Controls.Add(Me._lblPlate_1)
		Me.FramePorousPlate.Controls.Add(Me._lblPlate_0)
		Me.FramePorousPlate.Controls.Add(Me._LblPorousPlate_1)
		Me.FramePorousPlate.Controls.Add(Me._LblPorousPlate_0)
		Me.FramePorousPlate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePorousPlate.Location = New System.Drawing.Point(816, 537)
		Me.FramePorousPlate.Name = "FramePorousPlate"
		Me.FramePorousPlate.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePorousPlate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePorousPlate.Size = New System.Drawing.Size(311, 105)
		Me.FramePorousPlate.TabIndex = 76
		Me.FramePorousPlate.TabStop = false
		Me.FramePorousPlate.Text = "Porous plate"
		Me.FramePorousPlate.Visible = false
		'
		'CheckBoxEnterPcCurvesForEachPorousPlates
		'
		Me.CheckBoxEnterPcCurvesForEachPorousPlates.AutoSize = true
		Me.CheckBoxEnterPcCurvesForEachPorousPlates.Location = New System.Drawing.Point(115, 14)
		Me.CheckBoxEnterPcCurvesForEachPorousPlates.Name = "CheckBoxEnterPcCurvesForEachPorousPlates"
		Me.CheckBoxEnterPcCurvesForEachPorousPlates.Size = New System.Drawing.Size(183, 17)
		Me.CheckBoxEnterPcCurvesForEachPorousPlates.TabIndex = 89
		Me.CheckBoxEnterPcCurvesForEachPorousPlates.Text = "Enter Pc curves for porous plates"
		Me.CheckBoxEnterPcCurvesForEachPorousPlates.UseVisualStyleBackColor = true
		'
		'cboPorousPlate_Type
		'
		Me.cboPorousPlate_Type.BackColor = System.Drawing.SystemColors.Window
		Me.cboPorousPlate_Type.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPorousPlate_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPorousPlate_Type.Items.AddRange(New Object() {"no plates", "one plate", "two plates"})
		Me.cboPorousPlate_Type.Location = New System.Drawing.Point(3, 16)
		Me.cboPorousPlate_Type.Name = "cboPorousPlate_Type"
		Me.cboPorousPlate_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPorousPlate_Type.Size = New System.Drawing.Size(77, 21)
		Me.cboPorousPlate_Type.TabIndex = 77
		Me.cboPorousPlate_Type.Text = "cboPorousPlate_Type"
		'
		'_txtPorousPlate_L_1
		'
		Me._txtPorousPlate_L_1.AcceptsReturn = true
		Me._txtPorousPlate_L_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtPorousPlate_L_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPorousPlate_L_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPorousPlate_L_1.Location = New System.Drawing.Point(168, 51)
		Me._txtPorousPlate_L_1.MaxLength = 0
		Me._txtPorousPlate_L_1.Name = "_txtPorousPlate_L_1"
		Me._txtPorousPlate_L_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPorousPlate_L_1.Size = New System.Drawing.Size(57, 20)
		Me._txtPorousPlate_L_1.TabIndex = 83
		Me._txtPorousPlate_L_1.Text = "0.00"
		'
		'_txtPorousPlate_Perm_1
		'
		Me._txtPorousPlate_Perm_1.AcceptsReturn = true
		Me._txtPorousPlate_Perm_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtPorousPlate_Perm_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPorousPlate_Perm_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPorousPlate_Perm_1.Location = New System.Drawing.Point(168, 79)
		Me._txtPorousPlate_Perm_1.MaxLength = 0
		Me._txtPorousPlate_Perm_1.Name = "_txtPorousPlate_Perm_1"
		Me._txtPorousPlate_Perm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPorousPlate_Perm_1.Size = New System.Drawing.Size(57, 20)
		Me._txtPorousPlate_Perm_1.TabIndex = 87
		Me._txtPorousPlate_Perm_1.Text = "0.00"
		'
		'_cboPorousPlate_Unit_1
		'
		Me._cboPorousPlate_Unit_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboPorousPlate_Unit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboPorousPlate_Unit_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboPorousPlate_Unit_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboPorousPlate_Unit_1.Location = New System.Drawing.Point(232, 78)
		Me._cboPorousPlate_Unit_1.Name = "_cboPorousPlate_Unit_1"
		Me._cboPorousPlate_Unit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboPorousPlate_Unit_1.Size = New System.Drawing.Size(76, 21)
		Me._cboPorousPlate_Unit_1.TabIndex = 88
		'
		'_cboPorousPlate_Unit_0
		'
		Me._cboPorousPlate_Unit_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboPorousPlate_Unit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboPorousPlate_Unit_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboPorousPlate_Unit_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboPorousPlate_Unit_0.Location = New System.Drawing.Point(232, 50)
		Me._cboPorousPlate_Unit_0.Name = "_cboPorousPlate_Unit_0"
		Me._cboPorousPlate_Unit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboPorousPlate_Unit_0.Size = New System.Drawing.Size(76, 21)
		Me._cboPorousPlate_Unit_0.TabIndex = 84
		'
		'_txtPorousPlate_L_0
		'
		Me._txtPorousPlate_L_0.AcceptsReturn = true
		Me._txtPorousPlate_L_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtPorousPlate_L_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPorousPlate_L_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPorousPlate_L_0.Location = New System.Drawing.Point(104, 50)
		Me._txtPorousPlate_L_0.MaxLength = 0
		Me._txtPorousPlate_L_0.Name = "_txtPorousPlate_L_0"
		Me._txtPorousPlate_L_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPorousPlate_L_0.Size = New System.Drawing.Size(57, 20)
		Me._txtPorousPlate_L_0.TabIndex = 81
		Me._txtPorousPlate_L_0.Text = "0.00"
		'
		'_txtPorousPlate_Perm_0
		'
		Me._txtPorousPlate_Perm_0.AcceptsReturn = true
		Me._txtPorousPlate_Perm_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtPorousPlate_Perm_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPorousPlate_Perm_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPorousPlate_Perm_0.Location = New System.Drawing.Point(104, 79)
		Me._txtPorousPlate_Perm_0.MaxLength = 0
		Me._txtPorousPlate_Perm_0.Name = "_txtPorousPlate_Perm_0"
		Me._txtPorousPlate_Perm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPorousPlate_Perm_0.Size = New System.Drawing.Size(57, 20)
		Me._txtPorousPlate_Perm_0.TabIndex = 86
		Me._txtPorousPlate_Perm_0.Text = "0.00"
		'
		'_LblPorousPlate_3
		'
		Me._LblPorousPlate_3.BackColor = System.Drawing.Color.Transparent
		Me._LblPorousPlate_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._LblPorousPlate_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblPorousPlate_3.Location = New System.Drawing.Point(252, 34)
		Me._LblPorousPlate_3.Name = "_LblPorousPlate_3"
		Me._LblPorousPlate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblPorousPlate_3.Size = New System.Drawing.Size(27, 13)
		Me._LblPorousPlate_3.TabIndex = 80
		Me._LblPorousPlate_3.Text = "unit"
		'
		'_lblPlate_1
		'
		Me._lblPlate_1.BackColor = System.Drawing.Color.Transparent
		Me._lblPlate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPlate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPlate_1.Location = New System.Drawing.Point(176, 34)
		Me._lblPlate_1.Name = "_lblPlate_1"
		Me._lblPlate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPlate_1.Size = New System.Drawing.Size(48, 14)
		Me._lblPlate_1.TabIndex = 79
		Me._lblPlate_1.Text = "plate out"
		'
		'_lblPlate_0
		'
		Me._lblPlate_0.BackColor = System.Drawing.Color.Transparent
		Me._lblPlate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPlate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPlate_0.Location = New System.Drawing.Point(112, 34)
		Me._lblPlate_0.Name = "_lblPlate_0"
		Me._lblPlate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPlate_0.Size = New System.Drawing.Size(43, 13)
		Me._lblPlate_0.TabIndex = 78
		Me._lblPlate_0.Text = "plate in"
		'
		'_LblPorousPlate_1
		'
		Me._LblPorousPlate_1.AutoSize = true
		Me._LblPorousPlate_1.BackColor = System.Drawing.Color.Transparent
		Me._LblPorousPlate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LblPorousPlate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblPorousPlate_1.Location = New System.Drawing.Point(38, 80)
		Me._LblPorousPlate_1.Name = "_LblPorousPlate_1"
		Me._LblPorousPlate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblPorousPlate_1.Size = New System.Drawing.Size(62, 13)
		Me._LblPorousPlate_1.TabIndex = 85
		Me._LblPorousPlate_1.Text = "permeability"
		Me._LblPorousPlate_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_LblPorousPlate_0
		'
		Me._LblPorousPlate_0.AutoSize = true
		Me._LblPorousPlate_0.BackColor = System.Drawing.Color.Transparent
		Me._LblPorousPlate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LblPorousPlate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblPorousPlate_0.Location = New System.Drawing.Point(42, 52)
		Me._LblPorousPlate_0.Name = "_LblPorousPlate_0"
		Me._LblPorousPlate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblPorousPlate_0.Size = New System.Drawing.Size(36, 13)
		Me._LblPorousPlate_0.TabIndex = 82
		Me._LblPorousPlate_0.Text = "length"
		Me._LblPorousPlate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frameCentri
		'
		Me.frameCentri.BackColor = System.Drawing.SystemColors.Control
		Me.frameCentri.Controls.Add(Me.cmdCalculate_b)
		Me.frameCentri.Controls.Add(Me.txtCentri_b)
		Me.frameCentri.Controls.Add(Me.txtCentriExternalPressure)
		Me.frameCentri.Controls.Add(Me.cbocentriExternalPressure_U)
		Me.frameCentri.Controls.Add(Me.txtCentri_Plaque)
		Me.frameCentri.Controls.Add(Me.txtCentri_FreeLevel)
		Me.frameCentri.Controls.Add(Me.frameRminRmax)
		Me.frameCentri.Controls.Add(Me.cboLength_Unit)
		Me.frameCentri.Controls.Add(Me._lblCentri_5)
		Me.frameCentri.Controls.Add(Me._lblCentri_3)
		Me.frameCentri.Controls.Add(Me._lblCentri_1)
		Me.frameCentri.Controls.Add(Me._lblCentri_2)
		Me.frameCentri.Controls.Add(Me._lblCentri_0)
		Me.frameCentri.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameCentri.Location = New System.Drawing.Point(616, 384)
		Me.frameCentri.Name = "frameCentri"
		Me.frameCentri.Padding = New System.Windows.Forms.Padding(0)
		Me.frameCentri.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameCentri.Size = New System.Drawing.Size(153, 278)
		Me.frameCentri.TabIndex = 48
		Me.frameCentri.TabStop = false
		Me.frameCentri.Text = "Centrifugation"
		Me.frameCentri.Visible = false
		'
		'cmdCalculate_b
		'
		Me.cmdCalculate_b.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalculate_b.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate_b.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate_b.Location = New System.Drawing.Point(8, 243)
		Me.cmdCalculate_b.Name = "cmdCalculate_b"
		Me.cmdCalculate_b.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate_b.Size = New System.Drawing.Size(69, 25)
		Me.cmdCalculate_b.TabIndex = 64
		Me.cmdCalculate_b.Text = "calculate b"
		Me.cmdCalculate_b.UseVisualStyleBackColor = false
		'
		'txtCentri_b
		'
		Me.txtCentri_b.AcceptsReturn = true
		Me.txtCentri_b.BackColor = System.Drawing.SystemColors.Window
		Me.txtCentri_b.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCentri_b.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCentri_b.Location = New System.Drawing.Point(80, 246)
		Me.txtCentri_b.MaxLength = 0
		Me.txtCentri_b.Name = "txtCentri_b"
		Me.txtCentri_b.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCentri_b.Size = New System.Drawing.Size(57, 20)
		Me.txtCentri_b.TabIndex = 65
		Me.txtCentri_b.Text = "0"
		'
		'txtCentriExternalPressure
		'
		Me.txtCentriExternalPressure.AcceptsReturn = true
		Me.txtCentriExternalPressure.BackColor = System.Drawing.SystemColors.Window
		Me.txtCentriExternalPressure.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCentriExternalPressure.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCentriExternalPressure.Location = New System.Drawing.Point(8, 195)
		Me.txtCentriExternalPressure.MaxLength = 0
		Me.txtCentriExternalPressure.Name = "txtCentriExternalPressure"
		Me.txtCentriExternalPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCentriExternalPressure.Size = New System.Drawing.Size(57, 20)
		Me.txtCentriExternalPressure.TabIndex = 61
		Me.txtCentriExternalPressure.Text = "0"
		'
		'cbocentriExternalPressure_U
		'
		Me.cbocentriExternalPressure_U.BackColor = System.Drawing.SystemColors.Window
		Me.cbocentriExternalPressure_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbocentriExternalPressure_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbocentriExternalPressure_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbocentriExternalPressure_U.Location = New System.Drawing.Point(76, 194)
		Me.cbocentriExternalPressure_U.Name = "cbocentriExternalPressure_U"
		Me.cbocentriExternalPressure_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbocentriExternalPressure_U.Size = New System.Drawing.Size(65, 21)
		Me.cbocentriExternalPressure_U.TabIndex = 62
		'
		'txtCentri_Plaque
		'
		Me.txtCentri_Plaque.AcceptsReturn = true
		Me.txtCentri_Plaque.BackColor = System.Drawing.SystemColors.Window
		Me.txtCentri_Plaque.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCentri_Plaque.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCentri_Plaque.Location = New System.Drawing.Point(88, 123)
		Me.txtCentri_Plaque.MaxLength = 0
		Me.txtCentri_Plaque.Name = "txtCentri_Plaque"
		Me.txtCentri_Plaque.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCentri_Plaque.Size = New System.Drawing.Size(57, 20)
		Me.txtCentri_Plaque.TabIndex = 57
		Me.txtCentri_Plaque.Text = "0"
		'
		'txtCentri_FreeLevel
		'
		Me.txtCentri_FreeLevel.AcceptsReturn = true
		Me.txtCentri_FreeLevel.BackColor = System.Drawing.SystemColors.Window
		Me.txtCentri_FreeLevel.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCentri_FreeLevel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCentri_FreeLevel.Location = New System.Drawing.Point(88, 150)
		Me.txtCentri_FreeLevel.MaxLength = 0
		Me.txtCentri_FreeLevel.Name = "txtCentri_FreeLevel"
		Me.txtCentri_FreeLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCentri_FreeLevel.Size = New System.Drawing.Size(57, 20)
		Me.txtCentri_FreeLevel.TabIndex = 59
		Me.txtCentri_FreeLevel.Text = "0"
		'
		'frameRminRmax
		'
		Me.frameRminRmax.BackColor = System.Drawing.SystemColors.Control
		Me.frameRminRmax.Controls.Add(Me._optionR_InputRadius_2)
		Me.frameRminRmax.Controls.Add(Me._txtCentri_InputRadius_2)
		Me.frameRminRmax.Controls.Add(Me._txtCentri_InputRadius_1)
		Me.frameRminRmax.Controls.Add(Me._txtCentri_InputRadius_0)
		Me.frameRminRmax.Controls.Add(Me._optionR_InputRadius_0)
		Me.frameRminRmax.Controls.Add(Me._optionR_InputRadius_1)
		Me.frameRminRmax.Cursor = System.Windows.Forms.Cursors.Default
		Me.frameRminRmax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameRminRmax.Location = New System.Drawing.Point(8, 52)
		Me.frameRminRmax.Name = "frameRminRmax"
		Me.frameRminRmax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameRminRmax.Size = New System.Drawing.Size(137, 63)
		Me.frameRminRmax.TabIndex = 51
		'
		'_optionR_InputRadius_2
		'
		Me._optionR_InputRadius_2.BackColor = System.Drawing.SystemColors.Control
		Me._optionR_InputRadius_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionR_InputRadius_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionR_InputRadius_2.Location = New System.Drawing.Point(8, 47)
		Me._optionR_InputRadius_2.Name = "_optionR_InputRadius_2"
		Me._optionR_InputRadius_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionR_InputRadius_2.Size = New System.Drawing.Size(65, 16)
		Me._optionR_InputRadius_2.TabIndex = 98
		Me._optionR_InputRadius_2.TabStop = true
		Me._optionR_InputRadius_2.Text = "<R>"
		Me._optionR_InputRadius_2.UseVisualStyleBackColor = false
		'
		'_txtCentri_InputRadius_2
		'
		Me._txtCentri_InputRadius_2.AcceptsReturn = true
		Me._txtCentri_InputRadius_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtCentri_InputRadius_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCentri_InputRadius_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtCentri_InputRadius_2.Location = New System.Drawing.Point(80, 42)
		Me._txtCentri_InputRadius_2.MaxLength = 0
		Me._txtCentri_InputRadius_2.Name = "_txtCentri_InputRadius_2"
		Me._txtCentri_InputRadius_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCentri_InputRadius_2.Size = New System.Drawing.Size(57, 20)
		Me._txtCentri_InputRadius_2.TabIndex = 97
		Me._txtCentri_InputRadius_2.Text = "0"
		'
		'_txtCentri_InputRadius_1
		'
		Me._txtCentri_InputRadius_1.AcceptsReturn = true
		Me._txtCentri_InputRadius_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtCentri_InputRadius_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCentri_InputRadius_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtCentri_InputRadius_1.Location = New System.Drawing.Point(80, 21)
		Me._txtCentri_InputRadius_1.MaxLength = 0
		Me._txtCentri_InputRadius_1.Name = "_txtCentri_InputRadius_1"
		Me._txtCentri_InputRadius_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCentri_InputRadius_1.Size = New System.Drawing.Size(57, 20)
		Me._txtCentri_InputRadius_1.TabIndex = 55
		Me._txtCentri_InputRadius_1.Text = "0"
		'
		'_txtCentri_InputRadius_0
		'
		Me._txtCentri_InputRadius_0.AcceptsReturn = true
		Me._txtCentri_InputRadius_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtCentri_InputRadius_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCentri_InputRadius_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtCentri_InputRadius_0.Location = New System.Drawing.Point(80, 0)
		Me._txtCentri_InputRadius_0.MaxLength = 0
		Me._txtCentri_InputRadius_0.Name = "_txtCentri_InputRadius_0"
		Me._txtCentri_InputRadius_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCentri_InputRadius_0.Size = New System.Drawing.Size(57, 20)
		Me._txtCentri_InputRadius_0.TabIndex = 53
		Me._txtCentri_InputRadius_0.Text = "0"
		'
		'_optionR_InputRadius_0
		'
		Me._optionR_InputRadius_0.BackColor = System.Drawing.SystemColors.Control
		Me._optionR_InputRadius_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionR_InputRadius_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionR_InputRadius_0.Location = New System.Drawing.Point(8, 3)
		Me._optionR_InputRadius_0.Name = "_optionR_InputRadius_0"
		Me._optionR_InputRadius_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionR_InputRadius_0.Size = New System.Drawing.Size(65, 17)
		Me._optionR_InputRadius_0.TabIndex = 52
		Me._optionR_InputRadius_0.TabStop = true
		Me._optionR_InputRadius_0.Text = "R min"
		Me._optionR_InputRadius_0.UseVisualStyleBackColor = false
		'
		'_optionR_InputRadius_1
		'
		Me._optionR_InputRadius_1.BackColor = System.Drawing.SystemColors.Control
		Me._optionR_InputRadius_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionR_InputRadius_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionR_InputRadius_1.Location = New System.Drawing.Point(8, 24)
		Me._optionR_InputRadius_1.Name = "_optionR_InputRadius_1"
		Me._optionR_InputRadius_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionR_InputRadius_1.Size = New System.Drawing.Size(65, 17)
		Me._optionR_InputRadius_1.TabIndex = 54
		Me._optionR_InputRadius_1.TabStop = true
		Me._optionR_InputRadius_1.Text = "R max"
		Me._optionR_InputRadius_1.UseVisualStyleBackColor = false
		'
		'cboLength_Unit
		'
		Me.cboLength_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboLength_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboLength_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboLength_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboLength_Unit.Location = New System.Drawing.Point(88, 22)
		Me.cboLength_Unit.Name = "cboLength_Unit"
		Me.cboLength_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboLength_Unit.Size = New System.Drawing.Size(57, 21)
		Me.cboLength_Unit.TabIndex = 50
		'
		'_lblCentri_5
		'
		Me._lblCentri_5.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_5.Location = New System.Drawing.Point(20, 224)
		Me._lblCentri_5.Name = "_lblCentri_5"
		Me._lblCentri_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_5.Size = New System.Drawing.Size(113, 13)
		Me._lblCentri_5.TabIndex = 63
		Me._lblCentri_5.Text = "geometrical parameter b"
		'
		'_lblCentri_3
		'
		Me._lblCentri_3.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_3.Location = New System.Drawing.Point(12, 178)
		Me._lblCentri_3.Name = "_lblCentri_3"
		Me._lblCentri_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_3.Size = New System.Drawing.Size(128, 16)
		Me._lblCentri_3.TabIndex = 60
		Me._lblCentri_3.Text = "pressure on liquid surface"
		'
		'_lblCentri_1
		'
		Me._lblCentri_1.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_1.Location = New System.Drawing.Point(8, 126)
		Me._lblCentri_1.Name = "_lblCentri_1"
		Me._lblCentri_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_1.Size = New System.Drawing.Size(77, 13)
		Me._lblCentri_1.TabIndex = 56
		Me._lblCentri_1.Text = "porous plate  e"
		'
		'_lblCentri_2
		'
		Me._lblCentri_2.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_2.Location = New System.Drawing.Point(8, 146)
		Me._lblCentri_2.Name = "_lblCentri_2"
		Me._lblCentri_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_2.Size = New System.Drawing.Size(88, 29)
		Me._lblCentri_2.TabIndex = 58
		Me._lblCentri_2.Text = "R liquid surface (optional)"
		'
		'_lblCentri_0
		'
		Me._lblCentri_0.BackColor = System.Drawing.Color.Transparent
		Me._lblCentri_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCentri_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCentri_0.Location = New System.Drawing.Point(16, 24)
		Me._lblCentri_0.Name = "_lblCentri_0"
		Me._lblCentri_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCentri_0.Size = New System.Drawing.Size(56, 13)
		Me._lblCentri_0.TabIndex = 49
		Me._lblCentri_0.Text = "length unit"
		'
		'frameSaturation
		'
		Me.frameSaturation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
		Me.frameSaturation.Controls.Add(Me._optionSatInit_0)
		Me.frameSaturation.Controls.Add(Me._optionSatInit_2)
		Me.frameSaturation.Controls.Add(Me._optionSatInit_1)
		Me.frameSaturation.Controls.Add(Me.txtSatInit)
		Me.frameSaturation.Controls.Add(Me.cbo_SatInit_U)
		Me.frameSaturation.Controls.Add(Me._lblSatInit_Fluid_0)
		Me.frameSaturation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameSaturation.Location = New System.Drawing.Point(168, 224)
		Me.frameSaturation.Name = "frameSaturation"
		Me.frameSaturation.Padding = New System.Windows.Forms.Padding(0)
		Me.frameSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameSaturation.Size = New System.Drawing.Size(153, 117)
		Me.frameSaturation.TabIndex = 36
		Me.frameSaturation.TabStop = false
		Me.frameSaturation.Text = "Initial saturation"
		'
		'_optionSatInit_0
		'
		Me._optionSatInit_0.BackColor = System.Drawing.SystemColors.Control
		Me._optionSatInit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionSatInit_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionSatInit_0.Location = New System.Drawing.Point(10, 32)
		Me._optionSatInit_0.Name = "_optionSatInit_0"
		Me._optionSatInit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionSatInit_0.Size = New System.Drawing.Size(63, 17)
		Me._optionSatInit_0.TabIndex = 105
		Me._optionSatInit_0.TabStop = true
		Me._optionSatInit_0.Tag = "uniform"
		Me._optionSatInit_0.Text = "uniform"
		Me._optionSatInit_0.UseVisualStyleBackColor = false
		'
		'_optionSatInit_2
		'
		Me._optionSatInit_2.BackColor = System.Drawing.SystemColors.Control
		Me._optionSatInit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionSatInit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionSatInit_2.Location = New System.Drawing.Point(10, 96)
		Me._optionSatInit_2.Name = "_optionSatInit_2"
		Me._optionSatInit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionSatInit_2.Size = New System.Drawing.Size(123, 17)
		Me._optionSatInit_2.TabIndex = 104
		Me._optionSatInit_2.TabStop = true
		Me._optionSatInit_2.Tag = "imbibition"
		Me._optionSatInit_2.Text = "imbibition profile"
		Me._optionSatInit_2.UseVisualStyleBackColor = false
		'
		'_optionSatInit_1
		'
		Me._optionSatInit_1.BackColor = System.Drawing.SystemColors.Control
		Me._optionSatInit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionSatInit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionSatInit_1.Location = New System.Drawing.Point(10, 76)
		Me._optionSatInit_1.Name = "_optionSatInit_1"
		Me._optionSatInit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionSatInit_1.Size = New System.Drawing.Size(123, 17)
		Me._optionSatInit_1.TabIndex = 103
		Me._optionSatInit_1.TabStop = true
		Me._optionSatInit_1.Tag = "drainage"
		Me._optionSatInit_1.Text = "drainage profile"
		Me._optionSatInit_1.UseVisualStyleBackColor = false
		'
		'txtSatInit
		'
		Me.txtSatInit.AcceptsReturn = true
		Me.txtSatInit.BackColor = System.Drawing.SystemColors.Window
		Me.txtSatInit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSatInit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSatInit.Location = New System.Drawing.Point(28, 51)
		Me.txtSatInit.MaxLength = 0
		Me.txtSatInit.Name = "txtSatInit"
		Me.txtSatInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSatInit.Size = New System.Drawing.Size(51, 20)
		Me.txtSatInit.TabIndex = 38
		Me.txtSatInit.Text = "0.00e+0"
		'
		'cbo_SatInit_U
		'
		Me.cbo_SatInit_U.BackColor = System.Drawing.SystemColors.Window
		Me.cbo_SatInit_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbo_SatInit_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo_SatInit_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbo_SatInit_U.Location = New System.Drawing.Point(82, 50)
		Me.cbo_SatInit_U.Name = "cbo_SatInit_U"
		Me.cbo_SatInit_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbo_SatInit_U.Size = New System.Drawing.Size(53, 21)
		Me.cbo_SatInit_U.TabIndex = 39
		'
		'_lblSatInit_Fluid_0
		'
		Me._lblSatInit_Fluid_0.BackColor = System.Drawing.Color.Transparent
		Me._lblSatInit_Fluid_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSatInit_Fluid_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblSatInit_Fluid_0.Location = New System.Drawing.Point(12, 18)
		Me._lblSatInit_Fluid_0.Name = "_lblSatInit_Fluid_0"
		Me._lblSatInit_Fluid_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSatInit_Fluid_0.Size = New System.Drawing.Size(129, 13)
		Me._lblSatInit_Fluid_0.TabIndex = 37
		Me._lblSatInit_Fluid_0.Text = "Fluid name saturation"
		Me._lblSatInit_Fluid_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frameResistances
		'
		Me.frameResistances.BackColor = System.Drawing.SystemColors.Control
		Me.frameResistances.Controls.Add(Me.txtR_in)
		Me.frameResistances.Controls.Add(Me.txtR_Out)
		Me.frameResistances.Controls.Add(Me._lblResitance_2)
		Me.frameResistances.Controls.Add(Me._lblResitance_1)
		Me.frameResistances.Controls.Add(Me._lblResitance_0)
		Me.frameResistances.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameResistances.Location = New System.Drawing.Point(168, 398)
		Me.frameResistances.Name = "frameResistances"
		Me.frameResistances.Padding = New System.Windows.Forms.Padding(0)
		Me.frameResistances.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameResistances.Size = New System.Drawing.Size(153, 91)
		Me.frameResistances.TabIndex = 70
		Me.frameResistances.TabStop = false
		Me.frameResistances.Text = "Flow resistances "
		'
		'txtR_in
		'
		Me.txtR_in.AcceptsReturn = true
		Me.txtR_in.BackColor = System.Drawing.SystemColors.Window
		Me.txtR_in.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtR_in.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtR_in.Location = New System.Drawing.Point(72, 36)
		Me.txtR_in.MaxLength = 0
		Me.txtR_in.Name = "txtR_in"
		Me.txtR_in.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtR_in.Size = New System.Drawing.Size(73, 20)
		Me.txtR_in.TabIndex = 73
		Me.txtR_in.Text = "0"
		'
		'txtR_Out
		'
		Me.txtR_Out.AcceptsReturn = true
		Me.txtR_Out.BackColor = System.Drawing.SystemColors.Window
		Me.txtR_Out.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtR_Out.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtR_Out.Location = New System.Drawing.Point(72, 60)
		Me.txtR_Out.MaxLength = 0
		Me.txtR_Out.Name = "txtR_Out"
		Me.txtR_Out.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtR_Out.Size = New System.Drawing.Size(73, 20)
		Me.txtR_Out.TabIndex = 75
		Me.txtR_Out.Text = "0"
		'
		'_lblResitance_2
		'
		Me._lblResitance_2.BackColor = System.Drawing.Color.Transparent
		Me._lblResitance_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblResitance_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblResitance_2.Location = New System.Drawing.Point(16, 60)
		Me._lblResitance_2.Name = "_lblResitance_2"
		Me._lblResitance_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblResitance_2.Size = New System.Drawing.Size(41, 19)
		Me._lblResitance_2.TabIndex = 74
		Me._lblResitance_2.Text = "outlet"
		'
		'_lblResitance_1
		'
		Me._lblResitance_1.BackColor = System.Drawing.Color.Transparent
		Me._lblResitance_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblResitance_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblResitance_1.Location = New System.Drawing.Point(24, 36)
		Me._lblResitance_1.Name = "_lblResitance_1"
		Me._lblResitance_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblResitance_1.Size = New System.Drawing.Size(41, 13)
		Me._lblResitance_1.TabIndex = 72
		Me._lblResitance_1.Text = "Inlet"
		'
		'_lblResitance_0
		'
		Me._lblResitance_0.BackColor = System.Drawing.Color.Transparent
		Me._lblResitance_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblResitance_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblResitance_0.Location = New System.Drawing.Point(8, 20)
		Me._lblResitance_0.Name = "_lblResitance_0"
		Me._lblResitance_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblResitance_0.Size = New System.Drawing.Size(137, 17)
		Me._lblResitance_0.TabIndex = 71
		Me._lblResitance_0.Text = "R=DP/muQ=L/AK  (in m-3)"
		'
		'frameGravity
		'
		Me.frameGravity.BackColor = System.Drawing.SystemColors.Control
		Me.frameGravity.Controls.Add(Me.FrameAngle)
		Me.frameGravity.Controls.Add(Me.optionHorizontal)
		Me.frameGravity.Controls.Add(Me.optionTop)
		Me.frameGravity.Controls.Add(Me.optionBottom)
		Me.frameGravity.Controls.Add(Me._lblGravity_0)
		Me.frameGravity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameGravity.Location = New System.Drawing.Point(324, 164)
		Me.frameGravity.Name = "frameGravity"
		Me.frameGravity.Padding = New System.Windows.Forms.Padding(0)
		Me.frameGravity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameGravity.Size = New System.Drawing.Size(153, 117)
		Me.frameGravity.TabIndex = 16
		Me.frameGravity.TabStop = false
		Me.frameGravity.Text = "Gravity"
		'
		'FrameAngle
		'
		Me.FrameAngle.BackColor = System.Drawing.SystemColors.Control
		Me.FrameAngle.Controls.Add(Me.txtAngle)
		Me.FrameAngle.Controls.Add(Me._lblGravity_1)
		Me.FrameAngle.Controls.Add(Me._lblGravity_2)
		Me.FrameAngle.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameAngle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameAngle.Location = New System.Drawing.Point(4, 72)
		Me.FrameAngle.Name = "FrameAngle"
		Me.FrameAngle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameAngle.Size = New System.Drawing.Size(145, 39)
		Me.FrameAngle.TabIndex = 21
		Me.FrameAngle.Visible = false
		'
		'txtAngle
		'
		Me.txtAngle.AcceptsReturn = true
		Me.txtAngle.BackColor = System.Drawing.SystemColors.Window
		Me.txtAngle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAngle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAngle.Location = New System.Drawing.Point(88, 19)
		Me.txtAngle.MaxLength = 0
		Me.txtAngle.Name = "txtAngle"
		Me.txtAngle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAngle.Size = New System.Drawing.Size(49, 20)
		Me.txtAngle.TabIndex = 22
		Me.txtAngle.Text = "90"
		'
		'_lblGravity_1
		'
		Me._lblGravity_1.BackColor = System.Drawing.Color.Transparent
		Me._lblGravity_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGravity_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblGravity_1.Location = New System.Drawing.Point(8, 21)
		Me._lblGravity_1.Name = "_lblGravity_1"
		Me._lblGravity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGravity_1.Size = New System.Drawing.Size(81, 17)
		Me._lblGravity_1.TabIndex = 23
		Me._lblGravity_1.Text = "angle (degree)"
		'
		'_lblGravity_2
		'
		Me._lblGravity_2.BackColor = System.Drawing.Color.Transparent
		Me._lblGravity_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGravity_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblGravity_2.Location = New System.Drawing.Point(8, 4)
		Me._lblGravity_2.Name = "_lblGravity_2"
		Me._lblGravity_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGravity_2.Size = New System.Drawing.Size(137, 17)
		Me._lblGravity_2.TabIndex = 24
		Me._lblGravity_2.Text = "0<angle<90  default = 90"
		'
		'optionHorizontal
		'
		Me.optionHorizontal.BackColor = System.Drawing.SystemColors.Control
		Me.optionHorizontal.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionHorizontal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionHorizontal.Location = New System.Drawing.Point(16, 24)
		Me.optionHorizontal.Name = "optionHorizontal"
		Me.optionHorizontal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionHorizontal.Size = New System.Drawing.Size(133, 16)
		Me.optionHorizontal.TabIndex = 17
		Me.optionHorizontal.TabStop = true
		Me.optionHorizontal.Text = "Horizontal (theta =0°)"
		Me.optionHorizontal.UseVisualStyleBackColor = false
		'
		'optionTop
		'
		Me.optionTop.BackColor = System.Drawing.SystemColors.Control
		Me.optionTop.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionTop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionTop.Location = New System.Drawing.Point(8, 56)
		Me.optionTop.Name = "optionTop"
		Me.optionTop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionTop.Size = New System.Drawing.Size(53, 17)
		Me.optionTop.TabIndex = 19
		Me.optionTop.TabStop = true
		Me.optionTop.Text = "top"
		Me.optionTop.UseVisualStyleBackColor = false
		'
		'optionBottom
		'
		Me.optionBottom.BackColor = System.Drawing.SystemColors.Control
		Me.optionBottom.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionBottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionBottom.Location = New System.Drawing.Point(80, 56)
		Me.optionBottom.Name = "optionBottom"
		Me.optionBottom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionBottom.Size = New System.Drawing.Size(57, 17)
		Me.optionBottom.TabIndex = 20
		Me.optionBottom.TabStop = true
		Me.optionBottom.Text = "bottom"
		Me.optionBottom.UseVisualStyleBackColor = false
		'
		'_lblGravity_0
		'
		Me._lblGravity_0.BackColor = System.Drawing.Color.Transparent
		Me._lblGravity_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblGravity_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblGravity_0.Location = New System.Drawing.Point(48, 40)
		Me._lblGravity_0.Name = "_lblGravity_0"
		Me._lblGravity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblGravity_0.Size = New System.Drawing.Size(49, 17)
		Me._lblGravity_0.TabIndex = 18
		Me._lblGravity_0.Text = "inlet"
		'
		'FramePatm
		'
		Me.FramePatm.BackColor = System.Drawing.SystemColors.Control
		Me.FramePatm.Controls.Add(Me.lblAbsoluteValue)
		Me.FramePatm.Controls.Add(Me.txtPatm)
		Me.FramePatm.Controls.Add(Me.cboPatm_U)
		Me.FramePatm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePatm.Location = New System.Drawing.Point(168, 164)
		Me.FramePatm.Name = "FramePatm"
		Me.FramePatm.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePatm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePatm.Size = New System.Drawing.Size(153, 57)
		Me.FramePatm.TabIndex = 12
		Me.FramePatm.TabStop = false
		Me.FramePatm.Text = "P atmospheric"
		'
		'lblAbsoluteValue
		'
		Me.lblAbsoluteValue.AutoSize = true
		Me.lblAbsoluteValue.Location = New System.Drawing.Point(7, 12)
		Me.lblAbsoluteValue.Name = "lblAbsoluteValue"
		Me.lblAbsoluteValue.Size = New System.Drawing.Size(76, 13)
		Me.lblAbsoluteValue.TabIndex = 15
		Me.lblAbsoluteValue.Text = "absolute value"
		'
		'txtPatm
		'
		Me.txtPatm.AcceptsReturn = true
		Me.txtPatm.BackColor = System.Drawing.SystemColors.Window
		Me.txtPatm.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPatm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPatm.Location = New System.Drawing.Point(8, 29)
		Me.txtPatm.MaxLength = 0
		Me.txtPatm.Name = "txtPatm"
		Me.txtPatm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPatm.Size = New System.Drawing.Size(57, 20)
		Me.txtPatm.TabIndex = 13
		Me.txtPatm.Text = "0"
		'
		'cboPatm_U
		'
		Me.cboPatm_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboPatm_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPatm_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPatm_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPatm_U.Location = New System.Drawing.Point(72, 29)
		Me.cboPatm_U.Name = "cboPatm_U"
		Me.cboPatm_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPatm_U.Size = New System.Drawing.Size(73, 21)
		Me.cboPatm_U.TabIndex = 14
		'
		'FrameSatImmobile
		'
		Me.FrameSatImmobile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
		Me.FrameSatImmobile.Controls.Add(Me.cboSatImmobile_U)
		Me.FrameSatImmobile.Controls.Add(Me.txtSatImmobile)
		Me.FrameSatImmobile.Controls.Add(Me.lblThirdPhase)
		Me.FrameSatImmobile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameSatImmobile.Location = New System.Drawing.Point(168, 346)
		Me.FrameSatImmobile.Name = "FrameSatImmobile"
		Me.FrameSatImmobile.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameSatImmobile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameSatImmobile.Size = New System.Drawing.Size(153, 47)
		Me.FrameSatImmobile.TabIndex = 44
		Me.FrameSatImmobile.TabStop = false
		Me.FrameSatImmobile.Text = "Immobile 3rd phase"
		'
		'cboSatImmobile_U
		'
		Me.cboSatImmobile_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboSatImmobile_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSatImmobile_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSatImmobile_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSatImmobile_U.Items.AddRange(New Object() {"0.00"})
		Me.cboSatImmobile_U.Location = New System.Drawing.Point(96, 18)
		Me.cboSatImmobile_U.Name = "cboSatImmobile_U"
		Me.cboSatImmobile_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSatImmobile_U.Size = New System.Drawing.Size(53, 21)
		Me.cboSatImmobile_U.TabIndex = 47
		'
		'txtSatImmobile
		'
		Me.txtSatImmobile.AcceptsReturn = true
		Me.txtSatImmobile.BackColor = System.Drawing.SystemColors.Window
		Me.txtSatImmobile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSatImmobile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSatImmobile.Location = New System.Drawing.Point(54, 19)
		Me.txtSatImmobile.MaxLength = 0
		Me.txtSatImmobile.Name = "txtSatImmobile"
		Me.txtSatImmobile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSatImmobile.Size = New System.Drawing.Size(39, 20)
		Me.txtSatImmobile.TabIndex = 46
		Me.txtSatImmobile.Text = "0.000"
		'
		'lblThirdPhase
		'
		Me.lblThirdPhase.BackColor = System.Drawing.Color.Transparent
		Me.lblThirdPhase.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblThirdPhase.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblThirdPhase.Location = New System.Drawing.Point(2, 22)
		Me.lblThirdPhase.Name = "lblThirdPhase"
		Me.lblThirdPhase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblThirdPhase.Size = New System.Drawing.Size(53, 14)
		Me.lblThirdPhase.TabIndex = 45
		Me.lblThirdPhase.Text = "saturation"
		'
		'frameInjection_NonRef
		'
		Me.frameInjection_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.frameInjection_NonRef.Controls.Add(Me.optionInjection_NonRef_P)
		Me.frameInjection_NonRef.Controls.Add(Me.optionInjection_NonRef_Q)
		Me.frameInjection_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameInjection_NonRef.Location = New System.Drawing.Point(8, 332)
		Me.frameInjection_NonRef.Name = "frameInjection_NonRef"
		Me.frameInjection_NonRef.Padding = New System.Windows.Forms.Padding(0)
		Me.frameInjection_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameInjection_NonRef.Size = New System.Drawing.Size(153, 55)
		Me.frameInjection_NonRef.TabIndex = 41
		Me.frameInjection_NonRef.TabStop = false
		Me.frameInjection_NonRef.Text = "Injection Nonref"
		'
		'optionInjection_NonRef_P
		'
		Me.optionInjection_NonRef_P.BackColor = System.Drawing.SystemColors.Control
		Me.optionInjection_NonRef_P.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionInjection_NonRef_P.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionInjection_NonRef_P.Location = New System.Drawing.Point(8, 34)
		Me.optionInjection_NonRef_P.Name = "optionInjection_NonRef_P"
		Me.optionInjection_NonRef_P.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionInjection_NonRef_P.Size = New System.Drawing.Size(121, 17)
		Me.optionInjection_NonRef_P.TabIndex = 43
		Me.optionInjection_NonRef_P.TabStop = true
		Me.optionInjection_NonRef_P.Text = "imposed pressure"
		Me.optionInjection_NonRef_P.UseVisualStyleBackColor = false
		'
		'optionInjection_NonRef_Q
		'
		Me.optionInjection_NonRef_Q.BackColor = System.Drawing.SystemColors.Control
		Me.optionInjection_NonRef_Q.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionInjection_NonRef_Q.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionInjection_NonRef_Q.Location = New System.Drawing.Point(8, 18)
		Me.optionInjection_NonRef_Q.Name = "optionInjection_NonRef_Q"
		Me.optionInjection_NonRef_Q.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionInjection_NonRef_Q.Size = New System.Drawing.Size(137, 17)
		Me.optionInjection_NonRef_Q.TabIndex = 42
		Me.optionInjection_NonRef_Q.TabStop = true
		Me.optionInjection_NonRef_Q.Text = "imposed flow rate (or 0)"
		Me.optionInjection_NonRef_Q.UseVisualStyleBackColor = false
		'
		'frameInjection_Ref
		'
		Me.frameInjection_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.frameInjection_Ref.Controls.Add(Me.optionInjection_Ref_Q)
		Me.frameInjection_Ref.Controls.Add(Me.optionInjection_Ref_P)
		Me.frameInjection_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameInjection_Ref.Location = New System.Drawing.Point(8, 274)
		Me.frameInjection_Ref.Name = "frameInjection_Ref"
		Me.frameInjection_Ref.Padding = New System.Windows.Forms.Padding(0)
		Me.frameInjection_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameInjection_Ref.Size = New System.Drawing.Size(153, 55)
		Me.frameInjection_Ref.TabIndex = 33
		Me.frameInjection_Ref.TabStop = false
		Me.frameInjection_Ref.Text = "Injection refFluid"
		'
		'optionInjection_Ref_Q
		'
		Me.optionInjection_Ref_Q.BackColor = System.Drawing.SystemColors.Control
		Me.optionInjection_Ref_Q.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionInjection_Ref_Q.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionInjection_Ref_Q.Location = New System.Drawing.Point(8, 18)
		Me.optionInjection_Ref_Q.Name = "optionInjection_Ref_Q"
		Me.optionInjection_Ref_Q.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionInjection_Ref_Q.Size = New System.Drawing.Size(137, 17)
		Me.optionInjection_Ref_Q.TabIndex = 34
		Me.optionInjection_Ref_Q.TabStop = true
		Me.optionInjection_Ref_Q.Text = "imposed flow rate (or 0)"
		Me.optionInjection_Ref_Q.UseVisualStyleBackColor = false
		'
		'optionInjection_Ref_P
		'
		Me.optionInjection_Ref_P.BackColor = System.Drawing.SystemColors.Control
		Me.optionInjection_Ref_P.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionInjection_Ref_P.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionInjection_Ref_P.Location = New System.Drawing.Point(8, 34)
		Me.optionInjection_Ref_P.Name = "optionInjection_Ref_P"
		Me.optionInjection_Ref_P.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionInjection_Ref_P.Size = New System.Drawing.Size(121, 17)
		Me.optionInjection_Ref_P.TabIndex = 35
		Me.optionInjection_Ref_P.TabStop = true
		Me.optionInjection_Ref_P.Text = "imposed pressure"
		Me.optionInjection_Ref_P.UseVisualStyleBackColor = false
		'
		'frameCustom_Out
		'
		Me.frameCustom_Out.BackColor = System.Drawing.SystemColors.Control
		Me.frameCustom_Out.Controls.Add(Me.OptionOutlet_Hybrid)
		Me.frameCustom_Out.Controls.Add(Me.FrameOutletFeeFace)
		Me.frameCustom_Out.Controls.Add(Me.optionOutlet_PnQr)
		Me.frameCustom_Out.Controls.Add(Me.optionOutlet_QnPr)
		Me.frameCustom_Out.Controls.Add(Me.optionOutlet_Free)
		Me.frameCustom_Out.Controls.Add(Me.lblOutlet_PnQr)
		Me.frameCustom_Out.Controls.Add(Me.lblOutlet_QnPr)
		Me.frameCustom_Out.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameCustom_Out.Location = New System.Drawing.Point(8, 390)
		Me.frameCustom_Out.Name = "frameCustom_Out"
		Me.frameCustom_Out.Padding = New System.Windows.Forms.Padding(0)
		Me.frameCustom_Out.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameCustom_Out.Size = New System.Drawing.Size(153, 164)
		Me.frameCustom_Out.TabIndex = 66
		Me.frameCustom_Out.TabStop = false
		Me.frameCustom_Out.Text = "Outlet"
		Me.frameCustom_Out.Visible = false
		'
		'OptionOutlet_Hybrid
		'
		Me.OptionOutlet_Hybrid.BackColor = System.Drawing.SystemColors.Control
		Me.OptionOutlet_Hybrid.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionOutlet_Hybrid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionOutlet_Hybrid.Location = New System.Drawing.Point(8, 139)
		Me.OptionOutlet_Hybrid.Name = "OptionOutlet_Hybrid"
		Me.OptionOutlet_Hybrid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionOutlet_Hybrid.Size = New System.Drawing.Size(121, 18)
		Me.OptionOutlet_Hybrid.TabIndex = 109
		Me.OptionOutlet_Hybrid.TabStop = true
		Me.OptionOutlet_Hybrid.Text = "hybrid 2 pressures"
		Me.OptionOutlet_Hybrid.UseVisualStyleBackColor = false
		'
		'FrameOutletFeeFace
		'
		Me.FrameOutletFeeFace.BackColor = System.Drawing.SystemColors.Control
		Me.FrameOutletFeeFace.Controls.Add(Me.optionExit_NonRefFluid)
		Me.FrameOutletFeeFace.Controls.Add(Me.optionExit_RefFluid)
		Me.FrameOutletFeeFace.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameOutletFeeFace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameOutletFeeFace.Location = New System.Drawing.Point(24, 30)
		Me.FrameOutletFeeFace.Name = "FrameOutletFeeFace"
		Me.FrameOutletFeeFace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameOutletFeeFace.Size = New System.Drawing.Size(97, 36)
		Me.FrameOutletFeeFace.TabIndex = 108
		'
		'optionExit_NonRefFluid
		'
		Me.optionExit_NonRefFluid.BackColor = System.Drawing.SystemColors.Control
		Me.optionExit_NonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionExit_NonRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionExit_NonRefFluid.Location = New System.Drawing.Point(2, 2)
		Me.optionExit_NonRefFluid.Name = "optionExit_NonRefFluid"
		Me.optionExit_NonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionExit_NonRefFluid.Size = New System.Drawing.Size(86, 18)
		Me.optionExit_NonRefFluid.TabIndex = 110
		Me.optionExit_NonRefFluid.TabStop = true
		Me.optionExit_NonRefFluid.Text = "nonref fluid"
		Me.optionExit_NonRefFluid.UseVisualStyleBackColor = false
		'
		'optionExit_RefFluid
		'
		Me.optionExit_RefFluid.BackColor = System.Drawing.SystemColors.Control
		Me.optionExit_RefFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionExit_RefFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionExit_RefFluid.Location = New System.Drawing.Point(2, 20)
		Me.optionExit_RefFluid.Name = "optionExit_RefFluid"
		Me.optionExit_RefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionExit_RefFluid.Size = New System.Drawing.Size(71, 16)
		Me.optionExit_RefFluid.TabIndex = 109
		Me.optionExit_RefFluid.TabStop = true
		Me.optionExit_RefFluid.Text = "ref fluid"
		Me.optionExit_RefFluid.UseVisualStyleBackColor = false
		'
		'optionOutlet_PnQr
		'
		Me.optionOutlet_PnQr.AutoSize = true
		Me.optionOutlet_PnQr.BackColor = System.Drawing.SystemColors.Control
		Me.optionOutlet_PnQr.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_PnQr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_PnQr.Location = New System.Drawing.Point(8, 66)
		Me.optionOutlet_PnQr.Name = "optionOutlet_PnQr"
		Me.optionOutlet_PnQr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_PnQr.Size = New System.Drawing.Size(143, 17)
		Me.optionOutlet_PnQr.TabIndex = 68
		Me.optionOutlet_PnQr.TabStop = true
		Me.optionOutlet_PnQr.Text = "imposed pressure: nonref"
		Me.optionOutlet_PnQr.UseVisualStyleBackColor = false
		'
		'optionOutlet_QnPr
		'
		Me.optionOutlet_QnPr.AutoSize = true
		Me.optionOutlet_QnPr.BackColor = System.Drawing.SystemColors.Control
		Me.optionOutlet_QnPr.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_QnPr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_QnPr.Location = New System.Drawing.Point(8, 99)
		Me.optionOutlet_QnPr.Name = "optionOutlet_QnPr"
		Me.optionOutlet_QnPr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_QnPr.Size = New System.Drawing.Size(125, 17)
		Me.optionOutlet_QnPr.TabIndex = 69
		Me.optionOutlet_QnPr.TabStop = true
		Me.optionOutlet_QnPr.Text = "imposed pressure: ref"
		Me.optionOutlet_QnPr.UseVisualStyleBackColor = false
		'
		'optionOutlet_Free
		'
		Me.optionOutlet_Free.BackColor = System.Drawing.SystemColors.Control
		Me.optionOutlet_Free.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_Free.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_Free.Location = New System.Drawing.Point(8, 15)
		Me.optionOutlet_Free.Name = "optionOutlet_Free"
		Me.optionOutlet_Free.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_Free.Size = New System.Drawing.Size(81, 18)
		Me.optionOutlet_Free.TabIndex = 67
		Me.optionOutlet_Free.TabStop = true
		Me.optionOutlet_Free.Text = "free surface"
		Me.optionOutlet_Free.UseVisualStyleBackColor = false
		'
		'lblOutlet_PnQr
		'
		Me.lblOutlet_PnQr.AutoSize = true
		Me.lblOutlet_PnQr.BackColor = System.Drawing.Color.Transparent
		Me.lblOutlet_PnQr.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOutlet_PnQr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOutlet_PnQr.Location = New System.Drawing.Point(26, 84)
		Me.lblOutlet_PnQr.Name = "lblOutlet_PnQr"
		Me.lblOutlet_PnQr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOutlet_PnQr.Size = New System.Drawing.Size(59, 13)
		Me.lblOutlet_PnQr.TabIndex = 107
		Me.lblOutlet_PnQr.Text = "no flow: ref"
		'
		'lblOutlet_QnPr
		'
		Me.lblOutlet_QnPr.AutoSize = true
		Me.lblOutlet_QnPr.BackColor = System.Drawing.Color.Transparent
		Me.lblOutlet_QnPr.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOutlet_QnPr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOutlet_QnPr.Location = New System.Drawing.Point(26, 118)
		Me.lblOutlet_QnPr.Name = "lblOutlet_QnPr"
		Me.lblOutlet_QnPr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOutlet_QnPr.Size = New System.Drawing.Size(77, 13)
		Me.lblOutlet_QnPr.TabIndex = 106
		Me.lblOutlet_QnPr.Text = "no flow: nonref"
		'
		'frameExperimentType
		'
		Me.frameExperimentType.BackColor = System.Drawing.SystemColors.Control
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_7)
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_6)
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_8)
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_0)
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_1)
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_3)
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_5)
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_2)
		Me.frameExperimentType.Controls.Add(Me._optionExperimentType_4)
		Me.frameExperimentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.frameExperimentType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameExperimentType.Location = New System.Drawing.Point(8, 4)
		Me.frameExperimentType.Name = "frameExperimentType"
		Me.frameExperimentType.Padding = New System.Windows.Forms.Padding(0)
		Me.frameExperimentType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameExperimentType.Size = New System.Drawing.Size(153, 209)
		Me.frameExperimentType.TabIndex = 0
		Me.frameExperimentType.TabStop = false
		Me.frameExperimentType.Text = "Type of experiment"
		'
		'_optionExperimentType_7
		'
		Me._optionExperimentType_7.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_7.Location = New System.Drawing.Point(8, 167)
		Me._optionExperimentType_7.Name = "_optionExperimentType_7"
		Me._optionExperimentType_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_7.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_7.TabIndex = 8
		Me._optionExperimentType_7.TabStop = true
		Me._optionExperimentType_7.Tag = "centri"
		Me._optionExperimentType_7.Text = "centrifugation"
		Me._optionExperimentType_7.UseVisualStyleBackColor = false
		'
		'_optionExperimentType_6
		'
		Me._optionExperimentType_6.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_6.Location = New System.Drawing.Point(8, 146)
		Me._optionExperimentType_6.Name = "_optionExperimentType_6"
		Me._optionExperimentType_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_6.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_6.TabIndex = 7
		Me._optionExperimentType_6.TabStop = true
		Me._optionExperimentType_6.Tag = "gravity"
		Me._optionExperimentType_6.Text = "gravity"
		Me._optionExperimentType_6.UseVisualStyleBackColor = false
		'
		'_optionExperimentType_8
		'
		Me._optionExperimentType_8.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_8.Location = New System.Drawing.Point(8, 188)
		Me._optionExperimentType_8.Name = "_optionExperimentType_8"
		Me._optionExperimentType_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_8.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_8.TabIndex = 9
		Me._optionExperimentType_8.TabStop = true
		Me._optionExperimentType_8.Tag = "PorousPlate"
		Me._optionExperimentType_8.Text = "porous plate"
		Me._optionExperimentType_8.UseVisualStyleBackColor = false
		'
		'_optionExperimentType_0
		'
		Me._optionExperimentType_0.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_0.Location = New System.Drawing.Point(8, 20)
		Me._optionExperimentType_0.Name = "_optionExperimentType_0"
		Me._optionExperimentType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_0.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_0.TabIndex = 1
		Me._optionExperimentType_0.TabStop = true
		Me._optionExperimentType_0.Tag = "customized"
		Me._optionExperimentType_0.Text = "customized"
		Me._optionExperimentType_0.UseVisualStyleBackColor = false
		'
		'_optionExperimentType_1
		'
		Me._optionExperimentType_1.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_1.Location = New System.Drawing.Point(8, 41)
		Me._optionExperimentType_1.Name = "_optionExperimentType_1"
		Me._optionExperimentType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_1.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_1.TabIndex = 2
		Me._optionExperimentType_1.TabStop = true
		Me._optionExperimentType_1.Tag = "KrSS"
		Me._optionExperimentType_1.Text = "2 fluids injected"
		Me._optionExperimentType_1.UseVisualStyleBackColor = false
		'
		'_optionExperimentType_3
		'
		Me._optionExperimentType_3.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_3.Location = New System.Drawing.Point(8, 83)
		Me._optionExperimentType_3.Name = "_optionExperimentType_3"
		Me._optionExperimentType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_3.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_3.TabIndex = 4
		Me._optionExperimentType_3.TabStop = true
		Me._optionExperimentType_3.Tag = "SDM_Pos"
		Me._optionExperimentType_3.Text = "SDM Pc>0"
		Me._optionExperimentType_3.UseVisualStyleBackColor = false
		'
		'_optionExperimentType_5
		'
		Me._optionExperimentType_5.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_5.Location = New System.Drawing.Point(8, 125)
		Me._optionExperimentType_5.Name = "_optionExperimentType_5"
		Me._optionExperimentType_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_5.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_5.TabIndex = 6
		Me._optionExperimentType_5.TabStop = true
		Me._optionExperimentType_5.Tag = "spontaneous"
		Me._optionExperimentType_5.Text = "spontaneous"
		Me._optionExperimentType_5.UseVisualStyleBackColor = false
		'
		'_optionExperimentType_2
		'
		Me._optionExperimentType_2.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_2.Location = New System.Drawing.Point(8, 62)
		Me._optionExperimentType_2.Name = "_optionExperimentType_2"
		Me._optionExperimentType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_2.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_2.TabIndex = 3
		Me._optionExperimentType_2.TabStop = true
		Me._optionExperimentType_2.Tag = "KrUSS"
		Me._optionExperimentType_2.Text = "1 fluid injected"
		Me._optionExperimentType_2.UseVisualStyleBackColor = false
		'
		'_optionExperimentType_4
		'
		Me._optionExperimentType_4.BackColor = System.Drawing.SystemColors.Control
		Me._optionExperimentType_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionExperimentType_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionExperimentType_4.Location = New System.Drawing.Point(8, 104)
		Me._optionExperimentType_4.Name = "_optionExperimentType_4"
		Me._optionExperimentType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionExperimentType_4.Size = New System.Drawing.Size(113, 17)
		Me._optionExperimentType_4.TabIndex = 5
		Me._optionExperimentType_4.TabStop = true
		Me._optionExperimentType_4.Tag = "SDM_Neg"
		Me._optionExperimentType_4.Text = "SDM Pc<0"
		Me._optionExperimentType_4.UseVisualStyleBackColor = false
		'
		'pictBlanc
		'
		Me.pictBlanc.BackColor = System.Drawing.SystemColors.Window
		Me.pictBlanc.Cursor = System.Windows.Forms.Cursors.Default
		Me.pictBlanc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.pictBlanc.Location = New System.Drawing.Point(528, 120)
		Me.pictBlanc.Name = "pictBlanc"
		Me.pictBlanc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pictBlanc.Size = New System.Drawing.Size(289, 153)
		Me.pictBlanc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.pictBlanc.TabIndex = 15
		Me.pictBlanc.TabStop = false
		Me.pictBlanc.Visible = false
		'
		'pictAffichage
		'
		Me.pictAffichage.BackColor = System.Drawing.Color.White
		Me.pictAffichage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.pictAffichage.Cursor = System.Windows.Forms.Cursors.Default
		Me.pictAffichage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.pictAffichage.Location = New System.Drawing.Point(168, 4)
		Me.pictAffichage.Name = "pictAffichage"
		Me.pictAffichage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pictAffichage.Size = New System.Drawing.Size(305, 153)
		Me.pictAffichage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.pictAffichage.TabIndex = 10
		Me.pictAffichage.TabStop = false
		'
		'frameExternalPressure
		'
		Me.frameExternalPressure.BackColor = System.Drawing.SystemColors.Control
		Me.frameExternalPressure.Controls.Add(Me.checkExternalPressure_Constant)
		Me.frameExternalPressure.Controls.Add(Me.txtExternalPressure)
		Me.frameExternalPressure.Controls.Add(Me.cboExternalPressure_Unit)
		Me.frameExternalPressure.Controls.Add(Me.lblExternalPressure_Message)
		Me.frameExternalPressure.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameExternalPressure.Location = New System.Drawing.Point(384, 312)
		Me.frameExternalPressure.Name = "frameExternalPressure"
		Me.frameExternalPressure.Padding = New System.Windows.Forms.Padding(0)
		Me.frameExternalPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameExternalPressure.Size = New System.Drawing.Size(153, 81)
		Me.frameExternalPressure.TabIndex = 28
		Me.frameExternalPressure.TabStop = false
		Me.frameExternalPressure.Text = "Outlet pressure"
		'
		'checkExternalPressure_Constant
		'
		Me.checkExternalPressure_Constant.BackColor = System.Drawing.SystemColors.Control
		Me.checkExternalPressure_Constant.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkExternalPressure_Constant.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkExternalPressure_Constant.Location = New System.Drawing.Point(8, 15)
		Me.checkExternalPressure_Constant.Name = "checkExternalPressure_Constant"
		Me.checkExternalPressure_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkExternalPressure_Constant.Size = New System.Drawing.Size(135, 23)
		Me.checkExternalPressure_Constant.TabIndex = 29
		Me.checkExternalPressure_Constant.Text = "imposed pressure"
		Me.checkExternalPressure_Constant.UseVisualStyleBackColor = false
		'
		'txtExternalPressure
		'
		Me.txtExternalPressure.AcceptsReturn = true
		Me.txtExternalPressure.BackColor = System.Drawing.SystemColors.Window
		Me.txtExternalPressure.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExternalPressure.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExternalPressure.Location = New System.Drawing.Point(8, 38)
		Me.txtExternalPressure.MaxLength = 0
		Me.txtExternalPressure.Name = "txtExternalPressure"
		Me.txtExternalPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExternalPressure.Size = New System.Drawing.Size(57, 20)
		Me.txtExternalPressure.TabIndex = 30
		Me.txtExternalPressure.Text = "0"
		'
		'cboExternalPressure_Unit
		'
		Me.cboExternalPressure_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboExternalPressure_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboExternalPressure_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboExternalPressure_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboExternalPressure_Unit.Location = New System.Drawing.Point(78, 38)
		Me.cboExternalPressure_Unit.Name = "cboExternalPressure_Unit"
		Me.cboExternalPressure_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboExternalPressure_Unit.Size = New System.Drawing.Size(65, 21)
		Me.cboExternalPressure_Unit.TabIndex = 32
		'
		'lblExternalPressure_Message
		'
		Me.lblExternalPressure_Message.BackColor = System.Drawing.Color.Transparent
		Me.lblExternalPressure_Message.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblExternalPressure_Message.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblExternalPressure_Message.Location = New System.Drawing.Point(17, 34)
		Me.lblExternalPressure_Message.Name = "lblExternalPressure_Message"
		Me.lblExternalPressure_Message.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblExternalPressure_Message.Size = New System.Drawing.Size(125, 41)
		Me.lblExternalPressure_Message.TabIndex = 31
		Me.lblExternalPressure_Message.Text = "enter the pressure values using the function: load/fit data"
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.CausesValidation = false
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(544, 24)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(97, 57)
		Me.cmdValidate.TabIndex = 11
		Me.cmdValidate.TabStop = false
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = false
		'
		'frameDisplacementType
		'
		Me.frameDisplacementType.BackColor = System.Drawing.SystemColors.Control
		Me.frameDisplacementType.Controls.Add(Me.optionImbibition)
		Me.frameDisplacementType.Controls.Add(Me.optionDrainage)
		Me.frameDisplacementType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameDisplacementType.Location = New System.Drawing.Point(8, 216)
		Me.frameDisplacementType.Name = "frameDisplacementType"
		Me.frameDisplacementType.Padding = New System.Windows.Forms.Padding(0)
		Me.frameDisplacementType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameDisplacementType.Size = New System.Drawing.Size(153, 55)
		Me.frameDisplacementType.TabIndex = 25
		Me.frameDisplacementType.TabStop = false
		Me.frameDisplacementType.Text = "Displacement"
		'
		'optionImbibition
		'
		Me.optionImbibition.BackColor = System.Drawing.SystemColors.Control
		Me.optionImbibition.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionImbibition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionImbibition.Location = New System.Drawing.Point(8, 34)
		Me.optionImbibition.Name = "optionImbibition"
		Me.optionImbibition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionImbibition.Size = New System.Drawing.Size(81, 17)
		Me.optionImbibition.TabIndex = 27
		Me.optionImbibition.TabStop = true
		Me.optionImbibition.Text = "imbibition"
		Me.optionImbibition.UseVisualStyleBackColor = false
		'
		'optionDrainage
		'
		Me.optionDrainage.BackColor = System.Drawing.SystemColors.Control
		Me.optionDrainage.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionDrainage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionDrainage.Location = New System.Drawing.Point(8, 18)
		Me.optionDrainage.Name = "optionDrainage"
		Me.optionDrainage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionDrainage.Size = New System.Drawing.Size(70, 17)
		Me.optionDrainage.TabIndex = 26
		Me.optionDrainage.TabStop = true
		Me.optionDrainage.Text = "drainage"
		Me.optionDrainage.UseVisualStyleBackColor = false
		'
		'txtToolTip
		'
		Me.txtToolTip.AcceptsReturn = true
		Me.txtToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
		Me.txtToolTip.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtToolTip.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtToolTip.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtToolTip.Location = New System.Drawing.Point(927, 439)
		Me.txtToolTip.MaxLength = 0
		Me.txtToolTip.Multiline = true
		Me.txtToolTip.Name = "txtToolTip"
		Me.txtToolTip.ReadOnly = true
		Me.txtToolTip.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtToolTip.Size = New System.Drawing.Size(33, 15)
		Me.txtToolTip.TabIndex = 121
		Me.txtToolTip.Text = "tool tip"
		Me.txtToolTip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtToolTip.Visible = false
		'
		'frameEOR
		'
		Me.frameEOR.BackColor = System.Drawing.SystemColors.Control
		Me.frameEOR.Controls.Add(Me.cmdEOR_parameters)
		Me.frameEOR.Controls.Add(Me.CheckEOR_enabled)
		Me.frameEOR.Font = New System.Drawing.Font("Arial", 9.25!)
		Me.frameEOR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameEOR.Location = New System.Drawing.Point(842, 292)
		Me.frameEOR.Name = "frameEOR"
		Me.frameEOR.Padding = New System.Windows.Forms.Padding(0)
		Me.frameEOR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameEOR.Size = New System.Drawing.Size(153, 67)
		Me.frameEOR.TabIndex = 124
		Me.frameEOR.TabStop = false
		Me.frameEOR.Text = "EOR"
		'
		'cmdEOR_parameters
		'
		Me.cmdEOR_parameters.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEOR_parameters.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEOR_parameters.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.cmdEOR_parameters.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEOR_parameters.Location = New System.Drawing.Point(34, 36)
		Me.cmdEOR_parameters.Name = "cmdEOR_parameters"
		Me.cmdEOR_parameters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEOR_parameters.Size = New System.Drawing.Size(93, 21)
		Me.cmdEOR_parameters.TabIndex = 125
		Me.cmdEOR_parameters.Text = "parameters"
		Me.cmdEOR_parameters.UseVisualStyleBackColor = false
		'
		'CheckEOR_enabled
		'
		Me.CheckEOR_enabled.BackColor = System.Drawing.SystemColors.Control
		Me.CheckEOR_enabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckEOR_enabled.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.CheckEOR_enabled.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckEOR_enabled.Location = New System.Drawing.Point(8, 20)
		Me.CheckEOR_enabled.Name = "CheckEOR_enabled"
		Me.CheckEOR_enabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckEOR_enabled.Size = New System.Drawing.Size(129, 17)
		Me.CheckEOR_enabled.TabIndex = 124
		Me.CheckEOR_enabled.Text = "EOR enabled"
		Me.CheckEOR_enabled.UseVisualStyleBackColor = false
		'
		'FrameElectrical
		'
		Me.FrameElectrical.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
		Me.FrameElectrical.Controls.Add(Me.cmdElectrical)
		Me.FrameElectrical.Controls.Add(Me.lblElectrodes)
		Me.FrameElectrical.Font = New System.Drawing.Font("Arial", 9.25!)
		Me.FrameElectrical.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameElectrical.Location = New System.Drawing.Point(816, 468)
		Me.FrameElectrical.Name = "FrameElectrical"
		Me.FrameElectrical.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameElectrical.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameElectrical.Size = New System.Drawing.Size(153, 63)
		Me.FrameElectrical.TabIndex = 127
		Me.FrameElectrical.TabStop = false
		Me.FrameElectrical.Text = "Electrical method"
		Me.FrameElectrical.Visible = false
		'
		'cmdElectrical
		'
		Me.cmdElectrical.BackColor = System.Drawing.SystemColors.Control
		Me.cmdElectrical.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdElectrical.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.cmdElectrical.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdElectrical.Location = New System.Drawing.Point(33, 36)
		Me.cmdElectrical.Name = "cmdElectrical"
		Me.cmdElectrical.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdElectrical.Size = New System.Drawing.Size(93, 21)
		Me.cmdElectrical.TabIndex = 127
		Me.cmdElectrical.Text = "configuration"
		Me.cmdElectrical.UseVisualStyleBackColor = false
		'
		'lblElectrodes
		'
		Me.lblElectrodes.BackColor = System.Drawing.Color.Transparent
		Me.lblElectrodes.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblElectrodes.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.lblElectrodes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblElectrodes.Location = New System.Drawing.Point(13, 18)
		Me.lblElectrodes.Name = "lblElectrodes"
		Me.lblElectrodes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblElectrodes.Size = New System.Drawing.Size(97, 13)
		Me.lblElectrodes.TabIndex = 128
		Me.lblElectrodes.Text = "nb of electrodes: 00"
		'
		'CheckBoxShowMoreLess
		'
		Me.CheckBoxShowMoreLess.AutoSize = true
		Me.CheckBoxShowMoreLess.Location = New System.Drawing.Point(949, 700)
		Me.CheckBoxShowMoreLess.Name = "CheckBoxShowMoreLess"
		Me.CheckBoxShowMoreLess.Size = New System.Drawing.Size(116, 17)
		Me.CheckBoxShowMoreLess.TabIndex = 128
		Me.CheckBoxShowMoreLess.Text = "Show more options"
		Me.CheckBoxShowMoreLess.UseVisualStyleBackColor = true
		'
		'FrameExternalPressure_Hybrid
		'
		Me.FrameExternalPressure_Hybrid.BackColor = System.Drawing.SystemColors.Control
		Me.FrameExternalPressure_Hybrid.Controls.Add(Me.Label_Hybrid_n)
		Me.FrameExternalPressure_Hybrid.Controls.Add(Me.Label_Hybrid_r)
		Me.FrameExternalPressure_Hybrid.Controls.Add(Me.txtExternalPressure_hybrid_n)
		Me.FrameExternalPressure_Hybrid.Controls.Add(Me.txtExternalPressure_hybrid_r)
		Me.FrameExternalPressure_Hybrid.Controls.Add(Me.cboExternalPressure_Hybrid_Unit)
		Me.FrameExternalPressure_Hybrid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameExternalPressure_Hybrid.Location = New System.Drawing.Point(1077, 187)
		Me.FrameExternalPressure_Hybrid.Name = "FrameExternalPressure_Hybrid"
		Me.FrameExternalPressure_Hybrid.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameExternalPressure_Hybrid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameExternalPressure_Hybrid.Size = New System.Drawing.Size(177, 94)
		Me.FrameExternalPressure_Hybrid.TabIndex = 129
		Me.FrameExternalPressure_Hybrid.TabStop = false
		Me.FrameExternalPressure_Hybrid.Text = "Hybrid Outlet Pressures"
		'
		'Label_Hybrid_n
		'
		Me.Label_Hybrid_n.AutoSize = true
		Me.Label_Hybrid_n.BackColor = System.Drawing.Color.Transparent
		Me.Label_Hybrid_n.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_Hybrid_n.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_Hybrid_n.Location = New System.Drawing.Point(26, 41)
		Me.Label_Hybrid_n.Name = "Label_Hybrid_n"
		Me.Label_Hybrid_n.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_Hybrid_n.Size = New System.Drawing.Size(59, 13)
		Me.Label_Hybrid_n.TabIndex = 83
		Me.Label_Hybrid_n.Text = "nonref fluid"
		Me.Label_Hybrid_n.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label_Hybrid_r
		'
		Me.Label_Hybrid_r.BackColor = System.Drawing.Color.Transparent
		Me.Label_Hybrid_r.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_Hybrid_r.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_Hybrid_r.Location = New System.Drawing.Point(26, 21)
		Me.Label_Hybrid_r.Name = "Label_Hybrid_r"
		Me.Label_Hybrid_r.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_Hybrid_r.Size = New System.Drawing.Size(41, 13)
		Me.Label_Hybrid_r.TabIndex = 73
		Me.Label_Hybrid_r.Text = "ref fluid"
		'
		'txtExternalPressure_hybrid_n
		'
		Me.txtExternalPressure_hybrid_n.AcceptsReturn = true
		Me.txtExternalPressure_hybrid_n.BackColor = System.Drawing.SystemColors.Window
		Me.txtExternalPressure_hybrid_n.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExternalPressure_hybrid_n.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExternalPressure_hybrid_n.Location = New System.Drawing.Point(105, 39)
		Me.txtExternalPressure_hybrid_n.MaxLength = 0
		Me.txtExternalPressure_hybrid_n.Name = "txtExternalPressure_hybrid_n"
		Me.txtExternalPressure_hybrid_n.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExternalPressure_hybrid_n.Size = New System.Drawing.Size(57, 20)
		Me.txtExternalPressure_hybrid_n.TabIndex = 33
		Me.txtExternalPressure_hybrid_n.Text = "0"
		'
		'txtExternalPressure_hybrid_r
		'
		Me.txtExternalPressure_hybrid_r.AcceptsReturn = true
		Me.txtExternalPressure_hybrid_r.BackColor = System.Drawing.SystemColors.Window
		Me.txtExternalPressure_hybrid_r.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtExternalPressure_hybrid_r.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtExternalPressure_hybrid_r.Location = New System.Drawing.Point(105, 21)
		Me.txtExternalPressure_hybrid_r.MaxLength = 0
		Me.txtExternalPressure_hybrid_r.Name = "txtExternalPressure_hybrid_r"
		Me.txtExternalPressure_hybrid_r.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtExternalPressure_hybrid_r.Size = New System.Drawing.Size(57, 20)
		Me.txtExternalPressure_hybrid_r.TabIndex = 30
		Me.txtExternalPressure_hybrid_r.Text = "0"
		'
		'cboExternalPressure_Hybrid_Unit
		'
		Me.cboExternalPressure_Hybrid_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboExternalPressure_Hybrid_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboExternalPressure_Hybrid_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboExternalPressure_Hybrid_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboExternalPressure_Hybrid_Unit.Location = New System.Drawing.Point(60, 65)
		Me.cboExternalPressure_Hybrid_Unit.Name = "cboExternalPressure_Hybrid_Unit"
		Me.cboExternalPressure_Hybrid_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboExternalPressure_Hybrid_Unit.Size = New System.Drawing.Size(65, 21)
		Me.cboExternalPressure_Hybrid_Unit.TabIndex = 32
		'
		'frmTPF_Exper_Type
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
		Me.ClientSize = New System.Drawing.Size(1302, 778)
		Me.Controls.Add(Me.FrameExternalPressure_Hybrid)
		Me.Controls.Add(Me.CheckBoxShowMoreLess)
		Me.Controls.Add(Me.FrameElectrical)
		Me.Controls.Add(Me.frameEOR)
		Me.Controls.Add(Me.txtToolTip)
		Me.Controls.Add(Me.FramePressureSensor)
		Me.Controls.Add(Me.FrameCentri_DAQ)
		Me.Controls.Add(Me.frameDeadVolumeOutlet)
		Me.Controls.Add(Me.FramePorousPlate)
		Me.Controls.Add(Me.frameCentri)
		Me.Controls.Add(Me.frameSaturation)
		Me.Controls.Add(Me.frameResistances)
		Me.Controls.Add(Me.frameGravity)
		Me.Controls.Add(Me.FramePatm)
		Me.Controls.Add(Me.FrameSatImmobile)
		Me.Controls.Add(Me.frameInjection_NonRef)
		Me.Controls.Add(Me.frameInjection_Ref)
		Me.Controls.Add(Me.frameCustom_Out)
		Me.Controls.Add(Me.frameExperimentType)
		Me.Controls.Add(Me.pictBlanc)
		Me.Controls.Add(Me.pictAffichage)
		Me.Controls.Add(Me.frameExternalPressure)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.frameDisplacementType)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.Location = New System.Drawing.Point(391, 18)
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "frmTPF_Exper_Type"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "29"
		Me.Text = "Two-Phase Flow Experiment"
		Me.FramePressureSensor.ResumeLayout(false)
		Me.FrameCentri_DAQ.ResumeLayout(false)
		Me.FrameCentri_DAQ.PerformLayout
		Me.frameDeadVolumeOutlet.ResumeLayout(false)
		Me.frameDeadVolumeOutlet.PerformLayout
		Me.FramePorousPlate.ResumeLayout(false)
		Me.FramePorousPlate.PerformLayout
		Me.frameCentri.ResumeLayout(false)
		Me.frameCentri.PerformLayout
		Me.frameRminRmax.ResumeLayout(false)
		Me.frameRminRmax.PerformLayout
		Me.frameSaturation.ResumeLayout(false)
		Me.frameSaturation.PerformLayout
		Me.frameResistances.ResumeLayout(false)
		Me.frameResistances.PerformLayout
		Me.frameGravity.ResumeLayout(false)
		Me.FrameAngle.ResumeLayout(false)
		Me.FrameAngle.PerformLayout
		Me.FramePatm.ResumeLayout(false)
		Me.FramePatm.PerformLayout
		Me.FrameSatImmobile.ResumeLayout(false)
		Me.FrameSatImmobile.PerformLayout
		Me.frameInjection_NonRef.ResumeLayout(false)
		Me.frameInjection_Ref.ResumeLayout(false)
		Me.frameCustom_Out.ResumeLayout(false)
		Me.frameCustom_Out.PerformLayout
		Me.FrameOutletFeeFace.ResumeLayout(false)
		Me.frameExperimentType.ResumeLayout(false)
		CType(Me.pictBlanc,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.pictAffichage,System.ComponentModel.ISupportInitialize).EndInit
		Me.frameExternalPressure.ResumeLayout(false)
		Me.frameExternalPressure.PerformLayout
		Me.frameDisplacementType.ResumeLayout(false)
		Me.frameEOR.ResumeLayout(false)
		Me.FrameElectrical.ResumeLayout(false)
		Me.FrameExternalPressure_Hybrid.ResumeLayout(false)
		Me.FrameExternalPressure_Hybrid.PerformLayout
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub
#End Region 
End Class
