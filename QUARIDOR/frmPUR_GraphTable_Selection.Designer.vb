<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPUR_GraphTable_Selection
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
	Public WithEvents Check_34 As System.Windows.Forms.CheckBox
	Public WithEvents Check_25 As System.Windows.Forms.CheckBox
	Public WithEvents Check_23 As System.Windows.Forms.CheckBox
	Public WithEvents Check_3 As System.Windows.Forms.CheckBox
	Public WithEvents FramePerm As System.Windows.Forms.GroupBox
	Public WithEvents _CheckFw_1 As System.Windows.Forms.CheckBox
	Public WithEvents _CheckFw_0 As System.Windows.Forms.CheckBox
	Public WithEvents CheckJRef As System.Windows.Forms.CheckBox
	Public WithEvents CheckJNonRef As System.Windows.Forms.CheckBox
	Public WithEvents Check_22 As System.Windows.Forms.CheckBox
	Public WithEvents Check_20 As System.Windows.Forms.CheckBox
	Public WithEvents Check_18 As System.Windows.Forms.CheckBox
	Public WithEvents Check_19 As System.Windows.Forms.CheckBox
	Public WithEvents Check_21 As System.Windows.Forms.CheckBox
	Public WithEvents check_17 As System.Windows.Forms.CheckBox
	Public WithEvents lblFwwarning As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents lblRefFluid_Sat As System.Windows.Forms.Label
	Public WithEvents lblNonRefFluid_Sat As System.Windows.Forms.Label
	Public WithEvents framePc As System.Windows.Forms.GroupBox
	Public WithEvents checkReticule As System.Windows.Forms.CheckBox
	Public WithEvents check_6 As System.Windows.Forms.CheckBox
	Public WithEvents check_4 As System.Windows.Forms.CheckBox
	Public WithEvents check_5 As System.Windows.Forms.CheckBox
	Public WithEvents Check_15 As System.Windows.Forms.CheckBox
	Public WithEvents frameExtrusion As System.Windows.Forms.GroupBox
	Public WithEvents check_12 As System.Windows.Forms.CheckBox
	Public WithEvents check_7 As System.Windows.Forms.CheckBox
	Public WithEvents check_13 As System.Windows.Forms.CheckBox
	Public WithEvents Check_16 As System.Windows.Forms.CheckBox
	Public WithEvents frame2ndIntrusion As System.Windows.Forms.GroupBox
	Public WithEvents check_10 As System.Windows.Forms.CheckBox
	Public WithEvents check_8 As System.Windows.Forms.CheckBox
	Public WithEvents check_9 As System.Windows.Forms.CheckBox
	Public WithEvents Check_14 As System.Windows.Forms.CheckBox
	Public WithEvents frameIntrusion As System.Windows.Forms.GroupBox
	Public WithEvents Check_11 As System.Windows.Forms.CheckBox
	Public WithEvents Check_1 As System.Windows.Forms.CheckBox
	Public WithEvents Check_2 As System.Windows.Forms.CheckBox
	Public WithEvents FrameData As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPUR_GraphTable_Selection))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Check_34 = New System.Windows.Forms.CheckBox()
		Me.FramePerm = New System.Windows.Forms.GroupBox()
		Me.Check_25 = New System.Windows.Forms.CheckBox()
		Me.Check_23 = New System.Windows.Forms.CheckBox()
		Me.Check_3 = New System.Windows.Forms.CheckBox()
		Me.framePc = New System.Windows.Forms.GroupBox()
		Me.lblFwwarning = New System.Windows.Forms.Label()
		Me._CheckFw_1 = New System.Windows.Forms.CheckBox()
		Me._CheckFw_0 = New System.Windows.Forms.CheckBox()
		Me.CheckJRef = New System.Windows.Forms.CheckBox()
		Me.CheckJNonRef = New System.Windows.Forms.CheckBox()
		Me.Check_22 = New System.Windows.Forms.CheckBox()
		Me.Check_20 = New System.Windows.Forms.CheckBox()
		Me.Check_18 = New System.Windows.Forms.CheckBox()
		Me.Check_19 = New System.Windows.Forms.CheckBox()
		Me.Check_21 = New System.Windows.Forms.CheckBox()
		Me.check_17 = New System.Windows.Forms.CheckBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.lblRefFluid_Sat = New System.Windows.Forms.Label()
		Me.lblNonRefFluid_Sat = New System.Windows.Forms.Label()
		Me.checkReticule = New System.Windows.Forms.CheckBox()
		Me.frameExtrusion = New System.Windows.Forms.GroupBox()
		Me.check_6 = New System.Windows.Forms.CheckBox()
		Me.check_4 = New System.Windows.Forms.CheckBox()
		Me.check_5 = New System.Windows.Forms.CheckBox()
		Me.Check_15 = New System.Windows.Forms.CheckBox()
		Me.frame2ndIntrusion = New System.Windows.Forms.GroupBox()
		Me.check_12 = New System.Windows.Forms.CheckBox()
		Me.check_7 = New System.Windows.Forms.CheckBox()
		Me.check_13 = New System.Windows.Forms.CheckBox()
		Me.Check_16 = New System.Windows.Forms.CheckBox()
		Me.frameIntrusion = New System.Windows.Forms.GroupBox()
		Me.check_10 = New System.Windows.Forms.CheckBox()
		Me.check_8 = New System.Windows.Forms.CheckBox()
		Me.check_9 = New System.Windows.Forms.CheckBox()
		Me.Check_14 = New System.Windows.Forms.CheckBox()
		Me.FrameData = New System.Windows.Forms.GroupBox()
		Me.Check_11 = New System.Windows.Forms.CheckBox()
		Me.Check_1 = New System.Windows.Forms.CheckBox()
		Me.Check_2 = New System.Windows.Forms.CheckBox()
		Me.cmdValidate = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.FramePerm.SuspendLayout()
		Me.framePc.SuspendLayout()
		Me.frameExtrusion.SuspendLayout()
		Me.frame2ndIntrusion.SuspendLayout()
		Me.frameIntrusion.SuspendLayout()
		Me.FrameData.SuspendLayout()
		Me.SuspendLayout()
		Me.Check_34.AutoSize = True
		Me.Check_34.BackColor = System.Drawing.SystemColors.Control
		Me.Check_34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_34.Enabled = False
		Me.Check_34.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_34.Location = New System.Drawing.Point(168, 575)
		Me.Check_34.Name = "Check_34"
		Me.Check_34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_34.Size = New System.Drawing.Size(108, 17)
		Me.Check_34.TabIndex = 41
		Me.Check_34.Text = "Fractal dimension"
		Me.Check_34.UseVisualStyleBackColor = False
		Me.Check_34.Visible = False
		Me.FramePerm.BackColor = System.Drawing.SystemColors.Control
		Me.FramePerm.Controls.Add(Me.Check_25)
		Me.FramePerm.Controls.Add(Me.Check_23)
		Me.FramePerm.Controls.Add(Me.Check_3)
		Me.FramePerm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePerm.Location = New System.Drawing.Point(8, 488)
		Me.FramePerm.Name = "FramePerm"
		Me.FramePerm.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePerm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePerm.Size = New System.Drawing.Size(193, 81)
		Me.FramePerm.TabIndex = 36
		Me.FramePerm.TabStop = False
		Me.FramePerm.Text = "permeability "
		Me.Check_25.AutoSize = True
		Me.Check_25.BackColor = System.Drawing.SystemColors.Control
		Me.Check_25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_25.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_25.Location = New System.Drawing.Point(24, 56)
		Me.Check_25.Name = "Check_25"
		Me.Check_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_25.Size = New System.Drawing.Size(144, 17)
		Me.Check_25.TabIndex = 39
		Me.Check_25.Text = "Thomeer: Pc(S_vacuum)"
		Me.Check_25.UseVisualStyleBackColor = False
		Me.Check_23.AutoSize = True
		Me.Check_23.BackColor = System.Drawing.SystemColors.Control
		Me.Check_23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_23.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_23.Location = New System.Drawing.Point(24, 40)
		Me.Check_23.Name = "Check_23"
		Me.Check_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_23.Size = New System.Drawing.Size(102, 17)
		Me.Check_23.TabIndex = 38
		Me.Check_23.Text = "Swanson: Pc(S)"
		Me.Check_23.UseVisualStyleBackColor = False
		Me.Check_3.AutoSize = True
		Me.Check_3.BackColor = System.Drawing.SystemColors.Control
		Me.Check_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_3.Location = New System.Drawing.Point(24, 24)
		Me.Check_3.Name = "Check_3"
		Me.Check_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_3.Size = New System.Drawing.Size(111, 17)
		Me.Check_3.TabIndex = 37
		Me.Check_3.Text = "Swanson: Pc(1-S)"
		Me.Check_3.UseVisualStyleBackColor = False
		Me.framePc.BackColor = System.Drawing.SystemColors.Control
		Me.framePc.Controls.Add(Me.lblFwwarning)
		Me.framePc.Controls.Add(Me._CheckFw_1)
		Me.framePc.Controls.Add(Me._CheckFw_0)
		Me.framePc.Controls.Add(Me.CheckJRef)
		Me.framePc.Controls.Add(Me.CheckJNonRef)
		Me.framePc.Controls.Add(Me.Check_22)
		Me.framePc.Controls.Add(Me.Check_20)
		Me.framePc.Controls.Add(Me.Check_18)
		Me.framePc.Controls.Add(Me.Check_19)
		Me.framePc.Controls.Add(Me.Check_21)
		Me.framePc.Controls.Add(Me.check_17)
		Me.framePc.Controls.Add(Me.Label4)
		Me.framePc.Controls.Add(Me.lblRefFluid_Sat)
		Me.framePc.Controls.Add(Me.lblNonRefFluid_Sat)
		Me.framePc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.framePc.Location = New System.Drawing.Point(8, 312)
		Me.framePc.Name = "framePc"
		Me.framePc.Padding = New System.Windows.Forms.Padding(0)
		Me.framePc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.framePc.Size = New System.Drawing.Size(193, 169)
		Me.framePc.TabIndex = 21
		Me.framePc.TabStop = False
		Me.framePc.Text = "Pc and h (reservoir)"
		Me.lblFwwarning.AutoSize = True
		Me.lblFwwarning.BackColor = System.Drawing.Color.Transparent
		Me.lblFwwarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFwwarning.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFwwarning.Location = New System.Drawing.Point(3, 121)
		Me.lblFwwarning.Name = "lblFwwarning"
		Me.lblFwwarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFwwarning.Size = New System.Drawing.Size(104, 13)
		Me.lblFwwarning.TabIndex = 34
		Me.lblFwwarning.Text = "enter viscosities first."
		Me.lblFwwarning.Visible = False
		Me._CheckFw_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckFw_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckFw_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckFw_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckFw_1.Location = New System.Drawing.Point(48, 149)
		Me._CheckFw_1.Name = "_CheckFw_1"
		Me._CheckFw_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckFw_1.Size = New System.Drawing.Size(128, 17)
		Me._CheckFw_1.TabIndex = 35
		Me._CheckFw_1.Text = "height(watercut)"
		Me._CheckFw_1.UseVisualStyleBackColor = False
		Me._CheckFw_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckFw_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckFw_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckFw_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckFw_0.Location = New System.Drawing.Point(48, 131)
		Me._CheckFw_0.Name = "_CheckFw_0"
		Me._CheckFw_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckFw_0.Size = New System.Drawing.Size(128, 22)
		Me._CheckFw_0.TabIndex = 33
		Me._CheckFw_0.Text = "watercut(height)"
		Me._CheckFw_0.UseVisualStyleBackColor = False
		Me.CheckJRef.BackColor = System.Drawing.SystemColors.Control
		Me.CheckJRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckJRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckJRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckJRef.Location = New System.Drawing.Point(24, 104)
		Me.CheckJRef.Name = "CheckJRef"
		Me.CheckJRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckJRef.Size = New System.Drawing.Size(121, 17)
		Me.CheckJRef.TabIndex = 31
		Me.CheckJRef.Text = "Leverett function"
		Me.CheckJRef.UseVisualStyleBackColor = False
		Me.CheckJNonRef.BackColor = System.Drawing.SystemColors.Control
		Me.CheckJNonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckJNonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckJNonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckJNonRef.Location = New System.Drawing.Point(160, 104)
		Me.CheckJNonRef.Name = "CheckJNonRef"
		Me.CheckJNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckJNonRef.Size = New System.Drawing.Size(17, 17)
		Me.CheckJNonRef.TabIndex = 32
		Me.CheckJNonRef.UseVisualStyleBackColor = False
		Me.Check_22.BackColor = System.Drawing.SystemColors.Control
		Me.Check_22.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check_22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_22.Location = New System.Drawing.Point(160, 88)
		Me.Check_22.Name = "Check_22"
		Me.Check_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_22.Size = New System.Drawing.Size(17, 17)
		Me.Check_22.TabIndex = 30
		Me.Check_22.UseVisualStyleBackColor = False
		Me.Check_20.BackColor = System.Drawing.SystemColors.Control
		Me.Check_20.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check_20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_20.Location = New System.Drawing.Point(160, 72)
		Me.Check_20.Name = "Check_20"
		Me.Check_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_20.Size = New System.Drawing.Size(17, 17)
		Me.Check_20.TabIndex = 28
		Me.Check_20.UseVisualStyleBackColor = False
		Me.Check_18.BackColor = System.Drawing.SystemColors.Control
		Me.Check_18.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check_18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_18.Location = New System.Drawing.Point(160, 56)
		Me.Check_18.Name = "Check_18"
		Me.Check_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_18.Size = New System.Drawing.Size(17, 17)
		Me.Check_18.TabIndex = 26
		Me.Check_18.UseVisualStyleBackColor = False
		Me.Check_19.BackColor = System.Drawing.SystemColors.Control
		Me.Check_19.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check_19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_19.Location = New System.Drawing.Point(24, 72)
		Me.Check_19.Name = "Check_19"
		Me.Check_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_19.Size = New System.Drawing.Size(121, 17)
		Me.Check_19.TabIndex = 27
		Me.Check_19.Text = "height(saturation)"
		Me.Check_19.UseVisualStyleBackColor = False
		Me.Check_21.BackColor = System.Drawing.SystemColors.Control
		Me.Check_21.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Check_21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_21.Location = New System.Drawing.Point(24, 88)
		Me.Check_21.Name = "Check_21"
		Me.Check_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_21.Size = New System.Drawing.Size(121, 17)
		Me.Check_21.TabIndex = 29
		Me.Check_21.Text = "saturation(height)"
		Me.Check_21.UseVisualStyleBackColor = False
		Me.check_17.BackColor = System.Drawing.SystemColors.Control
		Me.check_17.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.check_17.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.check_17.Location = New System.Drawing.Point(24, 56)
		Me.check_17.Name = "check_17"
		Me.check_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_17.Size = New System.Drawing.Size(121, 17)
		Me.check_17.TabIndex = 25
		Me.check_17.Text = "capillary pressure"
		Me.check_17.UseVisualStyleBackColor = False
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(136, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(41, 17)
		Me.Label4.TabIndex = 24
		Me.Label4.Text = "1     2"
		Me.lblRefFluid_Sat.BackColor = System.Drawing.Color.Transparent
		Me.lblRefFluid_Sat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRefFluid_Sat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRefFluid_Sat.Location = New System.Drawing.Point(4, 16)
		Me.lblRefFluid_Sat.Name = "lblRefFluid_Sat"
		Me.lblRefFluid_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRefFluid_Sat.Size = New System.Drawing.Size(145, 17)
		Me.lblRefFluid_Sat.TabIndex = 22
		Me.lblRefFluid_Sat.Text = "1 - Ref Fluid saturation"
		Me.lblNonRefFluid_Sat.BackColor = System.Drawing.Color.Transparent
		Me.lblNonRefFluid_Sat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNonRefFluid_Sat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNonRefFluid_Sat.Location = New System.Drawing.Point(4, 32)
		Me.lblNonRefFluid_Sat.Name = "lblNonRefFluid_Sat"
		Me.lblNonRefFluid_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNonRefFluid_Sat.Size = New System.Drawing.Size(153, 17)
		Me.lblNonRefFluid_Sat.TabIndex = 23
		Me.lblNonRefFluid_Sat.Text = "2 - NonRef Fluid saturation"
		Me.checkReticule.AutoSize = True
		Me.checkReticule.BackColor = System.Drawing.SystemColors.Control
		Me.checkReticule.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkReticule.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkReticule.Location = New System.Drawing.Point(43, 575)
		Me.checkReticule.Name = "checkReticule"
		Me.checkReticule.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkReticule.Size = New System.Drawing.Size(100, 17)
		Me.checkReticule.TabIndex = 40
		Me.checkReticule.Text = "show all reticles"
		Me.checkReticule.UseVisualStyleBackColor = False
		Me.frameExtrusion.BackColor = System.Drawing.SystemColors.Control
		Me.frameExtrusion.Controls.Add(Me.check_6)
		Me.frameExtrusion.Controls.Add(Me.check_4)
		Me.frameExtrusion.Controls.Add(Me.check_5)
		Me.frameExtrusion.Controls.Add(Me.Check_15)
		Me.frameExtrusion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameExtrusion.Location = New System.Drawing.Point(8, 176)
		Me.frameExtrusion.Name = "frameExtrusion"
		Me.frameExtrusion.Padding = New System.Windows.Forms.Padding(0)
		Me.frameExtrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameExtrusion.Size = New System.Drawing.Size(193, 65)
		Me.frameExtrusion.TabIndex = 11
		Me.frameExtrusion.TabStop = False
		Me.frameExtrusion.Text = "extrusion"
		Me.check_6.AutoSize = True
		Me.check_6.BackColor = System.Drawing.SystemColors.Control
		Me.check_6.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_6.Location = New System.Drawing.Point(71, 40)
		Me.check_6.Name = "check_6"
		Me.check_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_6.Size = New System.Drawing.Size(43, 17)
		Me.check_6.TabIndex = 14
		Me.check_6.Text = "psd"
		Me.check_6.UseVisualStyleBackColor = False
		Me.check_4.BackColor = System.Drawing.SystemColors.Control
		Me.check_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_4.Location = New System.Drawing.Point(8, 40)
		Me.check_4.Name = "check_4"
		Me.check_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_4.Size = New System.Drawing.Size(57, 17)
		Me.check_4.TabIndex = 13
		Me.check_4.Text = "dS/dP"
		Me.check_4.UseVisualStyleBackColor = False
		Me.check_5.AutoSize = True
		Me.check_5.BackColor = System.Drawing.SystemColors.Control
		Me.check_5.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_5.Location = New System.Drawing.Point(120, 40)
		Me.check_5.Name = "check_5"
		Me.check_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_5.Size = New System.Drawing.Size(69, 17)
		Me.check_5.TabIndex = 15
		Me.check_5.Text = "ds/dlogP"
		Me.check_5.UseVisualStyleBackColor = False
		Me.Check_15.BackColor = System.Drawing.SystemColors.Control
		Me.Check_15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_15.Location = New System.Drawing.Point(120, 16)
		Me.Check_15.Name = "Check_15"
		Me.Check_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_15.Size = New System.Drawing.Size(70, 17)
		Me.Check_15.TabIndex = 12
		Me.Check_15.Text = "Sat(logP)"
		Me.Check_15.UseVisualStyleBackColor = False
		Me.frame2ndIntrusion.BackColor = System.Drawing.SystemColors.Control
		Me.frame2ndIntrusion.Controls.Add(Me.check_12)
		Me.frame2ndIntrusion.Controls.Add(Me.check_7)
		Me.frame2ndIntrusion.Controls.Add(Me.check_13)
		Me.frame2ndIntrusion.Controls.Add(Me.Check_16)
		Me.frame2ndIntrusion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frame2ndIntrusion.Location = New System.Drawing.Point(8, 244)
		Me.frame2ndIntrusion.Name = "frame2ndIntrusion"
		Me.frame2ndIntrusion.Padding = New System.Windows.Forms.Padding(0)
		Me.frame2ndIntrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frame2ndIntrusion.Size = New System.Drawing.Size(193, 65)
		Me.frame2ndIntrusion.TabIndex = 16
		Me.frame2ndIntrusion.TabStop = False
		Me.frame2ndIntrusion.Text = "2nd intrusion"
		Me.check_12.AutoSize = True
		Me.check_12.BackColor = System.Drawing.SystemColors.Control
		Me.check_12.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_12.Location = New System.Drawing.Point(120, 40)
		Me.check_12.Name = "check_12"
		Me.check_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_12.Size = New System.Drawing.Size(69, 17)
		Me.check_12.TabIndex = 20
		Me.check_12.Text = "ds/dlogP"
		Me.check_12.UseVisualStyleBackColor = False
		Me.check_7.BackColor = System.Drawing.SystemColors.Control
		Me.check_7.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_7.Location = New System.Drawing.Point(8, 40)
		Me.check_7.Name = "check_7"
		Me.check_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_7.Size = New System.Drawing.Size(57, 17)
		Me.check_7.TabIndex = 18
		Me.check_7.Text = "dS/dP"
		Me.check_7.UseVisualStyleBackColor = False
		Me.check_13.AutoSize = True
		Me.check_13.BackColor = System.Drawing.SystemColors.Control
		Me.check_13.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_13.Location = New System.Drawing.Point(72, 40)
		Me.check_13.Name = "check_13"
		Me.check_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_13.Size = New System.Drawing.Size(43, 17)
		Me.check_13.TabIndex = 19
		Me.check_13.Text = "psd"
		Me.check_13.UseVisualStyleBackColor = False
		Me.Check_16.BackColor = System.Drawing.SystemColors.Control
		Me.Check_16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_16.Location = New System.Drawing.Point(120, 16)
		Me.Check_16.Name = "Check_16"
		Me.Check_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_16.Size = New System.Drawing.Size(70, 17)
		Me.Check_16.TabIndex = 17
		Me.Check_16.Text = "Sat(logP)"
		Me.Check_16.UseVisualStyleBackColor = False
		Me.frameIntrusion.BackColor = System.Drawing.SystemColors.Control
		Me.frameIntrusion.Controls.Add(Me.check_10)
		Me.frameIntrusion.Controls.Add(Me.check_8)
		Me.frameIntrusion.Controls.Add(Me.check_9)
		Me.frameIntrusion.Controls.Add(Me.Check_14)
		Me.frameIntrusion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameIntrusion.Location = New System.Drawing.Point(8, 108)
		Me.frameIntrusion.Name = "frameIntrusion"
		Me.frameIntrusion.Padding = New System.Windows.Forms.Padding(0)
		Me.frameIntrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameIntrusion.Size = New System.Drawing.Size(193, 65)
		Me.frameIntrusion.TabIndex = 6
		Me.frameIntrusion.TabStop = False
		Me.frameIntrusion.Text = "intrusion"
		Me.check_10.AutoSize = True
		Me.check_10.BackColor = System.Drawing.SystemColors.Control
		Me.check_10.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_10.Location = New System.Drawing.Point(71, 40)
		Me.check_10.Name = "check_10"
		Me.check_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_10.Size = New System.Drawing.Size(43, 17)
		Me.check_10.TabIndex = 9
		Me.check_10.Text = "psd"
		Me.check_10.UseVisualStyleBackColor = False
		Me.check_8.AutoSize = True
		Me.check_8.BackColor = System.Drawing.SystemColors.Control
		Me.check_8.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_8.Location = New System.Drawing.Point(8, 40)
		Me.check_8.Name = "check_8"
		Me.check_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_8.Size = New System.Drawing.Size(57, 17)
		Me.check_8.TabIndex = 8
		Me.check_8.Text = "dS/dP"
		Me.check_8.UseVisualStyleBackColor = False
		Me.check_9.AutoSize = True
		Me.check_9.BackColor = System.Drawing.SystemColors.Control
		Me.check_9.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.check_9.Location = New System.Drawing.Point(120, 40)
		Me.check_9.Name = "check_9"
		Me.check_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_9.Size = New System.Drawing.Size(69, 17)
		Me.check_9.TabIndex = 10
		Me.check_9.Text = "ds/dlogP"
		Me.check_9.UseVisualStyleBackColor = False
		Me.Check_14.AutoSize = True
		Me.Check_14.BackColor = System.Drawing.SystemColors.Control
		Me.Check_14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_14.Location = New System.Drawing.Point(120, 16)
		Me.Check_14.Name = "Check_14"
		Me.Check_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_14.Size = New System.Drawing.Size(69, 17)
		Me.Check_14.TabIndex = 7
		Me.Check_14.Text = "Sat(logP)"
		Me.Check_14.UseVisualStyleBackColor = False
		Me.FrameData.BackColor = System.Drawing.SystemColors.Control
		Me.FrameData.Controls.Add(Me.Check_11)
		Me.FrameData.Controls.Add(Me.Check_1)
		Me.FrameData.Controls.Add(Me.Check_2)
		Me.FrameData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameData.Location = New System.Drawing.Point(8, 20)
		Me.FrameData.Name = "FrameData"
		Me.FrameData.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameData.Size = New System.Drawing.Size(193, 85)
		Me.FrameData.TabIndex = 1
		Me.FrameData.TabStop = False
		Me.FrameData.Text = "experimental data"
		Me.Check_11.BackColor = System.Drawing.SystemColors.Control
		Me.Check_11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_11.Location = New System.Drawing.Point(48, 40)
		Me.Check_11.Name = "Check_11"
		Me.Check_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_11.Size = New System.Drawing.Size(121, 17)
		Me.Check_11.TabIndex = 3
		Me.Check_11.Text = "Pressure (volume)"
		Me.Check_11.UseVisualStyleBackColor = False
		Me.Check_1.BackColor = System.Drawing.SystemColors.Control
		Me.Check_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_1.Location = New System.Drawing.Point(48, 60)
		Me.Check_1.Name = "Check_1"
		Me.Check_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_1.Size = New System.Drawing.Size(137, 17)
		Me.Check_1.TabIndex = 4
		Me.Check_1.Text = "volume (logPressure)"
		Me.Check_1.UseVisualStyleBackColor = False
		Me.Check_2.BackColor = System.Drawing.SystemColors.Control
		Me.Check_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Check_2.Location = New System.Drawing.Point(48, 20)
		Me.Check_2.Name = "Check_2"
		Me.Check_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_2.Size = New System.Drawing.Size(129, 17)
		Me.Check_2.TabIndex = 2
		Me.Check_2.Text = "Volume (pressure)"
		Me.Check_2.UseVisualStyleBackColor = False
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.CausesValidation = False
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(56, 56)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(97, 25)
		Me.cmdValidate.TabIndex = 5
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(43, 4)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(118, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "all logs are base 10"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(209, 599)
		Me.Controls.Add(Me.Check_34)
		Me.Controls.Add(Me.FramePerm)
		Me.Controls.Add(Me.framePc)
		Me.Controls.Add(Me.checkReticule)
		Me.Controls.Add(Me.frameExtrusion)
		Me.Controls.Add(Me.frame2ndIntrusion)
		Me.Controls.Add(Me.frameIntrusion)
		Me.Controls.Add(Me.FrameData)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPUR_GraphTable_Selection"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "42"
		Me.Text = "graph selection"
		Me.FramePerm.ResumeLayout(False)
		Me.FramePerm.PerformLayout()
		Me.framePc.ResumeLayout(False)
		Me.framePc.PerformLayout()
		Me.frameExtrusion.ResumeLayout(False)
		Me.frameExtrusion.PerformLayout()
		Me.frame2ndIntrusion.ResumeLayout(False)
		Me.frame2ndIntrusion.PerformLayout()
		Me.frameIntrusion.ResumeLayout(False)
		Me.frameIntrusion.PerformLayout()
		Me.FrameData.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
