Partial Friend Class frmTPF_Parameters_EOR
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtCmax_Alkali = New System.Windows.Forms.TextBox()
        Me.cboCmax_Alkali_U = New System.Windows.Forms.ComboBox()
        Me.txtb_Alkali = New System.Windows.Forms.TextBox()
        Me.cbob_Alkali_U = New System.Windows.Forms.ComboBox()
        Me.optionViscosity_NonRefFluid = New System.Windows.Forms.RadioButton()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.cboC_initial_Polymer_U = New System.Windows.Forms.ComboBox()
        Me.cboC_initial_Surfactant_U = New System.Windows.Forms.ComboBox()
        Me.cboC_initial_Alkali_U = New System.Windows.Forms.ComboBox()
        Me.txtC_initial_Alkali = New System.Windows.Forms.TextBox()
        Me.txtC_initial_Surfactant = New System.Windows.Forms.TextBox()
        Me.txtC_initial_Polymer = New System.Windows.Forms.TextBox()
        Me.txtPc_IFT = New System.Windows.Forms.TextBox()
        Me.cboPc_IFT_U = New System.Windows.Forms.ComboBox()
        Me.txtRock_Density = New System.Windows.Forms.TextBox()
        Me.cboRock_Density_U = New System.Windows.Forms.ComboBox()
        Me.FrameFit_Edit = New System.Windows.Forms.GroupBox()
        Me.cmdModifyPoints = New System.Windows.Forms.Button()
        Me.cmdLoadData = New System.Windows.Forms.Button()
        Me.cmdEditPoints = New System.Windows.Forms.Button()
        Me.cboFit_Type = New System.Windows.Forms.ComboBox()
        Me.cmdFit = New System.Windows.Forms.Button()
        Me.cmdremove = New System.Windows.Forms.Button()
        Me.GroupBoxDataPoint_HS_LS = New System.Windows.Forms.GroupBox()
        Me.optionViscosity_vs_Salinity = New System.Windows.Forms.RadioButton()
        Me.optionWeightKrNonRef = New System.Windows.Forms.RadioButton()
        Me.optionWeightKrRef = New System.Windows.Forms.RadioButton()
        Me.lblWeithing_KrPc = New System.Windows.Forms.Label()
        Me.optionWeightPc = New System.Windows.Forms.RadioButton()
        Me.optionPcHS = New System.Windows.Forms.RadioButton()
        Me.optionPcLS = New System.Windows.Forms.RadioButton()
        Me.lblHS = New System.Windows.Forms.Label()
        Me.lblLS = New System.Windows.Forms.Label()
        Me.optionKrHSNonRef = New System.Windows.Forms.RadioButton()
        Me.optionKrHSRef = New System.Windows.Forms.RadioButton()
        Me.optionKrLSNonRef = New System.Windows.Forms.RadioButton()
        Me.optionKrLSRef = New System.Windows.Forms.RadioButton()
        Me.GroupBoxDataPoint_APS = New System.Windows.Forms.GroupBox()
        Me.optionReductionFactor = New System.Windows.Forms.RadioButton()
        Me.optionKrmax_NonRef = New System.Windows.Forms.RadioButton()
        Me.optionKrmax_Ref = New System.Windows.Forms.RadioButton()
        Me.optionDesaturationCurve = New System.Windows.Forms.RadioButton()
        Me.optionIFT = New System.Windows.Forms.RadioButton()
        Me.optionViscosity_RefFluid = New System.Windows.Forms.RadioButton()
        Me.txtVolume_exclusion = New System.Windows.Forms.TextBox()
        Me.FrameLangmuir = New System.Windows.Forms.GroupBox()
        Me.cbob_Polymer_U = New System.Windows.Forms.ComboBox()
        Me.cbob_Surfactant_U = New System.Windows.Forms.ComboBox()
        Me.txtb_Surfactant = New System.Windows.Forms.TextBox()
        Me.cboCmax_Surfactant_U = New System.Windows.Forms.ComboBox()
        Me.txtCmax_Surfactant = New System.Windows.Forms.TextBox()
        Me.txtb_Polymer = New System.Windows.Forms.TextBox()
        Me.cboCmax_Polymer_U = New System.Windows.Forms.ComboBox()
        Me.txtCmax_Polymer = New System.Windows.Forms.TextBox()
        Me.lblEquation_Langmuir = New System.Windows.Forms.Label()
        Me.lbl_title_Polymer = New System.Windows.Forms.Label()
        Me.lbl_title_Surfactants = New System.Windows.Forms.Label()
        Me.lblb_Surfactant = New System.Windows.Forms.Label()
        Me.lblCmax_Surfactant = New System.Windows.Forms.Label()
        Me.lblb_Polymer = New System.Windows.Forms.Label()
        Me.lblCmax_Polymer = New System.Windows.Forms.Label()
        Me.lblb_Alkali = New System.Windows.Forms.Label()
        Me.lbl_title_Alkali = New System.Windows.Forms.Label()
        Me.lblCmax_Alkali = New System.Windows.Forms.Label()
        Me.lblPolymer = New System.Windows.Forms.Label()
        Me.lblC_initial_Alkali = New System.Windows.Forms.Label()
        Me.lblC_initial_Surfactant = New System.Windows.Forms.Label()
        Me.lblC_initial_Polymer = New System.Windows.Forms.Label()
        Me.lbl_title_initial_C = New System.Windows.Forms.Label()
        Me.lblPc_IFT = New System.Windows.Forms.Label()
        Me.lblRock_Density = New System.Windows.Forms.Label()
        Me.lblVolume_exclusion = New System.Windows.Forms.Label()
        Me.cboLS_U = New System.Windows.Forms.ComboBox()
        Me.txtLS = New System.Windows.Forms.TextBox()
        Me.lbl_S_LS = New System.Windows.Forms.Label()
        Me.cboHS_U = New System.Windows.Forms.ComboBox()
        Me.txtHS = New System.Windows.Forms.TextBox()
        Me.lbl_S_HS = New System.Windows.Forms.Label()
        Me.cboEOR_Type = New System.Windows.Forms.ComboBox()
        Me.cboC_initial_Salinity_U = New System.Windows.Forms.ComboBox()
        Me.txtC_initial_Salinity = New System.Windows.Forms.TextBox()
        Me.lblC_initial_Salinity = New System.Windows.Forms.Label()
        Me.lbl_LH_Sakinity = New System.Windows.Forms.Label()
        Me.FrameFit_Edit.SuspendLayout()
        Me.GroupBoxDataPoint_HS_LS.SuspendLayout()
        Me.GroupBoxDataPoint_APS.SuspendLayout()
        Me.FrameLangmuir.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCmax_Alkali
        '
        Me.txtCmax_Alkali.AcceptsReturn = True
        Me.txtCmax_Alkali.BackColor = System.Drawing.SystemColors.Window
        Me.txtCmax_Alkali.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCmax_Alkali.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCmax_Alkali.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCmax_Alkali.Location = New System.Drawing.Point(55, 49)
        Me.txtCmax_Alkali.MaxLength = 0
        Me.txtCmax_Alkali.Name = "txtCmax_Alkali"
        Me.txtCmax_Alkali.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCmax_Alkali.Size = New System.Drawing.Size(57, 20)
        Me.txtCmax_Alkali.TabIndex = 3
        Me.txtCmax_Alkali.TabStop = False
        Me.txtCmax_Alkali.Tag = "APS"
        Me.txtCmax_Alkali.Text = "0"
        '
        'cboCmax_Alkali_U
        '
        Me.cboCmax_Alkali_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboCmax_Alkali_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCmax_Alkali_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmax_Alkali_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCmax_Alkali_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCmax_Alkali_U.Location = New System.Drawing.Point(115, 48)
        Me.cboCmax_Alkali_U.Name = "cboCmax_Alkali_U"
        Me.cboCmax_Alkali_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCmax_Alkali_U.Size = New System.Drawing.Size(73, 22)
        Me.cboCmax_Alkali_U.TabIndex = 4
        Me.cboCmax_Alkali_U.TabStop = False
        Me.cboCmax_Alkali_U.Tag = "APS"
        '
        'txtb_Alkali
        '
        Me.txtb_Alkali.AcceptsReturn = True
        Me.txtb_Alkali.BackColor = System.Drawing.SystemColors.Window
        Me.txtb_Alkali.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtb_Alkali.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtb_Alkali.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtb_Alkali.Location = New System.Drawing.Point(55, 75)
        Me.txtb_Alkali.MaxLength = 0
        Me.txtb_Alkali.Name = "txtb_Alkali"
        Me.txtb_Alkali.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtb_Alkali.Size = New System.Drawing.Size(57, 20)
        Me.txtb_Alkali.TabIndex = 6
        Me.txtb_Alkali.TabStop = False
        Me.txtb_Alkali.Tag = "APS"
        Me.txtb_Alkali.Text = "0"
        '
        'cbob_Alkali_U
        '
        Me.cbob_Alkali_U.BackColor = System.Drawing.SystemColors.Window
        Me.cbob_Alkali_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbob_Alkali_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbob_Alkali_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbob_Alkali_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbob_Alkali_U.Location = New System.Drawing.Point(115, 74)
        Me.cbob_Alkali_U.Name = "cbob_Alkali_U"
        Me.cbob_Alkali_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbob_Alkali_U.Size = New System.Drawing.Size(73, 22)
        Me.cbob_Alkali_U.TabIndex = 7
        Me.cbob_Alkali_U.TabStop = False
        Me.cbob_Alkali_U.Tag = "APS"
        '
        'optionViscosity_NonRefFluid
        '
        Me.optionViscosity_NonRefFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionViscosity_NonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionViscosity_NonRefFluid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionViscosity_NonRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionViscosity_NonRefFluid.Location = New System.Drawing.Point(284, 506)
        Me.optionViscosity_NonRefFluid.Name = "optionViscosity_NonRefFluid"
        Me.optionViscosity_NonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionViscosity_NonRefFluid.Size = New System.Drawing.Size(141, 17)
        Me.optionViscosity_NonRefFluid.TabIndex = 33
        Me.optionViscosity_NonRefFluid.Tag = "68"
        Me.optionViscosity_NonRefFluid.Text = "nonref fluid viscosity"
        Me.optionViscosity_NonRefFluid.UseVisualStyleBackColor = False
        Me.optionViscosity_NonRefFluid.Visible = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(321, 436)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(104, 25)
        Me.cmdValidate.TabIndex = 32
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'cboC_initial_Polymer_U
        '
        Me.cboC_initial_Polymer_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboC_initial_Polymer_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboC_initial_Polymer_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC_initial_Polymer_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboC_initial_Polymer_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboC_initial_Polymer_U.Location = New System.Drawing.Point(363, 160)
        Me.cboC_initial_Polymer_U.Name = "cboC_initial_Polymer_U"
        Me.cboC_initial_Polymer_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboC_initial_Polymer_U.Size = New System.Drawing.Size(73, 22)
        Me.cboC_initial_Polymer_U.TabIndex = 20
        Me.cboC_initial_Polymer_U.Tag = "APS"
        '
        'cboC_initial_Surfactant_U
        '
        Me.cboC_initial_Surfactant_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboC_initial_Surfactant_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboC_initial_Surfactant_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC_initial_Surfactant_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboC_initial_Surfactant_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboC_initial_Surfactant_U.Location = New System.Drawing.Point(363, 134)
        Me.cboC_initial_Surfactant_U.Name = "cboC_initial_Surfactant_U"
        Me.cboC_initial_Surfactant_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboC_initial_Surfactant_U.Size = New System.Drawing.Size(73, 22)
        Me.cboC_initial_Surfactant_U.TabIndex = 17
        Me.cboC_initial_Surfactant_U.Tag = "APS"
        '
        'cboC_initial_Alkali_U
        '
        Me.cboC_initial_Alkali_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboC_initial_Alkali_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboC_initial_Alkali_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC_initial_Alkali_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboC_initial_Alkali_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboC_initial_Alkali_U.Location = New System.Drawing.Point(363, 108)
        Me.cboC_initial_Alkali_U.Name = "cboC_initial_Alkali_U"
        Me.cboC_initial_Alkali_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboC_initial_Alkali_U.Size = New System.Drawing.Size(73, 22)
        Me.cboC_initial_Alkali_U.TabIndex = 14
        Me.cboC_initial_Alkali_U.TabStop = False
        Me.cboC_initial_Alkali_U.Tag = "APS"
        '
        'txtC_initial_Alkali
        '
        Me.txtC_initial_Alkali.AcceptsReturn = True
        Me.txtC_initial_Alkali.BackColor = System.Drawing.SystemColors.Window
        Me.txtC_initial_Alkali.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC_initial_Alkali.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC_initial_Alkali.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC_initial_Alkali.Location = New System.Drawing.Point(297, 109)
        Me.txtC_initial_Alkali.MaxLength = 0
        Me.txtC_initial_Alkali.Name = "txtC_initial_Alkali"
        Me.txtC_initial_Alkali.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC_initial_Alkali.Size = New System.Drawing.Size(57, 20)
        Me.txtC_initial_Alkali.TabIndex = 13
        Me.txtC_initial_Alkali.TabStop = False
        Me.txtC_initial_Alkali.Tag = "APS"
        Me.txtC_initial_Alkali.Text = "0"
        '
        'txtC_initial_Surfactant
        '
        Me.txtC_initial_Surfactant.AcceptsReturn = True
        Me.txtC_initial_Surfactant.BackColor = System.Drawing.SystemColors.Window
        Me.txtC_initial_Surfactant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC_initial_Surfactant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC_initial_Surfactant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC_initial_Surfactant.Location = New System.Drawing.Point(297, 135)
        Me.txtC_initial_Surfactant.MaxLength = 0
        Me.txtC_initial_Surfactant.Name = "txtC_initial_Surfactant"
        Me.txtC_initial_Surfactant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC_initial_Surfactant.Size = New System.Drawing.Size(57, 20)
        Me.txtC_initial_Surfactant.TabIndex = 16
        Me.txtC_initial_Surfactant.Tag = "APS"
        Me.txtC_initial_Surfactant.Text = "0"
        '
        'txtC_initial_Polymer
        '
        Me.txtC_initial_Polymer.AcceptsReturn = True
        Me.txtC_initial_Polymer.BackColor = System.Drawing.SystemColors.Window
        Me.txtC_initial_Polymer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC_initial_Polymer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC_initial_Polymer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC_initial_Polymer.Location = New System.Drawing.Point(297, 161)
        Me.txtC_initial_Polymer.MaxLength = 0
        Me.txtC_initial_Polymer.Name = "txtC_initial_Polymer"
        Me.txtC_initial_Polymer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC_initial_Polymer.Size = New System.Drawing.Size(57, 20)
        Me.txtC_initial_Polymer.TabIndex = 19
        Me.txtC_initial_Polymer.Tag = "APS"
        Me.txtC_initial_Polymer.Text = "0"
        '
        'txtPc_IFT
        '
        Me.txtPc_IFT.AcceptsReturn = True
        Me.txtPc_IFT.BackColor = System.Drawing.SystemColors.Window
        Me.txtPc_IFT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPc_IFT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPc_IFT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPc_IFT.Location = New System.Drawing.Point(299, 32)
        Me.txtPc_IFT.MaxLength = 0
        Me.txtPc_IFT.Name = "txtPc_IFT"
        Me.txtPc_IFT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPc_IFT.Size = New System.Drawing.Size(57, 20)
        Me.txtPc_IFT.TabIndex = 5
        Me.txtPc_IFT.Tag = "APS"
        Me.txtPc_IFT.Text = "0"
        '
        'cboPc_IFT_U
        '
        Me.cboPc_IFT_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboPc_IFT_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPc_IFT_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPc_IFT_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPc_IFT_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPc_IFT_U.Location = New System.Drawing.Point(363, 31)
        Me.cboPc_IFT_U.Name = "cboPc_IFT_U"
        Me.cboPc_IFT_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPc_IFT_U.Size = New System.Drawing.Size(73, 22)
        Me.cboPc_IFT_U.TabIndex = 6
        Me.cboPc_IFT_U.Tag = "APS"
        '
        'txtRock_Density
        '
        Me.txtRock_Density.AcceptsReturn = True
        Me.txtRock_Density.BackColor = System.Drawing.SystemColors.Window
        Me.txtRock_Density.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRock_Density.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRock_Density.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRock_Density.Location = New System.Drawing.Point(299, 6)
        Me.txtRock_Density.MaxLength = 0
        Me.txtRock_Density.Name = "txtRock_Density"
        Me.txtRock_Density.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRock_Density.Size = New System.Drawing.Size(57, 20)
        Me.txtRock_Density.TabIndex = 2
        Me.txtRock_Density.Tag = "APS"
        Me.txtRock_Density.Text = "0"
        '
        'cboRock_Density_U
        '
        Me.cboRock_Density_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboRock_Density_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRock_Density_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRock_Density_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRock_Density_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRock_Density_U.Location = New System.Drawing.Point(363, 5)
        Me.cboRock_Density_U.Name = "cboRock_Density_U"
        Me.cboRock_Density_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRock_Density_U.Size = New System.Drawing.Size(73, 22)
        Me.cboRock_Density_U.TabIndex = 3
        Me.cboRock_Density_U.Tag = "APS"
        '
        'FrameFit_Edit
        '
        Me.FrameFit_Edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FrameFit_Edit.Controls.Add(Me.cmdModifyPoints)
        Me.FrameFit_Edit.Controls.Add(Me.cmdLoadData)
        Me.FrameFit_Edit.Controls.Add(Me.cmdEditPoints)
        Me.FrameFit_Edit.Controls.Add(Me.cboFit_Type)
        Me.FrameFit_Edit.Controls.Add(Me.cmdFit)
        Me.FrameFit_Edit.Controls.Add(Me.cmdremove)
        Me.FrameFit_Edit.Controls.Add(Me.GroupBoxDataPoint_HS_LS)
        Me.FrameFit_Edit.Controls.Add(Me.GroupBoxDataPoint_APS)
        Me.FrameFit_Edit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFit_Edit.ForeColor = System.Drawing.Color.Black
        Me.FrameFit_Edit.Location = New System.Drawing.Point(2, 283)
        Me.FrameFit_Edit.Name = "FrameFit_Edit"
        Me.FrameFit_Edit.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFit_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFit_Edit.Size = New System.Drawing.Size(430, 184)
        Me.FrameFit_Edit.TabIndex = 31
        Me.FrameFit_Edit.TabStop = False
        Me.FrameFit_Edit.Text = "Data"
        '
        'cmdModifyPoints
        '
        Me.cmdModifyPoints.AutoSize = True
        Me.cmdModifyPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModifyPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModifyPoints.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModifyPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifyPoints.Location = New System.Drawing.Point(100, 120)
        Me.cmdModifyPoints.Name = "cmdModifyPoints"
        Me.cmdModifyPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModifyPoints.Size = New System.Drawing.Size(90, 26)
        Me.cmdModifyPoints.TabIndex = 3
        Me.cmdModifyPoints.Text = "view/modify"
        Me.cmdModifyPoints.UseVisualStyleBackColor = False
        '
        'cmdLoadData
        '
        Me.cmdLoadData.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdLoadData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoadData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadData.Location = New System.Drawing.Point(8, 120)
        Me.cmdLoadData.Name = "cmdLoadData"
        Me.cmdLoadData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadData.Size = New System.Drawing.Size(90, 26)
        Me.cmdLoadData.TabIndex = 2
        Me.cmdLoadData.Text = "load data"
        Me.cmdLoadData.UseVisualStyleBackColor = False
        '
        'cmdEditPoints
        '
        Me.cmdEditPoints.AutoSize = True
        Me.cmdEditPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEditPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditPoints.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditPoints.Location = New System.Drawing.Point(8, 152)
        Me.cmdEditPoints.Name = "cmdEditPoints"
        Me.cmdEditPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditPoints.Size = New System.Drawing.Size(42, 26)
        Me.cmdEditPoints.TabIndex = 5
        Me.cmdEditPoints.Text = "edit"
        Me.cmdEditPoints.UseVisualStyleBackColor = False
        '
        'cboFit_Type
        '
        Me.cboFit_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboFit_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFit_Type.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFit_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFit_Type.Location = New System.Drawing.Point(59, 153)
        Me.cboFit_Type.Name = "cboFit_Type"
        Me.cboFit_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFit_Type.Size = New System.Drawing.Size(101, 22)
        Me.cboFit_Type.TabIndex = 6
        Me.cboFit_Type.Text = "linear"
        '
        'cmdFit
        '
        Me.cmdFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFit.Location = New System.Drawing.Point(166, 152)
        Me.cmdFit.Name = "cmdFit"
        Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFit.Size = New System.Drawing.Size(33, 26)
        Me.cmdFit.TabIndex = 7
        Me.cmdFit.Text = "fit"
        Me.cmdFit.UseVisualStyleBackColor = False
        '
        'cmdremove
        '
        Me.cmdremove.AutoSize = True
        Me.cmdremove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdremove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdremove.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdremove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdremove.Location = New System.Drawing.Point(193, 120)
        Me.cmdremove.Name = "cmdremove"
        Me.cmdremove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdremove.Size = New System.Drawing.Size(65, 26)
        Me.cmdremove.TabIndex = 4
        Me.cmdremove.Text = "remove"
        Me.cmdremove.UseVisualStyleBackColor = False
        '
        'GroupBoxDataPoint_HS_LS
        '
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionViscosity_vs_Salinity)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionWeightKrNonRef)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionWeightKrRef)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.lblWeithing_KrPc)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionWeightPc)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionPcHS)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionPcLS)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.lblHS)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.lblLS)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionKrHSNonRef)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionKrHSRef)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionKrLSNonRef)
        Me.GroupBoxDataPoint_HS_LS.Controls.Add(Me.optionKrLSRef)
        Me.GroupBoxDataPoint_HS_LS.Location = New System.Drawing.Point(8, 13)
        Me.GroupBoxDataPoint_HS_LS.Name = "GroupBoxDataPoint_HS_LS"
        Me.GroupBoxDataPoint_HS_LS.Size = New System.Drawing.Size(415, 101)
        Me.GroupBoxDataPoint_HS_LS.TabIndex = 0
        Me.GroupBoxDataPoint_HS_LS.TabStop = False
        Me.GroupBoxDataPoint_HS_LS.Tag = "HS_LS"
        '
        'optionViscosity_vs_Salinity
        '
        Me.optionViscosity_vs_Salinity.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionViscosity_vs_Salinity.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionViscosity_vs_Salinity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionViscosity_vs_Salinity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionViscosity_vs_Salinity.Location = New System.Drawing.Point(149, 20)
        Me.optionViscosity_vs_Salinity.Name = "optionViscosity_vs_Salinity"
        Me.optionViscosity_vs_Salinity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optionViscosity_vs_Salinity.Size = New System.Drawing.Size(160, 22)
        Me.optionViscosity_vs_Salinity.TabIndex = 8
        Me.optionViscosity_vs_Salinity.Tag = "87"
        Me.optionViscosity_vs_Salinity.Text = "water viscosity(salinity 1)"
        Me.optionViscosity_vs_Salinity.UseVisualStyleBackColor = False
        '
        'optionWeightKrNonRef
        '
        Me.optionWeightKrNonRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionWeightKrNonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionWeightKrNonRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWeightKrNonRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionWeightKrNonRef.Location = New System.Drawing.Point(294, 58)
        Me.optionWeightKrNonRef.Name = "optionWeightKrNonRef"
        Me.optionWeightKrNonRef.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optionWeightKrNonRef.Size = New System.Drawing.Size(116, 20)
        Me.optionWeightKrNonRef.TabIndex = 11
        Me.optionWeightKrNonRef.TabStop = True
        Me.optionWeightKrNonRef.Tag = "84"
        Me.optionWeightKrNonRef.Text = "Kr NonRef"
        Me.optionWeightKrNonRef.UseVisualStyleBackColor = False
        Me.optionWeightKrNonRef.Visible = False
        '
        'optionWeightKrRef
        '
        Me.optionWeightKrRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionWeightKrRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionWeightKrRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWeightKrRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionWeightKrRef.Location = New System.Drawing.Point(294, 40)
        Me.optionWeightKrRef.Name = "optionWeightKrRef"
        Me.optionWeightKrRef.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optionWeightKrRef.Size = New System.Drawing.Size(116, 21)
        Me.optionWeightKrRef.TabIndex = 7
        Me.optionWeightKrRef.TabStop = True
        Me.optionWeightKrRef.Tag = "83"
        Me.optionWeightKrRef.Text = "Kr Ref"
        Me.optionWeightKrRef.UseVisualStyleBackColor = False
        Me.optionWeightKrRef.Visible = False
        '
        'lblWeithing_KrPc
        '
        Me.lblWeithing_KrPc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeithing_KrPc.Location = New System.Drawing.Point(292, 29)
        Me.lblWeithing_KrPc.Name = "lblWeithing_KrPc"
        Me.lblWeithing_KrPc.Size = New System.Drawing.Size(123, 17)
        Me.lblWeithing_KrPc.TabIndex = 4
        Me.lblWeithing_KrPc.Text = "weighting vs conc."
        Me.lblWeithing_KrPc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWeithing_KrPc.Visible = False
        '
        'optionWeightPc
        '
        Me.optionWeightPc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionWeightPc.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionWeightPc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionWeightPc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionWeightPc.Location = New System.Drawing.Point(294, 75)
        Me.optionWeightPc.Name = "optionWeightPc"
        Me.optionWeightPc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optionWeightPc.Size = New System.Drawing.Size(116, 21)
        Me.optionWeightPc.TabIndex = 12
        Me.optionWeightPc.TabStop = True
        Me.optionWeightPc.Tag = "85"
        Me.optionWeightPc.Text = "Pc"
        Me.optionWeightPc.UseVisualStyleBackColor = False
        Me.optionWeightPc.Visible = False
        '
        'optionPcHS
        '
        Me.optionPcHS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionPcHS.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionPcHS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionPcHS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionPcHS.Location = New System.Drawing.Point(115, 60)
        Me.optionPcHS.Name = "optionPcHS"
        Me.optionPcHS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionPcHS.Size = New System.Drawing.Size(16, 17)
        Me.optionPcHS.TabIndex = 10
        Me.optionPcHS.TabStop = True
        Me.optionPcHS.Tag = "81"
        Me.optionPcHS.UseVisualStyleBackColor = False
        '
        'optionPcLS
        '
        Me.optionPcLS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionPcLS.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionPcLS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionPcLS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionPcLS.Location = New System.Drawing.Point(4, 60)
        Me.optionPcLS.Name = "optionPcLS"
        Me.optionPcLS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optionPcLS.Size = New System.Drawing.Size(101, 17)
        Me.optionPcLS.TabIndex = 9
        Me.optionPcLS.TabStop = True
        Me.optionPcLS.Tag = "80"
        Me.optionPcLS.Text = "Pc"
        Me.optionPcLS.UseVisualStyleBackColor = False
        '
        'lblHS
        '
        Me.lblHS.AutoSize = True
        Me.lblHS.BackColor = System.Drawing.Color.Transparent
        Me.lblHS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHS.Location = New System.Drawing.Point(110, 10)
        Me.lblHS.Name = "lblHS"
        Me.lblHS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHS.Size = New System.Drawing.Size(21, 14)
        Me.lblHS.TabIndex = 1
        Me.lblHS.Text = "HS"
        '
        'lblLS
        '
        Me.lblLS.AutoSize = True
        Me.lblLS.BackColor = System.Drawing.Color.Transparent
        Me.lblLS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLS.Location = New System.Drawing.Point(89, 10)
        Me.lblLS.Name = "lblLS"
        Me.lblLS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLS.Size = New System.Drawing.Size(20, 14)
        Me.lblLS.TabIndex = 0
        Me.lblLS.Text = "LS"
        '
        'optionKrHSNonRef
        '
        Me.optionKrHSNonRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionKrHSNonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionKrHSNonRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionKrHSNonRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionKrHSNonRef.Location = New System.Drawing.Point(115, 43)
        Me.optionKrHSNonRef.Name = "optionKrHSNonRef"
        Me.optionKrHSNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionKrHSNonRef.Size = New System.Drawing.Size(16, 17)
        Me.optionKrHSNonRef.TabIndex = 6
        Me.optionKrHSNonRef.TabStop = True
        Me.optionKrHSNonRef.Tag = "78"
        Me.optionKrHSNonRef.UseVisualStyleBackColor = False
        '
        'optionKrHSRef
        '
        Me.optionKrHSRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionKrHSRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionKrHSRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionKrHSRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionKrHSRef.Location = New System.Drawing.Point(115, 25)
        Me.optionKrHSRef.Name = "optionKrHSRef"
        Me.optionKrHSRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionKrHSRef.Size = New System.Drawing.Size(16, 21)
        Me.optionKrHSRef.TabIndex = 3
        Me.optionKrHSRef.TabStop = True
        Me.optionKrHSRef.Tag = "76"
        Me.optionKrHSRef.UseVisualStyleBackColor = False
        '
        'optionKrLSNonRef
        '
        Me.optionKrLSNonRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionKrLSNonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionKrLSNonRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionKrLSNonRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionKrLSNonRef.Location = New System.Drawing.Point(4, 44)
        Me.optionKrLSNonRef.Name = "optionKrLSNonRef"
        Me.optionKrLSNonRef.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optionKrLSNonRef.Size = New System.Drawing.Size(101, 15)
        Me.optionKrLSNonRef.TabIndex = 5
        Me.optionKrLSNonRef.TabStop = True
        Me.optionKrLSNonRef.Tag = "77"
        Me.optionKrLSNonRef.Text = "K NonRef"
        Me.optionKrLSNonRef.UseVisualStyleBackColor = False
        '
        'optionKrLSRef
        '
        Me.optionKrLSRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionKrLSRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionKrLSRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionKrLSRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionKrLSRef.Location = New System.Drawing.Point(4, 25)
        Me.optionKrLSRef.Name = "optionKrLSRef"
        Me.optionKrLSRef.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optionKrLSRef.Size = New System.Drawing.Size(101, 21)
        Me.optionKrLSRef.TabIndex = 2
        Me.optionKrLSRef.TabStop = True
        Me.optionKrLSRef.Tag = "75"
        Me.optionKrLSRef.Text = "K Ref"
        Me.optionKrLSRef.UseVisualStyleBackColor = False
        '
        'GroupBoxDataPoint_APS
        '
        Me.GroupBoxDataPoint_APS.Controls.Add(Me.optionReductionFactor)
        Me.GroupBoxDataPoint_APS.Controls.Add(Me.optionKrmax_NonRef)
        Me.GroupBoxDataPoint_APS.Controls.Add(Me.optionKrmax_Ref)
        Me.GroupBoxDataPoint_APS.Controls.Add(Me.optionDesaturationCurve)
        Me.GroupBoxDataPoint_APS.Controls.Add(Me.optionIFT)
        Me.GroupBoxDataPoint_APS.Controls.Add(Me.optionViscosity_RefFluid)
        Me.GroupBoxDataPoint_APS.Location = New System.Drawing.Point(8, 18)
        Me.GroupBoxDataPoint_APS.Name = "GroupBoxDataPoint_APS"
        Me.GroupBoxDataPoint_APS.Size = New System.Drawing.Size(184, 98)
        Me.GroupBoxDataPoint_APS.TabIndex = 1
        Me.GroupBoxDataPoint_APS.TabStop = False
        Me.GroupBoxDataPoint_APS.Tag = "APS"
        Me.GroupBoxDataPoint_APS.Text = "GroupBox1"
        '
        'optionReductionFactor
        '
        Me.optionReductionFactor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionReductionFactor.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionReductionFactor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionReductionFactor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionReductionFactor.Location = New System.Drawing.Point(112, 74)
        Me.optionReductionFactor.Name = "optionReductionFactor"
        Me.optionReductionFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionReductionFactor.Size = New System.Drawing.Size(70, 18)
        Me.optionReductionFactor.TabIndex = 5
        Me.optionReductionFactor.TabStop = True
        Me.optionReductionFactor.Tag = "74"
        Me.optionReductionFactor.Text = "Rk(Crp)"
        Me.optionReductionFactor.UseVisualStyleBackColor = False
        '
        'optionKrmax_NonRef
        '
        Me.optionKrmax_NonRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionKrmax_NonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionKrmax_NonRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionKrmax_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionKrmax_NonRef.Location = New System.Drawing.Point(4, 38)
        Me.optionKrmax_NonRef.Name = "optionKrmax_NonRef"
        Me.optionKrmax_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionKrmax_NonRef.Size = New System.Drawing.Size(165, 17)
        Me.optionKrmax_NonRef.TabIndex = 2
        Me.optionKrmax_NonRef.TabStop = True
        Me.optionKrmax_NonRef.Tag = "72"
        Me.optionKrmax_NonRef.Text = "Kmax NonRef"
        Me.optionKrmax_NonRef.UseVisualStyleBackColor = False
        '
        'optionKrmax_Ref
        '
        Me.optionKrmax_Ref.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionKrmax_Ref.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionKrmax_Ref.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionKrmax_Ref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionKrmax_Ref.Location = New System.Drawing.Point(4, 20)
        Me.optionKrmax_Ref.Name = "optionKrmax_Ref"
        Me.optionKrmax_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionKrmax_Ref.Size = New System.Drawing.Size(165, 17)
        Me.optionKrmax_Ref.TabIndex = 1
        Me.optionKrmax_Ref.TabStop = True
        Me.optionKrmax_Ref.Tag = "73"
        Me.optionKrmax_Ref.Text = "Kmax Ref"
        Me.optionKrmax_Ref.UseVisualStyleBackColor = False
        '
        'optionDesaturationCurve
        '
        Me.optionDesaturationCurve.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionDesaturationCurve.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionDesaturationCurve.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionDesaturationCurve.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionDesaturationCurve.Location = New System.Drawing.Point(4, 74)
        Me.optionDesaturationCurve.Name = "optionDesaturationCurve"
        Me.optionDesaturationCurve.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionDesaturationCurve.Size = New System.Drawing.Size(102, 18)
        Me.optionDesaturationCurve.TabIndex = 4
        Me.optionDesaturationCurve.TabStop = True
        Me.optionDesaturationCurve.Tag = "71"
        Me.optionDesaturationCurve.Text = "Sor(Log10(Nc))"
        Me.optionDesaturationCurve.UseVisualStyleBackColor = False
        '
        'optionIFT
        '
        Me.optionIFT.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionIFT.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionIFT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionIFT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionIFT.Location = New System.Drawing.Point(4, 56)
        Me.optionIFT.Name = "optionIFT"
        Me.optionIFT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionIFT.Size = New System.Drawing.Size(61, 17)
        Me.optionIFT.TabIndex = 3
        Me.optionIFT.TabStop = True
        Me.optionIFT.Tag = "70"
        Me.optionIFT.Text = "IFT(Cs)"
        Me.optionIFT.UseVisualStyleBackColor = False
        '
        'optionViscosity_RefFluid
        '
        Me.optionViscosity_RefFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionViscosity_RefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionViscosity_RefFluid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionViscosity_RefFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionViscosity_RefFluid.Location = New System.Drawing.Point(4, 2)
        Me.optionViscosity_RefFluid.Name = "optionViscosity_RefFluid"
        Me.optionViscosity_RefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionViscosity_RefFluid.Size = New System.Drawing.Size(165, 17)
        Me.optionViscosity_RefFluid.TabIndex = 0
        Me.optionViscosity_RefFluid.TabStop = True
        Me.optionViscosity_RefFluid.Tag = "69"
        Me.optionViscosity_RefFluid.Text = "Ref fluid viscosity"
        Me.optionViscosity_RefFluid.UseVisualStyleBackColor = False
        '
        'txtVolume_exclusion
        '
        Me.txtVolume_exclusion.AcceptsReturn = True
        Me.txtVolume_exclusion.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolume_exclusion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolume_exclusion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolume_exclusion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolume_exclusion.Location = New System.Drawing.Point(363, 68)
        Me.txtVolume_exclusion.MaxLength = 0
        Me.txtVolume_exclusion.Name = "txtVolume_exclusion"
        Me.txtVolume_exclusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolume_exclusion.Size = New System.Drawing.Size(73, 20)
        Me.txtVolume_exclusion.TabIndex = 9
        Me.txtVolume_exclusion.Tag = "APS"
        Me.txtVolume_exclusion.Text = "0"
        '
        'FrameLangmuir
        '
        Me.FrameLangmuir.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLangmuir.Controls.Add(Me.cbob_Polymer_U)
        Me.FrameLangmuir.Controls.Add(Me.cbob_Alkali_U)
        Me.FrameLangmuir.Controls.Add(Me.txtb_Alkali)
        Me.FrameLangmuir.Controls.Add(Me.cbob_Surfactant_U)
        Me.FrameLangmuir.Controls.Add(Me.txtb_Surfactant)
        Me.FrameLangmuir.Controls.Add(Me.cboCmax_Surfactant_U)
        Me.FrameLangmuir.Controls.Add(Me.txtCmax_Surfactant)
        Me.FrameLangmuir.Controls.Add(Me.txtb_Polymer)
        Me.FrameLangmuir.Controls.Add(Me.cboCmax_Polymer_U)
        Me.FrameLangmuir.Controls.Add(Me.txtCmax_Polymer)
        Me.FrameLangmuir.Controls.Add(Me.lblEquation_Langmuir)
        Me.FrameLangmuir.Controls.Add(Me.lbl_title_Polymer)
        Me.FrameLangmuir.Controls.Add(Me.txtCmax_Alkali)
        Me.FrameLangmuir.Controls.Add(Me.lbl_title_Surfactants)
        Me.FrameLangmuir.Controls.Add(Me.cboCmax_Alkali_U)
        Me.FrameLangmuir.Controls.Add(Me.lblb_Surfactant)
        Me.FrameLangmuir.Controls.Add(Me.lblCmax_Surfactant)
        Me.FrameLangmuir.Controls.Add(Me.lblb_Polymer)
        Me.FrameLangmuir.Controls.Add(Me.lblCmax_Polymer)
        Me.FrameLangmuir.Controls.Add(Me.lblb_Alkali)
        Me.FrameLangmuir.Controls.Add(Me.lbl_title_Alkali)
        Me.FrameLangmuir.Controls.Add(Me.lblCmax_Alkali)
        Me.FrameLangmuir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FrameLangmuir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLangmuir.Location = New System.Drawing.Point(4, 42)
        Me.FrameLangmuir.Name = "FrameLangmuir"
        Me.FrameLangmuir.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameLangmuir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLangmuir.Size = New System.Drawing.Size(196, 225)
        Me.FrameLangmuir.TabIndex = 7
        Me.FrameLangmuir.TabStop = False
        Me.FrameLangmuir.Tag = "APS"
        Me.FrameLangmuir.Text = "Langmuir parameters"
        '
        'cbob_Polymer_U
        '
        Me.cbob_Polymer_U.BackColor = System.Drawing.SystemColors.Window
        Me.cbob_Polymer_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbob_Polymer_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbob_Polymer_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbob_Polymer_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbob_Polymer_U.Location = New System.Drawing.Point(115, 198)
        Me.cbob_Polymer_U.Name = "cbob_Polymer_U"
        Me.cbob_Polymer_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbob_Polymer_U.Size = New System.Drawing.Size(73, 22)
        Me.cbob_Polymer_U.TabIndex = 21
        Me.cbob_Polymer_U.Tag = "APS"
        '
        'cbob_Surfactant_U
        '
        Me.cbob_Surfactant_U.BackColor = System.Drawing.SystemColors.Window
        Me.cbob_Surfactant_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbob_Surfactant_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbob_Surfactant_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbob_Surfactant_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbob_Surfactant_U.Location = New System.Drawing.Point(115, 138)
        Me.cbob_Surfactant_U.Name = "cbob_Surfactant_U"
        Me.cbob_Surfactant_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbob_Surfactant_U.Size = New System.Drawing.Size(73, 22)
        Me.cbob_Surfactant_U.TabIndex = 14
        Me.cbob_Surfactant_U.Tag = "APS"
        '
        'txtb_Surfactant
        '
        Me.txtb_Surfactant.AcceptsReturn = True
        Me.txtb_Surfactant.BackColor = System.Drawing.SystemColors.Window
        Me.txtb_Surfactant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtb_Surfactant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtb_Surfactant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtb_Surfactant.Location = New System.Drawing.Point(55, 138)
        Me.txtb_Surfactant.MaxLength = 0
        Me.txtb_Surfactant.Name = "txtb_Surfactant"
        Me.txtb_Surfactant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtb_Surfactant.Size = New System.Drawing.Size(57, 20)
        Me.txtb_Surfactant.TabIndex = 13
        Me.txtb_Surfactant.Tag = "APS"
        Me.txtb_Surfactant.Text = "0"
        '
        'cboCmax_Surfactant_U
        '
        Me.cboCmax_Surfactant_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboCmax_Surfactant_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCmax_Surfactant_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmax_Surfactant_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCmax_Surfactant_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCmax_Surfactant_U.Location = New System.Drawing.Point(115, 112)
        Me.cboCmax_Surfactant_U.Name = "cboCmax_Surfactant_U"
        Me.cboCmax_Surfactant_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCmax_Surfactant_U.Size = New System.Drawing.Size(73, 22)
        Me.cboCmax_Surfactant_U.TabIndex = 11
        Me.cboCmax_Surfactant_U.Tag = "APS"
        '
        'txtCmax_Surfactant
        '
        Me.txtCmax_Surfactant.AcceptsReturn = True
        Me.txtCmax_Surfactant.BackColor = System.Drawing.SystemColors.Window
        Me.txtCmax_Surfactant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCmax_Surfactant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCmax_Surfactant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCmax_Surfactant.Location = New System.Drawing.Point(55, 114)
        Me.txtCmax_Surfactant.MaxLength = 0
        Me.txtCmax_Surfactant.Name = "txtCmax_Surfactant"
        Me.txtCmax_Surfactant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCmax_Surfactant.Size = New System.Drawing.Size(57, 20)
        Me.txtCmax_Surfactant.TabIndex = 10
        Me.txtCmax_Surfactant.Tag = "APS"
        Me.txtCmax_Surfactant.Text = "0"
        '
        'txtb_Polymer
        '
        Me.txtb_Polymer.AcceptsReturn = True
        Me.txtb_Polymer.BackColor = System.Drawing.SystemColors.Window
        Me.txtb_Polymer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtb_Polymer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtb_Polymer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtb_Polymer.Location = New System.Drawing.Point(55, 198)
        Me.txtb_Polymer.MaxLength = 0
        Me.txtb_Polymer.Name = "txtb_Polymer"
        Me.txtb_Polymer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtb_Polymer.Size = New System.Drawing.Size(57, 20)
        Me.txtb_Polymer.TabIndex = 20
        Me.txtb_Polymer.Tag = "APS"
        Me.txtb_Polymer.Text = "0"
        '
        'cboCmax_Polymer_U
        '
        Me.cboCmax_Polymer_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboCmax_Polymer_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCmax_Polymer_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmax_Polymer_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCmax_Polymer_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCmax_Polymer_U.Location = New System.Drawing.Point(115, 172)
        Me.cboCmax_Polymer_U.Name = "cboCmax_Polymer_U"
        Me.cboCmax_Polymer_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCmax_Polymer_U.Size = New System.Drawing.Size(73, 22)
        Me.cboCmax_Polymer_U.TabIndex = 18
        Me.cboCmax_Polymer_U.Tag = "APS"
        '
        'txtCmax_Polymer
        '
        Me.txtCmax_Polymer.AcceptsReturn = True
        Me.txtCmax_Polymer.BackColor = System.Drawing.SystemColors.Window
        Me.txtCmax_Polymer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCmax_Polymer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCmax_Polymer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCmax_Polymer.Location = New System.Drawing.Point(55, 174)
        Me.txtCmax_Polymer.MaxLength = 0
        Me.txtCmax_Polymer.Name = "txtCmax_Polymer"
        Me.txtCmax_Polymer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCmax_Polymer.Size = New System.Drawing.Size(57, 20)
        Me.txtCmax_Polymer.TabIndex = 17
        Me.txtCmax_Polymer.Tag = "APS"
        Me.txtCmax_Polymer.Text = "0"
        '
        'lblEquation_Langmuir
        '
        Me.lblEquation_Langmuir.AutoSize = True
        Me.lblEquation_Langmuir.BackColor = System.Drawing.Color.Transparent
        Me.lblEquation_Langmuir.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquation_Langmuir.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquation_Langmuir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquation_Langmuir.Location = New System.Drawing.Point(15, 15)
        Me.lblEquation_Langmuir.Name = "lblEquation_Langmuir"
        Me.lblEquation_Langmuir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquation_Langmuir.Size = New System.Drawing.Size(117, 14)
        Me.lblEquation_Langmuir.TabIndex = 0
        Me.lblEquation_Langmuir.Text = "Cs = Cmax bC/(1 + bC)"
        Me.lblEquation_Langmuir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_title_Polymer
        '
        Me.lbl_title_Polymer.AutoSize = True
        Me.lbl_title_Polymer.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title_Polymer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_title_Polymer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title_Polymer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_title_Polymer.Location = New System.Drawing.Point(4, 159)
        Me.lbl_title_Polymer.Name = "lbl_title_Polymer"
        Me.lbl_title_Polymer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title_Polymer.Size = New System.Drawing.Size(53, 14)
        Me.lbl_title_Polymer.TabIndex = 15
        Me.lbl_title_Polymer.Text = "Polymer"
        '
        'lbl_title_Surfactants
        '
        Me.lbl_title_Surfactants.AutoSize = True
        Me.lbl_title_Surfactants.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title_Surfactants.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_title_Surfactants.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title_Surfactants.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_title_Surfactants.Location = New System.Drawing.Point(4, 97)
        Me.lbl_title_Surfactants.Name = "lbl_title_Surfactants"
        Me.lbl_title_Surfactants.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title_Surfactants.Size = New System.Drawing.Size(70, 14)
        Me.lbl_title_Surfactants.TabIndex = 8
        Me.lbl_title_Surfactants.Text = "Surfactants"
        '
        'lblb_Surfactant
        '
        Me.lblb_Surfactant.BackColor = System.Drawing.Color.Transparent
        Me.lblb_Surfactant.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblb_Surfactant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblb_Surfactant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblb_Surfactant.Location = New System.Drawing.Point(4, 141)
        Me.lblb_Surfactant.Name = "lblb_Surfactant"
        Me.lblb_Surfactant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblb_Surfactant.Size = New System.Drawing.Size(41, 13)
        Me.lblb_Surfactant.TabIndex = 12
        Me.lblb_Surfactant.Text = "b"
        '
        'lblCmax_Surfactant
        '
        Me.lblCmax_Surfactant.AutoSize = True
        Me.lblCmax_Surfactant.BackColor = System.Drawing.Color.Transparent
        Me.lblCmax_Surfactant.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCmax_Surfactant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCmax_Surfactant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCmax_Surfactant.Location = New System.Drawing.Point(4, 117)
        Me.lblCmax_Surfactant.Name = "lblCmax_Surfactant"
        Me.lblCmax_Surfactant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCmax_Surfactant.Size = New System.Drawing.Size(34, 14)
        Me.lblCmax_Surfactant.TabIndex = 9
        Me.lblCmax_Surfactant.Text = "Cmax"
        '
        'lblb_Polymer
        '
        Me.lblb_Polymer.AutoSize = True
        Me.lblb_Polymer.BackColor = System.Drawing.Color.Transparent
        Me.lblb_Polymer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblb_Polymer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblb_Polymer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblb_Polymer.Location = New System.Drawing.Point(7, 200)
        Me.lblb_Polymer.Name = "lblb_Polymer"
        Me.lblb_Polymer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblb_Polymer.Size = New System.Drawing.Size(13, 14)
        Me.lblb_Polymer.TabIndex = 19
        Me.lblb_Polymer.Text = "b"
        '
        'lblCmax_Polymer
        '
        Me.lblCmax_Polymer.AutoSize = True
        Me.lblCmax_Polymer.BackColor = System.Drawing.Color.Transparent
        Me.lblCmax_Polymer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCmax_Polymer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCmax_Polymer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCmax_Polymer.Location = New System.Drawing.Point(4, 177)
        Me.lblCmax_Polymer.Name = "lblCmax_Polymer"
        Me.lblCmax_Polymer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCmax_Polymer.Size = New System.Drawing.Size(34, 14)
        Me.lblCmax_Polymer.TabIndex = 16
        Me.lblCmax_Polymer.Text = "Cmax"
        '
        'lblb_Alkali
        '
        Me.lblb_Alkali.BackColor = System.Drawing.Color.Transparent
        Me.lblb_Alkali.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblb_Alkali.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblb_Alkali.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblb_Alkali.Location = New System.Drawing.Point(4, 78)
        Me.lblb_Alkali.Name = "lblb_Alkali"
        Me.lblb_Alkali.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblb_Alkali.Size = New System.Drawing.Size(41, 13)
        Me.lblb_Alkali.TabIndex = 5
        Me.lblb_Alkali.Text = "b"
        '
        'lbl_title_Alkali
        '
        Me.lbl_title_Alkali.AutoSize = True
        Me.lbl_title_Alkali.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title_Alkali.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_title_Alkali.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_title_Alkali.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_title_Alkali.Location = New System.Drawing.Point(4, 34)
        Me.lbl_title_Alkali.Name = "lbl_title_Alkali"
        Me.lbl_title_Alkali.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title_Alkali.Size = New System.Drawing.Size(38, 15)
        Me.lbl_title_Alkali.TabIndex = 1
        Me.lbl_title_Alkali.Text = "Alkali"
        '
        'lblCmax_Alkali
        '
        Me.lblCmax_Alkali.AutoSize = True
        Me.lblCmax_Alkali.BackColor = System.Drawing.Color.Transparent
        Me.lblCmax_Alkali.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCmax_Alkali.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCmax_Alkali.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCmax_Alkali.Location = New System.Drawing.Point(4, 54)
        Me.lblCmax_Alkali.Name = "lblCmax_Alkali"
        Me.lblCmax_Alkali.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCmax_Alkali.Size = New System.Drawing.Size(34, 14)
        Me.lblCmax_Alkali.TabIndex = 2
        Me.lblCmax_Alkali.Text = "Cmax"
        '
        'lblPolymer
        '
        Me.lblPolymer.AutoSize = True
        Me.lblPolymer.BackColor = System.Drawing.Color.Transparent
        Me.lblPolymer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPolymer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPolymer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPolymer.Location = New System.Drawing.Point(206, 55)
        Me.lblPolymer.Name = "lblPolymer"
        Me.lblPolymer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPolymer.Size = New System.Drawing.Size(98, 15)
        Me.lblPolymer.TabIndex = 8
        Me.lblPolymer.Tag = "APS"
        Me.lblPolymer.Text = "Polymer factors"
        '
        'lblC_initial_Alkali
        '
        Me.lblC_initial_Alkali.AutoSize = True
        Me.lblC_initial_Alkali.BackColor = System.Drawing.Color.Transparent
        Me.lblC_initial_Alkali.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblC_initial_Alkali.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC_initial_Alkali.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC_initial_Alkali.Location = New System.Drawing.Point(211, 113)
        Me.lblC_initial_Alkali.Name = "lblC_initial_Alkali"
        Me.lblC_initial_Alkali.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblC_initial_Alkali.Size = New System.Drawing.Size(32, 14)
        Me.lblC_initial_Alkali.TabIndex = 12
        Me.lblC_initial_Alkali.Tag = "APS"
        Me.lblC_initial_Alkali.Text = "Alkali"
        '
        'lblC_initial_Surfactant
        '
        Me.lblC_initial_Surfactant.AutoSize = True
        Me.lblC_initial_Surfactant.BackColor = System.Drawing.Color.Transparent
        Me.lblC_initial_Surfactant.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblC_initial_Surfactant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC_initial_Surfactant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC_initial_Surfactant.Location = New System.Drawing.Point(211, 139)
        Me.lblC_initial_Surfactant.Name = "lblC_initial_Surfactant"
        Me.lblC_initial_Surfactant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblC_initial_Surfactant.Size = New System.Drawing.Size(58, 14)
        Me.lblC_initial_Surfactant.TabIndex = 15
        Me.lblC_initial_Surfactant.Tag = "APS"
        Me.lblC_initial_Surfactant.Text = "Surfactant"
        '
        'lblC_initial_Polymer
        '
        Me.lblC_initial_Polymer.AutoSize = True
        Me.lblC_initial_Polymer.BackColor = System.Drawing.Color.Transparent
        Me.lblC_initial_Polymer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblC_initial_Polymer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC_initial_Polymer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC_initial_Polymer.Location = New System.Drawing.Point(211, 164)
        Me.lblC_initial_Polymer.Name = "lblC_initial_Polymer"
        Me.lblC_initial_Polymer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblC_initial_Polymer.Size = New System.Drawing.Size(45, 14)
        Me.lblC_initial_Polymer.TabIndex = 18
        Me.lblC_initial_Polymer.Tag = "APS"
        Me.lblC_initial_Polymer.Text = "Polymer"
        '
        'lbl_title_initial_C
        '
        Me.lbl_title_initial_C.AutoSize = True
        Me.lbl_title_initial_C.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title_initial_C.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_title_initial_C.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_title_initial_C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_title_initial_C.Location = New System.Drawing.Point(206, 91)
        Me.lbl_title_initial_C.Name = "lbl_title_initial_C"
        Me.lbl_title_initial_C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title_initial_C.Size = New System.Drawing.Size(155, 15)
        Me.lbl_title_initial_C.TabIndex = 11
        Me.lbl_title_initial_C.Text = "Initial core concentrations"
        '
        'lblPc_IFT
        '
        Me.lblPc_IFT.AutoSize = True
        Me.lblPc_IFT.BackColor = System.Drawing.Color.Transparent
        Me.lblPc_IFT.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPc_IFT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPc_IFT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPc_IFT.Location = New System.Drawing.Point(239, 35)
        Me.lblPc_IFT.Name = "lblPc_IFT"
        Me.lblPc_IFT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPc_IFT.Size = New System.Drawing.Size(36, 14)
        Me.lblPc_IFT.TabIndex = 4
        Me.lblPc_IFT.Tag = "APS"
        Me.lblPc_IFT.Text = "Pc IFT"
        '
        'lblRock_Density
        '
        Me.lblRock_Density.AutoSize = True
        Me.lblRock_Density.BackColor = System.Drawing.Color.Transparent
        Me.lblRock_Density.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRock_Density.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRock_Density.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRock_Density.Location = New System.Drawing.Point(209, 10)
        Me.lblRock_Density.Name = "lblRock_Density"
        Me.lblRock_Density.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRock_Density.Size = New System.Drawing.Size(66, 14)
        Me.lblRock_Density.TabIndex = 1
        Me.lblRock_Density.Tag = "APS"
        Me.lblRock_Density.Text = "rock density"
        '
        'lblVolume_exclusion
        '
        Me.lblVolume_exclusion.AutoSize = True
        Me.lblVolume_exclusion.BackColor = System.Drawing.Color.Transparent
        Me.lblVolume_exclusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVolume_exclusion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolume_exclusion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVolume_exclusion.Location = New System.Drawing.Point(210, 72)
        Me.lblVolume_exclusion.Name = "lblVolume_exclusion"
        Me.lblVolume_exclusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVolume_exclusion.Size = New System.Drawing.Size(123, 14)
        Me.lblVolume_exclusion.TabIndex = 10
        Me.lblVolume_exclusion.Tag = "APS"
        Me.lblVolume_exclusion.Text = "Volume exclusion factor"
        '
        'cboLS_U
        '
        Me.cboLS_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboLS_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLS_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLS_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLS_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLS_U.Location = New System.Drawing.Point(363, 226)
        Me.cboLS_U.Name = "cboLS_U"
        Me.cboLS_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLS_U.Size = New System.Drawing.Size(73, 22)
        Me.cboLS_U.TabIndex = 27
        Me.cboLS_U.Tag = "HS_LS"
        '
        'txtLS
        '
        Me.txtLS.AcceptsReturn = True
        Me.txtLS.BackColor = System.Drawing.SystemColors.Window
        Me.txtLS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLS.Location = New System.Drawing.Point(297, 227)
        Me.txtLS.MaxLength = 0
        Me.txtLS.Name = "txtLS"
        Me.txtLS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLS.Size = New System.Drawing.Size(57, 20)
        Me.txtLS.TabIndex = 26
        Me.txtLS.Tag = "HS_LS"
        Me.txtLS.Text = "0"
        '
        'lbl_S_LS
        '
        Me.lbl_S_LS.AutoSize = True
        Me.lbl_S_LS.BackColor = System.Drawing.Color.Transparent
        Me.lbl_S_LS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_LS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_S_LS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_LS.Location = New System.Drawing.Point(211, 230)
        Me.lbl_S_LS.Name = "lbl_S_LS"
        Me.lbl_S_LS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_LS.Size = New System.Drawing.Size(65, 14)
        Me.lbl_S_LS.TabIndex = 25
        Me.lbl_S_LS.Tag = "HS_LS"
        Me.lbl_S_LS.Text = "Low salinity"
        '
        'cboHS_U
        '
        Me.cboHS_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboHS_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboHS_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHS_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHS_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboHS_U.Location = New System.Drawing.Point(363, 252)
        Me.cboHS_U.Name = "cboHS_U"
        Me.cboHS_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHS_U.Size = New System.Drawing.Size(73, 22)
        Me.cboHS_U.TabIndex = 30
        Me.cboHS_U.Tag = "HS_LS"
        '
        'txtHS
        '
        Me.txtHS.AcceptsReturn = True
        Me.txtHS.BackColor = System.Drawing.SystemColors.Window
        Me.txtHS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHS.Location = New System.Drawing.Point(297, 253)
        Me.txtHS.MaxLength = 0
        Me.txtHS.Name = "txtHS"
        Me.txtHS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHS.Size = New System.Drawing.Size(57, 20)
        Me.txtHS.TabIndex = 29
        Me.txtHS.Tag = "HS_LS"
        Me.txtHS.Text = "0"
        '
        'lbl_S_HS
        '
        Me.lbl_S_HS.AutoSize = True
        Me.lbl_S_HS.BackColor = System.Drawing.Color.Transparent
        Me.lbl_S_HS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_S_HS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_S_HS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_S_HS.Location = New System.Drawing.Point(211, 256)
        Me.lbl_S_HS.Name = "lbl_S_HS"
        Me.lbl_S_HS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_S_HS.Size = New System.Drawing.Size(64, 14)
        Me.lbl_S_HS.TabIndex = 28
        Me.lbl_S_HS.Tag = "HS_LS"
        Me.lbl_S_HS.Text = "High salinity"
        '
        'cboEOR_Type
        '
        Me.cboEOR_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboEOR_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEOR_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEOR_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEOR_Type.Items.AddRange(New Object() {"Surfactant-Polymer", "Low and high salinity"})
        Me.cboEOR_Type.Location = New System.Drawing.Point(4, 11)
        Me.cboEOR_Type.Name = "cboEOR_Type"
        Me.cboEOR_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEOR_Type.Size = New System.Drawing.Size(193, 22)
        Me.cboEOR_Type.TabIndex = 0
        '
        'cboC_initial_Salinity_U
        '
        Me.cboC_initial_Salinity_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboC_initial_Salinity_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboC_initial_Salinity_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC_initial_Salinity_U.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboC_initial_Salinity_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboC_initial_Salinity_U.Location = New System.Drawing.Point(363, 186)
        Me.cboC_initial_Salinity_U.Name = "cboC_initial_Salinity_U"
        Me.cboC_initial_Salinity_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboC_initial_Salinity_U.Size = New System.Drawing.Size(73, 22)
        Me.cboC_initial_Salinity_U.TabIndex = 23
        Me.cboC_initial_Salinity_U.Tag = "HS_LS"
        '
        'txtC_initial_Salinity
        '
        Me.txtC_initial_Salinity.AcceptsReturn = True
        Me.txtC_initial_Salinity.BackColor = System.Drawing.SystemColors.Window
        Me.txtC_initial_Salinity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC_initial_Salinity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC_initial_Salinity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC_initial_Salinity.Location = New System.Drawing.Point(297, 187)
        Me.txtC_initial_Salinity.MaxLength = 0
        Me.txtC_initial_Salinity.Name = "txtC_initial_Salinity"
        Me.txtC_initial_Salinity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC_initial_Salinity.Size = New System.Drawing.Size(57, 20)
        Me.txtC_initial_Salinity.TabIndex = 22
        Me.txtC_initial_Salinity.Tag = "HS_LS"
        Me.txtC_initial_Salinity.Text = "0"
        '
        'lblC_initial_Salinity
        '
        Me.lblC_initial_Salinity.AutoSize = True
        Me.lblC_initial_Salinity.BackColor = System.Drawing.Color.Transparent
        Me.lblC_initial_Salinity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblC_initial_Salinity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC_initial_Salinity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblC_initial_Salinity.Location = New System.Drawing.Point(211, 191)
        Me.lblC_initial_Salinity.Name = "lblC_initial_Salinity"
        Me.lblC_initial_Salinity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblC_initial_Salinity.Size = New System.Drawing.Size(41, 14)
        Me.lblC_initial_Salinity.TabIndex = 21
        Me.lblC_initial_Salinity.Tag = "HS_LS"
        Me.lblC_initial_Salinity.Text = "Salinity"
        '
        'lbl_LH_Sakinity
        '
        Me.lbl_LH_Sakinity.AutoSize = True
        Me.lbl_LH_Sakinity.BackColor = System.Drawing.Color.Transparent
        Me.lbl_LH_Sakinity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_LH_Sakinity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_LH_Sakinity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LH_Sakinity.Location = New System.Drawing.Point(206, 210)
        Me.lbl_LH_Sakinity.Name = "lbl_LH_Sakinity"
        Me.lbl_LH_Sakinity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_LH_Sakinity.Size = New System.Drawing.Size(154, 15)
        Me.lbl_LH_Sakinity.TabIndex = 24
        Me.lbl_LH_Sakinity.Tag = "HS_LS"
        Me.lbl_LH_Sakinity.Text = "LH salinity concentrations"
        '
        'frmTPF_Parameters_EOR
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(444, 522)
        Me.Controls.Add(Me.cboC_initial_Salinity_U)
        Me.Controls.Add(Me.txtC_initial_Salinity)
        Me.Controls.Add(Me.lblC_initial_Salinity)
        Me.Controls.Add(Me.cboEOR_Type)
        Me.Controls.Add(Me.cboHS_U)
        Me.Controls.Add(Me.txtHS)
        Me.Controls.Add(Me.lbl_S_HS)
        Me.Controls.Add(Me.cboLS_U)
        Me.Controls.Add(Me.txtLS)
        Me.Controls.Add(Me.lbl_S_LS)
        Me.Controls.Add(Me.optionViscosity_NonRefFluid)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.cboC_initial_Polymer_U)
        Me.Controls.Add(Me.cboC_initial_Surfactant_U)
        Me.Controls.Add(Me.cboC_initial_Alkali_U)
        Me.Controls.Add(Me.txtC_initial_Alkali)
        Me.Controls.Add(Me.txtC_initial_Surfactant)
        Me.Controls.Add(Me.txtC_initial_Polymer)
        Me.Controls.Add(Me.txtPc_IFT)
        Me.Controls.Add(Me.cboPc_IFT_U)
        Me.Controls.Add(Me.txtRock_Density)
        Me.Controls.Add(Me.cboRock_Density_U)
        Me.Controls.Add(Me.FrameFit_Edit)
        Me.Controls.Add(Me.txtVolume_exclusion)
        Me.Controls.Add(Me.FrameLangmuir)
        Me.Controls.Add(Me.lblPolymer)
        Me.Controls.Add(Me.lblC_initial_Alkali)
        Me.Controls.Add(Me.lblC_initial_Surfactant)
        Me.Controls.Add(Me.lblC_initial_Polymer)
        Me.Controls.Add(Me.lbl_title_initial_C)
        Me.Controls.Add(Me.lblPc_IFT)
        Me.Controls.Add(Me.lblRock_Density)
        Me.Controls.Add(Me.lblVolume_exclusion)
        Me.Controls.Add(Me.lbl_LH_Sakinity)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(4, 25)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Parameters_EOR"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "100"
        Me.Text = "EOR parameters"
        Me.FrameFit_Edit.ResumeLayout(False)
        Me.FrameFit_Edit.PerformLayout()
        Me.GroupBoxDataPoint_HS_LS.ResumeLayout(False)
        Me.GroupBoxDataPoint_HS_LS.PerformLayout()
        Me.GroupBoxDataPoint_APS.ResumeLayout(False)
        Me.FrameLangmuir.ResumeLayout(False)
        Me.FrameLangmuir.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
