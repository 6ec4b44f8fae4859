<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Numerical_Expert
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
	Public WithEvents txt_GridBase As System.Windows.Forms.TextBox
	Public WithEvents CheckNon_Uniform_Grid As System.Windows.Forms.CheckBox
	Public WithEvents txtTheta As System.Windows.Forms.TextBox
	Public WithEvents txtDt_Init As System.Windows.Forms.TextBox
	Public WithEvents txtDt_Min As System.Windows.Forms.TextBox
	Public WithEvents txtDt_Max As System.Windows.Forms.TextBox
	Public WithEvents txtNb_iterations As System.Windows.Forms.TextBox
	Public WithEvents txtdelta_sat As System.Windows.Forms.TextBox
	Public WithEvents txtEps_Zero_Q As System.Windows.Forms.TextBox
	Public WithEvents checkcutoff_Sat As System.Windows.Forms.CheckBox
	Public WithEvents txtNb_maille As System.Windows.Forms.TextBox
	Public WithEvents cboSolverType As System.Windows.Forms.ComboBox
	Public WithEvents FrameSolver As System.Windows.Forms.GroupBox
	Public WithEvents Label_GridBase As System.Windows.Forms.Label
	Public WithEvents lblDuration As System.Windows.Forms.Label
	Public WithEvents _lblParameters_0 As System.Windows.Forms.Label
	Public WithEvents lblTheta As System.Windows.Forms.Label
	Public WithEvents _lblParameters_1 As System.Windows.Forms.Label
	Public WithEvents _lblParameters_2 As System.Windows.Forms.Label
	Public WithEvents _lblParameters_3 As System.Windows.Forms.Label
	Public WithEvents _lblParameters_6 As System.Windows.Forms.Label
	Public WithEvents _lblParameters_4 As System.Windows.Forms.Label
	Public WithEvents _lblParameters_5 As System.Windows.Forms.Label
	Public WithEvents _lblParameters_7 As System.Windows.Forms.Label
	Public WithEvents FrameParameters As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents check_StepDt As System.Windows.Forms.CheckBox
	Public WithEvents check_debug As System.Windows.Forms.CheckBox
	Public WithEvents FrameStep_dt As System.Windows.Forms.GroupBox
	Public WithEvents optionDefault As System.Windows.Forms.RadioButton
	Public WithEvents optionCustomized As System.Windows.Forms.RadioButton
	Public WithEvents FrameOptions As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameParameters = New System.Windows.Forms.GroupBox()
        Me.txt_GridBase = New System.Windows.Forms.TextBox()
        Me.CheckNon_Uniform_Grid = New System.Windows.Forms.CheckBox()
        Me.txtTheta = New System.Windows.Forms.TextBox()
        Me.txtDt_Init = New System.Windows.Forms.TextBox()
        Me.txtDt_Min = New System.Windows.Forms.TextBox()
        Me.txtDt_Max = New System.Windows.Forms.TextBox()
        Me.txtNb_iterations = New System.Windows.Forms.TextBox()
        Me.txtdelta_sat = New System.Windows.Forms.TextBox()
        Me.txtEps_Zero_Q = New System.Windows.Forms.TextBox()
        Me.checkcutoff_Sat = New System.Windows.Forms.CheckBox()
        Me.txtNb_maille = New System.Windows.Forms.TextBox()
        Me.FrameSolver = New System.Windows.Forms.GroupBox()
        Me.cboSolverType = New System.Windows.Forms.ComboBox()
        Me.Label_GridBase = New System.Windows.Forms.Label()
        Me.lblDuration = New System.Windows.Forms.Label()
        Me._lblParameters_0 = New System.Windows.Forms.Label()
        Me.lblTheta = New System.Windows.Forms.Label()
        Me._lblParameters_1 = New System.Windows.Forms.Label()
        Me._lblParameters_2 = New System.Windows.Forms.Label()
        Me._lblParameters_3 = New System.Windows.Forms.Label()
        Me._lblParameters_6 = New System.Windows.Forms.Label()
        Me._lblParameters_4 = New System.Windows.Forms.Label()
        Me._lblParameters_5 = New System.Windows.Forms.Label()
        Me._lblParameters_7 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.FrameStep_dt = New System.Windows.Forms.GroupBox()
        Me.check_StepDt = New System.Windows.Forms.CheckBox()
        Me.check_debug = New System.Windows.Forms.CheckBox()
        Me.FrameOptions = New System.Windows.Forms.GroupBox()
        Me.optionDefault = New System.Windows.Forms.RadioButton()
        Me.optionCustomized = New System.Windows.Forms.RadioButton()
        Me.FrameParameters.SuspendLayout()
        Me.FrameSolver.SuspendLayout()
        Me.FrameStep_dt.SuspendLayout()
        Me.FrameOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameParameters
        '
        Me.FrameParameters.BackColor = System.Drawing.SystemColors.Control
        Me.FrameParameters.Controls.Add(Me.txt_GridBase)
        Me.FrameParameters.Controls.Add(Me.CheckNon_Uniform_Grid)
        Me.FrameParameters.Controls.Add(Me.txtTheta)
        Me.FrameParameters.Controls.Add(Me.txtDt_Init)
        Me.FrameParameters.Controls.Add(Me.txtDt_Min)
        Me.FrameParameters.Controls.Add(Me.txtDt_Max)
        Me.FrameParameters.Controls.Add(Me.txtNb_iterations)
        Me.FrameParameters.Controls.Add(Me.txtdelta_sat)
        Me.FrameParameters.Controls.Add(Me.txtEps_Zero_Q)
        Me.FrameParameters.Controls.Add(Me.checkcutoff_Sat)
        Me.FrameParameters.Controls.Add(Me.txtNb_maille)
        Me.FrameParameters.Controls.Add(Me.FrameSolver)
        Me.FrameParameters.Controls.Add(Me.Label_GridBase)
        Me.FrameParameters.Controls.Add(Me.lblDuration)
        Me.FrameParameters.Controls.Add(Me._lblParameters_0)
        Me.FrameParameters.Controls.Add(Me.lblTheta)
        Me.FrameParameters.Controls.Add(Me._lblParameters_1)
        Me.FrameParameters.Controls.Add(Me._lblParameters_2)
        Me.FrameParameters.Controls.Add(Me._lblParameters_3)
        Me.FrameParameters.Controls.Add(Me._lblParameters_6)
        Me.FrameParameters.Controls.Add(Me._lblParameters_4)
        Me.FrameParameters.Controls.Add(Me._lblParameters_5)
        Me.FrameParameters.Controls.Add(Me._lblParameters_7)
        Me.FrameParameters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameParameters.Location = New System.Drawing.Point(1, 96)
        Me.FrameParameters.Name = "FrameParameters"
        Me.FrameParameters.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameParameters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameParameters.Size = New System.Drawing.Size(195, 385)
        Me.FrameParameters.TabIndex = 6
        Me.FrameParameters.TabStop = False
        '
        'txt_GridBase
        '
        Me.txt_GridBase.AcceptsReturn = True
        Me.txt_GridBase.BackColor = System.Drawing.SystemColors.Window
        Me.txt_GridBase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_GridBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_GridBase.Location = New System.Drawing.Point(144, 296)
        Me.txt_GridBase.MaxLength = 0
        Me.txt_GridBase.Name = "txt_GridBase"
        Me.txt_GridBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_GridBase.Size = New System.Drawing.Size(45, 20)
        Me.txt_GridBase.TabIndex = 28
        Me.txt_GridBase.Text = "Text1"
        '
        'CheckNon_Uniform_Grid
        '
        Me.CheckNon_Uniform_Grid.BackColor = System.Drawing.SystemColors.Control
        Me.CheckNon_Uniform_Grid.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckNon_Uniform_Grid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckNon_Uniform_Grid.Location = New System.Drawing.Point(4, 296)
        Me.CheckNon_Uniform_Grid.Name = "CheckNon_Uniform_Grid"
        Me.CheckNon_Uniform_Grid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckNon_Uniform_Grid.Size = New System.Drawing.Size(105, 20)
        Me.CheckNon_Uniform_Grid.TabIndex = 26
        Me.CheckNon_Uniform_Grid.Text = "Non uniform grid"
        Me.CheckNon_Uniform_Grid.UseVisualStyleBackColor = False
        '
        'txtTheta
        '
        Me.txtTheta.AcceptsReturn = True
        Me.txtTheta.BackColor = System.Drawing.SystemColors.Window
        Me.txtTheta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTheta.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTheta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTheta.Location = New System.Drawing.Point(124, 165)
        Me.txtTheta.MaxLength = 0
        Me.txtTheta.Name = "txtTheta"
        Me.txtTheta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTheta.Size = New System.Drawing.Size(65, 22)
        Me.txtTheta.TabIndex = 19
        '
        'txtDt_Init
        '
        Me.txtDt_Init.AcceptsReturn = True
        Me.txtDt_Init.BackColor = System.Drawing.SystemColors.Window
        Me.txtDt_Init.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDt_Init.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_Init.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDt_Init.Location = New System.Drawing.Point(124, 55)
        Me.txtDt_Init.MaxLength = 0
        Me.txtDt_Init.Name = "txtDt_Init"
        Me.txtDt_Init.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDt_Init.Size = New System.Drawing.Size(65, 22)
        Me.txtDt_Init.TabIndex = 11
        '
        'txtDt_Min
        '
        Me.txtDt_Min.AcceptsReturn = True
        Me.txtDt_Min.BackColor = System.Drawing.SystemColors.Window
        Me.txtDt_Min.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDt_Min.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_Min.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDt_Min.Location = New System.Drawing.Point(124, 79)
        Me.txtDt_Min.MaxLength = 0
        Me.txtDt_Min.Name = "txtDt_Min"
        Me.txtDt_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDt_Min.Size = New System.Drawing.Size(65, 22)
        Me.txtDt_Min.TabIndex = 13
        '
        'txtDt_Max
        '
        Me.txtDt_Max.AcceptsReturn = True
        Me.txtDt_Max.BackColor = System.Drawing.SystemColors.Window
        Me.txtDt_Max.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDt_Max.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDt_Max.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDt_Max.Location = New System.Drawing.Point(124, 102)
        Me.txtDt_Max.MaxLength = 0
        Me.txtDt_Max.Name = "txtDt_Max"
        Me.txtDt_Max.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDt_Max.Size = New System.Drawing.Size(65, 22)
        Me.txtDt_Max.TabIndex = 15
        '
        'txtNb_iterations
        '
        Me.txtNb_iterations.AcceptsReturn = True
        Me.txtNb_iterations.BackColor = System.Drawing.SystemColors.Window
        Me.txtNb_iterations.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNb_iterations.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNb_iterations.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNb_iterations.Location = New System.Drawing.Point(124, 230)
        Me.txtNb_iterations.MaxLength = 0
        Me.txtNb_iterations.Name = "txtNb_iterations"
        Me.txtNb_iterations.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNb_iterations.Size = New System.Drawing.Size(65, 22)
        Me.txtNb_iterations.TabIndex = 23
        '
        'txtdelta_sat
        '
        Me.txtdelta_sat.AcceptsReturn = True
        Me.txtdelta_sat.BackColor = System.Drawing.SystemColors.Window
        Me.txtdelta_sat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdelta_sat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdelta_sat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdelta_sat.Location = New System.Drawing.Point(124, 132)
        Me.txtdelta_sat.MaxLength = 0
        Me.txtdelta_sat.Name = "txtdelta_sat"
        Me.txtdelta_sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdelta_sat.Size = New System.Drawing.Size(65, 22)
        Me.txtdelta_sat.TabIndex = 17
        '
        'txtEps_Zero_Q
        '
        Me.txtEps_Zero_Q.AcceptsReturn = True
        Me.txtEps_Zero_Q.BackColor = System.Drawing.SystemColors.Window
        Me.txtEps_Zero_Q.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEps_Zero_Q.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEps_Zero_Q.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEps_Zero_Q.Location = New System.Drawing.Point(124, 196)
        Me.txtEps_Zero_Q.MaxLength = 0
        Me.txtEps_Zero_Q.Name = "txtEps_Zero_Q"
        Me.txtEps_Zero_Q.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEps_Zero_Q.Size = New System.Drawing.Size(65, 22)
        Me.txtEps_Zero_Q.TabIndex = 21
        '
        'checkcutoff_Sat
        '
        Me.checkcutoff_Sat.BackColor = System.Drawing.SystemColors.Control
        Me.checkcutoff_Sat.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkcutoff_Sat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkcutoff_Sat.Location = New System.Drawing.Point(38, 14)
        Me.checkcutoff_Sat.Name = "checkcutoff_Sat"
        Me.checkcutoff_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkcutoff_Sat.Size = New System.Drawing.Size(127, 19)
        Me.checkcutoff_Sat.TabIndex = 7
        Me.checkcutoff_Sat.Text = "0 < saturation < 1"
        Me.checkcutoff_Sat.UseVisualStyleBackColor = False
        '
        'txtNb_maille
        '
        Me.txtNb_maille.AcceptsReturn = True
        Me.txtNb_maille.BackColor = System.Drawing.SystemColors.Window
        Me.txtNb_maille.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNb_maille.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNb_maille.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNb_maille.Location = New System.Drawing.Point(124, 266)
        Me.txtNb_maille.MaxLength = 0
        Me.txtNb_maille.Name = "txtNb_maille"
        Me.txtNb_maille.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNb_maille.Size = New System.Drawing.Size(65, 22)
        Me.txtNb_maille.TabIndex = 25
        '
        'FrameSolver
        '
        Me.FrameSolver.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSolver.Controls.Add(Me.cboSolverType)
        Me.FrameSolver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSolver.Location = New System.Drawing.Point(12, 328)
        Me.FrameSolver.Name = "FrameSolver"
        Me.FrameSolver.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSolver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSolver.Size = New System.Drawing.Size(169, 45)
        Me.FrameSolver.TabIndex = 29
        Me.FrameSolver.TabStop = False
        Me.FrameSolver.Text = "Solver"
        '
        'cboSolverType
        '
        Me.cboSolverType.BackColor = System.Drawing.SystemColors.Window
        Me.cboSolverType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSolverType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSolverType.Location = New System.Drawing.Point(16, 16)
        Me.cboSolverType.Name = "cboSolverType"
        Me.cboSolverType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSolverType.Size = New System.Drawing.Size(137, 21)
        Me.cboSolverType.TabIndex = 30
        Me.cboSolverType.Text = "Combo1"
        '
        'Label_GridBase
        '
        Me.Label_GridBase.BackColor = System.Drawing.SystemColors.Control
        Me.Label_GridBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_GridBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_GridBase.Location = New System.Drawing.Point(113, 299)
        Me.Label_GridBase.Name = "Label_GridBase"
        Me.Label_GridBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_GridBase.Size = New System.Drawing.Size(34, 20)
        Me.Label_GridBase.TabIndex = 27
        Me.Label_GridBase.Text = "base"
        '
        'lblDuration
        '
        Me.lblDuration.BackColor = System.Drawing.SystemColors.Control
        Me.lblDuration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDuration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDuration.Location = New System.Drawing.Point(128, 40)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDuration.Size = New System.Drawing.Size(59, 17)
        Me.lblDuration.TabIndex = 9
        '
        '_lblParameters_0
        '
        Me._lblParameters_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblParameters_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParameters_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParameters_0.Location = New System.Drawing.Point(4, 36)
        Me._lblParameters_0.Name = "_lblParameters_0"
        Me._lblParameters_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParameters_0.Size = New System.Drawing.Size(105, 17)
        Me._lblParameters_0.TabIndex = 8
        Me._lblParameters_0.Text = "total duration (adim)"
        '
        'lblTheta
        '
        Me.lblTheta.BackColor = System.Drawing.SystemColors.Control
        Me.lblTheta.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTheta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTheta.Location = New System.Drawing.Point(4, 162)
        Me.lblTheta.Name = "lblTheta"
        Me.lblTheta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTheta.Size = New System.Drawing.Size(113, 29)
        Me.lblTheta.TabIndex = 18
        Me.lblTheta.Text = "time integration (theta) IMPES only"
        '
        '_lblParameters_1
        '
        Me._lblParameters_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblParameters_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParameters_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParameters_1.Location = New System.Drawing.Point(4, 61)
        Me._lblParameters_1.Name = "_lblParameters_1"
        Me._lblParameters_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParameters_1.Size = New System.Drawing.Size(113, 17)
        Me._lblParameters_1.TabIndex = 10
        Me._lblParameters_1.Text = "delta T initial (adim)"
        '
        '_lblParameters_2
        '
        Me._lblParameters_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblParameters_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParameters_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParameters_2.Location = New System.Drawing.Point(4, 83)
        Me._lblParameters_2.Name = "_lblParameters_2"
        Me._lblParameters_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParameters_2.Size = New System.Drawing.Size(113, 17)
        Me._lblParameters_2.TabIndex = 12
        Me._lblParameters_2.Text = "delta T minimum (adim)"
        '
        '_lblParameters_3
        '
        Me._lblParameters_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblParameters_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParameters_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParameters_3.Location = New System.Drawing.Point(4, 103)
        Me._lblParameters_3.Name = "_lblParameters_3"
        Me._lblParameters_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParameters_3.Size = New System.Drawing.Size(113, 17)
        Me._lblParameters_3.TabIndex = 14
        Me._lblParameters_3.Text = "delta T maximum (adim)"
        '
        '_lblParameters_6
        '
        Me._lblParameters_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblParameters_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParameters_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParameters_6.Location = New System.Drawing.Point(4, 233)
        Me._lblParameters_6.Name = "_lblParameters_6"
        Me._lblParameters_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParameters_6.Size = New System.Drawing.Size(105, 21)
        Me._lblParameters_6.TabIndex = 22
        Me._lblParameters_6.Text = "nb iterations Output"
        '
        '_lblParameters_4
        '
        Me._lblParameters_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblParameters_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParameters_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParameters_4.Location = New System.Drawing.Point(6, 133)
        Me._lblParameters_4.Name = "_lblParameters_4"
        Me._lblParameters_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParameters_4.Size = New System.Drawing.Size(89, 17)
        Me._lblParameters_4.TabIndex = 16
        Me._lblParameters_4.Text = "delta saturation"
        '
        '_lblParameters_5
        '
        Me._lblParameters_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblParameters_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParameters_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParameters_5.Location = New System.Drawing.Point(4, 193)
        Me._lblParameters_5.Name = "_lblParameters_5"
        Me._lblParameters_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParameters_5.Size = New System.Drawing.Size(117, 29)
        Me._lblParameters_5.TabIndex = 20
        Me._lblParameters_5.Text = "minimum flow rate IMPES Semi-implicit only"
        '
        '_lblParameters_7
        '
        Me._lblParameters_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblParameters_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParameters_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblParameters_7.Location = New System.Drawing.Point(4, 269)
        Me._lblParameters_7.Name = "_lblParameters_7"
        Me._lblParameters_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParameters_7.Size = New System.Drawing.Size(65, 19)
        Me._lblParameters_7.TabIndex = 24
        Me._lblParameters_7.Text = "nb of grids"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(24, 296)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(121, 33)
        Me.cmdValidate.TabIndex = 31
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "save as customized"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'FrameStep_dt
        '
        Me.FrameStep_dt.BackColor = System.Drawing.SystemColors.Control
        Me.FrameStep_dt.Controls.Add(Me.check_StepDt)
        Me.FrameStep_dt.Controls.Add(Me.check_debug)
        Me.FrameStep_dt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameStep_dt.Location = New System.Drawing.Point(10, 56)
        Me.FrameStep_dt.Name = "FrameStep_dt"
        Me.FrameStep_dt.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameStep_dt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameStep_dt.Size = New System.Drawing.Size(177, 41)
        Me.FrameStep_dt.TabIndex = 3
        Me.FrameStep_dt.TabStop = False
        '
        'check_StepDt
        '
        Me.check_StepDt.BackColor = System.Drawing.SystemColors.Control
        Me.check_StepDt.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_StepDt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_StepDt.Location = New System.Drawing.Point(96, 16)
        Me.check_StepDt.Name = "check_StepDt"
        Me.check_StepDt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_StepDt.Size = New System.Drawing.Size(65, 17)
        Me.check_StepDt.TabIndex = 5
        Me.check_StepDt.Text = "step dt"
        Me.check_StepDt.UseVisualStyleBackColor = False
        '
        'check_debug
        '
        Me.check_debug.BackColor = System.Drawing.SystemColors.Control
        Me.check_debug.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_debug.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_debug.Location = New System.Drawing.Point(16, 16)
        Me.check_debug.Name = "check_debug"
        Me.check_debug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_debug.Size = New System.Drawing.Size(65, 17)
        Me.check_debug.TabIndex = 4
        Me.check_debug.Text = "debug"
        Me.check_debug.UseVisualStyleBackColor = False
        '
        'FrameOptions
        '
        Me.FrameOptions.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptions.Controls.Add(Me.optionDefault)
        Me.FrameOptions.Controls.Add(Me.optionCustomized)
        Me.FrameOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOptions.Location = New System.Drawing.Point(30, 0)
        Me.FrameOptions.Name = "FrameOptions"
        Me.FrameOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOptions.Size = New System.Drawing.Size(137, 57)
        Me.FrameOptions.TabIndex = 0
        Me.FrameOptions.TabStop = False
        '
        'optionDefault
        '
        Me.optionDefault.BackColor = System.Drawing.SystemColors.Control
        Me.optionDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionDefault.Location = New System.Drawing.Point(8, 16)
        Me.optionDefault.Name = "optionDefault"
        Me.optionDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionDefault.Size = New System.Drawing.Size(113, 17)
        Me.optionDefault.TabIndex = 1
        Me.optionDefault.TabStop = True
        Me.optionDefault.Text = "default values"
        Me.optionDefault.UseVisualStyleBackColor = False
        '
        'optionCustomized
        '
        Me.optionCustomized.BackColor = System.Drawing.SystemColors.Control
        Me.optionCustomized.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCustomized.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCustomized.Location = New System.Drawing.Point(8, 32)
        Me.optionCustomized.Name = "optionCustomized"
        Me.optionCustomized.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCustomized.Size = New System.Drawing.Size(126, 18)
        Me.optionCustomized.TabIndex = 2
        Me.optionCustomized.TabStop = True
        Me.optionCustomized.Text = "customized  values"
        Me.optionCustomized.UseVisualStyleBackColor = False
        '
        'frmTPF_Numerical_Expert
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(198, 485)
        Me.Controls.Add(Me.FrameParameters)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.FrameStep_dt)
        Me.Controls.Add(Me.FrameOptions)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Numerical_Expert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "9"
        Me.Text = "Numerical Parameters Expert"
        Me.FrameParameters.ResumeLayout(False)
        Me.FrameParameters.PerformLayout()
        Me.FrameSolver.ResumeLayout(False)
        Me.FrameStep_dt.ResumeLayout(False)
        Me.FrameOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
