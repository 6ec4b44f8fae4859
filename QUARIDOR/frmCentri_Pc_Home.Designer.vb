<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCentri_Pc_Home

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
    Public WithEvents txtWarningCenter As System.Windows.Forms.TextBox
	Public WithEvents frmMessageCenter As System.Windows.Forms.GroupBox
    Public WithEvents cmdFit_Sat_Pc As System.Windows.Forms.Button
    Public WithEvents cboFit_sat_Pc As System.Windows.Forms.ComboBox
    Public WithEvents cmdEdit_Sat_Pc As System.Windows.Forms.Button
	Public WithEvents cmdLoad_SatPc As System.Windows.Forms.Button
	Public WithEvents cmdLoad_SatSpeed As System.Windows.Forms.Button
    Public WithEvents Label_Sat_Pc As System.Windows.Forms.Label
	Public WithEvents frameData As System.Windows.Forms.GroupBox
    Public WithEvents _optionCalcul_0 As System.Windows.Forms.RadioButton
    Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents cmdParameters As System.Windows.Forms.Button
	Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents _optionCalcul_3 As System.Windows.Forms.RadioButton
    Public WithEvents cmdCalculPc_Sat As System.Windows.Forms.Button
    Public WithEvents _optionCalcul_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optionCalcul_1 As System.Windows.Forms.RadioButton
    Public WithEvents FrameMethod As System.Windows.Forms.GroupBox
    Public WithEvents checkSat_Pc As System.Windows.Forms.CheckBox
	Public WithEvents checkSat_Speed As System.Windows.Forms.CheckBox
	Public WithEvents checkPc_Sat As System.Windows.Forms.CheckBox
	Public WithEvents checkConvergence As System.Windows.Forms.CheckBox
	Public WithEvents FrameGraphs As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.frmMessageCenter = New System.Windows.Forms.GroupBox
        Me.txtWarningCenter = New System.Windows.Forms.TextBox
        Me.frameData = New System.Windows.Forms.GroupBox
        Me.cmdFit_Sat_Pc = New System.Windows.Forms.Button
        Me.cboFit_sat_Pc = New System.Windows.Forms.ComboBox
        Me.cmdEdit_Sat_Pc = New System.Windows.Forms.Button
        Me.cmdLoad_SatPc = New System.Windows.Forms.Button
        Me.cmdLoad_SatSpeed = New System.Windows.Forms.Button
        Me.Label_Sat_Pc = New System.Windows.Forms.Label
        Me.FrameMethod = New System.Windows.Forms.GroupBox
        Me._optionCalcul_0 = New System.Windows.Forms.RadioButton
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdParameters = New System.Windows.Forms.Button
        Me.cmdAccept = New System.Windows.Forms.Button
        Me._optionCalcul_3 = New System.Windows.Forms.RadioButton
        Me.cmdCalculPc_Sat = New System.Windows.Forms.Button
        Me._optionCalcul_2 = New System.Windows.Forms.RadioButton
        Me._optionCalcul_1 = New System.Windows.Forms.RadioButton
        Me.FrameGraphs = New System.Windows.Forms.GroupBox
        Me.checkSat_Pc = New System.Windows.Forms.CheckBox
        Me.checkSat_Speed = New System.Windows.Forms.CheckBox
        Me.checkPc_Sat = New System.Windows.Forms.CheckBox
        Me.checkConvergence = New System.Windows.Forms.CheckBox
        Me.Frame_Integral = New System.Windows.Forms.GroupBox
        Me.cmdIntCalcul_S_average = New System.Windows.Forms.Button
        Me.cmdIntCalcul_S_local = New System.Windows.Forms.Button
        Me.txtIntCalcul_S_average = New System.Windows.Forms.TextBox
        Me.txtIntCalcul_S_Local = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.frmMessageCenter.SuspendLayout()
        Me.frameData.SuspendLayout()
        Me.FrameMethod.SuspendLayout()
        Me.FrameGraphs.SuspendLayout()
        Me.Frame_Integral.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmMessageCenter
        '
        Me.frmMessageCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frmMessageCenter.Controls.Add(Me.txtWarningCenter)
        Me.frmMessageCenter.ForeColor = System.Drawing.Color.White
        Me.frmMessageCenter.Location = New System.Drawing.Point(8, 464)
        Me.frmMessageCenter.Name = "frmMessageCenter"
        Me.frmMessageCenter.Padding = New System.Windows.Forms.Padding(0)
        Me.frmMessageCenter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmMessageCenter.Size = New System.Drawing.Size(145, 73)
        Me.frmMessageCenter.TabIndex = 21
        Me.frmMessageCenter.TabStop = False
        Me.frmMessageCenter.Text = "warnings"
        '
        'txtWarningCenter
        '
        Me.txtWarningCenter.AcceptsReturn = True
        Me.txtWarningCenter.BackColor = System.Drawing.Color.White
        Me.txtWarningCenter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWarningCenter.ForeColor = System.Drawing.Color.Black
        Me.txtWarningCenter.Location = New System.Drawing.Point(8, 16)
        Me.txtWarningCenter.MaxLength = 0
        Me.txtWarningCenter.Multiline = True
        Me.txtWarningCenter.Name = "txtWarningCenter"
        Me.txtWarningCenter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWarningCenter.Size = New System.Drawing.Size(129, 49)
        Me.txtWarningCenter.TabIndex = 22
        Me.txtWarningCenter.Text = "txtWarningCenter"
        '
        'frameData
        '
        Me.frameData.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameData.Controls.Add(Me.cmdFit_Sat_Pc)
        Me.frameData.Controls.Add(Me.cboFit_sat_Pc)
        Me.frameData.Controls.Add(Me.cmdEdit_Sat_Pc)
        Me.frameData.Controls.Add(Me.cmdLoad_SatPc)
        Me.frameData.Controls.Add(Me.cmdLoad_SatSpeed)
        Me.frameData.Controls.Add(Me.Label_Sat_Pc)
        Me.frameData.ForeColor = System.Drawing.Color.White
        Me.frameData.Location = New System.Drawing.Point(8, 0)
        Me.frameData.Name = "frameData"
        Me.frameData.Padding = New System.Windows.Forms.Padding(0)
        Me.frameData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameData.Size = New System.Drawing.Size(145, 153)
        Me.frameData.TabIndex = 0
        Me.frameData.TabStop = False
        Me.frameData.Text = "data"
        '
        'cmdFit_Sat_Pc
        '
        Me.cmdFit_Sat_Pc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFit_Sat_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFit_Sat_Pc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFit_Sat_Pc.Location = New System.Drawing.Point(80, 128)
        Me.cmdFit_Sat_Pc.Name = "cmdFit_Sat_Pc"
        Me.cmdFit_Sat_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFit_Sat_Pc.Size = New System.Drawing.Size(49, 22)
        Me.cmdFit_Sat_Pc.TabIndex = 6
        Me.cmdFit_Sat_Pc.Text = "fit"
        Me.cmdFit_Sat_Pc.UseVisualStyleBackColor = False
        '
        'cboFit_sat_Pc
        '
        Me.cboFit_sat_Pc.BackColor = System.Drawing.SystemColors.Window
        Me.cboFit_sat_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFit_sat_Pc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFit_sat_Pc.Items.AddRange(New Object() {"linear", "splines", "power", "modified power", "Log(1-X/X)", "bi-exponential", "parabola"})
        Me.cboFit_sat_Pc.Location = New System.Drawing.Point(8, 100)
        Me.cboFit_sat_Pc.Name = "cboFit_sat_Pc"
        Me.cboFit_sat_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFit_sat_Pc.Size = New System.Drawing.Size(129, 21)
        Me.cboFit_sat_Pc.TabIndex = 4
        Me.cboFit_sat_Pc.Text = "linear"
        '
        'cmdEdit_Sat_Pc
        '
        Me.cmdEdit_Sat_Pc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit_Sat_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit_Sat_Pc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit_Sat_Pc.Location = New System.Drawing.Point(24, 128)
        Me.cmdEdit_Sat_Pc.Name = "cmdEdit_Sat_Pc"
        Me.cmdEdit_Sat_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit_Sat_Pc.Size = New System.Drawing.Size(41, 22)
        Me.cmdEdit_Sat_Pc.TabIndex = 5
        Me.cmdEdit_Sat_Pc.Text = "edit"
        Me.cmdEdit_Sat_Pc.UseVisualStyleBackColor = False
        '
        'cmdLoad_SatPc
        '
        Me.cmdLoad_SatPc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoad_SatPc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoad_SatPc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoad_SatPc.Location = New System.Drawing.Point(24, 56)
        Me.cmdLoad_SatPc.Name = "cmdLoad_SatPc"
        Me.cmdLoad_SatPc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoad_SatPc.Size = New System.Drawing.Size(97, 21)
        Me.cmdLoad_SatPc.TabIndex = 2
        Me.cmdLoad_SatPc.Text = "load Sat(Pc)"
        Me.cmdLoad_SatPc.UseVisualStyleBackColor = False
        '
        'cmdLoad_SatSpeed
        '
        Me.cmdLoad_SatSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoad_SatSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoad_SatSpeed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoad_SatSpeed.Location = New System.Drawing.Point(24, 24)
        Me.cmdLoad_SatSpeed.Name = "cmdLoad_SatSpeed"
        Me.cmdLoad_SatSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoad_SatSpeed.Size = New System.Drawing.Size(97, 21)
        Me.cmdLoad_SatSpeed.TabIndex = 1
        Me.cmdLoad_SatSpeed.Text = "load Sat(speed)"
        Me.cmdLoad_SatSpeed.UseVisualStyleBackColor = False
        '
        'Label_Sat_Pc
        '
        Me.Label_Sat_Pc.BackColor = System.Drawing.Color.Transparent
        Me.Label_Sat_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Sat_Pc.ForeColor = System.Drawing.Color.White
        Me.Label_Sat_Pc.Location = New System.Drawing.Point(40, 84)
        Me.Label_Sat_Pc.Name = "Label_Sat_Pc"
        Me.Label_Sat_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Sat_Pc.Size = New System.Drawing.Size(65, 17)
        Me.Label_Sat_Pc.TabIndex = 3
        Me.Label_Sat_Pc.Text = "<sat> (Pc)"
        '
        'FrameMethod
        '
        Me.FrameMethod.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameMethod.Controls.Add(Me._optionCalcul_0)
        Me.FrameMethod.Controls.Add(Me.cmdStop)
        Me.FrameMethod.Controls.Add(Me.cmdParameters)
        Me.FrameMethod.Controls.Add(Me.cmdAccept)
        Me.FrameMethod.Controls.Add(Me._optionCalcul_3)
        Me.FrameMethod.Controls.Add(Me.cmdCalculPc_Sat)
        Me.FrameMethod.Controls.Add(Me._optionCalcul_2)
        Me.FrameMethod.Controls.Add(Me._optionCalcul_1)
        Me.FrameMethod.ForeColor = System.Drawing.Color.White
        Me.FrameMethod.Location = New System.Drawing.Point(8, 160)
        Me.FrameMethod.Name = "FrameMethod"
        Me.FrameMethod.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMethod.Size = New System.Drawing.Size(145, 189)
        Me.FrameMethod.TabIndex = 7
        Me.FrameMethod.TabStop = False
        Me.FrameMethod.Text = "method"
        '
        '_optionCalcul_0
        '
        Me._optionCalcul_0.AutoSize = True
        Me._optionCalcul_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionCalcul_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionCalcul_0.ForeColor = System.Drawing.Color.White
        Me._optionCalcul_0.Location = New System.Drawing.Point(8, 20)
        Me._optionCalcul_0.Name = "_optionCalcul_0"
        Me._optionCalcul_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionCalcul_0.Size = New System.Drawing.Size(115, 17)
        Me._optionCalcul_0.TabIndex = 8
        Me._optionCalcul_0.TabStop = True
        Me._optionCalcul_0.Text = "Pc(<S>) from Pc(S)"
        Me._optionCalcul_0.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(24, 160)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(41, 21)
        Me.cmdStop.TabIndex = 14
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'cmdParameters
        '
        Me.cmdParameters.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdParameters.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParameters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParameters.Location = New System.Drawing.Point(24, 108)
        Me.cmdParameters.Name = "cmdParameters"
        Me.cmdParameters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParameters.Size = New System.Drawing.Size(97, 21)
        Me.cmdParameters.TabIndex = 12
        Me.cmdParameters.Text = "parameters"
        Me.cmdParameters.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(71, 160)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(50, 21)
        Me.cmdAccept.TabIndex = 15
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        '_optionCalcul_3
        '
        Me._optionCalcul_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionCalcul_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionCalcul_3.ForeColor = System.Drawing.Color.White
        Me._optionCalcul_3.Location = New System.Drawing.Point(8, 80)
        Me._optionCalcul_3.Name = "_optionCalcul_3"
        Me._optionCalcul_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionCalcul_3.Size = New System.Drawing.Size(113, 17)
        Me._optionCalcul_3.TabIndex = 11
        Me._optionCalcul_3.TabStop = True
        Me._optionCalcul_3.Text = "Forbes + splines"
        Me._optionCalcul_3.UseVisualStyleBackColor = False
        '
        'cmdCalculPc_Sat
        '
        Me.cmdCalculPc_Sat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCalculPc_Sat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculPc_Sat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculPc_Sat.Location = New System.Drawing.Point(24, 134)
        Me.cmdCalculPc_Sat.Name = "cmdCalculPc_Sat"
        Me.cmdCalculPc_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculPc_Sat.Size = New System.Drawing.Size(97, 21)
        Me.cmdCalculPc_Sat.TabIndex = 13
        Me.cmdCalculPc_Sat.Text = "calculate"
        Me.cmdCalculPc_Sat.UseVisualStyleBackColor = False
        '
        '_optionCalcul_2
        '
        Me._optionCalcul_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionCalcul_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionCalcul_2.ForeColor = System.Drawing.Color.White
        Me._optionCalcul_2.Location = New System.Drawing.Point(8, 60)
        Me._optionCalcul_2.Name = "_optionCalcul_2"
        Me._optionCalcul_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionCalcul_2.Size = New System.Drawing.Size(125, 17)
        Me._optionCalcul_2.TabIndex = 10
        Me._optionCalcul_2.TabStop = True
        Me._optionCalcul_2.Text = "Forbes continuous"
        Me._optionCalcul_2.UseVisualStyleBackColor = False
        '
        '_optionCalcul_1
        '
        Me._optionCalcul_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionCalcul_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionCalcul_1.ForeColor = System.Drawing.Color.White
        Me._optionCalcul_1.Location = New System.Drawing.Point(8, 40)
        Me._optionCalcul_1.Name = "_optionCalcul_1"
        Me._optionCalcul_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionCalcul_1.Size = New System.Drawing.Size(113, 17)
        Me._optionCalcul_1.TabIndex = 9
        Me._optionCalcul_1.TabStop = True
        Me._optionCalcul_1.Text = "Hassler-Brunner"
        Me._optionCalcul_1.UseVisualStyleBackColor = False
        '
        'FrameGraphs
        '
        Me.FrameGraphs.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameGraphs.Controls.Add(Me.checkSat_Pc)
        Me.FrameGraphs.Controls.Add(Me.checkSat_Speed)
        Me.FrameGraphs.Controls.Add(Me.checkPc_Sat)
        Me.FrameGraphs.Controls.Add(Me.checkConvergence)
        Me.FrameGraphs.ForeColor = System.Drawing.Color.White
        Me.FrameGraphs.Location = New System.Drawing.Point(8, 356)
        Me.FrameGraphs.Name = "FrameGraphs"
        Me.FrameGraphs.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameGraphs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGraphs.Size = New System.Drawing.Size(145, 101)
        Me.FrameGraphs.TabIndex = 16
        Me.FrameGraphs.TabStop = False
        Me.FrameGraphs.Text = "graphs"
        '
        'checkSat_Pc
        '
        Me.checkSat_Pc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.checkSat_Pc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkSat_Pc.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkSat_Pc.ForeColor = System.Drawing.Color.White
        Me.checkSat_Pc.Location = New System.Drawing.Point(16, 37)
        Me.checkSat_Pc.Name = "checkSat_Pc"
        Me.checkSat_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkSat_Pc.Size = New System.Drawing.Size(105, 17)
        Me.checkSat_Pc.TabIndex = 18
        Me.checkSat_Pc.Text = "sat (Pc)"
        Me.checkSat_Pc.UseVisualStyleBackColor = False
        '
        'checkSat_Speed
        '
        Me.checkSat_Speed.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.checkSat_Speed.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkSat_Speed.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkSat_Speed.ForeColor = System.Drawing.Color.White
        Me.checkSat_Speed.Location = New System.Drawing.Point(16, 20)
        Me.checkSat_Speed.Name = "checkSat_Speed"
        Me.checkSat_Speed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkSat_Speed.Size = New System.Drawing.Size(105, 17)
        Me.checkSat_Speed.TabIndex = 17
        Me.checkSat_Speed.Text = "sat (speed)"
        Me.checkSat_Speed.UseVisualStyleBackColor = False
        '
        'checkPc_Sat
        '
        Me.checkPc_Sat.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.checkPc_Sat.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkPc_Sat.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPc_Sat.ForeColor = System.Drawing.Color.White
        Me.checkPc_Sat.Location = New System.Drawing.Point(16, 55)
        Me.checkPc_Sat.Name = "checkPc_Sat"
        Me.checkPc_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPc_Sat.Size = New System.Drawing.Size(105, 17)
        Me.checkPc_Sat.TabIndex = 19
        Me.checkPc_Sat.Text = "Pc (sat)"
        Me.checkPc_Sat.UseVisualStyleBackColor = False
        '
        'checkConvergence
        '
        Me.checkConvergence.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.checkConvergence.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkConvergence.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkConvergence.ForeColor = System.Drawing.Color.White
        Me.checkConvergence.Location = New System.Drawing.Point(16, 72)
        Me.checkConvergence.Name = "checkConvergence"
        Me.checkConvergence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkConvergence.Size = New System.Drawing.Size(105, 25)
        Me.checkConvergence.TabIndex = 20
        Me.checkConvergence.Text = "convergence"
        Me.checkConvergence.UseVisualStyleBackColor = False
        '
        'Frame_Integral
        '
        Me.Frame_Integral.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame_Integral.Controls.Add(Me.cmdIntCalcul_S_average)
        Me.Frame_Integral.Controls.Add(Me.cmdIntCalcul_S_local)
        Me.Frame_Integral.Controls.Add(Me.txtIntCalcul_S_average)
        Me.Frame_Integral.Controls.Add(Me.txtIntCalcul_S_Local)
        Me.Frame_Integral.Controls.Add(Me.Label1)
        Me.Frame_Integral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Frame_Integral.ForeColor = System.Drawing.Color.White
        Me.Frame_Integral.Location = New System.Drawing.Point(8, 543)
        Me.Frame_Integral.Name = "Frame_Integral"
        Me.Frame_Integral.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame_Integral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame_Integral.Size = New System.Drawing.Size(145, 145)
        Me.Frame_Integral.TabIndex = 22
        Me.Frame_Integral.TabStop = False
        Me.Frame_Integral.Text = "Integral"
        '
        'cmdIntCalcul_S_average
        '
        Me.cmdIntCalcul_S_average.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIntCalcul_S_average.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIntCalcul_S_average.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIntCalcul_S_average.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIntCalcul_S_average.Location = New System.Drawing.Point(8, 24)
        Me.cmdIntCalcul_S_average.Name = "cmdIntCalcul_S_average"
        Me.cmdIntCalcul_S_average.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIntCalcul_S_average.Size = New System.Drawing.Size(49, 23)
        Me.cmdIntCalcul_S_average.TabIndex = 4
        Me.cmdIntCalcul_S_average.Text = "Pc<S>"
        Me.cmdIntCalcul_S_average.UseVisualStyleBackColor = False
        '
        'cmdIntCalcul_S_local
        '
        Me.cmdIntCalcul_S_local.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIntCalcul_S_local.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIntCalcul_S_local.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIntCalcul_S_local.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIntCalcul_S_local.Location = New System.Drawing.Point(8, 56)
        Me.cmdIntCalcul_S_local.Name = "cmdIntCalcul_S_local"
        Me.cmdIntCalcul_S_local.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIntCalcul_S_local.Size = New System.Drawing.Size(49, 23)
        Me.cmdIntCalcul_S_local.TabIndex = 3
        Me.cmdIntCalcul_S_local.Text = "Pc (S)"
        Me.cmdIntCalcul_S_local.UseVisualStyleBackColor = False
        '
        'txtIntCalcul_S_average
        '
        Me.txtIntCalcul_S_average.AcceptsReturn = True
        Me.txtIntCalcul_S_average.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntCalcul_S_average.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntCalcul_S_average.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntCalcul_S_average.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntCalcul_S_average.Location = New System.Drawing.Point(64, 24)
        Me.txtIntCalcul_S_average.MaxLength = 0
        Me.txtIntCalcul_S_average.Name = "txtIntCalcul_S_average"
        Me.txtIntCalcul_S_average.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntCalcul_S_average.Size = New System.Drawing.Size(73, 20)
        Me.txtIntCalcul_S_average.TabIndex = 2
        Me.txtIntCalcul_S_average.Text = "0.00"
        '
        'txtIntCalcul_S_Local
        '
        Me.txtIntCalcul_S_Local.AcceptsReturn = True
        Me.txtIntCalcul_S_Local.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntCalcul_S_Local.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntCalcul_S_Local.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntCalcul_S_Local.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntCalcul_S_Local.Location = New System.Drawing.Point(64, 56)
        Me.txtIntCalcul_S_Local.MaxLength = 0
        Me.txtIntCalcul_S_Local.Name = "txtIntCalcul_S_Local"
        Me.txtIntCalcul_S_Local.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntCalcul_S_Local.Size = New System.Drawing.Size(73, 20)
        Me.txtIntCalcul_S_Local.TabIndex = 1
        Me.txtIntCalcul_S_Local.Text = "0.00"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 49)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "both integrals in units of the Graph:                  ""Sat(Pc) Centri"""
        '
        'frmCentri_Pc_Home
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(158, 695)
        Me.Controls.Add(Me.Frame_Integral)
        Me.Controls.Add(Me.frmMessageCenter)
        Me.Controls.Add(Me.frameData)
        Me.Controls.Add(Me.FrameMethod)
        Me.Controls.Add(Me.FrameGraphs)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCentri_Pc_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "21"
        Me.Text = "Pc centri"
        Me.frmMessageCenter.ResumeLayout(False)
        Me.frmMessageCenter.PerformLayout()
        Me.frameData.ResumeLayout(False)
        Me.FrameMethod.ResumeLayout(False)
        Me.FrameMethod.PerformLayout()
        Me.FrameGraphs.ResumeLayout(False)
        Me.Frame_Integral.ResumeLayout(False)
        Me.Frame_Integral.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame_Integral As System.Windows.Forms.GroupBox
    Public WithEvents cmdIntCalcul_S_average As System.Windows.Forms.Button
    Public WithEvents cmdIntCalcul_S_local As System.Windows.Forms.Button
    Public WithEvents txtIntCalcul_S_average As System.Windows.Forms.TextBox
    Public WithEvents txtIntCalcul_S_Local As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
#End Region
End Class
