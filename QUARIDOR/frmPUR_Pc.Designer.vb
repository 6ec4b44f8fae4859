<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPUR_Pc
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show()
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _txtCoreyAlpha_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtCoreyAlpha_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtCoreyKmax_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtCoreyKmax_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblCorey_3 As System.Windows.Forms.Label
	Public WithEvents _lblCorey_2 As System.Windows.Forms.Label
	Public WithEvents _lblCorey_1 As System.Windows.Forms.Label
	Public WithEvents _lblCorey_0 As System.Windows.Forms.Label
	Public WithEvents FrameKr As System.Windows.Forms.GroupBox
	Public WithEvents txtNonRefFluidViscosity As System.Windows.Forms.TextBox
	Public WithEvents cboUnitNonRefFluidViscosity As System.Windows.Forms.ComboBox
	Public WithEvents txtRefFluidViscosity As System.Windows.Forms.TextBox
	Public WithEvents cboUnitRefFluidViscosity As System.Windows.Forms.ComboBox
	Public WithEvents cboUnitNonRefFluidDensity As System.Windows.Forms.ComboBox
	Public WithEvents cboNonRefFluid As System.Windows.Forms.ComboBox
	Public WithEvents txtNonRefFluidDensity As System.Windows.Forms.TextBox
	Public WithEvents cboRefFluid As System.Windows.Forms.ComboBox
	Public WithEvents cboUnitRefFluidDensity As System.Windows.Forms.ComboBox
	Public WithEvents txtRefFluidDensity As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Leverett_Theta_Pc As System.Windows.Forms.ComboBox
	Public WithEvents cboUnit_Leverett_IFT_Pc As System.Windows.Forms.ComboBox
	Public WithEvents txtLeverett_IFT_Pc As System.Windows.Forms.TextBox
	Public WithEvents txtleverett_Theta_Pc As System.Windows.Forms.TextBox
	Public WithEvents txtLeverett_Sat_Pc As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Leverett_Sat_Pc As System.Windows.Forms.ComboBox
	Public WithEvents _lblproperties_5 As System.Windows.Forms.Label
	Public WithEvents _lblproperties_2 As System.Windows.Forms.Label
	Public WithEvents _lblproperties_0 As System.Windows.Forms.Label
	Public WithEvents _lblproperties_3 As System.Windows.Forms.Label
	Public WithEvents _lblproperties_4 As System.Windows.Forms.Label
	Public WithEvents _lblproperties_1 As System.Windows.Forms.Label
	Public WithEvents _lblproperties_6 As System.Windows.Forms.Label
	Public WithEvents _lblproperties_7 As System.Windows.Forms.Label
	Public WithEvents _lblproperties_8 As System.Windows.Forms.Label
	Public WithEvents frame_properties As System.Windows.Forms.GroupBox
	Public WithEvents cboPUR_curveType_Pc As System.Windows.Forms.ComboBox
	Public WithEvents cboUnit_Leverett_Porosity_Pc_Hg As System.Windows.Forms.ComboBox
	Public WithEvents txtLeverett_Porosity_Pc_Hg As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Leverett_Perm_Pc_Hg As System.Windows.Forms.ComboBox
	Public WithEvents txtleverett_Perm_Pc_Hg As System.Windows.Forms.TextBox
	Public WithEvents txtLeverett_Perm_Pc_res As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Leverett_Perm_Pc_res As System.Windows.Forms.ComboBox
	Public WithEvents txtLeverett_Porosity_Pc_res As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Leverett_Porosity_Pc_res As System.Windows.Forms.ComboBox
	Public WithEvents _lblCapPressure_1 As System.Windows.Forms.Label
	Public WithEvents _lblCapPressure_2 As System.Windows.Forms.Label
	Public WithEvents _lblCapPressure_3 As System.Windows.Forms.Label
	Public WithEvents _lblCapPressure_0 As System.Windows.Forms.Label
	Public WithEvents _lblCapPressure_5 As System.Windows.Forms.Label
	Public WithEvents _lblCapPressure_4 As System.Windows.Forms.Label
	Public WithEvents frameCapPressure As System.Windows.Forms.GroupBox
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
	Public WithEvents lblCurveType As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameKr = New System.Windows.Forms.GroupBox()
        Me._txtCoreyAlpha_1 = New System.Windows.Forms.TextBox()
        Me._txtCoreyAlpha_0 = New System.Windows.Forms.TextBox()
        Me._txtCoreyKmax_1 = New System.Windows.Forms.TextBox()
        Me._txtCoreyKmax_0 = New System.Windows.Forms.TextBox()
        Me._lblCorey_3 = New System.Windows.Forms.Label()
        Me._lblCorey_2 = New System.Windows.Forms.Label()
        Me._lblCorey_1 = New System.Windows.Forms.Label()
        Me._lblCorey_0 = New System.Windows.Forms.Label()
        Me.frame_properties = New System.Windows.Forms.GroupBox()
        Me.txtNonRefFluidViscosity = New System.Windows.Forms.TextBox()
        Me.cboUnitNonRefFluidViscosity = New System.Windows.Forms.ComboBox()
        Me.txtRefFluidViscosity = New System.Windows.Forms.TextBox()
        Me.cboUnitRefFluidViscosity = New System.Windows.Forms.ComboBox()
        Me.cboUnitNonRefFluidDensity = New System.Windows.Forms.ComboBox()
        Me.cboNonRefFluid = New System.Windows.Forms.ComboBox()
        Me.txtNonRefFluidDensity = New System.Windows.Forms.TextBox()
        Me.cboRefFluid = New System.Windows.Forms.ComboBox()
        Me.cboUnitRefFluidDensity = New System.Windows.Forms.ComboBox()
        Me.txtRefFluidDensity = New System.Windows.Forms.TextBox()
        Me.cboUnit_Leverett_Theta_Pc = New System.Windows.Forms.ComboBox()
        Me.cboUnit_Leverett_IFT_Pc = New System.Windows.Forms.ComboBox()
        Me.txtLeverett_IFT_Pc = New System.Windows.Forms.TextBox()
        Me.txtleverett_Theta_Pc = New System.Windows.Forms.TextBox()
        Me.txtLeverett_Sat_Pc = New System.Windows.Forms.TextBox()
        Me.cboUnit_Leverett_Sat_Pc = New System.Windows.Forms.ComboBox()
        Me._lblproperties_5 = New System.Windows.Forms.Label()
        Me._lblproperties_2 = New System.Windows.Forms.Label()
        Me._lblproperties_0 = New System.Windows.Forms.Label()
        Me._lblproperties_3 = New System.Windows.Forms.Label()
        Me._lblproperties_4 = New System.Windows.Forms.Label()
        Me._lblproperties_1 = New System.Windows.Forms.Label()
        Me._lblproperties_6 = New System.Windows.Forms.Label()
        Me._lblproperties_7 = New System.Windows.Forms.Label()
        Me._lblproperties_8 = New System.Windows.Forms.Label()
        Me.cboPUR_curveType_Pc = New System.Windows.Forms.ComboBox()
        Me.frameCapPressure = New System.Windows.Forms.GroupBox()
        Me.cboUnit_Leverett_Porosity_Pc_Hg = New System.Windows.Forms.ComboBox()
        Me.txtLeverett_Porosity_Pc_Hg = New System.Windows.Forms.TextBox()
        Me.cboUnit_Leverett_Perm_Pc_Hg = New System.Windows.Forms.ComboBox()
        Me.txtleverett_Perm_Pc_Hg = New System.Windows.Forms.TextBox()
        Me.txtLeverett_Perm_Pc_res = New System.Windows.Forms.TextBox()
        Me.cboUnit_Leverett_Perm_Pc_res = New System.Windows.Forms.ComboBox()
        Me.txtLeverett_Porosity_Pc_res = New System.Windows.Forms.TextBox()
        Me.cboUnit_Leverett_Porosity_Pc_res = New System.Windows.Forms.ComboBox()
        Me._lblCapPressure_1 = New System.Windows.Forms.Label()
        Me._lblCapPressure_2 = New System.Windows.Forms.Label()
        Me._lblCapPressure_3 = New System.Windows.Forms.Label()
        Me._lblCapPressure_0 = New System.Windows.Forms.Label()
        Me._lblCapPressure_5 = New System.Windows.Forms.Label()
        Me._lblCapPressure_4 = New System.Windows.Forms.Label()
        Me.cmdvalidate = New System.Windows.Forms.Button()
        Me.lblCurveType = New System.Windows.Forms.Label()
        Me.FrameKr.SuspendLayout()
        Me.frame_properties.SuspendLayout()
        Me.frameCapPressure.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameKr
        '
        Me.FrameKr.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameKr.Controls.Add(Me._txtCoreyAlpha_1)
        Me.FrameKr.Controls.Add(Me._txtCoreyAlpha_0)
        Me.FrameKr.Controls.Add(Me._txtCoreyKmax_1)
        Me.FrameKr.Controls.Add(Me._txtCoreyKmax_0)
        Me.FrameKr.Controls.Add(Me._lblCorey_3)
        Me.FrameKr.Controls.Add(Me._lblCorey_2)
        Me.FrameKr.Controls.Add(Me._lblCorey_1)
        Me.FrameKr.Controls.Add(Me._lblCorey_0)
        Me.FrameKr.ForeColor = System.Drawing.Color.White
        Me.FrameKr.Location = New System.Drawing.Point(4, 504)
        Me.FrameKr.Name = "FrameKr"
        Me.FrameKr.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameKr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameKr.Size = New System.Drawing.Size(233, 89)
        Me.FrameKr.TabIndex = 44
        Me.FrameKr.TabStop = False
        Me.FrameKr.Text = "Kr for fractional flow"
        '
        '_txtCoreyAlpha_1
        '
        Me._txtCoreyAlpha_1.AcceptsReturn = True
        Me._txtCoreyAlpha_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtCoreyAlpha_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCoreyAlpha_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCoreyAlpha_1.Location = New System.Drawing.Point(160, 60)
        Me._txtCoreyAlpha_1.MaxLength = 0
        Me._txtCoreyAlpha_1.Name = "_txtCoreyAlpha_1"
        Me._txtCoreyAlpha_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCoreyAlpha_1.Size = New System.Drawing.Size(53, 20)
        Me._txtCoreyAlpha_1.TabIndex = 52
        Me._txtCoreyAlpha_1.Text = "Text1"
        '
        '_txtCoreyAlpha_0
        '
        Me._txtCoreyAlpha_0.AcceptsReturn = True
        Me._txtCoreyAlpha_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtCoreyAlpha_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCoreyAlpha_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCoreyAlpha_0.Location = New System.Drawing.Point(88, 60)
        Me._txtCoreyAlpha_0.MaxLength = 0
        Me._txtCoreyAlpha_0.Name = "_txtCoreyAlpha_0"
        Me._txtCoreyAlpha_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCoreyAlpha_0.Size = New System.Drawing.Size(53, 20)
        Me._txtCoreyAlpha_0.TabIndex = 51
        Me._txtCoreyAlpha_0.Text = "Text1"
        '
        '_txtCoreyKmax_1
        '
        Me._txtCoreyKmax_1.AcceptsReturn = True
        Me._txtCoreyKmax_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtCoreyKmax_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCoreyKmax_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCoreyKmax_1.Location = New System.Drawing.Point(160, 36)
        Me._txtCoreyKmax_1.MaxLength = 0
        Me._txtCoreyKmax_1.Name = "_txtCoreyKmax_1"
        Me._txtCoreyKmax_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCoreyKmax_1.Size = New System.Drawing.Size(53, 20)
        Me._txtCoreyKmax_1.TabIndex = 49
        Me._txtCoreyKmax_1.Text = "Text1"
        '
        '_txtCoreyKmax_0
        '
        Me._txtCoreyKmax_0.AcceptsReturn = True
        Me._txtCoreyKmax_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtCoreyKmax_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCoreyKmax_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCoreyKmax_0.Location = New System.Drawing.Point(88, 36)
        Me._txtCoreyKmax_0.MaxLength = 0
        Me._txtCoreyKmax_0.Name = "_txtCoreyKmax_0"
        Me._txtCoreyKmax_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCoreyKmax_0.Size = New System.Drawing.Size(53, 20)
        Me._txtCoreyKmax_0.TabIndex = 48
        Me._txtCoreyKmax_0.Text = "Text1"
        '
        '_lblCorey_3
        '
        Me._lblCorey_3.AutoSize = True
        Me._lblCorey_3.BackColor = System.Drawing.Color.Transparent
        Me._lblCorey_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCorey_3.ForeColor = System.Drawing.Color.White
        Me._lblCorey_3.Location = New System.Drawing.Point(12, 60)
        Me._lblCorey_3.Name = "_lblCorey_3"
        Me._lblCorey_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCorey_3.Size = New System.Drawing.Size(34, 13)
        Me._lblCorey_3.TabIndex = 50
        Me._lblCorey_3.Text = "Alpha"
        '
        '_lblCorey_2
        '
        Me._lblCorey_2.BackColor = System.Drawing.Color.Transparent
        Me._lblCorey_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCorey_2.ForeColor = System.Drawing.Color.White
        Me._lblCorey_2.Location = New System.Drawing.Point(160, 20)
        Me._lblCorey_2.Name = "_lblCorey_2"
        Me._lblCorey_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCorey_2.Size = New System.Drawing.Size(73, 17)
        Me._lblCorey_2.TabIndex = 47
        Me._lblCorey_2.Text = "Non-Ref fluid"
        '
        '_lblCorey_1
        '
        Me._lblCorey_1.BackColor = System.Drawing.Color.Transparent
        Me._lblCorey_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCorey_1.ForeColor = System.Drawing.Color.White
        Me._lblCorey_1.Location = New System.Drawing.Point(88, 20)
        Me._lblCorey_1.Name = "_lblCorey_1"
        Me._lblCorey_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCorey_1.Size = New System.Drawing.Size(45, 17)
        Me._lblCorey_1.TabIndex = 46
        Me._lblCorey_1.Text = "Ref fluid"
        '
        '_lblCorey_0
        '
        Me._lblCorey_0.AutoSize = True
        Me._lblCorey_0.BackColor = System.Drawing.Color.Transparent
        Me._lblCorey_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCorey_0.ForeColor = System.Drawing.Color.White
        Me._lblCorey_0.Location = New System.Drawing.Point(12, 36)
        Me._lblCorey_0.Name = "_lblCorey_0"
        Me._lblCorey_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCorey_0.Size = New System.Drawing.Size(39, 13)
        Me._lblCorey_0.TabIndex = 45
        Me._lblCorey_0.Text = "Kr max"
        '
        'frame_properties
        '
        Me.frame_properties.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frame_properties.Controls.Add(Me.txtNonRefFluidViscosity)
        Me.frame_properties.Controls.Add(Me.cboUnitNonRefFluidViscosity)
        Me.frame_properties.Controls.Add(Me.txtRefFluidViscosity)
        Me.frame_properties.Controls.Add(Me.cboUnitRefFluidViscosity)
        Me.frame_properties.Controls.Add(Me.cboUnitNonRefFluidDensity)
        Me.frame_properties.Controls.Add(Me.cboNonRefFluid)
        Me.frame_properties.Controls.Add(Me.txtNonRefFluidDensity)
        Me.frame_properties.Controls.Add(Me.cboRefFluid)
        Me.frame_properties.Controls.Add(Me.cboUnitRefFluidDensity)
        Me.frame_properties.Controls.Add(Me.txtRefFluidDensity)
        Me.frame_properties.Controls.Add(Me.cboUnit_Leverett_Theta_Pc)
        Me.frame_properties.Controls.Add(Me.cboUnit_Leverett_IFT_Pc)
        Me.frame_properties.Controls.Add(Me.txtLeverett_IFT_Pc)
        Me.frame_properties.Controls.Add(Me.txtleverett_Theta_Pc)
        Me.frame_properties.Controls.Add(Me.txtLeverett_Sat_Pc)
        Me.frame_properties.Controls.Add(Me.cboUnit_Leverett_Sat_Pc)
        Me.frame_properties.Controls.Add(Me._lblproperties_5)
        Me.frame_properties.Controls.Add(Me._lblproperties_2)
        Me.frame_properties.Controls.Add(Me._lblproperties_0)
        Me.frame_properties.Controls.Add(Me._lblproperties_3)
        Me.frame_properties.Controls.Add(Me._lblproperties_4)
        Me.frame_properties.Controls.Add(Me._lblproperties_1)
        Me.frame_properties.Controls.Add(Me._lblproperties_6)
        Me.frame_properties.Controls.Add(Me._lblproperties_7)
        Me.frame_properties.Controls.Add(Me._lblproperties_8)
        Me.frame_properties.ForeColor = System.Drawing.Color.White
        Me.frame_properties.Location = New System.Drawing.Point(4, 28)
        Me.frame_properties.Name = "frame_properties"
        Me.frame_properties.Padding = New System.Windows.Forms.Padding(0)
        Me.frame_properties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame_properties.Size = New System.Drawing.Size(233, 277)
        Me.frame_properties.TabIndex = 2
        Me.frame_properties.TabStop = False
        Me.frame_properties.Text = "Reservoir fluids"
        '
        'txtNonRefFluidViscosity
        '
        Me.txtNonRefFluidViscosity.AcceptsReturn = True
        Me.txtNonRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRefFluidViscosity.Location = New System.Drawing.Point(88, 158)
        Me.txtNonRefFluidViscosity.MaxLength = 0
        Me.txtNonRefFluidViscosity.Name = "txtNonRefFluidViscosity"
        Me.txtNonRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRefFluidViscosity.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRefFluidViscosity.TabIndex = 17
        Me.txtNonRefFluidViscosity.Text = "Text"
        '
        'cboUnitNonRefFluidViscosity
        '
        Me.cboUnitNonRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitNonRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitNonRefFluidViscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitNonRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitNonRefFluidViscosity.Items.AddRange(New Object() {"Pa.s", "cP", "mPa.s"})
        Me.cboUnitNonRefFluidViscosity.Location = New System.Drawing.Point(160, 158)
        Me.cboUnitNonRefFluidViscosity.Name = "cboUnitNonRefFluidViscosity"
        Me.cboUnitNonRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitNonRefFluidViscosity.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitNonRefFluidViscosity.TabIndex = 18
        '
        'txtRefFluidViscosity
        '
        Me.txtRefFluidViscosity.AcceptsReturn = True
        Me.txtRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRefFluidViscosity.Location = New System.Drawing.Point(88, 73)
        Me.txtRefFluidViscosity.MaxLength = 0
        Me.txtRefFluidViscosity.Name = "txtRefFluidViscosity"
        Me.txtRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRefFluidViscosity.Size = New System.Drawing.Size(57, 20)
        Me.txtRefFluidViscosity.TabIndex = 8
        Me.txtRefFluidViscosity.Text = "Text"
        '
        'cboUnitRefFluidViscosity
        '
        Me.cboUnitRefFluidViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitRefFluidViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitRefFluidViscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitRefFluidViscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitRefFluidViscosity.Items.AddRange(New Object() {"Pa.s", "cP", "mPa.s"})
        Me.cboUnitRefFluidViscosity.Location = New System.Drawing.Point(160, 72)
        Me.cboUnitRefFluidViscosity.Name = "cboUnitRefFluidViscosity"
        Me.cboUnitRefFluidViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitRefFluidViscosity.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitRefFluidViscosity.TabIndex = 10
        '
        'cboUnitNonRefFluidDensity
        '
        Me.cboUnitNonRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitNonRefFluidDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitNonRefFluidDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitNonRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitNonRefFluidDensity.Items.AddRange(New Object() {"Kg/m3", "g/cm3", "g/m3"})
        Me.cboUnitNonRefFluidDensity.Location = New System.Drawing.Point(160, 128)
        Me.cboUnitNonRefFluidDensity.Name = "cboUnitNonRefFluidDensity"
        Me.cboUnitNonRefFluidDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitNonRefFluidDensity.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitNonRefFluidDensity.TabIndex = 15
        '
        'cboNonRefFluid
        '
        Me.cboNonRefFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboNonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNonRefFluid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNonRefFluid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboNonRefFluid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNonRefFluid.Items.AddRange(New Object() {"water", "oil", "gas", "nonref fluid"})
        Me.cboNonRefFluid.Location = New System.Drawing.Point(8, 100)
        Me.cboNonRefFluid.Name = "cboNonRefFluid"
        Me.cboNonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNonRefFluid.Size = New System.Drawing.Size(97, 21)
        Me.cboNonRefFluid.TabIndex = 11
        '
        'txtNonRefFluidDensity
        '
        Me.txtNonRefFluidDensity.AcceptsReturn = True
        Me.txtNonRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRefFluidDensity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRefFluidDensity.Location = New System.Drawing.Point(88, 128)
        Me.txtNonRefFluidDensity.MaxLength = 0
        Me.txtNonRefFluidDensity.Name = "txtNonRefFluidDensity"
        Me.txtNonRefFluidDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRefFluidDensity.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRefFluidDensity.TabIndex = 14
        Me.txtNonRefFluidDensity.Text = "Text"
        '
        'cboRefFluid
        '
        Me.cboRefFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRefFluid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRefFluid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboRefFluid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRefFluid.Items.AddRange(New Object() {"water", "oil", "gas", "ref fluid"})
        Me.cboRefFluid.Location = New System.Drawing.Point(8, 20)
        Me.cboRefFluid.Name = "cboRefFluid"
        Me.cboRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRefFluid.Size = New System.Drawing.Size(97, 21)
        Me.cboRefFluid.TabIndex = 3
        '
        'cboUnitRefFluidDensity
        '
        Me.cboUnitRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitRefFluidDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitRefFluidDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitRefFluidDensity.Items.AddRange(New Object() {"Kg/m3", "g/cm3", "g/m3"})
        Me.cboUnitRefFluidDensity.Location = New System.Drawing.Point(160, 48)
        Me.cboUnitRefFluidDensity.Name = "cboUnitRefFluidDensity"
        Me.cboUnitRefFluidDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitRefFluidDensity.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitRefFluidDensity.TabIndex = 7
        '
        'txtRefFluidDensity
        '
        Me.txtRefFluidDensity.AcceptsReturn = True
        Me.txtRefFluidDensity.BackColor = System.Drawing.SystemColors.Window
        Me.txtRefFluidDensity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRefFluidDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRefFluidDensity.Location = New System.Drawing.Point(88, 49)
        Me.txtRefFluidDensity.MaxLength = 0
        Me.txtRefFluidDensity.Name = "txtRefFluidDensity"
        Me.txtRefFluidDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRefFluidDensity.Size = New System.Drawing.Size(57, 20)
        Me.txtRefFluidDensity.TabIndex = 5
        Me.txtRefFluidDensity.Text = "Text"
        '
        'cboUnit_Leverett_Theta_Pc
        '
        Me.cboUnit_Leverett_Theta_Pc.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Leverett_Theta_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Leverett_Theta_Pc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Leverett_Theta_Pc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Leverett_Theta_Pc.Location = New System.Drawing.Point(160, 218)
        Me.cboUnit_Leverett_Theta_Pc.Name = "cboUnit_Leverett_Theta_Pc"
        Me.cboUnit_Leverett_Theta_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Leverett_Theta_Pc.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Leverett_Theta_Pc.TabIndex = 24
        '
        'cboUnit_Leverett_IFT_Pc
        '
        Me.cboUnit_Leverett_IFT_Pc.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Leverett_IFT_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Leverett_IFT_Pc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Leverett_IFT_Pc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Leverett_IFT_Pc.Location = New System.Drawing.Point(160, 188)
        Me.cboUnit_Leverett_IFT_Pc.Name = "cboUnit_Leverett_IFT_Pc"
        Me.cboUnit_Leverett_IFT_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Leverett_IFT_Pc.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Leverett_IFT_Pc.TabIndex = 21
        '
        'txtLeverett_IFT_Pc
        '
        Me.txtLeverett_IFT_Pc.AcceptsReturn = True
        Me.txtLeverett_IFT_Pc.BackColor = System.Drawing.SystemColors.Window
        Me.txtLeverett_IFT_Pc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLeverett_IFT_Pc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLeverett_IFT_Pc.Location = New System.Drawing.Point(88, 188)
        Me.txtLeverett_IFT_Pc.MaxLength = 0
        Me.txtLeverett_IFT_Pc.Name = "txtLeverett_IFT_Pc"
        Me.txtLeverett_IFT_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLeverett_IFT_Pc.Size = New System.Drawing.Size(57, 20)
        Me.txtLeverett_IFT_Pc.TabIndex = 20
        Me.txtLeverett_IFT_Pc.Text = "Text1"
        '
        'txtleverett_Theta_Pc
        '
        Me.txtleverett_Theta_Pc.AcceptsReturn = True
        Me.txtleverett_Theta_Pc.BackColor = System.Drawing.SystemColors.Window
        Me.txtleverett_Theta_Pc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtleverett_Theta_Pc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtleverett_Theta_Pc.Location = New System.Drawing.Point(88, 218)
        Me.txtleverett_Theta_Pc.MaxLength = 0
        Me.txtleverett_Theta_Pc.Name = "txtleverett_Theta_Pc"
        Me.txtleverett_Theta_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtleverett_Theta_Pc.Size = New System.Drawing.Size(57, 20)
        Me.txtleverett_Theta_Pc.TabIndex = 23
        Me.txtleverett_Theta_Pc.Text = "Text1"
        '
        'txtLeverett_Sat_Pc
        '
        Me.txtLeverett_Sat_Pc.AcceptsReturn = True
        Me.txtLeverett_Sat_Pc.BackColor = System.Drawing.SystemColors.Window
        Me.txtLeverett_Sat_Pc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLeverett_Sat_Pc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLeverett_Sat_Pc.Location = New System.Drawing.Point(88, 248)
        Me.txtLeverett_Sat_Pc.MaxLength = 0
        Me.txtLeverett_Sat_Pc.Name = "txtLeverett_Sat_Pc"
        Me.txtLeverett_Sat_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLeverett_Sat_Pc.Size = New System.Drawing.Size(57, 20)
        Me.txtLeverett_Sat_Pc.TabIndex = 26
        Me.txtLeverett_Sat_Pc.Text = "Text1"
        '
        'cboUnit_Leverett_Sat_Pc
        '
        Me.cboUnit_Leverett_Sat_Pc.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Leverett_Sat_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Leverett_Sat_Pc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Leverett_Sat_Pc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Leverett_Sat_Pc.Location = New System.Drawing.Point(160, 248)
        Me.cboUnit_Leverett_Sat_Pc.Name = "cboUnit_Leverett_Sat_Pc"
        Me.cboUnit_Leverett_Sat_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Leverett_Sat_Pc.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Leverett_Sat_Pc.TabIndex = 27
        '
        '_lblproperties_5
        '
        Me._lblproperties_5.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_5.ForeColor = System.Drawing.Color.White
        Me._lblproperties_5.Location = New System.Drawing.Point(14, 155)
        Me._lblproperties_5.Name = "_lblproperties_5"
        Me._lblproperties_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_5.Size = New System.Drawing.Size(57, 17)
        Me._lblproperties_5.TabIndex = 16
        Me._lblproperties_5.Text = "viscosity"
        '
        '_lblproperties_2
        '
        Me._lblproperties_2.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_2.ForeColor = System.Drawing.Color.White
        Me._lblproperties_2.Location = New System.Drawing.Point(8, 74)
        Me._lblproperties_2.Name = "_lblproperties_2"
        Me._lblproperties_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_2.Size = New System.Drawing.Size(65, 17)
        Me._lblproperties_2.TabIndex = 9
        Me._lblproperties_2.Text = "viscosity"
        '
        '_lblproperties_0
        '
        Me._lblproperties_0.AutoSize = True
        Me._lblproperties_0.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_0.ForeColor = System.Drawing.Color.White
        Me._lblproperties_0.Location = New System.Drawing.Point(110, 24)
        Me._lblproperties_0.Name = "_lblproperties_0"
        Me._lblproperties_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_0.Size = New System.Drawing.Size(74, 13)
        Me._lblproperties_0.TabIndex = 4
        Me._lblproperties_0.Text = "reference fluid"
        '
        '_lblproperties_3
        '
        Me._lblproperties_3.AutoSize = True
        Me._lblproperties_3.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_3.ForeColor = System.Drawing.Color.White
        Me._lblproperties_3.Location = New System.Drawing.Point(110, 104)
        Me._lblproperties_3.Name = "_lblproperties_3"
        Me._lblproperties_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_3.Size = New System.Drawing.Size(62, 13)
        Me._lblproperties_3.TabIndex = 12
        Me._lblproperties_3.Text = "non-ref fluid"
        '
        '_lblproperties_4
        '
        Me._lblproperties_4.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_4.ForeColor = System.Drawing.Color.White
        Me._lblproperties_4.Location = New System.Drawing.Point(13, 131)
        Me._lblproperties_4.Name = "_lblproperties_4"
        Me._lblproperties_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_4.Size = New System.Drawing.Size(57, 17)
        Me._lblproperties_4.TabIndex = 13
        Me._lblproperties_4.Text = "density"
        '
        '_lblproperties_1
        '
        Me._lblproperties_1.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_1.ForeColor = System.Drawing.Color.White
        Me._lblproperties_1.Location = New System.Drawing.Point(8, 50)
        Me._lblproperties_1.Name = "_lblproperties_1"
        Me._lblproperties_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_1.Size = New System.Drawing.Size(65, 17)
        Me._lblproperties_1.TabIndex = 6
        Me._lblproperties_1.Text = "density"
        '
        '_lblproperties_6
        '
        Me._lblproperties_6.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblproperties_6.Location = New System.Drawing.Point(11, 183)
        Me._lblproperties_6.Name = "_lblproperties_6"
        Me._lblproperties_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_6.Size = New System.Drawing.Size(81, 33)
        Me._lblproperties_6.TabIndex = 19
        Me._lblproperties_6.Text = "interfacial tension"
        '
        '_lblproperties_7
        '
        Me._lblproperties_7.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblproperties_7.Location = New System.Drawing.Point(12, 216)
        Me._lblproperties_7.Name = "_lblproperties_7"
        Me._lblproperties_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_7.Size = New System.Drawing.Size(57, 33)
        Me._lblproperties_7.TabIndex = 22
        Me._lblproperties_7.Text = "wettability angle"
        '
        '_lblproperties_8
        '
        Me._lblproperties_8.BackColor = System.Drawing.Color.Transparent
        Me._lblproperties_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblproperties_8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblproperties_8.Location = New System.Drawing.Point(13, 250)
        Me._lblproperties_8.Name = "_lblproperties_8"
        Me._lblproperties_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblproperties_8.Size = New System.Drawing.Size(65, 17)
        Me._lblproperties_8.TabIndex = 25
        Me._lblproperties_8.Text = "final sat"
        '
        'cboPUR_curveType_Pc
        '
        Me.cboPUR_curveType_Pc.BackColor = System.Drawing.SystemColors.Window
        Me.cboPUR_curveType_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPUR_curveType_Pc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPUR_curveType_Pc.Items.AddRange(New Object() {"intrusion", "extrusion", "2nd intrusion"})
        Me.cboPUR_curveType_Pc.Location = New System.Drawing.Point(136, 4)
        Me.cboPUR_curveType_Pc.Name = "cboPUR_curveType_Pc"
        Me.cboPUR_curveType_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPUR_curveType_Pc.Size = New System.Drawing.Size(97, 21)
        Me.cboPUR_curveType_Pc.TabIndex = 1
        Me.cboPUR_curveType_Pc.Text = "intrusion"
        '
        'frameCapPressure
        '
        Me.frameCapPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameCapPressure.Controls.Add(Me.cboUnit_Leverett_Porosity_Pc_Hg)
        Me.frameCapPressure.Controls.Add(Me.txtLeverett_Porosity_Pc_Hg)
        Me.frameCapPressure.Controls.Add(Me.cboUnit_Leverett_Perm_Pc_Hg)
        Me.frameCapPressure.Controls.Add(Me.txtleverett_Perm_Pc_Hg)
        Me.frameCapPressure.Controls.Add(Me.txtLeverett_Perm_Pc_res)
        Me.frameCapPressure.Controls.Add(Me.cboUnit_Leverett_Perm_Pc_res)
        Me.frameCapPressure.Controls.Add(Me.txtLeverett_Porosity_Pc_res)
        Me.frameCapPressure.Controls.Add(Me.cboUnit_Leverett_Porosity_Pc_res)
        Me.frameCapPressure.Controls.Add(Me._lblCapPressure_1)
        Me.frameCapPressure.Controls.Add(Me._lblCapPressure_2)
        Me.frameCapPressure.Controls.Add(Me._lblCapPressure_3)
        Me.frameCapPressure.Controls.Add(Me._lblCapPressure_0)
        Me.frameCapPressure.Controls.Add(Me._lblCapPressure_5)
        Me.frameCapPressure.Controls.Add(Me._lblCapPressure_4)
        Me.frameCapPressure.ForeColor = System.Drawing.Color.White
        Me.frameCapPressure.Location = New System.Drawing.Point(4, 304)
        Me.frameCapPressure.Name = "frameCapPressure"
        Me.frameCapPressure.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCapPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCapPressure.Size = New System.Drawing.Size(233, 197)
        Me.frameCapPressure.TabIndex = 29
        Me.frameCapPressure.TabStop = False
        Me.frameCapPressure.Text = "K && phi for Leverett function"
        '
        'cboUnit_Leverett_Porosity_Pc_Hg
        '
        Me.cboUnit_Leverett_Porosity_Pc_Hg.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Leverett_Porosity_Pc_Hg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Leverett_Porosity_Pc_Hg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Leverett_Porosity_Pc_Hg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Leverett_Porosity_Pc_Hg.Location = New System.Drawing.Point(160, 48)
        Me.cboUnit_Leverett_Porosity_Pc_Hg.Name = "cboUnit_Leverett_Porosity_Pc_Hg"
        Me.cboUnit_Leverett_Porosity_Pc_Hg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Leverett_Porosity_Pc_Hg.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Leverett_Porosity_Pc_Hg.TabIndex = 33
        '
        'txtLeverett_Porosity_Pc_Hg
        '
        Me.txtLeverett_Porosity_Pc_Hg.AcceptsReturn = True
        Me.txtLeverett_Porosity_Pc_Hg.BackColor = System.Drawing.SystemColors.Window
        Me.txtLeverett_Porosity_Pc_Hg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLeverett_Porosity_Pc_Hg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLeverett_Porosity_Pc_Hg.Location = New System.Drawing.Point(88, 48)
        Me.txtLeverett_Porosity_Pc_Hg.MaxLength = 0
        Me.txtLeverett_Porosity_Pc_Hg.Name = "txtLeverett_Porosity_Pc_Hg"
        Me.txtLeverett_Porosity_Pc_Hg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLeverett_Porosity_Pc_Hg.Size = New System.Drawing.Size(57, 20)
        Me.txtLeverett_Porosity_Pc_Hg.TabIndex = 32
        Me.txtLeverett_Porosity_Pc_Hg.Text = "Text1"
        '
        'cboUnit_Leverett_Perm_Pc_Hg
        '
        Me.cboUnit_Leverett_Perm_Pc_Hg.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Leverett_Perm_Pc_Hg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Leverett_Perm_Pc_Hg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Leverett_Perm_Pc_Hg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Leverett_Perm_Pc_Hg.Location = New System.Drawing.Point(160, 80)
        Me.cboUnit_Leverett_Perm_Pc_Hg.Name = "cboUnit_Leverett_Perm_Pc_Hg"
        Me.cboUnit_Leverett_Perm_Pc_Hg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Leverett_Perm_Pc_Hg.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Leverett_Perm_Pc_Hg.TabIndex = 36
        '
        'txtleverett_Perm_Pc_Hg
        '
        Me.txtleverett_Perm_Pc_Hg.AcceptsReturn = True
        Me.txtleverett_Perm_Pc_Hg.BackColor = System.Drawing.SystemColors.Window
        Me.txtleverett_Perm_Pc_Hg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtleverett_Perm_Pc_Hg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtleverett_Perm_Pc_Hg.Location = New System.Drawing.Point(88, 80)
        Me.txtleverett_Perm_Pc_Hg.MaxLength = 0
        Me.txtleverett_Perm_Pc_Hg.Name = "txtleverett_Perm_Pc_Hg"
        Me.txtleverett_Perm_Pc_Hg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtleverett_Perm_Pc_Hg.Size = New System.Drawing.Size(57, 20)
        Me.txtleverett_Perm_Pc_Hg.TabIndex = 34
        Me.txtleverett_Perm_Pc_Hg.Text = "Text1"
        '
        'txtLeverett_Perm_Pc_res
        '
        Me.txtLeverett_Perm_Pc_res.AcceptsReturn = True
        Me.txtLeverett_Perm_Pc_res.BackColor = System.Drawing.SystemColors.Window
        Me.txtLeverett_Perm_Pc_res.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLeverett_Perm_Pc_res.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLeverett_Perm_Pc_res.Location = New System.Drawing.Point(88, 168)
        Me.txtLeverett_Perm_Pc_res.MaxLength = 0
        Me.txtLeverett_Perm_Pc_res.Name = "txtLeverett_Perm_Pc_res"
        Me.txtLeverett_Perm_Pc_res.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLeverett_Perm_Pc_res.Size = New System.Drawing.Size(57, 20)
        Me.txtLeverett_Perm_Pc_res.TabIndex = 41
        Me.txtLeverett_Perm_Pc_res.Text = "Text1"
        '
        'cboUnit_Leverett_Perm_Pc_res
        '
        Me.cboUnit_Leverett_Perm_Pc_res.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Leverett_Perm_Pc_res.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Leverett_Perm_Pc_res.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Leverett_Perm_Pc_res.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Leverett_Perm_Pc_res.Location = New System.Drawing.Point(160, 168)
        Me.cboUnit_Leverett_Perm_Pc_res.Name = "cboUnit_Leverett_Perm_Pc_res"
        Me.cboUnit_Leverett_Perm_Pc_res.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Leverett_Perm_Pc_res.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Leverett_Perm_Pc_res.TabIndex = 43
        '
        'txtLeverett_Porosity_Pc_res
        '
        Me.txtLeverett_Porosity_Pc_res.AcceptsReturn = True
        Me.txtLeverett_Porosity_Pc_res.BackColor = System.Drawing.SystemColors.Window
        Me.txtLeverett_Porosity_Pc_res.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLeverett_Porosity_Pc_res.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLeverett_Porosity_Pc_res.Location = New System.Drawing.Point(88, 136)
        Me.txtLeverett_Porosity_Pc_res.MaxLength = 0
        Me.txtLeverett_Porosity_Pc_res.Name = "txtLeverett_Porosity_Pc_res"
        Me.txtLeverett_Porosity_Pc_res.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLeverett_Porosity_Pc_res.Size = New System.Drawing.Size(57, 20)
        Me.txtLeverett_Porosity_Pc_res.TabIndex = 39
        Me.txtLeverett_Porosity_Pc_res.Text = "Text1"
        '
        'cboUnit_Leverett_Porosity_Pc_res
        '
        Me.cboUnit_Leverett_Porosity_Pc_res.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Leverett_Porosity_Pc_res.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Leverett_Porosity_Pc_res.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Leverett_Porosity_Pc_res.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Leverett_Porosity_Pc_res.Location = New System.Drawing.Point(160, 136)
        Me.cboUnit_Leverett_Porosity_Pc_res.Name = "cboUnit_Leverett_Porosity_Pc_res"
        Me.cboUnit_Leverett_Porosity_Pc_res.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Leverett_Porosity_Pc_res.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Leverett_Porosity_Pc_res.TabIndex = 40
        '
        '_lblCapPressure_1
        '
        Me._lblCapPressure_1.BackColor = System.Drawing.Color.Transparent
        Me._lblCapPressure_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCapPressure_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblCapPressure_1.Location = New System.Drawing.Point(8, 48)
        Me._lblCapPressure_1.Name = "_lblCapPressure_1"
        Me._lblCapPressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCapPressure_1.Size = New System.Drawing.Size(65, 17)
        Me._lblCapPressure_1.TabIndex = 31
        Me._lblCapPressure_1.Text = "porosity"
        '
        '_lblCapPressure_2
        '
        Me._lblCapPressure_2.BackColor = System.Drawing.Color.Transparent
        Me._lblCapPressure_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCapPressure_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblCapPressure_2.Location = New System.Drawing.Point(8, 80)
        Me._lblCapPressure_2.Name = "_lblCapPressure_2"
        Me._lblCapPressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCapPressure_2.Size = New System.Drawing.Size(81, 17)
        Me._lblCapPressure_2.TabIndex = 35
        Me._lblCapPressure_2.Text = "permeabililty"
        '
        '_lblCapPressure_3
        '
        Me._lblCapPressure_3.BackColor = System.Drawing.Color.Transparent
        Me._lblCapPressure_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCapPressure_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblCapPressure_3.Location = New System.Drawing.Point(32, 112)
        Me._lblCapPressure_3.Name = "_lblCapPressure_3"
        Me._lblCapPressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCapPressure_3.Size = New System.Drawing.Size(145, 17)
        Me._lblCapPressure_3.TabIndex = 37
        Me._lblCapPressure_3.Text = "reservoir properties"
        '
        '_lblCapPressure_0
        '
        Me._lblCapPressure_0.BackColor = System.Drawing.Color.Transparent
        Me._lblCapPressure_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCapPressure_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblCapPressure_0.Location = New System.Drawing.Point(32, 24)
        Me._lblCapPressure_0.Name = "_lblCapPressure_0"
        Me._lblCapPressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCapPressure_0.Size = New System.Drawing.Size(109, 21)
        Me._lblCapPressure_0.TabIndex = 30
        Me._lblCapPressure_0.Text = "laboratory properties"
        '
        '_lblCapPressure_5
        '
        Me._lblCapPressure_5.BackColor = System.Drawing.Color.Transparent
        Me._lblCapPressure_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCapPressure_5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblCapPressure_5.Location = New System.Drawing.Point(8, 168)
        Me._lblCapPressure_5.Name = "_lblCapPressure_5"
        Me._lblCapPressure_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCapPressure_5.Size = New System.Drawing.Size(81, 17)
        Me._lblCapPressure_5.TabIndex = 42
        Me._lblCapPressure_5.Text = "permeabililty"
        '
        '_lblCapPressure_4
        '
        Me._lblCapPressure_4.BackColor = System.Drawing.Color.Transparent
        Me._lblCapPressure_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCapPressure_4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._lblCapPressure_4.Location = New System.Drawing.Point(8, 136)
        Me._lblCapPressure_4.Name = "_lblCapPressure_4"
        Me._lblCapPressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCapPressure_4.Size = New System.Drawing.Size(65, 17)
        Me._lblCapPressure_4.TabIndex = 38
        Me._lblCapPressure_4.Text = "porosity"
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(104, 272)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdvalidate.TabIndex = 28
        Me.cmdvalidate.TabStop = False
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'lblCurveType
        '
        Me.lblCurveType.BackColor = System.Drawing.Color.Transparent
        Me.lblCurveType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurveType.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblCurveType.Location = New System.Drawing.Point(32, 4)
        Me.lblCurveType.Name = "lblCurveType"
        Me.lblCurveType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurveType.Size = New System.Drawing.Size(81, 17)
        Me.lblCurveType.TabIndex = 0
        Me.lblCurveType.Text = "displacement"
        '
        'frmPUR_Pc
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(247, 600)
        Me.Controls.Add(Me.FrameKr)
        Me.Controls.Add(Me.frame_properties)
        Me.Controls.Add(Me.cboPUR_curveType_Pc)
        Me.Controls.Add(Me.frameCapPressure)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.lblCurveType)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPUR_Pc"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "58"
        Me.Text = "capillary pressure and Leverett function"
        Me.FrameKr.ResumeLayout(False)
        Me.FrameKr.PerformLayout()
        Me.frame_properties.ResumeLayout(False)
        Me.frame_properties.PerformLayout()
        Me.frameCapPressure.ResumeLayout(False)
        Me.frameCapPressure.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
