Partial Class frmDarcyCap_Home
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.frameData = New System.Windows.Forms.GroupBox
		Me.cmdPressure_Offset = New System.Windows.Forms.Button
		Me.cmdData_Acquisition = New System.Windows.Forms.Button
		Me.cmdFluid = New System.Windows.Forms.Button
		Me.cmdInfos = New System.Windows.Forms.Button
		Me.cmdSample = New System.Windows.Forms.Button
		Me.cmdDataPoints = New System.Windows.Forms.Button
		Me.cmdExperiment = New System.Windows.Forms.Button
		Me.PictureLogo_Licenced_Client = New System.Windows.Forms.PictureBox
		Me.FrameSample = New System.Windows.Forms.GroupBox
		Me.ComboBoxWetMass = New System.Windows.Forms.ComboBox
		Me.TextBoxWetMass = New System.Windows.Forms.TextBox
		Me.LabelWetMass = New System.Windows.Forms.Label
		Me.ComboBoxDryMass = New System.Windows.Forms.ComboBox
		Me.TextBoxDryMass = New System.Windows.Forms.TextBox
		Me.LabelDryMass = New System.Windows.Forms.Label
		Me.cboUnitPermeability = New System.Windows.Forms.ComboBox
		Me.txtSamplePermeability = New System.Windows.Forms.TextBox
		Me._lblPerm_0 = New System.Windows.Forms.Label
		Me.OptionPoreVolume = New System.Windows.Forms.RadioButton
		Me.cboUnitPoreVolume = New System.Windows.Forms.ComboBox
		Me.txtSamplePoreVolume = New System.Windows.Forms.TextBox
		Me.optionSection = New System.Windows.Forms.RadioButton
		Me.cboUnitSection = New System.Windows.Forms.ComboBox
		Me.txtSampleSection = New System.Windows.Forms.TextBox
		Me.OptionDiameter = New System.Windows.Forms.RadioButton
		Me.cboUnitPorosity = New System.Windows.Forms.ComboBox
		Me.cboUnitLength = New System.Windows.Forms.ComboBox
		Me.cboUnitDiameter = New System.Windows.Forms.ComboBox
		Me.txtSampleLength = New System.Windows.Forms.TextBox
		Me.txtSampleDiameter = New System.Windows.Forms.TextBox
		Me.txtSamplePorosity = New System.Windows.Forms.TextBox
		Me.txtSample_Name = New System.Windows.Forms.TextBox
		Me.lblLength = New System.Windows.Forms.Label
		Me.lblPorosity = New System.Windows.Forms.Label
		Me._cmdAffichage_Open_2 = New System.Windows.Forms.Button
		Me._cmdAffichage_Open_1 = New System.Windows.Forms.Button
		Me._cmdAffichage_Open_0 = New System.Windows.Forms.Button
		Me.FrameReports = New System.Windows.Forms.GroupBox
		Me.cmdReport = New System.Windows.Forms.Button
		Me.frameDisplacedFluid = New System.Windows.Forms.GroupBox
		Me.cboC_initial_Salinity_U = New System.Windows.Forms.ComboBox
		Me.txtC_initial_Salinity = New System.Windows.Forms.TextBox
		Me.lbl_Brine_Salinity = New System.Windows.Forms.Label
		Me.cmdRefFluidProperties = New System.Windows.Forms.Button
		Me.cboDisplacedFluid = New System.Windows.Forms.ComboBox
		Me.cboUnitRefFluidViscosity = New System.Windows.Forms.ComboBox
		Me.cboUnitRefFluidDensity = New System.Windows.Forms.ComboBox
		Me.txtRefFluidViscosity = New System.Windows.Forms.TextBox
		Me.txtRefFluidDensity = New System.Windows.Forms.TextBox
		Me._lblRef_0 = New System.Windows.Forms.Label
		Me._lblRef_1 = New System.Windows.Forms.Label
		Me.frameInjectedFluid = New System.Windows.Forms.GroupBox
		Me.cmdNonRefFluidProperties = New System.Windows.Forms.Button
		Me.cboUnitNonRefFluidDensity = New System.Windows.Forms.ComboBox
		Me.cboUnitNonRefFluidViscosity = New System.Windows.Forms.ComboBox
		Me.cboInjectedFluid = New System.Windows.Forms.ComboBox
		Me.txtNonRefFluidViscosity = New System.Windows.Forms.TextBox
		Me.txtNonRefFluidDensity = New System.Windows.Forms.TextBox
		Me._lblNonRef_0 = New System.Windows.Forms.Label
		Me._lblNonRef_1 = New System.Windows.Forms.Label
		Me.FrameExperiment = New System.Windows.Forms.GroupBox
		Me.GroupBoxGeometry = New System.Windows.Forms.GroupBox
		Me.TextBoxOutletFluidHeight = New System.Windows.Forms.TextBox
		Me.cboFluidHeight_Length = New System.Windows.Forms.ComboBox
		Me.TextBoxInletFluidHeight = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.GroupBoxPorousPlates = New System.Windows.Forms.GroupBox
		Me.cboPorousPlate_Type = New System.Windows.Forms.ComboBox
		Me._txtPorousPlate_L_1 = New System.Windows.Forms.TextBox
		Me._txtPorousPlate_Perm_1 = New System.Windows.Forms.TextBox
		Me.cboPorousPlate_Perm = New System.Windows.Forms.ComboBox
		Me.cboPorousPlate_Length = New System.Windows.Forms.ComboBox
		Me._txtPorousPlate_L_0 = New System.Windows.Forms.TextBox
		Me._txtPorousPlate_Perm_0 = New System.Windows.Forms.TextBox
		Me._LblPorousPlate_3 = New System.Windows.Forms.Label
		Me._lblPlate_1 = New System.Windows.Forms.Label
		Me._lblPlate_0 = New System.Windows.Forms.Label
		Me._LblPorousPlate_1 = New System.Windows.Forms.Label
		Me._LblPorousPlate_0 = New System.Windows.Forms.Label
		Me.ButtonValidateForm = New System.Windows.Forms.Button
		Me.frameData.SuspendLayout()
		CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FrameSample.SuspendLayout()
		Me.FrameReports.SuspendLayout()
		Me.frameDisplacedFluid.SuspendLayout()
		Me.frameInjectedFluid.SuspendLayout()
		Me.FrameExperiment.SuspendLayout()
		Me.GroupBoxGeometry.SuspendLayout()
		Me.GroupBoxPorousPlates.SuspendLayout()
		Me.SuspendLayout()
		'
		'frameData
		'
		Me.frameData.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.frameData.Controls.Add(Me.cmdPressure_Offset)
		Me.frameData.Controls.Add(Me.cmdData_Acquisition)
		Me.frameData.Controls.Add(Me.cmdFluid)
		Me.frameData.Controls.Add(Me.cmdInfos)
		Me.frameData.Controls.Add(Me.cmdSample)
		Me.frameData.Controls.Add(Me.cmdDataPoints)
		Me.frameData.Controls.Add(Me.cmdExperiment)
		Me.frameData.ForeColor = System.Drawing.Color.Black
		Me.frameData.Location = New System.Drawing.Point(12, 79)
		Me.frameData.Name = "frameData"
		Me.frameData.Padding = New System.Windows.Forms.Padding(0)
		Me.frameData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameData.Size = New System.Drawing.Size(133, 262)
		Me.frameData.TabIndex = 6
		Me.frameData.TabStop = False
		Me.frameData.Text = "Data"
		'
		'cmdPressure_Offset
		'
		Me.cmdPressure_Offset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPressure_Offset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPressure_Offset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPressure_Offset.Location = New System.Drawing.Point(19, 230)
		Me.cmdPressure_Offset.Name = "cmdPressure_Offset"
		Me.cmdPressure_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPressure_Offset.Size = New System.Drawing.Size(97, 25)
		Me.cmdPressure_Offset.TabIndex = 6
		Me.cmdPressure_Offset.Tag = "DarcyPressCtrl"
		Me.cmdPressure_Offset.Text = "data editing"
		Me.cmdPressure_Offset.UseVisualStyleBackColor = False
		'
		'cmdData_Acquisition
		'
		Me.cmdData_Acquisition.BackColor = System.Drawing.SystemColors.Control
		Me.cmdData_Acquisition.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdData_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdData_Acquisition.Location = New System.Drawing.Point(19, 188)
		Me.cmdData_Acquisition.Name = "cmdData_Acquisition"
		Me.cmdData_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdData_Acquisition.Size = New System.Drawing.Size(97, 25)
		Me.cmdData_Acquisition.TabIndex = 5
		Me.cmdData_Acquisition.Tag = "DarcyPressCtrl"
		Me.cmdData_Acquisition.Text = "data acquisition"
		Me.cmdData_Acquisition.UseVisualStyleBackColor = False
		'
		'cmdFluid
		'
		Me.cmdFluid.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFluid.Location = New System.Drawing.Point(19, 82)
		Me.cmdFluid.Name = "cmdFluid"
		Me.cmdFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFluid.Size = New System.Drawing.Size(97, 25)
		Me.cmdFluid.TabIndex = 2
		Me.cmdFluid.Text = "fluids"
		Me.cmdFluid.UseVisualStyleBackColor = False
		'
		'cmdInfos
		'
		Me.cmdInfos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdInfos.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdInfos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdInfos.Location = New System.Drawing.Point(19, 20)
		Me.cmdInfos.Name = "cmdInfos"
		Me.cmdInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdInfos.Size = New System.Drawing.Size(97, 25)
		Me.cmdInfos.TabIndex = 0
		Me.cmdInfos.Text = "information"
		Me.cmdInfos.UseVisualStyleBackColor = False
		'
		'cmdSample
		'
		Me.cmdSample.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSample.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSample.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSample.Location = New System.Drawing.Point(19, 51)
		Me.cmdSample.Name = "cmdSample"
		Me.cmdSample.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSample.Size = New System.Drawing.Size(97, 25)
		Me.cmdSample.TabIndex = 1
		Me.cmdSample.Text = "sample"
		Me.cmdSample.UseVisualStyleBackColor = False
		'
		'cmdDataPoints
		'
		Me.cmdDataPoints.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDataPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDataPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDataPoints.Location = New System.Drawing.Point(19, 158)
		Me.cmdDataPoints.Name = "cmdDataPoints"
		Me.cmdDataPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDataPoints.Size = New System.Drawing.Size(97, 25)
		Me.cmdDataPoints.TabIndex = 3
		Me.cmdDataPoints.Text = "load data points"
		Me.cmdDataPoints.UseVisualStyleBackColor = False
		'
		'cmdExperiment
		'
		Me.cmdExperiment.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExperiment.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExperiment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExperiment.Location = New System.Drawing.Point(19, 112)
		Me.cmdExperiment.Name = "cmdExperiment"
		Me.cmdExperiment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExperiment.Size = New System.Drawing.Size(97, 25)
		Me.cmdExperiment.TabIndex = 4
		Me.cmdExperiment.Tag = "DarcyPressCtrl"
		Me.cmdExperiment.Text = "experiment"
		Me.cmdExperiment.UseVisualStyleBackColor = False
		'
		'PictureLogo_Licenced_Client
		'
		Me.PictureLogo_Licenced_Client.BackColor = System.Drawing.SystemColors.Window
		Me.PictureLogo_Licenced_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureLogo_Licenced_Client.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureLogo_Licenced_Client.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PictureLogo_Licenced_Client.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PictureLogo_Licenced_Client.Location = New System.Drawing.Point(23, 12)
		Me.PictureLogo_Licenced_Client.Name = "PictureLogo_Licenced_Client"
		Me.PictureLogo_Licenced_Client.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureLogo_Licenced_Client.Size = New System.Drawing.Size(105, 57)
		Me.PictureLogo_Licenced_Client.TabIndex = 7
		Me.PictureLogo_Licenced_Client.TabStop = False
		'
		'FrameSample
		'
		Me.FrameSample.BackColor = System.Drawing.SystemColors.Control
		Me.FrameSample.Controls.Add(Me.ComboBoxWetMass)
		Me.FrameSample.Controls.Add(Me.TextBoxWetMass)
		Me.FrameSample.Controls.Add(Me.LabelWetMass)
		Me.FrameSample.Controls.Add(Me.ComboBoxDryMass)
		Me.FrameSample.Controls.Add(Me.TextBoxDryMass)
		Me.FrameSample.Controls.Add(Me.LabelDryMass)
		Me.FrameSample.Controls.Add(Me.cboUnitPermeability)
		Me.FrameSample.Controls.Add(Me.txtSamplePermeability)
		Me.FrameSample.Controls.Add(Me._lblPerm_0)
		Me.FrameSample.Controls.Add(Me.OptionPoreVolume)
		Me.FrameSample.Controls.Add(Me.cboUnitPoreVolume)
		Me.FrameSample.Controls.Add(Me.txtSamplePoreVolume)
		Me.FrameSample.Controls.Add(Me.optionSection)
		Me.FrameSample.Controls.Add(Me.cboUnitSection)
		Me.FrameSample.Controls.Add(Me.txtSampleSection)
		Me.FrameSample.Controls.Add(Me.OptionDiameter)
		Me.FrameSample.Controls.Add(Me.cboUnitPorosity)
		Me.FrameSample.Controls.Add(Me.cboUnitLength)
		Me.FrameSample.Controls.Add(Me.cboUnitDiameter)
		Me.FrameSample.Controls.Add(Me.txtSampleLength)
		Me.FrameSample.Controls.Add(Me.txtSampleDiameter)
		Me.FrameSample.Controls.Add(Me.txtSamplePorosity)
		Me.FrameSample.Controls.Add(Me.txtSample_Name)
		Me.FrameSample.Controls.Add(Me.lblLength)
		Me.FrameSample.Controls.Add(Me.lblPorosity)
		Me.FrameSample.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameSample.Location = New System.Drawing.Point(159, 79)
		Me.FrameSample.Name = "FrameSample"
		Me.FrameSample.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameSample.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameSample.Size = New System.Drawing.Size(297, 262)
		Me.FrameSample.TabIndex = 8
		Me.FrameSample.TabStop = False
		Me.FrameSample.Tag = "DarcypressPanel"
		Me.FrameSample.Text = "sample"
		'
		'ComboBoxWetMass
		'
		Me.ComboBoxWetMass.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBoxWetMass.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBoxWetMass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxWetMass.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBoxWetMass.Items.AddRange(New Object() {"g", "kg"})
		Me.ComboBoxWetMass.Location = New System.Drawing.Point(203, 223)
		Me.ComboBoxWetMass.Name = "ComboBoxWetMass"
		Me.ComboBoxWetMass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBoxWetMass.Size = New System.Drawing.Size(66, 21)
		Me.ComboBoxWetMass.TabIndex = 31
		'
		'TextBoxWetMass
		'
		Me.TextBoxWetMass.AcceptsReturn = True
		Me.TextBoxWetMass.BackColor = System.Drawing.SystemColors.Window
		Me.TextBoxWetMass.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBoxWetMass.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBoxWetMass.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBoxWetMass.Location = New System.Drawing.Point(131, 223)
		Me.TextBoxWetMass.MaxLength = 0
		Me.TextBoxWetMass.Name = "TextBoxWetMass"
		Me.TextBoxWetMass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBoxWetMass.Size = New System.Drawing.Size(65, 22)
		Me.TextBoxWetMass.TabIndex = 30
		Me.TextBoxWetMass.Text = "0"
		'
		'LabelWetMass
		'
		Me.LabelWetMass.AutoSize = True
		Me.LabelWetMass.BackColor = System.Drawing.Color.Transparent
		Me.LabelWetMass.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelWetMass.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelWetMass.Location = New System.Drawing.Point(49, 223)
		Me.LabelWetMass.Name = "LabelWetMass"
		Me.LabelWetMass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelWetMass.Size = New System.Drawing.Size(51, 13)
		Me.LabelWetMass.TabIndex = 29
		Me.LabelWetMass.Text = "wet mass"
		'
		'ComboBoxDryMass
		'
		Me.ComboBoxDryMass.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBoxDryMass.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBoxDryMass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBoxDryMass.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBoxDryMass.Items.AddRange(New Object() {"g", "kg"})
		Me.ComboBoxDryMass.Location = New System.Drawing.Point(203, 196)
		Me.ComboBoxDryMass.Name = "ComboBoxDryMass"
		Me.ComboBoxDryMass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBoxDryMass.Size = New System.Drawing.Size(66, 21)
		Me.ComboBoxDryMass.TabIndex = 28
		'
		'TextBoxDryMass
		'
		Me.TextBoxDryMass.AcceptsReturn = True
		Me.TextBoxDryMass.BackColor = System.Drawing.SystemColors.Window
		Me.TextBoxDryMass.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBoxDryMass.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBoxDryMass.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBoxDryMass.Location = New System.Drawing.Point(131, 195)
		Me.TextBoxDryMass.MaxLength = 0
		Me.TextBoxDryMass.Name = "TextBoxDryMass"
		Me.TextBoxDryMass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBoxDryMass.Size = New System.Drawing.Size(65, 22)
		Me.TextBoxDryMass.TabIndex = 27
		Me.TextBoxDryMass.Text = "0"
		'
		'LabelDryMass
		'
		Me.LabelDryMass.AutoSize = True
		Me.LabelDryMass.BackColor = System.Drawing.Color.Transparent
		Me.LabelDryMass.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelDryMass.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelDryMass.Location = New System.Drawing.Point(49, 196)
		Me.LabelDryMass.Name = "LabelDryMass"
		Me.LabelDryMass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelDryMass.Size = New System.Drawing.Size(48, 13)
		Me.LabelDryMass.TabIndex = 26
		Me.LabelDryMass.Text = "dry mass"
		'
		'cboUnitPermeability
		'
		Me.cboUnitPermeability.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitPermeability.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitPermeability.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitPermeability.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitPermeability.Items.AddRange(New Object() {"darcy", "mdarcy", "m2"})
		Me.cboUnitPermeability.Location = New System.Drawing.Point(203, 167)
		Me.cboUnitPermeability.Name = "cboUnitPermeability"
		Me.cboUnitPermeability.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitPermeability.Size = New System.Drawing.Size(66, 21)
		Me.cboUnitPermeability.TabIndex = 25
		'
		'txtSamplePermeability
		'
		Me.txtSamplePermeability.AcceptsReturn = True
		Me.txtSamplePermeability.BackColor = System.Drawing.SystemColors.Window
		Me.txtSamplePermeability.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSamplePermeability.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSamplePermeability.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSamplePermeability.Location = New System.Drawing.Point(131, 167)
		Me.txtSamplePermeability.MaxLength = 0
		Me.txtSamplePermeability.Name = "txtSamplePermeability"
		Me.txtSamplePermeability.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSamplePermeability.Size = New System.Drawing.Size(65, 22)
		Me.txtSamplePermeability.TabIndex = 24
		Me.txtSamplePermeability.Text = "0"
		'
		'_lblPerm_0
		'
		Me._lblPerm_0.AutoSize = True
		Me._lblPerm_0.BackColor = System.Drawing.Color.Transparent
		Me._lblPerm_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPerm_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPerm_0.Location = New System.Drawing.Point(49, 167)
		Me._lblPerm_0.Name = "_lblPerm_0"
		Me._lblPerm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPerm_0.Size = New System.Drawing.Size(59, 13)
		Me._lblPerm_0.TabIndex = 23
		Me._lblPerm_0.Text = "base perm."
		'
		'OptionPoreVolume
		'
		Me.OptionPoreVolume.AutoSize = True
		Me.OptionPoreVolume.BackColor = System.Drawing.SystemColors.Control
		Me.OptionPoreVolume.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPoreVolume.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPoreVolume.Location = New System.Drawing.Point(36, 120)
		Me.OptionPoreVolume.Name = "OptionPoreVolume"
		Me.OptionPoreVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPoreVolume.Size = New System.Drawing.Size(83, 17)
		Me.OptionPoreVolume.TabIndex = 10
		Me.OptionPoreVolume.TabStop = True
		Me.OptionPoreVolume.Text = "pore volume"
		Me.OptionPoreVolume.UseVisualStyleBackColor = False
		'
		'cboUnitPoreVolume
		'
		Me.cboUnitPoreVolume.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitPoreVolume.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitPoreVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitPoreVolume.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitPoreVolume.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
		Me.cboUnitPoreVolume.Location = New System.Drawing.Point(204, 118)
		Me.cboUnitPoreVolume.Name = "cboUnitPoreVolume"
		Me.cboUnitPoreVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitPoreVolume.Size = New System.Drawing.Size(65, 21)
		Me.cboUnitPoreVolume.TabIndex = 12
		Me.cboUnitPoreVolume.Tag = "volume"
		'
		'txtSamplePoreVolume
		'
		Me.txtSamplePoreVolume.AcceptsReturn = True
		Me.txtSamplePoreVolume.BackColor = System.Drawing.SystemColors.Window
		Me.txtSamplePoreVolume.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSamplePoreVolume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSamplePoreVolume.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSamplePoreVolume.Location = New System.Drawing.Point(132, 118)
		Me.txtSamplePoreVolume.MaxLength = 0
		Me.txtSamplePoreVolume.Name = "txtSamplePoreVolume"
		Me.txtSamplePoreVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSamplePoreVolume.Size = New System.Drawing.Size(65, 22)
		Me.txtSamplePoreVolume.TabIndex = 11
		Me.txtSamplePoreVolume.Text = "0"
		'
		'optionSection
		'
		Me.optionSection.AutoSize = True
		Me.optionSection.BackColor = System.Drawing.SystemColors.Control
		Me.optionSection.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionSection.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionSection.Location = New System.Drawing.Point(36, 96)
		Me.optionSection.Name = "optionSection"
		Me.optionSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionSection.Size = New System.Drawing.Size(59, 17)
		Me.optionSection.TabIndex = 7
		Me.optionSection.TabStop = True
		Me.optionSection.Text = "section"
		Me.optionSection.UseVisualStyleBackColor = False
		'
		'cboUnitSection
		'
		Me.cboUnitSection.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitSection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitSection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitSection.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
		Me.cboUnitSection.Location = New System.Drawing.Point(204, 93)
		Me.cboUnitSection.Name = "cboUnitSection"
		Me.cboUnitSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitSection.Size = New System.Drawing.Size(65, 21)
		Me.cboUnitSection.TabIndex = 9
		Me.cboUnitSection.Tag = "section"
		'
		'txtSampleSection
		'
		Me.txtSampleSection.AcceptsReturn = True
		Me.txtSampleSection.BackColor = System.Drawing.SystemColors.Window
		Me.txtSampleSection.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSampleSection.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSampleSection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSampleSection.Location = New System.Drawing.Point(132, 93)
		Me.txtSampleSection.MaxLength = 0
		Me.txtSampleSection.Name = "txtSampleSection"
		Me.txtSampleSection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSampleSection.Size = New System.Drawing.Size(65, 22)
		Me.txtSampleSection.TabIndex = 8
		Me.txtSampleSection.Text = "0"
		'
		'OptionDiameter
		'
		Me.OptionDiameter.AutoSize = True
		Me.OptionDiameter.BackColor = System.Drawing.SystemColors.Control
		Me.OptionDiameter.Checked = True
		Me.OptionDiameter.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionDiameter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionDiameter.Location = New System.Drawing.Point(36, 72)
		Me.OptionDiameter.Name = "OptionDiameter"
		Me.OptionDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionDiameter.Size = New System.Drawing.Size(65, 17)
		Me.OptionDiameter.TabIndex = 4
		Me.OptionDiameter.TabStop = True
		Me.OptionDiameter.Text = "diameter"
		Me.OptionDiameter.UseVisualStyleBackColor = False
		'
		'cboUnitPorosity
		'
		Me.cboUnitPorosity.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitPorosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitPorosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitPorosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitPorosity.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnitPorosity.Location = New System.Drawing.Point(204, 142)
		Me.cboUnitPorosity.Name = "cboUnitPorosity"
		Me.cboUnitPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitPorosity.Size = New System.Drawing.Size(65, 21)
		Me.cboUnitPorosity.TabIndex = 14
		Me.cboUnitPorosity.Tag = "porosity"
		'
		'cboUnitLength
		'
		Me.cboUnitLength.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitLength.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitLength.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
		Me.cboUnitLength.Location = New System.Drawing.Point(204, 45)
		Me.cboUnitLength.Name = "cboUnitLength"
		Me.cboUnitLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitLength.Size = New System.Drawing.Size(65, 21)
		Me.cboUnitLength.TabIndex = 3
		Me.cboUnitLength.Tag = "length"
		'
		'cboUnitDiameter
		'
		Me.cboUnitDiameter.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitDiameter.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitDiameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitDiameter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitDiameter.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
		Me.cboUnitDiameter.Location = New System.Drawing.Point(204, 69)
		Me.cboUnitDiameter.Name = "cboUnitDiameter"
		Me.cboUnitDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitDiameter.Size = New System.Drawing.Size(65, 21)
		Me.cboUnitDiameter.TabIndex = 6
		Me.cboUnitDiameter.Tag = "length"
		'
		'txtSampleLength
		'
		Me.txtSampleLength.AcceptsReturn = True
		Me.txtSampleLength.BackColor = System.Drawing.SystemColors.Window
		Me.txtSampleLength.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSampleLength.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSampleLength.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSampleLength.Location = New System.Drawing.Point(132, 45)
		Me.txtSampleLength.MaxLength = 0
		Me.txtSampleLength.Name = "txtSampleLength"
		Me.txtSampleLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSampleLength.Size = New System.Drawing.Size(65, 22)
		Me.txtSampleLength.TabIndex = 2
		Me.txtSampleLength.Text = "0"
		'
		'txtSampleDiameter
		'
		Me.txtSampleDiameter.AcceptsReturn = True
		Me.txtSampleDiameter.BackColor = System.Drawing.SystemColors.Window
		Me.txtSampleDiameter.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSampleDiameter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSampleDiameter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSampleDiameter.Location = New System.Drawing.Point(132, 69)
		Me.txtSampleDiameter.MaxLength = 0
		Me.txtSampleDiameter.Name = "txtSampleDiameter"
		Me.txtSampleDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSampleDiameter.Size = New System.Drawing.Size(65, 22)
		Me.txtSampleDiameter.TabIndex = 5
		Me.txtSampleDiameter.Text = "0"
		'
		'txtSamplePorosity
		'
		Me.txtSamplePorosity.AcceptsReturn = True
		Me.txtSamplePorosity.BackColor = System.Drawing.SystemColors.Window
		Me.txtSamplePorosity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSamplePorosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSamplePorosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSamplePorosity.Location = New System.Drawing.Point(132, 142)
		Me.txtSamplePorosity.MaxLength = 0
		Me.txtSamplePorosity.Name = "txtSamplePorosity"
		Me.txtSamplePorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSamplePorosity.Size = New System.Drawing.Size(65, 22)
		Me.txtSamplePorosity.TabIndex = 13
		Me.txtSamplePorosity.Text = "0"
		'
		'txtSample_Name
		'
		Me.txtSample_Name.BackColor = System.Drawing.SystemColors.Window
		Me.txtSample_Name.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSample_Name.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSample_Name.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSample_Name.Location = New System.Drawing.Point(92, 14)
		Me.txtSample_Name.MaxLength = 0
		Me.txtSample_Name.Name = "txtSample_Name"
		Me.txtSample_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSample_Name.Size = New System.Drawing.Size(177, 26)
		Me.txtSample_Name.TabIndex = 0
		Me.txtSample_Name.Text = "sample_1"
		'
		'lblLength
		'
		Me.lblLength.BackColor = System.Drawing.Color.Transparent
		Me.lblLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLength.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLength.Location = New System.Drawing.Point(52, 47)
		Me.lblLength.Name = "lblLength"
		Me.lblLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLength.Size = New System.Drawing.Size(41, 17)
		Me.lblLength.TabIndex = 15
		Me.lblLength.Text = "length"
		'
		'lblPorosity
		'
		Me.lblPorosity.AutoSize = True
		Me.lblPorosity.BackColor = System.Drawing.Color.Transparent
		Me.lblPorosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPorosity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPorosity.Location = New System.Drawing.Point(50, 145)
		Me.lblPorosity.Name = "lblPorosity"
		Me.lblPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPorosity.Size = New System.Drawing.Size(43, 13)
		Me.lblPorosity.TabIndex = 16
		Me.lblPorosity.Text = "porosity"
		'
		'_cmdAffichage_Open_2
		'
		Me._cmdAffichage_Open_2.AutoSize = True
		Me._cmdAffichage_Open_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAffichage_Open_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAffichage_Open_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAffichage_Open_2.Location = New System.Drawing.Point(262, 375)
		Me._cmdAffichage_Open_2.Name = "_cmdAffichage_Open_2"
		Me._cmdAffichage_Open_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAffichage_Open_2.Size = New System.Drawing.Size(107, 33)
		Me._cmdAffichage_Open_2.TabIndex = 10
		Me._cmdAffichage_Open_2.Text = "display data editing"
		Me._cmdAffichage_Open_2.UseVisualStyleBackColor = False
		'
		'_cmdAffichage_Open_1
		'
		Me._cmdAffichage_Open_1.AutoSize = True
		Me._cmdAffichage_Open_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAffichage_Open_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAffichage_Open_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAffichage_Open_1.Location = New System.Drawing.Point(373, 375)
		Me._cmdAffichage_Open_1.Name = "_cmdAffichage_Open_1"
		Me._cmdAffichage_Open_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAffichage_Open_1.Size = New System.Drawing.Size(113, 33)
		Me._cmdAffichage_Open_1.TabIndex = 11
		Me._cmdAffichage_Open_1.Text = "display interpretation"
		Me._cmdAffichage_Open_1.UseVisualStyleBackColor = False
		'
		'_cmdAffichage_Open_0
		'
		Me._cmdAffichage_Open_0.AutoSize = True
		Me._cmdAffichage_Open_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdAffichage_Open_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdAffichage_Open_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdAffichage_Open_0.Location = New System.Drawing.Point(152, 375)
		Me._cmdAffichage_Open_0.Name = "_cmdAffichage_Open_0"
		Me._cmdAffichage_Open_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdAffichage_Open_0.Size = New System.Drawing.Size(102, 33)
		Me._cmdAffichage_Open_0.TabIndex = 9
		Me._cmdAffichage_Open_0.Text = "data acquisition"
		Me._cmdAffichage_Open_0.UseVisualStyleBackColor = False
		'
		'FrameReports
		'
		Me.FrameReports.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameReports.Controls.Add(Me.cmdReport)
		Me.FrameReports.ForeColor = System.Drawing.Color.Black
		Me.FrameReports.Location = New System.Drawing.Point(12, 354)
		Me.FrameReports.Name = "FrameReports"
		Me.FrameReports.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameReports.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameReports.Size = New System.Drawing.Size(133, 53)
		Me.FrameReports.TabIndex = 12
		Me.FrameReports.TabStop = False
		Me.FrameReports.Text = "reports"
		'
		'cmdReport
		'
		Me.cmdReport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReport.Location = New System.Drawing.Point(19, 20)
		Me.cmdReport.Name = "cmdReport"
		Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReport.Size = New System.Drawing.Size(93, 21)
		Me.cmdReport.TabIndex = 0
		Me.cmdReport.Text = "ASCII report"
		Me.cmdReport.UseVisualStyleBackColor = False
		'
		'frameDisplacedFluid
		'
		Me.frameDisplacedFluid.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.frameDisplacedFluid.Controls.Add(Me.cboC_initial_Salinity_U)
		Me.frameDisplacedFluid.Controls.Add(Me.txtC_initial_Salinity)
		Me.frameDisplacedFluid.Controls.Add(Me.lbl_Brine_Salinity)
		Me.frameDisplacedFluid.Controls.Add(Me.cmdRefFluidProperties)
		Me.frameDisplacedFluid.Controls.Add(Me.cboDisplacedFluid)
		Me.frameDisplacedFluid.Controls.Add(Me.cboUnitRefFluidViscosity)
		Me.frameDisplacedFluid.Controls.Add(Me.cboUnitRefFluidDensity)
		Me.frameDisplacedFluid.Controls.Add(Me.txtRefFluidViscosity)
		Me.frameDisplacedFluid.Controls.Add(Me.txtRefFluidDensity)
		Me.frameDisplacedFluid.Controls.Add(Me._lblRef_0)
		Me.frameDisplacedFluid.Controls.Add(Me._lblRef_1)
		Me.frameDisplacedFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameDisplacedFluid.Location = New System.Drawing.Point(510, 28)
		Me.frameDisplacedFluid.Name = "frameDisplacedFluid"
		Me.frameDisplacedFluid.Padding = New System.Windows.Forms.Padding(0)
		Me.frameDisplacedFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameDisplacedFluid.Size = New System.Drawing.Size(304, 128)
		Me.frameDisplacedFluid.TabIndex = 55
		Me.frameDisplacedFluid.TabStop = False
		Me.frameDisplacedFluid.Text = "displaced fluid"
		Me.frameDisplacedFluid.Visible = False
		'
		'cboC_initial_Salinity_U
		'
		Me.cboC_initial_Salinity_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboC_initial_Salinity_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboC_initial_Salinity_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboC_initial_Salinity_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboC_initial_Salinity_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboC_initial_Salinity_U.Location = New System.Drawing.Point(197, 100)
		Me.cboC_initial_Salinity_U.Margin = New System.Windows.Forms.Padding(2)
		Me.cboC_initial_Salinity_U.Name = "cboC_initial_Salinity_U"
		Me.cboC_initial_Salinity_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboC_initial_Salinity_U.Size = New System.Drawing.Size(73, 22)
		Me.cboC_initial_Salinity_U.TabIndex = 56
		Me.cboC_initial_Salinity_U.Tag = "HS_LS"
		'
		'txtC_initial_Salinity
		'
		Me.txtC_initial_Salinity.AcceptsReturn = True
		Me.txtC_initial_Salinity.BackColor = System.Drawing.SystemColors.Window
		Me.txtC_initial_Salinity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtC_initial_Salinity.Font = New System.Drawing.Font("Times New Roman", 9.75!)
		Me.txtC_initial_Salinity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtC_initial_Salinity.Location = New System.Drawing.Point(84, 99)
		Me.txtC_initial_Salinity.MaxLength = 0
		Me.txtC_initial_Salinity.Name = "txtC_initial_Salinity"
		Me.txtC_initial_Salinity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtC_initial_Salinity.Size = New System.Drawing.Size(91, 22)
		Me.txtC_initial_Salinity.TabIndex = 55
		Me.txtC_initial_Salinity.Tag = "HS_LS"
		Me.txtC_initial_Salinity.Text = "0"
		'
		'lbl_Brine_Salinity
		'
		Me.lbl_Brine_Salinity.AutoSize = True
		Me.lbl_Brine_Salinity.BackColor = System.Drawing.Color.Transparent
		Me.lbl_Brine_Salinity.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Brine_Salinity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_Brine_Salinity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Brine_Salinity.Location = New System.Drawing.Point(18, 104)
		Me.lbl_Brine_Salinity.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lbl_Brine_Salinity.Name = "lbl_Brine_Salinity"
		Me.lbl_Brine_Salinity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Brine_Salinity.Size = New System.Drawing.Size(40, 14)
		Me.lbl_Brine_Salinity.TabIndex = 54
		Me.lbl_Brine_Salinity.Tag = ""
		Me.lbl_Brine_Salinity.Text = "salinity"
		'
		'cmdRefFluidProperties
		'
		Me.cmdRefFluidProperties.AutoSize = True
		Me.cmdRefFluidProperties.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRefFluidProperties.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRefFluidProperties.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRefFluidProperties.Location = New System.Drawing.Point(194, 20)
		Me.cmdRefFluidProperties.Name = "cmdRefFluidProperties"
		Me.cmdRefFluidProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRefFluidProperties.Size = New System.Drawing.Size(94, 23)
		Me.cmdRefFluidProperties.TabIndex = 47
		Me.cmdRefFluidProperties.Text = "Fluid properties"
		Me.cmdRefFluidProperties.UseVisualStyleBackColor = False
		Me.cmdRefFluidProperties.Visible = False
		'
		'cboDisplacedFluid
		'
		Me.cboDisplacedFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.cboDisplacedFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDisplacedFluid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDisplacedFluid.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cboDisplacedFluid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDisplacedFluid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDisplacedFluid.Items.AddRange(New Object() {"water", "oil", "gas", "ref fluid"})
		Me.cboDisplacedFluid.Location = New System.Drawing.Point(8, 20)
		Me.cboDisplacedFluid.Name = "cboDisplacedFluid"
		Me.cboDisplacedFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDisplacedFluid.Size = New System.Drawing.Size(137, 21)
		Me.cboDisplacedFluid.TabIndex = 46
		'
		'cboUnitRefFluidViscosity
		'
		Me.cboUnitRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitRefFluidViscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitRefFluidViscosity.Items.AddRange(New Object() {"Pa.s", "cP"})
		Me.cboUnitRefFluidViscosity.Location = New System.Drawing.Point(197, 48)
		Me.cboUnitRefFluidViscosity.Name = "cboUnitRefFluidViscosity"
		Me.cboUnitRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitRefFluidViscosity.Size = New System.Drawing.Size(73, 21)
		Me.cboUnitRefFluidViscosity.TabIndex = 50
		'
		'cboUnitRefFluidDensity
		'
		Me.cboUnitRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitRefFluidDensity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitRefFluidDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitRefFluidDensity.Items.AddRange(New Object() {"Kg/m3", "g/cm3", "g/m3"})
		Me.cboUnitRefFluidDensity.Location = New System.Drawing.Point(197, 72)
		Me.cboUnitRefFluidDensity.Name = "cboUnitRefFluidDensity"
		Me.cboUnitRefFluidDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitRefFluidDensity.Size = New System.Drawing.Size(73, 21)
		Me.cboUnitRefFluidDensity.TabIndex = 53
		'
		'txtRefFluidViscosity
		'
		Me.txtRefFluidViscosity.AcceptsReturn = True
		Me.txtRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
		Me.txtRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRefFluidViscosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRefFluidViscosity.Location = New System.Drawing.Point(84, 48)
		Me.txtRefFluidViscosity.MaxLength = 0
		Me.txtRefFluidViscosity.Name = "txtRefFluidViscosity"
		Me.txtRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRefFluidViscosity.Size = New System.Drawing.Size(91, 22)
		Me.txtRefFluidViscosity.TabIndex = 49
		'
		'txtRefFluidDensity
		'
		Me.txtRefFluidDensity.AcceptsReturn = True
		Me.txtRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
		Me.txtRefFluidDensity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRefFluidDensity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRefFluidDensity.Location = New System.Drawing.Point(84, 72)
		Me.txtRefFluidDensity.MaxLength = 0
		Me.txtRefFluidDensity.Name = "txtRefFluidDensity"
		Me.txtRefFluidDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRefFluidDensity.Size = New System.Drawing.Size(91, 22)
		Me.txtRefFluidDensity.TabIndex = 52
		'
		'_lblRef_0
		'
		Me._lblRef_0.AutoSize = True
		Me._lblRef_0.BackColor = System.Drawing.Color.Transparent
		Me._lblRef_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRef_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblRef_0.Location = New System.Drawing.Point(18, 50)
		Me._lblRef_0.Name = "_lblRef_0"
		Me._lblRef_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRef_0.Size = New System.Drawing.Size(47, 13)
		Me._lblRef_0.TabIndex = 48
		Me._lblRef_0.Text = "viscosity"
		'
		'_lblRef_1
		'
		Me._lblRef_1.AutoSize = True
		Me._lblRef_1.BackColor = System.Drawing.Color.Transparent
		Me._lblRef_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblRef_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblRef_1.Location = New System.Drawing.Point(18, 75)
		Me._lblRef_1.Name = "_lblRef_1"
		Me._lblRef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblRef_1.Size = New System.Drawing.Size(40, 13)
		Me._lblRef_1.TabIndex = 51
		Me._lblRef_1.Text = "density"
		'
		'frameInjectedFluid
		'
		Me.frameInjectedFluid.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.frameInjectedFluid.Controls.Add(Me.cmdNonRefFluidProperties)
		Me.frameInjectedFluid.Controls.Add(Me.cboUnitNonRefFluidDensity)
		Me.frameInjectedFluid.Controls.Add(Me.cboUnitNonRefFluidViscosity)
		Me.frameInjectedFluid.Controls.Add(Me.cboInjectedFluid)
		Me.frameInjectedFluid.Controls.Add(Me.txtNonRefFluidViscosity)
		Me.frameInjectedFluid.Controls.Add(Me.txtNonRefFluidDensity)
		Me.frameInjectedFluid.Controls.Add(Me._lblNonRef_0)
		Me.frameInjectedFluid.Controls.Add(Me._lblNonRef_1)
		Me.frameInjectedFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameInjectedFluid.Location = New System.Drawing.Point(510, 164)
		Me.frameInjectedFluid.Name = "frameInjectedFluid"
		Me.frameInjectedFluid.Padding = New System.Windows.Forms.Padding(0)
		Me.frameInjectedFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameInjectedFluid.Size = New System.Drawing.Size(304, 97)
		Me.frameInjectedFluid.TabIndex = 56
		Me.frameInjectedFluid.TabStop = False
		Me.frameInjectedFluid.Text = "injected fluid"
		Me.frameInjectedFluid.Visible = False
		'
		'cmdNonRefFluidProperties
		'
		Me.cmdNonRefFluidProperties.AutoSize = True
		Me.cmdNonRefFluidProperties.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNonRefFluidProperties.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNonRefFluidProperties.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNonRefFluidProperties.Location = New System.Drawing.Point(195, 20)
		Me.cmdNonRefFluidProperties.Name = "cmdNonRefFluidProperties"
		Me.cmdNonRefFluidProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNonRefFluidProperties.Size = New System.Drawing.Size(93, 23)
		Me.cmdNonRefFluidProperties.TabIndex = 56
		Me.cmdNonRefFluidProperties.Text = "Fluid properties"
		Me.cmdNonRefFluidProperties.UseVisualStyleBackColor = False
		Me.cmdNonRefFluidProperties.Visible = False
		'
		'cboUnitNonRefFluidDensity
		'
		Me.cboUnitNonRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitNonRefFluidDensity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitNonRefFluidDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitNonRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitNonRefFluidDensity.Items.AddRange(New Object() {"Kg/m3", "g/cm3", "g/m3"})
		Me.cboUnitNonRefFluidDensity.Location = New System.Drawing.Point(197, 72)
		Me.cboUnitNonRefFluidDensity.Name = "cboUnitNonRefFluidDensity"
		Me.cboUnitNonRefFluidDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitNonRefFluidDensity.Size = New System.Drawing.Size(73, 21)
		Me.cboUnitNonRefFluidDensity.TabIndex = 62
		'
		'cboUnitNonRefFluidViscosity
		'
		Me.cboUnitNonRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnitNonRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnitNonRefFluidViscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnitNonRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnitNonRefFluidViscosity.Items.AddRange(New Object() {"Pa.s", "cP"})
		Me.cboUnitNonRefFluidViscosity.Location = New System.Drawing.Point(197, 48)
		Me.cboUnitNonRefFluidViscosity.Name = "cboUnitNonRefFluidViscosity"
		Me.cboUnitNonRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnitNonRefFluidViscosity.Size = New System.Drawing.Size(73, 21)
		Me.cboUnitNonRefFluidViscosity.TabIndex = 59
		'
		'cboInjectedFluid
		'
		Me.cboInjectedFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.cboInjectedFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboInjectedFluid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboInjectedFluid.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.cboInjectedFluid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboInjectedFluid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboInjectedFluid.Items.AddRange(New Object() {"water", "oil", "gas", "mercury", "nonref fluid"})
		Me.cboInjectedFluid.Location = New System.Drawing.Point(8, 20)
		Me.cboInjectedFluid.Name = "cboInjectedFluid"
		Me.cboInjectedFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboInjectedFluid.Size = New System.Drawing.Size(137, 21)
		Me.cboInjectedFluid.TabIndex = 55
		'
		'txtNonRefFluidViscosity
		'
		Me.txtNonRefFluidViscosity.AcceptsReturn = True
		Me.txtNonRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
		Me.txtNonRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNonRefFluidViscosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNonRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNonRefFluidViscosity.Location = New System.Drawing.Point(84, 48)
		Me.txtNonRefFluidViscosity.MaxLength = 0
		Me.txtNonRefFluidViscosity.Name = "txtNonRefFluidViscosity"
		Me.txtNonRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNonRefFluidViscosity.Size = New System.Drawing.Size(91, 22)
		Me.txtNonRefFluidViscosity.TabIndex = 58
		'
		'txtNonRefFluidDensity
		'
		Me.txtNonRefFluidDensity.AcceptsReturn = True
		Me.txtNonRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
		Me.txtNonRefFluidDensity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNonRefFluidDensity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNonRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNonRefFluidDensity.Location = New System.Drawing.Point(84, 72)
		Me.txtNonRefFluidDensity.MaxLength = 0
		Me.txtNonRefFluidDensity.Name = "txtNonRefFluidDensity"
		Me.txtNonRefFluidDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNonRefFluidDensity.Size = New System.Drawing.Size(91, 22)
		Me.txtNonRefFluidDensity.TabIndex = 61
		'
		'_lblNonRef_0
		'
		Me._lblNonRef_0.BackColor = System.Drawing.Color.Transparent
		Me._lblNonRef_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNonRef_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNonRef_0.Location = New System.Drawing.Point(8, 48)
		Me._lblNonRef_0.Name = "_lblNonRef_0"
		Me._lblNonRef_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNonRef_0.Size = New System.Drawing.Size(81, 17)
		Me._lblNonRef_0.TabIndex = 57
		Me._lblNonRef_0.Text = "viscosity"
		'
		'_lblNonRef_1
		'
		Me._lblNonRef_1.BackColor = System.Drawing.Color.Transparent
		Me._lblNonRef_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblNonRef_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblNonRef_1.Location = New System.Drawing.Point(8, 72)
		Me._lblNonRef_1.Name = "_lblNonRef_1"
		Me._lblNonRef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblNonRef_1.Size = New System.Drawing.Size(77, 17)
		Me._lblNonRef_1.TabIndex = 60
		Me._lblNonRef_1.Text = "density"
		'
		'FrameExperiment
		'
		Me.FrameExperiment.BackColor = System.Drawing.SystemColors.Control
		Me.FrameExperiment.Controls.Add(Me.GroupBoxGeometry)
		Me.FrameExperiment.Controls.Add(Me.GroupBoxPorousPlates)
		Me.FrameExperiment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameExperiment.Location = New System.Drawing.Point(510, 269)
		Me.FrameExperiment.Name = "FrameExperiment"
		Me.FrameExperiment.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameExperiment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameExperiment.Size = New System.Drawing.Size(318, 217)
		Me.FrameExperiment.TabIndex = 77
		Me.FrameExperiment.TabStop = False
		Me.FrameExperiment.Text = "experiment"
		Me.FrameExperiment.Visible = False
		'
		'GroupBoxGeometry
		'
		Me.GroupBoxGeometry.Controls.Add(Me.TextBoxOutletFluidHeight)
		Me.GroupBoxGeometry.Controls.Add(Me.cboFluidHeight_Length)
		Me.GroupBoxGeometry.Controls.Add(Me.TextBoxInletFluidHeight)
		Me.GroupBoxGeometry.Controls.Add(Me.Label1)
		Me.GroupBoxGeometry.Controls.Add(Me.Label2)
		Me.GroupBoxGeometry.Controls.Add(Me.Label3)
		Me.GroupBoxGeometry.Controls.Add(Me.Label5)
		Me.GroupBoxGeometry.Location = New System.Drawing.Point(8, 116)
		Me.GroupBoxGeometry.Margin = New System.Windows.Forms.Padding(2)
		Me.GroupBoxGeometry.Name = "GroupBoxGeometry"
		Me.GroupBoxGeometry.Padding = New System.Windows.Forms.Padding(2)
		Me.GroupBoxGeometry.Size = New System.Drawing.Size(296, 64)
		Me.GroupBoxGeometry.TabIndex = 91
		Me.GroupBoxGeometry.TabStop = False
		Me.GroupBoxGeometry.Text = "pressure correction for fuild in tubings"
		'
		'TextBoxOutletFluidHeight
		'
		Me.TextBoxOutletFluidHeight.AcceptsReturn = True
		Me.TextBoxOutletFluidHeight.BackColor = System.Drawing.SystemColors.Window
		Me.TextBoxOutletFluidHeight.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBoxOutletFluidHeight.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBoxOutletFluidHeight.Location = New System.Drawing.Point(160, 34)
		Me.TextBoxOutletFluidHeight.MaxLength = 0
		Me.TextBoxOutletFluidHeight.Name = "TextBoxOutletFluidHeight"
		Me.TextBoxOutletFluidHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBoxOutletFluidHeight.Size = New System.Drawing.Size(57, 20)
		Me.TextBoxOutletFluidHeight.TabIndex = 83
		Me.TextBoxOutletFluidHeight.Text = "0.00"
		'
		'cboFluidHeight_Length
		'
		Me.cboFluidHeight_Length.BackColor = System.Drawing.SystemColors.Window
		Me.cboFluidHeight_Length.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFluidHeight_Length.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFluidHeight_Length.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFluidHeight_Length.Location = New System.Drawing.Point(224, 33)
		Me.cboFluidHeight_Length.Name = "cboFluidHeight_Length"
		Me.cboFluidHeight_Length.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFluidHeight_Length.Size = New System.Drawing.Size(69, 21)
		Me.cboFluidHeight_Length.TabIndex = 84
		'
		'TextBoxInletFluidHeight
		'
		Me.TextBoxInletFluidHeight.AcceptsReturn = True
		Me.TextBoxInletFluidHeight.BackColor = System.Drawing.SystemColors.Window
		Me.TextBoxInletFluidHeight.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBoxInletFluidHeight.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBoxInletFluidHeight.Location = New System.Drawing.Point(97, 33)
		Me.TextBoxInletFluidHeight.MaxLength = 0
		Me.TextBoxInletFluidHeight.Name = "TextBoxInletFluidHeight"
		Me.TextBoxInletFluidHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBoxInletFluidHeight.Size = New System.Drawing.Size(57, 20)
		Me.TextBoxInletFluidHeight.TabIndex = 81
		Me.TextBoxInletFluidHeight.Text = "0.00"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(241, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(24, 13)
		Me.Label1.TabIndex = 80
		Me.Label1.Text = "unit"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(169, 17)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(33, 13)
		Me.Label2.TabIndex = 79
		Me.Label2.Text = "outlet"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(112, 17)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(26, 13)
		Me.Label3.TabIndex = 78
		Me.Label3.Text = "inlet"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(10, 36)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(58, 13)
		Me.Label5.TabIndex = 82
		Me.Label5.Text = "fluid height"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'GroupBoxPorousPlates
		'
		Me.GroupBoxPorousPlates.Controls.Add(Me.cboPorousPlate_Type)
		Me.GroupBoxPorousPlates.Controls.Add(Me._txtPorousPlate_L_1)
		Me.GroupBoxPorousPlates.Controls.Add(Me._txtPorousPlate_Perm_1)
		Me.GroupBoxPorousPlates.Controls.Add(Me.cboPorousPlate_Perm)
		Me.GroupBoxPorousPlates.Controls.Add(Me.cboPorousPlate_Length)
		Me.GroupBoxPorousPlates.Controls.Add(Me._txtPorousPlate_L_0)
		Me.GroupBoxPorousPlates.Controls.Add(Me._txtPorousPlate_Perm_0)
		Me.GroupBoxPorousPlates.Controls.Add(Me._LblPorousPlate_3)
		Me.GroupBoxPorousPlates.Controls.Add(Me._lblPlate_1)
		Me.GroupBoxPorousPlates.Controls.Add(Me._lblPlate_0)
		Me.GroupBoxPorousPlates.Controls.Add(Me._LblPorousPlate_1)
		Me.GroupBoxPorousPlates.Controls.Add(Me._LblPorousPlate_0)
		Me.GroupBoxPorousPlates.Location = New System.Drawing.Point(8, 18)
		Me.GroupBoxPorousPlates.Margin = New System.Windows.Forms.Padding(2)
		Me.GroupBoxPorousPlates.Name = "GroupBoxPorousPlates"
		Me.GroupBoxPorousPlates.Padding = New System.Windows.Forms.Padding(2)
		Me.GroupBoxPorousPlates.Size = New System.Drawing.Size(296, 89)
		Me.GroupBoxPorousPlates.TabIndex = 90
		Me.GroupBoxPorousPlates.TabStop = False
		Me.GroupBoxPorousPlates.Text = "porous plates"
		'
		'cboPorousPlate_Type
		'
		Me.cboPorousPlate_Type.BackColor = System.Drawing.SystemColors.Window
		Me.cboPorousPlate_Type.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPorousPlate_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPorousPlate_Type.Items.AddRange(New Object() {"no plates", "one plate", "two plates"})
		Me.cboPorousPlate_Type.Location = New System.Drawing.Point(5, 23)
		Me.cboPorousPlate_Type.Name = "cboPorousPlate_Type"
		Me.cboPorousPlate_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPorousPlate_Type.Size = New System.Drawing.Size(69, 21)
		Me.cboPorousPlate_Type.TabIndex = 77
		Me.cboPorousPlate_Type.Text = "cboPorousPlate_Type"
		Me.cboPorousPlate_Type.Visible = False
		'
		'_txtPorousPlate_L_1
		'
		Me._txtPorousPlate_L_1.AcceptsReturn = True
		Me._txtPorousPlate_L_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtPorousPlate_L_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPorousPlate_L_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPorousPlate_L_1.Location = New System.Drawing.Point(160, 41)
		Me._txtPorousPlate_L_1.MaxLength = 0
		Me._txtPorousPlate_L_1.Name = "_txtPorousPlate_L_1"
		Me._txtPorousPlate_L_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPorousPlate_L_1.Size = New System.Drawing.Size(57, 20)
		Me._txtPorousPlate_L_1.TabIndex = 83
		Me._txtPorousPlate_L_1.Text = "0.00"
		'
		'_txtPorousPlate_Perm_1
		'
		Me._txtPorousPlate_Perm_1.AcceptsReturn = True
		Me._txtPorousPlate_Perm_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtPorousPlate_Perm_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPorousPlate_Perm_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPorousPlate_Perm_1.Location = New System.Drawing.Point(160, 68)
		Me._txtPorousPlate_Perm_1.MaxLength = 0
		Me._txtPorousPlate_Perm_1.Name = "_txtPorousPlate_Perm_1"
		Me._txtPorousPlate_Perm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPorousPlate_Perm_1.Size = New System.Drawing.Size(57, 20)
		Me._txtPorousPlate_Perm_1.TabIndex = 87
		Me._txtPorousPlate_Perm_1.Text = "0.00"
		'
		'cboPorousPlate_Perm
		'
		Me.cboPorousPlate_Perm.BackColor = System.Drawing.SystemColors.Window
		Me.cboPorousPlate_Perm.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPorousPlate_Perm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPorousPlate_Perm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPorousPlate_Perm.Location = New System.Drawing.Point(224, 67)
		Me.cboPorousPlate_Perm.Name = "cboPorousPlate_Perm"
		Me.cboPorousPlate_Perm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPorousPlate_Perm.Size = New System.Drawing.Size(69, 21)
		Me.cboPorousPlate_Perm.TabIndex = 88
		'
		'cboPorousPlate_Length
		'
		Me.cboPorousPlate_Length.BackColor = System.Drawing.SystemColors.Window
		Me.cboPorousPlate_Length.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPorousPlate_Length.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPorousPlate_Length.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPorousPlate_Length.Location = New System.Drawing.Point(224, 40)
		Me.cboPorousPlate_Length.Name = "cboPorousPlate_Length"
		Me.cboPorousPlate_Length.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPorousPlate_Length.Size = New System.Drawing.Size(69, 21)
		Me.cboPorousPlate_Length.TabIndex = 84
		'
		'_txtPorousPlate_L_0
		'
		Me._txtPorousPlate_L_0.AcceptsReturn = True
		Me._txtPorousPlate_L_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtPorousPlate_L_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPorousPlate_L_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPorousPlate_L_0.Location = New System.Drawing.Point(97, 40)
		Me._txtPorousPlate_L_0.MaxLength = 0
		Me._txtPorousPlate_L_0.Name = "_txtPorousPlate_L_0"
		Me._txtPorousPlate_L_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPorousPlate_L_0.Size = New System.Drawing.Size(57, 20)
		Me._txtPorousPlate_L_0.TabIndex = 81
		Me._txtPorousPlate_L_0.Text = "0.00"
		'
		'_txtPorousPlate_Perm_0
		'
		Me._txtPorousPlate_Perm_0.AcceptsReturn = True
		Me._txtPorousPlate_Perm_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtPorousPlate_Perm_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtPorousPlate_Perm_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtPorousPlate_Perm_0.Location = New System.Drawing.Point(97, 68)
		Me._txtPorousPlate_Perm_0.MaxLength = 0
		Me._txtPorousPlate_Perm_0.Name = "_txtPorousPlate_Perm_0"
		Me._txtPorousPlate_Perm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtPorousPlate_Perm_0.Size = New System.Drawing.Size(57, 20)
		Me._txtPorousPlate_Perm_0.TabIndex = 86
		Me._txtPorousPlate_Perm_0.Text = "0.00"
		'
		'_LblPorousPlate_3
		'
		Me._LblPorousPlate_3.AutoSize = True
		Me._LblPorousPlate_3.BackColor = System.Drawing.Color.Transparent
		Me._LblPorousPlate_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._LblPorousPlate_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblPorousPlate_3.Location = New System.Drawing.Point(241, 23)
		Me._LblPorousPlate_3.Name = "_LblPorousPlate_3"
		Me._LblPorousPlate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblPorousPlate_3.Size = New System.Drawing.Size(24, 13)
		Me._LblPorousPlate_3.TabIndex = 80
		Me._LblPorousPlate_3.Text = "unit"
		'
		'_lblPlate_1
		'
		Me._lblPlate_1.AutoSize = True
		Me._lblPlate_1.BackColor = System.Drawing.Color.Transparent
		Me._lblPlate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPlate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPlate_1.Location = New System.Drawing.Point(169, 24)
		Me._lblPlate_1.Name = "_lblPlate_1"
		Me._lblPlate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPlate_1.Size = New System.Drawing.Size(39, 13)
		Me._lblPlate_1.TabIndex = 79
		Me._lblPlate_1.Text = "bottom"
		'
		'_lblPlate_0
		'
		Me._lblPlate_0.AutoSize = True
		Me._lblPlate_0.BackColor = System.Drawing.Color.Transparent
		Me._lblPlate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPlate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblPlate_0.Location = New System.Drawing.Point(112, 24)
		Me._lblPlate_0.Name = "_lblPlate_0"
		Me._lblPlate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPlate_0.Size = New System.Drawing.Size(22, 13)
		Me._lblPlate_0.TabIndex = 78
		Me._lblPlate_0.Text = "top"
		'
		'_LblPorousPlate_1
		'
		Me._LblPorousPlate_1.AutoSize = True
		Me._LblPorousPlate_1.BackColor = System.Drawing.Color.Transparent
		Me._LblPorousPlate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LblPorousPlate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblPorousPlate_1.Location = New System.Drawing.Point(30, 70)
		Me._LblPorousPlate_1.Name = "_LblPorousPlate_1"
		Me._LblPorousPlate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblPorousPlate_1.Size = New System.Drawing.Size(62, 13)
		Me._LblPorousPlate_1.TabIndex = 85
		Me._LblPorousPlate_1.Text = "permeability"
		Me._LblPorousPlate_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_LblPorousPlate_0
		'
		Me._LblPorousPlate_0.BackColor = System.Drawing.Color.Transparent
		Me._LblPorousPlate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LblPorousPlate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LblPorousPlate_0.Location = New System.Drawing.Point(36, 41)
		Me._LblPorousPlate_0.Name = "_LblPorousPlate_0"
		Me._LblPorousPlate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LblPorousPlate_0.Size = New System.Drawing.Size(57, 17)
		Me._LblPorousPlate_0.TabIndex = 82
		Me._LblPorousPlate_0.Text = "length"
		Me._LblPorousPlate_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ButtonValidateForm
		'
		Me.ButtonValidateForm.Location = New System.Drawing.Point(819, 449)
		Me.ButtonValidateForm.Name = "ButtonValidateForm"
		Me.ButtonValidateForm.Size = New System.Drawing.Size(84, 37)
		Me.ButtonValidateForm.TabIndex = 100
		Me.ButtonValidateForm.TabStop = False
		Me.ButtonValidateForm.Text = "ValidateForm"
		Me.ButtonValidateForm.UseVisualStyleBackColor = True
		Me.ButtonValidateForm.Visible = False
		'
		'frmDarcyCap_Home
		'
		Me.AcceptButton = Me.ButtonValidateForm
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.ClientSize = New System.Drawing.Size(906, 498)
		Me.ControlBox = False
		Me.Controls.Add(Me.ButtonValidateForm)
		Me.Controls.Add(Me.FrameExperiment)
		Me.Controls.Add(Me.frameInjectedFluid)
		Me.Controls.Add(Me.frameDisplacedFluid)
		Me.Controls.Add(Me.FrameReports)
		Me.Controls.Add(Me._cmdAffichage_Open_2)
		Me.Controls.Add(Me._cmdAffichage_Open_1)
		Me.Controls.Add(Me._cmdAffichage_Open_0)
		Me.Controls.Add(Me.FrameSample)
		Me.Controls.Add(Me.PictureLogo_Licenced_Client)
		Me.Controls.Add(Me.frameData)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = False
		Me.Name = "frmDarcyCap_Home"
		Me.ShowIcon = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.Tag = "106"
		Me.Text = "DarcyCap"
		Me.frameData.ResumeLayout(False)
		CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FrameSample.ResumeLayout(False)
		Me.FrameSample.PerformLayout()
		Me.FrameReports.ResumeLayout(False)
		Me.frameDisplacedFluid.ResumeLayout(False)
		Me.frameDisplacedFluid.PerformLayout()
		Me.frameInjectedFluid.ResumeLayout(False)
		Me.frameInjectedFluid.PerformLayout()
		Me.FrameExperiment.ResumeLayout(False)
		Me.GroupBoxGeometry.ResumeLayout(False)
		Me.GroupBoxGeometry.PerformLayout()
		Me.GroupBoxPorousPlates.ResumeLayout(False)
		Me.GroupBoxPorousPlates.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
