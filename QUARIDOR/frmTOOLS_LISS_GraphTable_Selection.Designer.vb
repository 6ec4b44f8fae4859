<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTOOLS_LISS_GraphTable_Selection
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
	Public WithEvents txtXMin As System.Windows.Forms.TextBox
	Public WithEvents txtXMax As System.Windows.Forms.TextBox
	Public WithEvents checkXAuto As System.Windows.Forms.CheckBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents txtMoment0 As System.Windows.Forms.TextBox
	Public WithEvents txtVariance_NbPoints As System.Windows.Forms.TextBox
	Public WithEvents txtVariance As System.Windows.Forms.TextBox
	Public WithEvents txtAverage As System.Windows.Forms.TextBox
	Public WithEvents OptionVariance_Heaviside As System.Windows.Forms.RadioButton
	Public WithEvents optionVariance_Dirac As System.Windows.Forms.RadioButton
	Public WithEvents optionVariance_None As System.Windows.Forms.RadioButton
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CheckIntegral_num As System.Windows.Forms.CheckBox
	Public WithEvents Check_2 As System.Windows.Forms.CheckBox
	Public WithEvents check_4 As System.Windows.Forms.CheckBox
	Public WithEvents check_3 As System.Windows.Forms.CheckBox
	Public WithEvents check_1 As System.Windows.Forms.CheckBox
	Public WithEvents Check_5 As System.Windows.Forms.CheckBox
	Public WithEvents Check_6 As System.Windows.Forms.CheckBox
	Public WithEvents Check_8 As System.Windows.Forms.CheckBox
	Public WithEvents Check_7 As System.Windows.Forms.CheckBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents FrameDeriv As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me.txtXMin = New System.Windows.Forms.TextBox
		Me.txtXMax = New System.Windows.Forms.TextBox
		Me.checkXAuto = New System.Windows.Forms.CheckBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtMoment0 = New System.Windows.Forms.TextBox
		Me.txtVariance_NbPoints = New System.Windows.Forms.TextBox
		Me.txtVariance = New System.Windows.Forms.TextBox
		Me.txtAverage = New System.Windows.Forms.TextBox
		Me.OptionVariance_Heaviside = New System.Windows.Forms.RadioButton
		Me.optionVariance_Dirac = New System.Windows.Forms.RadioButton
		Me.optionVariance_None = New System.Windows.Forms.RadioButton
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.FrameDeriv = New System.Windows.Forms.GroupBox
		Me.CheckIntegral_num = New System.Windows.Forms.CheckBox
		Me.Check_2 = New System.Windows.Forms.CheckBox
		Me.check_4 = New System.Windows.Forms.CheckBox
		Me.check_3 = New System.Windows.Forms.CheckBox
		Me.check_1 = New System.Windows.Forms.CheckBox
		Me.Check_5 = New System.Windows.Forms.CheckBox
		Me.Check_6 = New System.Windows.Forms.CheckBox
		Me.Check_8 = New System.Windows.Forms.CheckBox
		Me.Check_7 = New System.Windows.Forms.CheckBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtDeriv_n = New System.Windows.Forms.NumericUpDown
		Me.Frame6.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.FrameDeriv.SuspendLayout()
		CType(Me.txtDeriv_n, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.KeyPreview = True
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.ClientSize = New System.Drawing.Size(162, 556)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Tag = "32"
		Me.Text = "functions"
		Me.Name = "frmTOOLS_LISS_GraphTable_Selection"
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(txtXMin)
		Me.Frame6.Controls.Add(txtXMax)
		Me.Frame6.Controls.Add(checkXAuto)
		Me.Frame6.Controls.Add(Label2)
		Me.Frame6.Controls.Add(Label3)
		Me.Frame6.Text = "min and max X"
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Size = New System.Drawing.Size(145, 97)
		Me.Frame6.Location = New System.Drawing.Point(8, 456)
		Me.Frame6.TabIndex = 21
		Me.Frame6.TabStop = False
		Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame6.Name = "Frame6"
		Me.txtXMin.AcceptsReturn = True
		Me.txtXMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtXMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtXMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXMin.MultiLine = False
		Me.txtXMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXMin.MaxLength = 0
		Me.txtXMin.Size = New System.Drawing.Size(57, 20)
		Me.txtXMin.Location = New System.Drawing.Point(64, 48)
		Me.txtXMin.TabIndex = 24
		Me.txtXMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXMin.Name = "txtXMin"
		Me.txtXMax.AcceptsReturn = True
		Me.txtXMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtXMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtXMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXMax.MultiLine = False
		Me.txtXMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXMax.MaxLength = 0
		Me.txtXMax.Size = New System.Drawing.Size(57, 20)
		Me.txtXMax.Location = New System.Drawing.Point(64, 72)
		Me.txtXMax.TabIndex = 23
		Me.txtXMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXMax.Name = "txtXMax"
		Me.checkXAuto.BackColor = System.Drawing.SystemColors.Control
		Me.checkXAuto.Text = "X auto"
		Me.checkXAuto.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkXAuto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkXAuto.Size = New System.Drawing.Size(81, 17)
		Me.checkXAuto.Location = New System.Drawing.Point(40, 24)
		Me.checkXAuto.TabIndex = 22
		Me.checkXAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkXAuto.CausesValidation = True
		Me.checkXAuto.Enabled = True
		Me.checkXAuto.ThreeState = False
		Me.checkXAuto.Checked = False
		Me.checkXAuto.Visible = True
		Me.checkXAuto.UseVisualStyleBackColor = False
		Me.checkXAuto.Name = "checkXAuto"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Text = "X max"
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Size = New System.Drawing.Size(41, 17)
		Me.Label2.Location = New System.Drawing.Point(8, 72)
		Me.Label2.TabIndex = 26
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Enabled = True
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Text = "X min"
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Size = New System.Drawing.Size(41, 17)
		Me.Label3.Location = New System.Drawing.Point(8, 48)
		Me.Label3.TabIndex = 25
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Enabled = True
		Me.Label3.UseMnemonic = True
		Me.Label3.Visible = True
		Me.Label3.AutoSize = False
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label3.Name = "Label3"
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.CausesValidation = False
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Size = New System.Drawing.Size(81, 25)
		Me.cmdValidate.Location = New System.Drawing.Point(280, 72)
		Me.cmdValidate.TabIndex = 20
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.UseVisualStyleBackColor = False
		Me.cmdValidate.Name = "cmdValidate"
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(txtMoment0)
		Me.Frame1.Controls.Add(txtVariance_NbPoints)
		Me.Frame1.Controls.Add(txtVariance)
		Me.Frame1.Controls.Add(txtAverage)
		Me.Frame1.Controls.Add(OptionVariance_Heaviside)
		Me.Frame1.Controls.Add(optionVariance_Dirac)
		Me.Frame1.Controls.Add(optionVariance_None)
		Me.Frame1.Controls.Add(Label7)
		Me.Frame1.Controls.Add(Label6)
		Me.Frame1.Controls.Add(Label5)
		Me.Frame1.Controls.Add(Label4)
		Me.Frame1.Text = "Variance"
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Size = New System.Drawing.Size(145, 169)
		Me.Frame1.Location = New System.Drawing.Point(8, 280)
		Me.Frame1.TabIndex = 12
		Me.Frame1.TabStop = False
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.Name = "Frame1"
		Me.txtMoment0.AcceptsReturn = True
		Me.txtMoment0.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtMoment0.BackColor = System.Drawing.SystemColors.Window
		Me.txtMoment0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMoment0.MultiLine = False
		Me.txtMoment0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMoment0.MaxLength = 0
		Me.txtMoment0.Size = New System.Drawing.Size(65, 20)
		Me.txtMoment0.Location = New System.Drawing.Point(72, 96)
		Me.txtMoment0.TabIndex = 29
		Me.txtMoment0.Text = "Text1"
		Me.txtMoment0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMoment0.Name = "txtMoment0"
		Me.txtVariance_NbPoints.AcceptsReturn = True
		Me.txtVariance_NbPoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtVariance_NbPoints.BackColor = System.Drawing.SystemColors.Window
		Me.txtVariance_NbPoints.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVariance_NbPoints.MultiLine = False
		Me.txtVariance_NbPoints.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVariance_NbPoints.MaxLength = 0
		Me.txtVariance_NbPoints.Size = New System.Drawing.Size(57, 20)
		Me.txtVariance_NbPoints.Location = New System.Drawing.Point(80, 64)
		Me.txtVariance_NbPoints.TabIndex = 27
		Me.txtVariance_NbPoints.Text = "Text1"
		Me.txtVariance_NbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVariance_NbPoints.Name = "txtVariance_NbPoints"
		Me.txtVariance.AcceptsReturn = True
		Me.txtVariance.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtVariance.BackColor = System.Drawing.SystemColors.Window
		Me.txtVariance.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVariance.MultiLine = False
		Me.txtVariance.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVariance.MaxLength = 0
		Me.txtVariance.Size = New System.Drawing.Size(65, 20)
		Me.txtVariance.Location = New System.Drawing.Point(72, 144)
		Me.txtVariance.TabIndex = 19
		Me.txtVariance.Text = "Text1"
		Me.txtVariance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVariance.Name = "txtVariance"
		Me.txtAverage.AcceptsReturn = True
		Me.txtAverage.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtAverage.BackColor = System.Drawing.SystemColors.Window
		Me.txtAverage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAverage.MultiLine = False
		Me.txtAverage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAverage.MaxLength = 0
		Me.txtAverage.Size = New System.Drawing.Size(65, 20)
		Me.txtAverage.Location = New System.Drawing.Point(72, 120)
		Me.txtAverage.TabIndex = 18
		Me.txtAverage.Text = "Text1"
		Me.txtAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAverage.Name = "txtAverage"
		Me.OptionVariance_Heaviside.BackColor = System.Drawing.SystemColors.Control
		Me.OptionVariance_Heaviside.Text = "Heaviside"
		Me.OptionVariance_Heaviside.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionVariance_Heaviside.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionVariance_Heaviside.Size = New System.Drawing.Size(73, 17)
		Me.OptionVariance_Heaviside.Location = New System.Drawing.Point(32, 40)
		Me.OptionVariance_Heaviside.TabIndex = 15
		Me.OptionVariance_Heaviside.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionVariance_Heaviside.CausesValidation = True
		Me.OptionVariance_Heaviside.Enabled = True
		Me.OptionVariance_Heaviside.TabStop = True
		Me.OptionVariance_Heaviside.Checked = False
		Me.OptionVariance_Heaviside.Visible = True
		Me.OptionVariance_Heaviside.UseVisualStyleBackColor = False
		Me.OptionVariance_Heaviside.Name = "OptionVariance_Heaviside"
		Me.optionVariance_Dirac.BackColor = System.Drawing.SystemColors.Control
		Me.optionVariance_Dirac.Text = "Dirac"
		Me.optionVariance_Dirac.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionVariance_Dirac.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionVariance_Dirac.Size = New System.Drawing.Size(57, 17)
		Me.optionVariance_Dirac.Location = New System.Drawing.Point(72, 16)
		Me.optionVariance_Dirac.TabIndex = 14
		Me.optionVariance_Dirac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionVariance_Dirac.CausesValidation = True
		Me.optionVariance_Dirac.Enabled = True
		Me.optionVariance_Dirac.TabStop = True
		Me.optionVariance_Dirac.Checked = False
		Me.optionVariance_Dirac.Visible = True
		Me.optionVariance_Dirac.UseVisualStyleBackColor = False
		Me.optionVariance_Dirac.Name = "optionVariance_Dirac"
		Me.optionVariance_None.BackColor = System.Drawing.SystemColors.Control
		Me.optionVariance_None.Text = "no"
		Me.optionVariance_None.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionVariance_None.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionVariance_None.Size = New System.Drawing.Size(41, 17)
		Me.optionVariance_None.Location = New System.Drawing.Point(8, 16)
		Me.optionVariance_None.TabIndex = 13
		Me.optionVariance_None.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionVariance_None.CausesValidation = True
		Me.optionVariance_None.Enabled = True
		Me.optionVariance_None.TabStop = True
		Me.optionVariance_None.Checked = False
		Me.optionVariance_None.Visible = True
		Me.optionVariance_None.UseVisualStyleBackColor = False
		Me.optionVariance_None.Name = "optionVariance_None"
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Text = "0th moment"
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Size = New System.Drawing.Size(57, 17)
		Me.Label7.Location = New System.Drawing.Point(8, 96)
		Me.Label7.TabIndex = 30
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Enabled = True
		Me.Label7.UseMnemonic = True
		Me.Label7.Visible = True
		Me.Label7.AutoSize = False
		Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label7.Name = "Label7"
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Text = "Nb points"
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Size = New System.Drawing.Size(57, 17)
		Me.Label6.Location = New System.Drawing.Point(16, 64)
		Me.Label6.TabIndex = 28
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Enabled = True
		Me.Label6.UseMnemonic = True
		Me.Label6.Visible = True
		Me.Label6.AutoSize = False
		Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label6.Name = "Label6"
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Text = "variance"
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Size = New System.Drawing.Size(49, 17)
		Me.Label5.Location = New System.Drawing.Point(16, 144)
		Me.Label5.TabIndex = 17
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Enabled = True
		Me.Label5.UseMnemonic = True
		Me.Label5.Visible = True
		Me.Label5.AutoSize = False
		Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label5.Name = "Label5"
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Text = "< X >"
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Size = New System.Drawing.Size(33, 17)
		Me.Label4.Location = New System.Drawing.Point(16, 120)
		Me.Label4.TabIndex = 16
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Enabled = True
		Me.Label4.UseMnemonic = True
		Me.Label4.Visible = True
		Me.Label4.AutoSize = False
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label4.Name = "Label4"
		Me.FrameDeriv.BackColor = System.Drawing.SystemColors.Control
		Me.FrameDeriv.Controls.Add(txtDeriv_n)
		Me.FrameDeriv.Controls.Add(CheckIntegral_num)
		Me.FrameDeriv.Controls.Add(Check_2)
		Me.FrameDeriv.Controls.Add(check_4)
		Me.FrameDeriv.Controls.Add(check_3)
		Me.FrameDeriv.Controls.Add(check_1)
		Me.FrameDeriv.Controls.Add(Check_5)
		Me.FrameDeriv.Controls.Add(Check_6)
		Me.FrameDeriv.Controls.Add(Check_8)
		Me.FrameDeriv.Controls.Add(Check_7)
		Me.FrameDeriv.Controls.Add(Label1)
		Me.FrameDeriv.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameDeriv.Size = New System.Drawing.Size(145, 265)
		Me.FrameDeriv.Location = New System.Drawing.Point(8, 8)
		Me.FrameDeriv.TabIndex = 0
		Me.FrameDeriv.TabStop = False
		Me.FrameDeriv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameDeriv.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameDeriv.Name = "FrameDeriv"
		Me.CheckIntegral_num.BackColor = System.Drawing.SystemColors.Control
		Me.CheckIntegral_num.Text = " Numerical"
		Me.CheckIntegral_num.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckIntegral_num.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CheckIntegral_num.Size = New System.Drawing.Size(89, 17)
		Me.CheckIntegral_num.Location = New System.Drawing.Point(40, 240)
		Me.CheckIntegral_num.TabIndex = 31
		Me.CheckIntegral_num.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckIntegral_num.CausesValidation = True
		Me.CheckIntegral_num.Enabled = True
		Me.CheckIntegral_num.ThreeState = False
		Me.CheckIntegral_num.Checked = False
		Me.CheckIntegral_num.Visible = True
		Me.CheckIntegral_num.UseVisualStyleBackColor = False
		Me.CheckIntegral_num.Name = "CheckIntegral_num"
		Me.Check_2.BackColor = System.Drawing.SystemColors.Control
		Me.Check_2.Text = "exp(-X) dY/dX"
		Me.Check_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_2.Size = New System.Drawing.Size(113, 17)
		Me.Check_2.Location = New System.Drawing.Point(8, 40)
		Me.Check_2.TabIndex = 10
		Me.Check_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_2.CausesValidation = True
		Me.Check_2.Enabled = True
		Me.Check_2.ThreeState = False
		Me.Check_2.Checked = False
		Me.Check_2.Visible = True
		Me.Check_2.UseVisualStyleBackColor = False
		Me.Check_2.Name = "Check_2"
		Me.check_4.BackColor = System.Drawing.SystemColors.Control
		Me.check_4.Text = "dY/dLnX"
		Me.check_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_4.Size = New System.Drawing.Size(81, 17)
		Me.check_4.Location = New System.Drawing.Point(8, 120)
		Me.check_4.TabIndex = 9
		Me.check_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_4.CausesValidation = True
		Me.check_4.Enabled = True
		Me.check_4.ThreeState = False
		Me.check_4.Checked = False
		Me.check_4.Visible = True
		Me.check_4.UseVisualStyleBackColor = False
		Me.check_4.Name = "check_4"
		Me.check_3.BackColor = System.Drawing.SystemColors.Control
		Me.check_3.Text = "n derivative"
		Me.check_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_3.Size = New System.Drawing.Size(97, 17)
		Me.check_3.Location = New System.Drawing.Point(8, 64)
		Me.check_3.TabIndex = 8
		Me.check_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_3.CausesValidation = True
		Me.check_3.Enabled = True
		Me.check_3.ThreeState = False
		Me.check_3.Checked = False
		Me.check_3.Visible = True
		Me.check_3.UseVisualStyleBackColor = False
		Me.check_3.Name = "check_3"
		Me.check_1.BackColor = System.Drawing.SystemColors.Control
		Me.check_1.Text = "Y ( X ) "
		Me.check_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_1.Size = New System.Drawing.Size(73, 17)
		Me.check_1.Location = New System.Drawing.Point(8, 16)
		Me.check_1.TabIndex = 7
		Me.check_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_1.CausesValidation = True
		Me.check_1.Enabled = True
		Me.check_1.ThreeState = False
		Me.check_1.Checked = False
		Me.check_1.Visible = True
		Me.check_1.UseVisualStyleBackColor = False
		Me.check_1.Name = "check_1"
		Me.Check_5.BackColor = System.Drawing.SystemColors.Control
		Me.Check_5.Text = "dLnY/dX"
		Me.Check_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_5.Size = New System.Drawing.Size(73, 17)
		Me.Check_5.Location = New System.Drawing.Point(8, 144)
		Me.Check_5.TabIndex = 6
		Me.Check_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_5.CausesValidation = True
		Me.Check_5.Enabled = True
		Me.Check_5.ThreeState = False
		Me.Check_5.Checked = False
		Me.Check_5.Visible = True
		Me.Check_5.UseVisualStyleBackColor = False
		Me.Check_5.Name = "Check_5"
		Me.Check_6.BackColor = System.Drawing.SystemColors.Control
		Me.Check_6.Text = "dLnY/dLnX"
		Me.Check_6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_6.Size = New System.Drawing.Size(97, 17)
		Me.Check_6.Location = New System.Drawing.Point(8, 168)
		Me.Check_6.TabIndex = 5
		Me.Check_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_6.CausesValidation = True
		Me.Check_6.Enabled = True
		Me.Check_6.ThreeState = False
		Me.Check_6.Checked = False
		Me.Check_6.Visible = True
		Me.Check_6.UseVisualStyleBackColor = False
		Me.Check_6.Name = "Check_6"
		Me.Check_8.BackColor = System.Drawing.SystemColors.Control
		Me.Check_8.Text = "Integral"
		Me.Check_8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_8.Size = New System.Drawing.Size(129, 17)
		Me.Check_8.Location = New System.Drawing.Point(8, 216)
		Me.Check_8.TabIndex = 4
		Me.Check_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_8.CausesValidation = True
		Me.Check_8.Enabled = True
		Me.Check_8.ThreeState = False
		Me.Check_8.Checked = False
		Me.Check_8.Visible = True
		Me.Check_8.UseVisualStyleBackColor = False
		Me.Check_8.Name = "Check_8"
		Me.Check_7.BackColor = System.Drawing.SystemColors.Control
		Me.Check_7.Text = "Y+dY/dX"
		Me.Check_7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_7.Size = New System.Drawing.Size(105, 17)
		Me.Check_7.Location = New System.Drawing.Point(8, 192)
		Me.Check_7.TabIndex = 3
		Me.Check_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_7.CausesValidation = True
		Me.Check_7.Enabled = True
		Me.Check_7.ThreeState = False
		Me.Check_7.Checked = False
		Me.Check_7.Visible = True
		Me.Check_7.UseVisualStyleBackColor = False
		Me.Check_7.Name = "Check_7"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Text = "n ="
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Size = New System.Drawing.Size(25, 17)
		Me.Label1.Location = New System.Drawing.Point(32, 88)
		Me.Label1.TabIndex = 11
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Enabled = True
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		txtDeriv_n.Location = New System.Drawing.Point(63, 86)
		txtDeriv_n.Name = "txtDeriv_n"
		txtDeriv_n.Size = New System.Drawing.Size(41, 20)
		txtDeriv_n.TabIndex = 32
		Me.Controls.Add(Frame6)
		Me.Controls.Add(cmdValidate)
		Me.Controls.Add(Frame1)
		Me.Controls.Add(FrameDeriv)
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.FrameDeriv.ResumeLayout(False)
		CType(Me.txtDeriv_n, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
	Friend WithEvents txtDeriv_n As System.Windows.Forms.NumericUpDown
#End Region 
End Class
