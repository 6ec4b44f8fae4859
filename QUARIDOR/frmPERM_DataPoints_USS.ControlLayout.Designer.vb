Partial Class frmPERM_DataPoints_USS
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_DataPoints_USS))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.PictureV1V2_P1P2 = New System.Windows.Forms.PictureBox
		Me.PictureV1P2_P1P2 = New System.Windows.Forms.PictureBox
		Me.FrameInitSampleP = New System.Windows.Forms.GroupBox
		Me._cboUnit_Pressure_4 = New System.Windows.Forms.ComboBox
		Me._txt_Pressure_4 = New System.Windows.Forms.TextBox
		Me._cboUnit_Pressure_3 = New System.Windows.Forms.ComboBox
		Me._txt_Pressure_3 = New System.Windows.Forms.TextBox
		Me._OptionInitSampleP_2 = New System.Windows.Forms.RadioButton
		Me._OptionInitSampleP_1 = New System.Windows.Forms.RadioButton
		Me._OptionInitSampleP_0 = New System.Windows.Forms.RadioButton
		Me._LabelInitSampleP_1 = New System.Windows.Forms.Label
		Me._LabelInitSampleP_0 = New System.Windows.Forms.Label
		Me.FrameExpSetUp = New System.Windows.Forms.GroupBox
		Me._OptionSetUp_1 = New System.Windows.Forms.RadioButton
		Me._OptionSetUp_0 = New System.Windows.Forms.RadioButton
		Me.FrameCompr = New System.Windows.Forms.GroupBox
		Me.txtComprCell = New System.Windows.Forms.TextBox
		Me.cboUnit_ComprCell = New System.Windows.Forms.ComboBox
		Me._txtComprV_2 = New System.Windows.Forms.TextBox
		Me._cboUnit_ComprV_2 = New System.Windows.Forms.ComboBox
		Me._txtComprV_1 = New System.Windows.Forms.TextBox
		Me._cboUnit_ComprV_1 = New System.Windows.Forms.ComboBox
		Me.LabelComprCell = New System.Windows.Forms.Label
		Me._LabelComprV_2 = New System.Windows.Forms.Label
		Me._LabelComprV_1 = New System.Windows.Forms.Label
		Me._Frame_Pressure_0 = New System.Windows.Forms.GroupBox
		Me._txt_Pressure_0 = New System.Windows.Forms.TextBox
		Me._cboUnit_Pressure_0 = New System.Windows.Forms.ComboBox
		Me._Frame_Pressure_2 = New System.Windows.Forms.GroupBox
		Me._OptionP_From_File_2 = New System.Windows.Forms.RadioButton
		Me._txt_Pressure_2 = New System.Windows.Forms.TextBox
		Me._cboUnit_Pressure_2 = New System.Windows.Forms.ComboBox
		Me._OptionP_Constant_2 = New System.Windows.Forms.RadioButton
		Me._OptionP_Initial_2 = New System.Windows.Forms.RadioButton
		Me.PictureV1P2_P2 = New System.Windows.Forms.PictureBox
		Me.PictureV1P2_P1 = New System.Windows.Forms.PictureBox
		Me.PictureV1V2_P1 = New System.Windows.Forms.PictureBox
		Me.PictureV1V2_P2 = New System.Windows.Forms.PictureBox
		Me._Frame_Pressure_1 = New System.Windows.Forms.GroupBox
		Me._OptionP_Initial_1 = New System.Windows.Forms.RadioButton
		Me._cboUnit_Pressure_1 = New System.Windows.Forms.ComboBox
		Me._txt_Pressure_1 = New System.Windows.Forms.TextBox
		Me._OptionP_Constant_1 = New System.Windows.Forms.RadioButton
		Me._OptionP_From_File_1 = New System.Windows.Forms.RadioButton
		Me.FrameDeadVolume = New System.Windows.Forms.GroupBox
		Me._cboUnit_Dead_Volume_2 = New System.Windows.Forms.ComboBox
		Me._TxtDead_Volume_2 = New System.Windows.Forms.TextBox
		Me._TxtDead_Volume_1 = New System.Windows.Forms.TextBox
		Me._cboUnit_Dead_Volume_1 = New System.Windows.Forms.ComboBox
		Me._LabelVd_2 = New System.Windows.Forms.Label
		Me._LabelVd_1 = New System.Windows.Forms.Label
		Me.cmdvalidate = New System.Windows.Forms.Button
		Me.FramePressures = New System.Windows.Forms.GroupBox
		Me.cboRawData_Channel = New System.Windows.Forms.ComboBox
		Me.FrameFit_Edit = New System.Windows.Forms.GroupBox
		Me.cmdremove = New System.Windows.Forms.Button
		Me.cmdFit = New System.Windows.Forms.Button
		Me.cboFit_Type = New System.Windows.Forms.ComboBox
		Me.cmdEditPoints = New System.Windows.Forms.Button
		Me.cmdLoadData = New System.Windows.Forms.Button
		Me.cmdModifyPoints = New System.Windows.Forms.Button
		Me.cmdpressure_Edit = New System.Windows.Forms.Button
		Me._optionPressures_3 = New System.Windows.Forms.RadioButton
		Me._optionPressures_4 = New System.Windows.Forms.RadioButton
		Me._optionPressures_5 = New System.Windows.Forms.RadioButton
		Me._optionPressures_0 = New System.Windows.Forms.RadioButton
		Me._optionPressures_2 = New System.Windows.Forms.RadioButton
		Me._optionPressures_1 = New System.Windows.Forms.RadioButton
		Me.LabelCorrectedPressures = New System.Windows.Forms.Label
		Me.LabelRawData = New System.Windows.Forms.Label
		Me.lblWarningPressure = New System.Windows.Forms.Label
		Me.FrameReservoirVolumes = New System.Windows.Forms.GroupBox
		Me._txtVol_USS_2 = New System.Windows.Forms.TextBox
		Me._cboUnit_Vol_USS_2 = New System.Windows.Forms.ComboBox
		Me._cboUnit_Vol_USS_1 = New System.Windows.Forms.ComboBox
		Me._txtVol_USS_1 = New System.Windows.Forms.TextBox
		Me._LabelVol_2 = New System.Windows.Forms.Label
		Me._LabelVol_1 = New System.Windows.Forms.Label
		Me.LabelSampleName = New System.Windows.Forms.Label
		CType(Me.PictureV1V2_P1P2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureV1P2_P1P2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FrameInitSampleP.SuspendLayout()
		Me.FrameExpSetUp.SuspendLayout()
		Me.FrameCompr.SuspendLayout()
		Me._Frame_Pressure_0.SuspendLayout()
		Me._Frame_Pressure_2.SuspendLayout()
		CType(Me.PictureV1P2_P2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureV1P2_P1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureV1V2_P1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureV1V2_P2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Frame_Pressure_1.SuspendLayout()
		Me.FrameDeadVolume.SuspendLayout()
		Me.FramePressures.SuspendLayout()
		Me.FrameFit_Edit.SuspendLayout()
		Me.FrameReservoirVolumes.SuspendLayout()
		Me.SuspendLayout()
		Me.PictureV1V2_P1P2.BackColor = System.Drawing.SystemColors.Control
		Me.PictureV1V2_P1P2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureV1V2_P1P2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureV1V2_P1P2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureV1V2_P1P2.Image = CType(resources.GetObject("PictureV1V2_P1P2.Image"), System.Drawing.Image)
		Me.PictureV1V2_P1P2.Location = New System.Drawing.Point(784, 96)
		Me.PictureV1V2_P1P2.Name = "PictureV1V2_P1P2"
		Me.PictureV1V2_P1P2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureV1V2_P1P2.Size = New System.Drawing.Size(254, 84)
		Me.PictureV1V2_P1P2.TabIndex = 50
		Me.PictureV1V2_P1P2.TabStop = False
		Me.PictureV1P2_P1P2.BackColor = System.Drawing.SystemColors.Control
		Me.PictureV1P2_P1P2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureV1P2_P1P2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureV1P2_P1P2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureV1P2_P1P2.Image = CType(resources.GetObject("PictureV1P2_P1P2.Image"), System.Drawing.Image)
		Me.PictureV1P2_P1P2.Location = New System.Drawing.Point(528, 356)
		Me.PictureV1P2_P1P2.Name = "PictureV1P2_P1P2"
		Me.PictureV1P2_P1P2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureV1P2_P1P2.Size = New System.Drawing.Size(254, 84)
		Me.PictureV1P2_P1P2.TabIndex = 78
		Me.PictureV1P2_P1P2.TabStop = False
		Me.FrameInitSampleP.BackColor = System.Drawing.SystemColors.Control
		Me.FrameInitSampleP.Controls.Add(Me._cboUnit_Pressure_4)
		Me.FrameInitSampleP.Controls.Add(Me._txt_Pressure_4)
		Me.FrameInitSampleP.Controls.Add(Me._cboUnit_Pressure_3)
		Me.FrameInitSampleP.Controls.Add(Me._txt_Pressure_3)
		Me.FrameInitSampleP.Controls.Add(Me._OptionInitSampleP_2)
		Me.FrameInitSampleP.Controls.Add(Me._OptionInitSampleP_1)
		Me.FrameInitSampleP.Controls.Add(Me._OptionInitSampleP_0)
		Me.FrameInitSampleP.Controls.Add(Me._LabelInitSampleP_1)
		Me.FrameInitSampleP.Controls.Add(Me._LabelInitSampleP_0)
		Me.FrameInitSampleP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameInitSampleP.Location = New System.Drawing.Point(268, 8)
		Me.FrameInitSampleP.Name = "FrameInitSampleP"
		Me.FrameInitSampleP.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameInitSampleP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameInitSampleP.Size = New System.Drawing.Size(249, 89)
		Me.FrameInitSampleP.TabIndex = 32
		Me.FrameInitSampleP.TabStop = False
		Me.FrameInitSampleP.Text = "Initial sample pressure (relative)"
		Me._cboUnit_Pressure_4.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Pressure_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Pressure_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Pressure_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Pressure_4.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Pressure_4.Location = New System.Drawing.Point(168, 52)
		Me._cboUnit_Pressure_4.Name = "_cboUnit_Pressure_4"
		Me._cboUnit_Pressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Pressure_4.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Pressure_4.TabIndex = 40
		Me._txt_Pressure_4.AcceptsReturn = True
		Me._txt_Pressure_4.BackColor = System.Drawing.SystemColors.Window
		Me._txt_Pressure_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txt_Pressure_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txt_Pressure_4.Location = New System.Drawing.Point(112, 52)
		Me._txt_Pressure_4.MaxLength = 0
		Me._txt_Pressure_4.Name = "_txt_Pressure_4"
		Me._txt_Pressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txt_Pressure_4.Size = New System.Drawing.Size(55, 20)
		Me._txt_Pressure_4.TabIndex = 38
		Me._txt_Pressure_4.Text = "0"
		Me._cboUnit_Pressure_3.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Pressure_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Pressure_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Pressure_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Pressure_3.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Pressure_3.Location = New System.Drawing.Point(168, 28)
		Me._cboUnit_Pressure_3.Name = "_cboUnit_Pressure_3"
		Me._cboUnit_Pressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Pressure_3.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Pressure_3.TabIndex = 36
		Me._txt_Pressure_3.AcceptsReturn = True
		Me._txt_Pressure_3.BackColor = System.Drawing.SystemColors.Window
		Me._txt_Pressure_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txt_Pressure_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txt_Pressure_3.Location = New System.Drawing.Point(112, 28)
		Me._txt_Pressure_3.MaxLength = 0
		Me._txt_Pressure_3.Name = "_txt_Pressure_3"
		Me._txt_Pressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txt_Pressure_3.Size = New System.Drawing.Size(55, 20)
		Me._txt_Pressure_3.TabIndex = 34
		Me._txt_Pressure_3.Text = "0"
		Me._OptionInitSampleP_2.BackColor = System.Drawing.SystemColors.Control
		Me._OptionInitSampleP_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionInitSampleP_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionInitSampleP_2.Location = New System.Drawing.Point(12, 68)
		Me._OptionInitSampleP_2.Name = "_OptionInitSampleP_2"
		Me._OptionInitSampleP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionInitSampleP_2.Size = New System.Drawing.Size(89, 17)
		Me._OptionInitSampleP_2.TabIndex = 41
		Me._OptionInitSampleP_2.TabStop = True
		Me._OptionInitSampleP_2.Text = "Steady-State"
		Me._OptionInitSampleP_2.UseVisualStyleBackColor = False
		Me._OptionInitSampleP_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionInitSampleP_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionInitSampleP_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionInitSampleP_1.Location = New System.Drawing.Point(12, 44)
		Me._OptionInitSampleP_1.Name = "_OptionInitSampleP_1"
		Me._OptionInitSampleP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionInitSampleP_1.Size = New System.Drawing.Size(49, 17)
		Me._OptionInitSampleP_1.TabIndex = 37
		Me._OptionInitSampleP_1.TabStop = True
		Me._OptionInitSampleP_1.Text = "P2"
		Me._OptionInitSampleP_1.UseVisualStyleBackColor = False
		Me._OptionInitSampleP_0.BackColor = System.Drawing.SystemColors.Control
		Me._OptionInitSampleP_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionInitSampleP_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionInitSampleP_0.Location = New System.Drawing.Point(12, 20)
		Me._OptionInitSampleP_0.Name = "_OptionInitSampleP_0"
		Me._OptionInitSampleP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionInitSampleP_0.Size = New System.Drawing.Size(49, 17)
		Me._OptionInitSampleP_0.TabIndex = 33
		Me._OptionInitSampleP_0.TabStop = True
		Me._OptionInitSampleP_0.Text = "P1"
		Me._OptionInitSampleP_0.UseVisualStyleBackColor = False
		Me._LabelInitSampleP_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelInitSampleP_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelInitSampleP_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelInitSampleP_1.Location = New System.Drawing.Point(80, 54)
		Me._LabelInitSampleP_1.Name = "_LabelInitSampleP_1"
		Me._LabelInitSampleP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelInitSampleP_1.Size = New System.Drawing.Size(25, 17)
		Me._LabelInitSampleP_1.TabIndex = 39
		Me._LabelInitSampleP_1.Text = "P2ss"
		Me._LabelInitSampleP_0.BackColor = System.Drawing.SystemColors.Control
		Me._LabelInitSampleP_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelInitSampleP_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelInitSampleP_0.Location = New System.Drawing.Point(80, 30)
		Me._LabelInitSampleP_0.Name = "_LabelInitSampleP_0"
		Me._LabelInitSampleP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelInitSampleP_0.Size = New System.Drawing.Size(25, 17)
		Me._LabelInitSampleP_0.TabIndex = 35
		Me._LabelInitSampleP_0.Text = "P1ss"
		Me.FrameExpSetUp.BackColor = System.Drawing.SystemColors.Control
		Me.FrameExpSetUp.Controls.Add(Me._OptionSetUp_1)
		Me.FrameExpSetUp.Controls.Add(Me._OptionSetUp_0)
		Me.FrameExpSetUp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameExpSetUp.Location = New System.Drawing.Point(4, 444)
		Me.FrameExpSetUp.Name = "FrameExpSetUp"
		Me.FrameExpSetUp.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameExpSetUp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameExpSetUp.Size = New System.Drawing.Size(249, 49)
		Me.FrameExpSetUp.TabIndex = 29
		Me.FrameExpSetUp.TabStop = False
		Me.FrameExpSetUp.Text = "Experimental set up"
		Me._OptionSetUp_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionSetUp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionSetUp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionSetUp_1.Location = New System.Drawing.Point(128, 24)
		Me._OptionSetUp_1.Name = "_OptionSetUp_1"
		Me._OptionSetUp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionSetUp_1.Size = New System.Drawing.Size(116, 17)
		Me._OptionSetUp_1.TabIndex = 31
		Me._OptionSetUp_1.TabStop = True
		Me._OptionSetUp_1.Text = "volume-pressure"
		Me._OptionSetUp_1.UseVisualStyleBackColor = False
		Me._OptionSetUp_0.BackColor = System.Drawing.SystemColors.Control
		Me._OptionSetUp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionSetUp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionSetUp_0.Location = New System.Drawing.Point(24, 24)
		Me._OptionSetUp_0.Name = "_OptionSetUp_0"
		Me._OptionSetUp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionSetUp_0.Size = New System.Drawing.Size(73, 17)
		Me._OptionSetUp_0.TabIndex = 30
		Me._OptionSetUp_0.TabStop = True
		Me._OptionSetUp_0.Text = "2 volumes"
		Me._OptionSetUp_0.UseVisualStyleBackColor = False
		Me.FrameCompr.BackColor = System.Drawing.SystemColors.Control
		Me.FrameCompr.Controls.Add(Me.txtComprCell)
		Me.FrameCompr.Controls.Add(Me.cboUnit_ComprCell)
		Me.FrameCompr.Controls.Add(Me._txtComprV_2)
		Me.FrameCompr.Controls.Add(Me._cboUnit_ComprV_2)
		Me.FrameCompr.Controls.Add(Me._txtComprV_1)
		Me.FrameCompr.Controls.Add(Me._cboUnit_ComprV_1)
		Me.FrameCompr.Controls.Add(Me.LabelComprCell)
		Me.FrameCompr.Controls.Add(Me._LabelComprV_2)
		Me.FrameCompr.Controls.Add(Me._LabelComprV_1)
		Me.FrameCompr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameCompr.Location = New System.Drawing.Point(4, 292)
		Me.FrameCompr.Name = "FrameCompr"
		Me.FrameCompr.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameCompr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameCompr.Size = New System.Drawing.Size(249, 97)
		Me.FrameCompr.TabIndex = 16
		Me.FrameCompr.TabStop = False
		Me.FrameCompr.Text = "Compressibilities (dV/dP x1/Vatm)"
		Me.txtComprCell.AcceptsReturn = True
		Me.txtComprCell.BackColor = System.Drawing.SystemColors.Window
		Me.txtComprCell.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtComprCell.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtComprCell.Location = New System.Drawing.Point(104, 72)
		Me.txtComprCell.MaxLength = 0
		Me.txtComprCell.Name = "txtComprCell"
		Me.txtComprCell.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtComprCell.Size = New System.Drawing.Size(55, 20)
		Me.txtComprCell.TabIndex = 24
		Me.txtComprCell.Text = "0"
		Me.cboUnit_ComprCell.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_ComprCell.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_ComprCell.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_ComprCell.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_ComprCell.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me.cboUnit_ComprCell.Location = New System.Drawing.Point(168, 72)
		Me.cboUnit_ComprCell.Name = "cboUnit_ComprCell"
		Me.cboUnit_ComprCell.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_ComprCell.Size = New System.Drawing.Size(76, 21)
		Me.cboUnit_ComprCell.TabIndex = 25
		Me._txtComprV_2.AcceptsReturn = True
		Me._txtComprV_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtComprV_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtComprV_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtComprV_2.Location = New System.Drawing.Point(104, 48)
		Me._txtComprV_2.MaxLength = 0
		Me._txtComprV_2.Name = "_txtComprV_2"
		Me._txtComprV_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtComprV_2.Size = New System.Drawing.Size(55, 20)
		Me._txtComprV_2.TabIndex = 20
		Me._txtComprV_2.Text = "0"
		Me._cboUnit_ComprV_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_ComprV_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_ComprV_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_ComprV_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_ComprV_2.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_ComprV_2.Location = New System.Drawing.Point(168, 48)
		Me._cboUnit_ComprV_2.Name = "_cboUnit_ComprV_2"
		Me._cboUnit_ComprV_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_ComprV_2.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_ComprV_2.TabIndex = 22
		Me._txtComprV_1.AcceptsReturn = True
		Me._txtComprV_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtComprV_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtComprV_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtComprV_1.Location = New System.Drawing.Point(104, 24)
		Me._txtComprV_1.MaxLength = 0
		Me._txtComprV_1.Name = "_txtComprV_1"
		Me._txtComprV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtComprV_1.Size = New System.Drawing.Size(55, 20)
		Me._txtComprV_1.TabIndex = 17
		Me._txtComprV_1.Text = "0"
		Me._cboUnit_ComprV_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_ComprV_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_ComprV_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_ComprV_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_ComprV_1.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_ComprV_1.Location = New System.Drawing.Point(168, 24)
		Me._cboUnit_ComprV_1.Name = "_cboUnit_ComprV_1"
		Me._cboUnit_ComprV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_ComprV_1.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_ComprV_1.TabIndex = 19
		Me.LabelComprCell.BackColor = System.Drawing.SystemColors.Control
		Me.LabelComprCell.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelComprCell.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelComprCell.Location = New System.Drawing.Point(8, 72)
		Me.LabelComprCell.Name = "LabelComprCell"
		Me.LabelComprCell.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelComprCell.Size = New System.Drawing.Size(97, 20)
		Me.LabelComprCell.TabIndex = 23
		Me.LabelComprCell.Text = "Cell compressibility"
		Me._LabelComprV_2.BackColor = System.Drawing.SystemColors.Control
		Me._LabelComprV_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelComprV_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelComprV_2.Location = New System.Drawing.Point(8, 48)
		Me._LabelComprV_2.Name = "_LabelComprV_2"
		Me._LabelComprV_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelComprV_2.Size = New System.Drawing.Size(93, 17)
		Me._LabelComprV_2.TabIndex = 21
		Me._LabelComprV_2.Text = "V2 compressibility"
		Me._LabelComprV_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelComprV_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelComprV_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelComprV_1.Location = New System.Drawing.Point(8, 24)
		Me._LabelComprV_1.Name = "_LabelComprV_1"
		Me._LabelComprV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelComprV_1.Size = New System.Drawing.Size(93, 17)
		Me._LabelComprV_1.TabIndex = 18
		Me._LabelComprV_1.Text = "V1 compressibility"
		Me._Frame_Pressure_0.BackColor = System.Drawing.SystemColors.Control
		Me._Frame_Pressure_0.Controls.Add(Me._txt_Pressure_0)
		Me._Frame_Pressure_0.Controls.Add(Me._cboUnit_Pressure_0)
		Me._Frame_Pressure_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame_Pressure_0.Location = New System.Drawing.Point(4, 392)
		Me._Frame_Pressure_0.Name = "_Frame_Pressure_0"
		Me._Frame_Pressure_0.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame_Pressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame_Pressure_0.Size = New System.Drawing.Size(249, 49)
		Me._Frame_Pressure_0.TabIndex = 26
		Me._Frame_Pressure_0.TabStop = False
		Me._Frame_Pressure_0.Text = "P atmospheric (absolute)"
		Me._txt_Pressure_0.AcceptsReturn = True
		Me._txt_Pressure_0.BackColor = System.Drawing.SystemColors.Window
		Me._txt_Pressure_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txt_Pressure_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txt_Pressure_0.Location = New System.Drawing.Point(104, 20)
		Me._txt_Pressure_0.MaxLength = 0
		Me._txt_Pressure_0.Name = "_txt_Pressure_0"
		Me._txt_Pressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txt_Pressure_0.Size = New System.Drawing.Size(55, 20)
		Me._txt_Pressure_0.TabIndex = 27
		Me._txt_Pressure_0.Text = "0"
		Me._cboUnit_Pressure_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Pressure_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Pressure_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Pressure_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Pressure_0.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Pressure_0.Location = New System.Drawing.Point(168, 20)
		Me._cboUnit_Pressure_0.Name = "_cboUnit_Pressure_0"
		Me._cboUnit_Pressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Pressure_0.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Pressure_0.TabIndex = 28
		Me._Frame_Pressure_2.BackColor = System.Drawing.SystemColors.Control
		Me._Frame_Pressure_2.Controls.Add(Me._OptionP_From_File_2)
		Me._Frame_Pressure_2.Controls.Add(Me._txt_Pressure_2)
		Me._Frame_Pressure_2.Controls.Add(Me._cboUnit_Pressure_2)
		Me._Frame_Pressure_2.Controls.Add(Me._OptionP_Constant_2)
		Me._Frame_Pressure_2.Controls.Add(Me._OptionP_Initial_2)
		Me._Frame_Pressure_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame_Pressure_2.Location = New System.Drawing.Point(268, 168)
		Me._Frame_Pressure_2.Name = "_Frame_Pressure_2"
		Me._Frame_Pressure_2.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame_Pressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame_Pressure_2.Size = New System.Drawing.Size(249, 69)
		Me._Frame_Pressure_2.TabIndex = 51
		Me._Frame_Pressure_2.TabStop = False
		Me._Frame_Pressure_2.Text = "P2 (relative)"
		Me._OptionP_From_File_2.BackColor = System.Drawing.SystemColors.Control
		Me._OptionP_From_File_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionP_From_File_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionP_From_File_2.Location = New System.Drawing.Point(16, 44)
		Me._OptionP_From_File_2.Name = "_OptionP_From_File_2"
		Me._OptionP_From_File_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionP_From_File_2.Size = New System.Drawing.Size(221, 21)
		Me._OptionP_From_File_2.TabIndex = 56
		Me._OptionP_From_File_2.TabStop = True
		Me._OptionP_From_File_2.Text = "initial pressure from data file"
		Me._OptionP_From_File_2.UseVisualStyleBackColor = False
		Me._txt_Pressure_2.AcceptsReturn = True
		Me._txt_Pressure_2.BackColor = System.Drawing.SystemColors.Window
		Me._txt_Pressure_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txt_Pressure_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txt_Pressure_2.Location = New System.Drawing.Point(112, 19)
		Me._txt_Pressure_2.MaxLength = 0
		Me._txt_Pressure_2.Name = "_txt_Pressure_2"
		Me._txt_Pressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txt_Pressure_2.Size = New System.Drawing.Size(55, 20)
		Me._txt_Pressure_2.TabIndex = 54
		Me._txt_Pressure_2.Text = "0"
		Me._cboUnit_Pressure_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Pressure_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Pressure_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Pressure_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Pressure_2.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Pressure_2.Location = New System.Drawing.Point(168, 18)
		Me._cboUnit_Pressure_2.Name = "_cboUnit_Pressure_2"
		Me._cboUnit_Pressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Pressure_2.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Pressure_2.TabIndex = 55
		Me._OptionP_Constant_2.BackColor = System.Drawing.SystemColors.Control
		Me._OptionP_Constant_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionP_Constant_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionP_Constant_2.Location = New System.Drawing.Point(16, 16)
		Me._OptionP_Constant_2.Name = "_OptionP_Constant_2"
		Me._OptionP_Constant_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionP_Constant_2.Size = New System.Drawing.Size(73, 25)
		Me._OptionP_Constant_2.TabIndex = 53
		Me._OptionP_Constant_2.TabStop = True
		Me._OptionP_Constant_2.Text = "constant"
		Me._OptionP_Constant_2.UseVisualStyleBackColor = False
		Me._OptionP_Initial_2.BackColor = System.Drawing.SystemColors.Control
		Me._OptionP_Initial_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionP_Initial_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionP_Initial_2.Location = New System.Drawing.Point(16, 16)
		Me._OptionP_Initial_2.Name = "_OptionP_Initial_2"
		Me._OptionP_Initial_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionP_Initial_2.Size = New System.Drawing.Size(98, 25)
		Me._OptionP_Initial_2.TabIndex = 52
		Me._OptionP_Initial_2.TabStop = True
		Me._OptionP_Initial_2.Text = "initial pressure"
		Me._OptionP_Initial_2.UseVisualStyleBackColor = False
		Me.PictureV1P2_P2.BackColor = System.Drawing.SystemColors.Control
		Me.PictureV1P2_P2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureV1P2_P2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureV1P2_P2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureV1P2_P2.Image = CType(resources.GetObject("PictureV1P2_P2.Image"), System.Drawing.Image)
		Me.PictureV1P2_P2.Location = New System.Drawing.Point(528, 272)
		Me.PictureV1P2_P2.Name = "PictureV1P2_P2"
		Me.PictureV1P2_P2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureV1P2_P2.Size = New System.Drawing.Size(254, 84)
		Me.PictureV1P2_P2.TabIndex = 77
		Me.PictureV1P2_P2.TabStop = False
		Me.PictureV1P2_P1.BackColor = System.Drawing.SystemColors.Control
		Me.PictureV1P2_P1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureV1P2_P1.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureV1P2_P1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureV1P2_P1.Image = CType(resources.GetObject("PictureV1P2_P1.Image"), System.Drawing.Image)
		Me.PictureV1P2_P1.Location = New System.Drawing.Point(528, 184)
		Me.PictureV1P2_P1.Name = "PictureV1P2_P1"
		Me.PictureV1P2_P1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureV1P2_P1.Size = New System.Drawing.Size(254, 84)
		Me.PictureV1P2_P1.TabIndex = 57
		Me.PictureV1P2_P1.TabStop = False
		Me.PictureV1V2_P1.BackColor = System.Drawing.SystemColors.Control
		Me.PictureV1V2_P1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureV1V2_P1.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureV1V2_P1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureV1V2_P1.Image = CType(resources.GetObject("PictureV1V2_P1.Image"), System.Drawing.Image)
		Me.PictureV1V2_P1.Location = New System.Drawing.Point(528, 96)
		Me.PictureV1V2_P1.Name = "PictureV1V2_P1"
		Me.PictureV1V2_P1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureV1V2_P1.Size = New System.Drawing.Size(254, 84)
		Me.PictureV1V2_P1.TabIndex = 49
		Me.PictureV1V2_P1.TabStop = False
		Me.PictureV1V2_P2.BackColor = System.Drawing.SystemColors.Control
		Me.PictureV1V2_P2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureV1V2_P2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureV1V2_P2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureV1V2_P2.Image = CType(resources.GetObject("PictureV1V2_P2.Image"), System.Drawing.Image)
		Me.PictureV1V2_P2.Location = New System.Drawing.Point(4, 56)
		Me.PictureV1V2_P2.Name = "PictureV1V2_P2"
		Me.PictureV1V2_P2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureV1V2_P2.Size = New System.Drawing.Size(254, 84)
		Me.PictureV1V2_P2.TabIndex = 1
		Me.PictureV1V2_P2.TabStop = False
		Me._Frame_Pressure_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame_Pressure_1.Controls.Add(Me._OptionP_Initial_1)
		Me._Frame_Pressure_1.Controls.Add(Me._cboUnit_Pressure_1)
		Me._Frame_Pressure_1.Controls.Add(Me._txt_Pressure_1)
		Me._Frame_Pressure_1.Controls.Add(Me._OptionP_Constant_1)
		Me._Frame_Pressure_1.Controls.Add(Me._OptionP_From_File_1)
		Me._Frame_Pressure_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame_Pressure_1.Location = New System.Drawing.Point(268, 100)
		Me._Frame_Pressure_1.Name = "_Frame_Pressure_1"
		Me._Frame_Pressure_1.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame_Pressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame_Pressure_1.Size = New System.Drawing.Size(249, 65)
		Me._Frame_Pressure_1.TabIndex = 43
		Me._Frame_Pressure_1.TabStop = False
		Me._Frame_Pressure_1.Text = "P1 (relative)"
		Me._OptionP_Initial_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionP_Initial_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionP_Initial_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionP_Initial_1.Location = New System.Drawing.Point(16, 20)
		Me._OptionP_Initial_1.Name = "_OptionP_Initial_1"
		Me._OptionP_Initial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionP_Initial_1.Size = New System.Drawing.Size(94, 17)
		Me._OptionP_Initial_1.TabIndex = 44
		Me._OptionP_Initial_1.TabStop = True
		Me._OptionP_Initial_1.Text = "initial pressure"
		Me._OptionP_Initial_1.UseVisualStyleBackColor = False
		Me._cboUnit_Pressure_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Pressure_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Pressure_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Pressure_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Pressure_1.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Pressure_1.Location = New System.Drawing.Point(168, 18)
		Me._cboUnit_Pressure_1.Name = "_cboUnit_Pressure_1"
		Me._cboUnit_Pressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Pressure_1.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Pressure_1.TabIndex = 46
		Me._txt_Pressure_1.AcceptsReturn = True
		Me._txt_Pressure_1.BackColor = System.Drawing.SystemColors.Window
		Me._txt_Pressure_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txt_Pressure_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txt_Pressure_1.Location = New System.Drawing.Point(112, 19)
		Me._txt_Pressure_1.MaxLength = 0
		Me._txt_Pressure_1.Name = "_txt_Pressure_1"
		Me._txt_Pressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txt_Pressure_1.Size = New System.Drawing.Size(55, 20)
		Me._txt_Pressure_1.TabIndex = 45
		Me._txt_Pressure_1.Text = "0"
		Me._OptionP_Constant_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionP_Constant_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionP_Constant_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionP_Constant_1.Location = New System.Drawing.Point(16, 40)
		Me._OptionP_Constant_1.Name = "_OptionP_Constant_1"
		Me._OptionP_Constant_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionP_Constant_1.Size = New System.Drawing.Size(89, 21)
		Me._OptionP_Constant_1.TabIndex = 47
		Me._OptionP_Constant_1.TabStop = True
		Me._OptionP_Constant_1.Text = "constant"
		Me._OptionP_Constant_1.UseVisualStyleBackColor = False
		Me._OptionP_From_File_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionP_From_File_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionP_From_File_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionP_From_File_1.Location = New System.Drawing.Point(16, 40)
		Me._OptionP_From_File_1.Name = "_OptionP_From_File_1"
		Me._OptionP_From_File_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionP_From_File_1.Size = New System.Drawing.Size(225, 21)
		Me._OptionP_From_File_1.TabIndex = 48
		Me._OptionP_From_File_1.TabStop = True
		Me._OptionP_From_File_1.Text = "initial pressure from data file"
		Me._OptionP_From_File_1.UseVisualStyleBackColor = False
		Me.FrameDeadVolume.BackColor = System.Drawing.SystemColors.Control
		Me.FrameDeadVolume.Controls.Add(Me._cboUnit_Dead_Volume_2)
		Me.FrameDeadVolume.Controls.Add(Me._TxtDead_Volume_2)
		Me.FrameDeadVolume.Controls.Add(Me._TxtDead_Volume_1)
		Me.FrameDeadVolume.Controls.Add(Me._cboUnit_Dead_Volume_1)
		Me.FrameDeadVolume.Controls.Add(Me._LabelVd_2)
		Me.FrameDeadVolume.Controls.Add(Me._LabelVd_1)
		Me.FrameDeadVolume.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameDeadVolume.Location = New System.Drawing.Point(4, 144)
		Me.FrameDeadVolume.Name = "FrameDeadVolume"
		Me.FrameDeadVolume.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameDeadVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameDeadVolume.Size = New System.Drawing.Size(249, 73)
		Me.FrameDeadVolume.TabIndex = 2
		Me.FrameDeadVolume.TabStop = False
		Me.FrameDeadVolume.Text = "Inlet dead volume"
		Me._cboUnit_Dead_Volume_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Dead_Volume_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Dead_Volume_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Dead_Volume_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Dead_Volume_2.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Dead_Volume_2.Location = New System.Drawing.Point(168, 48)
		Me._cboUnit_Dead_Volume_2.Name = "_cboUnit_Dead_Volume_2"
		Me._cboUnit_Dead_Volume_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Dead_Volume_2.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Dead_Volume_2.TabIndex = 8
		Me._TxtDead_Volume_2.AcceptsReturn = True
		Me._TxtDead_Volume_2.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDead_Volume_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDead_Volume_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TxtDead_Volume_2.Location = New System.Drawing.Point(104, 48)
		Me._TxtDead_Volume_2.MaxLength = 0
		Me._TxtDead_Volume_2.Name = "_TxtDead_Volume_2"
		Me._TxtDead_Volume_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDead_Volume_2.Size = New System.Drawing.Size(55, 20)
		Me._TxtDead_Volume_2.TabIndex = 6
		Me._TxtDead_Volume_2.Text = "0"
		Me._TxtDead_Volume_1.AcceptsReturn = True
		Me._TxtDead_Volume_1.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDead_Volume_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDead_Volume_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TxtDead_Volume_1.Location = New System.Drawing.Point(104, 24)
		Me._TxtDead_Volume_1.MaxLength = 0
		Me._TxtDead_Volume_1.Name = "_TxtDead_Volume_1"
		Me._TxtDead_Volume_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDead_Volume_1.Size = New System.Drawing.Size(55, 20)
		Me._TxtDead_Volume_1.TabIndex = 4
		Me._TxtDead_Volume_1.Text = "0"
		Me._cboUnit_Dead_Volume_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Dead_Volume_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Dead_Volume_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Dead_Volume_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Dead_Volume_1.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Dead_Volume_1.Location = New System.Drawing.Point(168, 24)
		Me._cboUnit_Dead_Volume_1.Name = "_cboUnit_Dead_Volume_1"
		Me._cboUnit_Dead_Volume_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Dead_Volume_1.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Dead_Volume_1.TabIndex = 5
		Me._LabelVd_2.BackColor = System.Drawing.SystemColors.Control
		Me._LabelVd_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelVd_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelVd_2.Location = New System.Drawing.Point(8, 48)
		Me._LabelVd_2.Name = "_LabelVd_2"
		Me._LabelVd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelVd_2.Size = New System.Drawing.Size(97, 17)
		Me._LabelVd_2.TabIndex = 7
		Me._LabelVd_2.Text = "dead volume Vd2"
		Me._LabelVd_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelVd_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelVd_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelVd_1.Location = New System.Drawing.Point(8, 24)
		Me._LabelVd_1.Name = "_LabelVd_1"
		Me._LabelVd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelVd_1.Size = New System.Drawing.Size(93, 21)
		Me._LabelVd_1.TabIndex = 3
		Me._LabelVd_1.Text = "dead volume Vd1"
		Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdvalidate.CausesValidation = False
		Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdvalidate.Location = New System.Drawing.Point(536, 40)
		Me.cmdvalidate.Name = "cmdvalidate"
		Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdvalidate.Size = New System.Drawing.Size(89, 33)
		Me.cmdvalidate.TabIndex = 42
		Me.cmdvalidate.TabStop = False
		Me.cmdvalidate.Text = "validate"
		Me.cmdvalidate.UseVisualStyleBackColor = False
		Me.FramePressures.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.FramePressures.Controls.Add(Me.cboRawData_Channel)
		Me.FramePressures.Controls.Add(Me.FrameFit_Edit)
		Me.FramePressures.Controls.Add(Me.cmdpressure_Edit)
		Me.FramePressures.Controls.Add(Me._optionPressures_3)
		Me.FramePressures.Controls.Add(Me._optionPressures_4)
		Me.FramePressures.Controls.Add(Me._optionPressures_5)
		Me.FramePressures.Controls.Add(Me._optionPressures_0)
		Me.FramePressures.Controls.Add(Me._optionPressures_2)
		Me.FramePressures.Controls.Add(Me._optionPressures_1)
		Me.FramePressures.Controls.Add(Me.LabelCorrectedPressures)
		Me.FramePressures.Controls.Add(Me.LabelRawData)
		Me.FramePressures.Controls.Add(Me.lblWarningPressure)
		Me.FramePressures.ForeColor = System.Drawing.Color.Black
		Me.FramePressures.Location = New System.Drawing.Point(268, 244)
		Me.FramePressures.Name = "FramePressures"
		Me.FramePressures.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePressures.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePressures.Size = New System.Drawing.Size(253, 249)
		Me.FramePressures.TabIndex = 58
		Me.FramePressures.TabStop = False
		Me.FramePressures.Text = "Experimental data"
		Me.cboRawData_Channel.BackColor = System.Drawing.SystemColors.Window
		Me.cboRawData_Channel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboRawData_Channel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRawData_Channel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboRawData_Channel.Location = New System.Drawing.Point(16, 96)
		Me.cboRawData_Channel.Name = "cboRawData_Channel"
		Me.cboRawData_Channel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboRawData_Channel.Size = New System.Drawing.Size(81, 21)
		Me.cboRawData_Channel.TabIndex = 67
		Me.cboRawData_Channel.Visible = False
		Me.FrameFit_Edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.FrameFit_Edit.Controls.Add(Me.cmdremove)
		Me.FrameFit_Edit.Controls.Add(Me.cmdFit)
		Me.FrameFit_Edit.Controls.Add(Me.cboFit_Type)
		Me.FrameFit_Edit.Controls.Add(Me.cmdEditPoints)
		Me.FrameFit_Edit.Controls.Add(Me.cmdLoadData)
		Me.FrameFit_Edit.Controls.Add(Me.cmdModifyPoints)
		Me.FrameFit_Edit.ForeColor = System.Drawing.Color.Black
		Me.FrameFit_Edit.Location = New System.Drawing.Point(4, 156)
		Me.FrameFit_Edit.Name = "FrameFit_Edit"
		Me.FrameFit_Edit.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameFit_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameFit_Edit.Size = New System.Drawing.Size(245, 89)
		Me.FrameFit_Edit.TabIndex = 70
		Me.FrameFit_Edit.TabStop = False
		Me.FrameFit_Edit.Text = "Fit/Edit"
		Me.cmdremove.BackColor = System.Drawing.SystemColors.Control
		Me.cmdremove.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdremove.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdremove.Location = New System.Drawing.Point(183, 24)
		Me.cmdremove.Name = "cmdremove"
		Me.cmdremove.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdremove.Size = New System.Drawing.Size(58, 25)
		Me.cmdremove.TabIndex = 73
		Me.cmdremove.Text = "remove"
		Me.cmdremove.UseVisualStyleBackColor = False
		Me.cmdFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit.Location = New System.Drawing.Point(196, 56)
		Me.cmdFit.Name = "cmdFit"
		Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit.Size = New System.Drawing.Size(41, 25)
		Me.cmdFit.TabIndex = 76
		Me.cmdFit.Text = "fit"
		Me.cmdFit.UseVisualStyleBackColor = False
		Me.cboFit_Type.BackColor = System.Drawing.SystemColors.Window
		Me.cboFit_Type.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFit_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFit_Type.Items.AddRange(New Object(){"linear", "splines", "power", "modified power", "bi-exponential", "parabola"})
		Me.cboFit_Type.Location = New System.Drawing.Point(72, 56)
		Me.cboFit_Type.Name = "cboFit_Type"
		Me.cboFit_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFit_Type.Size = New System.Drawing.Size(105, 21)
		Me.cboFit_Type.TabIndex = 75
		Me.cboFit_Type.Text = "linear"
		Me.cmdEditPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.cmdEditPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditPoints.Location = New System.Drawing.Point(8, 56)
		Me.cmdEditPoints.Name = "cmdEditPoints"
		Me.cmdEditPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditPoints.Size = New System.Drawing.Size(41, 25)
		Me.cmdEditPoints.TabIndex = 74
		Me.cmdEditPoints.Text = "Edit"
		Me.cmdEditPoints.UseVisualStyleBackColor = False
		Me.cmdLoadData.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cmdLoadData.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLoadData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLoadData.Location = New System.Drawing.Point(8, 24)
		Me.cmdLoadData.Name = "cmdLoadData"
		Me.cmdLoadData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLoadData.Size = New System.Drawing.Size(93, 25)
		Me.cmdLoadData.TabIndex = 71
		Me.cmdLoadData.Text = "load data points"
		Me.cmdLoadData.UseVisualStyleBackColor = False
		Me.cmdModifyPoints.BackColor = System.Drawing.SystemColors.Control
		Me.cmdModifyPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdModifyPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdModifyPoints.Location = New System.Drawing.Point(106, 24)
		Me.cmdModifyPoints.Name = "cmdModifyPoints"
		Me.cmdModifyPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdModifyPoints.Size = New System.Drawing.Size(73, 25)
		Me.cmdModifyPoints.TabIndex = 72
		Me.cmdModifyPoints.Text = "view/modify"
		Me.cmdModifyPoints.UseVisualStyleBackColor = False
		Me.cmdpressure_Edit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdpressure_Edit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdpressure_Edit.Enabled = False
		Me.cmdpressure_Edit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdpressure_Edit.Location = New System.Drawing.Point(16, 124)
		Me.cmdpressure_Edit.Name = "cmdpressure_Edit"
		Me.cmdpressure_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdpressure_Edit.Size = New System.Drawing.Size(94, 21)
		Me.cmdpressure_Edit.TabIndex = 68
		Me.cmdpressure_Edit.Text = "data editing"
		Me.cmdpressure_Edit.UseVisualStyleBackColor = False
		Me._optionPressures_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._optionPressures_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionPressures_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionPressures_3.Location = New System.Drawing.Point(16, 76)
		Me._optionPressures_3.Name = "_optionPressures_3"
		Me._optionPressures_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionPressures_3.Size = New System.Drawing.Size(81, 17)
		Me._optionPressures_3.TabIndex = 64
		Me._optionPressures_3.TabStop = True
		Me._optionPressures_3.Text = "P1 (relative)"
		Me._optionPressures_3.UseVisualStyleBackColor = False
		Me._optionPressures_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._optionPressures_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionPressures_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionPressures_4.Location = New System.Drawing.Point(104, 76)
		Me._optionPressures_4.Name = "_optionPressures_4"
		Me._optionPressures_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionPressures_4.Size = New System.Drawing.Size(89, 17)
		Me._optionPressures_4.TabIndex = 65
		Me._optionPressures_4.TabStop = True
		Me._optionPressures_4.Text = "P2  (relative)"
		Me._optionPressures_4.UseVisualStyleBackColor = False
		Me._optionPressures_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._optionPressures_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionPressures_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionPressures_5.Location = New System.Drawing.Point(200, 76)
		Me._optionPressures_5.Name = "_optionPressures_5"
		Me._optionPressures_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionPressures_5.Size = New System.Drawing.Size(41, 17)
		Me._optionPressures_5.TabIndex = 66
		Me._optionPressures_5.TabStop = True
		Me._optionPressures_5.Text = "DP"
		Me._optionPressures_5.UseVisualStyleBackColor = False
		Me._optionPressures_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._optionPressures_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionPressures_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionPressures_0.Location = New System.Drawing.Point(200, 36)
		Me._optionPressures_0.Name = "_optionPressures_0"
		Me._optionPressures_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionPressures_0.Size = New System.Drawing.Size(41, 17)
		Me._optionPressures_0.TabIndex = 62
		Me._optionPressures_0.TabStop = True
		Me._optionPressures_0.Text = "DP"
		Me._optionPressures_0.UseVisualStyleBackColor = False
		Me._optionPressures_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._optionPressures_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionPressures_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionPressures_2.Location = New System.Drawing.Point(104, 36)
		Me._optionPressures_2.Name = "_optionPressures_2"
		Me._optionPressures_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionPressures_2.Size = New System.Drawing.Size(89, 17)
		Me._optionPressures_2.TabIndex = 61
		Me._optionPressures_2.TabStop = True
		Me._optionPressures_2.Text = "P2  (relative)"
		Me._optionPressures_2.UseVisualStyleBackColor = False
		Me._optionPressures_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._optionPressures_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optionPressures_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optionPressures_1.Location = New System.Drawing.Point(16, 36)
		Me._optionPressures_1.Name = "_optionPressures_1"
		Me._optionPressures_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optionPressures_1.Size = New System.Drawing.Size(81, 17)
		Me._optionPressures_1.TabIndex = 60
		Me._optionPressures_1.TabStop = True
		Me._optionPressures_1.Text = "P1 (relative)"
		Me._optionPressures_1.UseVisualStyleBackColor = False
		Me.LabelCorrectedPressures.BackColor = System.Drawing.Color.Transparent
		Me.LabelCorrectedPressures.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelCorrectedPressures.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelCorrectedPressures.Location = New System.Drawing.Point(4, 20)
		Me.LabelCorrectedPressures.Name = "LabelCorrectedPressures"
		Me.LabelCorrectedPressures.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelCorrectedPressures.Size = New System.Drawing.Size(169, 17)
		Me.LabelCorrectedPressures.TabIndex = 59
		Me.LabelCorrectedPressures.Text = "Corrected pressures"
		Me.LabelRawData.BackColor = System.Drawing.Color.Transparent
		Me.LabelRawData.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelRawData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelRawData.Location = New System.Drawing.Point(4, 56)
		Me.LabelRawData.Name = "LabelRawData"
		Me.LabelRawData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelRawData.Size = New System.Drawing.Size(85, 17)
		Me.LabelRawData.TabIndex = 63
		Me.LabelRawData.Text = "Raw data"
		Me.lblWarningPressure.BackColor = System.Drawing.Color.Transparent
		Me.lblWarningPressure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblWarningPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarningPressure.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblWarningPressure.Location = New System.Drawing.Point(112, 120)
		Me.lblWarningPressure.Name = "lblWarningPressure"
		Me.lblWarningPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarningPressure.Size = New System.Drawing.Size(129, 29)
		Me.lblWarningPressure.TabIndex = 69
		Me.lblWarningPressure.Text = "No raw data to edit. Start acquisition first."
		Me.lblWarningPressure.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.FrameReservoirVolumes.BackColor = System.Drawing.SystemColors.Control
		Me.FrameReservoirVolumes.Controls.Add(Me._txtVol_USS_2)
		Me.FrameReservoirVolumes.Controls.Add(Me._cboUnit_Vol_USS_2)
		Me.FrameReservoirVolumes.Controls.Add(Me._cboUnit_Vol_USS_1)
		Me.FrameReservoirVolumes.Controls.Add(Me._txtVol_USS_1)
		Me.FrameReservoirVolumes.Controls.Add(Me._LabelVol_2)
		Me.FrameReservoirVolumes.Controls.Add(Me._LabelVol_1)
		Me.FrameReservoirVolumes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameReservoirVolumes.Location = New System.Drawing.Point(4, 220)
		Me.FrameReservoirVolumes.Name = "FrameReservoirVolumes"
		Me.FrameReservoirVolumes.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameReservoirVolumes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameReservoirVolumes.Size = New System.Drawing.Size(249, 69)
		Me.FrameReservoirVolumes.TabIndex = 9
		Me.FrameReservoirVolumes.TabStop = False
		Me.FrameReservoirVolumes.Text = "Reservoir volumes"
		Me._txtVol_USS_2.AcceptsReturn = True
		Me._txtVol_USS_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtVol_USS_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtVol_USS_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtVol_USS_2.Location = New System.Drawing.Point(104, 44)
		Me._txtVol_USS_2.MaxLength = 0
		Me._txtVol_USS_2.Name = "_txtVol_USS_2"
		Me._txtVol_USS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtVol_USS_2.Size = New System.Drawing.Size(55, 20)
		Me._txtVol_USS_2.TabIndex = 13
		Me._txtVol_USS_2.Text = "0"
		Me._cboUnit_Vol_USS_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Vol_USS_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Vol_USS_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Vol_USS_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Vol_USS_2.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Vol_USS_2.Location = New System.Drawing.Point(168, 44)
		Me._cboUnit_Vol_USS_2.Name = "_cboUnit_Vol_USS_2"
		Me._cboUnit_Vol_USS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Vol_USS_2.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Vol_USS_2.TabIndex = 15
		Me._cboUnit_Vol_USS_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_Vol_USS_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_Vol_USS_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_Vol_USS_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_Vol_USS_1.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me._cboUnit_Vol_USS_1.Location = New System.Drawing.Point(168, 20)
		Me._cboUnit_Vol_USS_1.Name = "_cboUnit_Vol_USS_1"
		Me._cboUnit_Vol_USS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_Vol_USS_1.Size = New System.Drawing.Size(76, 21)
		Me._cboUnit_Vol_USS_1.TabIndex = 12
		Me._txtVol_USS_1.AcceptsReturn = True
		Me._txtVol_USS_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtVol_USS_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtVol_USS_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtVol_USS_1.Location = New System.Drawing.Point(104, 20)
		Me._txtVol_USS_1.MaxLength = 0
		Me._txtVol_USS_1.Name = "_txtVol_USS_1"
		Me._txtVol_USS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtVol_USS_1.Size = New System.Drawing.Size(55, 20)
		Me._txtVol_USS_1.TabIndex = 10
		Me._txtVol_USS_1.Text = "0"
		Me._LabelVol_2.BackColor = System.Drawing.SystemColors.Control
		Me._LabelVol_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelVol_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelVol_2.Location = New System.Drawing.Point(8, 46)
		Me._LabelVol_2.Name = "_LabelVol_2"
		Me._LabelVol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelVol_2.Size = New System.Drawing.Size(89, 17)
		Me._LabelVol_2.TabIndex = 14
		Me._LabelVol_2.Text = "V2  (at Patm)"
		Me._LabelVol_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelVol_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelVol_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelVol_1.Location = New System.Drawing.Point(8, 22)
		Me._LabelVol_1.Name = "_LabelVol_1"
		Me._LabelVol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelVol_1.Size = New System.Drawing.Size(65, 17)
		Me._LabelVol_1.TabIndex = 11
		Me._LabelVol_1.Text = "V1 (at Patm)"
		Me.LabelSampleName.BackColor = System.Drawing.Color.Transparent
		Me.LabelSampleName.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSampleName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelSampleName.Location = New System.Drawing.Point(4, 24)
		Me.LabelSampleName.Name = "LabelSampleName"
		Me.LabelSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSampleName.Size = New System.Drawing.Size(253, 17)
		Me.LabelSampleName.TabIndex = 0
		Me.LabelSampleName.Text = "Sample Name"
		Me.LabelSampleName.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.AcceptButton = Me.cmdvalidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1107, 502)
		Me.Controls.Add(Me.PictureV1V2_P1P2)
		Me.Controls.Add(Me.PictureV1P2_P1P2)
		Me.Controls.Add(Me.FrameInitSampleP)
		Me.Controls.Add(Me.FrameExpSetUp)
		Me.Controls.Add(Me.FrameCompr)
		Me.Controls.Add(Me._Frame_Pressure_0)
		Me.Controls.Add(Me._Frame_Pressure_2)
		Me.Controls.Add(Me.PictureV1P2_P2)
		Me.Controls.Add(Me.PictureV1P2_P1)
		Me.Controls.Add(Me.PictureV1V2_P1)
		Me.Controls.Add(Me.PictureV1V2_P2)
		Me.Controls.Add(Me._Frame_Pressure_1)
		Me.Controls.Add(Me.FrameDeadVolume)
		Me.Controls.Add(Me.cmdvalidate)
		Me.Controls.Add(Me.FramePressures)
		Me.Controls.Add(Me.FrameReservoirVolumes)
		Me.Controls.Add(Me.LabelSampleName)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPERM_DataPoints_USS"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "68"
		Me.Text = "Data Points unsteady state"
		CType(Me.PictureV1V2_P1P2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureV1P2_P1P2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FrameInitSampleP.ResumeLayout(False)
		Me.FrameInitSampleP.PerformLayout()
		Me.FrameExpSetUp.ResumeLayout(False)
		Me.FrameCompr.ResumeLayout(False)
		Me.FrameCompr.PerformLayout()
		Me._Frame_Pressure_0.ResumeLayout(False)
		Me._Frame_Pressure_0.PerformLayout()
		Me._Frame_Pressure_2.ResumeLayout(False)
		Me._Frame_Pressure_2.PerformLayout()
		CType(Me.PictureV1P2_P2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureV1P2_P1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureV1V2_P1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureV1V2_P2, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Frame_Pressure_1.ResumeLayout(False)
		Me._Frame_Pressure_1.PerformLayout()
		Me.FrameDeadVolume.ResumeLayout(False)
		Me.FrameDeadVolume.PerformLayout()
		Me.FramePressures.ResumeLayout(False)
		Me.FrameFit_Edit.ResumeLayout(False)
		Me.FrameReservoirVolumes.ResumeLayout(False)
		Me.FrameReservoirVolumes.PerformLayout()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
