Partial Class frmPDOS_Home
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboUnitPorosity = New System.Windows.Forms.ComboBox()
        Me.txtSamplePorosity = New System.Windows.Forms.TextBox()
        Me.FrameLengthRectangular = New System.Windows.Forms.Panel()
        Me.cboUnitRectangular_Volume = New System.Windows.Forms.ComboBox()
        Me.txtRectangular_Volume = New System.Windows.Forms.TextBox()
        Me.cboUnitLength_rect = New System.Windows.Forms.ComboBox()
        Me.txtSampleLength_z = New System.Windows.Forms.TextBox()
        Me.txtSampleLength_y = New System.Windows.Forms.TextBox()
        Me.txtSampleLength_x = New System.Windows.Forms.TextBox()
        Me.LabelSampleVolume = New System.Windows.Forms.Label()
        Me.LblLengthRectangular = New System.Windows.Forms.Label()
        Me.frameOther = New System.Windows.Forms.Panel()
        Me.OptionOther_Volume = New System.Windows.Forms.RadioButton()
        Me.OptionOther_Diameter = New System.Windows.Forms.RadioButton()
        Me.cboUnitOther_Volume = New System.Windows.Forms.ComboBox()
        Me.txtOther_Volume = New System.Windows.Forms.TextBox()
        Me.cboUnitOther_Diameter = New System.Windows.Forms.ComboBox()
        Me.txtOther_SampleDiameter = New System.Windows.Forms.TextBox()
        Me.cboUnitOther_Length = New System.Windows.Forms.ComboBox()
        Me.txtOther_SampleLength = New System.Windows.Forms.TextBox()
        Me.Lbllength = New System.Windows.Forms.Label()
        Me.FrameSpherical = New System.Windows.Forms.Panel()
        Me.OptionSpherical_Volume = New System.Windows.Forms.RadioButton()
        Me.OptionSpherical_Diameter = New System.Windows.Forms.RadioButton()
        Me.cboUnitSpherical_Volume = New System.Windows.Forms.ComboBox()
        Me.txtSpherical_Volume = New System.Windows.Forms.TextBox()
        Me.cboUnitSpherical_Diameter = New System.Windows.Forms.ComboBox()
        Me.txtSpherical_SampleDiameter = New System.Windows.Forms.TextBox()
        Me.CheckCalibration = New System.Windows.Forms.CheckBox()
        Me.OptionPositive = New System.Windows.Forms.RadioButton()
        Me.OptionNegative = New System.Windows.Forms.RadioButton()
        Me.cmdExperiment_Data = New System.Windows.Forms.Button()
        Me.frameSample = New System.Windows.Forms.GroupBox()
        Me.CheckGranular = New System.Windows.Forms.CheckBox()
        Me.cboUnitVolumePiston = New System.Windows.Forms.ComboBox()
        Me.txtVolumePiston = New System.Windows.Forms.TextBox()
        Me.cboUnitVolumeExt = New System.Windows.Forms.ComboBox()
        Me.txtVolumeExt = New System.Windows.Forms.TextBox()
        Me.txtMass_Filling = New System.Windows.Forms.TextBox()
        Me.cboUnit_MassFilling = New System.Windows.Forms.ComboBox()
        Me.cboPDOS_Geometry = New System.Windows.Forms.ComboBox()
        Me.LabelPistonVol = New System.Windows.Forms.Label()
        Me.LblVolumeExt = New System.Windows.Forms.Label()
        Me.LabelMassBeads = New System.Windows.Forms.Label()
        Me.LabelFlowModel = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.PictureLogo_Licenced_Client = New System.Windows.Forms.PictureBox()
        Me.txtPressureSat = New System.Windows.Forms.TextBox()
        Me.cboUnitPressureSat = New System.Windows.Forms.ComboBox()
        Me.cboMilieu_Model = New System.Windows.Forms.ComboBox()
        Me.FrameSimulation = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNumber_Grains = New System.Windows.Forms.TextBox()
        Me.checkPhi_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPhi_Initial = New System.Windows.Forms.TextBox()
        Me.txtPhi_Final = New System.Windows.Forms.TextBox()
        Me.cboUnitPhi = New System.Windows.Forms.ComboBox()
        Me.FrameDoubleMilieu = New System.Windows.Forms.Panel()
        Me.cboUnitFraction = New System.Windows.Forms.ComboBox()
        Me.txtFraction_Final = New System.Windows.Forms.TextBox()
        Me.txtFraction_Initial = New System.Windows.Forms.TextBox()
        Me.checkFraction_Fit = New System.Windows.Forms.CheckBox()
        Me.cboUnitEchange = New System.Windows.Forms.ComboBox()
        Me.txtEchange_Final = New System.Windows.Forms.TextBox()
        Me.txtEchange_Initial = New System.Windows.Forms.TextBox()
        Me.checkEchange_Fit = New System.Windows.Forms.CheckBox()
        Me.cboUnitKL = New System.Windows.Forms.ComboBox()
        Me.txtKL_Final = New System.Windows.Forms.TextBox()
        Me.txtKL_Initial = New System.Windows.Forms.TextBox()
        Me.checkKL_Fit = New System.Windows.Forms.CheckBox()
        Me.cmdCurveBackUp = New System.Windows.Forms.Button()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.cmdsim = New System.Windows.Forms.Button()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.checkKlinkenberg = New System.Windows.Forms.CheckBox()
        Me.FrameKlinkenberg = New System.Windows.Forms.Panel()
        Me.Frameklinkenberg_Low = New System.Windows.Forms.Panel()
        Me.checkBL_Fit = New System.Windows.Forms.CheckBox()
        Me.txtBL_Initial = New System.Windows.Forms.TextBox()
        Me.txtBL_Final = New System.Windows.Forms.TextBox()
        Me.cboUnitBL = New System.Windows.Forms.ComboBox()
        Me.checkCL_Fit = New System.Windows.Forms.CheckBox()
        Me.txtCL_Initial = New System.Windows.Forms.TextBox()
        Me.txtCL_Final = New System.Windows.Forms.TextBox()
        Me.cboUnitCL = New System.Windows.Forms.ComboBox()
        Me.cboUnitCH = New System.Windows.Forms.ComboBox()
        Me.txtCH_Final = New System.Windows.Forms.TextBox()
        Me.txtCH_Initial = New System.Windows.Forms.TextBox()
        Me.checkCH_Fit = New System.Windows.Forms.CheckBox()
        Me.cboUnitBH = New System.Windows.Forms.ComboBox()
        Me.txtBH_Final = New System.Windows.Forms.TextBox()
        Me.txtBH_Initial = New System.Windows.Forms.TextBox()
        Me.checkBH_Fit = New System.Windows.Forms.CheckBox()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cboUnitKH = New System.Windows.Forms.ComboBox()
        Me.txtKH_Final = New System.Windows.Forms.TextBox()
        Me.txtKH_Initial = New System.Windows.Forms.TextBox()
        Me.checkKH_Fit = New System.Windows.Forms.CheckBox()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.checkConvergence = New System.Windows.Forms.CheckBox()
        Me.txtError = New System.Windows.Forms.TextBox()
        Me.LabelTimeSimu = New System.Windows.Forms.Label()
        Me.Labelfit = New System.Windows.Forms.Label()
        Me.LabelInitialFinalUnit = New System.Windows.Forms.Label()
        Me.LabelErrSI = New System.Windows.Forms.Label()
        Me.FrameHome = New System.Windows.Forms.Panel()
        Me.cmdKlinkenCorr = New System.Windows.Forms.Button()
        Me.cmdpressure_Edit = New System.Windows.Forms.Button()
        Me.cmdPDOS_Fluid = New System.Windows.Forms.Button()
        Me.cmdData_Acquisition = New System.Windows.Forms.Button()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.cmdInfos = New System.Windows.Forms.Button()
        Me.cmdEdit_RawData = New System.Windows.Forms.Button()
        Me.lblDisplay_Memory = New System.Windows.Forms.Label()
        Me.LblTotalPorosity = New System.Windows.Forms.Label()
        Me.lblOvervoltage = New System.Windows.Forms.Label()
        Me.LabelLengthRectangular = New System.Windows.Forms.Label()
        Me.LabelSpherical = New System.Windows.Forms.Label()
        Me.LabelOther = New System.Windows.Forms.Label()
        Me.LblPressSat = New System.Windows.Forms.Label()
        Me.lblRecord_Memory = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FrameGranular = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboUnitGranular_MeanDiameter = New System.Windows.Forms.ComboBox()
        Me.txtGranular_MeanDiameter = New System.Windows.Forms.TextBox()
        Me.cboUnitGranular_GrainDensity = New System.Windows.Forms.ComboBox()
        Me.txtGranular_GrainDensity = New System.Windows.Forms.TextBox()
        Me.cboUnitGranular_Mass = New System.Windows.Forms.ComboBox()
        Me.txtGranular_Mass = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FrameLengthRectangular.SuspendLayout()
        Me.frameOther.SuspendLayout()
        Me.FrameSpherical.SuspendLayout()
        Me.frameSample.SuspendLayout()
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameSimulation.SuspendLayout()
        Me.FrameDoubleMilieu.SuspendLayout()
        Me.FrameKlinkenberg.SuspendLayout()
        Me.Frameklinkenberg_Low.SuspendLayout()
        Me.FrameHome.SuspendLayout()
        Me.FrameGranular.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboUnitPorosity
        '
        Me.cboUnitPorosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitPorosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitPorosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitPorosity.Enabled = False
        Me.cboUnitPorosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitPorosity.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitPorosity.Location = New System.Drawing.Point(664, 541)
        Me.cboUnitPorosity.Name = "cboUnitPorosity"
        Me.cboUnitPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitPorosity.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitPorosity.TabIndex = 116
        Me.cboUnitPorosity.Visible = False
        '
        'txtSamplePorosity
        '
        Me.txtSamplePorosity.AcceptsReturn = True
        Me.txtSamplePorosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtSamplePorosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSamplePorosity.Enabled = False
        Me.txtSamplePorosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSamplePorosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSamplePorosity.Location = New System.Drawing.Point(576, 541)
        Me.txtSamplePorosity.MaxLength = 0
        Me.txtSamplePorosity.Name = "txtSamplePorosity"
        Me.txtSamplePorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSamplePorosity.Size = New System.Drawing.Size(65, 22)
        Me.txtSamplePorosity.TabIndex = 115
        Me.txtSamplePorosity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSamplePorosity.Visible = False
        '
        'FrameLengthRectangular
        '
        Me.FrameLengthRectangular.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLengthRectangular.Controls.Add(Me.cboUnitRectangular_Volume)
        Me.FrameLengthRectangular.Controls.Add(Me.txtRectangular_Volume)
        Me.FrameLengthRectangular.Controls.Add(Me.cboUnitLength_rect)
        Me.FrameLengthRectangular.Controls.Add(Me.txtSampleLength_z)
        Me.FrameLengthRectangular.Controls.Add(Me.txtSampleLength_y)
        Me.FrameLengthRectangular.Controls.Add(Me.txtSampleLength_x)
        Me.FrameLengthRectangular.Controls.Add(Me.LabelSampleVolume)
        Me.FrameLengthRectangular.Controls.Add(Me.LblLengthRectangular)
        Me.FrameLengthRectangular.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameLengthRectangular.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLengthRectangular.Location = New System.Drawing.Point(464, 48)
        Me.FrameLengthRectangular.Name = "FrameLengthRectangular"
        Me.FrameLengthRectangular.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLengthRectangular.Size = New System.Drawing.Size(281, 69)
        Me.FrameLengthRectangular.TabIndex = 82
        Me.FrameLengthRectangular.Visible = False
        '
        'cboUnitRectangular_Volume
        '
        Me.cboUnitRectangular_Volume.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitRectangular_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitRectangular_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitRectangular_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitRectangular_Volume.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitRectangular_Volume.Location = New System.Drawing.Point(208, 40)
        Me.cboUnitRectangular_Volume.Name = "cboUnitRectangular_Volume"
        Me.cboUnitRectangular_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitRectangular_Volume.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitRectangular_Volume.TabIndex = 100
        '
        'txtRectangular_Volume
        '
        Me.txtRectangular_Volume.AcceptsReturn = True
        Me.txtRectangular_Volume.BackColor = System.Drawing.SystemColors.Control
        Me.txtRectangular_Volume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRectangular_Volume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRectangular_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRectangular_Volume.Location = New System.Drawing.Point(120, 40)
        Me.txtRectangular_Volume.MaxLength = 0
        Me.txtRectangular_Volume.Name = "txtRectangular_Volume"
        Me.txtRectangular_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRectangular_Volume.Size = New System.Drawing.Size(65, 22)
        Me.txtRectangular_Volume.TabIndex = 99
        Me.txtRectangular_Volume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnitLength_rect
        '
        Me.cboUnitLength_rect.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitLength_rect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitLength_rect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitLength_rect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitLength_rect.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitLength_rect.Location = New System.Drawing.Point(208, 8)
        Me.cboUnitLength_rect.Name = "cboUnitLength_rect"
        Me.cboUnitLength_rect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitLength_rect.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitLength_rect.TabIndex = 86
        '
        'txtSampleLength_z
        '
        Me.txtSampleLength_z.AcceptsReturn = True
        Me.txtSampleLength_z.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleLength_z.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleLength_z.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleLength_z.Location = New System.Drawing.Point(152, 8)
        Me.txtSampleLength_z.MaxLength = 0
        Me.txtSampleLength_z.Name = "txtSampleLength_z"
        Me.txtSampleLength_z.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleLength_z.Size = New System.Drawing.Size(49, 20)
        Me.txtSampleLength_z.TabIndex = 85
        Me.txtSampleLength_z.Text = "Text1"
        '
        'txtSampleLength_y
        '
        Me.txtSampleLength_y.AcceptsReturn = True
        Me.txtSampleLength_y.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleLength_y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleLength_y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleLength_y.Location = New System.Drawing.Point(96, 8)
        Me.txtSampleLength_y.MaxLength = 0
        Me.txtSampleLength_y.Name = "txtSampleLength_y"
        Me.txtSampleLength_y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleLength_y.Size = New System.Drawing.Size(49, 20)
        Me.txtSampleLength_y.TabIndex = 84
        Me.txtSampleLength_y.Text = "Text1"
        '
        'txtSampleLength_x
        '
        Me.txtSampleLength_x.AcceptsReturn = True
        Me.txtSampleLength_x.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleLength_x.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleLength_x.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleLength_x.Location = New System.Drawing.Point(40, 8)
        Me.txtSampleLength_x.MaxLength = 0
        Me.txtSampleLength_x.Name = "txtSampleLength_x"
        Me.txtSampleLength_x.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleLength_x.Size = New System.Drawing.Size(49, 20)
        Me.txtSampleLength_x.TabIndex = 83
        Me.txtSampleLength_x.Text = "Text1"
        '
        'LabelSampleVolume
        '
        Me.LabelSampleVolume.BackColor = System.Drawing.Color.Transparent
        Me.LabelSampleVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSampleVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSampleVolume.Location = New System.Drawing.Point(16, 40)
        Me.LabelSampleVolume.Name = "LabelSampleVolume"
        Me.LabelSampleVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSampleVolume.Size = New System.Drawing.Size(105, 17)
        Me.LabelSampleVolume.TabIndex = 101
        Me.LabelSampleVolume.Text = "sample volume"
        '
        'LblLengthRectangular
        '
        Me.LblLengthRectangular.BackColor = System.Drawing.Color.Transparent
        Me.LblLengthRectangular.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLengthRectangular.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLengthRectangular.Location = New System.Drawing.Point(8, 8)
        Me.LblLengthRectangular.Name = "LblLengthRectangular"
        Me.LblLengthRectangular.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLengthRectangular.Size = New System.Drawing.Size(33, 17)
        Me.LblLengthRectangular.TabIndex = 87
        Me.LblLengthRectangular.Text = "x y z"
        '
        'frameOther
        '
        Me.frameOther.BackColor = System.Drawing.SystemColors.Control
        Me.frameOther.Controls.Add(Me.OptionOther_Volume)
        Me.frameOther.Controls.Add(Me.OptionOther_Diameter)
        Me.frameOther.Controls.Add(Me.cboUnitOther_Volume)
        Me.frameOther.Controls.Add(Me.txtOther_Volume)
        Me.frameOther.Controls.Add(Me.cboUnitOther_Diameter)
        Me.frameOther.Controls.Add(Me.txtOther_SampleDiameter)
        Me.frameOther.Controls.Add(Me.cboUnitOther_Length)
        Me.frameOther.Controls.Add(Me.txtOther_SampleLength)
        Me.frameOther.Controls.Add(Me.Lbllength)
        Me.frameOther.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameOther.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameOther.Location = New System.Drawing.Point(464, 284)
        Me.frameOther.Name = "frameOther"
        Me.frameOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameOther.Size = New System.Drawing.Size(281, 81)
        Me.frameOther.TabIndex = 81
        Me.frameOther.Text = "other"
        '
        'OptionOther_Volume
        '
        Me.OptionOther_Volume.BackColor = System.Drawing.SystemColors.Control
        Me.OptionOther_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionOther_Volume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOther_Volume.Location = New System.Drawing.Point(16, 56)
        Me.OptionOther_Volume.Name = "OptionOther_Volume"
        Me.OptionOther_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionOther_Volume.Size = New System.Drawing.Size(113, 17)
        Me.OptionOther_Volume.TabIndex = 108
        Me.OptionOther_Volume.TabStop = True
        Me.OptionOther_Volume.Text = "sample volume"
        Me.OptionOther_Volume.UseVisualStyleBackColor = False
        '
        'OptionOther_Diameter
        '
        Me.OptionOther_Diameter.BackColor = System.Drawing.SystemColors.Control
        Me.OptionOther_Diameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionOther_Diameter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOther_Diameter.Location = New System.Drawing.Point(16, 32)
        Me.OptionOther_Diameter.Name = "OptionOther_Diameter"
        Me.OptionOther_Diameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionOther_Diameter.Size = New System.Drawing.Size(105, 17)
        Me.OptionOther_Diameter.TabIndex = 107
        Me.OptionOther_Diameter.TabStop = True
        Me.OptionOther_Diameter.Text = "diameter"
        Me.OptionOther_Diameter.UseVisualStyleBackColor = False
        '
        'cboUnitOther_Volume
        '
        Me.cboUnitOther_Volume.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitOther_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitOther_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitOther_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitOther_Volume.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitOther_Volume.Location = New System.Drawing.Point(208, 56)
        Me.cboUnitOther_Volume.Name = "cboUnitOther_Volume"
        Me.cboUnitOther_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitOther_Volume.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitOther_Volume.TabIndex = 94
        '
        'txtOther_Volume
        '
        Me.txtOther_Volume.AcceptsReturn = True
        Me.txtOther_Volume.BackColor = System.Drawing.Color.White
        Me.txtOther_Volume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOther_Volume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOther_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOther_Volume.Location = New System.Drawing.Point(136, 56)
        Me.txtOther_Volume.MaxLength = 0
        Me.txtOther_Volume.Name = "txtOther_Volume"
        Me.txtOther_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOther_Volume.Size = New System.Drawing.Size(65, 22)
        Me.txtOther_Volume.TabIndex = 93
        Me.txtOther_Volume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnitOther_Diameter
        '
        Me.cboUnitOther_Diameter.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitOther_Diameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitOther_Diameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitOther_Diameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitOther_Diameter.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitOther_Diameter.Location = New System.Drawing.Point(208, 32)
        Me.cboUnitOther_Diameter.Name = "cboUnitOther_Diameter"
        Me.cboUnitOther_Diameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitOther_Diameter.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitOther_Diameter.TabIndex = 92
        '
        'txtOther_SampleDiameter
        '
        Me.txtOther_SampleDiameter.AcceptsReturn = True
        Me.txtOther_SampleDiameter.BackColor = System.Drawing.SystemColors.Window
        Me.txtOther_SampleDiameter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOther_SampleDiameter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOther_SampleDiameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOther_SampleDiameter.Location = New System.Drawing.Point(136, 32)
        Me.txtOther_SampleDiameter.MaxLength = 0
        Me.txtOther_SampleDiameter.Name = "txtOther_SampleDiameter"
        Me.txtOther_SampleDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOther_SampleDiameter.Size = New System.Drawing.Size(65, 22)
        Me.txtOther_SampleDiameter.TabIndex = 91
        Me.txtOther_SampleDiameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnitOther_Length
        '
        Me.cboUnitOther_Length.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitOther_Length.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitOther_Length.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitOther_Length.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitOther_Length.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitOther_Length.Location = New System.Drawing.Point(208, 8)
        Me.cboUnitOther_Length.Name = "cboUnitOther_Length"
        Me.cboUnitOther_Length.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitOther_Length.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitOther_Length.TabIndex = 89
        '
        'txtOther_SampleLength
        '
        Me.txtOther_SampleLength.AcceptsReturn = True
        Me.txtOther_SampleLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtOther_SampleLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOther_SampleLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOther_SampleLength.Location = New System.Drawing.Point(136, 8)
        Me.txtOther_SampleLength.MaxLength = 0
        Me.txtOther_SampleLength.Name = "txtOther_SampleLength"
        Me.txtOther_SampleLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOther_SampleLength.Size = New System.Drawing.Size(65, 20)
        Me.txtOther_SampleLength.TabIndex = 88
        Me.txtOther_SampleLength.Text = "Text1"
        Me.txtOther_SampleLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbllength
        '
        Me.Lbllength.BackColor = System.Drawing.Color.Transparent
        Me.Lbllength.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbllength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbllength.Location = New System.Drawing.Point(16, 11)
        Me.Lbllength.Name = "Lbllength"
        Me.Lbllength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbllength.Size = New System.Drawing.Size(113, 17)
        Me.Lbllength.TabIndex = 90
        Me.Lbllength.Text = "length"
        '
        'FrameSpherical
        '
        Me.FrameSpherical.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSpherical.Controls.Add(Me.OptionSpherical_Volume)
        Me.FrameSpherical.Controls.Add(Me.OptionSpherical_Diameter)
        Me.FrameSpherical.Controls.Add(Me.cboUnitSpherical_Volume)
        Me.FrameSpherical.Controls.Add(Me.txtSpherical_Volume)
        Me.FrameSpherical.Controls.Add(Me.cboUnitSpherical_Diameter)
        Me.FrameSpherical.Controls.Add(Me.txtSpherical_SampleDiameter)
        Me.FrameSpherical.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameSpherical.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSpherical.Location = New System.Drawing.Point(464, 168)
        Me.FrameSpherical.Name = "FrameSpherical"
        Me.FrameSpherical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSpherical.Size = New System.Drawing.Size(281, 65)
        Me.FrameSpherical.TabIndex = 80
        Me.FrameSpherical.Text = "spherical"
        '
        'OptionSpherical_Volume
        '
        Me.OptionSpherical_Volume.BackColor = System.Drawing.SystemColors.Control
        Me.OptionSpherical_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionSpherical_Volume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionSpherical_Volume.Location = New System.Drawing.Point(16, 32)
        Me.OptionSpherical_Volume.Name = "OptionSpherical_Volume"
        Me.OptionSpherical_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionSpherical_Volume.Size = New System.Drawing.Size(113, 17)
        Me.OptionSpherical_Volume.TabIndex = 106
        Me.OptionSpherical_Volume.TabStop = True
        Me.OptionSpherical_Volume.Text = "sample volume"
        Me.OptionSpherical_Volume.UseVisualStyleBackColor = False
        '
        'OptionSpherical_Diameter
        '
        Me.OptionSpherical_Diameter.BackColor = System.Drawing.SystemColors.Control
        Me.OptionSpherical_Diameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionSpherical_Diameter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionSpherical_Diameter.Location = New System.Drawing.Point(16, 8)
        Me.OptionSpherical_Diameter.Name = "OptionSpherical_Diameter"
        Me.OptionSpherical_Diameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionSpherical_Diameter.Size = New System.Drawing.Size(105, 17)
        Me.OptionSpherical_Diameter.TabIndex = 105
        Me.OptionSpherical_Diameter.TabStop = True
        Me.OptionSpherical_Diameter.Text = "diameter"
        Me.OptionSpherical_Diameter.UseVisualStyleBackColor = False
        '
        'cboUnitSpherical_Volume
        '
        Me.cboUnitSpherical_Volume.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitSpherical_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitSpherical_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitSpherical_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitSpherical_Volume.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitSpherical_Volume.Location = New System.Drawing.Point(208, 32)
        Me.cboUnitSpherical_Volume.Name = "cboUnitSpherical_Volume"
        Me.cboUnitSpherical_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitSpherical_Volume.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitSpherical_Volume.TabIndex = 98
        '
        'txtSpherical_Volume
        '
        Me.txtSpherical_Volume.AcceptsReturn = True
        Me.txtSpherical_Volume.BackColor = System.Drawing.Color.White
        Me.txtSpherical_Volume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpherical_Volume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpherical_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpherical_Volume.Location = New System.Drawing.Point(136, 32)
        Me.txtSpherical_Volume.MaxLength = 0
        Me.txtSpherical_Volume.Name = "txtSpherical_Volume"
        Me.txtSpherical_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpherical_Volume.Size = New System.Drawing.Size(65, 22)
        Me.txtSpherical_Volume.TabIndex = 97
        Me.txtSpherical_Volume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnitSpherical_Diameter
        '
        Me.cboUnitSpherical_Diameter.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitSpherical_Diameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitSpherical_Diameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitSpherical_Diameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitSpherical_Diameter.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitSpherical_Diameter.Location = New System.Drawing.Point(208, 8)
        Me.cboUnitSpherical_Diameter.Name = "cboUnitSpherical_Diameter"
        Me.cboUnitSpherical_Diameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitSpherical_Diameter.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitSpherical_Diameter.TabIndex = 96
        '
        'txtSpherical_SampleDiameter
        '
        Me.txtSpherical_SampleDiameter.AcceptsReturn = True
        Me.txtSpherical_SampleDiameter.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpherical_SampleDiameter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpherical_SampleDiameter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpherical_SampleDiameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpherical_SampleDiameter.Location = New System.Drawing.Point(136, 8)
        Me.txtSpherical_SampleDiameter.MaxLength = 0
        Me.txtSpherical_SampleDiameter.Name = "txtSpherical_SampleDiameter"
        Me.txtSpherical_SampleDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpherical_SampleDiameter.Size = New System.Drawing.Size(65, 22)
        Me.txtSpherical_SampleDiameter.TabIndex = 95
        Me.txtSpherical_SampleDiameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckCalibration
        '
        Me.CheckCalibration.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CheckCalibration.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckCalibration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCalibration.ForeColor = System.Drawing.Color.White
        Me.CheckCalibration.Location = New System.Drawing.Point(128, 284)
        Me.CheckCalibration.Name = "CheckCalibration"
        Me.CheckCalibration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckCalibration.Size = New System.Drawing.Size(105, 19)
        Me.CheckCalibration.TabIndex = 79
        Me.CheckCalibration.Text = "calibration"
        Me.CheckCalibration.UseVisualStyleBackColor = False
        '
        'OptionPositive
        '
        Me.OptionPositive.AutoSize = True
        Me.OptionPositive.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OptionPositive.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionPositive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionPositive.ForeColor = System.Drawing.Color.White
        Me.OptionPositive.Location = New System.Drawing.Point(144, 228)
        Me.OptionPositive.Name = "OptionPositive"
        Me.OptionPositive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionPositive.Size = New System.Drawing.Size(97, 17)
        Me.OptionPositive.TabIndex = 78
        Me.OptionPositive.TabStop = True
        Me.OptionPositive.Text = "positive step"
        Me.OptionPositive.UseVisualStyleBackColor = False
        '
        'OptionNegative
        '
        Me.OptionNegative.AutoSize = True
        Me.OptionNegative.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OptionNegative.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionNegative.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionNegative.ForeColor = System.Drawing.Color.White
        Me.OptionNegative.Location = New System.Drawing.Point(280, 228)
        Me.OptionNegative.Name = "OptionNegative"
        Me.OptionNegative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionNegative.Size = New System.Drawing.Size(102, 17)
        Me.OptionNegative.TabIndex = 77
        Me.OptionNegative.TabStop = True
        Me.OptionNegative.Text = "negative step"
        Me.OptionNegative.UseVisualStyleBackColor = False
        '
        'cmdExperiment_Data
        '
        Me.cmdExperiment_Data.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExperiment_Data.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExperiment_Data.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExperiment_Data.Location = New System.Drawing.Point(16, 120)
        Me.cmdExperiment_Data.Name = "cmdExperiment_Data"
        Me.cmdExperiment_Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExperiment_Data.Size = New System.Drawing.Size(90, 20)
        Me.cmdExperiment_Data.TabIndex = 63
        Me.cmdExperiment_Data.Text = "raw data file"
        Me.cmdExperiment_Data.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdExperiment_Data.UseVisualStyleBackColor = False
        '
        'frameSample
        '
        Me.frameSample.BackColor = System.Drawing.SystemColors.Control
        Me.frameSample.Controls.Add(Me.CheckGranular)
        Me.frameSample.Controls.Add(Me.cboUnitVolumePiston)
        Me.frameSample.Controls.Add(Me.txtVolumePiston)
        Me.frameSample.Controls.Add(Me.cboUnitVolumeExt)
        Me.frameSample.Controls.Add(Me.txtVolumeExt)
        Me.frameSample.Controls.Add(Me.txtMass_Filling)
        Me.frameSample.Controls.Add(Me.cboUnit_MassFilling)
        Me.frameSample.Controls.Add(Me.cboPDOS_Geometry)
        Me.frameSample.Controls.Add(Me.LabelPistonVol)
        Me.frameSample.Controls.Add(Me.LblVolumeExt)
        Me.frameSample.Controls.Add(Me.LabelMassBeads)
        Me.frameSample.Controls.Add(Me.LabelFlowModel)
        Me.frameSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameSample.Location = New System.Drawing.Point(120, 8)
        Me.frameSample.Name = "frameSample"
        Me.frameSample.Padding = New System.Windows.Forms.Padding(0)
        Me.frameSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSample.Size = New System.Drawing.Size(297, 216)
        Me.frameSample.TabIndex = 60
        Me.frameSample.TabStop = False
        Me.frameSample.Text = "sample"
        '
        'CheckGranular
        '
        Me.CheckGranular.AutoSize = True
        Me.CheckGranular.BackColor = System.Drawing.SystemColors.Control
        Me.CheckGranular.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckGranular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckGranular.ForeColor = System.Drawing.Color.Black
        Me.CheckGranular.Location = New System.Drawing.Point(184, 20)
        Me.CheckGranular.Name = "CheckGranular"
        Me.CheckGranular.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckGranular.Size = New System.Drawing.Size(64, 17)
        Me.CheckGranular.TabIndex = 80
        Me.CheckGranular.Text = "granular" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CheckGranular.UseVisualStyleBackColor = False
        '
        'cboUnitVolumePiston
        '
        Me.cboUnitVolumePiston.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitVolumePiston.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitVolumePiston.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitVolumePiston.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitVolumePiston.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitVolumePiston.Location = New System.Drawing.Point(216, 168)
        Me.cboUnitVolumePiston.Name = "cboUnitVolumePiston"
        Me.cboUnitVolumePiston.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitVolumePiston.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitVolumePiston.TabIndex = 75
        '
        'txtVolumePiston
        '
        Me.txtVolumePiston.AcceptsReturn = True
        Me.txtVolumePiston.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolumePiston.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolumePiston.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolumePiston.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolumePiston.Location = New System.Drawing.Point(144, 168)
        Me.txtVolumePiston.MaxLength = 0
        Me.txtVolumePiston.Name = "txtVolumePiston"
        Me.txtVolumePiston.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolumePiston.Size = New System.Drawing.Size(65, 22)
        Me.txtVolumePiston.TabIndex = 74
        Me.txtVolumePiston.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnitVolumeExt
        '
        Me.cboUnitVolumeExt.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitVolumeExt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitVolumeExt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitVolumeExt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitVolumeExt.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitVolumeExt.Location = New System.Drawing.Point(216, 144)
        Me.cboUnitVolumeExt.Name = "cboUnitVolumeExt"
        Me.cboUnitVolumeExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitVolumeExt.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitVolumeExt.TabIndex = 72
        '
        'txtVolumeExt
        '
        Me.txtVolumeExt.AcceptsReturn = True
        Me.txtVolumeExt.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolumeExt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolumeExt.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolumeExt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolumeExt.Location = New System.Drawing.Point(144, 144)
        Me.txtVolumeExt.MaxLength = 0
        Me.txtVolumeExt.Name = "txtVolumeExt"
        Me.txtVolumeExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolumeExt.Size = New System.Drawing.Size(65, 22)
        Me.txtVolumeExt.TabIndex = 71
        Me.txtVolumeExt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMass_Filling
        '
        Me.txtMass_Filling.AcceptsReturn = True
        Me.txtMass_Filling.BackColor = System.Drawing.SystemColors.Window
        Me.txtMass_Filling.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMass_Filling.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMass_Filling.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMass_Filling.Location = New System.Drawing.Point(144, 192)
        Me.txtMass_Filling.MaxLength = 0
        Me.txtMass_Filling.Name = "txtMass_Filling"
        Me.txtMass_Filling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMass_Filling.Size = New System.Drawing.Size(65, 22)
        Me.txtMass_Filling.TabIndex = 66
        Me.txtMass_Filling.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnit_MassFilling
        '
        Me.cboUnit_MassFilling.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_MassFilling.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_MassFilling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_MassFilling.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_MassFilling.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnit_MassFilling.Location = New System.Drawing.Point(216, 192)
        Me.cboUnit_MassFilling.Name = "cboUnit_MassFilling"
        Me.cboUnit_MassFilling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_MassFilling.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_MassFilling.TabIndex = 65
        '
        'cboPDOS_Geometry
        '
        Me.cboPDOS_Geometry.BackColor = System.Drawing.SystemColors.Window
        Me.cboPDOS_Geometry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPDOS_Geometry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPDOS_Geometry.Items.AddRange(New Object() {"cylindrical ", "spherical", "1D (disk)", "X Y Z (rectangular)", "long cylinder"})
        Me.cboPDOS_Geometry.Location = New System.Drawing.Point(64, 20)
        Me.cboPDOS_Geometry.Name = "cboPDOS_Geometry"
        Me.cboPDOS_Geometry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPDOS_Geometry.Size = New System.Drawing.Size(110, 21)
        Me.cboPDOS_Geometry.TabIndex = 61
        Me.cboPDOS_Geometry.Text = "Geometry"
        '
        'LabelPistonVol
        '
        Me.LabelPistonVol.BackColor = System.Drawing.Color.Transparent
        Me.LabelPistonVol.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPistonVol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPistonVol.Location = New System.Drawing.Point(24, 168)
        Me.LabelPistonVol.Name = "LabelPistonVol"
        Me.LabelPistonVol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPistonVol.Size = New System.Drawing.Size(97, 17)
        Me.LabelPistonVol.TabIndex = 76
        Me.LabelPistonVol.Text = "piston volume"
        '
        'LblVolumeExt
        '
        Me.LblVolumeExt.BackColor = System.Drawing.Color.Transparent
        Me.LblVolumeExt.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblVolumeExt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblVolumeExt.Location = New System.Drawing.Point(24, 144)
        Me.LblVolumeExt.Name = "LblVolumeExt"
        Me.LblVolumeExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblVolumeExt.Size = New System.Drawing.Size(77, 17)
        Me.LblVolumeExt.TabIndex = 73
        Me.LblVolumeExt.Text = "cell volume"
        '
        'LabelMassBeads
        '
        Me.LabelMassBeads.BackColor = System.Drawing.Color.Transparent
        Me.LabelMassBeads.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMassBeads.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMassBeads.Location = New System.Drawing.Point(24, 192)
        Me.LabelMassBeads.Name = "LabelMassBeads"
        Me.LabelMassBeads.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMassBeads.Size = New System.Drawing.Size(121, 17)
        Me.LabelMassBeads.TabIndex = 67
        Me.LabelMassBeads.Text = "mass ""glass beads"""
        '
        'LabelFlowModel
        '
        Me.LabelFlowModel.BackColor = System.Drawing.Color.Transparent
        Me.LabelFlowModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFlowModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFlowModel.Location = New System.Drawing.Point(3, 24)
        Me.LabelFlowModel.Name = "LabelFlowModel"
        Me.LabelFlowModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFlowModel.Size = New System.Drawing.Size(73, 17)
        Me.LabelFlowModel.TabIndex = 62
        Me.LabelFlowModel.Text = "flow model"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(560, 569)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(113, 41)
        Me.cmdValidate.TabIndex = 59
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'PictureLogo_Licenced_Client
        '
        Me.PictureLogo_Licenced_Client.BackColor = System.Drawing.SystemColors.Window
        Me.PictureLogo_Licenced_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureLogo_Licenced_Client.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureLogo_Licenced_Client.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureLogo_Licenced_Client.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureLogo_Licenced_Client.Location = New System.Drawing.Point(8, 8)
        Me.PictureLogo_Licenced_Client.Name = "PictureLogo_Licenced_Client"
        Me.PictureLogo_Licenced_Client.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureLogo_Licenced_Client.Size = New System.Drawing.Size(101, 57)
        Me.PictureLogo_Licenced_Client.TabIndex = 58
        Me.PictureLogo_Licenced_Client.TabStop = False
        '
        'txtPressureSat
        '
        Me.txtPressureSat.AcceptsReturn = True
        Me.txtPressureSat.BackColor = System.Drawing.SystemColors.Window
        Me.txtPressureSat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPressureSat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressureSat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPressureSat.Location = New System.Drawing.Point(256, 256)
        Me.txtPressureSat.MaxLength = 0
        Me.txtPressureSat.Name = "txtPressureSat"
        Me.txtPressureSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressureSat.Size = New System.Drawing.Size(76, 22)
        Me.txtPressureSat.TabIndex = 28
        Me.txtPressureSat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnitPressureSat
        '
        Me.cboUnitPressureSat.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitPressureSat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitPressureSat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitPressureSat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitPressureSat.Items.AddRange(New Object() {"cm2", "m2", "inch2", "foot2"})
        Me.cboUnitPressureSat.Location = New System.Drawing.Point(341, 256)
        Me.cboUnitPressureSat.Name = "cboUnitPressureSat"
        Me.cboUnitPressureSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitPressureSat.Size = New System.Drawing.Size(76, 21)
        Me.cboUnitPressureSat.TabIndex = 27
        '
        'cboMilieu_Model
        '
        Me.cboMilieu_Model.BackColor = System.Drawing.SystemColors.Window
        Me.cboMilieu_Model.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMilieu_Model.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMilieu_Model.Items.AddRange(New Object() {"Single Porosity Model", "Double, both fully connected", "Double, one fully connected"})
        Me.cboMilieu_Model.Location = New System.Drawing.Point(256, 284)
        Me.cboMilieu_Model.Name = "cboMilieu_Model"
        Me.cboMilieu_Model.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMilieu_Model.Size = New System.Drawing.Size(161, 21)
        Me.cboMilieu_Model.TabIndex = 21
        Me.cboMilieu_Model.Text = "cboMilieu_Model"
        '
        'FrameSimulation
        '
        Me.FrameSimulation.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSimulation.Controls.Add(Me.Label5)
        Me.FrameSimulation.Controls.Add(Me.txtNumber_Grains)
        Me.FrameSimulation.Controls.Add(Me.checkPhi_Fit)
        Me.FrameSimulation.Controls.Add(Me.txtPhi_Initial)
        Me.FrameSimulation.Controls.Add(Me.txtPhi_Final)
        Me.FrameSimulation.Controls.Add(Me.cboUnitPhi)
        Me.FrameSimulation.Controls.Add(Me.FrameDoubleMilieu)
        Me.FrameSimulation.Controls.Add(Me.cmdCurveBackUp)
        Me.FrameSimulation.Controls.Add(Me.cmdRun)
        Me.FrameSimulation.Controls.Add(Me.cmdsim)
        Me.FrameSimulation.Controls.Add(Me.txtTime)
        Me.FrameSimulation.Controls.Add(Me.checkKlinkenberg)
        Me.FrameSimulation.Controls.Add(Me.FrameKlinkenberg)
        Me.FrameSimulation.Controls.Add(Me.cmdStop)
        Me.FrameSimulation.Controls.Add(Me.cboUnitKH)
        Me.FrameSimulation.Controls.Add(Me.txtKH_Final)
        Me.FrameSimulation.Controls.Add(Me.txtKH_Initial)
        Me.FrameSimulation.Controls.Add(Me.checkKH_Fit)
        Me.FrameSimulation.Controls.Add(Me.cmdAccept)
        Me.FrameSimulation.Controls.Add(Me.checkConvergence)
        Me.FrameSimulation.Controls.Add(Me.txtError)
        Me.FrameSimulation.Controls.Add(Me.LabelTimeSimu)
        Me.FrameSimulation.Controls.Add(Me.Labelfit)
        Me.FrameSimulation.Controls.Add(Me.LabelInitialFinalUnit)
        Me.FrameSimulation.Controls.Add(Me.LabelErrSI)
        Me.FrameSimulation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameSimulation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSimulation.Location = New System.Drawing.Point(8, 312)
        Me.FrameSimulation.Name = "FrameSimulation"
        Me.FrameSimulation.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSimulation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSimulation.Size = New System.Drawing.Size(417, 313)
        Me.FrameSimulation.TabIndex = 0
        Me.FrameSimulation.TabStop = False
        Me.FrameSimulation.Text = "simulation and fit"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(152, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(29, 17)
        Me.Label5.TabIndex = 116
        Me.Label5.Text = "Nb"
        '
        'txtNumber_Grains
        '
        Me.txtNumber_Grains.AcceptsReturn = True
        Me.txtNumber_Grains.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumber_Grains.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumber_Grains.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumber_Grains.Location = New System.Drawing.Point(181, 43)
        Me.txtNumber_Grains.MaxLength = 0
        Me.txtNumber_Grains.Name = "txtNumber_Grains"
        Me.txtNumber_Grains.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumber_Grains.Size = New System.Drawing.Size(48, 20)
        Me.txtNumber_Grains.TabIndex = 115
        '
        'checkPhi_Fit
        '
        Me.checkPhi_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkPhi_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPhi_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPhi_Fit.Location = New System.Drawing.Point(8, 84)
        Me.checkPhi_Fit.Name = "checkPhi_Fit"
        Me.checkPhi_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPhi_Fit.Size = New System.Drawing.Size(162, 19)
        Me.checkPhi_Fit.TabIndex = 114
        Me.checkPhi_Fit.Text = "total porosity"
        Me.checkPhi_Fit.UseVisualStyleBackColor = False
        '
        'txtPhi_Initial
        '
        Me.txtPhi_Initial.AcceptsReturn = True
        Me.txtPhi_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhi_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhi_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhi_Initial.Location = New System.Drawing.Point(176, 84)
        Me.txtPhi_Initial.MaxLength = 0
        Me.txtPhi_Initial.Name = "txtPhi_Initial"
        Me.txtPhi_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhi_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtPhi_Initial.TabIndex = 113
        '
        'txtPhi_Final
        '
        Me.txtPhi_Final.AcceptsReturn = True
        Me.txtPhi_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtPhi_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhi_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhi_Final.Location = New System.Drawing.Point(248, 84)
        Me.txtPhi_Final.MaxLength = 0
        Me.txtPhi_Final.Name = "txtPhi_Final"
        Me.txtPhi_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhi_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtPhi_Final.TabIndex = 112
        '
        'cboUnitPhi
        '
        Me.cboUnitPhi.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitPhi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitPhi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitPhi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitPhi.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitPhi.Location = New System.Drawing.Point(320, 84)
        Me.cboUnitPhi.Name = "cboUnitPhi"
        Me.cboUnitPhi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitPhi.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitPhi.TabIndex = 111
        '
        'FrameDoubleMilieu
        '
        Me.FrameDoubleMilieu.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDoubleMilieu.Controls.Add(Me.cboUnitFraction)
        Me.FrameDoubleMilieu.Controls.Add(Me.txtFraction_Final)
        Me.FrameDoubleMilieu.Controls.Add(Me.txtFraction_Initial)
        Me.FrameDoubleMilieu.Controls.Add(Me.checkFraction_Fit)
        Me.FrameDoubleMilieu.Controls.Add(Me.cboUnitEchange)
        Me.FrameDoubleMilieu.Controls.Add(Me.txtEchange_Final)
        Me.FrameDoubleMilieu.Controls.Add(Me.txtEchange_Initial)
        Me.FrameDoubleMilieu.Controls.Add(Me.checkEchange_Fit)
        Me.FrameDoubleMilieu.Controls.Add(Me.cboUnitKL)
        Me.FrameDoubleMilieu.Controls.Add(Me.txtKL_Final)
        Me.FrameDoubleMilieu.Controls.Add(Me.txtKL_Initial)
        Me.FrameDoubleMilieu.Controls.Add(Me.checkKL_Fit)
        Me.FrameDoubleMilieu.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameDoubleMilieu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDoubleMilieu.Location = New System.Drawing.Point(8, 128)
        Me.FrameDoubleMilieu.Name = "FrameDoubleMilieu"
        Me.FrameDoubleMilieu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDoubleMilieu.Size = New System.Drawing.Size(401, 69)
        Me.FrameDoubleMilieu.TabIndex = 30
        Me.FrameDoubleMilieu.Text = "Frame2"
        '
        'cboUnitFraction
        '
        Me.cboUnitFraction.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitFraction.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitFraction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitFraction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitFraction.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitFraction.Location = New System.Drawing.Point(312, 48)
        Me.cboUnitFraction.Name = "cboUnitFraction"
        Me.cboUnitFraction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitFraction.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitFraction.TabIndex = 42
        '
        'txtFraction_Final
        '
        Me.txtFraction_Final.AcceptsReturn = True
        Me.txtFraction_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtFraction_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFraction_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFraction_Final.Location = New System.Drawing.Point(240, 48)
        Me.txtFraction_Final.MaxLength = 0
        Me.txtFraction_Final.Name = "txtFraction_Final"
        Me.txtFraction_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFraction_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtFraction_Final.TabIndex = 41
        '
        'txtFraction_Initial
        '
        Me.txtFraction_Initial.AcceptsReturn = True
        Me.txtFraction_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtFraction_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFraction_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFraction_Initial.Location = New System.Drawing.Point(168, 48)
        Me.txtFraction_Initial.MaxLength = 0
        Me.txtFraction_Initial.Name = "txtFraction_Initial"
        Me.txtFraction_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFraction_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtFraction_Initial.TabIndex = 40
        '
        'checkFraction_Fit
        '
        Me.checkFraction_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkFraction_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkFraction_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkFraction_Fit.Location = New System.Drawing.Point(0, 48)
        Me.checkFraction_Fit.Name = "checkFraction_Fit"
        Me.checkFraction_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkFraction_Fit.Size = New System.Drawing.Size(169, 19)
        Me.checkFraction_Fit.TabIndex = 39
        Me.checkFraction_Fit.Text = "Low K fraction"
        Me.checkFraction_Fit.UseVisualStyleBackColor = False
        '
        'cboUnitEchange
        '
        Me.cboUnitEchange.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitEchange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitEchange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitEchange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitEchange.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitEchange.Location = New System.Drawing.Point(312, 24)
        Me.cboUnitEchange.Name = "cboUnitEchange"
        Me.cboUnitEchange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitEchange.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitEchange.TabIndex = 38
        '
        'txtEchange_Final
        '
        Me.txtEchange_Final.AcceptsReturn = True
        Me.txtEchange_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtEchange_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEchange_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEchange_Final.Location = New System.Drawing.Point(240, 24)
        Me.txtEchange_Final.MaxLength = 0
        Me.txtEchange_Final.Name = "txtEchange_Final"
        Me.txtEchange_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEchange_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtEchange_Final.TabIndex = 37
        '
        'txtEchange_Initial
        '
        Me.txtEchange_Initial.AcceptsReturn = True
        Me.txtEchange_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtEchange_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEchange_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEchange_Initial.Location = New System.Drawing.Point(168, 24)
        Me.txtEchange_Initial.MaxLength = 0
        Me.txtEchange_Initial.Name = "txtEchange_Initial"
        Me.txtEchange_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEchange_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtEchange_Initial.TabIndex = 36
        '
        'checkEchange_Fit
        '
        Me.checkEchange_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkEchange_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkEchange_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkEchange_Fit.Location = New System.Drawing.Point(0, 24)
        Me.checkEchange_Fit.Name = "checkEchange_Fit"
        Me.checkEchange_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkEchange_Fit.Size = New System.Drawing.Size(169, 19)
        Me.checkEchange_Fit.TabIndex = 35
        Me.checkEchange_Fit.Text = "Transfer coefficient"
        Me.checkEchange_Fit.UseVisualStyleBackColor = False
        '
        'cboUnitKL
        '
        Me.cboUnitKL.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitKL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitKL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitKL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitKL.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitKL.Location = New System.Drawing.Point(312, 0)
        Me.cboUnitKL.Name = "cboUnitKL"
        Me.cboUnitKL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitKL.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitKL.TabIndex = 34
        '
        'txtKL_Final
        '
        Me.txtKL_Final.AcceptsReturn = True
        Me.txtKL_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtKL_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKL_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKL_Final.Location = New System.Drawing.Point(240, 0)
        Me.txtKL_Final.MaxLength = 0
        Me.txtKL_Final.Name = "txtKL_Final"
        Me.txtKL_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKL_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtKL_Final.TabIndex = 33
        '
        'txtKL_Initial
        '
        Me.txtKL_Initial.AcceptsReturn = True
        Me.txtKL_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtKL_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKL_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKL_Initial.Location = New System.Drawing.Point(168, 2)
        Me.txtKL_Initial.MaxLength = 0
        Me.txtKL_Initial.Name = "txtKL_Initial"
        Me.txtKL_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKL_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtKL_Initial.TabIndex = 32
        '
        'checkKL_Fit
        '
        Me.checkKL_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkKL_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkKL_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkKL_Fit.Location = New System.Drawing.Point(0, 0)
        Me.checkKL_Fit.Name = "checkKL_Fit"
        Me.checkKL_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkKL_Fit.Size = New System.Drawing.Size(169, 19)
        Me.checkKL_Fit.TabIndex = 31
        Me.checkKL_Fit.Text = "Low permeability"
        Me.checkKL_Fit.UseVisualStyleBackColor = False
        '
        'cmdCurveBackUp
        '
        Me.cmdCurveBackUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCurveBackUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCurveBackUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCurveBackUp.Location = New System.Drawing.Point(333, 41)
        Me.cmdCurveBackUp.Name = "cmdCurveBackUp"
        Me.cmdCurveBackUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCurveBackUp.Size = New System.Drawing.Size(76, 25)
        Me.cmdCurveBackUp.TabIndex = 26
        Me.cmdCurveBackUp.Text = "save simul"
        Me.cmdCurveBackUp.UseVisualStyleBackColor = False
        '
        'cmdRun
        '
        Me.cmdRun.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdRun.CausesValidation = False
        Me.cmdRun.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRun.Location = New System.Drawing.Point(85, 16)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRun.Size = New System.Drawing.Size(68, 21)
        Me.cmdRun.TabIndex = 25
        Me.cmdRun.Text = "run optim"
        Me.cmdRun.UseVisualStyleBackColor = False
        '
        'cmdsim
        '
        Me.cmdsim.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdsim.CausesValidation = False
        Me.cmdsim.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdsim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdsim.Location = New System.Drawing.Point(4, 16)
        Me.cmdsim.Name = "cmdsim"
        Me.cmdsim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdsim.Size = New System.Drawing.Size(75, 21)
        Me.cmdsim.TabIndex = 24
        Me.cmdsim.Text = "run no optim"
        Me.cmdsim.UseVisualStyleBackColor = False
        '
        'txtTime
        '
        Me.txtTime.AcceptsReturn = True
        Me.txtTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTime.Location = New System.Drawing.Point(363, 17)
        Me.txtTime.MaxLength = 0
        Me.txtTime.Name = "txtTime"
        Me.txtTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTime.Size = New System.Drawing.Size(46, 20)
        Me.txtTime.TabIndex = 23
        '
        'checkKlinkenberg
        '
        Me.checkKlinkenberg.BackColor = System.Drawing.SystemColors.Control
        Me.checkKlinkenberg.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkKlinkenberg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkKlinkenberg.Location = New System.Drawing.Point(8, 198)
        Me.checkKlinkenberg.Name = "checkKlinkenberg"
        Me.checkKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkKlinkenberg.Size = New System.Drawing.Size(169, 19)
        Me.checkKlinkenberg.TabIndex = 22
        Me.checkKlinkenberg.Text = "Klinkenberg"
        Me.checkKlinkenberg.UseVisualStyleBackColor = False
        '
        'FrameKlinkenberg
        '
        Me.FrameKlinkenberg.BackColor = System.Drawing.SystemColors.Control
        Me.FrameKlinkenberg.Controls.Add(Me.Frameklinkenberg_Low)
        Me.FrameKlinkenberg.Controls.Add(Me.cboUnitCH)
        Me.FrameKlinkenberg.Controls.Add(Me.txtCH_Final)
        Me.FrameKlinkenberg.Controls.Add(Me.txtCH_Initial)
        Me.FrameKlinkenberg.Controls.Add(Me.checkCH_Fit)
        Me.FrameKlinkenberg.Controls.Add(Me.cboUnitBH)
        Me.FrameKlinkenberg.Controls.Add(Me.txtBH_Final)
        Me.FrameKlinkenberg.Controls.Add(Me.txtBH_Initial)
        Me.FrameKlinkenberg.Controls.Add(Me.checkBH_Fit)
        Me.FrameKlinkenberg.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameKlinkenberg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameKlinkenberg.Location = New System.Drawing.Point(8, 216)
        Me.FrameKlinkenberg.Name = "FrameKlinkenberg"
        Me.FrameKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameKlinkenberg.Size = New System.Drawing.Size(401, 105)
        Me.FrameKlinkenberg.TabIndex = 12
        '
        'Frameklinkenberg_Low
        '
        Me.Frameklinkenberg_Low.BackColor = System.Drawing.SystemColors.Control
        Me.Frameklinkenberg_Low.Controls.Add(Me.checkBL_Fit)
        Me.Frameklinkenberg_Low.Controls.Add(Me.txtBL_Initial)
        Me.Frameklinkenberg_Low.Controls.Add(Me.txtBL_Final)
        Me.Frameklinkenberg_Low.Controls.Add(Me.cboUnitBL)
        Me.Frameklinkenberg_Low.Controls.Add(Me.checkCL_Fit)
        Me.Frameklinkenberg_Low.Controls.Add(Me.txtCL_Initial)
        Me.Frameklinkenberg_Low.Controls.Add(Me.txtCL_Final)
        Me.Frameklinkenberg_Low.Controls.Add(Me.cboUnitCL)
        Me.Frameklinkenberg_Low.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frameklinkenberg_Low.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frameklinkenberg_Low.Location = New System.Drawing.Point(0, 52)
        Me.Frameklinkenberg_Low.Name = "Frameklinkenberg_Low"
        Me.Frameklinkenberg_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frameklinkenberg_Low.Size = New System.Drawing.Size(401, 57)
        Me.Frameklinkenberg_Low.TabIndex = 43
        Me.Frameklinkenberg_Low.Text = "Frame2"
        '
        'checkBL_Fit
        '
        Me.checkBL_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkBL_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkBL_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkBL_Fit.Location = New System.Drawing.Point(0, 0)
        Me.checkBL_Fit.Name = "checkBL_Fit"
        Me.checkBL_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkBL_Fit.Size = New System.Drawing.Size(97, 19)
        Me.checkBL_Fit.TabIndex = 51
        Me.checkBL_Fit.Text = "b - low K"
        Me.checkBL_Fit.UseVisualStyleBackColor = False
        '
        'txtBL_Initial
        '
        Me.txtBL_Initial.AcceptsReturn = True
        Me.txtBL_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtBL_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBL_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBL_Initial.Location = New System.Drawing.Point(168, 0)
        Me.txtBL_Initial.MaxLength = 0
        Me.txtBL_Initial.Name = "txtBL_Initial"
        Me.txtBL_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBL_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtBL_Initial.TabIndex = 50
        '
        'txtBL_Final
        '
        Me.txtBL_Final.AcceptsReturn = True
        Me.txtBL_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtBL_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBL_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBL_Final.Location = New System.Drawing.Point(240, 0)
        Me.txtBL_Final.MaxLength = 0
        Me.txtBL_Final.Name = "txtBL_Final"
        Me.txtBL_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBL_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtBL_Final.TabIndex = 49
        '
        'cboUnitBL
        '
        Me.cboUnitBL.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitBL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitBL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitBL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitBL.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitBL.Location = New System.Drawing.Point(312, 0)
        Me.cboUnitBL.Name = "cboUnitBL"
        Me.cboUnitBL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitBL.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitBL.TabIndex = 48
        '
        'checkCL_Fit
        '
        Me.checkCL_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkCL_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkCL_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkCL_Fit.Location = New System.Drawing.Point(0, 24)
        Me.checkCL_Fit.Name = "checkCL_Fit"
        Me.checkCL_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkCL_Fit.Size = New System.Drawing.Size(105, 19)
        Me.checkCL_Fit.TabIndex = 47
        Me.checkCL_Fit.Text = "c - low K"
        Me.checkCL_Fit.UseVisualStyleBackColor = False
        '
        'txtCL_Initial
        '
        Me.txtCL_Initial.AcceptsReturn = True
        Me.txtCL_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtCL_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCL_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCL_Initial.Location = New System.Drawing.Point(168, 24)
        Me.txtCL_Initial.MaxLength = 0
        Me.txtCL_Initial.Name = "txtCL_Initial"
        Me.txtCL_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCL_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtCL_Initial.TabIndex = 46
        '
        'txtCL_Final
        '
        Me.txtCL_Final.AcceptsReturn = True
        Me.txtCL_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtCL_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCL_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCL_Final.Location = New System.Drawing.Point(240, 24)
        Me.txtCL_Final.MaxLength = 0
        Me.txtCL_Final.Name = "txtCL_Final"
        Me.txtCL_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCL_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtCL_Final.TabIndex = 45
        '
        'cboUnitCL
        '
        Me.cboUnitCL.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitCL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitCL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitCL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitCL.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitCL.Location = New System.Drawing.Point(312, 24)
        Me.cboUnitCL.Name = "cboUnitCL"
        Me.cboUnitCL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitCL.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitCL.TabIndex = 44
        '
        'cboUnitCH
        '
        Me.cboUnitCH.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitCH.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitCH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitCH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitCH.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitCH.Location = New System.Drawing.Point(312, 28)
        Me.cboUnitCH.Name = "cboUnitCH"
        Me.cboUnitCH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitCH.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitCH.TabIndex = 20
        '
        'txtCH_Final
        '
        Me.txtCH_Final.AcceptsReturn = True
        Me.txtCH_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtCH_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCH_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCH_Final.Location = New System.Drawing.Point(240, 28)
        Me.txtCH_Final.MaxLength = 0
        Me.txtCH_Final.Name = "txtCH_Final"
        Me.txtCH_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCH_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtCH_Final.TabIndex = 19
        '
        'txtCH_Initial
        '
        Me.txtCH_Initial.AcceptsReturn = True
        Me.txtCH_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtCH_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCH_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCH_Initial.Location = New System.Drawing.Point(168, 28)
        Me.txtCH_Initial.MaxLength = 0
        Me.txtCH_Initial.Name = "txtCH_Initial"
        Me.txtCH_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCH_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtCH_Initial.TabIndex = 18
        '
        'checkCH_Fit
        '
        Me.checkCH_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkCH_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkCH_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkCH_Fit.Location = New System.Drawing.Point(0, 28)
        Me.checkCH_Fit.Name = "checkCH_Fit"
        Me.checkCH_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkCH_Fit.Size = New System.Drawing.Size(97, 19)
        Me.checkCH_Fit.TabIndex = 17
        Me.checkCH_Fit.Text = "c - high K"
        Me.checkCH_Fit.UseVisualStyleBackColor = False
        '
        'cboUnitBH
        '
        Me.cboUnitBH.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitBH.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitBH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitBH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitBH.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitBH.Location = New System.Drawing.Point(312, 4)
        Me.cboUnitBH.Name = "cboUnitBH"
        Me.cboUnitBH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitBH.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitBH.TabIndex = 16
        '
        'txtBH_Final
        '
        Me.txtBH_Final.AcceptsReturn = True
        Me.txtBH_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtBH_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBH_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBH_Final.Location = New System.Drawing.Point(240, 4)
        Me.txtBH_Final.MaxLength = 0
        Me.txtBH_Final.Name = "txtBH_Final"
        Me.txtBH_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBH_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtBH_Final.TabIndex = 15
        '
        'txtBH_Initial
        '
        Me.txtBH_Initial.AcceptsReturn = True
        Me.txtBH_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtBH_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBH_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBH_Initial.Location = New System.Drawing.Point(168, 4)
        Me.txtBH_Initial.MaxLength = 0
        Me.txtBH_Initial.Name = "txtBH_Initial"
        Me.txtBH_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBH_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtBH_Initial.TabIndex = 14
        '
        'checkBH_Fit
        '
        Me.checkBH_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkBH_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkBH_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkBH_Fit.Location = New System.Drawing.Point(0, 4)
        Me.checkBH_Fit.Name = "checkBH_Fit"
        Me.checkBH_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkBH_Fit.Size = New System.Drawing.Size(113, 19)
        Me.checkBH_Fit.TabIndex = 13
        Me.checkBH_Fit.Text = " b - high K"
        Me.checkBH_Fit.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(8, 41)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(75, 21)
        Me.cmdStop.TabIndex = 8
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'cboUnitKH
        '
        Me.cboUnitKH.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitKH.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitKH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitKH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitKH.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitKH.Location = New System.Drawing.Point(320, 108)
        Me.cboUnitKH.Name = "cboUnitKH"
        Me.cboUnitKH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitKH.Size = New System.Drawing.Size(89, 21)
        Me.cboUnitKH.TabIndex = 7
        '
        'txtKH_Final
        '
        Me.txtKH_Final.AcceptsReturn = True
        Me.txtKH_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtKH_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKH_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKH_Final.Location = New System.Drawing.Point(248, 108)
        Me.txtKH_Final.MaxLength = 0
        Me.txtKH_Final.Name = "txtKH_Final"
        Me.txtKH_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKH_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtKH_Final.TabIndex = 6
        '
        'txtKH_Initial
        '
        Me.txtKH_Initial.AcceptsReturn = True
        Me.txtKH_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtKH_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKH_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKH_Initial.Location = New System.Drawing.Point(176, 108)
        Me.txtKH_Initial.MaxLength = 0
        Me.txtKH_Initial.Name = "txtKH_Initial"
        Me.txtKH_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKH_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtKH_Initial.TabIndex = 5
        '
        'checkKH_Fit
        '
        Me.checkKH_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkKH_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkKH_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkKH_Fit.Location = New System.Drawing.Point(8, 108)
        Me.checkKH_Fit.Name = "checkKH_Fit"
        Me.checkKH_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkKH_Fit.Size = New System.Drawing.Size(169, 19)
        Me.checkKH_Fit.TabIndex = 4
        Me.checkKH_Fit.Text = "High permeability"
        Me.checkKH_Fit.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(89, 42)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(57, 21)
        Me.cmdAccept.TabIndex = 3
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'checkConvergence
        '
        Me.checkConvergence.BackColor = System.Drawing.SystemColors.Control
        Me.checkConvergence.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkConvergence.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkConvergence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkConvergence.Location = New System.Drawing.Point(233, 43)
        Me.checkConvergence.Name = "checkConvergence"
        Me.checkConvergence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkConvergence.Size = New System.Drawing.Size(94, 25)
        Me.checkConvergence.TabIndex = 2
        Me.checkConvergence.Text = "convergence"
        Me.checkConvergence.UseVisualStyleBackColor = False
        '
        'txtError
        '
        Me.txtError.AcceptsReturn = True
        Me.txtError.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtError.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtError.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtError.Location = New System.Drawing.Point(233, 15)
        Me.txtError.MaxLength = 0
        Me.txtError.Name = "txtError"
        Me.txtError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtError.Size = New System.Drawing.Size(65, 20)
        Me.txtError.TabIndex = 1
        '
        'LabelTimeSimu
        '
        Me.LabelTimeSimu.BackColor = System.Drawing.SystemColors.Control
        Me.LabelTimeSimu.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTimeSimu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTimeSimu.Location = New System.Drawing.Point(328, 18)
        Me.LabelTimeSimu.Name = "LabelTimeSimu"
        Me.LabelTimeSimu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTimeSimu.Size = New System.Drawing.Size(37, 17)
        Me.LabelTimeSimu.TabIndex = 109
        Me.LabelTimeSimu.Text = "time"
        '
        'Labelfit
        '
        Me.Labelfit.BackColor = System.Drawing.SystemColors.Control
        Me.Labelfit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelfit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelfit.Location = New System.Drawing.Point(12, 68)
        Me.Labelfit.Name = "Labelfit"
        Me.Labelfit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelfit.Size = New System.Drawing.Size(33, 17)
        Me.Labelfit.TabIndex = 11
        Me.Labelfit.Text = "fit     "
        '
        'LabelInitialFinalUnit
        '
        Me.LabelInitialFinalUnit.BackColor = System.Drawing.SystemColors.Control
        Me.LabelInitialFinalUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelInitialFinalUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelInitialFinalUnit.Location = New System.Drawing.Point(212, 68)
        Me.LabelInitialFinalUnit.Name = "LabelInitialFinalUnit"
        Me.LabelInitialFinalUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelInitialFinalUnit.Size = New System.Drawing.Size(169, 17)
        Me.LabelInitialFinalUnit.TabIndex = 10
        Me.LabelInitialFinalUnit.Text = "initial               final                unit"
        '
        'LabelErrSI
        '
        Me.LabelErrSI.BackColor = System.Drawing.SystemColors.Control
        Me.LabelErrSI.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelErrSI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelErrSI.Location = New System.Drawing.Point(178, 16)
        Me.LabelErrSI.Name = "LabelErrSI"
        Me.LabelErrSI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelErrSI.Size = New System.Drawing.Size(44, 19)
        Me.LabelErrSI.TabIndex = 9
        Me.LabelErrSI.Text = "error SI"
        '
        'FrameHome
        '
        Me.FrameHome.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameHome.Controls.Add(Me.cmdKlinkenCorr)
        Me.FrameHome.Controls.Add(Me.cmdpressure_Edit)
        Me.FrameHome.Controls.Add(Me.cmdPDOS_Fluid)
        Me.FrameHome.Controls.Add(Me.cmdData_Acquisition)
        Me.FrameHome.Controls.Add(Me.cmdReport)
        Me.FrameHome.Controls.Add(Me.cmdInfos)
        Me.FrameHome.Controls.Add(Me.cmdEdit_RawData)
        Me.FrameHome.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameHome.ForeColor = System.Drawing.Color.White
        Me.FrameHome.Location = New System.Drawing.Point(8, 72)
        Me.FrameHome.Name = "FrameHome"
        Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHome.Size = New System.Drawing.Size(105, 221)
        Me.FrameHome.TabIndex = 52
        '
        'cmdKlinkenCorr
        '
        Me.cmdKlinkenCorr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKlinkenCorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKlinkenCorr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKlinkenCorr.Location = New System.Drawing.Point(8, 184)
        Me.cmdKlinkenCorr.Name = "cmdKlinkenCorr"
        Me.cmdKlinkenCorr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKlinkenCorr.Size = New System.Drawing.Size(89, 34)
        Me.cmdKlinkenCorr.TabIndex = 110
        Me.cmdKlinkenCorr.Text = "Klinkenberg correlations"
        Me.cmdKlinkenCorr.UseVisualStyleBackColor = False
        '
        'cmdpressure_Edit
        '
        Me.cmdpressure_Edit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdpressure_Edit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdpressure_Edit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdpressure_Edit.Location = New System.Drawing.Point(8, 135)
        Me.cmdpressure_Edit.Name = "cmdpressure_Edit"
        Me.cmdpressure_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdpressure_Edit.Size = New System.Drawing.Size(90, 20)
        Me.cmdpressure_Edit.TabIndex = 64
        Me.cmdpressure_Edit.Text = "edit pressure"
        Me.cmdpressure_Edit.UseVisualStyleBackColor = False
        '
        'cmdPDOS_Fluid
        '
        Me.cmdPDOS_Fluid.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPDOS_Fluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPDOS_Fluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPDOS_Fluid.Location = New System.Drawing.Point(8, 24)
        Me.cmdPDOS_Fluid.Name = "cmdPDOS_Fluid"
        Me.cmdPDOS_Fluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPDOS_Fluid.Size = New System.Drawing.Size(90, 20)
        Me.cmdPDOS_Fluid.TabIndex = 57
        Me.cmdPDOS_Fluid.Text = "fluid"
        Me.cmdPDOS_Fluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPDOS_Fluid.UseVisualStyleBackColor = False
        '
        'cmdData_Acquisition
        '
        Me.cmdData_Acquisition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdData_Acquisition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdData_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdData_Acquisition.Location = New System.Drawing.Point(8, 110)
        Me.cmdData_Acquisition.Name = "cmdData_Acquisition"
        Me.cmdData_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdData_Acquisition.Size = New System.Drawing.Size(90, 20)
        Me.cmdData_Acquisition.TabIndex = 56
        Me.cmdData_Acquisition.Text = "data acquisition"
        Me.cmdData_Acquisition.UseVisualStyleBackColor = False
        '
        'cmdReport
        '
        Me.cmdReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReport.Location = New System.Drawing.Point(8, 160)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReport.Size = New System.Drawing.Size(90, 20)
        Me.cmdReport.TabIndex = 55
        Me.cmdReport.Text = "print report"
        Me.cmdReport.UseVisualStyleBackColor = False
        '
        'cmdInfos
        '
        Me.cmdInfos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInfos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfos.Location = New System.Drawing.Point(8, 0)
        Me.cmdInfos.Name = "cmdInfos"
        Me.cmdInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfos.Size = New System.Drawing.Size(90, 20)
        Me.cmdInfos.TabIndex = 54
        Me.cmdInfos.Text = "information"
        Me.cmdInfos.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdInfos.UseVisualStyleBackColor = False
        '
        'cmdEdit_RawData
        '
        Me.cmdEdit_RawData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit_RawData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit_RawData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit_RawData.Location = New System.Drawing.Point(8, 72)
        Me.cmdEdit_RawData.Name = "cmdEdit_RawData"
        Me.cmdEdit_RawData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit_RawData.Size = New System.Drawing.Size(89, 34)
        Me.cmdEdit_RawData.TabIndex = 53
        Me.cmdEdit_RawData.Text = "load/edit pressure data"
        Me.cmdEdit_RawData.UseVisualStyleBackColor = False
        '
        'lblDisplay_Memory
        '
        Me.lblDisplay_Memory.BackColor = System.Drawing.Color.Red
        Me.lblDisplay_Memory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplay_Memory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplay_Memory.Location = New System.Drawing.Point(16, 292)
        Me.lblDisplay_Memory.Name = "lblDisplay_Memory"
        Me.lblDisplay_Memory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisplay_Memory.Size = New System.Drawing.Size(89, 17)
        Me.lblDisplay_Memory.TabIndex = 69
        Me.lblDisplay_Memory.Text = "display full"
        Me.lblDisplay_Memory.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblDisplay_Memory.Visible = False
        '
        'LblTotalPorosity
        '
        Me.LblTotalPorosity.BackColor = System.Drawing.Color.Transparent
        Me.LblTotalPorosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTotalPorosity.Enabled = False
        Me.LblTotalPorosity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTotalPorosity.Location = New System.Drawing.Point(488, 547)
        Me.LblTotalPorosity.Name = "LblTotalPorosity"
        Me.LblTotalPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTotalPorosity.Size = New System.Drawing.Size(89, 17)
        Me.LblTotalPorosity.TabIndex = 117
        Me.LblTotalPorosity.Text = "total porosity"
        Me.LblTotalPorosity.Visible = False
        '
        'lblOvervoltage
        '
        Me.lblOvervoltage.BackColor = System.Drawing.Color.Red
        Me.lblOvervoltage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOvervoltage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOvervoltage.Location = New System.Drawing.Point(16, 292)
        Me.lblOvervoltage.Name = "lblOvervoltage"
        Me.lblOvervoltage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOvervoltage.Size = New System.Drawing.Size(89, 17)
        Me.lblOvervoltage.TabIndex = 68
        Me.lblOvervoltage.Text = "overvoltage"
        Me.lblOvervoltage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblOvervoltage.Visible = False
        '
        'LabelLengthRectangular
        '
        Me.LabelLengthRectangular.BackColor = System.Drawing.SystemColors.Control
        Me.LabelLengthRectangular.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLengthRectangular.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLengthRectangular.Location = New System.Drawing.Point(520, 16)
        Me.LabelLengthRectangular.Name = "LabelLengthRectangular"
        Me.LabelLengthRectangular.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLengthRectangular.Size = New System.Drawing.Size(137, 25)
        Me.LabelLengthRectangular.TabIndex = 104
        Me.LabelLengthRectangular.Text = "FrameLengthRectangular"
        '
        'LabelSpherical
        '
        Me.LabelSpherical.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSpherical.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSpherical.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSpherical.Location = New System.Drawing.Point(552, 136)
        Me.LabelSpherical.Name = "LabelSpherical"
        Me.LabelSpherical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSpherical.Size = New System.Drawing.Size(89, 17)
        Me.LabelSpherical.TabIndex = 103
        Me.LabelSpherical.Text = "frameSpherical"
        '
        'LabelOther
        '
        Me.LabelOther.BackColor = System.Drawing.SystemColors.Control
        Me.LabelOther.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOther.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelOther.Location = New System.Drawing.Point(536, 251)
        Me.LabelOther.Name = "LabelOther"
        Me.LabelOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOther.Size = New System.Drawing.Size(113, 17)
        Me.LabelOther.TabIndex = 102
        Me.LabelOther.Text = "frameOther"
        '
        'LblPressSat
        '
        Me.LblPressSat.BackColor = System.Drawing.Color.Transparent
        Me.LblPressSat.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPressSat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPressSat.ForeColor = System.Drawing.Color.White
        Me.LblPressSat.Location = New System.Drawing.Point(128, 251)
        Me.LblPressSat.Name = "LblPressSat"
        Me.LblPressSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPressSat.Size = New System.Drawing.Size(129, 33)
        Me.LblPressSat.TabIndex = 29
        Me.LblPressSat.Text = "Pressure before pulse (relative)"
        '
        'lblRecord_Memory
        '
        Me.lblRecord_Memory.BackColor = System.Drawing.Color.Red
        Me.lblRecord_Memory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecord_Memory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecord_Memory.Location = New System.Drawing.Point(16, 296)
        Me.lblRecord_Memory.Name = "lblRecord_Memory"
        Me.lblRecord_Memory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecord_Memory.Size = New System.Drawing.Size(89, 13)
        Me.lblRecord_Memory.TabIndex = 70
        Me.lblRecord_Memory.Text = "record  full"
        Me.lblRecord_Memory.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblRecord_Memory.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(544, 380)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = "frameGranular"
        '
        'FrameGranular
        '
        Me.FrameGranular.BackColor = System.Drawing.SystemColors.Control
        Me.FrameGranular.Controls.Add(Me.Label4)
        Me.FrameGranular.Controls.Add(Me.Label3)
        Me.FrameGranular.Controls.Add(Me.cboUnitGranular_MeanDiameter)
        Me.FrameGranular.Controls.Add(Me.txtGranular_MeanDiameter)
        Me.FrameGranular.Controls.Add(Me.cboUnitGranular_GrainDensity)
        Me.FrameGranular.Controls.Add(Me.txtGranular_GrainDensity)
        Me.FrameGranular.Controls.Add(Me.cboUnitGranular_Mass)
        Me.FrameGranular.Controls.Add(Me.txtGranular_Mass)
        Me.FrameGranular.Controls.Add(Me.Label2)
        Me.FrameGranular.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameGranular.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameGranular.Location = New System.Drawing.Point(464, 420)
        Me.FrameGranular.Name = "FrameGranular"
        Me.FrameGranular.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGranular.Size = New System.Drawing.Size(281, 81)
        Me.FrameGranular.TabIndex = 119
        Me.FrameGranular.Text = "other"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(113, 17)
        Me.Label4.TabIndex = 96
        Me.Label4.Text = "mean diameter"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(113, 17)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "grain density"
        '
        'cboUnitGranular_MeanDiameter
        '
        Me.cboUnitGranular_MeanDiameter.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitGranular_MeanDiameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitGranular_MeanDiameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitGranular_MeanDiameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitGranular_MeanDiameter.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitGranular_MeanDiameter.Location = New System.Drawing.Point(208, 56)
        Me.cboUnitGranular_MeanDiameter.Name = "cboUnitGranular_MeanDiameter"
        Me.cboUnitGranular_MeanDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitGranular_MeanDiameter.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitGranular_MeanDiameter.TabIndex = 94
        '
        'txtGranular_MeanDiameter
        '
        Me.txtGranular_MeanDiameter.AcceptsReturn = True
        Me.txtGranular_MeanDiameter.BackColor = System.Drawing.Color.White
        Me.txtGranular_MeanDiameter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGranular_MeanDiameter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGranular_MeanDiameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGranular_MeanDiameter.Location = New System.Drawing.Point(136, 56)
        Me.txtGranular_MeanDiameter.MaxLength = 0
        Me.txtGranular_MeanDiameter.Name = "txtGranular_MeanDiameter"
        Me.txtGranular_MeanDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGranular_MeanDiameter.Size = New System.Drawing.Size(65, 22)
        Me.txtGranular_MeanDiameter.TabIndex = 93
        Me.txtGranular_MeanDiameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnitGranular_GrainDensity
        '
        Me.cboUnitGranular_GrainDensity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitGranular_GrainDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitGranular_GrainDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitGranular_GrainDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitGranular_GrainDensity.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitGranular_GrainDensity.Location = New System.Drawing.Point(208, 32)
        Me.cboUnitGranular_GrainDensity.Name = "cboUnitGranular_GrainDensity"
        Me.cboUnitGranular_GrainDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitGranular_GrainDensity.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitGranular_GrainDensity.TabIndex = 92
        '
        'txtGranular_GrainDensity
        '
        Me.txtGranular_GrainDensity.AcceptsReturn = True
        Me.txtGranular_GrainDensity.BackColor = System.Drawing.SystemColors.Window
        Me.txtGranular_GrainDensity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGranular_GrainDensity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGranular_GrainDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGranular_GrainDensity.Location = New System.Drawing.Point(136, 32)
        Me.txtGranular_GrainDensity.MaxLength = 0
        Me.txtGranular_GrainDensity.Name = "txtGranular_GrainDensity"
        Me.txtGranular_GrainDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGranular_GrainDensity.Size = New System.Drawing.Size(65, 22)
        Me.txtGranular_GrainDensity.TabIndex = 91
        Me.txtGranular_GrainDensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnitGranular_Mass
        '
        Me.cboUnitGranular_Mass.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitGranular_Mass.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitGranular_Mass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitGranular_Mass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitGranular_Mass.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitGranular_Mass.Location = New System.Drawing.Point(208, 8)
        Me.cboUnitGranular_Mass.Name = "cboUnitGranular_Mass"
        Me.cboUnitGranular_Mass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitGranular_Mass.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitGranular_Mass.TabIndex = 89
        '
        'txtGranular_Mass
        '
        Me.txtGranular_Mass.AcceptsReturn = True
        Me.txtGranular_Mass.BackColor = System.Drawing.SystemColors.Window
        Me.txtGranular_Mass.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGranular_Mass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGranular_Mass.Location = New System.Drawing.Point(136, 8)
        Me.txtGranular_Mass.MaxLength = 0
        Me.txtGranular_Mass.Name = "txtGranular_Mass"
        Me.txtGranular_Mass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGranular_Mass.Size = New System.Drawing.Size(65, 20)
        Me.txtGranular_Mass.TabIndex = 88
        Me.txtGranular_Mass.Text = "Text1"
        Me.txtGranular_Mass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 17)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "mass"
        '
        'frmPDOS_Home
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1108, 630)
        Me.ControlBox = False
        Me.Controls.Add(Me.FrameGranular)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboUnitPorosity)
        Me.Controls.Add(Me.txtSamplePorosity)
        Me.Controls.Add(Me.FrameLengthRectangular)
        Me.Controls.Add(Me.frameOther)
        Me.Controls.Add(Me.FrameSpherical)
        Me.Controls.Add(Me.CheckCalibration)
        Me.Controls.Add(Me.OptionPositive)
        Me.Controls.Add(Me.OptionNegative)
        Me.Controls.Add(Me.cmdExperiment_Data)
        Me.Controls.Add(Me.frameSample)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.PictureLogo_Licenced_Client)
        Me.Controls.Add(Me.txtPressureSat)
        Me.Controls.Add(Me.cboUnitPressureSat)
        Me.Controls.Add(Me.cboMilieu_Model)
        Me.Controls.Add(Me.FrameSimulation)
        Me.Controls.Add(Me.FrameHome)
        Me.Controls.Add(Me.lblDisplay_Memory)
        Me.Controls.Add(Me.LblTotalPorosity)
        Me.Controls.Add(Me.lblOvervoltage)
        Me.Controls.Add(Me.LabelLengthRectangular)
        Me.Controls.Add(Me.LabelSpherical)
        Me.Controls.Add(Me.LabelOther)
        Me.Controls.Add(Me.LblPressSat)
        Me.Controls.Add(Me.lblRecord_Memory)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPDOS_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "72"
        Me.Text = "PDOS Main Window"
        Me.FrameLengthRectangular.ResumeLayout(False)
        Me.FrameLengthRectangular.PerformLayout()
        Me.frameOther.ResumeLayout(False)
        Me.frameOther.PerformLayout()
        Me.FrameSpherical.ResumeLayout(False)
        Me.FrameSpherical.PerformLayout()
        Me.frameSample.ResumeLayout(False)
        Me.frameSample.PerformLayout()
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameSimulation.ResumeLayout(False)
        Me.FrameSimulation.PerformLayout()
        Me.FrameDoubleMilieu.ResumeLayout(False)
        Me.FrameDoubleMilieu.PerformLayout()
        Me.FrameKlinkenberg.ResumeLayout(False)
        Me.FrameKlinkenberg.PerformLayout()
        Me.Frameklinkenberg_Low.ResumeLayout(False)
        Me.Frameklinkenberg_Low.PerformLayout()
        Me.FrameHome.ResumeLayout(False)
        Me.FrameGranular.ResumeLayout(False)
        Me.FrameGranular.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
