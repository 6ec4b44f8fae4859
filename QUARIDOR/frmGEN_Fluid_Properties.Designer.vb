<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGEN_Fluid_Properties
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = My.Forms.frmGEN_Main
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
    Public WithEvents CheckGas_CalcCompressibility As System.Windows.Forms.CheckBox
    Public WithEvents txtGas_Compressibility As System.Windows.Forms.TextBox
    Public WithEvents FrameGas_Compressibility As System.Windows.Forms.Panel
    Public WithEvents OptionGas_RealGas As System.Windows.Forms.RadioButton
    Public WithEvents OptionGas_IdealGas As System.Windows.Forms.RadioButton
    Public WithEvents Checkgas_Calcdensity As System.Windows.Forms.CheckBox
    Public WithEvents CheckGas_CalcViscosity As System.Windows.Forms.CheckBox
    Public WithEvents cmdGas_Calculate As System.Windows.Forms.Button
    Public WithEvents cboGas_Unitpressure As System.Windows.Forms.ComboBox
    Public WithEvents txtGas_Pressure As System.Windows.Forms.TextBox
    Public WithEvents cboGas_UnitTemperature As System.Windows.Forms.ComboBox
    Public WithEvents txtGas_temperature As System.Windows.Forms.TextBox
    Public WithEvents cboGas_Type As System.Windows.Forms.ComboBox
    Public WithEvents cboGas_UnitViscosity As System.Windows.Forms.ComboBox
    Public WithEvents cboGas_UnitDensity As System.Windows.Forms.ComboBox
    Public WithEvents txtGas_Viscosity As System.Windows.Forms.TextBox
    Public WithEvents txtGas_Density As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents FrameGas As System.Windows.Forms.GroupBox
    Public WithEvents cmdliquid_Calculate As System.Windows.Forms.Button
    Public WithEvents cboLiquid_Type As System.Windows.Forms.ComboBox
    Public WithEvents txtLiquid_Temperature As System.Windows.Forms.TextBox
    Public WithEvents cboLiquid_UnitTemperature As System.Windows.Forms.ComboBox
    Public WithEvents CheckLiquid_CalcCompressibility As System.Windows.Forms.CheckBox
    Public WithEvents CheckLiquid_Calcdensity As System.Windows.Forms.CheckBox
    Public WithEvents CheckLiquid_CalcViscosity As System.Windows.Forms.CheckBox
    Public WithEvents txtLiquid_Compressibility As System.Windows.Forms.TextBox
    Public WithEvents cboLiquid_UnitCompressibility As System.Windows.Forms.ComboBox
    Public WithEvents cboLiquid_UnitViscosity As System.Windows.Forms.ComboBox
    Public WithEvents cboLiquid_UnitDensity As System.Windows.Forms.ComboBox
    Public WithEvents txtLiquid_Viscosity As System.Windows.Forms.TextBox
    Public WithEvents txtLiquid_Density As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblLiquid_Temperature As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents FrameLiquid As System.Windows.Forms.GroupBox
    Public WithEvents OptionGas As System.Windows.Forms.RadioButton
    Public WithEvents OptionLiquid As System.Windows.Forms.RadioButton
    Public WithEvents Label As System.Windows.Forms.Label
    Public WithEvents frameFluid As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.FrameGas = New System.Windows.Forms.GroupBox()
        Me.FrameGas_Compressibility = New System.Windows.Forms.Panel()
        Me.CheckGas_CalcCompressibility = New System.Windows.Forms.CheckBox()
        Me.txtGas_Compressibility = New System.Windows.Forms.TextBox()
        Me.OptionGas_RealGas = New System.Windows.Forms.RadioButton()
        Me.OptionGas_IdealGas = New System.Windows.Forms.RadioButton()
        Me.Checkgas_Calcdensity = New System.Windows.Forms.CheckBox()
        Me.CheckGas_CalcViscosity = New System.Windows.Forms.CheckBox()
        Me.cmdGas_Calculate = New System.Windows.Forms.Button()
        Me.cboGas_Unitpressure = New System.Windows.Forms.ComboBox()
        Me.txtGas_Pressure = New System.Windows.Forms.TextBox()
        Me.cboGas_UnitTemperature = New System.Windows.Forms.ComboBox()
        Me.txtGas_temperature = New System.Windows.Forms.TextBox()
        Me.cboGas_Type = New System.Windows.Forms.ComboBox()
        Me.cboGas_UnitViscosity = New System.Windows.Forms.ComboBox()
        Me.cboGas_UnitDensity = New System.Windows.Forms.ComboBox()
        Me.txtGas_Viscosity = New System.Windows.Forms.TextBox()
        Me.txtGas_Density = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FrameLiquid = New System.Windows.Forms.GroupBox()
        Me.cmdliquid_Calculate = New System.Windows.Forms.Button()
        Me.cboLiquid_Type = New System.Windows.Forms.ComboBox()
        Me.txtLiquid_Temperature = New System.Windows.Forms.TextBox()
        Me.cboLiquid_UnitTemperature = New System.Windows.Forms.ComboBox()
        Me.CheckLiquid_CalcCompressibility = New System.Windows.Forms.CheckBox()
        Me.CheckLiquid_Calcdensity = New System.Windows.Forms.CheckBox()
        Me.CheckLiquid_CalcViscosity = New System.Windows.Forms.CheckBox()
        Me.txtLiquid_Compressibility = New System.Windows.Forms.TextBox()
        Me.cboLiquid_UnitCompressibility = New System.Windows.Forms.ComboBox()
        Me.cboLiquid_UnitViscosity = New System.Windows.Forms.ComboBox()
        Me.cboLiquid_UnitDensity = New System.Windows.Forms.ComboBox()
        Me.txtLiquid_Viscosity = New System.Windows.Forms.TextBox()
        Me.txtLiquid_Density = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLiquid_Temperature = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frameFluid = New System.Windows.Forms.GroupBox()
        Me.OptionGas = New System.Windows.Forms.RadioButton()
        Me.OptionLiquid = New System.Windows.Forms.RadioButton()
        Me.Label = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.FrameGas.SuspendLayout()
        Me.FrameGas_Compressibility.SuspendLayout()
        Me.FrameLiquid.SuspendLayout()
        Me.frameFluid.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameGas
        '
        Me.FrameGas.BackColor = System.Drawing.SystemColors.Control
        Me.FrameGas.Controls.Add(Me.FrameGas_Compressibility)
        Me.FrameGas.Controls.Add(Me.OptionGas_RealGas)
        Me.FrameGas.Controls.Add(Me.OptionGas_IdealGas)
        Me.FrameGas.Controls.Add(Me.Checkgas_Calcdensity)
        Me.FrameGas.Controls.Add(Me.CheckGas_CalcViscosity)
        Me.FrameGas.Controls.Add(Me.cmdGas_Calculate)
        Me.FrameGas.Controls.Add(Me.cboGas_Unitpressure)
        Me.FrameGas.Controls.Add(Me.txtGas_Pressure)
        Me.FrameGas.Controls.Add(Me.cboGas_UnitTemperature)
        Me.FrameGas.Controls.Add(Me.txtGas_temperature)
        Me.FrameGas.Controls.Add(Me.cboGas_Type)
        Me.FrameGas.Controls.Add(Me.cboGas_UnitViscosity)
        Me.FrameGas.Controls.Add(Me.cboGas_UnitDensity)
        Me.FrameGas.Controls.Add(Me.txtGas_Viscosity)
        Me.FrameGas.Controls.Add(Me.txtGas_Density)
        Me.FrameGas.Controls.Add(Me.Label5)
        Me.FrameGas.Controls.Add(Me.Label8)
        Me.FrameGas.Controls.Add(Me.Label7)
        Me.FrameGas.Controls.Add(Me.Label4)
        Me.FrameGas.Controls.Add(Me.Label3)
        Me.FrameGas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameGas.Location = New System.Drawing.Point(336, 104)
        Me.FrameGas.Name = "FrameGas"
        Me.FrameGas.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGas.Size = New System.Drawing.Size(297, 353)
        Me.FrameGas.TabIndex = 22
        Me.FrameGas.TabStop = False
        Me.FrameGas.Text = "Gas"
        '
        'FrameGas_Compressibility
        '
        Me.FrameGas_Compressibility.BackColor = System.Drawing.SystemColors.Control
        Me.FrameGas_Compressibility.Controls.Add(Me.CheckGas_CalcCompressibility)
        Me.FrameGas_Compressibility.Controls.Add(Me.txtGas_Compressibility)
        Me.FrameGas_Compressibility.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameGas_Compressibility.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameGas_Compressibility.Location = New System.Drawing.Point(8, 182)
        Me.FrameGas_Compressibility.Name = "FrameGas_Compressibility"
        Me.FrameGas_Compressibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGas_Compressibility.Size = New System.Drawing.Size(281, 29)
        Me.FrameGas_Compressibility.TabIndex = 31
        '
        'CheckGas_CalcCompressibility
        '
        Me.CheckGas_CalcCompressibility.BackColor = System.Drawing.SystemColors.Control
        Me.CheckGas_CalcCompressibility.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckGas_CalcCompressibility.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckGas_CalcCompressibility.Location = New System.Drawing.Point(8, 5)
        Me.CheckGas_CalcCompressibility.Name = "CheckGas_CalcCompressibility"
        Me.CheckGas_CalcCompressibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckGas_CalcCompressibility.Size = New System.Drawing.Size(126, 25)
        Me.CheckGas_CalcCompressibility.TabIndex = 32
        Me.CheckGas_CalcCompressibility.Text = "compressibility factor"
        Me.CheckGas_CalcCompressibility.UseVisualStyleBackColor = False
        '
        'txtGas_Compressibility
        '
        Me.txtGas_Compressibility.AcceptsReturn = True
        Me.txtGas_Compressibility.BackColor = System.Drawing.SystemColors.Window
        Me.txtGas_Compressibility.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGas_Compressibility.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGas_Compressibility.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGas_Compressibility.Location = New System.Drawing.Point(136, 5)
        Me.txtGas_Compressibility.MaxLength = 0
        Me.txtGas_Compressibility.Name = "txtGas_Compressibility"
        Me.txtGas_Compressibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGas_Compressibility.Size = New System.Drawing.Size(73, 22)
        Me.txtGas_Compressibility.TabIndex = 33
        '
        'OptionGas_RealGas
        '
        Me.OptionGas_RealGas.BackColor = System.Drawing.SystemColors.Control
        Me.OptionGas_RealGas.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionGas_RealGas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionGas_RealGas.Location = New System.Drawing.Point(72, 160)
        Me.OptionGas_RealGas.Name = "OptionGas_RealGas"
        Me.OptionGas_RealGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionGas_RealGas.Size = New System.Drawing.Size(105, 25)
        Me.OptionGas_RealGas.TabIndex = 30
        Me.OptionGas_RealGas.TabStop = True
        Me.OptionGas_RealGas.Text = "Real Gas"
        Me.OptionGas_RealGas.UseVisualStyleBackColor = False
        '
        'OptionGas_IdealGas
        '
        Me.OptionGas_IdealGas.BackColor = System.Drawing.SystemColors.Control
        Me.OptionGas_IdealGas.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionGas_IdealGas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionGas_IdealGas.Location = New System.Drawing.Point(72, 136)
        Me.OptionGas_IdealGas.Name = "OptionGas_IdealGas"
        Me.OptionGas_IdealGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionGas_IdealGas.Size = New System.Drawing.Size(105, 25)
        Me.OptionGas_IdealGas.TabIndex = 29
        Me.OptionGas_IdealGas.TabStop = True
        Me.OptionGas_IdealGas.Text = "Ideal Gas"
        Me.OptionGas_IdealGas.UseVisualStyleBackColor = False
        '
        'Checkgas_Calcdensity
        '
        Me.Checkgas_Calcdensity.BackColor = System.Drawing.SystemColors.Control
        Me.Checkgas_Calcdensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkgas_Calcdensity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkgas_Calcdensity.Location = New System.Drawing.Point(16, 64)
        Me.Checkgas_Calcdensity.Name = "Checkgas_Calcdensity"
        Me.Checkgas_Calcdensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkgas_Calcdensity.Size = New System.Drawing.Size(126, 33)
        Me.Checkgas_Calcdensity.TabIndex = 26
        Me.Checkgas_Calcdensity.Text = "density at atmospheric pressure"
        Me.Checkgas_Calcdensity.UseVisualStyleBackColor = False
        '
        'CheckGas_CalcViscosity
        '
        Me.CheckGas_CalcViscosity.BackColor = System.Drawing.SystemColors.Control
        Me.CheckGas_CalcViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckGas_CalcViscosity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckGas_CalcViscosity.Location = New System.Drawing.Point(16, 40)
        Me.CheckGas_CalcViscosity.Name = "CheckGas_CalcViscosity"
        Me.CheckGas_CalcViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckGas_CalcViscosity.Size = New System.Drawing.Size(81, 25)
        Me.CheckGas_CalcViscosity.TabIndex = 23
        Me.CheckGas_CalcViscosity.Text = "viscosity"
        Me.CheckGas_CalcViscosity.UseVisualStyleBackColor = False
        '
        'cmdGas_Calculate
        '
        Me.cmdGas_Calculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGas_Calculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGas_Calculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGas_Calculate.Location = New System.Drawing.Point(104, 320)
        Me.cmdGas_Calculate.Name = "cmdGas_Calculate"
        Me.cmdGas_Calculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGas_Calculate.Size = New System.Drawing.Size(113, 25)
        Me.cmdGas_Calculate.TabIndex = 43
        Me.cmdGas_Calculate.Text = "calculate properties"
        Me.cmdGas_Calculate.UseVisualStyleBackColor = False
        '
        'cboGas_Unitpressure
        '
        Me.cboGas_Unitpressure.BackColor = System.Drawing.SystemColors.Window
        Me.cboGas_Unitpressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGas_Unitpressure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGas_Unitpressure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGas_Unitpressure.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboGas_Unitpressure.Location = New System.Drawing.Point(216, 288)
        Me.cboGas_Unitpressure.Name = "cboGas_Unitpressure"
        Me.cboGas_Unitpressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGas_Unitpressure.Size = New System.Drawing.Size(73, 21)
        Me.cboGas_Unitpressure.TabIndex = 42
        '
        'txtGas_Pressure
        '
        Me.txtGas_Pressure.AcceptsReturn = True
        Me.txtGas_Pressure.BackColor = System.Drawing.SystemColors.Window
        Me.txtGas_Pressure.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGas_Pressure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGas_Pressure.Location = New System.Drawing.Point(128, 288)
        Me.txtGas_Pressure.MaxLength = 0
        Me.txtGas_Pressure.Name = "txtGas_Pressure"
        Me.txtGas_Pressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGas_Pressure.Size = New System.Drawing.Size(73, 20)
        Me.txtGas_Pressure.TabIndex = 41
        Me.txtGas_Pressure.Text = "0"
        '
        'cboGas_UnitTemperature
        '
        Me.cboGas_UnitTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.cboGas_UnitTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGas_UnitTemperature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGas_UnitTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGas_UnitTemperature.Items.AddRange(New Object() {"Celsius", "Farenheit", "Kelvin", "Rankine"})
        Me.cboGas_UnitTemperature.Location = New System.Drawing.Point(216, 256)
        Me.cboGas_UnitTemperature.Name = "cboGas_UnitTemperature"
        Me.cboGas_UnitTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGas_UnitTemperature.Size = New System.Drawing.Size(73, 21)
        Me.cboGas_UnitTemperature.TabIndex = 39
        '
        'txtGas_temperature
        '
        Me.txtGas_temperature.AcceptsReturn = True
        Me.txtGas_temperature.BackColor = System.Drawing.SystemColors.Window
        Me.txtGas_temperature.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGas_temperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGas_temperature.Location = New System.Drawing.Point(128, 256)
        Me.txtGas_temperature.MaxLength = 0
        Me.txtGas_temperature.Name = "txtGas_temperature"
        Me.txtGas_temperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGas_temperature.Size = New System.Drawing.Size(73, 20)
        Me.txtGas_temperature.TabIndex = 38
        Me.txtGas_temperature.Text = "0"
        '
        'cboGas_Type
        '
        Me.cboGas_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboGas_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGas_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGas_Type.Location = New System.Drawing.Point(128, 221)
        Me.cboGas_Type.Name = "cboGas_Type"
        Me.cboGas_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGas_Type.Size = New System.Drawing.Size(73, 21)
        Me.cboGas_Type.TabIndex = 36
        Me.cboGas_Type.Text = "Combo1"
        '
        'cboGas_UnitViscosity
        '
        Me.cboGas_UnitViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboGas_UnitViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGas_UnitViscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGas_UnitViscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGas_UnitViscosity.Items.AddRange(New Object() {"Pa.s", "cP"})
        Me.cboGas_UnitViscosity.Location = New System.Drawing.Point(224, 40)
        Me.cboGas_UnitViscosity.Name = "cboGas_UnitViscosity"
        Me.cboGas_UnitViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGas_UnitViscosity.Size = New System.Drawing.Size(65, 21)
        Me.cboGas_UnitViscosity.TabIndex = 25
        '
        'cboGas_UnitDensity
        '
        Me.cboGas_UnitDensity.BackColor = System.Drawing.SystemColors.Window
        Me.cboGas_UnitDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGas_UnitDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGas_UnitDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGas_UnitDensity.Items.AddRange(New Object() {"Kg/m3", "g/cm3", "g/m3"})
        Me.cboGas_UnitDensity.Location = New System.Drawing.Point(224, 72)
        Me.cboGas_UnitDensity.Name = "cboGas_UnitDensity"
        Me.cboGas_UnitDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGas_UnitDensity.Size = New System.Drawing.Size(65, 21)
        Me.cboGas_UnitDensity.TabIndex = 28
        '
        'txtGas_Viscosity
        '
        Me.txtGas_Viscosity.AcceptsReturn = True
        Me.txtGas_Viscosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtGas_Viscosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGas_Viscosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGas_Viscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGas_Viscosity.Location = New System.Drawing.Point(144, 40)
        Me.txtGas_Viscosity.MaxLength = 0
        Me.txtGas_Viscosity.Name = "txtGas_Viscosity"
        Me.txtGas_Viscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGas_Viscosity.Size = New System.Drawing.Size(73, 22)
        Me.txtGas_Viscosity.TabIndex = 24
        '
        'txtGas_Density
        '
        Me.txtGas_Density.AcceptsReturn = True
        Me.txtGas_Density.BackColor = System.Drawing.SystemColors.Window
        Me.txtGas_Density.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGas_Density.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGas_Density.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGas_Density.Location = New System.Drawing.Point(144, 72)
        Me.txtGas_Density.MaxLength = 0
        Me.txtGas_Density.Name = "txtGas_Density"
        Me.txtGas_Density.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGas_Density.Size = New System.Drawing.Size(73, 22)
        Me.txtGas_Density.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(61, 17)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "calculation"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 224)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(33, 17)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "gas"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 288)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(89, 33)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "average pressure (absolute)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 256)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(113, 25)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "average temperature "
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(161, 17)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "properties calculation"
        '
        'FrameLiquid
        '
        Me.FrameLiquid.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLiquid.Controls.Add(Me.cmdliquid_Calculate)
        Me.FrameLiquid.Controls.Add(Me.cboLiquid_Type)
        Me.FrameLiquid.Controls.Add(Me.txtLiquid_Temperature)
        Me.FrameLiquid.Controls.Add(Me.cboLiquid_UnitTemperature)
        Me.FrameLiquid.Controls.Add(Me.CheckLiquid_CalcCompressibility)
        Me.FrameLiquid.Controls.Add(Me.CheckLiquid_Calcdensity)
        Me.FrameLiquid.Controls.Add(Me.CheckLiquid_CalcViscosity)
        Me.FrameLiquid.Controls.Add(Me.txtLiquid_Compressibility)
        Me.FrameLiquid.Controls.Add(Me.cboLiquid_UnitCompressibility)
        Me.FrameLiquid.Controls.Add(Me.cboLiquid_UnitViscosity)
        Me.FrameLiquid.Controls.Add(Me.cboLiquid_UnitDensity)
        Me.FrameLiquid.Controls.Add(Me.txtLiquid_Viscosity)
        Me.FrameLiquid.Controls.Add(Me.txtLiquid_Density)
        Me.FrameLiquid.Controls.Add(Me.Label9)
        Me.FrameLiquid.Controls.Add(Me.Label1)
        Me.FrameLiquid.Controls.Add(Me.lblLiquid_Temperature)
        Me.FrameLiquid.Controls.Add(Me.Label2)
        Me.FrameLiquid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLiquid.Location = New System.Drawing.Point(8, 104)
        Me.FrameLiquid.Name = "FrameLiquid"
        Me.FrameLiquid.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameLiquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLiquid.Size = New System.Drawing.Size(297, 265)
        Me.FrameLiquid.TabIndex = 4
        Me.FrameLiquid.TabStop = False
        Me.FrameLiquid.Text = "Liquid"
        '
        'cmdliquid_Calculate
        '
        Me.cmdliquid_Calculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdliquid_Calculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdliquid_Calculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdliquid_Calculate.Location = New System.Drawing.Point(96, 232)
        Me.cmdliquid_Calculate.Name = "cmdliquid_Calculate"
        Me.cmdliquid_Calculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdliquid_Calculate.Size = New System.Drawing.Size(113, 25)
        Me.cmdliquid_Calculate.TabIndex = 21
        Me.cmdliquid_Calculate.Text = "calculate properties"
        Me.cmdliquid_Calculate.UseVisualStyleBackColor = False
        '
        'cboLiquid_Type
        '
        Me.cboLiquid_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboLiquid_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLiquid_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLiquid_Type.Location = New System.Drawing.Point(112, 168)
        Me.cboLiquid_Type.Name = "cboLiquid_Type"
        Me.cboLiquid_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLiquid_Type.Size = New System.Drawing.Size(73, 21)
        Me.cboLiquid_Type.TabIndex = 17
        Me.cboLiquid_Type.Text = "Combo1"
        '
        'txtLiquid_Temperature
        '
        Me.txtLiquid_Temperature.AcceptsReturn = True
        Me.txtLiquid_Temperature.BackColor = System.Drawing.SystemColors.Window
        Me.txtLiquid_Temperature.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiquid_Temperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLiquid_Temperature.Location = New System.Drawing.Point(112, 200)
        Me.txtLiquid_Temperature.MaxLength = 0
        Me.txtLiquid_Temperature.Name = "txtLiquid_Temperature"
        Me.txtLiquid_Temperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquid_Temperature.Size = New System.Drawing.Size(73, 20)
        Me.txtLiquid_Temperature.TabIndex = 19
        Me.txtLiquid_Temperature.Text = "0"
        '
        'cboLiquid_UnitTemperature
        '
        Me.cboLiquid_UnitTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.cboLiquid_UnitTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLiquid_UnitTemperature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLiquid_UnitTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLiquid_UnitTemperature.Items.AddRange(New Object() {"Celsius", "Farenheit", "Kelvin", "Rankine"})
        Me.cboLiquid_UnitTemperature.Location = New System.Drawing.Point(200, 200)
        Me.cboLiquid_UnitTemperature.Name = "cboLiquid_UnitTemperature"
        Me.cboLiquid_UnitTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLiquid_UnitTemperature.Size = New System.Drawing.Size(81, 21)
        Me.cboLiquid_UnitTemperature.TabIndex = 20
        '
        'CheckLiquid_CalcCompressibility
        '
        Me.CheckLiquid_CalcCompressibility.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLiquid_CalcCompressibility.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLiquid_CalcCompressibility.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLiquid_CalcCompressibility.Location = New System.Drawing.Point(16, 96)
        Me.CheckLiquid_CalcCompressibility.Name = "CheckLiquid_CalcCompressibility"
        Me.CheckLiquid_CalcCompressibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLiquid_CalcCompressibility.Size = New System.Drawing.Size(94, 33)
        Me.CheckLiquid_CalcCompressibility.TabIndex = 12
        Me.CheckLiquid_CalcCompressibility.Text = "compressibility = dV/dPx1/V"
        Me.CheckLiquid_CalcCompressibility.UseVisualStyleBackColor = False
        '
        'CheckLiquid_Calcdensity
        '
        Me.CheckLiquid_Calcdensity.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLiquid_Calcdensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLiquid_Calcdensity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLiquid_Calcdensity.Location = New System.Drawing.Point(16, 72)
        Me.CheckLiquid_Calcdensity.Name = "CheckLiquid_Calcdensity"
        Me.CheckLiquid_Calcdensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLiquid_Calcdensity.Size = New System.Drawing.Size(89, 25)
        Me.CheckLiquid_Calcdensity.TabIndex = 9
        Me.CheckLiquid_Calcdensity.Text = "density"
        Me.CheckLiquid_Calcdensity.UseVisualStyleBackColor = False
        '
        'CheckLiquid_CalcViscosity
        '
        Me.CheckLiquid_CalcViscosity.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLiquid_CalcViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLiquid_CalcViscosity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLiquid_CalcViscosity.Location = New System.Drawing.Point(16, 40)
        Me.CheckLiquid_CalcViscosity.Name = "CheckLiquid_CalcViscosity"
        Me.CheckLiquid_CalcViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLiquid_CalcViscosity.Size = New System.Drawing.Size(81, 25)
        Me.CheckLiquid_CalcViscosity.TabIndex = 6
        Me.CheckLiquid_CalcViscosity.Text = "viscosity"
        Me.CheckLiquid_CalcViscosity.UseVisualStyleBackColor = False
        '
        'txtLiquid_Compressibility
        '
        Me.txtLiquid_Compressibility.AcceptsReturn = True
        Me.txtLiquid_Compressibility.BackColor = System.Drawing.SystemColors.Window
        Me.txtLiquid_Compressibility.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiquid_Compressibility.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquid_Compressibility.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLiquid_Compressibility.Location = New System.Drawing.Point(112, 104)
        Me.txtLiquid_Compressibility.MaxLength = 0
        Me.txtLiquid_Compressibility.Name = "txtLiquid_Compressibility"
        Me.txtLiquid_Compressibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquid_Compressibility.Size = New System.Drawing.Size(73, 22)
        Me.txtLiquid_Compressibility.TabIndex = 13
        '
        'cboLiquid_UnitCompressibility
        '
        Me.cboLiquid_UnitCompressibility.BackColor = System.Drawing.SystemColors.Window
        Me.cboLiquid_UnitCompressibility.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLiquid_UnitCompressibility.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLiquid_UnitCompressibility.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLiquid_UnitCompressibility.Items.AddRange(New Object() {"1/Pa", "1/bar", "1/psi"})
        Me.cboLiquid_UnitCompressibility.Location = New System.Drawing.Point(200, 104)
        Me.cboLiquid_UnitCompressibility.Name = "cboLiquid_UnitCompressibility"
        Me.cboLiquid_UnitCompressibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLiquid_UnitCompressibility.Size = New System.Drawing.Size(81, 21)
        Me.cboLiquid_UnitCompressibility.TabIndex = 14
        '
        'cboLiquid_UnitViscosity
        '
        Me.cboLiquid_UnitViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboLiquid_UnitViscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLiquid_UnitViscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLiquid_UnitViscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLiquid_UnitViscosity.Items.AddRange(New Object() {"Pa.s", "cP"})
        Me.cboLiquid_UnitViscosity.Location = New System.Drawing.Point(200, 40)
        Me.cboLiquid_UnitViscosity.Name = "cboLiquid_UnitViscosity"
        Me.cboLiquid_UnitViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLiquid_UnitViscosity.Size = New System.Drawing.Size(81, 21)
        Me.cboLiquid_UnitViscosity.TabIndex = 8
        '
        'cboLiquid_UnitDensity
        '
        Me.cboLiquid_UnitDensity.BackColor = System.Drawing.SystemColors.Window
        Me.cboLiquid_UnitDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLiquid_UnitDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLiquid_UnitDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLiquid_UnitDensity.Items.AddRange(New Object() {"Kg/m3", "g/cm3", "g/m3"})
        Me.cboLiquid_UnitDensity.Location = New System.Drawing.Point(200, 72)
        Me.cboLiquid_UnitDensity.Name = "cboLiquid_UnitDensity"
        Me.cboLiquid_UnitDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLiquid_UnitDensity.Size = New System.Drawing.Size(81, 21)
        Me.cboLiquid_UnitDensity.TabIndex = 11
        '
        'txtLiquid_Viscosity
        '
        Me.txtLiquid_Viscosity.AcceptsReturn = True
        Me.txtLiquid_Viscosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtLiquid_Viscosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiquid_Viscosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquid_Viscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLiquid_Viscosity.Location = New System.Drawing.Point(112, 40)
        Me.txtLiquid_Viscosity.MaxLength = 0
        Me.txtLiquid_Viscosity.Name = "txtLiquid_Viscosity"
        Me.txtLiquid_Viscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquid_Viscosity.Size = New System.Drawing.Size(73, 22)
        Me.txtLiquid_Viscosity.TabIndex = 7
        '
        'txtLiquid_Density
        '
        Me.txtLiquid_Density.AcceptsReturn = True
        Me.txtLiquid_Density.BackColor = System.Drawing.SystemColors.Window
        Me.txtLiquid_Density.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiquid_Density.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquid_Density.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLiquid_Density.Location = New System.Drawing.Point(112, 72)
        Me.txtLiquid_Density.MaxLength = 0
        Me.txtLiquid_Density.Name = "txtLiquid_Density"
        Me.txtLiquid_Density.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquid_Density.Size = New System.Drawing.Size(73, 22)
        Me.txtLiquid_Density.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(49, 172)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(57, 17)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "liquid"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(161, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "properties calculation"
        '
        'lblLiquid_Temperature
        '
        Me.lblLiquid_Temperature.BackColor = System.Drawing.SystemColors.Control
        Me.lblLiquid_Temperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLiquid_Temperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLiquid_Temperature.Location = New System.Drawing.Point(8, 200)
        Me.lblLiquid_Temperature.Name = "lblLiquid_Temperature"
        Me.lblLiquid_Temperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLiquid_Temperature.Size = New System.Drawing.Size(105, 25)
        Me.lblLiquid_Temperature.TabIndex = 18
        Me.lblLiquid_Temperature.Text = "average temperature"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(59, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "calculation"
        '
        'frameFluid
        '
        Me.frameFluid.BackColor = System.Drawing.SystemColors.Control
        Me.frameFluid.Controls.Add(Me.OptionGas)
        Me.frameFluid.Controls.Add(Me.OptionLiquid)
        Me.frameFluid.Controls.Add(Me.Label)
        Me.frameFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameFluid.Location = New System.Drawing.Point(8, 0)
        Me.frameFluid.Name = "frameFluid"
        Me.frameFluid.Padding = New System.Windows.Forms.Padding(0)
        Me.frameFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameFluid.Size = New System.Drawing.Size(297, 97)
        Me.frameFluid.TabIndex = 0
        Me.frameFluid.TabStop = False
        Me.frameFluid.Text = "Fluid"
        '
        'OptionGas
        '
        Me.OptionGas.BackColor = System.Drawing.SystemColors.Control
        Me.OptionGas.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionGas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionGas.Location = New System.Drawing.Point(168, 24)
        Me.OptionGas.Name = "OptionGas"
        Me.OptionGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionGas.Size = New System.Drawing.Size(65, 25)
        Me.OptionGas.TabIndex = 2
        Me.OptionGas.Text = "Gas"
        Me.OptionGas.UseVisualStyleBackColor = False
        '
        'OptionLiquid
        '
        Me.OptionLiquid.BackColor = System.Drawing.SystemColors.Control
        Me.OptionLiquid.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionLiquid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionLiquid.Location = New System.Drawing.Point(56, 24)
        Me.OptionLiquid.Name = "OptionLiquid"
        Me.OptionLiquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionLiquid.Size = New System.Drawing.Size(65, 25)
        Me.OptionLiquid.TabIndex = 1
        Me.OptionLiquid.Text = "Liquid"
        Me.OptionLiquid.UseVisualStyleBackColor = False
        '
        'Label
        '
        Me.Label.BackColor = System.Drawing.SystemColors.Control
        Me.Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label.Location = New System.Drawing.Point(16, 56)
        Me.Label.Name = "Label"
        Me.Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label.Size = New System.Drawing.Size(273, 33)
        Me.Label.TabIndex = 44
        Me.Label.Text = "warning: use thermodynamic tables for more accurate values (especially for CO2 cl" & _
    "ose to critical point)"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(696, 64)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidate.TabIndex = 3
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frmGEN_Fluid_Properties
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(667, 474)
        Me.Controls.Add(Me.FrameGas)
        Me.Controls.Add(Me.FrameLiquid)
        Me.Controls.Add(Me.frameFluid)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Fluid_Properties"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "65"
        Me.Text = "Fluid Properties"
        Me.FrameGas.ResumeLayout(False)
        Me.FrameGas.PerformLayout()
        Me.FrameGas_Compressibility.ResumeLayout(False)
        Me.FrameGas_Compressibility.PerformLayout()
        Me.FrameLiquid.ResumeLayout(False)
        Me.FrameLiquid.PerformLayout()
        Me.frameFluid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
