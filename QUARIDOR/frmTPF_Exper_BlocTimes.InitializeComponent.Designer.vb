Partial Class frmTPF_Exper_BlocTimes
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cboUnit_Pc = New System.Windows.Forms.ComboBox
		Me.CheckPcInletFace = New System.Windows.Forms.CheckBox
		Me.frmITWANumber = New System.Windows.Forms.GroupBox
		Me.cboUnit_Theta = New System.Windows.Forms.ComboBox
		Me.cboUnit_IFT = New System.Windows.Forms.ComboBox
		Me.txtIFT = New System.Windows.Forms.TextBox
		Me.txtTheta = New System.Windows.Forms.TextBox
		Me._lblParameters_0 = New System.Windows.Forms.Label
		Me._lblParameters_1 = New System.Windows.Forms.Label
		Me.CheckIFT_Viscosity_col = New System.Windows.Forms.CheckBox
		Me.CheckCapillaryNumber = New System.Windows.Forms.CheckBox
		Me.CheckBondNumber = New System.Windows.Forms.CheckBox
		Me.TextOffsetTime = New System.Windows.Forms.TextBox
		Me.FrameCentriSpeedFromData = New System.Windows.Forms.Panel
		Me.BtnGetBTFromSpeed = New System.Windows.Forms.Button
		Me._OptionCentriSpeedFrom_1 = New System.Windows.Forms.RadioButton
		Me._OptionCentriSpeedFrom_0 = New System.Windows.Forms.RadioButton
		Me.LblCentriSpeedFrom = New System.Windows.Forms.Label
		Me.FrameVitesseMontee = New System.Windows.Forms.Panel
		Me.CheckVitesseMontee = New System.Windows.Forms.CheckBox
		Me.TextVitesseMontee = New System.Windows.Forms.TextBox
		Me.LblUnitVitesseMontee = New System.Windows.Forms.Label
		Me.LblVitesseMontee = New System.Windows.Forms.Label
		Me.OptionTimeIncremental = New System.Windows.Forms.RadioButton
		Me.OptionTimeCumulative = New System.Windows.Forms.RadioButton
		Me.cboBlocTime_Speed_Unit = New System.Windows.Forms.ComboBox
		Me.cboBlocTime_Time_Unit = New System.Windows.Forms.ComboBox
		Me.cboBlocTime_Rate_unit = New System.Windows.Forms.ComboBox
		Me.cboBlocTime_Pressure_Unit = New System.Windows.Forms.ComboBox
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.lblNbBLockTimes = New System.Windows.Forms.Label
		Me.lblOffset = New System.Windows.Forms.Label
		Me.LblDuration = New System.Windows.Forms.Label
		Me.lblSpeed = New System.Windows.Forms.Label
		Me.lblrate = New System.Windows.Forms.Label
		Me.lblPressure = New System.Windows.Forms.Label
		Me.LblUnit = New System.Windows.Forms.Label
		Me.txtNbBlockTimes = New System.Windows.Forms.NumericUpDown()
		Me.flextable = New System.Windows.Forms.DataGridView
		Me.CheckRapoportNumber = New System.Windows.Forms.CheckBox
		Me.cboBlocTime_IFT_Unit = New System.Windows.Forms.ComboBox
		Me.cboBlocTime_Viscosity_Unit = New System.Windows.Forms.ComboBox
		Me.lblViscosity = New System.Windows.Forms.Label
		Me.lblIFT = New System.Windows.Forms.Label
		Me.cboBlocTime_C_Unit = New System.Windows.Forms.ComboBox
		Me.lblC = New System.Windows.Forms.Label
		Me.frmITWANumber.SuspendLayout()
		Me.FrameCentriSpeedFromData.SuspendLayout()
		Me.FrameVitesseMontee.SuspendLayout()
		CType(Me.txtNbBlockTimes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.flextable, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cboUnit_Pc.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Pc.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Pc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Pc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Pc.Items.AddRange(New Object(){"s", "min", "hour", "day", "year"})
		Me.cboUnit_Pc.Location = New System.Drawing.Point(492, 58)
		Me.cboUnit_Pc.Margin = New System.Windows.Forms.Padding(4)
		Me.cboUnit_Pc.Name = "cboUnit_Pc"
		Me.cboUnit_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Pc.Size = New System.Drawing.Size(107, 24)
		Me.cboUnit_Pc.TabIndex = 38
		Me.CheckPcInletFace.BackColor = System.Drawing.SystemColors.Control
		Me.CheckPcInletFace.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckPcInletFace.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPcInletFace.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckPcInletFace.Location = New System.Drawing.Point(313, 60)
		Me.CheckPcInletFace.Margin = New System.Windows.Forms.Padding(4)
		Me.CheckPcInletFace.Name = "CheckPcInletFace"
		Me.CheckPcInletFace.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPcInletFace.Size = New System.Drawing.Size(151, 26)
		Me.CheckPcInletFace.TabIndex = 37
		Me.CheckPcInletFace.Text = "Inlet face Pc"
		Me.CheckPcInletFace.UseVisualStyleBackColor = False
		Me.frmITWANumber.BackColor = System.Drawing.SystemColors.Control
		Me.frmITWANumber.Controls.Add(Me.cboUnit_Theta)
		Me.frmITWANumber.Controls.Add(Me.cboUnit_IFT)
		Me.frmITWANumber.Controls.Add(Me.txtIFT)
		Me.frmITWANumber.Controls.Add(Me.txtTheta)
		Me.frmITWANumber.Controls.Add(Me._lblParameters_0)
		Me.frmITWANumber.Controls.Add(Me._lblParameters_1)
		Me.frmITWANumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmITWANumber.Location = New System.Drawing.Point(313, 121)
		Me.frmITWANumber.Margin = New System.Windows.Forms.Padding(4)
		Me.frmITWANumber.Name = "frmITWANumber"
		Me.frmITWANumber.Padding = New System.Windows.Forms.Padding(0)
		Me.frmITWANumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmITWANumber.Size = New System.Drawing.Size(321, 92)
		Me.frmITWANumber.TabIndex = 24
		Me.frmITWANumber.TabStop = False
		Me.cboUnit_Theta.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Theta.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Theta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Theta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Theta.Location = New System.Drawing.Point(213, 59)
		Me.cboUnit_Theta.Margin = New System.Windows.Forms.Padding(4)
		Me.cboUnit_Theta.Name = "cboUnit_Theta"
		Me.cboUnit_Theta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Theta.Size = New System.Drawing.Size(96, 24)
		Me.cboUnit_Theta.TabIndex = 30
		Me.cboUnit_IFT.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_IFT.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_IFT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_IFT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_IFT.Location = New System.Drawing.Point(213, 20)
		Me.cboUnit_IFT.Margin = New System.Windows.Forms.Padding(4)
		Me.cboUnit_IFT.Name = "cboUnit_IFT"
		Me.cboUnit_IFT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_IFT.Size = New System.Drawing.Size(96, 24)
		Me.cboUnit_IFT.TabIndex = 27
		Me.txtIFT.AcceptsReturn = True
		Me.txtIFT.BackColor = System.Drawing.SystemColors.Window
		Me.txtIFT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIFT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIFT.Location = New System.Drawing.Point(128, 20)
		Me.txtIFT.Margin = New System.Windows.Forms.Padding(4)
		Me.txtIFT.MaxLength = 0
		Me.txtIFT.Name = "txtIFT"
		Me.txtIFT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIFT.Size = New System.Drawing.Size(75, 22)
		Me.txtIFT.TabIndex = 25
		Me.txtIFT.Text = "0"
		Me.txtTheta.AcceptsReturn = True
		Me.txtTheta.BackColor = System.Drawing.SystemColors.Window
		Me.txtTheta.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTheta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTheta.Location = New System.Drawing.Point(128, 59)
		Me.txtTheta.Margin = New System.Windows.Forms.Padding(4)
		Me.txtTheta.MaxLength = 0
		Me.txtTheta.Name = "txtTheta"
		Me.txtTheta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTheta.Size = New System.Drawing.Size(75, 22)
		Me.txtTheta.TabIndex = 29
		Me.txtTheta.Text = "0"
		Me._lblParameters_0.BackColor = System.Drawing.Color.Transparent
		Me._lblParameters_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblParameters_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblParameters_0.Location = New System.Drawing.Point(11, 23)
		Me._lblParameters_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._lblParameters_0.Name = "_lblParameters_0"
		Me._lblParameters_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblParameters_0.Size = New System.Drawing.Size(151, 21)
		Me._lblParameters_0.TabIndex = 26
		Me._lblParameters_0.Text = "interfacial tension"
		Me._lblParameters_1.BackColor = System.Drawing.Color.Transparent
		Me._lblParameters_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblParameters_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblParameters_1.Location = New System.Drawing.Point(11, 60)
		Me._lblParameters_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._lblParameters_1.Name = "_lblParameters_1"
		Me._lblParameters_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblParameters_1.Size = New System.Drawing.Size(119, 21)
		Me._lblParameters_1.TabIndex = 28
		Me._lblParameters_1.Text = "wettability angle"
		Me.CheckIFT_Viscosity_col.BackColor = System.Drawing.Color.Transparent
		Me.CheckIFT_Viscosity_col.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckIFT_Viscosity_col.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckIFT_Viscosity_col.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckIFT_Viscosity_col.Location = New System.Drawing.Point(539, 220)
		Me.CheckIFT_Viscosity_col.Margin = New System.Windows.Forms.Padding(4)
		Me.CheckIFT_Viscosity_col.Name = "CheckIFT_Viscosity_col"
		Me.CheckIFT_Viscosity_col.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckIFT_Viscosity_col.Size = New System.Drawing.Size(203, 31)
		Me.CheckIFT_Viscosity_col.TabIndex = 40
		Me.CheckIFT_Viscosity_col.Text = "IFT and viscosity columns"
		Me.CheckIFT_Viscosity_col.UseVisualStyleBackColor = False
		Me.CheckCapillaryNumber.BackColor = System.Drawing.SystemColors.Control
		Me.CheckCapillaryNumber.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckCapillaryNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckCapillaryNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckCapillaryNumber.Location = New System.Drawing.Point(524, 27)
		Me.CheckCapillaryNumber.Margin = New System.Windows.Forms.Padding(4)
		Me.CheckCapillaryNumber.Name = "CheckCapillaryNumber"
		Me.CheckCapillaryNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckCapillaryNumber.Size = New System.Drawing.Size(151, 25)
		Me.CheckCapillaryNumber.TabIndex = 22
		Me.CheckCapillaryNumber.Text = "capillary number"
		Me.CheckCapillaryNumber.UseVisualStyleBackColor = False
		Me.CheckBondNumber.BackColor = System.Drawing.SystemColors.Control
		Me.CheckBondNumber.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckBondNumber.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckBondNumber.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckBondNumber.Location = New System.Drawing.Point(313, 89)
		Me.CheckBondNumber.Margin = New System.Windows.Forms.Padding(4)
		Me.CheckBondNumber.Name = "CheckBondNumber"
		Me.CheckBondNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckBondNumber.Size = New System.Drawing.Size(151, 26)
		Me.CheckBondNumber.TabIndex = 21
		Me.CheckBondNumber.Text = "bond number"
		Me.CheckBondNumber.UseVisualStyleBackColor = False
		Me.TextOffsetTime.AcceptsReturn = True
		Me.TextOffsetTime.BackColor = System.Drawing.Color.White
		Me.TextOffsetTime.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextOffsetTime.ForeColor = System.Drawing.Color.Black
		Me.TextOffsetTime.Location = New System.Drawing.Point(779, 358)
		Me.TextOffsetTime.Margin = New System.Windows.Forms.Padding(4)
		Me.TextOffsetTime.MaxLength = 0
		Me.TextOffsetTime.Name = "TextOffsetTime"
		Me.TextOffsetTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextOffsetTime.Size = New System.Drawing.Size(64, 22)
		Me.TextOffsetTime.TabIndex = 2
		Me.TextOffsetTime.Text = "0.00"
		Me.TextOffsetTime.Visible = False
		Me.FrameCentriSpeedFromData.BackColor = System.Drawing.SystemColors.Control
		Me.FrameCentriSpeedFromData.Controls.Add(Me.BtnGetBTFromSpeed)
		Me.FrameCentriSpeedFromData.Controls.Add(Me._OptionCentriSpeedFrom_1)
		Me.FrameCentriSpeedFromData.Controls.Add(Me._OptionCentriSpeedFrom_0)
		Me.FrameCentriSpeedFromData.Controls.Add(Me.LblCentriSpeedFrom)
		Me.FrameCentriSpeedFromData.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameCentriSpeedFromData.Enabled = False
		Me.FrameCentriSpeedFromData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameCentriSpeedFromData.Location = New System.Drawing.Point(448, 348)
		Me.FrameCentriSpeedFromData.Margin = New System.Windows.Forms.Padding(4)
		Me.FrameCentriSpeedFromData.Name = "FrameCentriSpeedFromData"
		Me.FrameCentriSpeedFromData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameCentriSpeedFromData.Size = New System.Drawing.Size(238, 76)
		Me.FrameCentriSpeedFromData.TabIndex = 12
		Me.FrameCentriSpeedFromData.Text = "speed(t) from"
		Me.FrameCentriSpeedFromData.Visible = False
		Me.BtnGetBTFromSpeed.AutoSize = True
		Me.BtnGetBTFromSpeed.Location = New System.Drawing.Point(35, 47)
		Me.BtnGetBTFromSpeed.Name = "BtnGetBTFromSpeed"
		Me.BtnGetBTFromSpeed.Size = New System.Drawing.Size(163, 26)
		Me.BtnGetBTFromSpeed.TabIndex = 16
		Me.BtnGetBTFromSpeed.Text = "Get BT from Speed(t)"
		Me.ToolTip1.SetToolTip(Me.BtnGetBTFromSpeed, "If Speed(t) is entered, blocktimes can be automatically generated")
		Me.BtnGetBTFromSpeed.UseVisualStyleBackColor = True
		Me._OptionCentriSpeedFrom_1.AutoSize = True
		Me._OptionCentriSpeedFrom_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionCentriSpeedFrom_1.Checked = True
		Me._OptionCentriSpeedFrom_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionCentriSpeedFrom_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionCentriSpeedFrom_1.Location = New System.Drawing.Point(139, 20)
		Me._OptionCentriSpeedFrom_1.Margin = New System.Windows.Forms.Padding(4)
		Me._OptionCentriSpeedFrom_1.Name = "_OptionCentriSpeedFrom_1"
		Me._OptionCentriSpeedFrom_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionCentriSpeedFrom_1.Size = New System.Drawing.Size(96, 20)
		Me._OptionCentriSpeedFrom_1.TabIndex = 15
		Me._OptionCentriSpeedFrom_1.TabStop = True
		Me._OptionCentriSpeedFrom_1.Text = "block times"
		Me._OptionCentriSpeedFrom_1.UseVisualStyleBackColor = False
		Me._OptionCentriSpeedFrom_0.AutoSize = True
		Me._OptionCentriSpeedFrom_0.BackColor = System.Drawing.SystemColors.Control
		Me._OptionCentriSpeedFrom_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionCentriSpeedFrom_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionCentriSpeedFrom_0.Location = New System.Drawing.Point(21, 20)
		Me._OptionCentriSpeedFrom_0.Margin = New System.Windows.Forms.Padding(4)
		Me._OptionCentriSpeedFrom_0.Name = "_OptionCentriSpeedFrom_0"
		Me._OptionCentriSpeedFrom_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionCentriSpeedFrom_0.Size = New System.Drawing.Size(94, 20)
		Me._OptionCentriSpeedFrom_0.TabIndex = 14
		Me._OptionCentriSpeedFrom_0.TabStop = True
		Me._OptionCentriSpeedFrom_0.Text = "data points"
		Me._OptionCentriSpeedFrom_0.UseVisualStyleBackColor = False
		Me.LblCentriSpeedFrom.BackColor = System.Drawing.Color.Transparent
		Me.LblCentriSpeedFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblCentriSpeedFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblCentriSpeedFrom.Location = New System.Drawing.Point(0, 0)
		Me.LblCentriSpeedFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LblCentriSpeedFrom.Name = "LblCentriSpeedFrom"
		Me.LblCentriSpeedFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblCentriSpeedFrom.Size = New System.Drawing.Size(97, 21)
		Me.LblCentriSpeedFrom.TabIndex = 13
		Me.LblCentriSpeedFrom.Text = "Speed(t) from:"
		Me.FrameVitesseMontee.BackColor = System.Drawing.SystemColors.Control
		Me.FrameVitesseMontee.Controls.Add(Me.CheckVitesseMontee)
		Me.FrameVitesseMontee.Controls.Add(Me.TextVitesseMontee)
		Me.FrameVitesseMontee.Controls.Add(Me.LblUnitVitesseMontee)
		Me.FrameVitesseMontee.Controls.Add(Me.LblVitesseMontee)
		Me.FrameVitesseMontee.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameVitesseMontee.Enabled = False
		Me.FrameVitesseMontee.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameVitesseMontee.Location = New System.Drawing.Point(448, 299)
		Me.FrameVitesseMontee.Margin = New System.Windows.Forms.Padding(4)
		Me.FrameVitesseMontee.Name = "FrameVitesseMontee"
		Me.FrameVitesseMontee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameVitesseMontee.Size = New System.Drawing.Size(257, 41)
		Me.FrameVitesseMontee.TabIndex = 7
		Me.FrameVitesseMontee.Visible = False
		Me.CheckVitesseMontee.BackColor = System.Drawing.SystemColors.Control
		Me.CheckVitesseMontee.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckVitesseMontee.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckVitesseMontee.Location = New System.Drawing.Point(64, 10)
		Me.CheckVitesseMontee.Margin = New System.Windows.Forms.Padding(4)
		Me.CheckVitesseMontee.Name = "CheckVitesseMontee"
		Me.CheckVitesseMontee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckVitesseMontee.Size = New System.Drawing.Size(23, 21)
		Me.CheckVitesseMontee.TabIndex = 9
		Me.CheckVitesseMontee.UseVisualStyleBackColor = False
		Me.TextVitesseMontee.AcceptsReturn = True
		Me.TextVitesseMontee.BackColor = System.Drawing.Color.White
		Me.TextVitesseMontee.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextVitesseMontee.ForeColor = System.Drawing.Color.Black
		Me.TextVitesseMontee.Location = New System.Drawing.Point(107, 9)
		Me.TextVitesseMontee.Margin = New System.Windows.Forms.Padding(4)
		Me.TextVitesseMontee.MaxLength = 0
		Me.TextVitesseMontee.Name = "TextVitesseMontee"
		Me.TextVitesseMontee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextVitesseMontee.Size = New System.Drawing.Size(75, 22)
		Me.TextVitesseMontee.TabIndex = 10
		Me.TextVitesseMontee.Text = "Text1"
		Me.LblUnitVitesseMontee.AutoSize = True
		Me.LblUnitVitesseMontee.BackColor = System.Drawing.Color.Transparent
		Me.LblUnitVitesseMontee.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblUnitVitesseMontee.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblUnitVitesseMontee.Location = New System.Drawing.Point(192, 10)
		Me.LblUnitVitesseMontee.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LblUnitVitesseMontee.Name = "LblUnitVitesseMontee"
		Me.LblUnitVitesseMontee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblUnitVitesseMontee.Size = New System.Drawing.Size(41, 16)
		Me.LblUnitVitesseMontee.TabIndex = 11
		Me.LblUnitVitesseMontee.Text = "rpm/s"
		Me.LblVitesseMontee.BackColor = System.Drawing.Color.Transparent
		Me.LblVitesseMontee.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblVitesseMontee.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblVitesseMontee.Location = New System.Drawing.Point(0, 10)
		Me.LblVitesseMontee.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LblVitesseMontee.Name = "LblVitesseMontee"
		Me.LblVitesseMontee.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblVitesseMontee.Size = New System.Drawing.Size(55, 21)
		Me.LblVitesseMontee.TabIndex = 8
		Me.LblVitesseMontee.Text = "Ramp"
		Me.OptionTimeIncremental.BackColor = System.Drawing.SystemColors.Control
		Me.OptionTimeIncremental.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionTimeIncremental.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionTimeIncremental.Location = New System.Drawing.Point(11, 217)
		Me.OptionTimeIncremental.Margin = New System.Windows.Forms.Padding(4)
		Me.OptionTimeIncremental.Name = "OptionTimeIncremental"
		Me.OptionTimeIncremental.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionTimeIncremental.Size = New System.Drawing.Size(140, 21)
		Me.OptionTimeIncremental.TabIndex = 33
		Me.OptionTimeIncremental.TabStop = True
		Me.OptionTimeIncremental.Text = "incremental  time"
		Me.OptionTimeIncremental.UseVisualStyleBackColor = False
		Me.OptionTimeCumulative.BackColor = System.Drawing.SystemColors.Control
		Me.OptionTimeCumulative.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionTimeCumulative.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionTimeCumulative.Location = New System.Drawing.Point(181, 217)
		Me.OptionTimeCumulative.Margin = New System.Windows.Forms.Padding(4)
		Me.OptionTimeCumulative.Name = "OptionTimeCumulative"
		Me.OptionTimeCumulative.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionTimeCumulative.Size = New System.Drawing.Size(236, 21)
		Me.OptionTimeCumulative.TabIndex = 34
		Me.OptionTimeCumulative.TabStop = True
		Me.OptionTimeCumulative.Text = "cumulative (time at end of step)"
		Me.OptionTimeCumulative.UseVisualStyleBackColor = False
		Me.cboBlocTime_Speed_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboBlocTime_Speed_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBlocTime_Speed_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBlocTime_Speed_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBlocTime_Speed_Unit.Items.AddRange(New Object(){"rd/s", "rpm"})
		Me.cboBlocTime_Speed_Unit.Location = New System.Drawing.Point(115, 59)
		Me.cboBlocTime_Speed_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboBlocTime_Speed_Unit.Name = "cboBlocTime_Speed_Unit"
		Me.cboBlocTime_Speed_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBlocTime_Speed_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboBlocTime_Speed_Unit.TabIndex = 4
		Me.cboBlocTime_Time_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboBlocTime_Time_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBlocTime_Time_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBlocTime_Time_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBlocTime_Time_Unit.Items.AddRange(New Object(){"s", "min", "hour", "day", "year"})
		Me.cboBlocTime_Time_Unit.Location = New System.Drawing.Point(115, 30)
		Me.cboBlocTime_Time_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboBlocTime_Time_Unit.Name = "cboBlocTime_Time_Unit"
		Me.cboBlocTime_Time_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBlocTime_Time_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboBlocTime_Time_Unit.TabIndex = 3
		Me.cboBlocTime_Rate_unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboBlocTime_Rate_unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBlocTime_Rate_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBlocTime_Rate_unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBlocTime_Rate_unit.Items.AddRange(New Object(){"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
		Me.cboBlocTime_Rate_unit.Location = New System.Drawing.Point(115, 118)
		Me.cboBlocTime_Rate_unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboBlocTime_Rate_unit.Name = "cboBlocTime_Rate_unit"
		Me.cboBlocTime_Rate_unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBlocTime_Rate_unit.Size = New System.Drawing.Size(107, 24)
		Me.cboBlocTime_Rate_unit.TabIndex = 6
		Me.cboBlocTime_Pressure_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboBlocTime_Pressure_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBlocTime_Pressure_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBlocTime_Pressure_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBlocTime_Pressure_Unit.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me.cboBlocTime_Pressure_Unit.Location = New System.Drawing.Point(115, 89)
		Me.cboBlocTime_Pressure_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboBlocTime_Pressure_Unit.Name = "cboBlocTime_Pressure_Unit"
		Me.cboBlocTime_Pressure_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBlocTime_Pressure_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboBlocTime_Pressure_Unit.TabIndex = 5
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.CausesValidation = False
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(448, 220)
		Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(76, 31)
		Me.cmdValidate.TabIndex = 32
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		Me.lblNbBLockTimes.BackColor = System.Drawing.Color.Transparent
		Me.lblNbBLockTimes.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNbBLockTimes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNbBLockTimes.Location = New System.Drawing.Point(309, 27)
		Me.lblNbBLockTimes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNbBLockTimes.Name = "lblNbBLockTimes"
		Me.lblNbBLockTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNbBLockTimes.Size = New System.Drawing.Size(140, 25)
		Me.lblNbBLockTimes.TabIndex = 16
		Me.lblNbBLockTimes.Text = "number block times"
		Me.lblOffset.BackColor = System.Drawing.Color.Transparent
		Me.lblOffset.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOffset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOffset.Location = New System.Drawing.Point(789, 329)
		Me.lblOffset.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblOffset.Name = "lblOffset"
		Me.lblOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOffset.Size = New System.Drawing.Size(39, 21)
		Me.lblOffset.TabIndex = 1
		Me.lblOffset.Text = "off set"
		Me.lblOffset.Visible = False
		Me.LblDuration.BackColor = System.Drawing.Color.Transparent
		Me.LblDuration.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblDuration.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblDuration.Location = New System.Drawing.Point(11, 32)
		Me.LblDuration.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LblDuration.Name = "LblDuration"
		Me.LblDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblDuration.Size = New System.Drawing.Size(65, 21)
		Me.LblDuration.TabIndex = 19
		Me.LblDuration.Text = "duration"
		Me.lblSpeed.BackColor = System.Drawing.Color.Transparent
		Me.lblSpeed.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSpeed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSpeed.Location = New System.Drawing.Point(11, 57)
		Me.lblSpeed.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblSpeed.Name = "lblSpeed"
		Me.lblSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSpeed.Size = New System.Drawing.Size(65, 21)
		Me.lblSpeed.TabIndex = 20
		Me.lblSpeed.Text = "rotation speed"
		Me.lblrate.BackColor = System.Drawing.Color.Transparent
		Me.lblrate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblrate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblrate.Location = New System.Drawing.Point(11, 121)
		Me.lblrate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblrate.Name = "lblrate"
		Me.lblrate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblrate.Size = New System.Drawing.Size(65, 21)
		Me.lblrate.TabIndex = 31
		Me.lblrate.Text = "flow rate"
		Me.lblPressure.BackColor = System.Drawing.Color.Transparent
		Me.lblPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressure.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPressure.Location = New System.Drawing.Point(11, 91)
		Me.lblPressure.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblPressure.Name = "lblPressure"
		Me.lblPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressure.Size = New System.Drawing.Size(88, 21)
		Me.lblPressure.TabIndex = 23
		Me.lblPressure.Text = "pressure"
		Me.LblUnit.BackColor = System.Drawing.Color.Transparent
		Me.LblUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblUnit.Location = New System.Drawing.Point(149, 1)
		Me.LblUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LblUnit.Name = "LblUnit"
		Me.LblUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblUnit.Size = New System.Drawing.Size(33, 21)
		Me.LblUnit.TabIndex = 0
		Me.LblUnit.Text = "unit"
		Me.txtNbBlockTimes.Location = New System.Drawing.Point(439, 27)
		Me.txtNbBlockTimes.Margin = New System.Windows.Forms.Padding(4)
		Me.txtNbBlockTimes.Maximum = New Decimal(New Integer(){1000, 0, 0, 0})
		Me.txtNbBlockTimes.Name = "txtNbBlockTimes"
		Me.txtNbBlockTimes.Size = New System.Drawing.Size(77, 22)
		Me.txtNbBlockTimes.TabIndex = 39
		Me.flextable.AllowUserToAddRows = False
		Me.flextable.AllowUserToDeleteRows = False
		Me.flextable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.flextable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
		Me.flextable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.flextable.Location = New System.Drawing.Point(16, 251)
		Me.flextable.Margin = New System.Windows.Forms.Padding(4)
		Me.flextable.Name = "flextable"
		Me.flextable.RowHeadersWidth = 62
		Me.flextable.Size = New System.Drawing.Size(403, 262)
		Me.flextable.TabIndex = 40
		Me.CheckRapoportNumber.Location = New System.Drawing.Point(689, 27)
		Me.CheckRapoportNumber.Margin = New System.Windows.Forms.Padding(4)
		Me.CheckRapoportNumber.Name = "CheckRapoportNumber"
		Me.CheckRapoportNumber.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.CheckRapoportNumber.Size = New System.Drawing.Size(147, 25)
		Me.CheckRapoportNumber.TabIndex = 41
		Me.CheckRapoportNumber.Text = "Rapoport Number"
		Me.CheckRapoportNumber.UseVisualStyleBackColor = True
		Me.cboBlocTime_IFT_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboBlocTime_IFT_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBlocTime_IFT_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBlocTime_IFT_Unit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBlocTime_IFT_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBlocTime_IFT_Unit.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me.cboBlocTime_IFT_Unit.Location = New System.Drawing.Point(115, 148)
		Me.cboBlocTime_IFT_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboBlocTime_IFT_Unit.Name = "cboBlocTime_IFT_Unit"
		Me.cboBlocTime_IFT_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBlocTime_IFT_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboBlocTime_IFT_Unit.TabIndex = 45
		Me.cboBlocTime_Viscosity_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboBlocTime_Viscosity_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBlocTime_Viscosity_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBlocTime_Viscosity_Unit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBlocTime_Viscosity_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBlocTime_Viscosity_Unit.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me.cboBlocTime_Viscosity_Unit.Location = New System.Drawing.Point(115, 178)
		Me.cboBlocTime_Viscosity_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboBlocTime_Viscosity_Unit.Name = "cboBlocTime_Viscosity_Unit"
		Me.cboBlocTime_Viscosity_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBlocTime_Viscosity_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboBlocTime_Viscosity_Unit.TabIndex = 47
		Me.lblViscosity.AutoSize = True
		Me.lblViscosity.BackColor = System.Drawing.Color.Transparent
		Me.lblViscosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblViscosity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblViscosity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblViscosity.Location = New System.Drawing.Point(11, 185)
		Me.lblViscosity.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblViscosity.Name = "lblViscosity"
		Me.lblViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblViscosity.Size = New System.Drawing.Size(60, 16)
		Me.lblViscosity.TabIndex = 48
		Me.lblViscosity.Text = "viscosity"
		Me.lblIFT.AutoSize = True
		Me.lblIFT.BackColor = System.Drawing.Color.Transparent
		Me.lblIFT.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIFT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblIFT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblIFT.Location = New System.Drawing.Point(11, 150)
		Me.lblIFT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblIFT.Name = "lblIFT"
		Me.lblIFT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIFT.Size = New System.Drawing.Size(28, 16)
		Me.lblIFT.TabIndex = 46
		Me.lblIFT.Text = "IFT"
		Me.cboBlocTime_C_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboBlocTime_C_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBlocTime_C_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBlocTime_C_Unit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBlocTime_C_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBlocTime_C_Unit.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me.cboBlocTime_C_Unit.Location = New System.Drawing.Point(618, 452)
		Me.cboBlocTime_C_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboBlocTime_C_Unit.Name = "cboBlocTime_C_Unit"
		Me.cboBlocTime_C_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBlocTime_C_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboBlocTime_C_Unit.TabIndex = 49
		Me.lblC.BackColor = System.Drawing.Color.Transparent
		Me.lblC.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblC.Location = New System.Drawing.Point(509, 455)
		Me.lblC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblC.Name = "lblC"
		Me.lblC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblC.Size = New System.Drawing.Size(101, 23)
		Me.lblC.TabIndex = 50
		Me.lblC.Text = "concentration"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(865, 528)
		Me.Controls.Add(Me.cboBlocTime_C_Unit)
		Me.Controls.Add(Me.lblC)
		Me.Controls.Add(Me.cboBlocTime_IFT_Unit)
		Me.Controls.Add(Me.cboBlocTime_Viscosity_Unit)
		Me.Controls.Add(Me.lblViscosity)
		Me.Controls.Add(Me.lblIFT)
		Me.Controls.Add(Me.CheckRapoportNumber)
		Me.Controls.Add(Me.flextable)
		Me.Controls.Add(Me.txtNbBlockTimes)
		Me.Controls.Add(Me.cboUnit_Pc)
		Me.Controls.Add(Me.CheckPcInletFace)
		Me.Controls.Add(Me.frmITWANumber)
		Me.Controls.Add(Me.CheckCapillaryNumber)
		Me.Controls.Add(Me.CheckBondNumber)
		Me.Controls.Add(Me.TextOffsetTime)
		Me.Controls.Add(Me.FrameCentriSpeedFromData)
		Me.Controls.Add(Me.FrameVitesseMontee)
		Me.Controls.Add(Me.OptionTimeIncremental)
		Me.Controls.Add(Me.OptionTimeCumulative)
		Me.Controls.Add(Me.cboBlocTime_Speed_Unit)
		Me.Controls.Add(Me.cboBlocTime_Time_Unit)
		Me.Controls.Add(Me.cboBlocTime_Rate_unit)
		Me.Controls.Add(Me.cboBlocTime_Pressure_Unit)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.lblNbBLockTimes)
		Me.Controls.Add(Me.lblOffset)
		Me.Controls.Add(Me.LblDuration)
		Me.Controls.Add(Me.lblSpeed)
		Me.Controls.Add(Me.lblrate)
		Me.Controls.Add(Me.lblPressure)
		Me.Controls.Add(Me.CheckIFT_Viscosity_col)
		Me.Controls.Add(Me.LblUnit)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(605, 478)
		Me.Name = "frmTPF_Exper_BlocTimes"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "30"
		Me.Text = "Block Times"
		Me.frmITWANumber.ResumeLayout(False)
		Me.frmITWANumber.PerformLayout()
		Me.FrameCentriSpeedFromData.ResumeLayout(False)
		Me.FrameCentriSpeedFromData.PerformLayout()
		Me.FrameVitesseMontee.ResumeLayout(False)
		Me.FrameVitesseMontee.PerformLayout()
		CType(Me.txtNbBlockTimes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.flextable, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
