<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCentri_Pc_Advanced
	Inherits System.Windows.Forms.Form
	
	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtA0_radial As System.Windows.Forms.TextBox
	Public WithEvents txtb_radial As System.Windows.Forms.TextBox
	Public WithEvents CheckOption_radial As System.Windows.Forms.CheckBox
	Public WithEvents _lbl_radial_1 As System.Windows.Forms.Label
	Public WithEvents _lbl_radial_0 As System.Windows.Forms.Label
	Public WithEvents Frame_radial As System.Windows.Forms.GroupBox
	Public WithEvents CheckForbes_Constrains As System.Windows.Forms.CheckBox
	Public WithEvents FrameForbes As System.Windows.Forms.GroupBox
	Public WithEvents optionPower As System.Windows.Forms.RadioButton
	Public WithEvents Optionparabola As System.Windows.Forms.RadioButton
	Public WithEvents Frame_method As System.Windows.Forms.GroupBox
	Public WithEvents txtBase As System.Windows.Forms.TextBox
	Public WithEvents CheckLogscale_reverse As System.Windows.Forms.CheckBox
	Public WithEvents CheckCurvature As System.Windows.Forms.CheckBox
	Public WithEvents txtSplines_Nb_FittingCurve As System.Windows.Forms.TextBox
	Public WithEvents OptionSplines_FittingCurve As System.Windows.Forms.RadioButton
	Public WithEvents OptionSplines_DataPoints As System.Windows.Forms.RadioButton
	Public WithEvents txtNb_Knots As System.Windows.Forms.TextBox
	Public WithEvents CheckLogScale As System.Windows.Forms.CheckBox
	Public WithEvents _lbl__HB_Forbes_5 As System.Windows.Forms.Label
	Public WithEvents _lbl__HB_Forbes_6 As System.Windows.Forms.Label
	Public WithEvents _lbl__HB_Forbes_4 As System.Windows.Forms.Label
	Public WithEvents FrameSplines As System.Windows.Forms.GroupBox
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
	Public WithEvents cboUnit_EndPoints_Pc As System.Windows.Forms.ComboBox
	Public WithEvents cboUnit_EndPoints_Sat As System.Windows.Forms.ComboBox
	Public WithEvents checkLastPoint_Pc_Auto As System.Windows.Forms.CheckBox
	Public WithEvents txtLastPoint_Pc As System.Windows.Forms.TextBox
	Public WithEvents checkLastPoint_Sat_Auto As System.Windows.Forms.CheckBox
	Public WithEvents txtLastPoint_Sat As System.Windows.Forms.TextBox
	Public WithEvents checkFirstPoint_Pc_Auto As System.Windows.Forms.CheckBox
	Public WithEvents txtFirstPoint_Pc As System.Windows.Forms.TextBox
	Public WithEvents checkFirstPoint_Sat_Auto As System.Windows.Forms.CheckBox
	Public WithEvents txtFirstPoint_Sat As System.Windows.Forms.TextBox
	Public WithEvents txtNbPoints_Pc As System.Windows.Forms.TextBox
	Public WithEvents _lbl__HB_Forbes_3 As System.Windows.Forms.Label
	Public WithEvents _lbl__HB_Forbes_2 As System.Windows.Forms.Label
	Public WithEvents _lbl__HB_Forbes_1 As System.Windows.Forms.Label
	Public WithEvents _lbl__HB_Forbes_0 As System.Windows.Forms.Label
	Public WithEvents Frame_HB_Forbes As System.Windows.Forms.GroupBox
	Public lbl__HB_Forbes() As System.Windows.Forms.Label
	Public lbl_radial() As System.Windows.Forms.Label
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame_radial = New System.Windows.Forms.GroupBox
		Me.txtA0_radial = New System.Windows.Forms.TextBox
		Me.txtb_radial = New System.Windows.Forms.TextBox
		Me.CheckOption_radial = New System.Windows.Forms.CheckBox
		Me._lbl_radial_1 = New System.Windows.Forms.Label
		Me._lbl_radial_0 = New System.Windows.Forms.Label
		Me.FrameForbes = New System.Windows.Forms.GroupBox
		Me.CheckForbes_Constrains = New System.Windows.Forms.CheckBox
		Me.Frame_method = New System.Windows.Forms.GroupBox
		Me.optionPower = New System.Windows.Forms.RadioButton
		Me.Optionparabola = New System.Windows.Forms.RadioButton
		Me.FrameSplines = New System.Windows.Forms.GroupBox
		Me.txtBase = New System.Windows.Forms.TextBox
		Me.CheckLogscale_reverse = New System.Windows.Forms.CheckBox
		Me.CheckCurvature = New System.Windows.Forms.CheckBox
		Me.txtSplines_Nb_FittingCurve = New System.Windows.Forms.TextBox
		Me.OptionSplines_FittingCurve = New System.Windows.Forms.RadioButton
		Me.OptionSplines_DataPoints = New System.Windows.Forms.RadioButton
		Me.txtNb_Knots = New System.Windows.Forms.TextBox
		Me.CheckLogScale = New System.Windows.Forms.CheckBox
		Me._lbl__HB_Forbes_5 = New System.Windows.Forms.Label
		Me._lbl__HB_Forbes_6 = New System.Windows.Forms.Label
		Me._lbl__HB_Forbes_4 = New System.Windows.Forms.Label
		Me.cmdvalidate = New System.Windows.Forms.Button
		Me.Frame_HB_Forbes = New System.Windows.Forms.GroupBox
		Me.cboUnit_EndPoints_Pc = New System.Windows.Forms.ComboBox
		Me.cboUnit_EndPoints_Sat = New System.Windows.Forms.ComboBox
		Me.checkLastPoint_Pc_Auto = New System.Windows.Forms.CheckBox
		Me.txtLastPoint_Pc = New System.Windows.Forms.TextBox
		Me.checkLastPoint_Sat_Auto = New System.Windows.Forms.CheckBox
		Me.txtLastPoint_Sat = New System.Windows.Forms.TextBox
		Me.checkFirstPoint_Pc_Auto = New System.Windows.Forms.CheckBox
		Me.txtFirstPoint_Pc = New System.Windows.Forms.TextBox
		Me.checkFirstPoint_Sat_Auto = New System.Windows.Forms.CheckBox
		Me.txtFirstPoint_Sat = New System.Windows.Forms.TextBox
		Me.txtNbPoints_Pc = New System.Windows.Forms.TextBox
		Me._lbl__HB_Forbes_3 = New System.Windows.Forms.Label
		Me._lbl__HB_Forbes_2 = New System.Windows.Forms.Label
		Me._lbl__HB_Forbes_1 = New System.Windows.Forms.Label
		Me._lbl__HB_Forbes_0 = New System.Windows.Forms.Label
		Me.Frame_radial.SuspendLayout()
		Me.FrameForbes.SuspendLayout()
		Me.Frame_method.SuspendLayout()
		Me.FrameSplines.SuspendLayout()
		Me.Frame_HB_Forbes.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame_radial
		'
		Me.Frame_radial.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_radial.Controls.Add(Me.txtA0_radial)
		Me.Frame_radial.Controls.Add(Me.txtb_radial)
		Me.Frame_radial.Controls.Add(Me.CheckOption_radial)
		Me.Frame_radial.Controls.Add(Me._lbl_radial_1)
		Me.Frame_radial.Controls.Add(Me._lbl_radial_0)
		Me.Frame_radial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_radial.Location = New System.Drawing.Point(8, 288)
		Me.Frame_radial.Name = "Frame_radial"
		Me.Frame_radial.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_radial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_radial.Size = New System.Drawing.Size(153, 89)
		Me.Frame_radial.TabIndex = 21
		Me.Frame_radial.TabStop = False
		'
		'txtA0_radial
		'
		Me.txtA0_radial.AcceptsReturn = True
		Me.txtA0_radial.BackColor = System.Drawing.SystemColors.Window
		Me.txtA0_radial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtA0_radial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtA0_radial.Location = New System.Drawing.Point(96, 64)
		Me.txtA0_radial.MaxLength = 0
		Me.txtA0_radial.Name = "txtA0_radial"
		Me.txtA0_radial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtA0_radial.Size = New System.Drawing.Size(49, 20)
		Me.txtA0_radial.TabIndex = 26
		Me.txtA0_radial.TabStop = False
		Me.txtA0_radial.Text = "0"
		'
		'txtb_radial
		'
		Me.txtb_radial.AcceptsReturn = True
		Me.txtb_radial.BackColor = System.Drawing.SystemColors.Window
		Me.txtb_radial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb_radial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb_radial.Location = New System.Drawing.Point(96, 40)
		Me.txtb_radial.MaxLength = 0
		Me.txtb_radial.Name = "txtb_radial"
		Me.txtb_radial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb_radial.Size = New System.Drawing.Size(49, 20)
		Me.txtb_radial.TabIndex = 24
		Me.txtb_radial.TabStop = False
		Me.txtb_radial.Text = "0"
		'
		'CheckOption_radial
		'
		Me.CheckOption_radial.BackColor = System.Drawing.SystemColors.Control
		Me.CheckOption_radial.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckOption_radial.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckOption_radial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckOption_radial.Location = New System.Drawing.Point(8, 16)
		Me.CheckOption_radial.Name = "CheckOption_radial"
		Me.CheckOption_radial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckOption_radial.Size = New System.Drawing.Size(129, 21)
		Me.CheckOption_radial.TabIndex = 22
		Me.CheckOption_radial.Text = "radial correction"
		Me.CheckOption_radial.UseVisualStyleBackColor = False
		'
		'_lbl_radial_1
		'
		Me._lbl_radial_1.BackColor = System.Drawing.SystemColors.Control
		Me._lbl_radial_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_radial_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_radial_1.Location = New System.Drawing.Point(24, 64)
		Me._lbl_radial_1.Name = "_lbl_radial_1"
		Me._lbl_radial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_radial_1.Size = New System.Drawing.Size(65, 17)
		Me._lbl_radial_1.TabIndex = 25
		Me._lbl_radial_1.Text = "a0 radial"
		'
		'_lbl_radial_0
		'
		Me._lbl_radial_0.BackColor = System.Drawing.SystemColors.Control
		Me._lbl_radial_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_radial_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl_radial_0.Location = New System.Drawing.Point(24, 40)
		Me._lbl_radial_0.Name = "_lbl_radial_0"
		Me._lbl_radial_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_radial_0.Size = New System.Drawing.Size(65, 17)
		Me._lbl_radial_0.TabIndex = 23
		Me._lbl_radial_0.Text = "b radial"
		'
		'FrameForbes
		'
		Me.FrameForbes.BackColor = System.Drawing.SystemColors.Control
		Me.FrameForbes.Controls.Add(Me.CheckForbes_Constrains)
		Me.FrameForbes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameForbes.Location = New System.Drawing.Point(8, 240)
		Me.FrameForbes.Name = "FrameForbes"
		Me.FrameForbes.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameForbes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameForbes.Size = New System.Drawing.Size(153, 41)
		Me.FrameForbes.TabIndex = 19
		Me.FrameForbes.TabStop = False
		'
		'CheckForbes_Constrains
		'
		Me.CheckForbes_Constrains.BackColor = System.Drawing.SystemColors.Control
		Me.CheckForbes_Constrains.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckForbes_Constrains.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckForbes_Constrains.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckForbes_Constrains.Location = New System.Drawing.Point(8, 16)
		Me.CheckForbes_Constrains.Name = "CheckForbes_Constrains"
		Me.CheckForbes_Constrains.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckForbes_Constrains.Size = New System.Drawing.Size(129, 21)
		Me.CheckForbes_Constrains.TabIndex = 20
		Me.CheckForbes_Constrains.Text = "Forbes Constrain"
		Me.CheckForbes_Constrains.UseVisualStyleBackColor = False
		'
		'Frame_method
		'
		Me.Frame_method.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_method.Controls.Add(Me.optionPower)
		Me.Frame_method.Controls.Add(Me.Optionparabola)
		Me.Frame_method.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_method.Location = New System.Drawing.Point(192, 32)
		Me.Frame_method.Name = "Frame_method"
		Me.Frame_method.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_method.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_method.Size = New System.Drawing.Size(121, 57)
		Me.Frame_method.TabIndex = 16
		Me.Frame_method.TabStop = False
		Me.Frame_method.Text = "method"
		'
		'optionPower
		'
		Me.optionPower.BackColor = System.Drawing.SystemColors.Control
		Me.optionPower.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionPower.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionPower.Location = New System.Drawing.Point(16, 16)
		Me.optionPower.Name = "optionPower"
		Me.optionPower.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionPower.Size = New System.Drawing.Size(89, 17)
		Me.optionPower.TabIndex = 17
		Me.optionPower.Text = "method 1"
		Me.optionPower.UseVisualStyleBackColor = False
		'
		'Optionparabola
		'
		Me.Optionparabola.BackColor = System.Drawing.SystemColors.Control
		Me.Optionparabola.Cursor = System.Windows.Forms.Cursors.Default
		Me.Optionparabola.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Optionparabola.Location = New System.Drawing.Point(16, 32)
		Me.Optionparabola.Name = "Optionparabola"
		Me.Optionparabola.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Optionparabola.Size = New System.Drawing.Size(89, 17)
		Me.Optionparabola.TabIndex = 18
		Me.Optionparabola.Text = "method 2"
		Me.Optionparabola.UseVisualStyleBackColor = False
		'
		'FrameSplines
		'
		Me.FrameSplines.BackColor = System.Drawing.SystemColors.Control
		Me.FrameSplines.Controls.Add(Me.txtBase)
		Me.FrameSplines.Controls.Add(Me.CheckLogscale_reverse)
		Me.FrameSplines.Controls.Add(Me.CheckCurvature)
		Me.FrameSplines.Controls.Add(Me.txtSplines_Nb_FittingCurve)
		Me.FrameSplines.Controls.Add(Me.OptionSplines_FittingCurve)
		Me.FrameSplines.Controls.Add(Me.OptionSplines_DataPoints)
		Me.FrameSplines.Controls.Add(Me.txtNb_Knots)
		Me.FrameSplines.Controls.Add(Me.CheckLogScale)
		Me.FrameSplines.Controls.Add(Me._lbl__HB_Forbes_5)
		Me.FrameSplines.Controls.Add(Me._lbl__HB_Forbes_6)
		Me.FrameSplines.Controls.Add(Me._lbl__HB_Forbes_4)
		Me.FrameSplines.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameSplines.Location = New System.Drawing.Point(8, 384)
		Me.FrameSplines.Name = "FrameSplines"
		Me.FrameSplines.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameSplines.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameSplines.Size = New System.Drawing.Size(153, 201)
		Me.FrameSplines.TabIndex = 27
		Me.FrameSplines.TabStop = False
		Me.FrameSplines.Text = "splines"
		'
		'txtBase
		'
		Me.txtBase.AcceptsReturn = True
		Me.txtBase.BackColor = System.Drawing.SystemColors.Window
		Me.txtBase.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBase.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBase.Location = New System.Drawing.Point(104, 80)
		Me.txtBase.MaxLength = 0
		Me.txtBase.Name = "txtBase"
		Me.txtBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBase.Size = New System.Drawing.Size(33, 20)
		Me.txtBase.TabIndex = 33
		Me.txtBase.Text = "2"
		'
		'CheckLogscale_reverse
		'
		Me.CheckLogscale_reverse.BackColor = System.Drawing.SystemColors.Control
		Me.CheckLogscale_reverse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckLogscale_reverse.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckLogscale_reverse.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckLogscale_reverse.Location = New System.Drawing.Point(8, 62)
		Me.CheckLogscale_reverse.Name = "CheckLogscale_reverse"
		Me.CheckLogscale_reverse.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckLogscale_reverse.Size = New System.Drawing.Size(121, 22)
		Me.CheckLogscale_reverse.TabIndex = 31
		Me.CheckLogscale_reverse.Text = "reverse"
		Me.CheckLogscale_reverse.UseVisualStyleBackColor = False
		'
		'CheckCurvature
		'
		Me.CheckCurvature.BackColor = System.Drawing.SystemColors.Control
		Me.CheckCurvature.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckCurvature.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckCurvature.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckCurvature.Location = New System.Drawing.Point(8, 100)
		Me.CheckCurvature.Name = "CheckCurvature"
		Me.CheckCurvature.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckCurvature.Size = New System.Drawing.Size(121, 18)
		Me.CheckCurvature.TabIndex = 34
		Me.CheckCurvature.Text = "curvature"
		Me.CheckCurvature.UseVisualStyleBackColor = False
		'
		'txtSplines_Nb_FittingCurve
		'
		Me.txtSplines_Nb_FittingCurve.AcceptsReturn = True
		Me.txtSplines_Nb_FittingCurve.BackColor = System.Drawing.SystemColors.Window
		Me.txtSplines_Nb_FittingCurve.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSplines_Nb_FittingCurve.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSplines_Nb_FittingCurve.Location = New System.Drawing.Point(104, 168)
		Me.txtSplines_Nb_FittingCurve.MaxLength = 0
		Me.txtSplines_Nb_FittingCurve.Name = "txtSplines_Nb_FittingCurve"
		Me.txtSplines_Nb_FittingCurve.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSplines_Nb_FittingCurve.Size = New System.Drawing.Size(33, 20)
		Me.txtSplines_Nb_FittingCurve.TabIndex = 38
		Me.txtSplines_Nb_FittingCurve.Text = "100"
		'
		'OptionSplines_FittingCurve
		'
		Me.OptionSplines_FittingCurve.BackColor = System.Drawing.SystemColors.Control
		Me.OptionSplines_FittingCurve.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionSplines_FittingCurve.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionSplines_FittingCurve.Location = New System.Drawing.Point(16, 136)
		Me.OptionSplines_FittingCurve.Name = "OptionSplines_FittingCurve"
		Me.OptionSplines_FittingCurve.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionSplines_FittingCurve.Size = New System.Drawing.Size(113, 17)
		Me.OptionSplines_FittingCurve.TabIndex = 36
		Me.OptionSplines_FittingCurve.TabStop = True
		Me.OptionSplines_FittingCurve.Text = "fit on fitted curve"
		Me.OptionSplines_FittingCurve.UseVisualStyleBackColor = False
		'
		'OptionSplines_DataPoints
		'
		Me.OptionSplines_DataPoints.BackColor = System.Drawing.SystemColors.Control
		Me.OptionSplines_DataPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionSplines_DataPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionSplines_DataPoints.Location = New System.Drawing.Point(16, 120)
		Me.OptionSplines_DataPoints.Name = "OptionSplines_DataPoints"
		Me.OptionSplines_DataPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionSplines_DataPoints.Size = New System.Drawing.Size(113, 17)
		Me.OptionSplines_DataPoints.TabIndex = 35
		Me.OptionSplines_DataPoints.TabStop = True
		Me.OptionSplines_DataPoints.Text = "fit on datapoints"
		Me.OptionSplines_DataPoints.UseVisualStyleBackColor = False
		'
		'txtNb_Knots
		'
		Me.txtNb_Knots.AcceptsReturn = True
		Me.txtNb_Knots.BackColor = System.Drawing.SystemColors.Window
		Me.txtNb_Knots.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNb_Knots.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNb_Knots.Location = New System.Drawing.Point(104, 24)
		Me.txtNb_Knots.MaxLength = 0
		Me.txtNb_Knots.Name = "txtNb_Knots"
		Me.txtNb_Knots.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNb_Knots.Size = New System.Drawing.Size(33, 20)
		Me.txtNb_Knots.TabIndex = 29
		Me.txtNb_Knots.Text = "5"
		'
		'CheckLogScale
		'
		Me.CheckLogScale.BackColor = System.Drawing.SystemColors.Control
		Me.CheckLogScale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckLogScale.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckLogScale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckLogScale.Location = New System.Drawing.Point(8, 43)
		Me.CheckLogScale.Name = "CheckLogScale"
		Me.CheckLogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckLogScale.Size = New System.Drawing.Size(121, 26)
		Me.CheckLogScale.TabIndex = 30
		Me.CheckLogScale.Text = "log scale"
		Me.CheckLogScale.UseVisualStyleBackColor = False
		'
		'_lbl__HB_Forbes_5
		'
		Me._lbl__HB_Forbes_5.BackColor = System.Drawing.SystemColors.Control
		Me._lbl__HB_Forbes_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl__HB_Forbes_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl__HB_Forbes_5.Location = New System.Drawing.Point(66, 86)
		Me._lbl__HB_Forbes_5.Name = "_lbl__HB_Forbes_5"
		Me._lbl__HB_Forbes_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl__HB_Forbes_5.Size = New System.Drawing.Size(31, 12)
		Me._lbl__HB_Forbes_5.TabIndex = 32
		Me._lbl__HB_Forbes_5.Text = "base"
		'
		'_lbl__HB_Forbes_6
		'
		Me._lbl__HB_Forbes_6.BackColor = System.Drawing.SystemColors.Control
		Me._lbl__HB_Forbes_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl__HB_Forbes_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl__HB_Forbes_6.Location = New System.Drawing.Point(8, 160)
		Me._lbl__HB_Forbes_6.Name = "_lbl__HB_Forbes_6"
		Me._lbl__HB_Forbes_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl__HB_Forbes_6.Size = New System.Drawing.Size(89, 33)
		Me._lbl__HB_Forbes_6.TabIndex = 37
		Me._lbl__HB_Forbes_6.Text = "Nb of points for curves fitting"
		'
		'_lbl__HB_Forbes_4
		'
		Me._lbl__HB_Forbes_4.BackColor = System.Drawing.SystemColors.Control
		Me._lbl__HB_Forbes_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl__HB_Forbes_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl__HB_Forbes_4.Location = New System.Drawing.Point(16, 24)
		Me._lbl__HB_Forbes_4.Name = "_lbl__HB_Forbes_4"
		Me._lbl__HB_Forbes_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl__HB_Forbes_4.Size = New System.Drawing.Size(65, 17)
		Me._lbl__HB_Forbes_4.TabIndex = 28
		Me._lbl__HB_Forbes_4.Text = "Nb of knots"
		'
		'cmdvalidate
		'
		Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdvalidate.Location = New System.Drawing.Point(16, 416)
		Me.cmdvalidate.Name = "cmdvalidate"
		Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdvalidate.Size = New System.Drawing.Size(89, 25)
		Me.cmdvalidate.TabIndex = 39
		Me.cmdvalidate.TabStop = False
		Me.cmdvalidate.Text = "validate"
		Me.cmdvalidate.UseVisualStyleBackColor = False
		'
		'Frame_HB_Forbes
		'
		Me.Frame_HB_Forbes.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_HB_Forbes.Controls.Add(Me.cboUnit_EndPoints_Pc)
		Me.Frame_HB_Forbes.Controls.Add(Me.cboUnit_EndPoints_Sat)
		Me.Frame_HB_Forbes.Controls.Add(Me.checkLastPoint_Pc_Auto)
		Me.Frame_HB_Forbes.Controls.Add(Me.txtLastPoint_Pc)
		Me.Frame_HB_Forbes.Controls.Add(Me.checkLastPoint_Sat_Auto)
		Me.Frame_HB_Forbes.Controls.Add(Me.txtLastPoint_Sat)
		Me.Frame_HB_Forbes.Controls.Add(Me.checkFirstPoint_Pc_Auto)
		Me.Frame_HB_Forbes.Controls.Add(Me.txtFirstPoint_Pc)
		Me.Frame_HB_Forbes.Controls.Add(Me.checkFirstPoint_Sat_Auto)
		Me.Frame_HB_Forbes.Controls.Add(Me.txtFirstPoint_Sat)
		Me.Frame_HB_Forbes.Controls.Add(Me.txtNbPoints_Pc)
		Me.Frame_HB_Forbes.Controls.Add(Me._lbl__HB_Forbes_3)
		Me.Frame_HB_Forbes.Controls.Add(Me._lbl__HB_Forbes_2)
		Me.Frame_HB_Forbes.Controls.Add(Me._lbl__HB_Forbes_1)
		Me.Frame_HB_Forbes.Controls.Add(Me._lbl__HB_Forbes_0)
		Me.Frame_HB_Forbes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_HB_Forbes.Location = New System.Drawing.Point(8, 8)
		Me.Frame_HB_Forbes.Name = "Frame_HB_Forbes"
		Me.Frame_HB_Forbes.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_HB_Forbes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_HB_Forbes.Size = New System.Drawing.Size(153, 225)
		Me.Frame_HB_Forbes.TabIndex = 0
		Me.Frame_HB_Forbes.TabStop = False
		Me.Frame_HB_Forbes.Text = "HB and Forbes"
		'
		'cboUnit_EndPoints_Pc
		'
		Me.cboUnit_EndPoints_Pc.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_EndPoints_Pc.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_EndPoints_Pc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_EndPoints_Pc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_EndPoints_Pc.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_EndPoints_Pc.Location = New System.Drawing.Point(80, 200)
		Me.cboUnit_EndPoints_Pc.Name = "cboUnit_EndPoints_Pc"
		Me.cboUnit_EndPoints_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_EndPoints_Pc.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_EndPoints_Pc.TabIndex = 15
		'
		'cboUnit_EndPoints_Sat
		'
		Me.cboUnit_EndPoints_Sat.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_EndPoints_Sat.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_EndPoints_Sat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_EndPoints_Sat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_EndPoints_Sat.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_EndPoints_Sat.Location = New System.Drawing.Point(8, 200)
		Me.cboUnit_EndPoints_Sat.Name = "cboUnit_EndPoints_Sat"
		Me.cboUnit_EndPoints_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_EndPoints_Sat.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_EndPoints_Sat.TabIndex = 14
		'
		'checkLastPoint_Pc_Auto
		'
		Me.checkLastPoint_Pc_Auto.BackColor = System.Drawing.SystemColors.Control
		Me.checkLastPoint_Pc_Auto.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkLastPoint_Pc_Auto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkLastPoint_Pc_Auto.Location = New System.Drawing.Point(16, 160)
		Me.checkLastPoint_Pc_Auto.Name = "checkLastPoint_Pc_Auto"
		Me.checkLastPoint_Pc_Auto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkLastPoint_Pc_Auto.Size = New System.Drawing.Size(63, 18)
		Me.checkLastPoint_Pc_Auto.TabIndex = 11
		Me.checkLastPoint_Pc_Auto.Text = "auto Pc"
		Me.checkLastPoint_Pc_Auto.UseVisualStyleBackColor = False
		'
		'txtLastPoint_Pc
		'
		Me.txtLastPoint_Pc.AcceptsReturn = True
		Me.txtLastPoint_Pc.BackColor = System.Drawing.SystemColors.Window
		Me.txtLastPoint_Pc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLastPoint_Pc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLastPoint_Pc.Location = New System.Drawing.Point(80, 160)
		Me.txtLastPoint_Pc.MaxLength = 0
		Me.txtLastPoint_Pc.Name = "txtLastPoint_Pc"
		Me.txtLastPoint_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLastPoint_Pc.Size = New System.Drawing.Size(65, 20)
		Me.txtLastPoint_Pc.TabIndex = 12
		Me.txtLastPoint_Pc.Text = "Text1"
		'
		'checkLastPoint_Sat_Auto
		'
		Me.checkLastPoint_Sat_Auto.BackColor = System.Drawing.SystemColors.Control
		Me.checkLastPoint_Sat_Auto.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkLastPoint_Sat_Auto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkLastPoint_Sat_Auto.Location = New System.Drawing.Point(16, 136)
		Me.checkLastPoint_Sat_Auto.Name = "checkLastPoint_Sat_Auto"
		Me.checkLastPoint_Sat_Auto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkLastPoint_Sat_Auto.Size = New System.Drawing.Size(64, 16)
		Me.checkLastPoint_Sat_Auto.TabIndex = 9
		Me.checkLastPoint_Sat_Auto.Text = "auto sat"
		Me.checkLastPoint_Sat_Auto.UseVisualStyleBackColor = False
		'
		'txtLastPoint_Sat
		'
		Me.txtLastPoint_Sat.AcceptsReturn = True
		Me.txtLastPoint_Sat.BackColor = System.Drawing.SystemColors.Window
		Me.txtLastPoint_Sat.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLastPoint_Sat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLastPoint_Sat.Location = New System.Drawing.Point(80, 136)
		Me.txtLastPoint_Sat.MaxLength = 0
		Me.txtLastPoint_Sat.Name = "txtLastPoint_Sat"
		Me.txtLastPoint_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLastPoint_Sat.Size = New System.Drawing.Size(65, 20)
		Me.txtLastPoint_Sat.TabIndex = 10
		Me.txtLastPoint_Sat.Text = "Text1"
		'
		'checkFirstPoint_Pc_Auto
		'
		Me.checkFirstPoint_Pc_Auto.BackColor = System.Drawing.SystemColors.Control
		Me.checkFirstPoint_Pc_Auto.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkFirstPoint_Pc_Auto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkFirstPoint_Pc_Auto.Location = New System.Drawing.Point(16, 96)
		Me.checkFirstPoint_Pc_Auto.Name = "checkFirstPoint_Pc_Auto"
		Me.checkFirstPoint_Pc_Auto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkFirstPoint_Pc_Auto.Size = New System.Drawing.Size(64, 17)
		Me.checkFirstPoint_Pc_Auto.TabIndex = 6
		Me.checkFirstPoint_Pc_Auto.Text = "auto Pc"
		Me.checkFirstPoint_Pc_Auto.UseVisualStyleBackColor = False
		'
		'txtFirstPoint_Pc
		'
		Me.txtFirstPoint_Pc.AcceptsReturn = True
		Me.txtFirstPoint_Pc.BackColor = System.Drawing.SystemColors.Window
		Me.txtFirstPoint_Pc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFirstPoint_Pc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFirstPoint_Pc.Location = New System.Drawing.Point(80, 96)
		Me.txtFirstPoint_Pc.MaxLength = 0
		Me.txtFirstPoint_Pc.Name = "txtFirstPoint_Pc"
		Me.txtFirstPoint_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFirstPoint_Pc.Size = New System.Drawing.Size(65, 20)
		Me.txtFirstPoint_Pc.TabIndex = 7
		Me.txtFirstPoint_Pc.Text = "Text1"
		'
		'checkFirstPoint_Sat_Auto
		'
		Me.checkFirstPoint_Sat_Auto.BackColor = System.Drawing.SystemColors.Control
		Me.checkFirstPoint_Sat_Auto.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkFirstPoint_Sat_Auto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkFirstPoint_Sat_Auto.Location = New System.Drawing.Point(16, 72)
		Me.checkFirstPoint_Sat_Auto.Name = "checkFirstPoint_Sat_Auto"
		Me.checkFirstPoint_Sat_Auto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkFirstPoint_Sat_Auto.Size = New System.Drawing.Size(64, 17)
		Me.checkFirstPoint_Sat_Auto.TabIndex = 4
		Me.checkFirstPoint_Sat_Auto.Text = "auto sat"
		Me.checkFirstPoint_Sat_Auto.UseVisualStyleBackColor = False
		'
		'txtFirstPoint_Sat
		'
		Me.txtFirstPoint_Sat.AcceptsReturn = True
		Me.txtFirstPoint_Sat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtFirstPoint_Sat.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFirstPoint_Sat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFirstPoint_Sat.Location = New System.Drawing.Point(80, 72)
		Me.txtFirstPoint_Sat.MaxLength = 0
		Me.txtFirstPoint_Sat.Name = "txtFirstPoint_Sat"
		Me.txtFirstPoint_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFirstPoint_Sat.Size = New System.Drawing.Size(65, 20)
		Me.txtFirstPoint_Sat.TabIndex = 5
		Me.txtFirstPoint_Sat.Text = "Text1"
		'
		'txtNbPoints_Pc
		'
		Me.txtNbPoints_Pc.AcceptsReturn = True
		Me.txtNbPoints_Pc.BackColor = System.Drawing.SystemColors.Window
		Me.txtNbPoints_Pc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNbPoints_Pc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNbPoints_Pc.Location = New System.Drawing.Point(96, 32)
		Me.txtNbPoints_Pc.MaxLength = 0
		Me.txtNbPoints_Pc.Name = "txtNbPoints_Pc"
		Me.txtNbPoints_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNbPoints_Pc.Size = New System.Drawing.Size(49, 20)
		Me.txtNbPoints_Pc.TabIndex = 2
		Me.txtNbPoints_Pc.Text = "1000"
		'
		'_lbl__HB_Forbes_3
		'
		Me._lbl__HB_Forbes_3.BackColor = System.Drawing.SystemColors.Control
		Me._lbl__HB_Forbes_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl__HB_Forbes_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl__HB_Forbes_3.Location = New System.Drawing.Point(8, 184)
		Me._lbl__HB_Forbes_3.Name = "_lbl__HB_Forbes_3"
		Me._lbl__HB_Forbes_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl__HB_Forbes_3.Size = New System.Drawing.Size(129, 17)
		Me._lbl__HB_Forbes_3.TabIndex = 13
		Me._lbl__HB_Forbes_3.Text = "       sat                  Pc"
		'
		'_lbl__HB_Forbes_2
		'
		Me._lbl__HB_Forbes_2.BackColor = System.Drawing.SystemColors.Control
		Me._lbl__HB_Forbes_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl__HB_Forbes_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl__HB_Forbes_2.Location = New System.Drawing.Point(8, 120)
		Me._lbl__HB_Forbes_2.Name = "_lbl__HB_Forbes_2"
		Me._lbl__HB_Forbes_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl__HB_Forbes_2.Size = New System.Drawing.Size(105, 17)
		Me._lbl__HB_Forbes_2.TabIndex = 8
		Me._lbl__HB_Forbes_2.Text = "last point"
		'
		'_lbl__HB_Forbes_1
		'
		Me._lbl__HB_Forbes_1.BackColor = System.Drawing.SystemColors.Control
		Me._lbl__HB_Forbes_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl__HB_Forbes_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl__HB_Forbes_1.Location = New System.Drawing.Point(8, 56)
		Me._lbl__HB_Forbes_1.Name = "_lbl__HB_Forbes_1"
		Me._lbl__HB_Forbes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl__HB_Forbes_1.Size = New System.Drawing.Size(105, 17)
		Me._lbl__HB_Forbes_1.TabIndex = 3
		Me._lbl__HB_Forbes_1.Text = "first point"
		'
		'_lbl__HB_Forbes_0
		'
		Me._lbl__HB_Forbes_0.BackColor = System.Drawing.SystemColors.Control
		Me._lbl__HB_Forbes_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl__HB_Forbes_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lbl__HB_Forbes_0.Location = New System.Drawing.Point(8, 24)
		Me._lbl__HB_Forbes_0.Name = "_lbl__HB_Forbes_0"
		Me._lbl__HB_Forbes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl__HB_Forbes_0.Size = New System.Drawing.Size(89, 33)
		Me._lbl__HB_Forbes_0.TabIndex = 1
		Me._lbl__HB_Forbes_0.Text = "Nb of points for calculation (1000)"
		'
		'frmCentri_Pc_Advanced
		'
		Me.AcceptButton = Me.cmdvalidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(167, 591)
		Me.Controls.Add(Me.Frame_radial)
		Me.Controls.Add(Me.FrameForbes)
		Me.Controls.Add(Me.Frame_method)
		Me.Controls.Add(Me.FrameSplines)
		Me.Controls.Add(Me.cmdvalidate)
		Me.Controls.Add(Me.Frame_HB_Forbes)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCentri_Pc_Advanced"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "36"
		Me.Text = "PcCentri parameters"
		Me.Frame_radial.ResumeLayout(False)
		Me.Frame_radial.PerformLayout()
		Me.FrameForbes.ResumeLayout(False)
		Me.Frame_method.ResumeLayout(False)
		Me.FrameSplines.ResumeLayout(False)
		Me.FrameSplines.PerformLayout()
		Me.Frame_HB_Forbes.ResumeLayout(False)
		Me.Frame_HB_Forbes.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
End Class
