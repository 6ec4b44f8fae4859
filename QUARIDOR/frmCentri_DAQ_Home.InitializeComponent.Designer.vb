Partial Class frmCentri_DAQ_Home
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdDisplay_Run = New System.Windows.Forms.Button
		Me.cmdDisplay_Reset = New System.Windows.Forms.Button
		Me.cmdDisplay_Pause = New System.Windows.Forms.Button
		Me.ShapeContainer7 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me._shpDAQ_stab_0 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me._shpDAQ_stab_1 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me._shpDAQ_stab_2 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me._shpDAQ_stab_3 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me._shpDAQ_stab_4 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me._shpDAQ_stab_5 = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.shpDisplay_Run = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.shpDisplay_Reset = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.shpDisplay_Pause = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.cmdConfig = New System.Windows.Forms.Button
		Me.FrameAveraging = New System.Windows.Forms.GroupBox
		Me.CheckPeriod_Avgerage_CTR = New System.Windows.Forms.CheckBox
		Me.txtDAQAverage = New System.Windows.Forms.TextBox
		Me.cboUnit_Period_Average = New System.Windows.Forms.ComboBox
		Me.txtPeriod_Average = New System.Windows.Forms.TextBox
		Me.CheckPeriod_Average = New System.Windows.Forms.CheckBox
		Me.lblAverage = New System.Windows.Forms.Label
		Me.FrameDAQ_ControlPanel = New System.Windows.Forms.GroupBox
		Me.CheckDAQ_Graph_Temperature = New System.Windows.Forms.CheckBox
		Me.CheckDAQ_ControlPanel = New System.Windows.Forms.CheckBox
		Me.cmdAnot = New System.Windows.Forms.Button
		Me.txtAnot = New System.Windows.Forms.TextBox
		Me.tmrScan = New System.Windows.Forms.Timer(Me.components)
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.FrameFile_recording = New System.Windows.Forms.GroupBox
		Me.cboUnit_Autorecord = New System.Windows.Forms.ComboBox
		Me.TxtAutoRecord = New System.Windows.Forms.TextBox
		Me.lbl_Temp = New System.Windows.Forms.Label
		Me.FrameNbPoints = New System.Windows.Forms.GroupBox
		Me.txtMaxPoints_Display = New System.Windows.Forms.TextBox
		Me.txtPoints_Display = New System.Windows.Forms.TextBox
		Me._lbl_FrameNbPoints_0 = New System.Windows.Forms.Label
		Me._lbl_FrameNbPoints_1 = New System.Windows.Forms.Label
		Me.FrameElapsed_time = New System.Windows.Forms.GroupBox
		Me.txtDuration = New System.Windows.Forms.TextBox
		Me.cboUnit_Duration = New System.Windows.Forms.ComboBox
		Me.FrameAcquisition_Period = New System.Windows.Forms.GroupBox
		Me.txtPeriod_asked = New System.Windows.Forms.TextBox
		Me.cboUnit_Period = New System.Windows.Forms.ComboBox
		Me.checkTimeWindow = New System.Windows.Forms.CheckBox
		Me.txtTimeWindow = New System.Windows.Forms.TextBox
		Me._lbl_FrameAcquisition_Period_1 = New System.Windows.Forms.Label
		Me._lbl_FrameAcquisition_Period_0 = New System.Windows.Forms.Label
		Me.Frame_CMD_Run = New System.Windows.Forms.GroupBox
		Me.lblDisplay_Memory = New System.Windows.Forms.Label
		Me.PictureLogo_Licenced_Client = New System.Windows.Forms.PictureBox
		Me.cmdSave_QUARIDOR = New System.Windows.Forms.Button
		Me.cmdExcel = New System.Windows.Forms.Button
		Me.FrameDAQ_Infos = New System.Windows.Forms.GroupBox
		Me.txtDAQ_SampleNb = New System.Windows.Forms.NumericUpDown
		Me.cmdLoad_x = New System.Windows.Forms.Button
		Me.cmdDaq_Infos = New System.Windows.Forms.Button
		Me.cmdDaq_SampleFluids = New System.Windows.Forms.Button
		Me.cmdDaq_experiment = New System.Windows.Forms.Button
		Me.Frame_DAQ_Acquisition = New System.Windows.Forms.GroupBox
		Me.txtspeed = New System.Windows.Forms.TextBox
		Me.lbl_FrameSpeed = New System.Windows.Forms.Label
		Me._OptionSpeed_1 = New System.Windows.Forms.RadioButton
		Me._OptionSpeed_0 = New System.Windows.Forms.RadioButton
		Me._FrameSample_5 = New System.Windows.Forms.GroupBox
		Me._CheckDAQ_GraphxCor_5 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_Vol_5 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Sat_5 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Pc_5 = New System.Windows.Forms.TextBox
		Me._txtDAQ_xInit_5 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_xInit_auto_5 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_x_5 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_Graphx_5 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphV_5 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphSat_5 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphPc_5 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xCor_5 = New System.Windows.Forms.TextBox
		Me._CheckSample_Active_5 = New System.Windows.Forms.CheckBox
		Me._FrameSample_4 = New System.Windows.Forms.GroupBox
		Me._CheckDAQ_GraphxCor_4 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xCor_4 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_GraphPc_4 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphSat_4 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphV_4 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_Graphx_4 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_x_4 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_xInit_auto_4 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xInit_4 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Pc_4 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Sat_4 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Vol_4 = New System.Windows.Forms.TextBox
		Me._CheckSample_Active_4 = New System.Windows.Forms.CheckBox
		Me._FrameSample_3 = New System.Windows.Forms.GroupBox
		Me._CheckDAQ_GraphxCor_3 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xCor_3 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_GraphPc_3 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphSat_3 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphV_3 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_Graphx_3 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_x_3 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_xInit_auto_3 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xInit_3 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Pc_3 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Sat_3 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Vol_3 = New System.Windows.Forms.TextBox
		Me._CheckSample_Active_3 = New System.Windows.Forms.CheckBox
		Me._FrameSample_2 = New System.Windows.Forms.GroupBox
		Me._CheckDAQ_GraphxCor_2 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_Vol_2 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Sat_2 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Pc_2 = New System.Windows.Forms.TextBox
		Me._txtDAQ_xInit_2 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_xInit_auto_2 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_x_2 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_Graphx_2 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphV_2 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphSat_2 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphPc_2 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xCor_2 = New System.Windows.Forms.TextBox
		Me._CheckSample_Active_2 = New System.Windows.Forms.CheckBox
		Me._FrameSample_1 = New System.Windows.Forms.GroupBox
		Me._CheckDAQ_GraphxCor_1 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_Vol_1 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Sat_1 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Pc_1 = New System.Windows.Forms.TextBox
		Me._txtDAQ_xInit_1 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_xInit_auto_1 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_x_1 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_Graphx_1 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphV_1 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphSat_1 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphPc_1 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xCor_1 = New System.Windows.Forms.TextBox
		Me._CheckSample_Active_1 = New System.Windows.Forms.CheckBox
		Me.FrameSpeed = New System.Windows.Forms.Panel
		Me.cmd_Load_speed = New System.Windows.Forms.Button
		Me.CheckDAQ_SpeedGraph = New System.Windows.Forms.CheckBox
		Me.cboPc_U = New System.Windows.Forms.ComboBox
		Me.cboSat_U = New System.Windows.Forms.ComboBox
		Me.cboVol_U = New System.Windows.Forms.ComboBox
		Me.cboX_U = New System.Windows.Forms.ComboBox
		Me._CheckSample_Active_0 = New System.Windows.Forms.CheckBox
		Me._FrameSample_0 = New System.Windows.Forms.GroupBox
		Me._CheckDAQ_GraphxCor_0 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xCor_0 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_GraphPc_0 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphSat_0 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_GraphV_0 = New System.Windows.Forms.CheckBox
		Me._CheckDAQ_Graphx_0 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_x_0 = New System.Windows.Forms.TextBox
		Me._CheckDAQ_xInit_auto_0 = New System.Windows.Forms.CheckBox
		Me._txtDAQ_xInit_0 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Pc_0 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Sat_0 = New System.Windows.Forms.TextBox
		Me._txtDAQ_Vol_0 = New System.Windows.Forms.TextBox
		Me._lbl_Frame_DAQ_Acquisition_9 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_8 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_7 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_6 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_5 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_4 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_3 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_0 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_1 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_10 = New System.Windows.Forms.Label
		Me._lbl_Frame_DAQ_Acquisition_2 = New System.Windows.Forms.Label
		Me.FrameStabilisation = New System.Windows.Forms.GroupBox
		Me.cmdNew_Step = New System.Windows.Forms.Button
		Me.txtStab_Duree = New System.Windows.Forms.TextBox
		Me.TxtStabilization = New System.Windows.Forms.TextBox
		Me._lbl_FrameStabilisation_1 = New System.Windows.Forms.Label
		Me._lbl_FrameStabilisation_0 = New System.Windows.Forms.Label
		Me.lblInfo = New System.Windows.Forms.Label
		Me.lbl_Time_verif = New System.Windows.Forms.Label
		Me.lbl_Time = New System.Windows.Forms.Label
		Me.FrameLabelInfo = New System.Windows.Forms.Panel
		Me.FrameAveraging.SuspendLayout()
		Me.FrameDAQ_ControlPanel.SuspendLayout()
		Me.FrameFile_recording.SuspendLayout()
		Me.FrameNbPoints.SuspendLayout()
		Me.FrameElapsed_time.SuspendLayout()
		Me.FrameAcquisition_Period.SuspendLayout()
		Me.Frame_CMD_Run.SuspendLayout()
		CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FrameDAQ_Infos.SuspendLayout()
		CType(Me.txtDAQ_SampleNb, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame_DAQ_Acquisition.SuspendLayout()
		Me._FrameSample_5.SuspendLayout()
		Me._FrameSample_4.SuspendLayout()
		Me._FrameSample_3.SuspendLayout()
		Me._FrameSample_2.SuspendLayout()
		Me._FrameSample_1.SuspendLayout()
		Me.FrameSpeed.SuspendLayout()
		Me._FrameSample_0.SuspendLayout()
		Me.FrameStabilisation.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdDisplay_Run
		'
		Me.cmdDisplay_Run.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDisplay_Run.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDisplay_Run.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDisplay_Run.Location = New System.Drawing.Point(16, 32)
		Me.cmdDisplay_Run.Name = "cmdDisplay_Run"
		Me.cmdDisplay_Run.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDisplay_Run.Size = New System.Drawing.Size(64, 24)
		Me.cmdDisplay_Run.TabIndex = 33
		Me.cmdDisplay_Run.Text = "continue"
		Me.ToolTip1.SetToolTip(Me.cmdDisplay_Run, "start or retart the acquisition")
		Me.cmdDisplay_Run.UseVisualStyleBackColor = False
		'
		'cmdDisplay_Reset
		'
		Me.cmdDisplay_Reset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDisplay_Reset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDisplay_Reset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDisplay_Reset.Location = New System.Drawing.Point(168, 32)
		Me.cmdDisplay_Reset.Name = "cmdDisplay_Reset"
		Me.cmdDisplay_Reset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDisplay_Reset.Size = New System.Drawing.Size(64, 24)
		Me.cmdDisplay_Reset.TabIndex = 32
		Me.cmdDisplay_Reset.Text = "reset"
		Me.ToolTip1.SetToolTip(Me.cmdDisplay_Reset, "Stop the display reset time")
		Me.cmdDisplay_Reset.UseVisualStyleBackColor = False
		'
		'cmdDisplay_Pause
		'
		Me.cmdDisplay_Pause.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDisplay_Pause.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDisplay_Pause.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDisplay_Pause.Location = New System.Drawing.Point(95, 32)
		Me.cmdDisplay_Pause.Name = "cmdDisplay_Pause"
		Me.cmdDisplay_Pause.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDisplay_Pause.Size = New System.Drawing.Size(56, 24)
		Me.cmdDisplay_Pause.TabIndex = 31
		Me.cmdDisplay_Pause.Text = "pause"
		Me.ToolTip1.SetToolTip(Me.cmdDisplay_Pause, "Pause")
		Me.cmdDisplay_Pause.UseVisualStyleBackColor = False
		'
		'ShapeContainer7
		'
		Me.ShapeContainer7.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer7.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer7.Name = "ShapeContainer7"
		Me.ShapeContainer7.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpDAQ_stab_0})
		Me.ShapeContainer7.Size = New System.Drawing.Size(667, 26)
		Me.ShapeContainer7.TabIndex = 80
		Me.ShapeContainer7.TabStop = False
		'
		'_shpDAQ_stab_0
		'
		Me._shpDAQ_stab_0.BackColor = System.Drawing.SystemColors.Window
		Me._shpDAQ_stab_0.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpDAQ_stab_0.FillColor = System.Drawing.Color.Red
		Me._shpDAQ_stab_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me._shpDAQ_stab_0.Location = New System.Drawing.Point(468, 3)
		Me._shpDAQ_stab_0.Name = "_shpDAQ_stab_0"
		Me._shpDAQ_stab_0.Size = New System.Drawing.Size(13, 13)
		'
		'ShapeContainer6
		'
		Me.ShapeContainer6.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer6.Name = "ShapeContainer6"
		Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpDAQ_stab_1})
		Me.ShapeContainer6.Size = New System.Drawing.Size(667, 26)
		Me.ShapeContainer6.TabIndex = 93
		Me.ShapeContainer6.TabStop = False
		'
		'_shpDAQ_stab_1
		'
		Me._shpDAQ_stab_1.BackColor = System.Drawing.SystemColors.Window
		Me._shpDAQ_stab_1.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpDAQ_stab_1.FillColor = System.Drawing.Color.Red
		Me._shpDAQ_stab_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me._shpDAQ_stab_1.Location = New System.Drawing.Point(468, 3)
		Me._shpDAQ_stab_1.Name = "_shpDAQ_stab_1"
		Me._shpDAQ_stab_1.Size = New System.Drawing.Size(13, 13)
		'
		'ShapeContainer5
		'
		Me.ShapeContainer5.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer5.Name = "ShapeContainer5"
		Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpDAQ_stab_2})
		Me.ShapeContainer5.Size = New System.Drawing.Size(667, 26)
		Me.ShapeContainer5.TabIndex = 106
		Me.ShapeContainer5.TabStop = False
		'
		'_shpDAQ_stab_2
		'
		Me._shpDAQ_stab_2.BackColor = System.Drawing.SystemColors.Window
		Me._shpDAQ_stab_2.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpDAQ_stab_2.FillColor = System.Drawing.Color.Red
		Me._shpDAQ_stab_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me._shpDAQ_stab_2.Location = New System.Drawing.Point(468, 3)
		Me._shpDAQ_stab_2.Name = "_shpDAQ_stab_2"
		Me._shpDAQ_stab_2.Size = New System.Drawing.Size(13, 13)
		'
		'ShapeContainer4
		'
		Me.ShapeContainer4.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer4.Name = "ShapeContainer4"
		Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpDAQ_stab_3})
		Me.ShapeContainer4.Size = New System.Drawing.Size(667, 26)
		Me.ShapeContainer4.TabIndex = 119
		Me.ShapeContainer4.TabStop = False
		'
		'_shpDAQ_stab_3
		'
		Me._shpDAQ_stab_3.BackColor = System.Drawing.SystemColors.Window
		Me._shpDAQ_stab_3.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpDAQ_stab_3.FillColor = System.Drawing.Color.Red
		Me._shpDAQ_stab_3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me._shpDAQ_stab_3.Location = New System.Drawing.Point(468, 3)
		Me._shpDAQ_stab_3.Name = "_shpDAQ_stab_3"
		Me._shpDAQ_stab_3.Size = New System.Drawing.Size(13, 13)
		'
		'ShapeContainer3
		'
		Me.ShapeContainer3.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer3.Name = "ShapeContainer3"
		Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpDAQ_stab_4})
		Me.ShapeContainer3.Size = New System.Drawing.Size(667, 26)
		Me.ShapeContainer3.TabIndex = 132
		Me.ShapeContainer3.TabStop = False
		'
		'_shpDAQ_stab_4
		'
		Me._shpDAQ_stab_4.BackColor = System.Drawing.SystemColors.Window
		Me._shpDAQ_stab_4.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpDAQ_stab_4.FillColor = System.Drawing.Color.Red
		Me._shpDAQ_stab_4.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me._shpDAQ_stab_4.Location = New System.Drawing.Point(468, 3)
		Me._shpDAQ_stab_4.Name = "_shpDAQ_stab_4"
		Me._shpDAQ_stab_4.Size = New System.Drawing.Size(13, 13)
		'
		'ShapeContainer2
		'
		Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer2.Name = "ShapeContainer2"
		Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._shpDAQ_stab_5})
		Me.ShapeContainer2.Size = New System.Drawing.Size(667, 26)
		Me.ShapeContainer2.TabIndex = 145
		Me.ShapeContainer2.TabStop = False
		'
		'_shpDAQ_stab_5
		'
		Me._shpDAQ_stab_5.BackColor = System.Drawing.SystemColors.Window
		Me._shpDAQ_stab_5.BorderColor = System.Drawing.SystemColors.WindowText
		Me._shpDAQ_stab_5.FillColor = System.Drawing.Color.Red
		Me._shpDAQ_stab_5.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me._shpDAQ_stab_5.Location = New System.Drawing.Point(468, 3)
		Me._shpDAQ_stab_5.Name = "_shpDAQ_stab_5"
		Me._shpDAQ_stab_5.Size = New System.Drawing.Size(13, 13)
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpDisplay_Run, Me.shpDisplay_Reset, Me.shpDisplay_Pause})
		Me.ShapeContainer1.Size = New System.Drawing.Size(249, 69)
		Me.ShapeContainer1.TabIndex = 44
		Me.ShapeContainer1.TabStop = False
		'
		'shpDisplay_Run
		'
		Me.shpDisplay_Run.BackColor = System.Drawing.SystemColors.Window
		Me.shpDisplay_Run.BorderColor = System.Drawing.SystemColors.WindowText
		Me.shpDisplay_Run.FillColor = System.Drawing.Color.Green
		Me.shpDisplay_Run.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpDisplay_Run.Location = New System.Drawing.Point(42, 1)
		Me.shpDisplay_Run.Name = "shpDisplay_Run"
		Me.shpDisplay_Run.Size = New System.Drawing.Size(13, 13)
		Me.shpDisplay_Run.Visible = False
		'
		'shpDisplay_Reset
		'
		Me.shpDisplay_Reset.BackColor = System.Drawing.SystemColors.Window
		Me.shpDisplay_Reset.BorderColor = System.Drawing.SystemColors.WindowText
		Me.shpDisplay_Reset.FillColor = System.Drawing.Color.Green
		Me.shpDisplay_Reset.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpDisplay_Reset.Location = New System.Drawing.Point(192, 1)
		Me.shpDisplay_Reset.Name = "shpDisplay_Reset"
		Me.shpDisplay_Reset.Size = New System.Drawing.Size(13, 13)
		Me.shpDisplay_Reset.Visible = False
		'
		'shpDisplay_Pause
		'
		Me.shpDisplay_Pause.BackColor = System.Drawing.SystemColors.Window
		Me.shpDisplay_Pause.BorderColor = System.Drawing.SystemColors.WindowText
		Me.shpDisplay_Pause.FillColor = System.Drawing.Color.Green
		Me.shpDisplay_Pause.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpDisplay_Pause.Location = New System.Drawing.Point(115, 1)
		Me.shpDisplay_Pause.Name = "shpDisplay_Pause"
		Me.shpDisplay_Pause.Size = New System.Drawing.Size(13, 13)
		Me.shpDisplay_Pause.Visible = False
		'
		'cmdConfig
		'
		Me.cmdConfig.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConfig.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConfig.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConfig.Location = New System.Drawing.Point(516, 5)
		Me.cmdConfig.Name = "cmdConfig"
		Me.cmdConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConfig.Size = New System.Drawing.Size(76, 34)
		Me.cmdConfig.TabIndex = 66
		Me.cmdConfig.Text = "acquisition configuration"
		Me.cmdConfig.UseVisualStyleBackColor = False
		'
		'FrameAveraging
		'
		Me.FrameAveraging.BackColor = System.Drawing.SystemColors.Control
		Me.FrameAveraging.Controls.Add(Me.CheckPeriod_Avgerage_CTR)
		Me.FrameAveraging.Controls.Add(Me.txtDAQAverage)
		Me.FrameAveraging.Controls.Add(Me.cboUnit_Period_Average)
		Me.FrameAveraging.Controls.Add(Me.txtPeriod_Average)
		Me.FrameAveraging.Controls.Add(Me.CheckPeriod_Average)
		Me.FrameAveraging.Controls.Add(Me.lblAverage)
		Me.FrameAveraging.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameAveraging.Location = New System.Drawing.Point(592, 0)
		Me.FrameAveraging.Name = "FrameAveraging"
		Me.FrameAveraging.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameAveraging.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameAveraging.Size = New System.Drawing.Size(181, 74)
		Me.FrameAveraging.TabIndex = 148
		Me.FrameAveraging.TabStop = False
		Me.FrameAveraging.Text = "Averaging"
		'
		'CheckPeriod_Avgerage_CTR
		'
		Me.CheckPeriod_Avgerage_CTR.BackColor = System.Drawing.SystemColors.Control
		Me.CheckPeriod_Avgerage_CTR.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPeriod_Avgerage_CTR.ForeColor = System.Drawing.Color.Black
		Me.CheckPeriod_Avgerage_CTR.Location = New System.Drawing.Point(64, 53)
		Me.CheckPeriod_Avgerage_CTR.Name = "CheckPeriod_Avgerage_CTR"
		Me.CheckPeriod_Avgerage_CTR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPeriod_Avgerage_CTR.Size = New System.Drawing.Size(101, 19)
		Me.CheckPeriod_Avgerage_CTR.TabIndex = 154
		Me.CheckPeriod_Avgerage_CTR.Text = "CTR total period"
		Me.CheckPeriod_Avgerage_CTR.UseVisualStyleBackColor = False
		'
		'txtDAQAverage
		'
		Me.txtDAQAverage.AcceptsReturn = True
		Me.txtDAQAverage.BackColor = System.Drawing.SystemColors.Window
		Me.txtDAQAverage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDAQAverage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDAQAverage.Location = New System.Drawing.Point(17, 32)
		Me.txtDAQAverage.MaxLength = 0
		Me.txtDAQAverage.Name = "txtDAQAverage"
		Me.txtDAQAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDAQAverage.Size = New System.Drawing.Size(41, 20)
		Me.txtDAQAverage.TabIndex = 152
		Me.txtDAQAverage.Text = "1"
		'
		'cboUnit_Period_Average
		'
		Me.cboUnit_Period_Average.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Period_Average.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Period_Average.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Period_Average.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Period_Average.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Period_Average.Location = New System.Drawing.Point(115, 32)
		Me.cboUnit_Period_Average.Name = "cboUnit_Period_Average"
		Me.cboUnit_Period_Average.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Period_Average.Size = New System.Drawing.Size(53, 21)
		Me.cboUnit_Period_Average.TabIndex = 151
		'
		'txtPeriod_Average
		'
		Me.txtPeriod_Average.AcceptsReturn = True
		Me.txtPeriod_Average.BackColor = System.Drawing.SystemColors.Window
		Me.txtPeriod_Average.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPeriod_Average.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPeriod_Average.Location = New System.Drawing.Point(64, 32)
		Me.txtPeriod_Average.MaxLength = 0
		Me.txtPeriod_Average.Name = "txtPeriod_Average"
		Me.txtPeriod_Average.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPeriod_Average.Size = New System.Drawing.Size(45, 20)
		Me.txtPeriod_Average.TabIndex = 150
		Me.txtPeriod_Average.Text = "1000.00"
		'
		'CheckPeriod_Average
		'
		Me.CheckPeriod_Average.BackColor = System.Drawing.SystemColors.Control
		Me.CheckPeriod_Average.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPeriod_Average.ForeColor = System.Drawing.Color.Black
		Me.CheckPeriod_Average.Location = New System.Drawing.Point(64, 12)
		Me.CheckPeriod_Average.Name = "CheckPeriod_Average"
		Me.CheckPeriod_Average.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPeriod_Average.Size = New System.Drawing.Size(101, 18)
		Me.CheckPeriod_Average.TabIndex = 149
		Me.CheckPeriod_Average.Text = "specific period"
		Me.CheckPeriod_Average.UseVisualStyleBackColor = False
		'
		'lblAverage
		'
		Me.lblAverage.BackColor = System.Drawing.Color.Transparent
		Me.lblAverage.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAverage.ForeColor = System.Drawing.Color.Black
		Me.lblAverage.Location = New System.Drawing.Point(28, 14)
		Me.lblAverage.Name = "lblAverage"
		Me.lblAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAverage.Size = New System.Drawing.Size(13, 11)
		Me.lblAverage.TabIndex = 153
		Me.lblAverage.Text = "n"
		'
		'FrameDAQ_ControlPanel
		'
		Me.FrameDAQ_ControlPanel.BackColor = System.Drawing.SystemColors.Control
		Me.FrameDAQ_ControlPanel.Controls.Add(Me.CheckDAQ_Graph_Temperature)
		Me.FrameDAQ_ControlPanel.Controls.Add(Me.CheckDAQ_ControlPanel)
		Me.FrameDAQ_ControlPanel.Controls.Add(Me.cmdAnot)
		Me.FrameDAQ_ControlPanel.Controls.Add(Me.txtAnot)
		Me.FrameDAQ_ControlPanel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameDAQ_ControlPanel.Location = New System.Drawing.Point(222, 476)
		Me.FrameDAQ_ControlPanel.Name = "FrameDAQ_ControlPanel"
		Me.FrameDAQ_ControlPanel.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameDAQ_ControlPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameDAQ_ControlPanel.Size = New System.Drawing.Size(551, 45)
		Me.FrameDAQ_ControlPanel.TabIndex = 68
		Me.FrameDAQ_ControlPanel.TabStop = False
		'
		'CheckDAQ_Graph_Temperature
		'
		Me.CheckDAQ_Graph_Temperature.BackColor = System.Drawing.SystemColors.Control
		Me.CheckDAQ_Graph_Temperature.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckDAQ_Graph_Temperature.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckDAQ_Graph_Temperature.Location = New System.Drawing.Point(4, 16)
		Me.CheckDAQ_Graph_Temperature.Name = "CheckDAQ_Graph_Temperature"
		Me.CheckDAQ_Graph_Temperature.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckDAQ_Graph_Temperature.Size = New System.Drawing.Size(117, 17)
		Me.CheckDAQ_Graph_Temperature.TabIndex = 145
		Me.CheckDAQ_Graph_Temperature.Text = "Graph temperature"
		Me.CheckDAQ_Graph_Temperature.UseVisualStyleBackColor = False
		'
		'CheckDAQ_ControlPanel
		'
		Me.CheckDAQ_ControlPanel.BackColor = System.Drawing.SystemColors.Control
		Me.CheckDAQ_ControlPanel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckDAQ_ControlPanel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckDAQ_ControlPanel.Location = New System.Drawing.Point(126, 16)
		Me.CheckDAQ_ControlPanel.Name = "CheckDAQ_ControlPanel"
		Me.CheckDAQ_ControlPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckDAQ_ControlPanel.Size = New System.Drawing.Size(108, 17)
		Me.CheckDAQ_ControlPanel.TabIndex = 71
		Me.CheckDAQ_ControlPanel.Text = "Graph Control Panel"
		Me.CheckDAQ_ControlPanel.UseVisualStyleBackColor = False
		'
		'cmdAnot
		'
		Me.cmdAnot.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAnot.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAnot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAnot.Location = New System.Drawing.Point(240, 8)
		Me.cmdAnot.Name = "cmdAnot"
		Me.cmdAnot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAnot.Size = New System.Drawing.Size(69, 35)
		Me.cmdAnot.TabIndex = 70
		Me.cmdAnot.Text = "insert comment"
		Me.cmdAnot.UseVisualStyleBackColor = False
		'
		'txtAnot
		'
		Me.txtAnot.AcceptsReturn = True
		Me.txtAnot.BackColor = System.Drawing.SystemColors.Window
		Me.txtAnot.CausesValidation = False
		Me.txtAnot.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAnot.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAnot.Location = New System.Drawing.Point(314, 8)
		Me.txtAnot.MaxLength = 0
		Me.txtAnot.Multiline = True
		Me.txtAnot.Name = "txtAnot"
		Me.txtAnot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAnot.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtAnot.Size = New System.Drawing.Size(233, 33)
		Me.txtAnot.TabIndex = 69
		'
		'tmrScan
		'
		Me.tmrScan.Interval = 1000
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.CausesValidation = False
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(912, 32)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(73, 25)
		Me.cmdValidate.TabIndex = 54
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'FrameFile_recording
		'
		Me.FrameFile_recording.BackColor = System.Drawing.SystemColors.Control
		Me.FrameFile_recording.Controls.Add(Me.cboUnit_Autorecord)
		Me.FrameFile_recording.Controls.Add(Me.TxtAutoRecord)
		Me.FrameFile_recording.Controls.Add(Me.lbl_Temp)
		Me.FrameFile_recording.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameFile_recording.Location = New System.Drawing.Point(584, 524)
		Me.FrameFile_recording.Name = "FrameFile_recording"
		Me.FrameFile_recording.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameFile_recording.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameFile_recording.Size = New System.Drawing.Size(189, 69)
		Me.FrameFile_recording.TabIndex = 51
		Me.FrameFile_recording.TabStop = False
		Me.FrameFile_recording.Text = "file recording every"
		'
		'cboUnit_Autorecord
		'
		Me.cboUnit_Autorecord.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Autorecord.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Autorecord.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Autorecord.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Autorecord.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Autorecord.Location = New System.Drawing.Point(104, 24)
		Me.cboUnit_Autorecord.Name = "cboUnit_Autorecord"
		Me.cboUnit_Autorecord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Autorecord.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Autorecord.TabIndex = 53
		'
		'TxtAutoRecord
		'
		Me.TxtAutoRecord.AcceptsReturn = True
		Me.TxtAutoRecord.BackColor = System.Drawing.SystemColors.Window
		Me.TxtAutoRecord.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtAutoRecord.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtAutoRecord.Location = New System.Drawing.Point(24, 24)
		Me.TxtAutoRecord.MaxLength = 0
		Me.TxtAutoRecord.Name = "TxtAutoRecord"
		Me.TxtAutoRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtAutoRecord.Size = New System.Drawing.Size(65, 20)
		Me.TxtAutoRecord.TabIndex = 52
		Me.TxtAutoRecord.Text = "000"
		Me.TxtAutoRecord.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl_Temp
		'
		Me.lbl_Temp.BackColor = System.Drawing.Color.Transparent
		Me.lbl_Temp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Temp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Temp.Location = New System.Drawing.Point(8, 48)
		Me.lbl_Temp.Name = "lbl_Temp"
		Me.lbl_Temp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Temp.Size = New System.Drawing.Size(177, 17)
		Me.lbl_Temp.TabIndex = 60
		Me.lbl_Temp.Text = "saved in Windows ""Temp"" folder"
		'
		'FrameNbPoints
		'
		Me.FrameNbPoints.BackColor = System.Drawing.SystemColors.Control
		Me.FrameNbPoints.Controls.Add(Me.txtMaxPoints_Display)
		Me.FrameNbPoints.Controls.Add(Me.txtPoints_Display)
		Me.FrameNbPoints.Controls.Add(Me._lbl_FrameNbPoints_0)
		Me.FrameNbPoints.Controls.Add(Me._lbl_FrameNbPoints_1)
		Me.FrameNbPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameNbPoints.Location = New System.Drawing.Point(400, 524)
		Me.FrameNbPoints.Name = "FrameNbPoints"
		Me.FrameNbPoints.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameNbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameNbPoints.Size = New System.Drawing.Size(177, 69)
		Me.FrameNbPoints.TabIndex = 46
		Me.FrameNbPoints.TabStop = False
		Me.FrameNbPoints.Text = "Nb points"
		'
		'txtMaxPoints_Display
		'
		Me.txtMaxPoints_Display.AcceptsReturn = True
		Me.txtMaxPoints_Display.BackColor = System.Drawing.SystemColors.Window
		Me.txtMaxPoints_Display.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMaxPoints_Display.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMaxPoints_Display.Location = New System.Drawing.Point(96, 42)
		Me.txtMaxPoints_Display.MaxLength = 0
		Me.txtMaxPoints_Display.Name = "txtMaxPoints_Display"
		Me.txtMaxPoints_Display.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMaxPoints_Display.Size = New System.Drawing.Size(65, 20)
		Me.txtMaxPoints_Display.TabIndex = 48
		Me.txtMaxPoints_Display.Text = "000"
		Me.txtMaxPoints_Display.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPoints_Display
		'
		Me.txtPoints_Display.AcceptsReturn = True
		Me.txtPoints_Display.BackColor = System.Drawing.SystemColors.Window
		Me.txtPoints_Display.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPoints_Display.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPoints_Display.Location = New System.Drawing.Point(96, 16)
		Me.txtPoints_Display.MaxLength = 0
		Me.txtPoints_Display.Name = "txtPoints_Display"
		Me.txtPoints_Display.ReadOnly = True
		Me.txtPoints_Display.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPoints_Display.Size = New System.Drawing.Size(65, 20)
		Me.txtPoints_Display.TabIndex = 47
		Me.txtPoints_Display.Text = "000"
		Me.txtPoints_Display.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_lbl_FrameNbPoints_0
		'
		Me._lbl_FrameNbPoints_0.BackColor = System.Drawing.Color.Transparent
		Me._lbl_FrameNbPoints_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_FrameNbPoints_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_FrameNbPoints_0.Location = New System.Drawing.Point(8, 19)
		Me._lbl_FrameNbPoints_0.Name = "_lbl_FrameNbPoints_0"
		Me._lbl_FrameNbPoints_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_FrameNbPoints_0.Size = New System.Drawing.Size(81, 17)
		Me._lbl_FrameNbPoints_0.TabIndex = 50
		Me._lbl_FrameNbPoints_0.Text = "recorded"
		'
		'_lbl_FrameNbPoints_1
		'
		Me._lbl_FrameNbPoints_1.BackColor = System.Drawing.Color.Transparent
		Me._lbl_FrameNbPoints_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_FrameNbPoints_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_FrameNbPoints_1.Location = New System.Drawing.Point(8, 43)
		Me._lbl_FrameNbPoints_1.Name = "_lbl_FrameNbPoints_1"
		Me._lbl_FrameNbPoints_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_FrameNbPoints_1.Size = New System.Drawing.Size(73, 17)
		Me._lbl_FrameNbPoints_1.TabIndex = 49
		Me._lbl_FrameNbPoints_1.Text = "maximum"
		'
		'FrameElapsed_time
		'
		Me.FrameElapsed_time.BackColor = System.Drawing.SystemColors.Control
		Me.FrameElapsed_time.Controls.Add(Me.txtDuration)
		Me.FrameElapsed_time.Controls.Add(Me.cboUnit_Duration)
		Me.FrameElapsed_time.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameElapsed_time.Location = New System.Drawing.Point(224, 544)
		Me.FrameElapsed_time.Name = "FrameElapsed_time"
		Me.FrameElapsed_time.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameElapsed_time.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameElapsed_time.Size = New System.Drawing.Size(169, 49)
		Me.FrameElapsed_time.TabIndex = 40
		Me.FrameElapsed_time.TabStop = False
		Me.FrameElapsed_time.Text = "elapsed time"
		'
		'txtDuration
		'
		Me.txtDuration.AcceptsReturn = True
		Me.txtDuration.BackColor = System.Drawing.SystemColors.Window
		Me.txtDuration.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDuration.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDuration.Location = New System.Drawing.Point(8, 20)
		Me.txtDuration.MaxLength = 0
		Me.txtDuration.Name = "txtDuration"
		Me.txtDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDuration.Size = New System.Drawing.Size(65, 20)
		Me.txtDuration.TabIndex = 42
		Me.txtDuration.Text = "000"
		Me.txtDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cboUnit_Duration
		'
		Me.cboUnit_Duration.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Duration.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Duration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Duration.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Duration.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Duration.Location = New System.Drawing.Point(88, 21)
		Me.cboUnit_Duration.Name = "cboUnit_Duration"
		Me.cboUnit_Duration.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Duration.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Duration.TabIndex = 41
		'
		'FrameAcquisition_Period
		'
		Me.FrameAcquisition_Period.BackColor = System.Drawing.SystemColors.Control
		Me.FrameAcquisition_Period.Controls.Add(Me.txtPeriod_asked)
		Me.FrameAcquisition_Period.Controls.Add(Me.cboUnit_Period)
		Me.FrameAcquisition_Period.Controls.Add(Me.checkTimeWindow)
		Me.FrameAcquisition_Period.Controls.Add(Me.txtTimeWindow)
		Me.FrameAcquisition_Period.Controls.Add(Me._lbl_FrameAcquisition_Period_1)
		Me.FrameAcquisition_Period.Controls.Add(Me._lbl_FrameAcquisition_Period_0)
		Me.FrameAcquisition_Period.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameAcquisition_Period.Location = New System.Drawing.Point(528, 72)
		Me.FrameAcquisition_Period.Name = "FrameAcquisition_Period"
		Me.FrameAcquisition_Period.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameAcquisition_Period.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameAcquisition_Period.Size = New System.Drawing.Size(245, 65)
		Me.FrameAcquisition_Period.TabIndex = 34
		Me.FrameAcquisition_Period.TabStop = False
		'
		'txtPeriod_asked
		'
		Me.txtPeriod_asked.AcceptsReturn = True
		Me.txtPeriod_asked.BackColor = System.Drawing.SystemColors.Window
		Me.txtPeriod_asked.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPeriod_asked.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPeriod_asked.Location = New System.Drawing.Point(104, 12)
		Me.txtPeriod_asked.MaxLength = 0
		Me.txtPeriod_asked.Name = "txtPeriod_asked"
		Me.txtPeriod_asked.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPeriod_asked.Size = New System.Drawing.Size(65, 20)
		Me.txtPeriod_asked.TabIndex = 38
		Me.txtPeriod_asked.Text = "000"
		Me.txtPeriod_asked.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cboUnit_Period
		'
		Me.cboUnit_Period.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Period.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Period.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Period.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Period.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Period.Location = New System.Drawing.Point(176, 38)
		Me.cboUnit_Period.Name = "cboUnit_Period"
		Me.cboUnit_Period.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Period.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Period.TabIndex = 37
		'
		'checkTimeWindow
		'
		Me.checkTimeWindow.AutoSize = True
		Me.checkTimeWindow.BackColor = System.Drawing.SystemColors.Control
		Me.checkTimeWindow.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkTimeWindow.ForeColor = System.Drawing.Color.Black
		Me.checkTimeWindow.Location = New System.Drawing.Point(12, 40)
		Me.checkTimeWindow.Name = "checkTimeWindow"
		Me.checkTimeWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkTimeWindow.Size = New System.Drawing.Size(84, 17)
		Me.checkTimeWindow.TabIndex = 36
		Me.checkTimeWindow.Text = "time window"
		Me.checkTimeWindow.UseVisualStyleBackColor = False
		'
		'txtTimeWindow
		'
		Me.txtTimeWindow.AcceptsReturn = True
		Me.txtTimeWindow.BackColor = System.Drawing.SystemColors.Window
		Me.txtTimeWindow.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTimeWindow.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTimeWindow.Location = New System.Drawing.Point(104, 38)
		Me.txtTimeWindow.MaxLength = 0
		Me.txtTimeWindow.Name = "txtTimeWindow"
		Me.txtTimeWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTimeWindow.Size = New System.Drawing.Size(65, 20)
		Me.txtTimeWindow.TabIndex = 35
		'
		'_lbl_FrameAcquisition_Period_1
		'
		Me._lbl_FrameAcquisition_Period_1.BackColor = System.Drawing.Color.Transparent
		Me._lbl_FrameAcquisition_Period_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_FrameAcquisition_Period_1.ForeColor = System.Drawing.Color.Black
		Me._lbl_FrameAcquisition_Period_1.Location = New System.Drawing.Point(172, 12)
		Me._lbl_FrameAcquisition_Period_1.Name = "_lbl_FrameAcquisition_Period_1"
		Me._lbl_FrameAcquisition_Period_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_FrameAcquisition_Period_1.Size = New System.Drawing.Size(69, 25)
		Me._lbl_FrameAcquisition_Period_1.TabIndex = 67
		'
		'_lbl_FrameAcquisition_Period_0
		'
		Me._lbl_FrameAcquisition_Period_0.BackColor = System.Drawing.Color.Transparent
		Me._lbl_FrameAcquisition_Period_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_FrameAcquisition_Period_0.ForeColor = System.Drawing.Color.Black
		Me._lbl_FrameAcquisition_Period_0.Location = New System.Drawing.Point(8, 12)
		Me._lbl_FrameAcquisition_Period_0.Name = "_lbl_FrameAcquisition_Period_0"
		Me._lbl_FrameAcquisition_Period_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_FrameAcquisition_Period_0.Size = New System.Drawing.Size(97, 33)
		Me._lbl_FrameAcquisition_Period_0.TabIndex = 39
		Me._lbl_FrameAcquisition_Period_0.Text = "acquisition period"
		'
		'Frame_CMD_Run
		'
		Me.Frame_CMD_Run.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_CMD_Run.Controls.Add(Me.cmdDisplay_Run)
		Me.Frame_CMD_Run.Controls.Add(Me.cmdDisplay_Reset)
		Me.Frame_CMD_Run.Controls.Add(Me.cmdDisplay_Pause)
		Me.Frame_CMD_Run.Controls.Add(Me.lblDisplay_Memory)
		Me.Frame_CMD_Run.Controls.Add(Me.ShapeContainer1)
		Me.Frame_CMD_Run.ForeColor = System.Drawing.Color.Red
		Me.Frame_CMD_Run.Location = New System.Drawing.Point(8, 55)
		Me.Frame_CMD_Run.Name = "Frame_CMD_Run"
		Me.Frame_CMD_Run.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_CMD_Run.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_CMD_Run.Size = New System.Drawing.Size(249, 82)
		Me.Frame_CMD_Run.TabIndex = 30
		Me.Frame_CMD_Run.TabStop = False
		'
		'lblDisplay_Memory
		'
		Me.lblDisplay_Memory.BackColor = System.Drawing.Color.Red
		Me.lblDisplay_Memory.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDisplay_Memory.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDisplay_Memory.Location = New System.Drawing.Point(32, 59)
		Me.lblDisplay_Memory.Name = "lblDisplay_Memory"
		Me.lblDisplay_Memory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDisplay_Memory.Size = New System.Drawing.Size(169, 17)
		Me.lblDisplay_Memory.TabIndex = 43
		Me.lblDisplay_Memory.Text = " maximum nb of  points"
		Me.lblDisplay_Memory.Visible = False
		'
		'PictureLogo_Licenced_Client
		'
		Me.PictureLogo_Licenced_Client.BackColor = System.Drawing.SystemColors.Window
		Me.PictureLogo_Licenced_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureLogo_Licenced_Client.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureLogo_Licenced_Client.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PictureLogo_Licenced_Client.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PictureLogo_Licenced_Client.Location = New System.Drawing.Point(8, 4)
		Me.PictureLogo_Licenced_Client.Name = "PictureLogo_Licenced_Client"
		Me.PictureLogo_Licenced_Client.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureLogo_Licenced_Client.Size = New System.Drawing.Size(114, 51)
		Me.PictureLogo_Licenced_Client.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureLogo_Licenced_Client.TabIndex = 29
		Me.PictureLogo_Licenced_Client.TabStop = False
		'
		'cmdSave_QUARIDOR
		'
		Me.cmdSave_QUARIDOR.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave_QUARIDOR.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave_QUARIDOR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave_QUARIDOR.Location = New System.Drawing.Point(8, 556)
		Me.cmdSave_QUARIDOR.Name = "cmdSave_QUARIDOR"
		Me.cmdSave_QUARIDOR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave_QUARIDOR.Size = New System.Drawing.Size(201, 33)
		Me.cmdSave_QUARIDOR.TabIndex = 24
		Me.cmdSave_QUARIDOR.Text = "save as QUARIDOR files"
		Me.cmdSave_QUARIDOR.UseVisualStyleBackColor = False
		'
		'cmdExcel
		'
		Me.cmdExcel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExcel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExcel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExcel.Location = New System.Drawing.Point(40, 516)
		Me.cmdExcel.Name = "cmdExcel"
		Me.cmdExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExcel.Size = New System.Drawing.Size(137, 33)
		Me.cmdExcel.TabIndex = 23
		Me.cmdExcel.Text = "export ASCII"
		Me.cmdExcel.UseVisualStyleBackColor = False
		'
		'FrameDAQ_Infos
		'
		Me.FrameDAQ_Infos.BackColor = System.Drawing.SystemColors.Control
		Me.FrameDAQ_Infos.Controls.Add(Me.txtDAQ_SampleNb)
		Me.FrameDAQ_Infos.Controls.Add(Me.cmdLoad_x)
		Me.FrameDAQ_Infos.Controls.Add(Me.cmdDaq_Infos)
		Me.FrameDAQ_Infos.Controls.Add(Me.cmdDaq_SampleFluids)
		Me.FrameDAQ_Infos.Controls.Add(Me.cmdDaq_experiment)
		Me.FrameDAQ_Infos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameDAQ_Infos.Location = New System.Drawing.Point(128, -4)
		Me.FrameDAQ_Infos.Name = "FrameDAQ_Infos"
		Me.FrameDAQ_Infos.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameDAQ_Infos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameDAQ_Infos.Size = New System.Drawing.Size(385, 53)
		Me.FrameDAQ_Infos.TabIndex = 7
		Me.FrameDAQ_Infos.TabStop = False
		'
		'txtDAQ_SampleNb
		'
		Me.txtDAQ_SampleNb.Location = New System.Drawing.Point(9, 18)
		Me.txtDAQ_SampleNb.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
		Me.txtDAQ_SampleNb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.txtDAQ_SampleNb.Name = "txtDAQ_SampleNb"
		Me.txtDAQ_SampleNb.Size = New System.Drawing.Size(47, 20)
		Me.txtDAQ_SampleNb.TabIndex = 158
		Me.txtDAQ_SampleNb.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'cmdLoad_x
		'
		Me.cmdLoad_x.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLoad_x.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLoad_x.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLoad_x.Location = New System.Drawing.Point(309, 16)
		Me.cmdLoad_x.Name = "cmdLoad_x"
		Me.cmdLoad_x.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLoad_x.Size = New System.Drawing.Size(65, 25)
		Me.cmdLoad_x.TabIndex = 157
		Me.cmdLoad_x.Text = "Load x"
		Me.cmdLoad_x.UseVisualStyleBackColor = False
		'
		'cmdDaq_Infos
		'
		Me.cmdDaq_Infos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDaq_Infos.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDaq_Infos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDaq_Infos.Location = New System.Drawing.Point(61, 16)
		Me.cmdDaq_Infos.Name = "cmdDaq_Infos"
		Me.cmdDaq_Infos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDaq_Infos.Size = New System.Drawing.Size(49, 25)
		Me.cmdDaq_Infos.TabIndex = 10
		Me.cmdDaq_Infos.Text = "info"
		Me.cmdDaq_Infos.UseVisualStyleBackColor = False
		'
		'cmdDaq_SampleFluids
		'
		Me.cmdDaq_SampleFluids.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDaq_SampleFluids.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDaq_SampleFluids.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDaq_SampleFluids.Location = New System.Drawing.Point(117, 16)
		Me.cmdDaq_SampleFluids.Name = "cmdDaq_SampleFluids"
		Me.cmdDaq_SampleFluids.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDaq_SampleFluids.Size = New System.Drawing.Size(97, 25)
		Me.cmdDaq_SampleFluids.TabIndex = 9
		Me.cmdDaq_SampleFluids.Text = "sample/fluids"
		Me.cmdDaq_SampleFluids.UseVisualStyleBackColor = False
		'
		'cmdDaq_experiment
		'
		Me.cmdDaq_experiment.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDaq_experiment.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDaq_experiment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDaq_experiment.Location = New System.Drawing.Point(221, 16)
		Me.cmdDaq_experiment.Name = "cmdDaq_experiment"
		Me.cmdDaq_experiment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDaq_experiment.Size = New System.Drawing.Size(81, 25)
		Me.cmdDaq_experiment.TabIndex = 8
		Me.cmdDaq_experiment.Text = "experiment"
		Me.cmdDaq_experiment.UseVisualStyleBackColor = False
		'
		'Frame_DAQ_Acquisition
		'
		Me.Frame_DAQ_Acquisition.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_DAQ_Acquisition.Controls.Add(Me.txtspeed)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me.lbl_FrameSpeed)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._OptionSpeed_1)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._OptionSpeed_0)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._FrameSample_5)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._CheckSample_Active_5)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._FrameSample_4)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._CheckSample_Active_4)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._FrameSample_3)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._CheckSample_Active_3)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._FrameSample_2)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._CheckSample_Active_2)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._FrameSample_1)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._CheckSample_Active_1)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me.FrameSpeed)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me.cboPc_U)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me.cboSat_U)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me.cboVol_U)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me.cboX_U)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._CheckSample_Active_0)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._FrameSample_0)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_9)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_8)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_7)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_6)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_5)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_4)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_3)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_0)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_1)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_10)
		Me.Frame_DAQ_Acquisition.Controls.Add(Me._lbl_Frame_DAQ_Acquisition_2)
		Me.Frame_DAQ_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_DAQ_Acquisition.Location = New System.Drawing.Point(8, 136)
		Me.Frame_DAQ_Acquisition.Name = "Frame_DAQ_Acquisition"
		Me.Frame_DAQ_Acquisition.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_DAQ_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_DAQ_Acquisition.Size = New System.Drawing.Size(765, 341)
		Me.Frame_DAQ_Acquisition.TabIndex = 0
		Me.Frame_DAQ_Acquisition.TabStop = False
		Me.Frame_DAQ_Acquisition.Text = "acquisition"
		'
		'txtspeed
		'
		Me.txtspeed.AcceptsReturn = True
		Me.txtspeed.BackColor = System.Drawing.SystemColors.Window
		Me.txtspeed.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtspeed.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtspeed.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtspeed.Location = New System.Drawing.Point(690, 317)
		Me.txtspeed.MaxLength = 0
		Me.txtspeed.Name = "txtspeed"
		Me.txtspeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtspeed.Size = New System.Drawing.Size(65, 22)
		Me.txtspeed.TabIndex = 158
		Me.txtspeed.Text = "000"
		Me.txtspeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lbl_FrameSpeed
		'
		Me.lbl_FrameSpeed.BackColor = System.Drawing.Color.Transparent
		Me.lbl_FrameSpeed.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_FrameSpeed.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_FrameSpeed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_FrameSpeed.Location = New System.Drawing.Point(393, 320)
		Me.lbl_FrameSpeed.Name = "lbl_FrameSpeed"
		Me.lbl_FrameSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_FrameSpeed.Size = New System.Drawing.Size(85, 17)
		Me.lbl_FrameSpeed.TabIndex = 157
		Me.lbl_FrameSpeed.Text = "speed (rpm)"
		'
		'_OptionSpeed_1
		'
		Me._OptionSpeed_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionSpeed_1.Checked = True
		Me._OptionSpeed_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionSpeed_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionSpeed_1.Location = New System.Drawing.Point(567, 320)
		Me._OptionSpeed_1.Name = "_OptionSpeed_1"
		Me._OptionSpeed_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionSpeed_1.Size = New System.Drawing.Size(115, 17)
		Me._OptionSpeed_1.TabIndex = 147
		Me._OptionSpeed_1.TabStop = True
		Me._OptionSpeed_1.Text = "acquisition output"
		Me._OptionSpeed_1.UseVisualStyleBackColor = False
		'
		'_OptionSpeed_0
		'
		Me._OptionSpeed_0.BackColor = System.Drawing.SystemColors.Control
		Me._OptionSpeed_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionSpeed_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionSpeed_0.Location = New System.Drawing.Point(491, 320)
		Me._OptionSpeed_0.Name = "_OptionSpeed_0"
		Me._OptionSpeed_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionSpeed_0.Size = New System.Drawing.Size(76, 17)
		Me._OptionSpeed_0.TabIndex = 146
		Me._OptionSpeed_0.TabStop = True
		Me._OptionSpeed_0.Text = "user input"
		Me._OptionSpeed_0.UseVisualStyleBackColor = False
		'
		'_FrameSample_5
		'
		Me._FrameSample_5.BackColor = System.Drawing.SystemColors.Control
		Me._FrameSample_5.Controls.Add(Me._CheckDAQ_GraphxCor_5)
		Me._FrameSample_5.Controls.Add(Me._txtDAQ_Vol_5)
		Me._FrameSample_5.Controls.Add(Me._txtDAQ_Sat_5)
		Me._FrameSample_5.Controls.Add(Me._txtDAQ_Pc_5)
		Me._FrameSample_5.Controls.Add(Me._txtDAQ_xInit_5)
		Me._FrameSample_5.Controls.Add(Me._CheckDAQ_xInit_auto_5)
		Me._FrameSample_5.Controls.Add(Me._txtDAQ_x_5)
		Me._FrameSample_5.Controls.Add(Me._CheckDAQ_Graphx_5)
		Me._FrameSample_5.Controls.Add(Me._CheckDAQ_GraphV_5)
		Me._FrameSample_5.Controls.Add(Me._CheckDAQ_GraphSat_5)
		Me._FrameSample_5.Controls.Add(Me._CheckDAQ_GraphPc_5)
		Me._FrameSample_5.Controls.Add(Me._txtDAQ_xCor_5)
		Me._FrameSample_5.Controls.Add(Me.ShapeContainer2)
		Me._FrameSample_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameSample_5.Location = New System.Drawing.Point(92, 248)
		Me._FrameSample_5.Name = "_FrameSample_5"
		Me._FrameSample_5.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameSample_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameSample_5.Size = New System.Drawing.Size(667, 39)
		Me._FrameSample_5.TabIndex = 133
		Me._FrameSample_5.TabStop = False
		'
		'_CheckDAQ_GraphxCor_5
		'
		Me._CheckDAQ_GraphxCor_5.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphxCor_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphxCor_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphxCor_5.Location = New System.Drawing.Point(537, 16)
		Me._CheckDAQ_GraphxCor_5.Name = "_CheckDAQ_GraphxCor_5"
		Me._CheckDAQ_GraphxCor_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphxCor_5.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphxCor_5.TabIndex = 143
		Me._CheckDAQ_GraphxCor_5.UseVisualStyleBackColor = False
		'
		'_txtDAQ_Vol_5
		'
		Me._txtDAQ_Vol_5.AcceptsReturn = True
		Me._txtDAQ_Vol_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Vol_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Vol_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Vol_5.Location = New System.Drawing.Point(249, 10)
		Me._txtDAQ_Vol_5.MaxLength = 0
		Me._txtDAQ_Vol_5.Name = "_txtDAQ_Vol_5"
		Me._txtDAQ_Vol_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Vol_5.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Vol_5.TabIndex = 144
		Me._txtDAQ_Vol_5.Text = "Text1"
		Me._txtDAQ_Vol_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Sat_5
		'
		Me._txtDAQ_Sat_5.AcceptsReturn = True
		Me._txtDAQ_Sat_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Sat_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Sat_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Sat_5.Location = New System.Drawing.Point(318, 10)
		Me._txtDAQ_Sat_5.MaxLength = 0
		Me._txtDAQ_Sat_5.Name = "_txtDAQ_Sat_5"
		Me._txtDAQ_Sat_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Sat_5.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Sat_5.TabIndex = 143
		Me._txtDAQ_Sat_5.Text = "Text1"
		Me._txtDAQ_Sat_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Pc_5
		'
		Me._txtDAQ_Pc_5.AcceptsReturn = True
		Me._txtDAQ_Pc_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Pc_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Pc_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Pc_5.Location = New System.Drawing.Point(386, 10)
		Me._txtDAQ_Pc_5.MaxLength = 0
		Me._txtDAQ_Pc_5.Name = "_txtDAQ_Pc_5"
		Me._txtDAQ_Pc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Pc_5.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Pc_5.TabIndex = 142
		Me._txtDAQ_Pc_5.Text = "Text1"
		Me._txtDAQ_Pc_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_xInit_5
		'
		Me._txtDAQ_xInit_5.AcceptsReturn = True
		Me._txtDAQ_xInit_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xInit_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xInit_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xInit_5.Location = New System.Drawing.Point(180, 10)
		Me._txtDAQ_xInit_5.MaxLength = 0
		Me._txtDAQ_xInit_5.Name = "_txtDAQ_xInit_5"
		Me._txtDAQ_xInit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xInit_5.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xInit_5.TabIndex = 141
		Me._txtDAQ_xInit_5.Text = "Text1"
		Me._txtDAQ_xInit_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_xInit_auto_5
		'
		Me._CheckDAQ_xInit_auto_5.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_xInit_auto_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_xInit_auto_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_xInit_auto_5.Location = New System.Drawing.Point(161, 13)
		Me._CheckDAQ_xInit_auto_5.Name = "_CheckDAQ_xInit_auto_5"
		Me._CheckDAQ_xInit_auto_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_xInit_auto_5.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_xInit_auto_5.TabIndex = 140
		Me._CheckDAQ_xInit_auto_5.UseVisualStyleBackColor = False
		'
		'_txtDAQ_x_5
		'
		Me._txtDAQ_x_5.AcceptsReturn = True
		Me._txtDAQ_x_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_x_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_x_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_x_5.Location = New System.Drawing.Point(6, 10)
		Me._txtDAQ_x_5.MaxLength = 0
		Me._txtDAQ_x_5.Name = "_txtDAQ_x_5"
		Me._txtDAQ_x_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_x_5.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_x_5.TabIndex = 139
		Me._txtDAQ_x_5.Text = "1000.000"
		Me._txtDAQ_x_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_Graphx_5
		'
		Me._CheckDAQ_Graphx_5.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_Graphx_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_Graphx_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_Graphx_5.Location = New System.Drawing.Point(501, 16)
		Me._CheckDAQ_Graphx_5.Name = "_CheckDAQ_Graphx_5"
		Me._CheckDAQ_Graphx_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_Graphx_5.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_Graphx_5.TabIndex = 138
		Me._CheckDAQ_Graphx_5.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphV_5
		'
		Me._CheckDAQ_GraphV_5.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphV_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphV_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphV_5.Location = New System.Drawing.Point(573, 16)
		Me._CheckDAQ_GraphV_5.Name = "_CheckDAQ_GraphV_5"
		Me._CheckDAQ_GraphV_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphV_5.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphV_5.TabIndex = 137
		Me._CheckDAQ_GraphV_5.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphSat_5
		'
		Me._CheckDAQ_GraphSat_5.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphSat_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphSat_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphSat_5.Location = New System.Drawing.Point(609, 16)
		Me._CheckDAQ_GraphSat_5.Name = "_CheckDAQ_GraphSat_5"
		Me._CheckDAQ_GraphSat_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphSat_5.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphSat_5.TabIndex = 136
		Me._CheckDAQ_GraphSat_5.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphPc_5
		'
		Me._CheckDAQ_GraphPc_5.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphPc_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphPc_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphPc_5.Location = New System.Drawing.Point(645, 16)
		Me._CheckDAQ_GraphPc_5.Name = "_CheckDAQ_GraphPc_5"
		Me._CheckDAQ_GraphPc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphPc_5.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphPc_5.TabIndex = 135
		Me._CheckDAQ_GraphPc_5.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xCor_5
		'
		Me._txtDAQ_xCor_5.AcceptsReturn = True
		Me._txtDAQ_xCor_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xCor_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xCor_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xCor_5.Location = New System.Drawing.Point(76, 10)
		Me._txtDAQ_xCor_5.MaxLength = 0
		Me._txtDAQ_xCor_5.Name = "_txtDAQ_xCor_5"
		Me._txtDAQ_xCor_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xCor_5.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xCor_5.TabIndex = 134
		Me._txtDAQ_xCor_5.Text = "1000.000"
		Me._txtDAQ_xCor_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckSample_Active_5
		'
		Me._CheckSample_Active_5.BackColor = System.Drawing.SystemColors.Control
		Me._CheckSample_Active_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckSample_Active_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckSample_Active_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckSample_Active_5.Location = New System.Drawing.Point(4, 259)
		Me._CheckSample_Active_5.Name = "_CheckSample_Active_5"
		Me._CheckSample_Active_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckSample_Active_5.Size = New System.Drawing.Size(85, 17)
		Me._CheckSample_Active_5.TabIndex = 132
		Me._CheckSample_Active_5.Text = "sample 6"
		Me._CheckSample_Active_5.UseVisualStyleBackColor = False
		'
		'_FrameSample_4
		'
		Me._FrameSample_4.BackColor = System.Drawing.SystemColors.Control
		Me._FrameSample_4.Controls.Add(Me._CheckDAQ_GraphxCor_4)
		Me._FrameSample_4.Controls.Add(Me._txtDAQ_xCor_4)
		Me._FrameSample_4.Controls.Add(Me._CheckDAQ_GraphPc_4)
		Me._FrameSample_4.Controls.Add(Me._CheckDAQ_GraphSat_4)
		Me._FrameSample_4.Controls.Add(Me._CheckDAQ_GraphV_4)
		Me._FrameSample_4.Controls.Add(Me._CheckDAQ_Graphx_4)
		Me._FrameSample_4.Controls.Add(Me._txtDAQ_x_4)
		Me._FrameSample_4.Controls.Add(Me._CheckDAQ_xInit_auto_4)
		Me._FrameSample_4.Controls.Add(Me._txtDAQ_xInit_4)
		Me._FrameSample_4.Controls.Add(Me._txtDAQ_Pc_4)
		Me._FrameSample_4.Controls.Add(Me._txtDAQ_Sat_4)
		Me._FrameSample_4.Controls.Add(Me._txtDAQ_Vol_4)
		Me._FrameSample_4.Controls.Add(Me.ShapeContainer3)
		Me._FrameSample_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameSample_4.Location = New System.Drawing.Point(92, 207)
		Me._FrameSample_4.Name = "_FrameSample_4"
		Me._FrameSample_4.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameSample_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameSample_4.Size = New System.Drawing.Size(667, 39)
		Me._FrameSample_4.TabIndex = 120
		Me._FrameSample_4.TabStop = False
		'
		'_CheckDAQ_GraphxCor_4
		'
		Me._CheckDAQ_GraphxCor_4.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphxCor_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphxCor_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphxCor_4.Location = New System.Drawing.Point(537, 16)
		Me._CheckDAQ_GraphxCor_4.Name = "_CheckDAQ_GraphxCor_4"
		Me._CheckDAQ_GraphxCor_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphxCor_4.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphxCor_4.TabIndex = 142
		Me._CheckDAQ_GraphxCor_4.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xCor_4
		'
		Me._txtDAQ_xCor_4.AcceptsReturn = True
		Me._txtDAQ_xCor_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xCor_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xCor_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xCor_4.Location = New System.Drawing.Point(76, 10)
		Me._txtDAQ_xCor_4.MaxLength = 0
		Me._txtDAQ_xCor_4.Name = "_txtDAQ_xCor_4"
		Me._txtDAQ_xCor_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xCor_4.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xCor_4.TabIndex = 131
		Me._txtDAQ_xCor_4.Text = "1000.000"
		Me._txtDAQ_xCor_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_GraphPc_4
		'
		Me._CheckDAQ_GraphPc_4.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphPc_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphPc_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphPc_4.Location = New System.Drawing.Point(645, 16)
		Me._CheckDAQ_GraphPc_4.Name = "_CheckDAQ_GraphPc_4"
		Me._CheckDAQ_GraphPc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphPc_4.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphPc_4.TabIndex = 130
		Me._CheckDAQ_GraphPc_4.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphSat_4
		'
		Me._CheckDAQ_GraphSat_4.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphSat_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphSat_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphSat_4.Location = New System.Drawing.Point(609, 16)
		Me._CheckDAQ_GraphSat_4.Name = "_CheckDAQ_GraphSat_4"
		Me._CheckDAQ_GraphSat_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphSat_4.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphSat_4.TabIndex = 129
		Me._CheckDAQ_GraphSat_4.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphV_4
		'
		Me._CheckDAQ_GraphV_4.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphV_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphV_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphV_4.Location = New System.Drawing.Point(573, 16)
		Me._CheckDAQ_GraphV_4.Name = "_CheckDAQ_GraphV_4"
		Me._CheckDAQ_GraphV_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphV_4.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphV_4.TabIndex = 128
		Me._CheckDAQ_GraphV_4.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_Graphx_4
		'
		Me._CheckDAQ_Graphx_4.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_Graphx_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_Graphx_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_Graphx_4.Location = New System.Drawing.Point(501, 16)
		Me._CheckDAQ_Graphx_4.Name = "_CheckDAQ_Graphx_4"
		Me._CheckDAQ_Graphx_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_Graphx_4.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_Graphx_4.TabIndex = 127
		Me._CheckDAQ_Graphx_4.UseVisualStyleBackColor = False
		'
		'_txtDAQ_x_4
		'
		Me._txtDAQ_x_4.AcceptsReturn = True
		Me._txtDAQ_x_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_x_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_x_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_x_4.Location = New System.Drawing.Point(6, 10)
		Me._txtDAQ_x_4.MaxLength = 0
		Me._txtDAQ_x_4.Name = "_txtDAQ_x_4"
		Me._txtDAQ_x_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_x_4.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_x_4.TabIndex = 126
		Me._txtDAQ_x_4.Text = "1000.000"
		Me._txtDAQ_x_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_xInit_auto_4
		'
		Me._CheckDAQ_xInit_auto_4.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_xInit_auto_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_xInit_auto_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_xInit_auto_4.Location = New System.Drawing.Point(161, 13)
		Me._CheckDAQ_xInit_auto_4.Name = "_CheckDAQ_xInit_auto_4"
		Me._CheckDAQ_xInit_auto_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_xInit_auto_4.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_xInit_auto_4.TabIndex = 125
		Me._CheckDAQ_xInit_auto_4.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xInit_4
		'
		Me._txtDAQ_xInit_4.AcceptsReturn = True
		Me._txtDAQ_xInit_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xInit_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xInit_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xInit_4.Location = New System.Drawing.Point(180, 10)
		Me._txtDAQ_xInit_4.MaxLength = 0
		Me._txtDAQ_xInit_4.Name = "_txtDAQ_xInit_4"
		Me._txtDAQ_xInit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xInit_4.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xInit_4.TabIndex = 124
		Me._txtDAQ_xInit_4.Text = "Text1"
		Me._txtDAQ_xInit_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Pc_4
		'
		Me._txtDAQ_Pc_4.AcceptsReturn = True
		Me._txtDAQ_Pc_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Pc_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Pc_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Pc_4.Location = New System.Drawing.Point(386, 10)
		Me._txtDAQ_Pc_4.MaxLength = 0
		Me._txtDAQ_Pc_4.Name = "_txtDAQ_Pc_4"
		Me._txtDAQ_Pc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Pc_4.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Pc_4.TabIndex = 123
		Me._txtDAQ_Pc_4.Text = "Text1"
		Me._txtDAQ_Pc_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Sat_4
		'
		Me._txtDAQ_Sat_4.AcceptsReturn = True
		Me._txtDAQ_Sat_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Sat_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Sat_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Sat_4.Location = New System.Drawing.Point(318, 10)
		Me._txtDAQ_Sat_4.MaxLength = 0
		Me._txtDAQ_Sat_4.Name = "_txtDAQ_Sat_4"
		Me._txtDAQ_Sat_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Sat_4.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Sat_4.TabIndex = 122
		Me._txtDAQ_Sat_4.Text = "Text1"
		Me._txtDAQ_Sat_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Vol_4
		'
		Me._txtDAQ_Vol_4.AcceptsReturn = True
		Me._txtDAQ_Vol_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Vol_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Vol_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Vol_4.Location = New System.Drawing.Point(249, 10)
		Me._txtDAQ_Vol_4.MaxLength = 0
		Me._txtDAQ_Vol_4.Name = "_txtDAQ_Vol_4"
		Me._txtDAQ_Vol_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Vol_4.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Vol_4.TabIndex = 121
		Me._txtDAQ_Vol_4.Text = "Text1"
		Me._txtDAQ_Vol_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckSample_Active_4
		'
		Me._CheckSample_Active_4.BackColor = System.Drawing.SystemColors.Control
		Me._CheckSample_Active_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckSample_Active_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckSample_Active_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckSample_Active_4.Location = New System.Drawing.Point(4, 218)
		Me._CheckSample_Active_4.Name = "_CheckSample_Active_4"
		Me._CheckSample_Active_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckSample_Active_4.Size = New System.Drawing.Size(85, 17)
		Me._CheckSample_Active_4.TabIndex = 119
		Me._CheckSample_Active_4.Text = "sample 5"
		Me._CheckSample_Active_4.UseVisualStyleBackColor = False
		'
		'_FrameSample_3
		'
		Me._FrameSample_3.BackColor = System.Drawing.SystemColors.Control
		Me._FrameSample_3.Controls.Add(Me._CheckDAQ_GraphxCor_3)
		Me._FrameSample_3.Controls.Add(Me._txtDAQ_xCor_3)
		Me._FrameSample_3.Controls.Add(Me._CheckDAQ_GraphPc_3)
		Me._FrameSample_3.Controls.Add(Me._CheckDAQ_GraphSat_3)
		Me._FrameSample_3.Controls.Add(Me._CheckDAQ_GraphV_3)
		Me._FrameSample_3.Controls.Add(Me._CheckDAQ_Graphx_3)
		Me._FrameSample_3.Controls.Add(Me._txtDAQ_x_3)
		Me._FrameSample_3.Controls.Add(Me._CheckDAQ_xInit_auto_3)
		Me._FrameSample_3.Controls.Add(Me._txtDAQ_xInit_3)
		Me._FrameSample_3.Controls.Add(Me._txtDAQ_Pc_3)
		Me._FrameSample_3.Controls.Add(Me._txtDAQ_Sat_3)
		Me._FrameSample_3.Controls.Add(Me._txtDAQ_Vol_3)
		Me._FrameSample_3.Controls.Add(Me.ShapeContainer4)
		Me._FrameSample_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameSample_3.Location = New System.Drawing.Point(92, 166)
		Me._FrameSample_3.Name = "_FrameSample_3"
		Me._FrameSample_3.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameSample_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameSample_3.Size = New System.Drawing.Size(667, 39)
		Me._FrameSample_3.TabIndex = 107
		Me._FrameSample_3.TabStop = False
		'
		'_CheckDAQ_GraphxCor_3
		'
		Me._CheckDAQ_GraphxCor_3.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphxCor_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphxCor_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphxCor_3.Location = New System.Drawing.Point(537, 16)
		Me._CheckDAQ_GraphxCor_3.Name = "_CheckDAQ_GraphxCor_3"
		Me._CheckDAQ_GraphxCor_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphxCor_3.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphxCor_3.TabIndex = 141
		Me._CheckDAQ_GraphxCor_3.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xCor_3
		'
		Me._txtDAQ_xCor_3.AcceptsReturn = True
		Me._txtDAQ_xCor_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xCor_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xCor_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xCor_3.Location = New System.Drawing.Point(76, 10)
		Me._txtDAQ_xCor_3.MaxLength = 0
		Me._txtDAQ_xCor_3.Name = "_txtDAQ_xCor_3"
		Me._txtDAQ_xCor_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xCor_3.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xCor_3.TabIndex = 118
		Me._txtDAQ_xCor_3.Text = "1000.000"
		Me._txtDAQ_xCor_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_GraphPc_3
		'
		Me._CheckDAQ_GraphPc_3.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphPc_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphPc_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphPc_3.Location = New System.Drawing.Point(645, 16)
		Me._CheckDAQ_GraphPc_3.Name = "_CheckDAQ_GraphPc_3"
		Me._CheckDAQ_GraphPc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphPc_3.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphPc_3.TabIndex = 117
		Me._CheckDAQ_GraphPc_3.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphSat_3
		'
		Me._CheckDAQ_GraphSat_3.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphSat_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphSat_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphSat_3.Location = New System.Drawing.Point(609, 16)
		Me._CheckDAQ_GraphSat_3.Name = "_CheckDAQ_GraphSat_3"
		Me._CheckDAQ_GraphSat_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphSat_3.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphSat_3.TabIndex = 116
		Me._CheckDAQ_GraphSat_3.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphV_3
		'
		Me._CheckDAQ_GraphV_3.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphV_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphV_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphV_3.Location = New System.Drawing.Point(573, 16)
		Me._CheckDAQ_GraphV_3.Name = "_CheckDAQ_GraphV_3"
		Me._CheckDAQ_GraphV_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphV_3.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphV_3.TabIndex = 115
		Me._CheckDAQ_GraphV_3.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_Graphx_3
		'
		Me._CheckDAQ_Graphx_3.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_Graphx_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_Graphx_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_Graphx_3.Location = New System.Drawing.Point(501, 16)
		Me._CheckDAQ_Graphx_3.Name = "_CheckDAQ_Graphx_3"
		Me._CheckDAQ_Graphx_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_Graphx_3.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_Graphx_3.TabIndex = 114
		Me._CheckDAQ_Graphx_3.UseVisualStyleBackColor = False
		'
		'_txtDAQ_x_3
		'
		Me._txtDAQ_x_3.AcceptsReturn = True
		Me._txtDAQ_x_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_x_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_x_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_x_3.Location = New System.Drawing.Point(6, 10)
		Me._txtDAQ_x_3.MaxLength = 0
		Me._txtDAQ_x_3.Name = "_txtDAQ_x_3"
		Me._txtDAQ_x_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_x_3.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_x_3.TabIndex = 113
		Me._txtDAQ_x_3.Text = "1000.000"
		Me._txtDAQ_x_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_xInit_auto_3
		'
		Me._CheckDAQ_xInit_auto_3.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_xInit_auto_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_xInit_auto_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_xInit_auto_3.Location = New System.Drawing.Point(161, 13)
		Me._CheckDAQ_xInit_auto_3.Name = "_CheckDAQ_xInit_auto_3"
		Me._CheckDAQ_xInit_auto_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_xInit_auto_3.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_xInit_auto_3.TabIndex = 112
		Me._CheckDAQ_xInit_auto_3.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xInit_3
		'
		Me._txtDAQ_xInit_3.AcceptsReturn = True
		Me._txtDAQ_xInit_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xInit_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xInit_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xInit_3.Location = New System.Drawing.Point(180, 10)
		Me._txtDAQ_xInit_3.MaxLength = 0
		Me._txtDAQ_xInit_3.Name = "_txtDAQ_xInit_3"
		Me._txtDAQ_xInit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xInit_3.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xInit_3.TabIndex = 111
		Me._txtDAQ_xInit_3.Text = "Text1"
		Me._txtDAQ_xInit_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Pc_3
		'
		Me._txtDAQ_Pc_3.AcceptsReturn = True
		Me._txtDAQ_Pc_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Pc_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Pc_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Pc_3.Location = New System.Drawing.Point(386, 10)
		Me._txtDAQ_Pc_3.MaxLength = 0
		Me._txtDAQ_Pc_3.Name = "_txtDAQ_Pc_3"
		Me._txtDAQ_Pc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Pc_3.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Pc_3.TabIndex = 110
		Me._txtDAQ_Pc_3.Text = "Text1"
		Me._txtDAQ_Pc_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Sat_3
		'
		Me._txtDAQ_Sat_3.AcceptsReturn = True
		Me._txtDAQ_Sat_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Sat_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Sat_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Sat_3.Location = New System.Drawing.Point(318, 10)
		Me._txtDAQ_Sat_3.MaxLength = 0
		Me._txtDAQ_Sat_3.Name = "_txtDAQ_Sat_3"
		Me._txtDAQ_Sat_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Sat_3.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Sat_3.TabIndex = 109
		Me._txtDAQ_Sat_3.Text = "Text1"
		Me._txtDAQ_Sat_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Vol_3
		'
		Me._txtDAQ_Vol_3.AcceptsReturn = True
		Me._txtDAQ_Vol_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Vol_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Vol_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Vol_3.Location = New System.Drawing.Point(249, 10)
		Me._txtDAQ_Vol_3.MaxLength = 0
		Me._txtDAQ_Vol_3.Name = "_txtDAQ_Vol_3"
		Me._txtDAQ_Vol_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Vol_3.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Vol_3.TabIndex = 108
		Me._txtDAQ_Vol_3.Text = "Text1"
		Me._txtDAQ_Vol_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckSample_Active_3
		'
		Me._CheckSample_Active_3.BackColor = System.Drawing.SystemColors.Control
		Me._CheckSample_Active_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckSample_Active_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckSample_Active_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckSample_Active_3.Location = New System.Drawing.Point(4, 177)
		Me._CheckSample_Active_3.Name = "_CheckSample_Active_3"
		Me._CheckSample_Active_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckSample_Active_3.Size = New System.Drawing.Size(85, 17)
		Me._CheckSample_Active_3.TabIndex = 106
		Me._CheckSample_Active_3.Text = "sample 4"
		Me._CheckSample_Active_3.UseVisualStyleBackColor = False
		'
		'_FrameSample_2
		'
		Me._FrameSample_2.BackColor = System.Drawing.SystemColors.Control
		Me._FrameSample_2.Controls.Add(Me._CheckDAQ_GraphxCor_2)
		Me._FrameSample_2.Controls.Add(Me._txtDAQ_Vol_2)
		Me._FrameSample_2.Controls.Add(Me._txtDAQ_Sat_2)
		Me._FrameSample_2.Controls.Add(Me._txtDAQ_Pc_2)
		Me._FrameSample_2.Controls.Add(Me._txtDAQ_xInit_2)
		Me._FrameSample_2.Controls.Add(Me._CheckDAQ_xInit_auto_2)
		Me._FrameSample_2.Controls.Add(Me._txtDAQ_x_2)
		Me._FrameSample_2.Controls.Add(Me._CheckDAQ_Graphx_2)
		Me._FrameSample_2.Controls.Add(Me._CheckDAQ_GraphV_2)
		Me._FrameSample_2.Controls.Add(Me._CheckDAQ_GraphSat_2)
		Me._FrameSample_2.Controls.Add(Me._CheckDAQ_GraphPc_2)
		Me._FrameSample_2.Controls.Add(Me._txtDAQ_xCor_2)
		Me._FrameSample_2.Controls.Add(Me.ShapeContainer5)
		Me._FrameSample_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameSample_2.Location = New System.Drawing.Point(92, 126)
		Me._FrameSample_2.Name = "_FrameSample_2"
		Me._FrameSample_2.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameSample_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameSample_2.Size = New System.Drawing.Size(667, 39)
		Me._FrameSample_2.TabIndex = 94
		Me._FrameSample_2.TabStop = False
		'
		'_CheckDAQ_GraphxCor_2
		'
		Me._CheckDAQ_GraphxCor_2.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphxCor_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphxCor_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphxCor_2.Location = New System.Drawing.Point(537, 16)
		Me._CheckDAQ_GraphxCor_2.Name = "_CheckDAQ_GraphxCor_2"
		Me._CheckDAQ_GraphxCor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphxCor_2.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphxCor_2.TabIndex = 140
		Me._CheckDAQ_GraphxCor_2.UseVisualStyleBackColor = False
		'
		'_txtDAQ_Vol_2
		'
		Me._txtDAQ_Vol_2.AcceptsReturn = True
		Me._txtDAQ_Vol_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Vol_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Vol_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Vol_2.Location = New System.Drawing.Point(249, 10)
		Me._txtDAQ_Vol_2.MaxLength = 0
		Me._txtDAQ_Vol_2.Name = "_txtDAQ_Vol_2"
		Me._txtDAQ_Vol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Vol_2.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Vol_2.TabIndex = 105
		Me._txtDAQ_Vol_2.Text = "Text1"
		Me._txtDAQ_Vol_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Sat_2
		'
		Me._txtDAQ_Sat_2.AcceptsReturn = True
		Me._txtDAQ_Sat_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Sat_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Sat_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Sat_2.Location = New System.Drawing.Point(318, 10)
		Me._txtDAQ_Sat_2.MaxLength = 0
		Me._txtDAQ_Sat_2.Name = "_txtDAQ_Sat_2"
		Me._txtDAQ_Sat_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Sat_2.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Sat_2.TabIndex = 104
		Me._txtDAQ_Sat_2.Text = "Text1"
		Me._txtDAQ_Sat_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Pc_2
		'
		Me._txtDAQ_Pc_2.AcceptsReturn = True
		Me._txtDAQ_Pc_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Pc_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Pc_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Pc_2.Location = New System.Drawing.Point(386, 10)
		Me._txtDAQ_Pc_2.MaxLength = 0
		Me._txtDAQ_Pc_2.Name = "_txtDAQ_Pc_2"
		Me._txtDAQ_Pc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Pc_2.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Pc_2.TabIndex = 103
		Me._txtDAQ_Pc_2.Text = "Text1"
		Me._txtDAQ_Pc_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_xInit_2
		'
		Me._txtDAQ_xInit_2.AcceptsReturn = True
		Me._txtDAQ_xInit_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xInit_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xInit_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xInit_2.Location = New System.Drawing.Point(180, 10)
		Me._txtDAQ_xInit_2.MaxLength = 0
		Me._txtDAQ_xInit_2.Name = "_txtDAQ_xInit_2"
		Me._txtDAQ_xInit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xInit_2.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xInit_2.TabIndex = 102
		Me._txtDAQ_xInit_2.Text = "Text1"
		Me._txtDAQ_xInit_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_xInit_auto_2
		'
		Me._CheckDAQ_xInit_auto_2.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_xInit_auto_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_xInit_auto_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_xInit_auto_2.Location = New System.Drawing.Point(161, 13)
		Me._CheckDAQ_xInit_auto_2.Name = "_CheckDAQ_xInit_auto_2"
		Me._CheckDAQ_xInit_auto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_xInit_auto_2.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_xInit_auto_2.TabIndex = 101
		Me._CheckDAQ_xInit_auto_2.UseVisualStyleBackColor = False
		'
		'_txtDAQ_x_2
		'
		Me._txtDAQ_x_2.AcceptsReturn = True
		Me._txtDAQ_x_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_x_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_x_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_x_2.Location = New System.Drawing.Point(6, 10)
		Me._txtDAQ_x_2.MaxLength = 0
		Me._txtDAQ_x_2.Name = "_txtDAQ_x_2"
		Me._txtDAQ_x_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_x_2.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_x_2.TabIndex = 100
		Me._txtDAQ_x_2.Text = "1000.000"
		Me._txtDAQ_x_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_Graphx_2
		'
		Me._CheckDAQ_Graphx_2.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_Graphx_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_Graphx_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_Graphx_2.Location = New System.Drawing.Point(501, 16)
		Me._CheckDAQ_Graphx_2.Name = "_CheckDAQ_Graphx_2"
		Me._CheckDAQ_Graphx_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_Graphx_2.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_Graphx_2.TabIndex = 99
		Me._CheckDAQ_Graphx_2.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphV_2
		'
		Me._CheckDAQ_GraphV_2.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphV_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphV_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphV_2.Location = New System.Drawing.Point(573, 16)
		Me._CheckDAQ_GraphV_2.Name = "_CheckDAQ_GraphV_2"
		Me._CheckDAQ_GraphV_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphV_2.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphV_2.TabIndex = 98
		Me._CheckDAQ_GraphV_2.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphSat_2
		'
		Me._CheckDAQ_GraphSat_2.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphSat_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphSat_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphSat_2.Location = New System.Drawing.Point(609, 16)
		Me._CheckDAQ_GraphSat_2.Name = "_CheckDAQ_GraphSat_2"
		Me._CheckDAQ_GraphSat_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphSat_2.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphSat_2.TabIndex = 97
		Me._CheckDAQ_GraphSat_2.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphPc_2
		'
		Me._CheckDAQ_GraphPc_2.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphPc_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphPc_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphPc_2.Location = New System.Drawing.Point(645, 16)
		Me._CheckDAQ_GraphPc_2.Name = "_CheckDAQ_GraphPc_2"
		Me._CheckDAQ_GraphPc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphPc_2.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphPc_2.TabIndex = 96
		Me._CheckDAQ_GraphPc_2.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xCor_2
		'
		Me._txtDAQ_xCor_2.AcceptsReturn = True
		Me._txtDAQ_xCor_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xCor_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xCor_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xCor_2.Location = New System.Drawing.Point(76, 10)
		Me._txtDAQ_xCor_2.MaxLength = 0
		Me._txtDAQ_xCor_2.Name = "_txtDAQ_xCor_2"
		Me._txtDAQ_xCor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xCor_2.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xCor_2.TabIndex = 95
		Me._txtDAQ_xCor_2.Text = "1000.000"
		Me._txtDAQ_xCor_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckSample_Active_2
		'
		Me._CheckSample_Active_2.BackColor = System.Drawing.SystemColors.Control
		Me._CheckSample_Active_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckSample_Active_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckSample_Active_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckSample_Active_2.Location = New System.Drawing.Point(4, 137)
		Me._CheckSample_Active_2.Name = "_CheckSample_Active_2"
		Me._CheckSample_Active_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckSample_Active_2.Size = New System.Drawing.Size(85, 17)
		Me._CheckSample_Active_2.TabIndex = 93
		Me._CheckSample_Active_2.Text = "sample 3"
		Me._CheckSample_Active_2.UseVisualStyleBackColor = False
		'
		'_FrameSample_1
		'
		Me._FrameSample_1.BackColor = System.Drawing.SystemColors.Control
		Me._FrameSample_1.Controls.Add(Me._CheckDAQ_GraphxCor_1)
		Me._FrameSample_1.Controls.Add(Me._txtDAQ_Vol_1)
		Me._FrameSample_1.Controls.Add(Me._txtDAQ_Sat_1)
		Me._FrameSample_1.Controls.Add(Me._txtDAQ_Pc_1)
		Me._FrameSample_1.Controls.Add(Me._txtDAQ_xInit_1)
		Me._FrameSample_1.Controls.Add(Me._CheckDAQ_xInit_auto_1)
		Me._FrameSample_1.Controls.Add(Me._txtDAQ_x_1)
		Me._FrameSample_1.Controls.Add(Me._CheckDAQ_Graphx_1)
		Me._FrameSample_1.Controls.Add(Me._CheckDAQ_GraphV_1)
		Me._FrameSample_1.Controls.Add(Me._CheckDAQ_GraphSat_1)
		Me._FrameSample_1.Controls.Add(Me._CheckDAQ_GraphPc_1)
		Me._FrameSample_1.Controls.Add(Me._txtDAQ_xCor_1)
		Me._FrameSample_1.Controls.Add(Me.ShapeContainer6)
		Me._FrameSample_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameSample_1.Location = New System.Drawing.Point(92, 85)
		Me._FrameSample_1.Name = "_FrameSample_1"
		Me._FrameSample_1.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameSample_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameSample_1.Size = New System.Drawing.Size(667, 39)
		Me._FrameSample_1.TabIndex = 81
		Me._FrameSample_1.TabStop = False
		'
		'_CheckDAQ_GraphxCor_1
		'
		Me._CheckDAQ_GraphxCor_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphxCor_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphxCor_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphxCor_1.Location = New System.Drawing.Point(537, 16)
		Me._CheckDAQ_GraphxCor_1.Name = "_CheckDAQ_GraphxCor_1"
		Me._CheckDAQ_GraphxCor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphxCor_1.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphxCor_1.TabIndex = 139
		Me._CheckDAQ_GraphxCor_1.UseVisualStyleBackColor = False
		'
		'_txtDAQ_Vol_1
		'
		Me._txtDAQ_Vol_1.AcceptsReturn = True
		Me._txtDAQ_Vol_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Vol_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Vol_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Vol_1.Location = New System.Drawing.Point(249, 10)
		Me._txtDAQ_Vol_1.MaxLength = 0
		Me._txtDAQ_Vol_1.Name = "_txtDAQ_Vol_1"
		Me._txtDAQ_Vol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Vol_1.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Vol_1.TabIndex = 92
		Me._txtDAQ_Vol_1.Text = "Text1"
		Me._txtDAQ_Vol_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Sat_1
		'
		Me._txtDAQ_Sat_1.AcceptsReturn = True
		Me._txtDAQ_Sat_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Sat_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Sat_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Sat_1.Location = New System.Drawing.Point(318, 10)
		Me._txtDAQ_Sat_1.MaxLength = 0
		Me._txtDAQ_Sat_1.Name = "_txtDAQ_Sat_1"
		Me._txtDAQ_Sat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Sat_1.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Sat_1.TabIndex = 91
		Me._txtDAQ_Sat_1.Text = "Text1"
		Me._txtDAQ_Sat_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Pc_1
		'
		Me._txtDAQ_Pc_1.AcceptsReturn = True
		Me._txtDAQ_Pc_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Pc_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Pc_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Pc_1.Location = New System.Drawing.Point(386, 10)
		Me._txtDAQ_Pc_1.MaxLength = 0
		Me._txtDAQ_Pc_1.Name = "_txtDAQ_Pc_1"
		Me._txtDAQ_Pc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Pc_1.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Pc_1.TabIndex = 90
		Me._txtDAQ_Pc_1.Text = "Text1"
		Me._txtDAQ_Pc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_xInit_1
		'
		Me._txtDAQ_xInit_1.AcceptsReturn = True
		Me._txtDAQ_xInit_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xInit_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xInit_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xInit_1.Location = New System.Drawing.Point(180, 10)
		Me._txtDAQ_xInit_1.MaxLength = 0
		Me._txtDAQ_xInit_1.Name = "_txtDAQ_xInit_1"
		Me._txtDAQ_xInit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xInit_1.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xInit_1.TabIndex = 89
		Me._txtDAQ_xInit_1.Text = "Text1"
		Me._txtDAQ_xInit_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_xInit_auto_1
		'
		Me._CheckDAQ_xInit_auto_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_xInit_auto_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_xInit_auto_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_xInit_auto_1.Location = New System.Drawing.Point(161, 13)
		Me._CheckDAQ_xInit_auto_1.Name = "_CheckDAQ_xInit_auto_1"
		Me._CheckDAQ_xInit_auto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_xInit_auto_1.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_xInit_auto_1.TabIndex = 88
		Me._CheckDAQ_xInit_auto_1.UseVisualStyleBackColor = False
		'
		'_txtDAQ_x_1
		'
		Me._txtDAQ_x_1.AcceptsReturn = True
		Me._txtDAQ_x_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_x_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_x_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_x_1.Location = New System.Drawing.Point(6, 10)
		Me._txtDAQ_x_1.MaxLength = 0
		Me._txtDAQ_x_1.Name = "_txtDAQ_x_1"
		Me._txtDAQ_x_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_x_1.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_x_1.TabIndex = 87
		Me._txtDAQ_x_1.Text = "1000.000"
		Me._txtDAQ_x_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_Graphx_1
		'
		Me._CheckDAQ_Graphx_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_Graphx_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_Graphx_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_Graphx_1.Location = New System.Drawing.Point(501, 16)
		Me._CheckDAQ_Graphx_1.Name = "_CheckDAQ_Graphx_1"
		Me._CheckDAQ_Graphx_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_Graphx_1.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_Graphx_1.TabIndex = 86
		Me._CheckDAQ_Graphx_1.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphV_1
		'
		Me._CheckDAQ_GraphV_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphV_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphV_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphV_1.Location = New System.Drawing.Point(573, 16)
		Me._CheckDAQ_GraphV_1.Name = "_CheckDAQ_GraphV_1"
		Me._CheckDAQ_GraphV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphV_1.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphV_1.TabIndex = 85
		Me._CheckDAQ_GraphV_1.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphSat_1
		'
		Me._CheckDAQ_GraphSat_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphSat_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphSat_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphSat_1.Location = New System.Drawing.Point(609, 16)
		Me._CheckDAQ_GraphSat_1.Name = "_CheckDAQ_GraphSat_1"
		Me._CheckDAQ_GraphSat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphSat_1.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphSat_1.TabIndex = 84
		Me._CheckDAQ_GraphSat_1.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphPc_1
		'
		Me._CheckDAQ_GraphPc_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphPc_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphPc_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphPc_1.Location = New System.Drawing.Point(645, 16)
		Me._CheckDAQ_GraphPc_1.Name = "_CheckDAQ_GraphPc_1"
		Me._CheckDAQ_GraphPc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphPc_1.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphPc_1.TabIndex = 83
		Me._CheckDAQ_GraphPc_1.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xCor_1
		'
		Me._txtDAQ_xCor_1.AcceptsReturn = True
		Me._txtDAQ_xCor_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xCor_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xCor_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xCor_1.Location = New System.Drawing.Point(76, 10)
		Me._txtDAQ_xCor_1.MaxLength = 0
		Me._txtDAQ_xCor_1.Name = "_txtDAQ_xCor_1"
		Me._txtDAQ_xCor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xCor_1.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xCor_1.TabIndex = 82
		Me._txtDAQ_xCor_1.Text = "1000.000"
		Me._txtDAQ_xCor_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckSample_Active_1
		'
		Me._CheckSample_Active_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckSample_Active_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckSample_Active_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckSample_Active_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckSample_Active_1.Location = New System.Drawing.Point(4, 96)
		Me._CheckSample_Active_1.Name = "_CheckSample_Active_1"
		Me._CheckSample_Active_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckSample_Active_1.Size = New System.Drawing.Size(85, 17)
		Me._CheckSample_Active_1.TabIndex = 80
		Me._CheckSample_Active_1.Text = "sample 2"
		Me._CheckSample_Active_1.UseVisualStyleBackColor = False
		'
		'FrameSpeed
		'
		Me.FrameSpeed.BackColor = System.Drawing.SystemColors.Control
		Me.FrameSpeed.Controls.Add(Me.cmd_Load_speed)
		Me.FrameSpeed.Controls.Add(Me.CheckDAQ_SpeedGraph)
		Me.FrameSpeed.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameSpeed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameSpeed.Location = New System.Drawing.Point(552, 292)
		Me.FrameSpeed.Name = "FrameSpeed"
		Me.FrameSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameSpeed.Size = New System.Drawing.Size(201, 25)
		Me.FrameSpeed.TabIndex = 55
		'
		'cmd_Load_speed
		'
		Me.cmd_Load_speed.BackColor = System.Drawing.SystemColors.Control
		Me.cmd_Load_speed.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmd_Load_speed.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmd_Load_speed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmd_Load_speed.Location = New System.Drawing.Point(35, 1)
		Me.cmd_Load_speed.Name = "cmd_Load_speed"
		Me.cmd_Load_speed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmd_Load_speed.Size = New System.Drawing.Size(97, 25)
		Me.cmd_Load_speed.TabIndex = 158
		Me.cmd_Load_speed.Text = "Load speed"
		Me.cmd_Load_speed.UseVisualStyleBackColor = False
		'
		'CheckDAQ_SpeedGraph
		'
		Me.CheckDAQ_SpeedGraph.BackColor = System.Drawing.SystemColors.Control
		Me.CheckDAQ_SpeedGraph.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckDAQ_SpeedGraph.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckDAQ_SpeedGraph.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckDAQ_SpeedGraph.Location = New System.Drawing.Point(147, 4)
		Me.CheckDAQ_SpeedGraph.Name = "CheckDAQ_SpeedGraph"
		Me.CheckDAQ_SpeedGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckDAQ_SpeedGraph.Size = New System.Drawing.Size(53, 19)
		Me.CheckDAQ_SpeedGraph.TabIndex = 57
		Me.CheckDAQ_SpeedGraph.Text = "graph"
		Me.CheckDAQ_SpeedGraph.UseVisualStyleBackColor = False
		'
		'cboPc_U
		'
		Me.cboPc_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboPc_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPc_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPc_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPc_U.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboPc_U.Location = New System.Drawing.Point(478, 294)
		Me.cboPc_U.Name = "cboPc_U"
		Me.cboPc_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPc_U.Size = New System.Drawing.Size(63, 21)
		Me.cboPc_U.TabIndex = 28
		'
		'cboSat_U
		'
		Me.cboSat_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboSat_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSat_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSat_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSat_U.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboSat_U.Location = New System.Drawing.Point(409, 294)
		Me.cboSat_U.Name = "cboSat_U"
		Me.cboSat_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSat_U.Size = New System.Drawing.Size(63, 21)
		Me.cboSat_U.TabIndex = 27
		'
		'cboVol_U
		'
		Me.cboVol_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboVol_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboVol_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboVol_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboVol_U.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboVol_U.Location = New System.Drawing.Point(340, 294)
		Me.cboVol_U.Name = "cboVol_U"
		Me.cboVol_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboVol_U.Size = New System.Drawing.Size(63, 21)
		Me.cboVol_U.TabIndex = 26
		'
		'cboX_U
		'
		Me.cboX_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboX_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboX_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboX_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboX_U.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboX_U.Location = New System.Drawing.Point(166, 294)
		Me.cboX_U.Name = "cboX_U"
		Me.cboX_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboX_U.Size = New System.Drawing.Size(65, 21)
		Me.cboX_U.TabIndex = 25
		'
		'_CheckSample_Active_0
		'
		Me._CheckSample_Active_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckSample_Active_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckSample_Active_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckSample_Active_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckSample_Active_0.Location = New System.Drawing.Point(4, 55)
		Me._CheckSample_Active_0.Name = "_CheckSample_Active_0"
		Me._CheckSample_Active_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckSample_Active_0.Size = New System.Drawing.Size(85, 17)
		Me._CheckSample_Active_0.TabIndex = 16
		Me._CheckSample_Active_0.Text = "sample 1"
		Me._CheckSample_Active_0.UseVisualStyleBackColor = False
		'
		'_FrameSample_0
		'
		Me._FrameSample_0.BackColor = System.Drawing.SystemColors.Control
		Me._FrameSample_0.Controls.Add(Me._CheckDAQ_GraphxCor_0)
		Me._FrameSample_0.Controls.Add(Me._txtDAQ_xCor_0)
		Me._FrameSample_0.Controls.Add(Me._CheckDAQ_GraphPc_0)
		Me._FrameSample_0.Controls.Add(Me._CheckDAQ_GraphSat_0)
		Me._FrameSample_0.Controls.Add(Me._CheckDAQ_GraphV_0)
		Me._FrameSample_0.Controls.Add(Me._CheckDAQ_Graphx_0)
		Me._FrameSample_0.Controls.Add(Me._txtDAQ_x_0)
		Me._FrameSample_0.Controls.Add(Me._CheckDAQ_xInit_auto_0)
		Me._FrameSample_0.Controls.Add(Me._txtDAQ_xInit_0)
		Me._FrameSample_0.Controls.Add(Me._txtDAQ_Pc_0)
		Me._FrameSample_0.Controls.Add(Me._txtDAQ_Sat_0)
		Me._FrameSample_0.Controls.Add(Me._txtDAQ_Vol_0)
		Me._FrameSample_0.Controls.Add(Me.ShapeContainer7)
		Me._FrameSample_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameSample_0.Location = New System.Drawing.Point(92, 44)
		Me._FrameSample_0.Name = "_FrameSample_0"
		Me._FrameSample_0.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameSample_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameSample_0.Size = New System.Drawing.Size(667, 39)
		Me._FrameSample_0.TabIndex = 1
		Me._FrameSample_0.TabStop = False
		'
		'_CheckDAQ_GraphxCor_0
		'
		Me._CheckDAQ_GraphxCor_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphxCor_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphxCor_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphxCor_0.Location = New System.Drawing.Point(537, 16)
		Me._CheckDAQ_GraphxCor_0.Name = "_CheckDAQ_GraphxCor_0"
		Me._CheckDAQ_GraphxCor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphxCor_0.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphxCor_0.TabIndex = 144
		Me._CheckDAQ_GraphxCor_0.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xCor_0
		'
		Me._txtDAQ_xCor_0.AcceptsReturn = True
		Me._txtDAQ_xCor_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xCor_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xCor_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xCor_0.Location = New System.Drawing.Point(76, 10)
		Me._txtDAQ_xCor_0.MaxLength = 0
		Me._txtDAQ_xCor_0.Name = "_txtDAQ_xCor_0"
		Me._txtDAQ_xCor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xCor_0.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xCor_0.TabIndex = 79
		Me._txtDAQ_xCor_0.Text = "1000.000"
		Me._txtDAQ_xCor_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_GraphPc_0
		'
		Me._CheckDAQ_GraphPc_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphPc_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphPc_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphPc_0.Location = New System.Drawing.Point(645, 16)
		Me._CheckDAQ_GraphPc_0.Name = "_CheckDAQ_GraphPc_0"
		Me._CheckDAQ_GraphPc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphPc_0.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphPc_0.TabIndex = 22
		Me._CheckDAQ_GraphPc_0.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphSat_0
		'
		Me._CheckDAQ_GraphSat_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphSat_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphSat_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphSat_0.Location = New System.Drawing.Point(609, 16)
		Me._CheckDAQ_GraphSat_0.Name = "_CheckDAQ_GraphSat_0"
		Me._CheckDAQ_GraphSat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphSat_0.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphSat_0.TabIndex = 21
		Me._CheckDAQ_GraphSat_0.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_GraphV_0
		'
		Me._CheckDAQ_GraphV_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_GraphV_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_GraphV_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_GraphV_0.Location = New System.Drawing.Point(573, 16)
		Me._CheckDAQ_GraphV_0.Name = "_CheckDAQ_GraphV_0"
		Me._CheckDAQ_GraphV_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_GraphV_0.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_GraphV_0.TabIndex = 20
		Me._CheckDAQ_GraphV_0.UseVisualStyleBackColor = False
		'
		'_CheckDAQ_Graphx_0
		'
		Me._CheckDAQ_Graphx_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_Graphx_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_Graphx_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_Graphx_0.Location = New System.Drawing.Point(501, 16)
		Me._CheckDAQ_Graphx_0.Name = "_CheckDAQ_Graphx_0"
		Me._CheckDAQ_Graphx_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_Graphx_0.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_Graphx_0.TabIndex = 19
		Me._CheckDAQ_Graphx_0.UseVisualStyleBackColor = False
		'
		'_txtDAQ_x_0
		'
		Me._txtDAQ_x_0.AcceptsReturn = True
		Me._txtDAQ_x_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_x_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_x_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_x_0.Location = New System.Drawing.Point(6, 10)
		Me._txtDAQ_x_0.MaxLength = 0
		Me._txtDAQ_x_0.Name = "_txtDAQ_x_0"
		Me._txtDAQ_x_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_x_0.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_x_0.TabIndex = 15
		Me._txtDAQ_x_0.Text = "1000.000"
		Me._txtDAQ_x_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_CheckDAQ_xInit_auto_0
		'
		Me._CheckDAQ_xInit_auto_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckDAQ_xInit_auto_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckDAQ_xInit_auto_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckDAQ_xInit_auto_0.Location = New System.Drawing.Point(161, 13)
		Me._CheckDAQ_xInit_auto_0.Name = "_CheckDAQ_xInit_auto_0"
		Me._CheckDAQ_xInit_auto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckDAQ_xInit_auto_0.Size = New System.Drawing.Size(13, 13)
		Me._CheckDAQ_xInit_auto_0.TabIndex = 14
		Me._CheckDAQ_xInit_auto_0.UseVisualStyleBackColor = False
		'
		'_txtDAQ_xInit_0
		'
		Me._txtDAQ_xInit_0.AcceptsReturn = True
		Me._txtDAQ_xInit_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_xInit_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_xInit_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_xInit_0.Location = New System.Drawing.Point(180, 10)
		Me._txtDAQ_xInit_0.MaxLength = 0
		Me._txtDAQ_xInit_0.Name = "_txtDAQ_xInit_0"
		Me._txtDAQ_xInit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_xInit_0.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_xInit_0.TabIndex = 13
		Me._txtDAQ_xInit_0.Text = "Text1"
		Me._txtDAQ_xInit_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Pc_0
		'
		Me._txtDAQ_Pc_0.AcceptsReturn = True
		Me._txtDAQ_Pc_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Pc_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Pc_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Pc_0.Location = New System.Drawing.Point(386, 10)
		Me._txtDAQ_Pc_0.MaxLength = 0
		Me._txtDAQ_Pc_0.Name = "_txtDAQ_Pc_0"
		Me._txtDAQ_Pc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Pc_0.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Pc_0.TabIndex = 5
		Me._txtDAQ_Pc_0.Text = "Text1"
		Me._txtDAQ_Pc_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Sat_0
		'
		Me._txtDAQ_Sat_0.AcceptsReturn = True
		Me._txtDAQ_Sat_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Sat_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Sat_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Sat_0.Location = New System.Drawing.Point(318, 10)
		Me._txtDAQ_Sat_0.MaxLength = 0
		Me._txtDAQ_Sat_0.Name = "_txtDAQ_Sat_0"
		Me._txtDAQ_Sat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Sat_0.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Sat_0.TabIndex = 4
		Me._txtDAQ_Sat_0.Text = "Text1"
		Me._txtDAQ_Sat_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtDAQ_Vol_0
		'
		Me._txtDAQ_Vol_0.AcceptsReturn = True
		Me._txtDAQ_Vol_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtDAQ_Vol_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtDAQ_Vol_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtDAQ_Vol_0.Location = New System.Drawing.Point(249, 10)
		Me._txtDAQ_Vol_0.MaxLength = 0
		Me._txtDAQ_Vol_0.Name = "_txtDAQ_Vol_0"
		Me._txtDAQ_Vol_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtDAQ_Vol_0.Size = New System.Drawing.Size(59, 20)
		Me._txtDAQ_Vol_0.TabIndex = 3
		Me._txtDAQ_Vol_0.Text = "Text1"
		Me._txtDAQ_Vol_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_lbl_Frame_DAQ_Acquisition_9
		'
		Me._lbl_Frame_DAQ_Acquisition_9.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_9.Location = New System.Drawing.Point(552, 28)
		Me._lbl_Frame_DAQ_Acquisition_9.Name = "_lbl_Frame_DAQ_Acquisition_9"
		Me._lbl_Frame_DAQ_Acquisition_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_9.Size = New System.Drawing.Size(31, 15)
		Me._lbl_Frame_DAQ_Acquisition_9.TabIndex = 78
		Me._lbl_Frame_DAQ_Acquisition_9.Text = "stab."
		'
		'_lbl_Frame_DAQ_Acquisition_8
		'
		Me._lbl_Frame_DAQ_Acquisition_8.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_8.Location = New System.Drawing.Point(500, 28)
		Me._lbl_Frame_DAQ_Acquisition_8.Name = "_lbl_Frame_DAQ_Acquisition_8"
		Me._lbl_Frame_DAQ_Acquisition_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_8.Size = New System.Drawing.Size(23, 15)
		Me._lbl_Frame_DAQ_Acquisition_8.TabIndex = 77
		Me._lbl_Frame_DAQ_Acquisition_8.Text = "Pc"
		'
		'_lbl_Frame_DAQ_Acquisition_7
		'
		Me._lbl_Frame_DAQ_Acquisition_7.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_7.Location = New System.Drawing.Point(430, 28)
		Me._lbl_Frame_DAQ_Acquisition_7.Name = "_lbl_Frame_DAQ_Acquisition_7"
		Me._lbl_Frame_DAQ_Acquisition_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_7.Size = New System.Drawing.Size(23, 15)
		Me._lbl_Frame_DAQ_Acquisition_7.TabIndex = 76
		Me._lbl_Frame_DAQ_Acquisition_7.Text = "Sat"
		'
		'_lbl_Frame_DAQ_Acquisition_6
		'
		Me._lbl_Frame_DAQ_Acquisition_6.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_6.Location = New System.Drawing.Point(360, 28)
		Me._lbl_Frame_DAQ_Acquisition_6.Name = "_lbl_Frame_DAQ_Acquisition_6"
		Me._lbl_Frame_DAQ_Acquisition_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_6.Size = New System.Drawing.Size(23, 15)
		Me._lbl_Frame_DAQ_Acquisition_6.TabIndex = 75
		Me._lbl_Frame_DAQ_Acquisition_6.Text = "Vol"
		'
		'_lbl_Frame_DAQ_Acquisition_5
		'
		Me._lbl_Frame_DAQ_Acquisition_5.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_5.Location = New System.Drawing.Point(256, 28)
		Me._lbl_Frame_DAQ_Acquisition_5.Name = "_lbl_Frame_DAQ_Acquisition_5"
		Me._lbl_Frame_DAQ_Acquisition_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_5.Size = New System.Drawing.Size(73, 15)
		Me._lbl_Frame_DAQ_Acquisition_5.TabIndex = 74
		Me._lbl_Frame_DAQ_Acquisition_5.Text = "auto x(t=0)"
		'
		'_lbl_Frame_DAQ_Acquisition_4
		'
		Me._lbl_Frame_DAQ_Acquisition_4.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_4.Location = New System.Drawing.Point(182, 27)
		Me._lbl_Frame_DAQ_Acquisition_4.Name = "_lbl_Frame_DAQ_Acquisition_4"
		Me._lbl_Frame_DAQ_Acquisition_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_4.Size = New System.Drawing.Size(39, 17)
		Me._lbl_Frame_DAQ_Acquisition_4.TabIndex = 73
		Me._lbl_Frame_DAQ_Acquisition_4.Text = "x cor."
		'
		'_lbl_Frame_DAQ_Acquisition_3
		'
		Me._lbl_Frame_DAQ_Acquisition_3.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_3.Location = New System.Drawing.Point(126, 27)
		Me._lbl_Frame_DAQ_Acquisition_3.Name = "_lbl_Frame_DAQ_Acquisition_3"
		Me._lbl_Frame_DAQ_Acquisition_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_3.Size = New System.Drawing.Size(11, 17)
		Me._lbl_Frame_DAQ_Acquisition_3.TabIndex = 72
		Me._lbl_Frame_DAQ_Acquisition_3.Text = "x"
		'
		'_lbl_Frame_DAQ_Acquisition_0
		'
		Me._lbl_Frame_DAQ_Acquisition_0.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_0.Location = New System.Drawing.Point(648, 12)
		Me._lbl_Frame_DAQ_Acquisition_0.Name = "_lbl_Frame_DAQ_Acquisition_0"
		Me._lbl_Frame_DAQ_Acquisition_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_0.Size = New System.Drawing.Size(49, 17)
		Me._lbl_Frame_DAQ_Acquisition_0.TabIndex = 18
		Me._lbl_Frame_DAQ_Acquisition_0.Text = "graphs"
		'
		'_lbl_Frame_DAQ_Acquisition_1
		'
		Me._lbl_Frame_DAQ_Acquisition_1.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._lbl_Frame_DAQ_Acquisition_1.Location = New System.Drawing.Point(589, 28)
		Me._lbl_Frame_DAQ_Acquisition_1.Name = "_lbl_Frame_DAQ_Acquisition_1"
		Me._lbl_Frame_DAQ_Acquisition_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_1.Size = New System.Drawing.Size(170, 13)
		Me._lbl_Frame_DAQ_Acquisition_1.TabIndex = 17
		Me._lbl_Frame_DAQ_Acquisition_1.Text = "x(t)      x_Cor     V(t)      S(t)    Pc(S)"
		'
		'_lbl_Frame_DAQ_Acquisition_10
		'
		Me._lbl_Frame_DAQ_Acquisition_10.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_10.Location = New System.Drawing.Point(110, 296)
		Me._lbl_Frame_DAQ_Acquisition_10.Name = "_lbl_Frame_DAQ_Acquisition_10"
		Me._lbl_Frame_DAQ_Acquisition_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_10.Size = New System.Drawing.Size(41, 17)
		Me._lbl_Frame_DAQ_Acquisition_10.TabIndex = 6
		Me._lbl_Frame_DAQ_Acquisition_10.Text = "units"
		'
		'_lbl_Frame_DAQ_Acquisition_2
		'
		Me._lbl_Frame_DAQ_Acquisition_2.BackColor = System.Drawing.Color.Transparent
		Me._lbl_Frame_DAQ_Acquisition_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_Frame_DAQ_Acquisition_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_Frame_DAQ_Acquisition_2.Location = New System.Drawing.Point(60, 27)
		Me._lbl_Frame_DAQ_Acquisition_2.Name = "_lbl_Frame_DAQ_Acquisition_2"
		Me._lbl_Frame_DAQ_Acquisition_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_Frame_DAQ_Acquisition_2.Size = New System.Drawing.Size(45, 17)
		Me._lbl_Frame_DAQ_Acquisition_2.TabIndex = 2
		Me._lbl_Frame_DAQ_Acquisition_2.Text = "active"
		'
		'FrameStabilisation
		'
		Me.FrameStabilisation.BackColor = System.Drawing.SystemColors.Control
		Me.FrameStabilisation.Controls.Add(Me.cmdNew_Step)
		Me.FrameStabilisation.Controls.Add(Me.txtStab_Duree)
		Me.FrameStabilisation.Controls.Add(Me.TxtStabilization)
		Me.FrameStabilisation.Controls.Add(Me._lbl_FrameStabilisation_1)
		Me.FrameStabilisation.Controls.Add(Me._lbl_FrameStabilisation_0)
		Me.FrameStabilisation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameStabilisation.Location = New System.Drawing.Point(268, 55)
		Me.FrameStabilisation.Name = "FrameStabilisation"
		Me.FrameStabilisation.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameStabilisation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameStabilisation.Size = New System.Drawing.Size(245, 82)
		Me.FrameStabilisation.TabIndex = 44
		Me.FrameStabilisation.TabStop = False
		Me.FrameStabilisation.Text = "stabilization "
		'
		'cmdNew_Step
		'
		Me.cmdNew_Step.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNew_Step.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNew_Step.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew_Step.Location = New System.Drawing.Point(160, 32)
		Me.cmdNew_Step.Name = "cmdNew_Step"
		Me.cmdNew_Step.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNew_Step.Size = New System.Drawing.Size(69, 21)
		Me.cmdNew_Step.TabIndex = 65
		Me.cmdNew_Step.Text = "new Step"
		Me.cmdNew_Step.UseVisualStyleBackColor = False
		'
		'txtStab_Duree
		'
		Me.txtStab_Duree.AcceptsReturn = True
		Me.txtStab_Duree.BackColor = System.Drawing.SystemColors.Window
		Me.txtStab_Duree.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStab_Duree.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStab_Duree.Location = New System.Drawing.Point(92, 44)
		Me.txtStab_Duree.MaxLength = 0
		Me.txtStab_Duree.Name = "txtStab_Duree"
		Me.txtStab_Duree.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStab_Duree.Size = New System.Drawing.Size(57, 20)
		Me.txtStab_Duree.TabIndex = 63
		Me.txtStab_Duree.Text = "000"
		Me.txtStab_Duree.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'TxtStabilization
		'
		Me.TxtStabilization.AcceptsReturn = True
		Me.TxtStabilization.BackColor = System.Drawing.SystemColors.Window
		Me.TxtStabilization.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtStabilization.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtStabilization.Location = New System.Drawing.Point(92, 20)
		Me.TxtStabilization.MaxLength = 0
		Me.TxtStabilization.Name = "TxtStabilization"
		Me.TxtStabilization.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtStabilization.Size = New System.Drawing.Size(57, 20)
		Me.TxtStabilization.TabIndex = 45
		Me.TxtStabilization.Text = "000"
		Me.TxtStabilization.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_lbl_FrameStabilisation_1
		'
		Me._lbl_FrameStabilisation_1.BackColor = System.Drawing.Color.Transparent
		Me._lbl_FrameStabilisation_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_FrameStabilisation_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_FrameStabilisation_1.Location = New System.Drawing.Point(8, 47)
		Me._lbl_FrameStabilisation_1.Name = "_lbl_FrameStabilisation_1"
		Me._lbl_FrameStabilisation_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_FrameStabilisation_1.Size = New System.Drawing.Size(73, 17)
		Me._lbl_FrameStabilisation_1.TabIndex = 62
		Me._lbl_FrameStabilisation_1.Text = "range (min)"
		'
		'_lbl_FrameStabilisation_0
		'
		Me._lbl_FrameStabilisation_0.BackColor = System.Drawing.Color.Transparent
		Me._lbl_FrameStabilisation_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_FrameStabilisation_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_FrameStabilisation_0.Location = New System.Drawing.Point(8, 23)
		Me._lbl_FrameStabilisation_0.Name = "_lbl_FrameStabilisation_0"
		Me._lbl_FrameStabilisation_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_FrameStabilisation_0.Size = New System.Drawing.Size(81, 17)
		Me._lbl_FrameStabilisation_0.TabIndex = 61
		Me._lbl_FrameStabilisation_0.Text = "delta(sat)"
		'
		'lblInfo
		'
		Me.lblInfo.AutoSize = True
		Me.lblInfo.BackColor = System.Drawing.Color.Red
		Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblInfo.Location = New System.Drawing.Point(521, 41)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo.Size = New System.Drawing.Size(67, 15)
		Me.lblInfo.TabIndex = 156
		Me.lblInfo.Text = "demo mode."
		Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblInfo.Visible = False
		'
		'lbl_Time_verif
		'
		Me.lbl_Time_verif.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_Time_verif.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Time_verif.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Time_verif.Location = New System.Drawing.Point(864, 72)
		Me.lbl_Time_verif.Name = "lbl_Time_verif"
		Me.lbl_Time_verif.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Time_verif.Size = New System.Drawing.Size(145, 25)
		Me.lbl_Time_verif.TabIndex = 64
		Me.lbl_Time_verif.Text = "30/11/2008 15:46:58"
		'
		'lbl_Time
		'
		Me.lbl_Time.BackColor = System.Drawing.Color.Transparent
		Me.lbl_Time.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Time.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Time.Location = New System.Drawing.Point(40, 484)
		Me.lbl_Time.Name = "lbl_Time"
		Me.lbl_Time.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Time.Size = New System.Drawing.Size(145, 25)
		Me.lbl_Time.TabIndex = 59
		Me.lbl_Time.Text = "30/11/2008 15:46:58"
		'
		'FrameLabelInfo
		'
		Me.FrameLabelInfo.BackColor = System.Drawing.SystemColors.Control
		Me.FrameLabelInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameLabelInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrameLabelInfo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FrameLabelInfo.Location = New System.Drawing.Point(895, 148)
		Me.FrameLabelInfo.Name = "FrameLabelInfo"
		Me.FrameLabelInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLabelInfo.Size = New System.Drawing.Size(77, 25)
		Me.FrameLabelInfo.TabIndex = 157
		Me.FrameLabelInfo.Visible = False
		'
		'frmCentri_DAQ_Home
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1036, 632)
		Me.ControlBox = False
		Me.Controls.Add(Me.FrameLabelInfo)
		Me.Controls.Add(Me.cmdConfig)
		Me.Controls.Add(Me.FrameAveraging)
		Me.Controls.Add(Me.FrameDAQ_ControlPanel)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.FrameFile_recording)
		Me.Controls.Add(Me.FrameNbPoints)
		Me.Controls.Add(Me.FrameElapsed_time)
		Me.Controls.Add(Me.FrameAcquisition_Period)
		Me.Controls.Add(Me.Frame_CMD_Run)
		Me.Controls.Add(Me.PictureLogo_Licenced_Client)
		Me.Controls.Add(Me.cmdSave_QUARIDOR)
		Me.Controls.Add(Me.cmdExcel)
		Me.Controls.Add(Me.FrameDAQ_Infos)
		Me.Controls.Add(Me.Frame_DAQ_Acquisition)
		Me.Controls.Add(Me.FrameStabilisation)
		Me.Controls.Add(Me.lblInfo)
		Me.Controls.Add(Me.lbl_Time_verif)
		Me.Controls.Add(Me.lbl_Time)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(7, 15)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCentri_DAQ_Home"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "83"
		Me.Text = "centri data Acquisition"
		Me.FrameAveraging.ResumeLayout(False)
		Me.FrameAveraging.PerformLayout()
		Me.FrameDAQ_ControlPanel.ResumeLayout(False)
		Me.FrameDAQ_ControlPanel.PerformLayout()
		Me.FrameFile_recording.ResumeLayout(False)
		Me.FrameFile_recording.PerformLayout()
		Me.FrameNbPoints.ResumeLayout(False)
		Me.FrameNbPoints.PerformLayout()
		Me.FrameElapsed_time.ResumeLayout(False)
		Me.FrameElapsed_time.PerformLayout()
		Me.FrameAcquisition_Period.ResumeLayout(False)
		Me.FrameAcquisition_Period.PerformLayout()
		Me.Frame_CMD_Run.ResumeLayout(False)
		CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FrameDAQ_Infos.ResumeLayout(False)
		CType(Me.txtDAQ_SampleNb, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame_DAQ_Acquisition.ResumeLayout(False)
		Me.Frame_DAQ_Acquisition.PerformLayout()
		Me._FrameSample_5.ResumeLayout(False)
		Me._FrameSample_5.PerformLayout()
		Me._FrameSample_4.ResumeLayout(False)
		Me._FrameSample_4.PerformLayout()
		Me._FrameSample_3.ResumeLayout(False)
		Me._FrameSample_3.PerformLayout()
		Me._FrameSample_2.ResumeLayout(False)
		Me._FrameSample_2.PerformLayout()
		Me._FrameSample_1.ResumeLayout(False)
		Me._FrameSample_1.PerformLayout()
		Me.FrameSpeed.ResumeLayout(False)
		Me._FrameSample_0.ResumeLayout(False)
		Me._FrameSample_0.PerformLayout()
		Me.FrameStabilisation.ResumeLayout(False)
		Me.FrameStabilisation.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
