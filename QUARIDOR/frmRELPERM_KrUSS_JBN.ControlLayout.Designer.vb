Partial Class frmRELPERM_KrUSS_JBN
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRELPERM_KrUSS_JBN))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame_Option_Affichage = New System.Windows.Forms.GroupBox
		Me._Option_Affichage_1 = New System.Windows.Forms.RadioButton
		Me._Option_Affichage_0 = New System.Windows.Forms.RadioButton
		Me.frameSatInit = New System.Windows.Forms.GroupBox
		Me.txtSatInit = New System.Windows.Forms.TextBox
		Me.cbo_SatInit_SatUnit = New System.Windows.Forms.ComboBox
		Me.txtKrInit = New System.Windows.Forms.TextBox
		Me.lblSaturation = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Frame_Kr_Fit = New System.Windows.Forms.GroupBox
		Me.cmdFit_KrRef_S = New System.Windows.Forms.Button
		Me.cboFit_KrRef_S = New System.Windows.Forms.ComboBox
		Me.cmdFit_KrNonRef_S = New System.Windows.Forms.Button
		Me.cboFit_KrNonRef_S = New System.Windows.Forms.ComboBox
		Me.cmdEdit_KrRef_S = New System.Windows.Forms.Button
		Me.cmdEdit_KrNonRef_S = New System.Windows.Forms.Button
		Me.lbl_KrRef_S = New System.Windows.Forms.Label
		Me.lbl_KrNonRef_S = New System.Windows.Forms.Label
		Me.frame_JonesRoszelles = New System.Windows.Forms.GroupBox
		Me.cmdEdit_KrNonref_t = New System.Windows.Forms.Button
		Me.cboFit_Knonref_t = New System.Windows.Forms.ComboBox
		Me.cmdFit_Knonref_t = New System.Windows.Forms.Button
		Me.cmdEdit_KrRef_t = New System.Windows.Forms.Button
		Me.cboFit_Kref_t = New System.Windows.Forms.ComboBox
		Me.cmdFit_Kref_t = New System.Windows.Forms.Button
		Me.cmdFit_S_t = New System.Windows.Forms.Button
		Me.cboFit_S_t = New System.Windows.Forms.ComboBox
		Me.cmdEdit_S_t = New System.Windows.Forms.Button
		Me.lbl_Knonref_t = New System.Windows.Forms.Label
		Me.lbl_Kref_t = New System.Windows.Forms.Label
		Me.lbl_S_t = New System.Windows.Forms.Label
		Me.frameparameters = New System.Windows.Forms.GroupBox
		Me.CheckPositive_Nul = New System.Windows.Forms.CheckBox
		Me.CheckMonotonuous = New System.Windows.Forms.CheckBox
		Me.checkLogScale_Kr = New System.Windows.Forms.CheckBox
		Me.checkPositive_Kr = New System.Windows.Forms.CheckBox
		Me.txtNbPoints_Kr = New System.Windows.Forms.TextBox
		Me.Label21 = New System.Windows.Forms.Label
		Me.lblRefFluid_Remaining = New System.Windows.Forms.Label
		Me.lblNonRefFluid_Remaining = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.frameBreakthrough = New System.Windows.Forms.GroupBox
		Me.cboBT_Vol_U = New System.Windows.Forms.ComboBox
		Me.txtBT_Vol = New System.Windows.Forms.TextBox
		Me.txtBT_Time = New System.Windows.Forms.TextBox
		Me.cboBT_Time_U = New System.Windows.Forms.ComboBox
		Me._Label1_1 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me.frameEffluents = New System.Windows.Forms.GroupBox
		Me.cboEffluent_Ref = New System.Windows.Forms.ComboBox
		Me.cboEffluent_NonRef = New System.Windows.Forms.ComboBox
		Me.lblEffluents_Ref = New System.Windows.Forms.Label
		Me.lblEffluents_NonRef = New System.Windows.Forms.Label
		Me.cmdValidate_Kr = New System.Windows.Forms.Button
		Me.frameInjection = New System.Windows.Forms.GroupBox
		Me.cboUnit_Injection = New System.Windows.Forms.ComboBox
		Me.txtInjection = New System.Windows.Forms.TextBox
		Me.optionImbibition = New System.Windows.Forms.RadioButton
		Me.optionDrainage = New System.Windows.Forms.RadioButton
		Me.cboInjection = New System.Windows.Forms.ComboBox
		Me.lblInjection = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.cmdvalidate = New System.Windows.Forms.Button
		Me._PictureGraph_0 = New System.Windows.Forms.Panel
		Me._checkLowerX_Auto_0 = New System.Windows.Forms.CheckBox
		Me._txtLowerX_Value_0 = New System.Windows.Forms.TextBox
		Me._txtLowerY_Value_0 = New System.Windows.Forms.TextBox
		Me._checkLowerY_Auto_0 = New System.Windows.Forms.CheckBox
		Me._txtLargerX_Value_0 = New System.Windows.Forms.TextBox
		Me._checkLargerX_Auto_0 = New System.Windows.Forms.CheckBox
		Me._txtLargerY_Value_0 = New System.Windows.Forms.TextBox
		Me._checkLargerY_Auto_0 = New System.Windows.Forms.CheckBox
		Me._lblsat_0 = New System.Windows.Forms.Label
		Me._PictureGraph_1 = New System.Windows.Forms.Panel
		Me._checkLargerY_Auto_1 = New System.Windows.Forms.CheckBox
		Me._txtLargerY_Value_1 = New System.Windows.Forms.TextBox
		Me._checkLargerX_Auto_1 = New System.Windows.Forms.CheckBox
		Me._txtLargerX_Value_1 = New System.Windows.Forms.TextBox
		Me._checkLowerY_Auto_1 = New System.Windows.Forms.CheckBox
		Me._txtLowerY_Value_1 = New System.Windows.Forms.TextBox
		Me._txtLowerX_Value_1 = New System.Windows.Forms.TextBox
		Me._checkLowerX_Auto_1 = New System.Windows.Forms.CheckBox
		Me._lblsat_1 = New System.Windows.Forms.Label
		Me._Label1_2 = New System.Windows.Forms.Label
		Me.Frame_Option_Affichage.SuspendLayout()
		Me.frameSatInit.SuspendLayout()
		Me.Frame_Kr_Fit.SuspendLayout()
		Me.frame_JonesRoszelles.SuspendLayout()
		Me.frameparameters.SuspendLayout()
		Me.frameBreakthrough.SuspendLayout()
		Me.frameEffluents.SuspendLayout()
		Me.frameInjection.SuspendLayout()
		Me._PictureGraph_0.SuspendLayout()
		Me._PictureGraph_1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame_Option_Affichage
		'
		Me.Frame_Option_Affichage.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_Option_Affichage.Controls.Add(_Option_Affichage_1)
		Me.Frame_Option_Affichage.Controls.Add(_Option_Affichage_0)
		Me.Frame_Option_Affichage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_Option_Affichage.Location = New System.Drawing.Point(208, 388)
		Me.Frame_Option_Affichage.Name = "Frame_Option_Affichage"
		Me.Frame_Option_Affichage.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_Option_Affichage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_Option_Affichage.Size = New System.Drawing.Size(297, 29)
		Me.Frame_Option_Affichage.TabIndex = 71
		Me.Frame_Option_Affichage.TabStop = False
		'
		'_Option_Affichage_1
		'
		Me._Option_Affichage_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option_Affichage_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_Affichage_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option_Affichage_1.Location = New System.Drawing.Point(160, 9)
		Me._Option_Affichage_1.Name = "_Option_Affichage_1"
		Me._Option_Affichage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option_Affichage_1.Size = New System.Drawing.Size(121, 17)
		Me._Option_Affichage_1.TabIndex = 73
		Me._Option_Affichage_1.TabStop = True
		Me._Option_Affichage_1.Text = "Kr vs Snon-ref"
		Me._Option_Affichage_1.UseVisualStyleBackColor = False
		'
		'_Option_Affichage_0
		'
		Me._Option_Affichage_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option_Affichage_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_Affichage_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Option_Affichage_0.Location = New System.Drawing.Point(16, 9)
		Me._Option_Affichage_0.Name = "_Option_Affichage_0"
		Me._Option_Affichage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option_Affichage_0.Size = New System.Drawing.Size(116, 17)
		Me._Option_Affichage_0.TabIndex = 72
		Me._Option_Affichage_0.TabStop = True
		Me._Option_Affichage_0.Text = "Kr vs Sref"
		Me._Option_Affichage_0.UseVisualStyleBackColor = False
		'
		'frameSatInit
		'
		Me.frameSatInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.frameSatInit.Controls.Add(Me.txtSatInit)
		Me.frameSatInit.Controls.Add(Me.cbo_SatInit_SatUnit)
		Me.frameSatInit.Controls.Add(Me.txtKrInit)
		Me.frameSatInit.Controls.Add(Me.lblSaturation)
		Me.frameSatInit.Controls.Add(Me.Label3)
		Me.frameSatInit.ForeColor = System.Drawing.Color.White
		Me.frameSatInit.Location = New System.Drawing.Point(8, 144)
		Me.frameSatInit.Name = "frameSatInit"
		Me.frameSatInit.Padding = New System.Windows.Forms.Padding(0)
		Me.frameSatInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameSatInit.Size = New System.Drawing.Size(177, 105)
		Me.frameSatInit.TabIndex = 8
		Me.frameSatInit.TabStop = False
		Me.frameSatInit.Text = "initial saturation"
		'
		'txtSatInit
		'
		Me.txtSatInit.AcceptsReturn = True
		Me.txtSatInit.BackColor = System.Drawing.SystemColors.Window
		Me.txtSatInit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSatInit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSatInit.Location = New System.Drawing.Point(16, 40)
		Me.txtSatInit.MaxLength = 0
		Me.txtSatInit.Name = "txtSatInit"
		Me.txtSatInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSatInit.Size = New System.Drawing.Size(73, 20)
		Me.txtSatInit.TabIndex = 10
		Me.txtSatInit.Text = "Text1"
		'
		'cbo_SatInit_SatUnit
		'
		Me.cbo_SatInit_SatUnit.BackColor = System.Drawing.SystemColors.Window
		Me.cbo_SatInit_SatUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbo_SatInit_SatUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo_SatInit_SatUnit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbo_SatInit_SatUnit.Items.AddRange(New Object() {"0.00", "%"})
		Me.cbo_SatInit_SatUnit.Location = New System.Drawing.Point(96, 40)
		Me.cbo_SatInit_SatUnit.Name = "cbo_SatInit_SatUnit"
		Me.cbo_SatInit_SatUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbo_SatInit_SatUnit.Size = New System.Drawing.Size(73, 21)
		Me.cbo_SatInit_SatUnit.TabIndex = 11
		'
		'txtKrInit
		'
		Me.txtKrInit.AcceptsReturn = True
		Me.txtKrInit.BackColor = System.Drawing.SystemColors.Window
		Me.txtKrInit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKrInit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKrInit.Location = New System.Drawing.Point(96, 72)
		Me.txtKrInit.MaxLength = 0
		Me.txtKrInit.Name = "txtKrInit"
		Me.txtKrInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKrInit.Size = New System.Drawing.Size(73, 20)
		Me.txtKrInit.TabIndex = 12
		Me.txtKrInit.Text = "Text1"
		'
		'lblSaturation
		'
		Me.lblSaturation.BackColor = System.Drawing.Color.Transparent
		Me.lblSaturation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSaturation.ForeColor = System.Drawing.Color.White
		Me.lblSaturation.Location = New System.Drawing.Point(16, 24)
		Me.lblSaturation.Name = "lblSaturation"
		Me.lblSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSaturation.Size = New System.Drawing.Size(137, 17)
		Me.lblSaturation.TabIndex = 9
		Me.lblSaturation.Text = "initial saturation          unit"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.Color.White
		Me.Label3.Location = New System.Drawing.Point(16, 72)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(81, 17)
		Me.Label3.TabIndex = 13
		Me.Label3.Text = "Kr at initial sat. "
		'
		'Frame_Kr_Fit
		'
		Me.Frame_Kr_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_Kr_Fit.Controls.Add(Me.cmdFit_KrRef_S)
		Me.Frame_Kr_Fit.Controls.Add(Me.cboFit_KrRef_S)
		Me.Frame_Kr_Fit.Controls.Add(Me.cmdFit_KrNonRef_S)
		Me.Frame_Kr_Fit.Controls.Add(Me.cboFit_KrNonRef_S)
		Me.Frame_Kr_Fit.Controls.Add(Me.cmdEdit_KrRef_S)
		Me.Frame_Kr_Fit.Controls.Add(Me.cmdEdit_KrNonRef_S)
		Me.Frame_Kr_Fit.Controls.Add(Me.lbl_KrRef_S)
		Me.Frame_Kr_Fit.Controls.Add(Me.lbl_KrNonRef_S)
		Me.Frame_Kr_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_Kr_Fit.Location = New System.Drawing.Point(200, 464)
		Me.Frame_Kr_Fit.Name = "Frame_Kr_Fit"
		Me.Frame_Kr_Fit.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_Kr_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_Kr_Fit.Size = New System.Drawing.Size(313, 81)
		Me.Frame_Kr_Fit.TabIndex = 75
		Me.Frame_Kr_Fit.TabStop = False
		Me.Frame_Kr_Fit.Text = "curve fitting Kr(Sat) "
		'
		'cmdFit_KrRef_S
		'
		Me.cmdFit_KrRef_S.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFit_KrRef_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit_KrRef_S.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit_KrRef_S.Location = New System.Drawing.Point(271, 24)
		Me.cmdFit_KrRef_S.Name = "cmdFit_KrRef_S"
		Me.cmdFit_KrRef_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit_KrRef_S.Size = New System.Drawing.Size(34, 21)
		Me.cmdFit_KrRef_S.TabIndex = 79
		Me.cmdFit_KrRef_S.Text = "fit"
		Me.cmdFit_KrRef_S.UseVisualStyleBackColor = False
		'
		'cboFit_KrRef_S
		'
		Me.cboFit_KrRef_S.BackColor = System.Drawing.SystemColors.Window
		Me.cboFit_KrRef_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFit_KrRef_S.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFit_KrRef_S.Items.AddRange(New Object() {"linear", "splines", "power", "modified power", "Log(1-X/X)", "bi-exponential", "parabola"})
		Me.cboFit_KrRef_S.Location = New System.Drawing.Point(168, 24)
		Me.cboFit_KrRef_S.Name = "cboFit_KrRef_S"
		Me.cboFit_KrRef_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFit_KrRef_S.Size = New System.Drawing.Size(97, 21)
		Me.cboFit_KrRef_S.TabIndex = 78
		Me.cboFit_KrRef_S.Text = "linear"
		'
		'cmdFit_KrNonRef_S
		'
		Me.cmdFit_KrNonRef_S.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFit_KrNonRef_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit_KrNonRef_S.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit_KrNonRef_S.Location = New System.Drawing.Point(271, 48)
		Me.cmdFit_KrNonRef_S.Name = "cmdFit_KrNonRef_S"
		Me.cmdFit_KrNonRef_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit_KrNonRef_S.Size = New System.Drawing.Size(34, 21)
		Me.cmdFit_KrNonRef_S.TabIndex = 83
		Me.cmdFit_KrNonRef_S.Text = "fit"
		Me.cmdFit_KrNonRef_S.UseVisualStyleBackColor = False
		'
		'cboFit_KrNonRef_S
		'
		Me.cboFit_KrNonRef_S.BackColor = System.Drawing.SystemColors.Window
		Me.cboFit_KrNonRef_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFit_KrNonRef_S.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFit_KrNonRef_S.Items.AddRange(New Object() {"linear", "splines", "power", "modified power", "Log(1-X/X)", "bi-exponential", "parabola"})
		Me.cboFit_KrNonRef_S.Location = New System.Drawing.Point(168, 48)
		Me.cboFit_KrNonRef_S.Name = "cboFit_KrNonRef_S"
		Me.cboFit_KrNonRef_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFit_KrNonRef_S.Size = New System.Drawing.Size(97, 21)
		Me.cboFit_KrNonRef_S.TabIndex = 82
		Me.cboFit_KrNonRef_S.Text = "linear"
		'
		'cmdEdit_KrRef_S
		'
		Me.cmdEdit_KrRef_S.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit_KrRef_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit_KrRef_S.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit_KrRef_S.Location = New System.Drawing.Point(127, 24)
		Me.cmdEdit_KrRef_S.Name = "cmdEdit_KrRef_S"
		Me.cmdEdit_KrRef_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit_KrRef_S.Size = New System.Drawing.Size(34, 21)
		Me.cmdEdit_KrRef_S.TabIndex = 77
		Me.cmdEdit_KrRef_S.Text = "Edit"
		Me.cmdEdit_KrRef_S.UseVisualStyleBackColor = False
		'
		'cmdEdit_KrNonRef_S
		'
		Me.cmdEdit_KrNonRef_S.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit_KrNonRef_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit_KrNonRef_S.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit_KrNonRef_S.Location = New System.Drawing.Point(127, 48)
		Me.cmdEdit_KrNonRef_S.Name = "cmdEdit_KrNonRef_S"
		Me.cmdEdit_KrNonRef_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit_KrNonRef_S.Size = New System.Drawing.Size(34, 21)
		Me.cmdEdit_KrNonRef_S.TabIndex = 81
		Me.cmdEdit_KrNonRef_S.Text = "Edit"
		Me.cmdEdit_KrNonRef_S.UseVisualStyleBackColor = False
		'
		'lbl_KrRef_S
		'
		Me.lbl_KrRef_S.BackColor = System.Drawing.Color.Transparent
		Me.lbl_KrRef_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_KrRef_S.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_KrRef_S.Location = New System.Drawing.Point(24, 24)
		Me.lbl_KrRef_S.Name = "lbl_KrRef_S"
		Me.lbl_KrRef_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_KrRef_S.Size = New System.Drawing.Size(97, 17)
		Me.lbl_KrRef_S.TabIndex = 76
		Me.lbl_KrRef_S.Text = "Kr ref (S)"
		'
		'lbl_KrNonRef_S
		'
		Me.lbl_KrNonRef_S.BackColor = System.Drawing.Color.Transparent
		Me.lbl_KrNonRef_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_KrNonRef_S.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_KrNonRef_S.Location = New System.Drawing.Point(24, 48)
		Me.lbl_KrNonRef_S.Name = "lbl_KrNonRef_S"
		Me.lbl_KrNonRef_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_KrNonRef_S.Size = New System.Drawing.Size(97, 17)
		Me.lbl_KrNonRef_S.TabIndex = 80
		Me.lbl_KrNonRef_S.Text = "Kr nonref (S)"
		'
		'frame_JonesRoszelles
		'
		Me.frame_JonesRoszelles.BackColor = System.Drawing.SystemColors.Control
		Me.frame_JonesRoszelles.Controls.Add(Me.cmdEdit_KrNonref_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.cboFit_Knonref_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.cmdFit_Knonref_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.cmdEdit_KrRef_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.cboFit_Kref_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.cmdFit_Kref_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.cmdFit_S_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.cboFit_S_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.cmdEdit_S_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.lbl_Knonref_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.lbl_Kref_t)
		Me.frame_JonesRoszelles.Controls.Add(Me.lbl_S_t)
		Me.frame_JonesRoszelles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frame_JonesRoszelles.Location = New System.Drawing.Point(200, 16)
		Me.frame_JonesRoszelles.Name = "frame_JonesRoszelles"
		Me.frame_JonesRoszelles.Padding = New System.Windows.Forms.Padding(0)
		Me.frame_JonesRoszelles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frame_JonesRoszelles.Size = New System.Drawing.Size(313, 113)
		Me.frame_JonesRoszelles.TabIndex = 31
		Me.frame_JonesRoszelles.TabStop = False
		Me.frame_JonesRoszelles.Text = "Jones -Roszelle"
		'
		'cmdEdit_KrNonref_t
		'
		Me.cmdEdit_KrNonref_t.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit_KrNonref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit_KrNonref_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit_KrNonref_t.Location = New System.Drawing.Point(115, 80)
		Me.cmdEdit_KrNonref_t.Name = "cmdEdit_KrNonref_t"
		Me.cmdEdit_KrNonref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit_KrNonref_t.Size = New System.Drawing.Size(46, 21)
		Me.cmdEdit_KrNonref_t.TabIndex = 41
		Me.cmdEdit_KrNonref_t.Text = "Edit"
		Me.cmdEdit_KrNonref_t.UseVisualStyleBackColor = False
		'
		'cboFit_Knonref_t
		'
		Me.cboFit_Knonref_t.BackColor = System.Drawing.SystemColors.Window
		Me.cboFit_Knonref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFit_Knonref_t.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFit_Knonref_t.Items.AddRange(New Object() {"linear", "splines", "power law", "modified", "Log(1-X/X)", "bi-exponential", "parabola"})
		Me.cboFit_Knonref_t.Location = New System.Drawing.Point(168, 80)
		Me.cboFit_Knonref_t.Name = "cboFit_Knonref_t"
		Me.cboFit_Knonref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFit_Knonref_t.Size = New System.Drawing.Size(97, 21)
		Me.cboFit_Knonref_t.TabIndex = 42
		Me.cboFit_Knonref_t.Text = "linear"
		'
		'cmdFit_Knonref_t
		'
		Me.cmdFit_Knonref_t.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFit_Knonref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit_Knonref_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit_Knonref_t.Location = New System.Drawing.Point(272, 80)
		Me.cmdFit_Knonref_t.Name = "cmdFit_Knonref_t"
		Me.cmdFit_Knonref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit_Knonref_t.Size = New System.Drawing.Size(33, 21)
		Me.cmdFit_Knonref_t.TabIndex = 43
		Me.cmdFit_Knonref_t.Text = "fit"
		Me.cmdFit_Knonref_t.UseVisualStyleBackColor = False
		'
		'cmdEdit_KrRef_t
		'
		Me.cmdEdit_KrRef_t.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit_KrRef_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit_KrRef_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit_KrRef_t.Location = New System.Drawing.Point(115, 56)
		Me.cmdEdit_KrRef_t.Name = "cmdEdit_KrRef_t"
		Me.cmdEdit_KrRef_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit_KrRef_t.Size = New System.Drawing.Size(46, 21)
		Me.cmdEdit_KrRef_t.TabIndex = 37
		Me.cmdEdit_KrRef_t.Text = "Edit"
		Me.cmdEdit_KrRef_t.UseVisualStyleBackColor = False
		'
		'cboFit_Kref_t
		'
		Me.cboFit_Kref_t.BackColor = System.Drawing.SystemColors.Window
		Me.cboFit_Kref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFit_Kref_t.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFit_Kref_t.Items.AddRange(New Object() {"linear", "splines", "power", "modified power", "Log(1-X/X)", "bi-exponential", "parabola"})
		Me.cboFit_Kref_t.Location = New System.Drawing.Point(168, 56)
		Me.cboFit_Kref_t.Name = "cboFit_Kref_t"
		Me.cboFit_Kref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFit_Kref_t.Size = New System.Drawing.Size(97, 21)
		Me.cboFit_Kref_t.TabIndex = 38
		Me.cboFit_Kref_t.Text = "linear"
		'
		'cmdFit_Kref_t
		'
		Me.cmdFit_Kref_t.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFit_Kref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit_Kref_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit_Kref_t.Location = New System.Drawing.Point(271, 56)
		Me.cmdFit_Kref_t.Name = "cmdFit_Kref_t"
		Me.cmdFit_Kref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit_Kref_t.Size = New System.Drawing.Size(34, 21)
		Me.cmdFit_Kref_t.TabIndex = 39
		Me.cmdFit_Kref_t.Text = "fit"
		Me.cmdFit_Kref_t.UseVisualStyleBackColor = False
		'
		'cmdFit_S_t
		'
		Me.cmdFit_S_t.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFit_S_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit_S_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit_S_t.Location = New System.Drawing.Point(271, 32)
		Me.cmdFit_S_t.Name = "cmdFit_S_t"
		Me.cmdFit_S_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit_S_t.Size = New System.Drawing.Size(34, 21)
		Me.cmdFit_S_t.TabIndex = 35
		Me.cmdFit_S_t.Text = "fit"
		Me.cmdFit_S_t.UseVisualStyleBackColor = False
		'
		'cboFit_S_t
		'
		Me.cboFit_S_t.BackColor = System.Drawing.SystemColors.Window
		Me.cboFit_S_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFit_S_t.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFit_S_t.Items.AddRange(New Object() {"linear", "splines", "power", "modified power", "Log(1-X/X)", "bi-exponential", "parabola"})
		Me.cboFit_S_t.Location = New System.Drawing.Point(168, 32)
		Me.cboFit_S_t.Name = "cboFit_S_t"
		Me.cboFit_S_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFit_S_t.Size = New System.Drawing.Size(97, 21)
		Me.cboFit_S_t.TabIndex = 34
		Me.cboFit_S_t.Text = "linear"
		'
		'cmdEdit_S_t
		'
		Me.cmdEdit_S_t.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit_S_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit_S_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit_S_t.Location = New System.Drawing.Point(115, 32)
		Me.cmdEdit_S_t.Name = "cmdEdit_S_t"
		Me.cmdEdit_S_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit_S_t.Size = New System.Drawing.Size(46, 21)
		Me.cmdEdit_S_t.TabIndex = 33
		Me.cmdEdit_S_t.Text = "Edit"
		Me.cmdEdit_S_t.UseVisualStyleBackColor = False
		'
		'lbl_Knonref_t
		'
		Me.lbl_Knonref_t.BackColor = System.Drawing.Color.Transparent
		Me.lbl_Knonref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Knonref_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Knonref_t.Location = New System.Drawing.Point(8, 80)
		Me.lbl_Knonref_t.Name = "lbl_Knonref_t"
		Me.lbl_Knonref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Knonref_t.Size = New System.Drawing.Size(113, 17)
		Me.lbl_Knonref_t.TabIndex = 40
		Me.lbl_Knonref_t.Text = "Kr nonref (t)"
		Me.lbl_Knonref_t.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lbl_Kref_t
		'
		Me.lbl_Kref_t.BackColor = System.Drawing.Color.Transparent
		Me.lbl_Kref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Kref_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Kref_t.Location = New System.Drawing.Point(8, 56)
		Me.lbl_Kref_t.Name = "lbl_Kref_t"
		Me.lbl_Kref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Kref_t.Size = New System.Drawing.Size(105, 17)
		Me.lbl_Kref_t.TabIndex = 36
		Me.lbl_Kref_t.Text = "Kr ref (t)"
		Me.lbl_Kref_t.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lbl_S_t
		'
		Me.lbl_S_t.BackColor = System.Drawing.Color.Transparent
		Me.lbl_S_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_S_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_S_t.Location = New System.Drawing.Point(8, 32)
		Me.lbl_S_t.Name = "lbl_S_t"
		Me.lbl_S_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_S_t.Size = New System.Drawing.Size(113, 17)
		Me.lbl_S_t.TabIndex = 32
		Me.lbl_S_t.Text = "saturation (t)"
		Me.lbl_S_t.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frameparameters
		'
		Me.frameparameters.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.frameparameters.Controls.Add(Me.CheckPositive_Nul)
		Me.frameparameters.Controls.Add(Me.CheckMonotonuous)
		Me.frameparameters.Controls.Add(Me.checkLogScale_Kr)
		Me.frameparameters.Controls.Add(Me.checkPositive_Kr)
		Me.frameparameters.Controls.Add(Me.txtNbPoints_Kr)
		Me.frameparameters.Controls.Add(Me.Label21)
		Me.frameparameters.Controls.Add(Me.lblRefFluid_Remaining)
		Me.frameparameters.Controls.Add(Me.lblNonRefFluid_Remaining)
		Me.frameparameters.Controls.Add(Me.Label4)
		Me.frameparameters.ForeColor = System.Drawing.Color.White
		Me.frameparameters.Location = New System.Drawing.Point(8, 392)
		Me.frameparameters.Name = "frameparameters"
		Me.frameparameters.Padding = New System.Windows.Forms.Padding(0)
		Me.frameparameters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameparameters.Size = New System.Drawing.Size(177, 169)
		Me.frameparameters.TabIndex = 21
		Me.frameparameters.TabStop = False
		Me.frameparameters.Text = " Kr(S) parameters"
		'
		'CheckPositive_Nul
		'
		Me.CheckPositive_Nul.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckPositive_Nul.Checked = True
		Me.CheckPositive_Nul.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckPositive_Nul.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPositive_Nul.ForeColor = System.Drawing.Color.White
		Me.CheckPositive_Nul.Location = New System.Drawing.Point(16, 80)
		Me.CheckPositive_Nul.Name = "CheckPositive_Nul"
		Me.CheckPositive_Nul.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPositive_Nul.Size = New System.Drawing.Size(153, 17)
		Me.CheckPositive_Nul.TabIndex = 26
		Me.CheckPositive_Nul.Text = "negative values to zero"
		Me.CheckPositive_Nul.UseVisualStyleBackColor = False
		'
		'CheckMonotonuous
		'
		Me.CheckMonotonuous.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckMonotonuous.Checked = True
		Me.CheckMonotonuous.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckMonotonuous.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckMonotonuous.ForeColor = System.Drawing.Color.White
		Me.CheckMonotonuous.Location = New System.Drawing.Point(16, 96)
		Me.CheckMonotonuous.Name = "CheckMonotonuous"
		Me.CheckMonotonuous.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckMonotonuous.Size = New System.Drawing.Size(153, 33)
		Me.CheckMonotonuous.TabIndex = 27
		Me.CheckMonotonuous.Text = "remove non monotonic saturations"
		Me.CheckMonotonuous.UseVisualStyleBackColor = False
		'
		'checkLogScale_Kr
		'
		Me.checkLogScale_Kr.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.checkLogScale_Kr.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkLogScale_Kr.ForeColor = System.Drawing.Color.White
		Me.checkLogScale_Kr.Location = New System.Drawing.Point(16, 40)
		Me.checkLogScale_Kr.Name = "checkLogScale_Kr"
		Me.checkLogScale_Kr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkLogScale_Kr.Size = New System.Drawing.Size(105, 17)
		Me.checkLogScale_Kr.TabIndex = 24
		Me.checkLogScale_Kr.Text = "log scale in time"
		Me.checkLogScale_Kr.UseVisualStyleBackColor = False
		'
		'checkPositive_Kr
		'
		Me.checkPositive_Kr.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.checkPositive_Kr.Checked = True
		Me.checkPositive_Kr.CheckState = System.Windows.Forms.CheckState.Checked
		Me.checkPositive_Kr.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPositive_Kr.ForeColor = System.Drawing.Color.White
		Me.checkPositive_Kr.Location = New System.Drawing.Point(16, 56)
		Me.checkPositive_Kr.Name = "checkPositive_Kr"
		Me.checkPositive_Kr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPositive_Kr.Size = New System.Drawing.Size(137, 25)
		Me.checkPositive_Kr.TabIndex = 25
		Me.checkPositive_Kr.Text = "remove negative values"
		Me.checkPositive_Kr.UseVisualStyleBackColor = False
		'
		'txtNbPoints_Kr
		'
		Me.txtNbPoints_Kr.AcceptsReturn = True
		Me.txtNbPoints_Kr.BackColor = System.Drawing.SystemColors.Window
		Me.txtNbPoints_Kr.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNbPoints_Kr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNbPoints_Kr.Location = New System.Drawing.Point(120, 24)
		Me.txtNbPoints_Kr.MaxLength = 0
		Me.txtNbPoints_Kr.Name = "txtNbPoints_Kr"
		Me.txtNbPoints_Kr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNbPoints_Kr.Size = New System.Drawing.Size(41, 20)
		Me.txtNbPoints_Kr.TabIndex = 23
		Me.txtNbPoints_Kr.Text = "50"
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.Color.White
		Me.Label21.Location = New System.Drawing.Point(40, 24)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(65, 17)
		Me.Label21.TabIndex = 22
		Me.Label21.Text = "nb  points"
		'
		'lblRefFluid_Remaining
		'
		Me.lblRefFluid_Remaining.BackColor = System.Drawing.Color.Transparent
		Me.lblRefFluid_Remaining.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRefFluid_Remaining.ForeColor = System.Drawing.Color.White
		Me.lblRefFluid_Remaining.Location = New System.Drawing.Point(16, 144)
		Me.lblRefFluid_Remaining.Name = "lblRefFluid_Remaining"
		Me.lblRefFluid_Remaining.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRefFluid_Remaining.Size = New System.Drawing.Size(65, 17)
		Me.lblRefFluid_Remaining.TabIndex = 29
		Me.lblRefFluid_Remaining.Text = "reffluid"
		'
		'lblNonRefFluid_Remaining
		'
		Me.lblNonRefFluid_Remaining.BackColor = System.Drawing.Color.Transparent
		Me.lblNonRefFluid_Remaining.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNonRefFluid_Remaining.ForeColor = System.Drawing.Color.White
		Me.lblNonRefFluid_Remaining.Location = New System.Drawing.Point(88, 144)
		Me.lblNonRefFluid_Remaining.Name = "lblNonRefFluid_Remaining"
		Me.lblNonRefFluid_Remaining.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNonRefFluid_Remaining.Size = New System.Drawing.Size(81, 17)
		Me.lblNonRefFluid_Remaining.TabIndex = 30
		Me.lblNonRefFluid_Remaining.Text = "nonref fluid"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.Color.White
		Me.Label4.Location = New System.Drawing.Point(16, 128)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(97, 17)
		Me.Label4.TabIndex = 28
		Me.Label4.Text = "remaining points"
		'
		'frameBreakthrough
		'
		Me.frameBreakthrough.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.frameBreakthrough.Controls.Add(Me.cboBT_Vol_U)
		Me.frameBreakthrough.Controls.Add(Me.txtBT_Vol)
		Me.frameBreakthrough.Controls.Add(Me.txtBT_Time)
		Me.frameBreakthrough.Controls.Add(Me.cboBT_Time_U)
		Me.frameBreakthrough.Controls.Add(Me._Label1_1)
		Me.frameBreakthrough.Controls.Add(Me._Label1_0)
		Me.frameBreakthrough.ForeColor = System.Drawing.Color.White
		Me.frameBreakthrough.Location = New System.Drawing.Point(8, 256)
		Me.frameBreakthrough.Name = "frameBreakthrough"
		Me.frameBreakthrough.Padding = New System.Windows.Forms.Padding(0)
		Me.frameBreakthrough.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameBreakthrough.Size = New System.Drawing.Size(177, 129)
		Me.frameBreakthrough.TabIndex = 14
		Me.frameBreakthrough.TabStop = False
		Me.frameBreakthrough.Text = "breakthrough"
		'
		'cboBT_Vol_U
		'
		Me.cboBT_Vol_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboBT_Vol_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBT_Vol_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBT_Vol_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBT_Vol_U.Items.AddRange(New Object() {"s", "min", "hour", "day", "PoreVol"})
		Me.cboBT_Vol_U.Location = New System.Drawing.Point(96, 96)
		Me.cboBT_Vol_U.Name = "cboBT_Vol_U"
		Me.cboBT_Vol_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBT_Vol_U.Size = New System.Drawing.Size(73, 21)
		Me.cboBT_Vol_U.TabIndex = 20
		'
		'txtBT_Vol
		'
		Me.txtBT_Vol.AcceptsReturn = True
		Me.txtBT_Vol.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtBT_Vol.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBT_Vol.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBT_Vol.Location = New System.Drawing.Point(16, 96)
		Me.txtBT_Vol.MaxLength = 0
		Me.txtBT_Vol.Name = "txtBT_Vol"
		Me.txtBT_Vol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBT_Vol.Size = New System.Drawing.Size(73, 20)
		Me.txtBT_Vol.TabIndex = 19
		Me.txtBT_Vol.Text = "0"
		'
		'txtBT_Time
		'
		Me.txtBT_Time.AcceptsReturn = True
		Me.txtBT_Time.BackColor = System.Drawing.SystemColors.Window
		Me.txtBT_Time.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBT_Time.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBT_Time.Location = New System.Drawing.Point(16, 40)
		Me.txtBT_Time.MaxLength = 0
		Me.txtBT_Time.Name = "txtBT_Time"
		Me.txtBT_Time.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBT_Time.Size = New System.Drawing.Size(65, 20)
		Me.txtBT_Time.TabIndex = 16
		Me.txtBT_Time.Text = "0"
		'
		'cboBT_Time_U
		'
		Me.cboBT_Time_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboBT_Time_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBT_Time_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBT_Time_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBT_Time_U.Items.AddRange(New Object() {"s", "min", "hour", "day", "PoreVol"})
		Me.cboBT_Time_U.Location = New System.Drawing.Point(96, 40)
		Me.cboBT_Time_U.Name = "cboBT_Time_U"
		Me.cboBT_Time_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBT_Time_U.Size = New System.Drawing.Size(73, 21)
		Me.cboBT_Time_U.TabIndex = 17
		'
		'_Label1_1
		'
		Me._Label1_1.BackColor = System.Drawing.Color.Transparent
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.ForeColor = System.Drawing.Color.White
		Me._Label1_1.Location = New System.Drawing.Point(16, 64)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(145, 33)
		Me._Label1_1.TabIndex = 18
		Me._Label1_1.Text = "produced volume at breakthrough"
		'
		'_Label1_0
		'
		Me._Label1_0.BackColor = System.Drawing.Color.Transparent
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.ForeColor = System.Drawing.Color.White
		Me._Label1_0.Location = New System.Drawing.Point(16, 24)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(145, 17)
		Me._Label1_0.TabIndex = 15
		Me._Label1_0.Text = "breakthrough time       unit"
		'
		'frameEffluents
		'
		Me.frameEffluents.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.frameEffluents.Controls.Add(Me.cboEffluent_Ref)
		Me.frameEffluents.Controls.Add(Me.cboEffluent_NonRef)
		Me.frameEffluents.Controls.Add(Me.lblEffluents_Ref)
		Me.frameEffluents.Controls.Add(Me.lblEffluents_NonRef)
		Me.frameEffluents.ForeColor = System.Drawing.Color.White
		Me.frameEffluents.Location = New System.Drawing.Point(600, 16)
		Me.frameEffluents.Name = "frameEffluents"
		Me.frameEffluents.Padding = New System.Windows.Forms.Padding(0)
		Me.frameEffluents.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameEffluents.Size = New System.Drawing.Size(177, 89)
		Me.frameEffluents.TabIndex = 64
		Me.frameEffluents.TabStop = False
		Me.frameEffluents.Text = "measured effluents"
		'
		'cboEffluent_Ref
		'
		Me.cboEffluent_Ref.BackColor = System.Drawing.SystemColors.Window
		Me.cboEffluent_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEffluent_Ref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEffluent_Ref.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEffluent_Ref.Items.AddRange(New Object() {"volume", "flow rate"})
		Me.cboEffluent_Ref.Location = New System.Drawing.Point(72, 24)
		Me.cboEffluent_Ref.Name = "cboEffluent_Ref"
		Me.cboEffluent_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEffluent_Ref.Size = New System.Drawing.Size(97, 21)
		Me.cboEffluent_Ref.TabIndex = 65
		'
		'cboEffluent_NonRef
		'
		Me.cboEffluent_NonRef.BackColor = System.Drawing.SystemColors.Window
		Me.cboEffluent_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEffluent_NonRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEffluent_NonRef.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEffluent_NonRef.Items.AddRange(New Object() {"volume", "flow rate"})
		Me.cboEffluent_NonRef.Location = New System.Drawing.Point(72, 56)
		Me.cboEffluent_NonRef.Name = "cboEffluent_NonRef"
		Me.cboEffluent_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEffluent_NonRef.Size = New System.Drawing.Size(97, 21)
		Me.cboEffluent_NonRef.TabIndex = 68
		'
		'lblEffluents_Ref
		'
		Me.lblEffluents_Ref.BackColor = System.Drawing.Color.Transparent
		Me.lblEffluents_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEffluents_Ref.ForeColor = System.Drawing.Color.White
		Me.lblEffluents_Ref.Location = New System.Drawing.Point(8, 32)
		Me.lblEffluents_Ref.Name = "lblEffluents_Ref"
		Me.lblEffluents_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEffluents_Ref.Size = New System.Drawing.Size(57, 17)
		Me.lblEffluents_Ref.TabIndex = 66
		Me.lblEffluents_Ref.Text = "ref fluid"
		'
		'lblEffluents_NonRef
		'
		Me.lblEffluents_NonRef.BackColor = System.Drawing.Color.Transparent
		Me.lblEffluents_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEffluents_NonRef.ForeColor = System.Drawing.Color.White
		Me.lblEffluents_NonRef.Location = New System.Drawing.Point(8, 56)
		Me.lblEffluents_NonRef.Name = "lblEffluents_NonRef"
		Me.lblEffluents_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEffluents_NonRef.Size = New System.Drawing.Size(57, 17)
		Me.lblEffluents_NonRef.TabIndex = 67
		Me.lblEffluents_NonRef.Text = "nonref"
		'
		'cmdValidate_Kr
		'
		Me.cmdValidate_Kr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdValidate_Kr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate_Kr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate_Kr.Location = New System.Drawing.Point(304, 424)
		Me.cmdValidate_Kr.Name = "cmdValidate_Kr"
		Me.cmdValidate_Kr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate_Kr.Size = New System.Drawing.Size(105, 33)
		Me.cmdValidate_Kr.TabIndex = 74
		Me.cmdValidate_Kr.Text = "calculate Kr"
		Me.cmdValidate_Kr.UseVisualStyleBackColor = False
		'
		'frameInjection
		'
		Me.frameInjection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.frameInjection.Controls.Add(Me.cboUnit_Injection)
		Me.frameInjection.Controls.Add(Me.txtInjection)
		Me.frameInjection.Controls.Add(Me.optionImbibition)
		Me.frameInjection.Controls.Add(Me.optionDrainage)
		Me.frameInjection.Controls.Add(Me.cboInjection)
		Me.frameInjection.Controls.Add(Me.lblInjection)
		Me.frameInjection.Controls.Add(Me.Label2)
		Me.frameInjection.ForeColor = System.Drawing.Color.White
		Me.frameInjection.Location = New System.Drawing.Point(8, 8)
		Me.frameInjection.Name = "frameInjection"
		Me.frameInjection.Padding = New System.Windows.Forms.Padding(0)
		Me.frameInjection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameInjection.Size = New System.Drawing.Size(177, 129)
		Me.frameInjection.TabIndex = 0
		Me.frameInjection.TabStop = False
		Me.frameInjection.Text = "injection"
		'
		'cboUnit_Injection
		'
		Me.cboUnit_Injection.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Injection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Injection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Injection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Injection.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_Injection.Location = New System.Drawing.Point(96, 96)
		Me.cboUnit_Injection.Name = "cboUnit_Injection"
		Me.cboUnit_Injection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Injection.Size = New System.Drawing.Size(73, 21)
		Me.cboUnit_Injection.TabIndex = 7
		'
		'txtInjection
		'
		Me.txtInjection.AcceptsReturn = True
		Me.txtInjection.BackColor = System.Drawing.SystemColors.Window
		Me.txtInjection.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInjection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInjection.Location = New System.Drawing.Point(16, 96)
		Me.txtInjection.MaxLength = 0
		Me.txtInjection.Name = "txtInjection"
		Me.txtInjection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInjection.Size = New System.Drawing.Size(73, 20)
		Me.txtInjection.TabIndex = 6
		Me.txtInjection.Text = "Text1"
		'
		'optionImbibition
		'
		Me.optionImbibition.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.optionImbibition.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionImbibition.ForeColor = System.Drawing.Color.White
		Me.optionImbibition.Location = New System.Drawing.Point(96, 24)
		Me.optionImbibition.Name = "optionImbibition"
		Me.optionImbibition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionImbibition.Size = New System.Drawing.Size(73, 17)
		Me.optionImbibition.TabIndex = 2
		Me.optionImbibition.TabStop = True
		Me.optionImbibition.Text = "imbibition"
		Me.optionImbibition.UseVisualStyleBackColor = False
		'
		'optionDrainage
		'
		Me.optionDrainage.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.optionDrainage.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionDrainage.ForeColor = System.Drawing.Color.White
		Me.optionDrainage.Location = New System.Drawing.Point(16, 24)
		Me.optionDrainage.Name = "optionDrainage"
		Me.optionDrainage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionDrainage.Size = New System.Drawing.Size(73, 17)
		Me.optionDrainage.TabIndex = 1
		Me.optionDrainage.TabStop = True
		Me.optionDrainage.Text = "drainage"
		Me.optionDrainage.UseVisualStyleBackColor = False
		'
		'cboInjection
		'
		Me.cboInjection.BackColor = System.Drawing.SystemColors.Window
		Me.cboInjection.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboInjection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboInjection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboInjection.Items.AddRange(New Object() {"constant rate", "constant pressure"})
		Me.cboInjection.Location = New System.Drawing.Point(72, 48)
		Me.cboInjection.Name = "cboInjection"
		Me.cboInjection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboInjection.Size = New System.Drawing.Size(97, 21)
		Me.cboInjection.TabIndex = 4
		'
		'lblInjection
		'
		Me.lblInjection.BackColor = System.Drawing.Color.Transparent
		Me.lblInjection.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInjection.ForeColor = System.Drawing.Color.White
		Me.lblInjection.Location = New System.Drawing.Point(16, 80)
		Me.lblInjection.Name = "lblInjection"
		Me.lblInjection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInjection.Size = New System.Drawing.Size(121, 17)
		Me.lblInjection.TabIndex = 5
		Me.lblInjection.Text = "pressure/flow rate"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.Color.White
		Me.Label2.Location = New System.Drawing.Point(16, 48)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(50, 21)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "injection"
		'
		'cmdvalidate
		'
		Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdvalidate.CausesValidation = False
		Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdvalidate.Location = New System.Drawing.Point(640, 168)
		Me.cmdvalidate.Name = "cmdvalidate"
		Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdvalidate.Size = New System.Drawing.Size(97, 33)
		Me.cmdvalidate.TabIndex = 69
		Me.cmdvalidate.TabStop = False
		Me.cmdvalidate.Text = "validate"
		Me.cmdvalidate.UseVisualStyleBackColor = False
		'
		'_PictureGraph_0
		'
		Me._PictureGraph_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._PictureGraph_0.BackgroundImage = CType(resources.GetObject("_PictureGraph_0.BackgroundImage"), System.Drawing.Image)
		Me._PictureGraph_0.Controls.Add(Me._checkLowerX_Auto_0)
		Me._PictureGraph_0.Controls.Add(Me._txtLowerX_Value_0)
		Me._PictureGraph_0.Controls.Add(Me._txtLowerY_Value_0)
		Me._PictureGraph_0.Controls.Add(Me._checkLowerY_Auto_0)
		Me._PictureGraph_0.Controls.Add(Me._txtLargerX_Value_0)
		Me._PictureGraph_0.Controls.Add(Me._checkLargerX_Auto_0)
		Me._PictureGraph_0.Controls.Add(Me._txtLargerY_Value_0)
		Me._PictureGraph_0.Controls.Add(Me._checkLargerY_Auto_0)
		Me._PictureGraph_0.Controls.Add(Me._lblsat_0)
		Me._PictureGraph_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._PictureGraph_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PictureGraph_0.Location = New System.Drawing.Point(208, 140)
		Me._PictureGraph_0.Name = "_PictureGraph_0"
		Me._PictureGraph_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PictureGraph_0.Size = New System.Drawing.Size(297, 249)
		Me._PictureGraph_0.TabIndex = 44
		Me._PictureGraph_0.TabStop = True
		'
		'_checkLowerX_Auto_0
		'
		Me._checkLowerX_Auto_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkLowerX_Auto_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkLowerX_Auto_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkLowerX_Auto_0.Location = New System.Drawing.Point(48, 176)
		Me._checkLowerX_Auto_0.Name = "_checkLowerX_Auto_0"
		Me._checkLowerX_Auto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkLowerX_Auto_0.Size = New System.Drawing.Size(49, 17)
		Me._checkLowerX_Auto_0.TabIndex = 49
		Me._checkLowerX_Auto_0.Text = "auto"
		Me._checkLowerX_Auto_0.UseVisualStyleBackColor = False
		'
		'_txtLowerX_Value_0
		'
		Me._txtLowerX_Value_0.AcceptsReturn = True
		Me._txtLowerX_Value_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtLowerX_Value_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLowerX_Value_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtLowerX_Value_0.Location = New System.Drawing.Point(40, 200)
		Me._txtLowerX_Value_0.MaxLength = 0
		Me._txtLowerX_Value_0.Name = "_txtLowerX_Value_0"
		Me._txtLowerX_Value_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLowerX_Value_0.Size = New System.Drawing.Size(65, 20)
		Me._txtLowerX_Value_0.TabIndex = 50
		'
		'_txtLowerY_Value_0
		'
		Me._txtLowerY_Value_0.AcceptsReturn = True
		Me._txtLowerY_Value_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtLowerY_Value_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLowerY_Value_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtLowerY_Value_0.Location = New System.Drawing.Point(8, 40)
		Me._txtLowerY_Value_0.MaxLength = 0
		Me._txtLowerY_Value_0.Name = "_txtLowerY_Value_0"
		Me._txtLowerY_Value_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLowerY_Value_0.Size = New System.Drawing.Size(65, 20)
		Me._txtLowerY_Value_0.TabIndex = 46
		'
		'_checkLowerY_Auto_0
		'
		Me._checkLowerY_Auto_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkLowerY_Auto_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkLowerY_Auto_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkLowerY_Auto_0.Location = New System.Drawing.Point(28, 20)
		Me._checkLowerY_Auto_0.Name = "_checkLowerY_Auto_0"
		Me._checkLowerY_Auto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkLowerY_Auto_0.Size = New System.Drawing.Size(49, 17)
		Me._checkLowerY_Auto_0.TabIndex = 45
		Me._checkLowerY_Auto_0.Text = "auto"
		Me._checkLowerY_Auto_0.UseVisualStyleBackColor = False
		'
		'_txtLargerX_Value_0
		'
		Me._txtLargerX_Value_0.AcceptsReturn = True
		Me._txtLargerX_Value_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtLargerX_Value_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLargerX_Value_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtLargerX_Value_0.Location = New System.Drawing.Point(216, 200)
		Me._txtLargerX_Value_0.MaxLength = 0
		Me._txtLargerX_Value_0.Name = "_txtLargerX_Value_0"
		Me._txtLargerX_Value_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLargerX_Value_0.Size = New System.Drawing.Size(65, 20)
		Me._txtLargerX_Value_0.TabIndex = 52
		'
		'_checkLargerX_Auto_0
		'
		Me._checkLargerX_Auto_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkLargerX_Auto_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkLargerX_Auto_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkLargerX_Auto_0.Location = New System.Drawing.Point(232, 176)
		Me._checkLargerX_Auto_0.Name = "_checkLargerX_Auto_0"
		Me._checkLargerX_Auto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkLargerX_Auto_0.Size = New System.Drawing.Size(49, 17)
		Me._checkLargerX_Auto_0.TabIndex = 51
		Me._checkLargerX_Auto_0.Text = "auto"
		Me._checkLargerX_Auto_0.UseVisualStyleBackColor = False
		'
		'_txtLargerY_Value_0
		'
		Me._txtLargerY_Value_0.AcceptsReturn = True
		Me._txtLargerY_Value_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtLargerY_Value_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLargerY_Value_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtLargerY_Value_0.Location = New System.Drawing.Point(224, 88)
		Me._txtLargerY_Value_0.MaxLength = 0
		Me._txtLargerY_Value_0.Name = "_txtLargerY_Value_0"
		Me._txtLargerY_Value_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLargerY_Value_0.Size = New System.Drawing.Size(57, 20)
		Me._txtLargerY_Value_0.TabIndex = 48
		'
		'_checkLargerY_Auto_0
		'
		Me._checkLargerY_Auto_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkLargerY_Auto_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkLargerY_Auto_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkLargerY_Auto_0.Location = New System.Drawing.Point(232, 56)
		Me._checkLargerY_Auto_0.Name = "_checkLargerY_Auto_0"
		Me._checkLargerY_Auto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkLargerY_Auto_0.Size = New System.Drawing.Size(49, 17)
		Me._checkLargerY_Auto_0.TabIndex = 47
		Me._checkLargerY_Auto_0.Text = "auto"
		Me._checkLargerY_Auto_0.UseVisualStyleBackColor = False
		'
		'_lblsat_0
		'
		Me._lblsat_0.BackColor = System.Drawing.Color.Transparent
		Me._lblsat_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblsat_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblsat_0.Location = New System.Drawing.Point(104, 232)
		Me._lblsat_0.Name = "_lblsat_0"
		Me._lblsat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblsat_0.Size = New System.Drawing.Size(89, 17)
		Me._lblsat_0.TabIndex = 53
		Me._lblsat_0.Text = "ref fluid saturation"
		'
		'_PictureGraph_1
		'
		Me._PictureGraph_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._PictureGraph_1.BackgroundImage = CType(resources.GetObject("_PictureGraph_1.BackgroundImage"), System.Drawing.Image)
		Me._PictureGraph_1.Controls.Add(Me._checkLargerY_Auto_1)
		Me._PictureGraph_1.Controls.Add(Me._txtLargerY_Value_1)
		Me._PictureGraph_1.Controls.Add(Me._checkLargerX_Auto_1)
		Me._PictureGraph_1.Controls.Add(Me._txtLargerX_Value_1)
		Me._PictureGraph_1.Controls.Add(Me._checkLowerY_Auto_1)
		Me._PictureGraph_1.Controls.Add(Me._txtLowerY_Value_1)
		Me._PictureGraph_1.Controls.Add(Me._txtLowerX_Value_1)
		Me._PictureGraph_1.Controls.Add(Me._checkLowerX_Auto_1)
		Me._PictureGraph_1.Controls.Add(Me._lblsat_1)
		Me._PictureGraph_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._PictureGraph_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PictureGraph_1.Location = New System.Drawing.Point(544, 216)
		Me._PictureGraph_1.Name = "_PictureGraph_1"
		Me._PictureGraph_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PictureGraph_1.Size = New System.Drawing.Size(297, 249)
		Me._PictureGraph_1.TabIndex = 54
		Me._PictureGraph_1.TabStop = True
		'
		'_checkLargerY_Auto_1
		'
		Me._checkLargerY_Auto_1.BackColor = System.Drawing.SystemColors.Control
		Me._checkLargerY_Auto_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkLargerY_Auto_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkLargerY_Auto_1.Location = New System.Drawing.Point(232, 8)
		Me._checkLargerY_Auto_1.Name = "_checkLargerY_Auto_1"
		Me._checkLargerY_Auto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkLargerY_Auto_1.Size = New System.Drawing.Size(49, 17)
		Me._checkLargerY_Auto_1.TabIndex = 55
		Me._checkLargerY_Auto_1.Text = "auto"
		Me._checkLargerY_Auto_1.UseVisualStyleBackColor = False
		'
		'_txtLargerY_Value_1
		'
		Me._txtLargerY_Value_1.AcceptsReturn = True
		Me._txtLargerY_Value_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtLargerY_Value_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLargerY_Value_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtLargerY_Value_1.Location = New System.Drawing.Point(232, 28)
		Me._txtLargerY_Value_1.MaxLength = 0
		Me._txtLargerY_Value_1.Name = "_txtLargerY_Value_1"
		Me._txtLargerY_Value_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLargerY_Value_1.Size = New System.Drawing.Size(57, 20)
		Me._txtLargerY_Value_1.TabIndex = 56
		'
		'_checkLargerX_Auto_1
		'
		Me._checkLargerX_Auto_1.BackColor = System.Drawing.SystemColors.Control
		Me._checkLargerX_Auto_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkLargerX_Auto_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkLargerX_Auto_1.Location = New System.Drawing.Point(232, 176)
		Me._checkLargerX_Auto_1.Name = "_checkLargerX_Auto_1"
		Me._checkLargerX_Auto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkLargerX_Auto_1.Size = New System.Drawing.Size(49, 17)
		Me._checkLargerX_Auto_1.TabIndex = 61
		Me._checkLargerX_Auto_1.Text = "auto"
		Me._checkLargerX_Auto_1.UseVisualStyleBackColor = False
		'
		'_txtLargerX_Value_1
		'
		Me._txtLargerX_Value_1.AcceptsReturn = True
		Me._txtLargerX_Value_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtLargerX_Value_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLargerX_Value_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtLargerX_Value_1.Location = New System.Drawing.Point(216, 200)
		Me._txtLargerX_Value_1.MaxLength = 0
		Me._txtLargerX_Value_1.Name = "_txtLargerX_Value_1"
		Me._txtLargerX_Value_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLargerX_Value_1.Size = New System.Drawing.Size(65, 20)
		Me._txtLargerX_Value_1.TabIndex = 62
		'
		'_checkLowerY_Auto_1
		'
		Me._checkLowerY_Auto_1.BackColor = System.Drawing.SystemColors.Control
		Me._checkLowerY_Auto_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkLowerY_Auto_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkLowerY_Auto_1.Location = New System.Drawing.Point(32, 56)
		Me._checkLowerY_Auto_1.Name = "_checkLowerY_Auto_1"
		Me._checkLowerY_Auto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkLowerY_Auto_1.Size = New System.Drawing.Size(49, 17)
		Me._checkLowerY_Auto_1.TabIndex = 57
		Me._checkLowerY_Auto_1.Text = "auto"
		Me._checkLowerY_Auto_1.UseVisualStyleBackColor = False
		'
		'_txtLowerY_Value_1
		'
		Me._txtLowerY_Value_1.AcceptsReturn = True
		Me._txtLowerY_Value_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtLowerY_Value_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLowerY_Value_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtLowerY_Value_1.Location = New System.Drawing.Point(16, 92)
		Me._txtLowerY_Value_1.MaxLength = 0
		Me._txtLowerY_Value_1.Name = "_txtLowerY_Value_1"
		Me._txtLowerY_Value_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLowerY_Value_1.Size = New System.Drawing.Size(65, 20)
		Me._txtLowerY_Value_1.TabIndex = 58
		'
		'_txtLowerX_Value_1
		'
		Me._txtLowerX_Value_1.AcceptsReturn = True
		Me._txtLowerX_Value_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtLowerX_Value_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtLowerX_Value_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtLowerX_Value_1.Location = New System.Drawing.Point(28, 200)
		Me._txtLowerX_Value_1.MaxLength = 0
		Me._txtLowerX_Value_1.Name = "_txtLowerX_Value_1"
		Me._txtLowerX_Value_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtLowerX_Value_1.Size = New System.Drawing.Size(65, 20)
		Me._txtLowerX_Value_1.TabIndex = 60
		'
		'_checkLowerX_Auto_1
		'
		Me._checkLowerX_Auto_1.BackColor = System.Drawing.SystemColors.Control
		Me._checkLowerX_Auto_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkLowerX_Auto_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkLowerX_Auto_1.Location = New System.Drawing.Point(32, 176)
		Me._checkLowerX_Auto_1.Name = "_checkLowerX_Auto_1"
		Me._checkLowerX_Auto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkLowerX_Auto_1.Size = New System.Drawing.Size(49, 17)
		Me._checkLowerX_Auto_1.TabIndex = 59
		Me._checkLowerX_Auto_1.Text = "auto"
		Me._checkLowerX_Auto_1.UseVisualStyleBackColor = False
		'
		'_lblsat_1
		'
		Me._lblsat_1.BackColor = System.Drawing.Color.Transparent
		Me._lblsat_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblsat_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblsat_1.Location = New System.Drawing.Point(104, 227)
		Me._lblsat_1.Name = "_lblsat_1"
		Me._lblsat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblsat_1.Size = New System.Drawing.Size(89, 17)
		Me._lblsat_1.TabIndex = 63
		Me._lblsat_1.Text = "ref fluid saturation"
		'
		'_Label1_2
		'
		Me._Label1_2.BackColor = System.Drawing.Color.Transparent
		Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_2.ForeColor = System.Drawing.Color.White
		Me._Label1_2.Location = New System.Drawing.Point(656, 248)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_2.Size = New System.Drawing.Size(121, 17)
		Me._Label1_2.TabIndex = 70
		Me._Label1_2.Text = "corresponding volume "
		'
		'frmRELPERM_KrUSS_JBN
		'
		Me.AcceptButton = Me.cmdvalidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(874, 569)
		Me.Controls.Add(Me.Frame_Option_Affichage)
		Me.Controls.Add(Me.frameSatInit)
		Me.Controls.Add(Me.Frame_Kr_Fit)
		Me.Controls.Add(Me.frame_JonesRoszelles)
		Me.Controls.Add(Me.frameparameters)
		Me.Controls.Add(Me.frameBreakthrough)
		Me.Controls.Add(Me.frameEffluents)
		Me.Controls.Add(Me.cmdValidate_Kr)
		Me.Controls.Add(Me.frameInjection)
		Me.Controls.Add(Me.cmdvalidate)
		Me.Controls.Add(Me._PictureGraph_0)
		Me.Controls.Add(Me._PictureGraph_1)
		Me.Controls.Add(Me._Label1_2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmRELPERM_KrUSS_JBN"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "7"
		Me.Text = "JBN - Jones and Roszelle"
		Me.Frame_Option_Affichage.ResumeLayout(False)
		Me.frameSatInit.ResumeLayout(False)
		Me.frameSatInit.PerformLayout()
		Me.Frame_Kr_Fit.ResumeLayout(False)
		Me.frame_JonesRoszelles.ResumeLayout(False)
		Me.frameparameters.ResumeLayout(False)
		Me.frameparameters.PerformLayout()
		Me.frameBreakthrough.ResumeLayout(False)
		Me.frameBreakthrough.PerformLayout()
		Me.frameEffluents.ResumeLayout(False)
		Me.frameInjection.ResumeLayout(False)
		Me.frameInjection.PerformLayout()
		Me._PictureGraph_0.ResumeLayout(False)
		Me._PictureGraph_0.PerformLayout()
		Me._PictureGraph_1.ResumeLayout(False)
		Me._PictureGraph_1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
