Partial Class frmTPF_SampleFluids
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frameRefFluid = New System.Windows.Forms.GroupBox
        Me.cmdRefFluidProperties = New System.Windows.Forms.Button
        Me.cboRefFluid = New System.Windows.Forms.ComboBox
        Me.cboUnitRefFluidViscosity = New System.Windows.Forms.ComboBox
        Me.cboUnitRefFluidDensity = New System.Windows.Forms.ComboBox
        Me.txtRefFluidViscosity = New System.Windows.Forms.TextBox
        Me.txtRefFluidDensity = New System.Windows.Forms.TextBox
        Me._lblRef_0 = New System.Windows.Forms.Label
        Me._lblRef_1 = New System.Windows.Forms.Label
        Me.frameSample = New System.Windows.Forms.GroupBox
        Me.CheckInertial = New System.Windows.Forms.CheckBox
        Me.frameInertial = New System.Windows.Forms.Panel
        Me.cboUnitBetaNonRef = New System.Windows.Forms.ComboBox
        Me.cboUnitBetaRef = New System.Windows.Forms.ComboBox
        Me.txtBetaRef = New System.Windows.Forms.TextBox
        Me.txtBetaNonRef = New System.Windows.Forms.TextBox
        Me.txtBRef = New System.Windows.Forms.TextBox
        Me.txtBNonRef = New System.Windows.Forms.TextBox
        Me._OptionInertial_0 = New System.Windows.Forms.RadioButton
        Me._OptionInertial_1 = New System.Windows.Forms.RadioButton
        Me._lblInertial_2 = New System.Windows.Forms.Label
        Me._lblInertial_0 = New System.Windows.Forms.Label
        Me._lblInertial_1 = New System.Windows.Forms.Label
        Me._txtSamplePermeability_2 = New System.Windows.Forms.TextBox
        Me._cboUnitPermeability_2 = New System.Windows.Forms.ComboBox
        Me.cboHeterogeneity = New System.Windows.Forms.ComboBox
        Me.txtSamplePoreVolume = New System.Windows.Forms.TextBox
        Me.txtSampleSection = New System.Windows.Forms.TextBox
        Me.cboUnitPoreVolume = New System.Windows.Forms.ComboBox
        Me.OptionPoreVolume = New System.Windows.Forms.RadioButton
        Me.OptionDiameter = New System.Windows.Forms.RadioButton
        Me.optionSection = New System.Windows.Forms.RadioButton
        Me.cboUnitSection = New System.Windows.Forms.ComboBox
        Me._cboUnitPermeability_0 = New System.Windows.Forms.ComboBox
        Me._cboUnitPorosity_0 = New System.Windows.Forms.ComboBox
        Me.cboUnitLength = New System.Windows.Forms.ComboBox
        Me.cboUnitDiameter = New System.Windows.Forms.ComboBox
        Me.txtSampleLength = New System.Windows.Forms.TextBox
        Me.txtSampleDiameter = New System.Windows.Forms.TextBox
        Me._txtSamplePorosity_0 = New System.Windows.Forms.TextBox
        Me._txtSamplePermeability_0 = New System.Windows.Forms.TextBox
        Me.FramePc_PermPhi = New System.Windows.Forms.Panel
        Me._cboUnitPermeability_1 = New System.Windows.Forms.ComboBox
        Me._cboUnitPorosity_1 = New System.Windows.Forms.ComboBox
        Me._txtSamplePorosity_1 = New System.Windows.Forms.TextBox
        Me._txtSamplePermeability_1 = New System.Windows.Forms.TextBox
        Me.cboPc_PermPhi_Type = New System.Windows.Forms.ComboBox
        Me._lblPorosity_1 = New System.Windows.Forms.Label
        Me._lblPerm_1 = New System.Windows.Forms.Label
        Me.lblPc_PermPhi_Type = New System.Windows.Forms.Label
        Me._lblPerm_2 = New System.Windows.Forms.Label
        Me.LblMsg = New System.Windows.Forms.Label
        Me.lblCboHeterogeneity = New System.Windows.Forms.Label
        Me.lblSampleName = New System.Windows.Forms.Label
        Me.LblSampleLength = New System.Windows.Forms.Label
        Me._lblPorosity_0 = New System.Windows.Forms.Label
        Me._lblPerm_0 = New System.Windows.Forms.Label
        Me.frameNonRefFluid = New System.Windows.Forms.GroupBox
        Me.cmdNonRefFluidProperties = New System.Windows.Forms.Button
        Me.cboUnitNonRefFluidDensity = New System.Windows.Forms.ComboBox
        Me.cboUnitNonRefFluidViscosity = New System.Windows.Forms.ComboBox
        Me.cboNonRefFluid = New System.Windows.Forms.ComboBox
        Me.txtNonRefFluidViscosity = New System.Windows.Forms.TextBox
        Me.txtNonRefFluidDensity = New System.Windows.Forms.TextBox
        Me._lblNonRef_0 = New System.Windows.Forms.Label
        Me._lblNonRef_1 = New System.Windows.Forms.Label
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.frameRefFluid.SuspendLayout()
        Me.frameSample.SuspendLayout()
        Me.frameInertial.SuspendLayout()
        Me.FramePc_PermPhi.SuspendLayout()
        Me.frameNonRefFluid.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameRefFluid
        '
        Me.frameRefFluid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameRefFluid.Controls.Add(Me.cmdRefFluidProperties)
        Me.frameRefFluid.Controls.Add(Me.cboRefFluid)
        Me.frameRefFluid.Controls.Add(Me.cboUnitRefFluidViscosity)
        Me.frameRefFluid.Controls.Add(Me.cboUnitRefFluidDensity)
        Me.frameRefFluid.Controls.Add(Me.txtRefFluidViscosity)
        Me.frameRefFluid.Controls.Add(Me.txtRefFluidDensity)
        Me.frameRefFluid.Controls.Add(Me._lblRef_0)
        Me.frameRefFluid.Controls.Add(Me._lblRef_1)
        Me.frameRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameRefFluid.Location = New System.Drawing.Point(4, 448)
        Me.frameRefFluid.Name = "frameRefFluid"
        Me.frameRefFluid.Padding = New System.Windows.Forms.Padding(0)
        Me.frameRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameRefFluid.Size = New System.Drawing.Size(253, 97)
        Me.frameRefFluid.TabIndex = 45
        Me.frameRefFluid.TabStop = False
        Me.frameRefFluid.Text = "reference fluid"
        '
        'cmdRefFluidProperties
        '
        Me.cmdRefFluidProperties.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefFluidProperties.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefFluidProperties.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefFluidProperties.Location = New System.Drawing.Point(151, 20)
        Me.cmdRefFluidProperties.Name = "cmdRefFluidProperties"
        Me.cmdRefFluidProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefFluidProperties.Size = New System.Drawing.Size(94, 21)
        Me.cmdRefFluidProperties.TabIndex = 47
        Me.cmdRefFluidProperties.Text = "Fluid properties"
        Me.cmdRefFluidProperties.UseVisualStyleBackColor = False
        '
        'cboRefFluid
        '
        Me.cboRefFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRefFluid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRefFluid.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboRefFluid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRefFluid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRefFluid.Items.AddRange(New Object() {"water", "oil", "gas", "ref fluid"})
        Me.cboRefFluid.Location = New System.Drawing.Point(8, 20)
        Me.cboRefFluid.Name = "cboRefFluid"
        Me.cboRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRefFluid.Size = New System.Drawing.Size(137, 21)
        Me.cboRefFluid.TabIndex = 46
        '
        'cboUnitRefFluidViscosity
        '
        Me.cboUnitRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitRefFluidViscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitRefFluidViscosity.Items.AddRange(New Object() {"Pa.s", "cP"})
        Me.cboUnitRefFluidViscosity.Location = New System.Drawing.Point(172, 48)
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
        Me.cboUnitRefFluidDensity.Location = New System.Drawing.Point(172, 72)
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
        Me.txtRefFluidViscosity.Size = New System.Drawing.Size(73, 22)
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
        Me.txtRefFluidDensity.Size = New System.Drawing.Size(73, 22)
        Me.txtRefFluidDensity.TabIndex = 52
        '
        '_lblRef_0
        '
        Me._lblRef_0.BackColor = System.Drawing.Color.Transparent
        Me._lblRef_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRef_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRef_0.Location = New System.Drawing.Point(8, 48)
        Me._lblRef_0.Name = "_lblRef_0"
        Me._lblRef_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRef_0.Size = New System.Drawing.Size(69, 17)
        Me._lblRef_0.TabIndex = 48
        Me._lblRef_0.Text = "viscosity"
        '
        '_lblRef_1
        '
        Me._lblRef_1.BackColor = System.Drawing.Color.Transparent
        Me._lblRef_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRef_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRef_1.Location = New System.Drawing.Point(8, 72)
        Me._lblRef_1.Name = "_lblRef_1"
        Me._lblRef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRef_1.Size = New System.Drawing.Size(69, 17)
        Me._lblRef_1.TabIndex = 51
        Me._lblRef_1.Text = "density"
        '
        'frameSample
        '
        Me.frameSample.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameSample.Controls.Add(Me.CheckInertial)
        Me.frameSample.Controls.Add(Me.frameInertial)
        Me.frameSample.Controls.Add(Me._txtSamplePermeability_2)
        Me.frameSample.Controls.Add(Me._cboUnitPermeability_2)
        Me.frameSample.Controls.Add(Me.cboHeterogeneity)
        Me.frameSample.Controls.Add(Me.txtSamplePoreVolume)
        Me.frameSample.Controls.Add(Me.txtSampleSection)
        Me.frameSample.Controls.Add(Me.cboUnitPoreVolume)
        Me.frameSample.Controls.Add(Me.OptionPoreVolume)
        Me.frameSample.Controls.Add(Me.OptionDiameter)
        Me.frameSample.Controls.Add(Me.optionSection)
        Me.frameSample.Controls.Add(Me.cboUnitSection)
        Me.frameSample.Controls.Add(Me._cboUnitPermeability_0)
        Me.frameSample.Controls.Add(Me._cboUnitPorosity_0)
        Me.frameSample.Controls.Add(Me.cboUnitLength)
        Me.frameSample.Controls.Add(Me.cboUnitDiameter)
        Me.frameSample.Controls.Add(Me.txtSampleLength)
        Me.frameSample.Controls.Add(Me.txtSampleDiameter)
        Me.frameSample.Controls.Add(Me._txtSamplePorosity_0)
        Me.frameSample.Controls.Add(Me._txtSamplePermeability_0)
        Me.frameSample.Controls.Add(Me.FramePc_PermPhi)
        Me.frameSample.Controls.Add(Me._lblPerm_2)
        Me.frameSample.Controls.Add(Me.LblMsg)
        Me.frameSample.Controls.Add(Me.lblCboHeterogeneity)
        Me.frameSample.Controls.Add(Me.lblSampleName)
        Me.frameSample.Controls.Add(Me.LblSampleLength)
        Me.frameSample.Controls.Add(Me._lblPorosity_0)
        Me.frameSample.Controls.Add(Me._lblPerm_0)
        Me.frameSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameSample.Location = New System.Drawing.Point(4, 0)
        Me.frameSample.Name = "frameSample"
        Me.frameSample.Padding = New System.Windows.Forms.Padding(0)
        Me.frameSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSample.Size = New System.Drawing.Size(253, 441)
        Me.frameSample.TabIndex = 0
        Me.frameSample.TabStop = False
        Me.frameSample.Text = "sample"
        '
        'CheckInertial
        '
        Me.CheckInertial.BackColor = System.Drawing.SystemColors.Control
        Me.CheckInertial.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckInertial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckInertial.Location = New System.Drawing.Point(4, 344)
        Me.CheckInertial.Name = "CheckInertial"
        Me.CheckInertial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckInertial.Size = New System.Drawing.Size(133, 21)
        Me.CheckInertial.TabIndex = 35
        Me.CheckInertial.Text = "show inertial parameters"
        Me.CheckInertial.UseVisualStyleBackColor = False
        '
        'frameInertial
        '
        Me.frameInertial.BackColor = System.Drawing.SystemColors.Control
        Me.frameInertial.Controls.Add(Me.cboUnitBetaNonRef)
        Me.frameInertial.Controls.Add(Me.cboUnitBetaRef)
        Me.frameInertial.Controls.Add(Me.txtBetaRef)
        Me.frameInertial.Controls.Add(Me.txtBetaNonRef)
        Me.frameInertial.Controls.Add(Me.txtBRef)
        Me.frameInertial.Controls.Add(Me.txtBNonRef)
        Me.frameInertial.Controls.Add(Me._OptionInertial_0)
        Me.frameInertial.Controls.Add(Me._OptionInertial_1)
        Me.frameInertial.Controls.Add(Me._lblInertial_2)
        Me.frameInertial.Controls.Add(Me._lblInertial_0)
        Me.frameInertial.Controls.Add(Me._lblInertial_1)
        Me.frameInertial.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameInertial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameInertial.Location = New System.Drawing.Point(5, 365)
        Me.frameInertial.Name = "frameInertial"
        Me.frameInertial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameInertial.Size = New System.Drawing.Size(245, 73)
        Me.frameInertial.TabIndex = 63
        '
        'cboUnitBetaNonRef
        '
        Me.cboUnitBetaNonRef.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitBetaNonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitBetaNonRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitBetaNonRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitBetaNonRef.Location = New System.Drawing.Point(173, 49)
        Me.cboUnitBetaNonRef.Name = "cboUnitBetaNonRef"
        Me.cboUnitBetaNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitBetaNonRef.Size = New System.Drawing.Size(68, 21)
        Me.cboUnitBetaNonRef.TabIndex = 43
        '
        'cboUnitBetaRef
        '
        Me.cboUnitBetaRef.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitBetaRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitBetaRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitBetaRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitBetaRef.Location = New System.Drawing.Point(173, 25)
        Me.cboUnitBetaRef.Name = "cboUnitBetaRef"
        Me.cboUnitBetaRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitBetaRef.Size = New System.Drawing.Size(68, 21)
        Me.cboUnitBetaRef.TabIndex = 40
        '
        'txtBetaRef
        '
        Me.txtBetaRef.AcceptsReturn = True
        Me.txtBetaRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtBetaRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBetaRef.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBetaRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBetaRef.Location = New System.Drawing.Point(109, 24)
        Me.txtBetaRef.MaxLength = 0
        Me.txtBetaRef.Name = "txtBetaRef"
        Me.txtBetaRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBetaRef.Size = New System.Drawing.Size(61, 22)
        Me.txtBetaRef.TabIndex = 39
        '
        'txtBetaNonRef
        '
        Me.txtBetaNonRef.AcceptsReturn = True
        Me.txtBetaNonRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtBetaNonRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBetaNonRef.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBetaNonRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBetaNonRef.Location = New System.Drawing.Point(109, 48)
        Me.txtBetaNonRef.MaxLength = 0
        Me.txtBetaNonRef.Name = "txtBetaNonRef"
        Me.txtBetaNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBetaNonRef.Size = New System.Drawing.Size(61, 22)
        Me.txtBetaNonRef.TabIndex = 42
        Me.txtBetaNonRef.Text = "00.00e+00"
        '
        'txtBRef
        '
        Me.txtBRef.AcceptsReturn = True
        Me.txtBRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtBRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBRef.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBRef.Location = New System.Drawing.Point(52, 24)
        Me.txtBRef.MaxLength = 0
        Me.txtBRef.Name = "txtBRef"
        Me.txtBRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBRef.Size = New System.Drawing.Size(55, 22)
        Me.txtBRef.TabIndex = 38
        Me.txtBRef.Text = "000.00"
        '
        'txtBNonRef
        '
        Me.txtBNonRef.AcceptsReturn = True
        Me.txtBNonRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtBNonRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBNonRef.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBNonRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBNonRef.Location = New System.Drawing.Point(52, 48)
        Me.txtBNonRef.MaxLength = 0
        Me.txtBNonRef.Name = "txtBNonRef"
        Me.txtBNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBNonRef.Size = New System.Drawing.Size(55, 22)
        Me.txtBNonRef.TabIndex = 41
        '
        '_OptionInertial_0
        '
        Me._OptionInertial_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionInertial_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionInertial_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionInertial_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionInertial_0.Location = New System.Drawing.Point(65, 0)
        Me._OptionInertial_0.Name = "_OptionInertial_0"
        Me._OptionInertial_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionInertial_0.Size = New System.Drawing.Size(33, 21)
        Me._OptionInertial_0.TabIndex = 36
        Me._OptionInertial_0.TabStop = True
        Me._OptionInertial_0.Text = "B"
        Me._OptionInertial_0.UseVisualStyleBackColor = False
        '
        '_OptionInertial_1
        '
        Me._OptionInertial_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionInertial_1.Checked = True
        Me._OptionInertial_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionInertial_1.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._OptionInertial_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionInertial_1.Location = New System.Drawing.Point(126, 0)
        Me._OptionInertial_1.Name = "_OptionInertial_1"
        Me._OptionInertial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionInertial_1.Size = New System.Drawing.Size(29, 21)
        Me._OptionInertial_1.TabIndex = 37
        Me._OptionInertial_1.TabStop = True
        Me._OptionInertial_1.Text = "b"
        Me._OptionInertial_1.UseVisualStyleBackColor = False
        '
        '_lblInertial_2
        '
        Me._lblInertial_2.AutoSize = True
        Me._lblInertial_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblInertial_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInertial_2.ForeColor = System.Drawing.Color.Black
        Me._lblInertial_2.Location = New System.Drawing.Point(174, 6)
        Me._lblInertial_2.Name = "_lblInertial_2"
        Me._lblInertial_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInertial_2.Size = New System.Drawing.Size(57, 13)
        Me._lblInertial_2.TabIndex = 66
        Me._lblInertial_2.Text = "lbl warning"
        Me._lblInertial_2.Visible = False
        '
        '_lblInertial_0
        '
        Me._lblInertial_0.BackColor = System.Drawing.Color.Transparent
        Me._lblInertial_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInertial_0.ForeColor = System.Drawing.Color.Black
        Me._lblInertial_0.Location = New System.Drawing.Point(5, 27)
        Me._lblInertial_0.Name = "_lblInertial_0"
        Me._lblInertial_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInertial_0.Size = New System.Drawing.Size(53, 15)
        Me._lblInertial_0.TabIndex = 65
        Me._lblInertial_0.Text = "ref fluid"
        '
        '_lblInertial_1
        '
        Me._lblInertial_1.BackColor = System.Drawing.Color.Transparent
        Me._lblInertial_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInertial_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblInertial_1.Location = New System.Drawing.Point(3, 51)
        Me._lblInertial_1.Name = "_lblInertial_1"
        Me._lblInertial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInertial_1.Size = New System.Drawing.Size(57, 15)
        Me._lblInertial_1.TabIndex = 64
        Me._lblInertial_1.Text = "non-ref fluid"
        '
        '_txtSamplePermeability_2
        '
        Me._txtSamplePermeability_2.AcceptsReturn = True
        Me._txtSamplePermeability_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtSamplePermeability_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSamplePermeability_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSamplePermeability_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSamplePermeability_2.Location = New System.Drawing.Point(96, 159)
        Me._txtSamplePermeability_2.MaxLength = 0
        Me._txtSamplePermeability_2.Name = "_txtSamplePermeability_2"
        Me._txtSamplePermeability_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSamplePermeability_2.Size = New System.Drawing.Size(65, 22)
        Me._txtSamplePermeability_2.TabIndex = 17
        '
        '_cboUnitPermeability_2
        '
        Me._cboUnitPermeability_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPermeability_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPermeability_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPermeability_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPermeability_2.Items.AddRange(New Object() {"darcy", "mdarcy", "m2"})
        Me._cboUnitPermeability_2.Location = New System.Drawing.Point(168, 160)
        Me._cboUnitPermeability_2.Name = "_cboUnitPermeability_2"
        Me._cboUnitPermeability_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPermeability_2.Size = New System.Drawing.Size(81, 21)
        Me._cboUnitPermeability_2.TabIndex = 18
        '
        'cboHeterogeneity
        '
        Me.cboHeterogeneity.BackColor = System.Drawing.SystemColors.Window
        Me.cboHeterogeneity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboHeterogeneity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeterogeneity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboHeterogeneity.Location = New System.Drawing.Point(96, 208)
        Me.cboHeterogeneity.Name = "cboHeterogeneity"
        Me.cboHeterogeneity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHeterogeneity.Size = New System.Drawing.Size(153, 21)
        Me.cboHeterogeneity.TabIndex = 24
        '
        'txtSamplePoreVolume
        '
        Me.txtSamplePoreVolume.AcceptsReturn = True
        Me.txtSamplePoreVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtSamplePoreVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSamplePoreVolume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSamplePoreVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSamplePoreVolume.Location = New System.Drawing.Point(96, 111)
        Me.txtSamplePoreVolume.MaxLength = 0
        Me.txtSamplePoreVolume.Name = "txtSamplePoreVolume"
        Me.txtSamplePoreVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSamplePoreVolume.Size = New System.Drawing.Size(65, 22)
        Me.txtSamplePoreVolume.TabIndex = 12
        '
        'txtSampleSection
        '
        Me.txtSampleSection.AcceptsReturn = True
        Me.txtSampleSection.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleSection.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleSection.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleSection.Location = New System.Drawing.Point(96, 87)
        Me.txtSampleSection.MaxLength = 0
        Me.txtSampleSection.Name = "txtSampleSection"
        Me.txtSampleSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleSection.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleSection.TabIndex = 9
        '
        'cboUnitPoreVolume
        '
        Me.cboUnitPoreVolume.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitPoreVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitPoreVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitPoreVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitPoreVolume.Items.AddRange(New Object() {"cm3", "m3", "inch3", "foot3"})
        Me.cboUnitPoreVolume.Location = New System.Drawing.Point(168, 112)
        Me.cboUnitPoreVolume.Name = "cboUnitPoreVolume"
        Me.cboUnitPoreVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitPoreVolume.Size = New System.Drawing.Size(81, 21)
        Me.cboUnitPoreVolume.TabIndex = 13
        '
        'OptionPoreVolume
        '
        Me.OptionPoreVolume.BackColor = System.Drawing.SystemColors.Control
        Me.OptionPoreVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionPoreVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionPoreVolume.Location = New System.Drawing.Point(8, 112)
        Me.OptionPoreVolume.Name = "OptionPoreVolume"
        Me.OptionPoreVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionPoreVolume.Size = New System.Drawing.Size(73, 21)
        Me.OptionPoreVolume.TabIndex = 11
        Me.OptionPoreVolume.TabStop = True
        Me.OptionPoreVolume.Text = "PoreVol"
        Me.OptionPoreVolume.UseVisualStyleBackColor = False
        '
        'OptionDiameter
        '
        Me.OptionDiameter.BackColor = System.Drawing.SystemColors.Control
        Me.OptionDiameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionDiameter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionDiameter.Location = New System.Drawing.Point(8, 64)
        Me.OptionDiameter.Name = "OptionDiameter"
        Me.OptionDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionDiameter.Size = New System.Drawing.Size(73, 21)
        Me.OptionDiameter.TabIndex = 5
        Me.OptionDiameter.TabStop = True
        Me.OptionDiameter.Text = "diameter"
        Me.OptionDiameter.UseVisualStyleBackColor = False
        '
        'optionSection
        '
        Me.optionSection.BackColor = System.Drawing.SystemColors.Control
        Me.optionSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionSection.Location = New System.Drawing.Point(8, 88)
        Me.optionSection.Name = "optionSection"
        Me.optionSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionSection.Size = New System.Drawing.Size(73, 21)
        Me.optionSection.TabIndex = 8
        Me.optionSection.TabStop = True
        Me.optionSection.Text = "Section"
        Me.optionSection.UseVisualStyleBackColor = False
        '
        'cboUnitSection
        '
        Me.cboUnitSection.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitSection.Items.AddRange(New Object() {"cm2", "m2", "inch2", "foot2"})
        Me.cboUnitSection.Location = New System.Drawing.Point(168, 88)
        Me.cboUnitSection.Name = "cboUnitSection"
        Me.cboUnitSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitSection.Size = New System.Drawing.Size(81, 21)
        Me.cboUnitSection.TabIndex = 10
        '
        '_cboUnitPermeability_0
        '
        Me._cboUnitPermeability_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPermeability_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPermeability_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPermeability_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPermeability_0.Items.AddRange(New Object() {"darcy", "mdarcy", "m2"})
        Me._cboUnitPermeability_0.Location = New System.Drawing.Point(168, 184)
        Me._cboUnitPermeability_0.Name = "_cboUnitPermeability_0"
        Me._cboUnitPermeability_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPermeability_0.Size = New System.Drawing.Size(81, 21)
        Me._cboUnitPermeability_0.TabIndex = 22
        '
        '_cboUnitPorosity_0
        '
        Me._cboUnitPorosity_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPorosity_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPorosity_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPorosity_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPorosity_0.Items.AddRange(New Object() {"0.00", "%"})
        Me._cboUnitPorosity_0.Location = New System.Drawing.Point(168, 136)
        Me._cboUnitPorosity_0.Name = "_cboUnitPorosity_0"
        Me._cboUnitPorosity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPorosity_0.Size = New System.Drawing.Size(81, 21)
        Me._cboUnitPorosity_0.TabIndex = 16
        '
        'cboUnitLength
        '
        Me.cboUnitLength.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitLength.Items.AddRange(New Object() {"mm", "cm", "inch", "foot"})
        Me.cboUnitLength.Location = New System.Drawing.Point(168, 40)
        Me.cboUnitLength.Name = "cboUnitLength"
        Me.cboUnitLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitLength.Size = New System.Drawing.Size(81, 21)
        Me.cboUnitLength.TabIndex = 4
        '
        'cboUnitDiameter
        '
        Me.cboUnitDiameter.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitDiameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitDiameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitDiameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitDiameter.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitDiameter.Location = New System.Drawing.Point(168, 64)
        Me.cboUnitDiameter.Name = "cboUnitDiameter"
        Me.cboUnitDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitDiameter.Size = New System.Drawing.Size(81, 21)
        Me.cboUnitDiameter.TabIndex = 7
        '
        'txtSampleLength
        '
        Me.txtSampleLength.AcceptsReturn = True
        Me.txtSampleLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleLength.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleLength.Location = New System.Drawing.Point(96, 39)
        Me.txtSampleLength.MaxLength = 0
        Me.txtSampleLength.Name = "txtSampleLength"
        Me.txtSampleLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleLength.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleLength.TabIndex = 3
        '
        'txtSampleDiameter
        '
        Me.txtSampleDiameter.AcceptsReturn = True
        Me.txtSampleDiameter.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleDiameter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleDiameter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleDiameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleDiameter.Location = New System.Drawing.Point(96, 63)
        Me.txtSampleDiameter.MaxLength = 0
        Me.txtSampleDiameter.Name = "txtSampleDiameter"
        Me.txtSampleDiameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleDiameter.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleDiameter.TabIndex = 6
        '
        '_txtSamplePorosity_0
        '
        Me._txtSamplePorosity_0.AcceptsReturn = True
        Me._txtSamplePorosity_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtSamplePorosity_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSamplePorosity_0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSamplePorosity_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSamplePorosity_0.Location = New System.Drawing.Point(96, 135)
        Me._txtSamplePorosity_0.MaxLength = 0
        Me._txtSamplePorosity_0.Name = "_txtSamplePorosity_0"
        Me._txtSamplePorosity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSamplePorosity_0.Size = New System.Drawing.Size(65, 22)
        Me._txtSamplePorosity_0.TabIndex = 15
        '
        '_txtSamplePermeability_0
        '
        Me._txtSamplePermeability_0.AcceptsReturn = True
        Me._txtSamplePermeability_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtSamplePermeability_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSamplePermeability_0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSamplePermeability_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSamplePermeability_0.Location = New System.Drawing.Point(96, 183)
        Me._txtSamplePermeability_0.MaxLength = 0
        Me._txtSamplePermeability_0.Name = "_txtSamplePermeability_0"
        Me._txtSamplePermeability_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSamplePermeability_0.Size = New System.Drawing.Size(65, 22)
        Me._txtSamplePermeability_0.TabIndex = 21
        '
        'FramePc_PermPhi
        '
        Me.FramePc_PermPhi.BackColor = System.Drawing.SystemColors.Control
        Me.FramePc_PermPhi.Controls.Add(Me._cboUnitPermeability_1)
        Me.FramePc_PermPhi.Controls.Add(Me._cboUnitPorosity_1)
        Me.FramePc_PermPhi.Controls.Add(Me._txtSamplePorosity_1)
        Me.FramePc_PermPhi.Controls.Add(Me._txtSamplePermeability_1)
        Me.FramePc_PermPhi.Controls.Add(Me.cboPc_PermPhi_Type)
        Me.FramePc_PermPhi.Controls.Add(Me._lblPorosity_1)
        Me.FramePc_PermPhi.Controls.Add(Me._lblPerm_1)
        Me.FramePc_PermPhi.Controls.Add(Me.lblPc_PermPhi_Type)
        Me.FramePc_PermPhi.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePc_PermPhi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePc_PermPhi.Location = New System.Drawing.Point(2, 258)
        Me.FramePc_PermPhi.Name = "FramePc_PermPhi"
        Me.FramePc_PermPhi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePc_PermPhi.Size = New System.Drawing.Size(249, 89)
        Me.FramePc_PermPhi.TabIndex = 26
        '
        '_cboUnitPermeability_1
        '
        Me._cboUnitPermeability_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPermeability_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPermeability_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPermeability_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPermeability_1.Items.AddRange(New Object() {"darcy", "mdarcy", "m2"})
        Me._cboUnitPermeability_1.Location = New System.Drawing.Point(166, 65)
        Me._cboUnitPermeability_1.Name = "_cboUnitPermeability_1"
        Me._cboUnitPermeability_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPermeability_1.Size = New System.Drawing.Size(81, 21)
        Me._cboUnitPermeability_1.TabIndex = 34
        '
        '_cboUnitPorosity_1
        '
        Me._cboUnitPorosity_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPorosity_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPorosity_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPorosity_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPorosity_1.Items.AddRange(New Object() {"0.00", "%"})
        Me._cboUnitPorosity_1.Location = New System.Drawing.Point(166, 41)
        Me._cboUnitPorosity_1.Name = "_cboUnitPorosity_1"
        Me._cboUnitPorosity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPorosity_1.Size = New System.Drawing.Size(81, 21)
        Me._cboUnitPorosity_1.TabIndex = 31
        '
        '_txtSamplePorosity_1
        '
        Me._txtSamplePorosity_1.AcceptsReturn = True
        Me._txtSamplePorosity_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtSamplePorosity_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSamplePorosity_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSamplePorosity_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSamplePorosity_1.Location = New System.Drawing.Point(94, 40)
        Me._txtSamplePorosity_1.MaxLength = 0
        Me._txtSamplePorosity_1.Name = "_txtSamplePorosity_1"
        Me._txtSamplePorosity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSamplePorosity_1.Size = New System.Drawing.Size(65, 22)
        Me._txtSamplePorosity_1.TabIndex = 29
        '
        '_txtSamplePermeability_1
        '
        Me._txtSamplePermeability_1.AcceptsReturn = True
        Me._txtSamplePermeability_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtSamplePermeability_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSamplePermeability_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSamplePermeability_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSamplePermeability_1.Location = New System.Drawing.Point(94, 64)
        Me._txtSamplePermeability_1.MaxLength = 0
        Me._txtSamplePermeability_1.Name = "_txtSamplePermeability_1"
        Me._txtSamplePermeability_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSamplePermeability_1.Size = New System.Drawing.Size(65, 22)
        Me._txtSamplePermeability_1.TabIndex = 32
        '
        'cboPc_PermPhi_Type
        '
        Me.cboPc_PermPhi_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboPc_PermPhi_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPc_PermPhi_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPc_PermPhi_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPc_PermPhi_Type.Location = New System.Drawing.Point(94, 16)
        Me.cboPc_PermPhi_Type.Name = "cboPc_PermPhi_Type"
        Me.cboPc_PermPhi_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPc_PermPhi_Type.Size = New System.Drawing.Size(155, 21)
        Me.cboPc_PermPhi_Type.TabIndex = 28
        '
        '_lblPorosity_1
        '
        Me._lblPorosity_1.BackColor = System.Drawing.Color.Transparent
        Me._lblPorosity_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPorosity_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPorosity_1.Location = New System.Drawing.Point(4, 41)
        Me._lblPorosity_1.Name = "_lblPorosity_1"
        Me._lblPorosity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPorosity_1.Size = New System.Drawing.Size(65, 21)
        Me._lblPorosity_1.TabIndex = 30
        Me._lblPorosity_1.Text = "porosity"
        '
        '_lblPerm_1
        '
        Me._lblPerm_1.BackColor = System.Drawing.Color.Transparent
        Me._lblPerm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPerm_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPerm_1.Location = New System.Drawing.Point(4, 65)
        Me._lblPerm_1.Name = "_lblPerm_1"
        Me._lblPerm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPerm_1.Size = New System.Drawing.Size(89, 21)
        Me._lblPerm_1.TabIndex = 33
        Me._lblPerm_1.Text = "permeability"
        '
        'lblPc_PermPhi_Type
        '
        Me.lblPc_PermPhi_Type.BackColor = System.Drawing.Color.Transparent
        Me.lblPc_PermPhi_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPc_PermPhi_Type.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPc_PermPhi_Type.Location = New System.Drawing.Point(4, 0)
        Me.lblPc_PermPhi_Type.Name = "lblPc_PermPhi_Type"
        Me.lblPc_PermPhi_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPc_PermPhi_Type.Size = New System.Drawing.Size(181, 33)
        Me.lblPc_PermPhi_Type.TabIndex = 27
        Me.lblPc_PermPhi_Type.Text = "permeability and porosity for capillary pressure"
        '
        '_lblPerm_2
        '
        Me._lblPerm_2.BackColor = System.Drawing.Color.Transparent
        Me._lblPerm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPerm_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPerm_2.Location = New System.Drawing.Point(4, 160)
        Me._lblPerm_2.Name = "_lblPerm_2"
        Me._lblPerm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPerm_2.Size = New System.Drawing.Size(89, 21)
        Me._lblPerm_2.TabIndex = 20
        Me._lblPerm_2.Text = "absolute perm."
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Transparent
        Me.LblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMsg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblMsg.Location = New System.Drawing.Point(5, 231)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMsg.Size = New System.Drawing.Size(237, 29)
        Me.LblMsg.TabIndex = 25
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LblMsg.Visible = False
        '
        'lblCboHeterogeneity
        '
        Me.lblCboHeterogeneity.BackColor = System.Drawing.Color.Transparent
        Me.lblCboHeterogeneity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCboHeterogeneity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCboHeterogeneity.Location = New System.Drawing.Point(4, 208)
        Me.lblCboHeterogeneity.Name = "lblCboHeterogeneity"
        Me.lblCboHeterogeneity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCboHeterogeneity.Size = New System.Drawing.Size(77, 21)
        Me.lblCboHeterogeneity.TabIndex = 23
        Me.lblCboHeterogeneity.Text = "heterogeneity"
        '
        'lblSampleName
        '
        Me.lblSampleName.AutoSize = True
        Me.lblSampleName.BackColor = System.Drawing.Color.Transparent
        Me.lblSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSampleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSampleName.Location = New System.Drawing.Point(110, 17)
        Me.lblSampleName.Name = "lblSampleName"
        Me.lblSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSampleName.Size = New System.Drawing.Size(37, 13)
        Me.lblSampleName.TabIndex = 1
        Me.lblSampleName.Text = "name"
        Me.lblSampleName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblSampleLength
        '
        Me.LblSampleLength.BackColor = System.Drawing.Color.Transparent
        Me.LblSampleLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSampleLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSampleLength.Location = New System.Drawing.Point(8, 41)
        Me.LblSampleLength.Name = "LblSampleLength"
        Me.LblSampleLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSampleLength.Size = New System.Drawing.Size(77, 19)
        Me.LblSampleLength.TabIndex = 2
        Me.LblSampleLength.Text = "length"
        '
        '_lblPorosity_0
        '
        Me._lblPorosity_0.BackColor = System.Drawing.Color.Transparent
        Me._lblPorosity_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPorosity_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPorosity_0.Location = New System.Drawing.Point(4, 136)
        Me._lblPorosity_0.Name = "_lblPorosity_0"
        Me._lblPorosity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPorosity_0.Size = New System.Drawing.Size(65, 21)
        Me._lblPorosity_0.TabIndex = 14
        Me._lblPorosity_0.Text = "porosity"
        '
        '_lblPerm_0
        '
        Me._lblPerm_0.BackColor = System.Drawing.Color.Transparent
        Me._lblPerm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPerm_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPerm_0.Location = New System.Drawing.Point(4, 184)
        Me._lblPerm_0.Name = "_lblPerm_0"
        Me._lblPerm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPerm_0.Size = New System.Drawing.Size(89, 21)
        Me._lblPerm_0.TabIndex = 19
        Me._lblPerm_0.Text = "base perm."
        '
        'frameNonRefFluid
        '
        Me.frameNonRefFluid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameNonRefFluid.Controls.Add(Me.cmdNonRefFluidProperties)
        Me.frameNonRefFluid.Controls.Add(Me.cboUnitNonRefFluidDensity)
        Me.frameNonRefFluid.Controls.Add(Me.cboUnitNonRefFluidViscosity)
        Me.frameNonRefFluid.Controls.Add(Me.cboNonRefFluid)
        Me.frameNonRefFluid.Controls.Add(Me.txtNonRefFluidViscosity)
        Me.frameNonRefFluid.Controls.Add(Me.txtNonRefFluidDensity)
        Me.frameNonRefFluid.Controls.Add(Me._lblNonRef_0)
        Me.frameNonRefFluid.Controls.Add(Me._lblNonRef_1)
        Me.frameNonRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameNonRefFluid.Location = New System.Drawing.Point(4, 548)
        Me.frameNonRefFluid.Name = "frameNonRefFluid"
        Me.frameNonRefFluid.Padding = New System.Windows.Forms.Padding(0)
        Me.frameNonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameNonRefFluid.Size = New System.Drawing.Size(253, 97)
        Me.frameNonRefFluid.TabIndex = 54
        Me.frameNonRefFluid.TabStop = False
        Me.frameNonRefFluid.Text = "non-ref fluid"
        '
        'cmdNonRefFluidProperties
        '
        Me.cmdNonRefFluidProperties.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNonRefFluidProperties.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNonRefFluidProperties.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNonRefFluidProperties.Location = New System.Drawing.Point(152, 20)
        Me.cmdNonRefFluidProperties.Name = "cmdNonRefFluidProperties"
        Me.cmdNonRefFluidProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNonRefFluidProperties.Size = New System.Drawing.Size(93, 21)
        Me.cmdNonRefFluidProperties.TabIndex = 56
        Me.cmdNonRefFluidProperties.Text = "Fluid properties"
        Me.cmdNonRefFluidProperties.UseVisualStyleBackColor = False
        '
        'cboUnitNonRefFluidDensity
        '
        Me.cboUnitNonRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitNonRefFluidDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitNonRefFluidDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitNonRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitNonRefFluidDensity.Items.AddRange(New Object() {"Kg/m3", "g/cm3", "g/m3"})
        Me.cboUnitNonRefFluidDensity.Location = New System.Drawing.Point(172, 72)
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
        Me.cboUnitNonRefFluidViscosity.Location = New System.Drawing.Point(172, 48)
        Me.cboUnitNonRefFluidViscosity.Name = "cboUnitNonRefFluidViscosity"
        Me.cboUnitNonRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitNonRefFluidViscosity.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitNonRefFluidViscosity.TabIndex = 59
        '
        'cboNonRefFluid
        '
        Me.cboNonRefFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboNonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNonRefFluid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNonRefFluid.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboNonRefFluid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNonRefFluid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNonRefFluid.Items.AddRange(New Object() {"water", "oil", "gas", "mercury", "nonref fluid"})
        Me.cboNonRefFluid.Location = New System.Drawing.Point(8, 20)
        Me.cboNonRefFluid.Name = "cboNonRefFluid"
        Me.cboNonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNonRefFluid.Size = New System.Drawing.Size(137, 21)
        Me.cboNonRefFluid.TabIndex = 55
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
        Me.txtNonRefFluidViscosity.Size = New System.Drawing.Size(73, 22)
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
        Me.txtNonRefFluidDensity.Size = New System.Drawing.Size(73, 22)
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
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(288, 128)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidate.TabIndex = 44
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frmTPF_SampleFluids
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(262, 648)
        Me.Controls.Add(Me.frameRefFluid)
        Me.Controls.Add(Me.frameSample)
        Me.Controls.Add(Me.frameNonRefFluid)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_SampleFluids"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "2"
        Me.Text = "sample and fluids"
        Me.frameRefFluid.ResumeLayout(False)
        Me.frameRefFluid.PerformLayout()
        Me.frameSample.ResumeLayout(False)
        Me.frameSample.PerformLayout()
        Me.frameInertial.ResumeLayout(False)
        Me.frameInertial.PerformLayout()
        Me.FramePc_PermPhi.ResumeLayout(False)
        Me.FramePc_PermPhi.PerformLayout()
        Me.frameNonRefFluid.ResumeLayout(False)
        Me.frameNonRefFluid.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
