<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_Splines
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
        'Add any initialization after the InitializeComponent() call
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
 Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtMiniMaxi_Y = New System.Windows.Forms.TextBox()
        Me.txtMiniMaxi_X = New System.Windows.Forms.TextBox()
        Me.optionMaximum = New System.Windows.Forms.RadioButton()
        Me.optionMinimum = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.frameTables = New System.Windows.Forms.GroupBox()
        Me.txtFormat_Coeff = New System.Windows.Forms.TextBox()
        Me.txtFormat_Knots = New System.Windows.Forms.TextBox()
        Me.checkTable_Coeff = New System.Windows.Forms.CheckBox()
        Me.checkTable_Knots = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frameLastPoint = New System.Windows.Forms.GroupBox()
        Me.txtLastSlopeRange = New System.Windows.Forms.TextBox()
        Me.optionLastPointData = New System.Windows.Forms.RadioButton()
        Me.optionLastPointValue = New System.Windows.Forms.RadioButton()
        Me.txtlastpointValue = New System.Windows.Forms.TextBox()
        Me.checkLastPointValue = New System.Windows.Forms.CheckBox()
        Me.checklastPointDeriv = New System.Windows.Forms.CheckBox()
        Me.txtLastPointDeriv = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.CheckDefault = New System.Windows.Forms.CheckBox()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.frameFirstPoint = New System.Windows.Forms.GroupBox()
        Me.txtFirstPointDeriv = New System.Windows.Forms.TextBox()
        Me.checkFirstPointDeriv = New System.Windows.Forms.CheckBox()
        Me.checkFirstPointValue = New System.Windows.Forms.CheckBox()
        Me.txtFirstPointValue = New System.Windows.Forms.TextBox()
        Me.optionFirstPointdata = New System.Windows.Forms.RadioButton()
        Me.optionFirstPointValue = New System.Windows.Forms.RadioButton()
        Me.txtFirstSlopeRange = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.frameConstrains = New System.Windows.Forms.GroupBox()
        Me.txtLevel = New System.Windows.Forms.NumericUpDown()
        Me.cboCurvature = New System.Windows.Forms.ComboBox()
        Me.cboSlope = New System.Windows.Forms.ComboBox()
        Me.checkCurvature = New System.Windows.Forms.CheckBox()
        Me.optionMonotonuous = New System.Windows.Forms.RadioButton()
        Me.optionNoConstrain = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frameKnots = New System.Windows.Forms.GroupBox()
        Me.txtKnots = New System.Windows.Forms.NumericUpDown()
        Me.txtDegree = New System.Windows.Forms.NumericUpDown()
        Me.ChecklogScale_reverse = New System.Windows.Forms.CheckBox()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.checkLogScale = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.frameTables.SuspendLayout()
        Me.frameLastPoint.SuspendLayout()
        Me.frameFirstPoint.SuspendLayout()
        Me.frameConstrains.SuspendLayout()
        CType(Me.txtLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameKnots.SuspendLayout()
        CType(Me.txtKnots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDegree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtMiniMaxi_Y)
        Me.Frame1.Controls.Add(Me.txtMiniMaxi_X)
        Me.Frame1.Controls.Add(Me.optionMaximum)
        Me.Frame1.Controls.Add(Me.optionMinimum)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(272, 120)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(145, 113)
        Me.Frame1.TabIndex = 15
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Frame1"
        '
        'txtMiniMaxi_Y
        '
        Me.txtMiniMaxi_Y.AcceptsReturn = True
        Me.txtMiniMaxi_Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtMiniMaxi_Y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiniMaxi_Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiniMaxi_Y.Location = New System.Drawing.Point(112, 24)
        Me.txtMiniMaxi_Y.MaxLength = 0
        Me.txtMiniMaxi_Y.Name = "txtMiniMaxi_Y"
        Me.txtMiniMaxi_Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiniMaxi_Y.Size = New System.Drawing.Size(65, 20)
        Me.txtMiniMaxi_Y.TabIndex = 21
        Me.txtMiniMaxi_Y.TabStop = False
        Me.txtMiniMaxi_Y.Text = "1.0"
        '
        'txtMiniMaxi_X
        '
        Me.txtMiniMaxi_X.AcceptsReturn = True
        Me.txtMiniMaxi_X.BackColor = System.Drawing.SystemColors.Window
        Me.txtMiniMaxi_X.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiniMaxi_X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiniMaxi_X.Location = New System.Drawing.Point(24, 24)
        Me.txtMiniMaxi_X.MaxLength = 0
        Me.txtMiniMaxi_X.Name = "txtMiniMaxi_X"
        Me.txtMiniMaxi_X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiniMaxi_X.Size = New System.Drawing.Size(57, 20)
        Me.txtMiniMaxi_X.TabIndex = 19
        Me.txtMiniMaxi_X.TabStop = False
        Me.txtMiniMaxi_X.Text = "0.0"
        '
        'optionMaximum
        '
        Me.optionMaximum.BackColor = System.Drawing.SystemColors.Control
        Me.optionMaximum.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionMaximum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionMaximum.Location = New System.Drawing.Point(96, 0)
        Me.optionMaximum.Name = "optionMaximum"
        Me.optionMaximum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionMaximum.Size = New System.Drawing.Size(65, 17)
        Me.optionMaximum.TabIndex = 17
        Me.optionMaximum.Text = "maximum"
        Me.optionMaximum.UseVisualStyleBackColor = False
        '
        'optionMinimum
        '
        Me.optionMinimum.BackColor = System.Drawing.SystemColors.Control
        Me.optionMinimum.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionMinimum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionMinimum.Location = New System.Drawing.Point(8, 0)
        Me.optionMinimum.Name = "optionMinimum"
        Me.optionMinimum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionMinimum.Size = New System.Drawing.Size(65, 17)
        Me.optionMinimum.TabIndex = 16
        Me.optionMinimum.Text = "minimum"
        Me.optionMinimum.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(88, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(17, 17)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "y ="
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(0, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(17, 17)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "x ="
        '
        'frameTables
        '
        Me.frameTables.BackColor = System.Drawing.SystemColors.Control
        Me.frameTables.Controls.Add(Me.txtFormat_Coeff)
        Me.frameTables.Controls.Add(Me.txtFormat_Knots)
        Me.frameTables.Controls.Add(Me.checkTable_Coeff)
        Me.frameTables.Controls.Add(Me.checkTable_Knots)
        Me.frameTables.Controls.Add(Me.Label1)
        Me.frameTables.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameTables.Location = New System.Drawing.Point(6, 493)
        Me.frameTables.Name = "frameTables"
        Me.frameTables.Padding = New System.Windows.Forms.Padding(0)
        Me.frameTables.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameTables.Size = New System.Drawing.Size(201, 73)
        Me.frameTables.TabIndex = 51
        Me.frameTables.TabStop = False
        Me.frameTables.Text = "tables"
        '
        'txtFormat_Coeff
        '
        Me.txtFormat_Coeff.AcceptsReturn = True
        Me.txtFormat_Coeff.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormat_Coeff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormat_Coeff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormat_Coeff.Location = New System.Drawing.Point(104, 48)
        Me.txtFormat_Coeff.MaxLength = 0
        Me.txtFormat_Coeff.Name = "txtFormat_Coeff"
        Me.txtFormat_Coeff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormat_Coeff.Size = New System.Drawing.Size(65, 20)
        Me.txtFormat_Coeff.TabIndex = 56
        Me.txtFormat_Coeff.Text = "0.000"
        '
        'txtFormat_Knots
        '
        Me.txtFormat_Knots.AcceptsReturn = True
        Me.txtFormat_Knots.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormat_Knots.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormat_Knots.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormat_Knots.Location = New System.Drawing.Point(104, 24)
        Me.txtFormat_Knots.MaxLength = 0
        Me.txtFormat_Knots.Name = "txtFormat_Knots"
        Me.txtFormat_Knots.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormat_Knots.Size = New System.Drawing.Size(65, 20)
        Me.txtFormat_Knots.TabIndex = 54
        Me.txtFormat_Knots.Text = "0.000"
        '
        'checkTable_Coeff
        '
        Me.checkTable_Coeff.BackColor = System.Drawing.SystemColors.Control
        Me.checkTable_Coeff.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTable_Coeff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTable_Coeff.Location = New System.Drawing.Point(8, 48)
        Me.checkTable_Coeff.Name = "checkTable_Coeff"
        Me.checkTable_Coeff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTable_Coeff.Size = New System.Drawing.Size(81, 17)
        Me.checkTable_Coeff.TabIndex = 55
        Me.checkTable_Coeff.Text = "coefficients"
        Me.checkTable_Coeff.UseVisualStyleBackColor = False
        '
        'checkTable_Knots
        '
        Me.checkTable_Knots.BackColor = System.Drawing.SystemColors.Control
        Me.checkTable_Knots.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTable_Knots.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTable_Knots.Location = New System.Drawing.Point(8, 24)
        Me.checkTable_Knots.Name = "checkTable_Knots"
        Me.checkTable_Knots.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTable_Knots.Size = New System.Drawing.Size(65, 17)
        Me.checkTable_Knots.TabIndex = 53
        Me.checkTable_Knots.Text = "knots"
        Me.checkTable_Knots.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(104, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "number format"
        '
        'frameLastPoint
        '
        Me.frameLastPoint.BackColor = System.Drawing.SystemColors.Control
        Me.frameLastPoint.Controls.Add(Me.txtLastSlopeRange)
        Me.frameLastPoint.Controls.Add(Me.optionLastPointData)
        Me.frameLastPoint.Controls.Add(Me.optionLastPointValue)
        Me.frameLastPoint.Controls.Add(Me.txtlastpointValue)
        Me.frameLastPoint.Controls.Add(Me.checkLastPointValue)
        Me.frameLastPoint.Controls.Add(Me.checklastPointDeriv)
        Me.frameLastPoint.Controls.Add(Me.txtLastPointDeriv)
        Me.frameLastPoint.Controls.Add(Me.Label26)
        Me.frameLastPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameLastPoint.Location = New System.Drawing.Point(6, 380)
        Me.frameLastPoint.Name = "frameLastPoint"
        Me.frameLastPoint.Padding = New System.Windows.Forms.Padding(0)
        Me.frameLastPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameLastPoint.Size = New System.Drawing.Size(201, 113)
        Me.frameLastPoint.TabIndex = 42
        Me.frameLastPoint.TabStop = False
        Me.frameLastPoint.Text = "last point"
        '
        'txtLastSlopeRange
        '
        Me.txtLastSlopeRange.AcceptsReturn = True
        Me.txtLastSlopeRange.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastSlopeRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastSlopeRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastSlopeRange.Location = New System.Drawing.Point(128, 88)
        Me.txtLastSlopeRange.MaxLength = 0
        Me.txtLastSlopeRange.Name = "txtLastSlopeRange"
        Me.txtLastSlopeRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastSlopeRange.Size = New System.Drawing.Size(57, 20)
        Me.txtLastSlopeRange.TabIndex = 50
        Me.txtLastSlopeRange.Text = "0.01"
        '
        'optionLastPointData
        '
        Me.optionLastPointData.BackColor = System.Drawing.SystemColors.Control
        Me.optionLastPointData.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLastPointData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionLastPointData.Location = New System.Drawing.Point(40, 32)
        Me.optionLastPointData.Name = "optionLastPointData"
        Me.optionLastPointData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLastPointData.Size = New System.Drawing.Size(73, 17)
        Me.optionLastPointData.TabIndex = 44
        Me.optionLastPointData.TabStop = True
        Me.optionLastPointData.Text = "exp. data"
        Me.optionLastPointData.UseVisualStyleBackColor = False
        '
        'optionLastPointValue
        '
        Me.optionLastPointValue.BackColor = System.Drawing.SystemColors.Control
        Me.optionLastPointValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLastPointValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionLastPointValue.Location = New System.Drawing.Point(40, 48)
        Me.optionLastPointValue.Name = "optionLastPointValue"
        Me.optionLastPointValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLastPointValue.Size = New System.Drawing.Size(57, 19)
        Me.optionLastPointValue.TabIndex = 46
        Me.optionLastPointValue.TabStop = True
        Me.optionLastPointValue.Text = "value"
        Me.optionLastPointValue.UseVisualStyleBackColor = False
        '
        'txtlastpointValue
        '
        Me.txtlastpointValue.AcceptsReturn = True
        Me.txtlastpointValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtlastpointValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlastpointValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlastpointValue.Location = New System.Drawing.Point(128, 32)
        Me.txtlastpointValue.MaxLength = 0
        Me.txtlastpointValue.Name = "txtlastpointValue"
        Me.txtlastpointValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlastpointValue.Size = New System.Drawing.Size(57, 20)
        Me.txtlastpointValue.TabIndex = 45
        '
        'checkLastPointValue
        '
        Me.checkLastPointValue.BackColor = System.Drawing.SystemColors.Control
        Me.checkLastPointValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkLastPointValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkLastPointValue.Location = New System.Drawing.Point(8, 16)
        Me.checkLastPointValue.Name = "checkLastPointValue"
        Me.checkLastPointValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkLastPointValue.Size = New System.Drawing.Size(97, 17)
        Me.checkLastPointValue.TabIndex = 43
        Me.checkLastPointValue.Text = "last point value"
        Me.checkLastPointValue.UseVisualStyleBackColor = False
        '
        'checklastPointDeriv
        '
        Me.checklastPointDeriv.BackColor = System.Drawing.SystemColors.Control
        Me.checklastPointDeriv.Cursor = System.Windows.Forms.Cursors.Default
        Me.checklastPointDeriv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checklastPointDeriv.Location = New System.Drawing.Point(8, 68)
        Me.checklastPointDeriv.Name = "checklastPointDeriv"
        Me.checklastPointDeriv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checklastPointDeriv.Size = New System.Drawing.Size(105, 17)
        Me.checklastPointDeriv.TabIndex = 47
        Me.checklastPointDeriv.Text = "derivative"
        Me.checklastPointDeriv.UseVisualStyleBackColor = False
        '
        'txtLastPointDeriv
        '
        Me.txtLastPointDeriv.AcceptsReturn = True
        Me.txtLastPointDeriv.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastPointDeriv.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastPointDeriv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastPointDeriv.Location = New System.Drawing.Point(128, 66)
        Me.txtLastPointDeriv.MaxLength = 0
        Me.txtLastPointDeriv.Name = "txtLastPointDeriv"
        Me.txtLastPointDeriv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastPointDeriv.Size = New System.Drawing.Size(57, 20)
        Me.txtLastPointDeriv.TabIndex = 48
        Me.txtLastPointDeriv.Text = "0.0"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 90)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(105, 17)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "slope range (0 - 0.9)"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(320, 288)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(65, 25)
        Me.cmdValidate.TabIndex = 32
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'CheckDefault
        '
        Me.CheckDefault.BackColor = System.Drawing.SystemColors.Control
        Me.CheckDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckDefault.Location = New System.Drawing.Point(24, 49)
        Me.CheckDefault.Name = "CheckDefault"
        Me.CheckDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckDefault.Size = New System.Drawing.Size(65, 17)
        Me.CheckDefault.TabIndex = 3
        Me.CheckDefault.Text = "default"
        Me.CheckDefault.UseVisualStyleBackColor = False
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Info
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(112, 47)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(73, 25)
        Me.cmdCalculate.TabIndex = 2
        Me.cmdCalculate.Text = "calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'frameFirstPoint
        '
        Me.frameFirstPoint.BackColor = System.Drawing.SystemColors.Control
        Me.frameFirstPoint.Controls.Add(Me.txtFirstPointDeriv)
        Me.frameFirstPoint.Controls.Add(Me.checkFirstPointDeriv)
        Me.frameFirstPoint.Controls.Add(Me.checkFirstPointValue)
        Me.frameFirstPoint.Controls.Add(Me.txtFirstPointValue)
        Me.frameFirstPoint.Controls.Add(Me.optionFirstPointdata)
        Me.frameFirstPoint.Controls.Add(Me.optionFirstPointValue)
        Me.frameFirstPoint.Controls.Add(Me.txtFirstSlopeRange)
        Me.frameFirstPoint.Controls.Add(Me.Label25)
        Me.frameFirstPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameFirstPoint.Location = New System.Drawing.Point(6, 269)
        Me.frameFirstPoint.Name = "frameFirstPoint"
        Me.frameFirstPoint.Padding = New System.Windows.Forms.Padding(0)
        Me.frameFirstPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameFirstPoint.Size = New System.Drawing.Size(201, 113)
        Me.frameFirstPoint.TabIndex = 33
        Me.frameFirstPoint.TabStop = False
        Me.frameFirstPoint.Text = "first point"
        '
        'txtFirstPointDeriv
        '
        Me.txtFirstPointDeriv.AcceptsReturn = True
        Me.txtFirstPointDeriv.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstPointDeriv.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstPointDeriv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPointDeriv.Location = New System.Drawing.Point(128, 66)
        Me.txtFirstPointDeriv.MaxLength = 0
        Me.txtFirstPointDeriv.Name = "txtFirstPointDeriv"
        Me.txtFirstPointDeriv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPointDeriv.Size = New System.Drawing.Size(57, 20)
        Me.txtFirstPointDeriv.TabIndex = 39
        Me.txtFirstPointDeriv.Text = "0.0"
        '
        'checkFirstPointDeriv
        '
        Me.checkFirstPointDeriv.BackColor = System.Drawing.SystemColors.Control
        Me.checkFirstPointDeriv.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkFirstPointDeriv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkFirstPointDeriv.Location = New System.Drawing.Point(8, 67)
        Me.checkFirstPointDeriv.Name = "checkFirstPointDeriv"
        Me.checkFirstPointDeriv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkFirstPointDeriv.Size = New System.Drawing.Size(97, 17)
        Me.checkFirstPointDeriv.TabIndex = 38
        Me.checkFirstPointDeriv.Text = "derivative"
        Me.checkFirstPointDeriv.UseVisualStyleBackColor = False
        '
        'checkFirstPointValue
        '
        Me.checkFirstPointValue.BackColor = System.Drawing.SystemColors.Control
        Me.checkFirstPointValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkFirstPointValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkFirstPointValue.Location = New System.Drawing.Point(8, 16)
        Me.checkFirstPointValue.Name = "checkFirstPointValue"
        Me.checkFirstPointValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkFirstPointValue.Size = New System.Drawing.Size(97, 17)
        Me.checkFirstPointValue.TabIndex = 34
        Me.checkFirstPointValue.Text = "first point value"
        Me.checkFirstPointValue.UseVisualStyleBackColor = False
        '
        'txtFirstPointValue
        '
        Me.txtFirstPointValue.AcceptsReturn = True
        Me.txtFirstPointValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstPointValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstPointValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPointValue.Location = New System.Drawing.Point(128, 32)
        Me.txtFirstPointValue.MaxLength = 0
        Me.txtFirstPointValue.Name = "txtFirstPointValue"
        Me.txtFirstPointValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPointValue.Size = New System.Drawing.Size(57, 20)
        Me.txtFirstPointValue.TabIndex = 36
        '
        'optionFirstPointdata
        '
        Me.optionFirstPointdata.BackColor = System.Drawing.SystemColors.Control
        Me.optionFirstPointdata.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionFirstPointdata.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionFirstPointdata.Location = New System.Drawing.Point(32, 31)
        Me.optionFirstPointdata.Name = "optionFirstPointdata"
        Me.optionFirstPointdata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionFirstPointdata.Size = New System.Drawing.Size(90, 20)
        Me.optionFirstPointdata.TabIndex = 35
        Me.optionFirstPointdata.TabStop = True
        Me.optionFirstPointdata.Text = "exp. data"
        Me.optionFirstPointdata.UseVisualStyleBackColor = False
        '
        'optionFirstPointValue
        '
        Me.optionFirstPointValue.BackColor = System.Drawing.SystemColors.Control
        Me.optionFirstPointValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionFirstPointValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionFirstPointValue.Location = New System.Drawing.Point(32, 47)
        Me.optionFirstPointValue.Name = "optionFirstPointValue"
        Me.optionFirstPointValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionFirstPointValue.Size = New System.Drawing.Size(81, 21)
        Me.optionFirstPointValue.TabIndex = 37
        Me.optionFirstPointValue.TabStop = True
        Me.optionFirstPointValue.Text = "value"
        Me.optionFirstPointValue.UseVisualStyleBackColor = False
        '
        'txtFirstSlopeRange
        '
        Me.txtFirstSlopeRange.AcceptsReturn = True
        Me.txtFirstSlopeRange.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstSlopeRange.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstSlopeRange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstSlopeRange.Location = New System.Drawing.Point(128, 88)
        Me.txtFirstSlopeRange.MaxLength = 0
        Me.txtFirstSlopeRange.Name = "txtFirstSlopeRange"
        Me.txtFirstSlopeRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstSlopeRange.Size = New System.Drawing.Size(57, 20)
        Me.txtFirstSlopeRange.TabIndex = 41
        Me.txtFirstSlopeRange.Text = "0.01"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 88)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(105, 17)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = "slope range (0 - 0.9)"
        '
        'frameConstrains
        '
        Me.frameConstrains.BackColor = System.Drawing.SystemColors.Control
        Me.frameConstrains.Controls.Add(Me.txtLevel)
        Me.frameConstrains.Controls.Add(Me.cboCurvature)
        Me.frameConstrains.Controls.Add(Me.cboSlope)
        Me.frameConstrains.Controls.Add(Me.checkCurvature)
        Me.frameConstrains.Controls.Add(Me.optionMonotonuous)
        Me.frameConstrains.Controls.Add(Me.optionNoConstrain)
        Me.frameConstrains.Controls.Add(Me.Label5)
        Me.frameConstrains.Controls.Add(Me.Label2)
        Me.frameConstrains.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameConstrains.Location = New System.Drawing.Point(6, 165)
        Me.frameConstrains.Name = "frameConstrains"
        Me.frameConstrains.Padding = New System.Windows.Forms.Padding(0)
        Me.frameConstrains.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameConstrains.Size = New System.Drawing.Size(201, 105)
        Me.frameConstrains.TabIndex = 22
        Me.frameConstrains.TabStop = False
        Me.frameConstrains.Text = "constraints"
        '
        'txtLevel
        '
        Me.txtLevel.Location = New System.Drawing.Point(151, 14)
        Me.txtLevel.Name = "txtLevel"
        Me.txtLevel.Size = New System.Drawing.Size(42, 20)
        Me.txtLevel.TabIndex = 32
        Me.txtLevel.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'cboCurvature
        '
        Me.cboCurvature.BackColor = System.Drawing.SystemColors.Window
        Me.cboCurvature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurvature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurvature.Items.AddRange(New Object() {"= 0", "> 0", "< 0"})
        Me.cboCurvature.Location = New System.Drawing.Point(144, 80)
        Me.cboCurvature.Name = "cboCurvature"
        Me.cboCurvature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurvature.Size = New System.Drawing.Size(49, 21)
        Me.cboCurvature.TabIndex = 31
        Me.cboCurvature.Text = "> 0"
        '
        'cboSlope
        '
        Me.cboSlope.BackColor = System.Drawing.SystemColors.Window
        Me.cboSlope.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSlope.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSlope.Items.AddRange(New Object() {"= 0", "> 0", "< 0"})
        Me.cboSlope.Location = New System.Drawing.Point(144, 56)
        Me.cboSlope.Name = "cboSlope"
        Me.cboSlope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSlope.Size = New System.Drawing.Size(49, 21)
        Me.cboSlope.TabIndex = 29
        Me.cboSlope.Text = "> 0"
        '
        'checkCurvature
        '
        Me.checkCurvature.BackColor = System.Drawing.SystemColors.Control
        Me.checkCurvature.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkCurvature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkCurvature.Location = New System.Drawing.Point(65, 80)
        Me.checkCurvature.Name = "checkCurvature"
        Me.checkCurvature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkCurvature.Size = New System.Drawing.Size(74, 21)
        Me.checkCurvature.TabIndex = 30
        Me.checkCurvature.Text = "curvature"
        Me.checkCurvature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkCurvature.UseVisualStyleBackColor = False
        '
        'optionMonotonuous
        '
        Me.optionMonotonuous.BackColor = System.Drawing.SystemColors.Control
        Me.optionMonotonuous.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionMonotonuous.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionMonotonuous.Location = New System.Drawing.Point(8, 56)
        Me.optionMonotonuous.Name = "optionMonotonuous"
        Me.optionMonotonuous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionMonotonuous.Size = New System.Drawing.Size(89, 17)
        Me.optionMonotonuous.TabIndex = 27
        Me.optionMonotonuous.TabStop = True
        Me.optionMonotonuous.Text = "monotonic"
        Me.optionMonotonuous.UseVisualStyleBackColor = False
        '
        'optionNoConstrain
        '
        Me.optionNoConstrain.BackColor = System.Drawing.SystemColors.Control
        Me.optionNoConstrain.Checked = True
        Me.optionNoConstrain.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionNoConstrain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionNoConstrain.Location = New System.Drawing.Point(8, 38)
        Me.optionNoConstrain.Name = "optionNoConstrain"
        Me.optionNoConstrain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionNoConstrain.Size = New System.Drawing.Size(121, 17)
        Me.optionNoConstrain.TabIndex = 26
        Me.optionNoConstrain.TabStop = True
        Me.optionNoConstrain.Text = "no constraint"
        Me.optionNoConstrain.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(99, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "slope"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(96, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "level (1-8)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frameKnots
        '
        Me.frameKnots.BackColor = System.Drawing.SystemColors.Control
        Me.frameKnots.Controls.Add(Me.txtKnots)
        Me.frameKnots.Controls.Add(Me.txtDegree)
        Me.frameKnots.Controls.Add(Me.ChecklogScale_reverse)
        Me.frameKnots.Controls.Add(Me.txtBase)
        Me.frameKnots.Controls.Add(Me.checkLogScale)
        Me.frameKnots.Controls.Add(Me.Label7)
        Me.frameKnots.Controls.Add(Me.Label6)
        Me.frameKnots.Controls.Add(Me.Label11)
        Me.frameKnots.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameKnots.Location = New System.Drawing.Point(6, 69)
        Me.frameKnots.Name = "frameKnots"
        Me.frameKnots.Padding = New System.Windows.Forms.Padding(0)
        Me.frameKnots.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameKnots.Size = New System.Drawing.Size(201, 97)
        Me.frameKnots.TabIndex = 4
        Me.frameKnots.TabStop = False
        '
        'txtKnots
        '
        Me.txtKnots.Location = New System.Drawing.Point(155, 13)
        Me.txtKnots.Name = "txtKnots"
        Me.txtKnots.Size = New System.Drawing.Size(37, 20)
        Me.txtKnots.TabIndex = 16
        Me.txtKnots.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'txtDegree
        '
        Me.txtDegree.Location = New System.Drawing.Point(51, 13)
        Me.txtDegree.Name = "txtDegree"
        Me.txtDegree.Size = New System.Drawing.Size(39, 20)
        Me.txtDegree.TabIndex = 15
        Me.txtDegree.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'ChecklogScale_reverse
        '
        Me.ChecklogScale_reverse.BackColor = System.Drawing.SystemColors.Control
        Me.ChecklogScale_reverse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChecklogScale_reverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChecklogScale_reverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChecklogScale_reverse.Location = New System.Drawing.Point(112, 48)
        Me.ChecklogScale_reverse.Name = "ChecklogScale_reverse"
        Me.ChecklogScale_reverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChecklogScale_reverse.Size = New System.Drawing.Size(65, 18)
        Me.ChecklogScale_reverse.TabIndex = 12
        Me.ChecklogScale_reverse.Text = "reverse"
        Me.ChecklogScale_reverse.UseVisualStyleBackColor = False
        '
        'txtBase
        '
        Me.txtBase.AcceptsReturn = True
        Me.txtBase.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase.Location = New System.Drawing.Point(112, 72)
        Me.txtBase.MaxLength = 0
        Me.txtBase.Name = "txtBase"
        Me.txtBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase.Size = New System.Drawing.Size(41, 20)
        Me.txtBase.TabIndex = 14
        Me.txtBase.Text = "2"
        '
        'checkLogScale
        '
        Me.checkLogScale.BackColor = System.Drawing.SystemColors.Control
        Me.checkLogScale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkLogScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkLogScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkLogScale.Location = New System.Drawing.Point(24, 48)
        Me.checkLogScale.Name = "checkLogScale"
        Me.checkLogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkLogScale.Size = New System.Drawing.Size(73, 18)
        Me.checkLogScale.TabIndex = 11
        Me.checkLogScale.Text = "log scale"
        Me.checkLogScale.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(74, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(33, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "base"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(104, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "nb knots"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(40, 17)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "degree"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(52, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(108, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Splines Fit"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(185, 17)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "all values are in graph (edit) units"
        '
        'frmGEN_Fit_Splines
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(213, 570)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frameTables)
        Me.Controls.Add(Me.frameLastPoint)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.CheckDefault)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.frameFirstPoint)
        Me.Controls.Add(Me.frameConstrains)
        Me.Controls.Add(Me.frameKnots)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Label9)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Fit_Splines"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "14"
        Me.Text = "spline fit"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frameTables.ResumeLayout(False)
        Me.frameTables.PerformLayout()
        Me.frameLastPoint.ResumeLayout(False)
        Me.frameLastPoint.PerformLayout()
        Me.frameFirstPoint.ResumeLayout(False)
        Me.frameFirstPoint.PerformLayout()
        Me.frameConstrains.ResumeLayout(False)
        CType(Me.txtLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameKnots.ResumeLayout(False)
        Me.frameKnots.PerformLayout()
        CType(Me.txtKnots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDegree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

	Public WithEvents txtMiniMaxi_Y As System.Windows.Forms.TextBox
	Public WithEvents txtMiniMaxi_X As System.Windows.Forms.TextBox
	Public WithEvents optionMaximum As System.Windows.Forms.RadioButton
	Public WithEvents optionMinimum As System.Windows.Forms.RadioButton
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtFormat_Coeff As System.Windows.Forms.TextBox
    Public WithEvents txtFormat_Knots As System.Windows.Forms.TextBox
    Public WithEvents checkTable_Coeff As System.Windows.Forms.CheckBox
    Public WithEvents checkTable_Knots As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents frameTables As System.Windows.Forms.GroupBox
    Public WithEvents txtLastSlopeRange As System.Windows.Forms.TextBox
    Public WithEvents optionLastPointData As System.Windows.Forms.RadioButton
    Public WithEvents optionLastPointValue As System.Windows.Forms.RadioButton
    Public WithEvents txtlastpointValue As System.Windows.Forms.TextBox
    Public WithEvents checkLastPointValue As System.Windows.Forms.CheckBox
    Public WithEvents checklastPointDeriv As System.Windows.Forms.CheckBox
    Public WithEvents txtLastPointDeriv As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents frameLastPoint As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents CheckDefault As System.Windows.Forms.CheckBox
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents txtFirstPointDeriv As System.Windows.Forms.TextBox
    Public WithEvents checkFirstPointDeriv As System.Windows.Forms.CheckBox
    Public WithEvents checkFirstPointValue As System.Windows.Forms.CheckBox
    Public WithEvents txtFirstPointValue As System.Windows.Forms.TextBox
    Public WithEvents optionFirstPointdata As System.Windows.Forms.RadioButton
    Public WithEvents optionFirstPointValue As System.Windows.Forms.RadioButton
    Public WithEvents txtFirstSlopeRange As System.Windows.Forms.TextBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents frameFirstPoint As System.Windows.Forms.GroupBox
    Public WithEvents cboCurvature As System.Windows.Forms.ComboBox
    Public WithEvents cboSlope As System.Windows.Forms.ComboBox
    Public WithEvents checkCurvature As System.Windows.Forms.CheckBox
    Public WithEvents optionMonotonuous As System.Windows.Forms.RadioButton
    Public WithEvents optionNoConstrain As System.Windows.Forms.RadioButton
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents frameConstrains As System.Windows.Forms.GroupBox
    Public WithEvents ChecklogScale_reverse As System.Windows.Forms.CheckBox
    Public WithEvents txtBase As System.Windows.Forms.TextBox
    Public WithEvents checkLogScale As System.Windows.Forms.CheckBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents frameKnots As System.Windows.Forms.GroupBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtKnots As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDegree As System.Windows.Forms.NumericUpDown
#End Region
End Class
