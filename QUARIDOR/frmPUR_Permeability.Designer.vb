<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPUR_Permeability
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
	Public WithEvents TxtFractal_a3 As System.Windows.Forms.TextBox
	Public WithEvents TxtFractal_a2 As System.Windows.Forms.TextBox
	Public WithEvents cmdcalculate_Fractal As System.Windows.Forms.Button
	Public WithEvents TxtFractal_D3 As System.Windows.Forms.TextBox
	Public WithEvents TxtFractal_D2 As System.Windows.Forms.TextBox
	Public WithEvents CheckFractal_Graph As System.Windows.Forms.CheckBox
	Public WithEvents cmdFit_Fractal As System.Windows.Forms.Button
	Public WithEvents _lbl_0 As System.Windows.Forms.Label
	Public WithEvents _lbl_D_6 As System.Windows.Forms.Label
	Public WithEvents _lblThomeer_10 As System.Windows.Forms.Label
	Public WithEvents _lblFractal_3_9 As System.Windows.Forms.Label
	Public WithEvents _lblFractal_2_7 As System.Windows.Forms.Label
	Public WithEvents FrameFractal As System.Windows.Forms.GroupBox
	Public WithEvents cmdFit As System.Windows.Forms.Button
	Public WithEvents Checkthomeer_Graph As System.Windows.Forms.CheckBox
	Public WithEvents CboThomeer_Vol_U As System.Windows.Forms.ComboBox
	Public WithEvents txtThomeer_Vol As System.Windows.Forms.TextBox
	Public WithEvents txtThomeer_G As System.Windows.Forms.TextBox
	Public WithEvents txtThomeer_Pd As System.Windows.Forms.TextBox
	Public WithEvents CboThomeer_Pd_U As System.Windows.Forms.ComboBox
	Public WithEvents txtThomeer_perm As System.Windows.Forms.TextBox
	Public WithEvents cmdcalculate_Thomeer As System.Windows.Forms.Button
	Public WithEvents _lblThomeer_5 As System.Windows.Forms.Label
	Public WithEvents _lblThomeer_1 As System.Windows.Forms.Label
	Public WithEvents _lblThomeer_3 As System.Windows.Forms.Label
	Public WithEvents _lblThomeer_2 As System.Windows.Forms.Label
	Public WithEvents _lblThomeer_0 As System.Windows.Forms.Label
	Public WithEvents _lblThomeer_4 As System.Windows.Forms.Label
	Public WithEvents FrameThomeer As System.Windows.Forms.GroupBox
	Public WithEvents txtPcInterval_Max As System.Windows.Forms.TextBox
	Public WithEvents txtPcInterval_Min As System.Windows.Forms.TextBox
	Public WithEvents cboPcInterval_U As System.Windows.Forms.ComboBox
	Public WithEvents _lblPc_Interval_0 As System.Windows.Forms.Label
	Public WithEvents _lblPc_Interval_1 As System.Windows.Forms.Label
	Public WithEvents FramePc_Interval As System.Windows.Forms.GroupBox
	Public WithEvents txtSwanson_GasPerm As System.Windows.Forms.TextBox
	Public WithEvents CheckSwanson_Graph As System.Windows.Forms.CheckBox
	Public WithEvents CboPerm_Sat_U As System.Windows.Forms.ComboBox
	Public WithEvents txtSwanson_Sat As System.Windows.Forms.TextBox
	Public WithEvents txtSwanson_All As System.Windows.Forms.TextBox
	Public WithEvents txtSwanson_Pc As System.Windows.Forms.TextBox
	Public WithEvents txtSwanson_Sb As System.Windows.Forms.TextBox
	Public WithEvents txtSwanson_Sandstone As System.Windows.Forms.TextBox
	Public WithEvents txtSwanson_carbonate As System.Windows.Forms.TextBox
	Public WithEvents txtSwanson_radius As System.Windows.Forms.TextBox
	Public WithEvents CboPerm_Sb_U As System.Windows.Forms.ComboBox
	Public WithEvents cboperm_Pc_U As System.Windows.Forms.ComboBox
	Public WithEvents cboPerm_Radius_U As System.Windows.Forms.ComboBox
	Public WithEvents cmdCalculateSwanson As System.Windows.Forms.Button
	Public WithEvents _lblSwanson_8 As System.Windows.Forms.Label
	Public WithEvents _lblSwanson_1 As System.Windows.Forms.Label
	Public WithEvents _lblSwanson_3 As System.Windows.Forms.Label
	Public WithEvents _lblSwanson_2 As System.Windows.Forms.Label
	Public WithEvents _lblSwanson_4 As System.Windows.Forms.Label
	Public WithEvents _lblSwanson_0 As System.Windows.Forms.Label
	Public WithEvents _lblSwanson_5 As System.Windows.Forms.Label
	Public WithEvents _lblSwanson_6 As System.Windows.Forms.Label
	Public WithEvents _lblSwanson_7 As System.Windows.Forms.Label
	Public WithEvents FrameSwanson As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents txtPerm_KT As System.Windows.Forms.TextBox
	Public WithEvents txtperm_ff As System.Windows.Forms.TextBox
	Public WithEvents CheckPerm_ff_default As System.Windows.Forms.CheckBox
	Public WithEvents txtPerm_tube As System.Windows.Forms.TextBox
	Public WithEvents _lblTube_2 As System.Windows.Forms.Label
	Public WithEvents _lblTube_1 As System.Windows.Forms.Label
	Public WithEvents _lblTube_0 As System.Windows.Forms.Label
	Public WithEvents frameTube As System.Windows.Forms.GroupBox
	Public WithEvents txtPerm_Porosity As System.Windows.Forms.TextBox
	Public WithEvents cboPerm_Porosity_U As System.Windows.Forms.ComboBox
	Public WithEvents cboPerm_Permeability_U As System.Windows.Forms.ComboBox
	Public WithEvents Label As System.Windows.Forms.Label
	Public WithEvents lblPermUnit As System.Windows.Forms.Label
	Public WithEvents lblPorosity As System.Windows.Forms.Label
	Public WithEvents lblInfo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.FrameFractal = New System.Windows.Forms.GroupBox
		Me.TxtFractal_a3 = New System.Windows.Forms.TextBox
		Me.TxtFractal_a2 = New System.Windows.Forms.TextBox
		Me.cmdcalculate_Fractal = New System.Windows.Forms.Button
		Me.TxtFractal_D3 = New System.Windows.Forms.TextBox
		Me.TxtFractal_D2 = New System.Windows.Forms.TextBox
		Me.CheckFractal_Graph = New System.Windows.Forms.CheckBox
		Me.cmdFit_Fractal = New System.Windows.Forms.Button
		Me._lbl_0 = New System.Windows.Forms.Label
		Me._lbl_D_6 = New System.Windows.Forms.Label
		Me._lblThomeer_10 = New System.Windows.Forms.Label
		Me._lblFractal_3_9 = New System.Windows.Forms.Label
		Me._lblFractal_2_7 = New System.Windows.Forms.Label
		Me.FrameThomeer = New System.Windows.Forms.GroupBox
		Me.cmdFit = New System.Windows.Forms.Button
		Me.Checkthomeer_Graph = New System.Windows.Forms.CheckBox
		Me.CboThomeer_Vol_U = New System.Windows.Forms.ComboBox
		Me.txtThomeer_Vol = New System.Windows.Forms.TextBox
		Me.txtThomeer_G = New System.Windows.Forms.TextBox
		Me.txtThomeer_Pd = New System.Windows.Forms.TextBox
		Me.CboThomeer_Pd_U = New System.Windows.Forms.ComboBox
		Me.txtThomeer_perm = New System.Windows.Forms.TextBox
		Me.cmdcalculate_Thomeer = New System.Windows.Forms.Button
		Me._lblThomeer_5 = New System.Windows.Forms.Label
		Me._lblThomeer_1 = New System.Windows.Forms.Label
		Me._lblThomeer_3 = New System.Windows.Forms.Label
		Me._lblThomeer_2 = New System.Windows.Forms.Label
		Me._lblThomeer_0 = New System.Windows.Forms.Label
		Me._lblThomeer_4 = New System.Windows.Forms.Label
		Me.FramePc_Interval = New System.Windows.Forms.GroupBox
		Me.txtPcInterval_Max = New System.Windows.Forms.TextBox
		Me.txtPcInterval_Min = New System.Windows.Forms.TextBox
		Me.cboPcInterval_U = New System.Windows.Forms.ComboBox
		Me._lblPc_Interval_0 = New System.Windows.Forms.Label
		Me._lblPc_Interval_1 = New System.Windows.Forms.Label
		Me.FrameSwanson = New System.Windows.Forms.GroupBox
		Me.txtSwanson_GasPerm = New System.Windows.Forms.TextBox
		Me.CheckSwanson_Graph = New System.Windows.Forms.CheckBox
		Me.CboPerm_Sat_U = New System.Windows.Forms.ComboBox
		Me.txtSwanson_Sat = New System.Windows.Forms.TextBox
		Me.txtSwanson_All = New System.Windows.Forms.TextBox
		Me.txtSwanson_Pc = New System.Windows.Forms.TextBox
		Me.txtSwanson_Sb = New System.Windows.Forms.TextBox
		Me.txtSwanson_Sandstone = New System.Windows.Forms.TextBox
		Me.txtSwanson_carbonate = New System.Windows.Forms.TextBox
		Me.txtSwanson_radius = New System.Windows.Forms.TextBox
		Me.CboPerm_Sb_U = New System.Windows.Forms.ComboBox
		Me.cboperm_Pc_U = New System.Windows.Forms.ComboBox
		Me.cboPerm_Radius_U = New System.Windows.Forms.ComboBox
		Me.cmdCalculateSwanson = New System.Windows.Forms.Button
		Me._lblSwanson_8 = New System.Windows.Forms.Label
		Me._lblSwanson_1 = New System.Windows.Forms.Label
		Me._lblSwanson_3 = New System.Windows.Forms.Label
		Me._lblSwanson_2 = New System.Windows.Forms.Label
		Me._lblSwanson_4 = New System.Windows.Forms.Label
		Me._lblSwanson_0 = New System.Windows.Forms.Label
		Me._lblSwanson_5 = New System.Windows.Forms.Label
		Me._lblSwanson_6 = New System.Windows.Forms.Label
		Me._lblSwanson_7 = New System.Windows.Forms.Label
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.frameTube = New System.Windows.Forms.GroupBox
		Me.txtPerm_KT = New System.Windows.Forms.TextBox
		Me.txtperm_ff = New System.Windows.Forms.TextBox
		Me.CheckPerm_ff_default = New System.Windows.Forms.CheckBox
		Me.txtPerm_tube = New System.Windows.Forms.TextBox
		Me._lblTube_2 = New System.Windows.Forms.Label
		Me._lblTube_1 = New System.Windows.Forms.Label
		Me._lblTube_0 = New System.Windows.Forms.Label
		Me.txtPerm_Porosity = New System.Windows.Forms.TextBox
		Me.cboPerm_Porosity_U = New System.Windows.Forms.ComboBox
		Me.cboPerm_Permeability_U = New System.Windows.Forms.ComboBox
		Me.Label = New System.Windows.Forms.Label
		Me.lblPermUnit = New System.Windows.Forms.Label
		Me.lblPorosity = New System.Windows.Forms.Label
		Me.lblInfo = New System.Windows.Forms.Label
		Me.FrameFractal.SuspendLayout()
		Me.FrameThomeer.SuspendLayout()
		Me.FramePc_Interval.SuspendLayout()
		Me.FrameSwanson.SuspendLayout()
		Me.frameTube.SuspendLayout()
		Me.SuspendLayout()
		'
		'FrameFractal
		'
		Me.FrameFractal.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.FrameFractal.Controls.Add(Me.TxtFractal_a3)
		Me.FrameFractal.Controls.Add(Me.TxtFractal_a2)
		Me.FrameFractal.Controls.Add(Me.cmdcalculate_Fractal)
		Me.FrameFractal.Controls.Add(Me.TxtFractal_D3)
		Me.FrameFractal.Controls.Add(Me.TxtFractal_D2)
		Me.FrameFractal.Controls.Add(Me.CheckFractal_Graph)
		Me.FrameFractal.Controls.Add(Me.cmdFit_Fractal)
		Me.FrameFractal.Controls.Add(Me._lbl_0)
		Me.FrameFractal.Controls.Add(Me._lbl_D_6)
		Me.FrameFractal.Controls.Add(Me._lblThomeer_10)
		Me.FrameFractal.Controls.Add(Me._lblFractal_3_9)
		Me.FrameFractal.Controls.Add(Me._lblFractal_2_7)
		Me.FrameFractal.Enabled = False
		Me.FrameFractal.ForeColor = System.Drawing.Color.White
		Me.FrameFractal.Location = New System.Drawing.Point(8, 648)
		Me.FrameFractal.Name = "FrameFractal"
		Me.FrameFractal.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameFractal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameFractal.Size = New System.Drawing.Size(465, 97)
		Me.FrameFractal.TabIndex = 61
		Me.FrameFractal.TabStop = False
		Me.FrameFractal.Text = "Fractal dimension"
		Me.FrameFractal.Visible = False
		'
		'TxtFractal_a3
		'
		Me.TxtFractal_a3.AcceptsReturn = True
		Me.TxtFractal_a3.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.TxtFractal_a3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFractal_a3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFractal_a3.Location = New System.Drawing.Point(152, 64)
		Me.TxtFractal_a3.MaxLength = 0
		Me.TxtFractal_a3.Name = "TxtFractal_a3"
		Me.TxtFractal_a3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFractal_a3.Size = New System.Drawing.Size(57, 20)
		Me.TxtFractal_a3.TabIndex = 72
		Me.TxtFractal_a3.Tag = "read only"
		'
		'TxtFractal_a2
		'
		Me.TxtFractal_a2.AcceptsReturn = True
		Me.TxtFractal_a2.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.TxtFractal_a2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFractal_a2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFractal_a2.Location = New System.Drawing.Point(152, 40)
		Me.TxtFractal_a2.MaxLength = 0
		Me.TxtFractal_a2.Name = "TxtFractal_a2"
		Me.TxtFractal_a2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFractal_a2.Size = New System.Drawing.Size(57, 20)
		Me.TxtFractal_a2.TabIndex = 71
		Me.TxtFractal_a2.Tag = "read only"
		'
		'cmdcalculate_Fractal
		'
		Me.cmdcalculate_Fractal.BackColor = System.Drawing.SystemColors.Control
		Me.cmdcalculate_Fractal.CausesValidation = False
		Me.cmdcalculate_Fractal.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdcalculate_Fractal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdcalculate_Fractal.Location = New System.Drawing.Point(312, 56)
		Me.cmdcalculate_Fractal.Name = "cmdcalculate_Fractal"
		Me.cmdcalculate_Fractal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdcalculate_Fractal.Size = New System.Drawing.Size(65, 25)
		Me.cmdcalculate_Fractal.TabIndex = 66
		Me.cmdcalculate_Fractal.Text = "calculate"
		Me.cmdcalculate_Fractal.UseVisualStyleBackColor = False
		'
		'TxtFractal_D3
		'
		Me.TxtFractal_D3.AcceptsReturn = True
		Me.TxtFractal_D3.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.TxtFractal_D3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFractal_D3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFractal_D3.Location = New System.Drawing.Point(232, 64)
		Me.TxtFractal_D3.MaxLength = 0
		Me.TxtFractal_D3.Name = "TxtFractal_D3"
		Me.TxtFractal_D3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFractal_D3.Size = New System.Drawing.Size(57, 20)
		Me.TxtFractal_D3.TabIndex = 65
		Me.TxtFractal_D3.Tag = "read only"
		'
		'TxtFractal_D2
		'
		Me.TxtFractal_D2.AcceptsReturn = True
		Me.TxtFractal_D2.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.TxtFractal_D2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFractal_D2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFractal_D2.Location = New System.Drawing.Point(232, 40)
		Me.TxtFractal_D2.MaxLength = 0
		Me.TxtFractal_D2.Name = "TxtFractal_D2"
		Me.TxtFractal_D2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFractal_D2.Size = New System.Drawing.Size(57, 20)
		Me.TxtFractal_D2.TabIndex = 64
		Me.TxtFractal_D2.Tag = "read only"
		'
		'CheckFractal_Graph
		'
		Me.CheckFractal_Graph.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.CheckFractal_Graph.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckFractal_Graph.Checked = True
		Me.CheckFractal_Graph.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckFractal_Graph.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckFractal_Graph.ForeColor = System.Drawing.Color.White
		Me.CheckFractal_Graph.Location = New System.Drawing.Point(388, 23)
		Me.CheckFractal_Graph.Name = "CheckFractal_Graph"
		Me.CheckFractal_Graph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckFractal_Graph.Size = New System.Drawing.Size(57, 17)
		Me.CheckFractal_Graph.TabIndex = 63
		Me.CheckFractal_Graph.Text = "graph"
		Me.CheckFractal_Graph.UseVisualStyleBackColor = False
		'
		'cmdFit_Fractal
		'
		Me.cmdFit_Fractal.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFit_Fractal.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit_Fractal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit_Fractal.Location = New System.Drawing.Point(392, 56)
		Me.cmdFit_Fractal.Name = "cmdFit_Fractal"
		Me.cmdFit_Fractal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit_Fractal.Size = New System.Drawing.Size(61, 25)
		Me.cmdFit_Fractal.TabIndex = 62
		Me.cmdFit_Fractal.Text = "Fit"
		Me.cmdFit_Fractal.UseVisualStyleBackColor = False
		'
		'_lbl_0
		'
		Me._lbl_0.BackColor = System.Drawing.Color.Transparent
		Me._lbl_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lbl_0.Location = New System.Drawing.Point(168, 16)
		Me._lbl_0.Name = "_lbl_0"
		Me._lbl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_0.Size = New System.Drawing.Size(17, 17)
		Me._lbl_0.TabIndex = 73
		Me._lbl_0.Text = "a"
		'
		'_lbl_D_6
		'
		Me._lbl_D_6.BackColor = System.Drawing.Color.Transparent
		Me._lbl_D_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lbl_D_6.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lbl_D_6.Location = New System.Drawing.Point(224, 16)
		Me._lbl_D_6.Name = "_lbl_D_6"
		Me._lbl_D_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lbl_D_6.Size = New System.Drawing.Size(81, 17)
		Me._lbl_D_6.TabIndex = 70
		Me._lbl_D_6.Text = "Fractal Dim"
		'
		'_lblThomeer_10
		'
		Me._lblThomeer_10.BackColor = System.Drawing.Color.Transparent
		Me._lblThomeer_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblThomeer_10.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblThomeer_10.Location = New System.Drawing.Point(48, 24)
		Me._lblThomeer_10.Name = "_lblThomeer_10"
		Me._lblThomeer_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblThomeer_10.Size = New System.Drawing.Size(57, 17)
		Me._lblThomeer_10.TabIndex = 69
		Me._lblThomeer_10.Text = "result"
		'
		'_lblFractal_3_9
		'
		Me._lblFractal_3_9.BackColor = System.Drawing.Color.Transparent
		Me._lblFractal_3_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFractal_3_9.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblFractal_3_9.Location = New System.Drawing.Point(8, 64)
		Me._lblFractal_3_9.Name = "_lblFractal_3_9"
		Me._lblFractal_3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFractal_3_9.Size = New System.Drawing.Size(161, 17)
		Me._lblFractal_3_9.TabIndex = 68
		Me._lblFractal_3_9.Text = "S(Hg) = a Pc^(D-3)"
		'
		'_lblFractal_2_7
		'
		Me._lblFractal_2_7.BackColor = System.Drawing.Color.Transparent
		Me._lblFractal_2_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFractal_2_7.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblFractal_2_7.Location = New System.Drawing.Point(8, 40)
		Me._lblFractal_2_7.Name = "_lblFractal_2_7"
		Me._lblFractal_2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFractal_2_7.Size = New System.Drawing.Size(145, 17)
		Me._lblFractal_2_7.TabIndex = 67
		Me._lblFractal_2_7.Text = "S(Hg) = a Pc^(D-2)"
		'
		'FrameThomeer
		'
		Me.FrameThomeer.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.FrameThomeer.Controls.Add(Me.cmdFit)
		Me.FrameThomeer.Controls.Add(Me.Checkthomeer_Graph)
		Me.FrameThomeer.Controls.Add(Me.CboThomeer_Vol_U)
		Me.FrameThomeer.Controls.Add(Me.txtThomeer_Vol)
		Me.FrameThomeer.Controls.Add(Me.txtThomeer_G)
		Me.FrameThomeer.Controls.Add(Me.txtThomeer_Pd)
		Me.FrameThomeer.Controls.Add(Me.CboThomeer_Pd_U)
		Me.FrameThomeer.Controls.Add(Me.txtThomeer_perm)
		Me.FrameThomeer.Controls.Add(Me.cmdcalculate_Thomeer)
		Me.FrameThomeer.Controls.Add(Me._lblThomeer_5)
		Me.FrameThomeer.Controls.Add(Me._lblThomeer_1)
		Me.FrameThomeer.Controls.Add(Me._lblThomeer_3)
		Me.FrameThomeer.Controls.Add(Me._lblThomeer_2)
		Me.FrameThomeer.Controls.Add(Me._lblThomeer_0)
		Me.FrameThomeer.Controls.Add(Me._lblThomeer_4)
		Me.FrameThomeer.ForeColor = System.Drawing.Color.White
		Me.FrameThomeer.Location = New System.Drawing.Point(4, 384)
		Me.FrameThomeer.Name = "FrameThomeer"
		Me.FrameThomeer.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameThomeer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameThomeer.Size = New System.Drawing.Size(465, 113)
		Me.FrameThomeer.TabIndex = 45
		Me.FrameThomeer.TabStop = False
		Me.FrameThomeer.Text = "Thomeer"
		'
		'cmdFit
		'
		Me.cmdFit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit.Location = New System.Drawing.Point(388, 80)
		Me.cmdFit.Name = "cmdFit"
		Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit.Size = New System.Drawing.Size(61, 25)
		Me.cmdFit.TabIndex = 60
		Me.cmdFit.Text = "Fit"
		Me.cmdFit.UseVisualStyleBackColor = False
		'
		'Checkthomeer_Graph
		'
		Me.Checkthomeer_Graph.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.Checkthomeer_Graph.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Checkthomeer_Graph.Cursor = System.Windows.Forms.Cursors.Default
		Me.Checkthomeer_Graph.ForeColor = System.Drawing.Color.White
		Me.Checkthomeer_Graph.Location = New System.Drawing.Point(392, 51)
		Me.Checkthomeer_Graph.Name = "Checkthomeer_Graph"
		Me.Checkthomeer_Graph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Checkthomeer_Graph.Size = New System.Drawing.Size(57, 17)
		Me.Checkthomeer_Graph.TabIndex = 50
		Me.Checkthomeer_Graph.Text = "graph"
		Me.Checkthomeer_Graph.UseVisualStyleBackColor = False
		'
		'CboThomeer_Vol_U
		'
		Me.CboThomeer_Vol_U.BackColor = System.Drawing.SystemColors.Window
		Me.CboThomeer_Vol_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.CboThomeer_Vol_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboThomeer_Vol_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CboThomeer_Vol_U.Location = New System.Drawing.Point(208, 40)
		Me.CboThomeer_Vol_U.Name = "CboThomeer_Vol_U"
		Me.CboThomeer_Vol_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CboThomeer_Vol_U.Size = New System.Drawing.Size(73, 21)
		Me.CboThomeer_Vol_U.TabIndex = 52
		'
		'txtThomeer_Vol
		'
		Me.txtThomeer_Vol.AcceptsReturn = True
		Me.txtThomeer_Vol.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtThomeer_Vol.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtThomeer_Vol.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThomeer_Vol.Location = New System.Drawing.Point(136, 40)
		Me.txtThomeer_Vol.MaxLength = 0
		Me.txtThomeer_Vol.Name = "txtThomeer_Vol"
		Me.txtThomeer_Vol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtThomeer_Vol.Size = New System.Drawing.Size(57, 20)
		Me.txtThomeer_Vol.TabIndex = 51
		Me.txtThomeer_Vol.Tag = "read only"
		'
		'txtThomeer_G
		'
		Me.txtThomeer_G.AcceptsReturn = True
		Me.txtThomeer_G.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtThomeer_G.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtThomeer_G.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThomeer_G.Location = New System.Drawing.Point(136, 88)
		Me.txtThomeer_G.MaxLength = 0
		Me.txtThomeer_G.Name = "txtThomeer_G"
		Me.txtThomeer_G.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtThomeer_G.Size = New System.Drawing.Size(57, 20)
		Me.txtThomeer_G.TabIndex = 57
		Me.txtThomeer_G.Tag = "read only"
		'
		'txtThomeer_Pd
		'
		Me.txtThomeer_Pd.AcceptsReturn = True
		Me.txtThomeer_Pd.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtThomeer_Pd.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtThomeer_Pd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThomeer_Pd.Location = New System.Drawing.Point(136, 64)
		Me.txtThomeer_Pd.MaxLength = 0
		Me.txtThomeer_Pd.Name = "txtThomeer_Pd"
		Me.txtThomeer_Pd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtThomeer_Pd.Size = New System.Drawing.Size(57, 20)
		Me.txtThomeer_Pd.TabIndex = 54
		Me.txtThomeer_Pd.Tag = "read only"
		'
		'CboThomeer_Pd_U
		'
		Me.CboThomeer_Pd_U.BackColor = System.Drawing.SystemColors.Window
		Me.CboThomeer_Pd_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.CboThomeer_Pd_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboThomeer_Pd_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CboThomeer_Pd_U.Location = New System.Drawing.Point(208, 64)
		Me.CboThomeer_Pd_U.Name = "CboThomeer_Pd_U"
		Me.CboThomeer_Pd_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CboThomeer_Pd_U.Size = New System.Drawing.Size(73, 21)
		Me.CboThomeer_Pd_U.TabIndex = 55
		'
		'txtThomeer_perm
		'
		Me.txtThomeer_perm.AcceptsReturn = True
		Me.txtThomeer_perm.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtThomeer_perm.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtThomeer_perm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtThomeer_perm.Location = New System.Drawing.Point(392, 24)
		Me.txtThomeer_perm.MaxLength = 0
		Me.txtThomeer_perm.Name = "txtThomeer_perm"
		Me.txtThomeer_perm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtThomeer_perm.Size = New System.Drawing.Size(57, 20)
		Me.txtThomeer_perm.TabIndex = 48
		Me.txtThomeer_perm.Tag = "read only"
		'
		'cmdcalculate_Thomeer
		'
		Me.cmdcalculate_Thomeer.BackColor = System.Drawing.SystemColors.Control
		Me.cmdcalculate_Thomeer.CausesValidation = False
		Me.cmdcalculate_Thomeer.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdcalculate_Thomeer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdcalculate_Thomeer.Location = New System.Drawing.Point(304, 80)
		Me.cmdcalculate_Thomeer.Name = "cmdcalculate_Thomeer"
		Me.cmdcalculate_Thomeer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdcalculate_Thomeer.Size = New System.Drawing.Size(73, 25)
		Me.cmdcalculate_Thomeer.TabIndex = 59
		Me.cmdcalculate_Thomeer.Text = "calculate"
		Me.cmdcalculate_Thomeer.UseVisualStyleBackColor = False
		'
		'_lblThomeer_5
		'
		Me._lblThomeer_5.BackColor = System.Drawing.Color.Transparent
		Me._lblThomeer_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblThomeer_5.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblThomeer_5.Location = New System.Drawing.Point(208, 88)
		Me._lblThomeer_5.Name = "_lblThomeer_5"
		Me._lblThomeer_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblThomeer_5.Size = New System.Drawing.Size(97, 25)
		Me._lblThomeer_5.TabIndex = 58
		Me._lblThomeer_5.Text = "dimensionless"
		'
		'_lblThomeer_1
		'
		Me._lblThomeer_1.BackColor = System.Drawing.Color.Transparent
		Me._lblThomeer_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblThomeer_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblThomeer_1.Location = New System.Drawing.Point(26, 42)
		Me._lblThomeer_1.Name = "_lblThomeer_1"
		Me._lblThomeer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblThomeer_1.Size = New System.Drawing.Size(101, 20)
		Me._lblThomeer_1.TabIndex = 49
		Me._lblThomeer_1.Text = "frac Vol at P_inf"
		'
		'_lblThomeer_3
		'
		Me._lblThomeer_3.BackColor = System.Drawing.Color.Transparent
		Me._lblThomeer_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblThomeer_3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblThomeer_3.Location = New System.Drawing.Point(65, 89)
		Me._lblThomeer_3.Name = "_lblThomeer_3"
		Me._lblThomeer_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblThomeer_3.Size = New System.Drawing.Size(33, 17)
		Me._lblThomeer_3.TabIndex = 56
		Me._lblThomeer_3.Text = "G"
		'
		'_lblThomeer_2
		'
		Me._lblThomeer_2.BackColor = System.Drawing.Color.Transparent
		Me._lblThomeer_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblThomeer_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblThomeer_2.Location = New System.Drawing.Point(32, 64)
		Me._lblThomeer_2.Name = "_lblThomeer_2"
		Me._lblThomeer_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblThomeer_2.Size = New System.Drawing.Size(89, 17)
		Me._lblThomeer_2.TabIndex = 53
		Me._lblThomeer_2.Text = "Pd (entry Pc)"
		'
		'_lblThomeer_0
		'
		Me._lblThomeer_0.BackColor = System.Drawing.Color.Transparent
		Me._lblThomeer_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblThomeer_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblThomeer_0.Location = New System.Drawing.Point(147, 17)
		Me._lblThomeer_0.Name = "_lblThomeer_0"
		Me._lblThomeer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblThomeer_0.Size = New System.Drawing.Size(57, 17)
		Me._lblThomeer_0.TabIndex = 46
		Me._lblThomeer_0.Text = "result"
		'
		'_lblThomeer_4
		'
		Me._lblThomeer_4.BackColor = System.Drawing.Color.Transparent
		Me._lblThomeer_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblThomeer_4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblThomeer_4.Location = New System.Drawing.Point(300, 24)
		Me._lblThomeer_4.Name = "_lblThomeer_4"
		Me._lblThomeer_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblThomeer_4.Size = New System.Drawing.Size(81, 17)
		Me._lblThomeer_4.TabIndex = 47
		Me._lblThomeer_4.Text = "permeability"
		Me._lblThomeer_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'FramePc_Interval
		'
		Me.FramePc_Interval.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.FramePc_Interval.Controls.Add(Me.txtPcInterval_Max)
		Me.FramePc_Interval.Controls.Add(Me.txtPcInterval_Min)
		Me.FramePc_Interval.Controls.Add(Me.cboPcInterval_U)
		Me.FramePc_Interval.Controls.Add(Me._lblPc_Interval_0)
		Me.FramePc_Interval.Controls.Add(Me._lblPc_Interval_1)
		Me.FramePc_Interval.ForeColor = System.Drawing.Color.White
		Me.FramePc_Interval.Location = New System.Drawing.Point(4, 160)
		Me.FramePc_Interval.Name = "FramePc_Interval"
		Me.FramePc_Interval.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePc_Interval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePc_Interval.Size = New System.Drawing.Size(465, 65)
		Me.FramePc_Interval.TabIndex = 15
		Me.FramePc_Interval.TabStop = False
		Me.FramePc_Interval.Text = "Pc interval"
		'
		'txtPcInterval_Max
		'
		Me.txtPcInterval_Max.AcceptsReturn = True
		Me.txtPcInterval_Max.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcInterval_Max.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcInterval_Max.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcInterval_Max.Location = New System.Drawing.Point(304, 32)
		Me.txtPcInterval_Max.MaxLength = 0
		Me.txtPcInterval_Max.Name = "txtPcInterval_Max"
		Me.txtPcInterval_Max.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcInterval_Max.Size = New System.Drawing.Size(57, 20)
		Me.txtPcInterval_Max.TabIndex = 19
		Me.txtPcInterval_Max.Tag = "write"
		Me.txtPcInterval_Max.Text = "Text1"
		'
		'txtPcInterval_Min
		'
		Me.txtPcInterval_Min.AcceptsReturn = True
		Me.txtPcInterval_Min.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcInterval_Min.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcInterval_Min.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcInterval_Min.Location = New System.Drawing.Point(184, 32)
		Me.txtPcInterval_Min.MaxLength = 0
		Me.txtPcInterval_Min.Name = "txtPcInterval_Min"
		Me.txtPcInterval_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcInterval_Min.Size = New System.Drawing.Size(57, 20)
		Me.txtPcInterval_Min.TabIndex = 17
		Me.txtPcInterval_Min.Tag = "write"
		Me.txtPcInterval_Min.Text = "Text1"
		'
		'cboPcInterval_U
		'
		Me.cboPcInterval_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboPcInterval_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPcInterval_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPcInterval_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPcInterval_U.Location = New System.Drawing.Point(376, 32)
		Me.cboPcInterval_U.Name = "cboPcInterval_U"
		Me.cboPcInterval_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPcInterval_U.Size = New System.Drawing.Size(73, 21)
		Me.cboPcInterval_U.TabIndex = 20
		'
		'_lblPc_Interval_0
		'
		Me._lblPc_Interval_0.BackColor = System.Drawing.Color.Transparent
		Me._lblPc_Interval_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPc_Interval_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblPc_Interval_0.Location = New System.Drawing.Point(8, 24)
		Me._lblPc_Interval_0.Name = "_lblPc_Interval_0"
		Me._lblPc_Interval_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPc_Interval_0.Size = New System.Drawing.Size(161, 33)
		Me._lblPc_Interval_0.TabIndex = 16
		Me._lblPc_Interval_0.Text = "for Swanson and other methods based on Pc curves"
		'
		'_lblPc_Interval_1
		'
		Me._lblPc_Interval_1.BackColor = System.Drawing.Color.Transparent
		Me._lblPc_Interval_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPc_Interval_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblPc_Interval_1.Location = New System.Drawing.Point(248, 32)
		Me._lblPc_Interval_1.Name = "_lblPc_Interval_1"
		Me._lblPc_Interval_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPc_Interval_1.Size = New System.Drawing.Size(49, 17)
		Me._lblPc_Interval_1.TabIndex = 18
		Me._lblPc_Interval_1.Text = "< Pc  <"
		'
		'FrameSwanson
		'
		Me.FrameSwanson.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.FrameSwanson.Controls.Add(Me.txtSwanson_GasPerm)
		Me.FrameSwanson.Controls.Add(Me.CheckSwanson_Graph)
		Me.FrameSwanson.Controls.Add(Me.CboPerm_Sat_U)
		Me.FrameSwanson.Controls.Add(Me.txtSwanson_Sat)
		Me.FrameSwanson.Controls.Add(Me.txtSwanson_All)
		Me.FrameSwanson.Controls.Add(Me.txtSwanson_Pc)
		Me.FrameSwanson.Controls.Add(Me.txtSwanson_Sb)
		Me.FrameSwanson.Controls.Add(Me.txtSwanson_Sandstone)
		Me.FrameSwanson.Controls.Add(Me.txtSwanson_carbonate)
		Me.FrameSwanson.Controls.Add(Me.txtSwanson_radius)
		Me.FrameSwanson.Controls.Add(Me.CboPerm_Sb_U)
		Me.FrameSwanson.Controls.Add(Me.cboperm_Pc_U)
		Me.FrameSwanson.Controls.Add(Me.cboPerm_Radius_U)
		Me.FrameSwanson.Controls.Add(Me.cmdCalculateSwanson)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_8)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_1)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_3)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_2)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_4)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_0)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_5)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_6)
		Me.FrameSwanson.Controls.Add(Me._lblSwanson_7)
		Me.FrameSwanson.ForeColor = System.Drawing.Color.White
		Me.FrameSwanson.Location = New System.Drawing.Point(4, 232)
		Me.FrameSwanson.Name = "FrameSwanson"
		Me.FrameSwanson.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameSwanson.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameSwanson.Size = New System.Drawing.Size(465, 145)
		Me.FrameSwanson.TabIndex = 21
		Me.FrameSwanson.TabStop = False
		Me.FrameSwanson.Text = "Swanson"
		'
		'txtSwanson_GasPerm
		'
		Me.txtSwanson_GasPerm.AcceptsReturn = True
		Me.txtSwanson_GasPerm.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtSwanson_GasPerm.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSwanson_GasPerm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSwanson_GasPerm.Location = New System.Drawing.Point(392, 88)
		Me.txtSwanson_GasPerm.MaxLength = 0
		Me.txtSwanson_GasPerm.Name = "txtSwanson_GasPerm"
		Me.txtSwanson_GasPerm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSwanson_GasPerm.Size = New System.Drawing.Size(57, 20)
		Me.txtSwanson_GasPerm.TabIndex = 38
		Me.txtSwanson_GasPerm.Tag = "read only"
		'
		'CheckSwanson_Graph
		'
		Me.CheckSwanson_Graph.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.CheckSwanson_Graph.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckSwanson_Graph.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckSwanson_Graph.ForeColor = System.Drawing.Color.White
		Me.CheckSwanson_Graph.Location = New System.Drawing.Point(392, 120)
		Me.CheckSwanson_Graph.Name = "CheckSwanson_Graph"
		Me.CheckSwanson_Graph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckSwanson_Graph.Size = New System.Drawing.Size(57, 17)
		Me.CheckSwanson_Graph.TabIndex = 43
		Me.CheckSwanson_Graph.Text = "graph"
		Me.CheckSwanson_Graph.UseVisualStyleBackColor = False
		'
		'CboPerm_Sat_U
		'
		Me.CboPerm_Sat_U.BackColor = System.Drawing.SystemColors.Window
		Me.CboPerm_Sat_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.CboPerm_Sat_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboPerm_Sat_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CboPerm_Sat_U.Location = New System.Drawing.Point(176, 40)
		Me.CboPerm_Sat_U.Name = "CboPerm_Sat_U"
		Me.CboPerm_Sat_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CboPerm_Sat_U.Size = New System.Drawing.Size(73, 21)
		Me.CboPerm_Sat_U.TabIndex = 26
		'
		'txtSwanson_Sat
		'
		Me.txtSwanson_Sat.AcceptsReturn = True
		Me.txtSwanson_Sat.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtSwanson_Sat.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSwanson_Sat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSwanson_Sat.Location = New System.Drawing.Point(88, 40)
		Me.txtSwanson_Sat.MaxLength = 0
		Me.txtSwanson_Sat.Name = "txtSwanson_Sat"
		Me.txtSwanson_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSwanson_Sat.Size = New System.Drawing.Size(57, 20)
		Me.txtSwanson_Sat.TabIndex = 25
		Me.txtSwanson_Sat.Tag = "read only"
		'
		'txtSwanson_All
		'
		Me.txtSwanson_All.AcceptsReturn = True
		Me.txtSwanson_All.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtSwanson_All.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSwanson_All.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSwanson_All.Location = New System.Drawing.Point(392, 16)
		Me.txtSwanson_All.MaxLength = 0
		Me.txtSwanson_All.Name = "txtSwanson_All"
		Me.txtSwanson_All.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSwanson_All.Size = New System.Drawing.Size(57, 20)
		Me.txtSwanson_All.TabIndex = 23
		Me.txtSwanson_All.Tag = "read only"
		'
		'txtSwanson_Pc
		'
		Me.txtSwanson_Pc.AcceptsReturn = True
		Me.txtSwanson_Pc.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtSwanson_Pc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSwanson_Pc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSwanson_Pc.Location = New System.Drawing.Point(88, 88)
		Me.txtSwanson_Pc.MaxLength = 0
		Me.txtSwanson_Pc.Name = "txtSwanson_Pc"
		Me.txtSwanson_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSwanson_Pc.Size = New System.Drawing.Size(57, 20)
		Me.txtSwanson_Pc.TabIndex = 36
		Me.txtSwanson_Pc.Tag = "read only"
		'
		'txtSwanson_Sb
		'
		Me.txtSwanson_Sb.AcceptsReturn = True
		Me.txtSwanson_Sb.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtSwanson_Sb.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSwanson_Sb.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSwanson_Sb.Location = New System.Drawing.Point(88, 64)
		Me.txtSwanson_Sb.MaxLength = 0
		Me.txtSwanson_Sb.Name = "txtSwanson_Sb"
		Me.txtSwanson_Sb.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSwanson_Sb.Size = New System.Drawing.Size(57, 20)
		Me.txtSwanson_Sb.TabIndex = 31
		Me.txtSwanson_Sb.Tag = "read only"
		'
		'txtSwanson_Sandstone
		'
		Me.txtSwanson_Sandstone.AcceptsReturn = True
		Me.txtSwanson_Sandstone.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtSwanson_Sandstone.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSwanson_Sandstone.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSwanson_Sandstone.Location = New System.Drawing.Point(392, 64)
		Me.txtSwanson_Sandstone.MaxLength = 0
		Me.txtSwanson_Sandstone.Name = "txtSwanson_Sandstone"
		Me.txtSwanson_Sandstone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSwanson_Sandstone.Size = New System.Drawing.Size(57, 20)
		Me.txtSwanson_Sandstone.TabIndex = 34
		Me.txtSwanson_Sandstone.Tag = "read only"
		'
		'txtSwanson_carbonate
		'
		Me.txtSwanson_carbonate.AcceptsReturn = True
		Me.txtSwanson_carbonate.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtSwanson_carbonate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSwanson_carbonate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSwanson_carbonate.Location = New System.Drawing.Point(392, 40)
		Me.txtSwanson_carbonate.MaxLength = 0
		Me.txtSwanson_carbonate.Name = "txtSwanson_carbonate"
		Me.txtSwanson_carbonate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSwanson_carbonate.Size = New System.Drawing.Size(57, 20)
		Me.txtSwanson_carbonate.TabIndex = 27
		Me.txtSwanson_carbonate.Tag = "read only"
		'
		'txtSwanson_radius
		'
		Me.txtSwanson_radius.AcceptsReturn = True
		Me.txtSwanson_radius.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtSwanson_radius.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSwanson_radius.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSwanson_radius.Location = New System.Drawing.Point(88, 112)
		Me.txtSwanson_radius.MaxLength = 0
		Me.txtSwanson_radius.Name = "txtSwanson_radius"
		Me.txtSwanson_radius.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSwanson_radius.Size = New System.Drawing.Size(57, 20)
		Me.txtSwanson_radius.TabIndex = 41
		Me.txtSwanson_radius.Tag = "read only"
		'
		'CboPerm_Sb_U
		'
		Me.CboPerm_Sb_U.BackColor = System.Drawing.SystemColors.Window
		Me.CboPerm_Sb_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.CboPerm_Sb_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboPerm_Sb_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CboPerm_Sb_U.Location = New System.Drawing.Point(176, 64)
		Me.CboPerm_Sb_U.Name = "CboPerm_Sb_U"
		Me.CboPerm_Sb_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CboPerm_Sb_U.Size = New System.Drawing.Size(73, 21)
		Me.CboPerm_Sb_U.TabIndex = 32
		'
		'cboperm_Pc_U
		'
		Me.cboperm_Pc_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboperm_Pc_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboperm_Pc_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboperm_Pc_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboperm_Pc_U.Location = New System.Drawing.Point(176, 88)
		Me.cboperm_Pc_U.Name = "cboperm_Pc_U"
		Me.cboperm_Pc_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboperm_Pc_U.Size = New System.Drawing.Size(73, 21)
		Me.cboperm_Pc_U.TabIndex = 37
		'
		'cboPerm_Radius_U
		'
		Me.cboPerm_Radius_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboPerm_Radius_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPerm_Radius_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPerm_Radius_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPerm_Radius_U.Location = New System.Drawing.Point(176, 112)
		Me.cboPerm_Radius_U.Name = "cboPerm_Radius_U"
		Me.cboPerm_Radius_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPerm_Radius_U.Size = New System.Drawing.Size(73, 21)
		Me.cboPerm_Radius_U.TabIndex = 42
		'
		'cmdCalculateSwanson
		'
		Me.cmdCalculateSwanson.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalculateSwanson.CausesValidation = False
		Me.cmdCalculateSwanson.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculateSwanson.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculateSwanson.Location = New System.Drawing.Point(304, 112)
		Me.cmdCalculateSwanson.Name = "cmdCalculateSwanson"
		Me.cmdCalculateSwanson.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculateSwanson.Size = New System.Drawing.Size(73, 25)
		Me.cmdCalculateSwanson.TabIndex = 44
		Me.cmdCalculateSwanson.Text = "calculate"
		Me.cmdCalculateSwanson.UseVisualStyleBackColor = False
		'
		'_lblSwanson_8
		'
		Me._lblSwanson_8.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_8.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_8.Location = New System.Drawing.Point(312, 88)
		Me._lblSwanson_8.Name = "_lblSwanson_8"
		Me._lblSwanson_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_8.Size = New System.Drawing.Size(73, 17)
		Me._lblSwanson_8.TabIndex = 40
		Me._lblSwanson_8.Text = "gas perm"
		Me._lblSwanson_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblSwanson_1
		'
		Me._lblSwanson_1.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_1.Location = New System.Drawing.Point(24, 40)
		Me._lblSwanson_1.Name = "_lblSwanson_1"
		Me._lblSwanson_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_1.Size = New System.Drawing.Size(60, 17)
		Me._lblSwanson_1.TabIndex = 24
		Me._lblSwanson_1.Text = "Saturation"
		'
		'_lblSwanson_3
		'
		Me._lblSwanson_3.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_3.Location = New System.Drawing.Point(32, 88)
		Me._lblSwanson_3.Name = "_lblSwanson_3"
		Me._lblSwanson_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_3.Size = New System.Drawing.Size(33, 17)
		Me._lblSwanson_3.TabIndex = 35
		Me._lblSwanson_3.Text = "Pc"
		'
		'_lblSwanson_2
		'
		Me._lblSwanson_2.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_2.Location = New System.Drawing.Point(24, 64)
		Me._lblSwanson_2.Name = "_lblSwanson_2"
		Me._lblSwanson_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_2.Size = New System.Drawing.Size(49, 17)
		Me._lblSwanson_2.TabIndex = 28
		Me._lblSwanson_2.Text = "S_bulk"
		'
		'_lblSwanson_4
		'
		Me._lblSwanson_4.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_4.Location = New System.Drawing.Point(24, 112)
		Me._lblSwanson_4.Name = "_lblSwanson_4"
		Me._lblSwanson_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_4.Size = New System.Drawing.Size(49, 17)
		Me._lblSwanson_4.TabIndex = 39
		Me._lblSwanson_4.Text = "radius"
		'
		'_lblSwanson_0
		'
		Me._lblSwanson_0.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_0.Location = New System.Drawing.Point(103, 16)
		Me._lblSwanson_0.Name = "_lblSwanson_0"
		Me._lblSwanson_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_0.Size = New System.Drawing.Size(57, 17)
		Me._lblSwanson_0.TabIndex = 22
		Me._lblSwanson_0.Text = "result"
		'
		'_lblSwanson_5
		'
		Me._lblSwanson_5.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_5.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_5.Location = New System.Drawing.Point(304, 16)
		Me._lblSwanson_5.Name = "_lblSwanson_5"
		Me._lblSwanson_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_5.Size = New System.Drawing.Size(81, 17)
		Me._lblSwanson_5.TabIndex = 29
		Me._lblSwanson_5.Text = "all samples"
		Me._lblSwanson_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblSwanson_6
		'
		Me._lblSwanson_6.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_6.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_6.Location = New System.Drawing.Point(304, 40)
		Me._lblSwanson_6.Name = "_lblSwanson_6"
		Me._lblSwanson_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_6.Size = New System.Drawing.Size(81, 17)
		Me._lblSwanson_6.TabIndex = 30
		Me._lblSwanson_6.Text = "carbonates"
		Me._lblSwanson_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblSwanson_7
		'
		Me._lblSwanson_7.BackColor = System.Drawing.Color.Transparent
		Me._lblSwanson_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSwanson_7.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblSwanson_7.Location = New System.Drawing.Point(312, 64)
		Me._lblSwanson_7.Name = "_lblSwanson_7"
		Me._lblSwanson_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSwanson_7.Size = New System.Drawing.Size(73, 17)
		Me._lblSwanson_7.TabIndex = 33
		Me._lblSwanson_7.Text = "sandstones"
		Me._lblSwanson_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.CausesValidation = False
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(716, 172)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(63, 37)
		Me.cmdValidate.TabIndex = 14
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'frameTube
		'
		Me.frameTube.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.frameTube.Controls.Add(Me.txtPerm_KT)
		Me.frameTube.Controls.Add(Me.txtperm_ff)
		Me.frameTube.Controls.Add(Me.CheckPerm_ff_default)
		Me.frameTube.Controls.Add(Me.txtPerm_tube)
		Me.frameTube.Controls.Add(Me._lblTube_2)
		Me.frameTube.Controls.Add(Me._lblTube_1)
		Me.frameTube.Controls.Add(Me._lblTube_0)
		Me.frameTube.ForeColor = System.Drawing.Color.White
		Me.frameTube.Location = New System.Drawing.Point(4, 64)
		Me.frameTube.Name = "frameTube"
		Me.frameTube.Padding = New System.Windows.Forms.Padding(0)
		Me.frameTube.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameTube.Size = New System.Drawing.Size(465, 89)
		Me.frameTube.TabIndex = 6
		Me.frameTube.TabStop = False
		Me.frameTube.Text = "models based on formation factor"
		'
		'txtPerm_KT
		'
		Me.txtPerm_KT.AcceptsReturn = True
		Me.txtPerm_KT.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtPerm_KT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPerm_KT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPerm_KT.Location = New System.Drawing.Point(392, 56)
		Me.txtPerm_KT.MaxLength = 0
		Me.txtPerm_KT.Name = "txtPerm_KT"
		Me.txtPerm_KT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPerm_KT.Size = New System.Drawing.Size(57, 20)
		Me.txtPerm_KT.TabIndex = 13
		Me.txtPerm_KT.Tag = "read only"
		'
		'txtperm_ff
		'
		Me.txtperm_ff.AcceptsReturn = True
		Me.txtperm_ff.BackColor = System.Drawing.SystemColors.Window
		Me.txtperm_ff.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtperm_ff.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtperm_ff.Location = New System.Drawing.Point(136, 56)
		Me.txtperm_ff.MaxLength = 0
		Me.txtperm_ff.Name = "txtperm_ff"
		Me.txtperm_ff.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtperm_ff.Size = New System.Drawing.Size(57, 20)
		Me.txtperm_ff.TabIndex = 10
		Me.txtperm_ff.Tag = "write"
		Me.txtperm_ff.Text = "Text1"
		'
		'CheckPerm_ff_default
		'
		Me.CheckPerm_ff_default.AutoSize = True
		Me.CheckPerm_ff_default.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.CheckPerm_ff_default.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPerm_ff_default.ForeColor = System.Drawing.Color.White
		Me.CheckPerm_ff_default.Location = New System.Drawing.Point(64, 32)
		Me.CheckPerm_ff_default.Name = "CheckPerm_ff_default"
		Me.CheckPerm_ff_default.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPerm_ff_default.Size = New System.Drawing.Size(102, 17)
		Me.CheckPerm_ff_default.TabIndex = 7
		Me.CheckPerm_ff_default.Text = "default: phi ^ - 2"
		Me.CheckPerm_ff_default.UseVisualStyleBackColor = False
		'
		'txtPerm_tube
		'
		Me.txtPerm_tube.AcceptsReturn = True
		Me.txtPerm_tube.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtPerm_tube.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPerm_tube.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPerm_tube.Location = New System.Drawing.Point(392, 32)
		Me.txtPerm_tube.MaxLength = 0
		Me.txtPerm_tube.Name = "txtPerm_tube"
		Me.txtPerm_tube.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPerm_tube.Size = New System.Drawing.Size(57, 20)
		Me.txtPerm_tube.TabIndex = 9
		Me.txtPerm_tube.Tag = "read only"
		'
		'_lblTube_2
		'
		Me._lblTube_2.BackColor = System.Drawing.Color.Transparent
		Me._lblTube_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTube_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblTube_2.Location = New System.Drawing.Point(244, 56)
		Me._lblTube_2.Name = "_lblTube_2"
		Me._lblTube_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTube_2.Size = New System.Drawing.Size(137, 20)
		Me._lblTube_2.TabIndex = 12
		Me._lblTube_2.Text = "Katz Thompson"
		Me._lblTube_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTube_1
		'
		Me._lblTube_1.BackColor = System.Drawing.Color.Transparent
		Me._lblTube_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTube_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblTube_1.Location = New System.Drawing.Point(268, 32)
		Me._lblTube_1.Name = "_lblTube_1"
		Me._lblTube_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTube_1.Size = New System.Drawing.Size(113, 17)
		Me._lblTube_1.TabIndex = 8
		Me._lblTube_1.Text = "tube model"
		Me._lblTube_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTube_0
		'
		Me._lblTube_0.BackColor = System.Drawing.Color.Transparent
		Me._lblTube_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTube_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblTube_0.Location = New System.Drawing.Point(21, 57)
		Me._lblTube_0.Name = "_lblTube_0"
		Me._lblTube_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTube_0.Size = New System.Drawing.Size(113, 17)
		Me._lblTube_0.TabIndex = 11
		Me._lblTube_0.Text = "formation factor"
		Me._lblTube_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtPerm_Porosity
		'
		Me.txtPerm_Porosity.AcceptsReturn = True
		Me.txtPerm_Porosity.BackColor = System.Drawing.SystemColors.Window
		Me.txtPerm_Porosity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPerm_Porosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPerm_Porosity.Location = New System.Drawing.Point(136, 35)
		Me.txtPerm_Porosity.MaxLength = 0
		Me.txtPerm_Porosity.Name = "txtPerm_Porosity"
		Me.txtPerm_Porosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPerm_Porosity.Size = New System.Drawing.Size(57, 20)
		Me.txtPerm_Porosity.TabIndex = 3
		Me.txtPerm_Porosity.Tag = "write"
		Me.txtPerm_Porosity.Text = "Text1"
		'
		'cboPerm_Porosity_U
		'
		Me.cboPerm_Porosity_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboPerm_Porosity_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPerm_Porosity_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPerm_Porosity_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPerm_Porosity_U.Location = New System.Drawing.Point(224, 34)
		Me.cboPerm_Porosity_U.Name = "cboPerm_Porosity_U"
		Me.cboPerm_Porosity_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPerm_Porosity_U.Size = New System.Drawing.Size(73, 21)
		Me.cboPerm_Porosity_U.TabIndex = 4
		'
		'cboPerm_Permeability_U
		'
		Me.cboPerm_Permeability_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboPerm_Permeability_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPerm_Permeability_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPerm_Permeability_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPerm_Permeability_U.Location = New System.Drawing.Point(336, 34)
		Me.cboPerm_Permeability_U.Name = "cboPerm_Permeability_U"
		Me.cboPerm_Permeability_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPerm_Permeability_U.Size = New System.Drawing.Size(97, 21)
		Me.cboPerm_Permeability_U.TabIndex = 5
		'
		'Label
		'
		Me.Label.BackColor = System.Drawing.SystemColors.Control
		Me.Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label.Enabled = False
		Me.Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label.Location = New System.Drawing.Point(128, 544)
		Me.Label.Name = "Label"
		Me.Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label.Size = New System.Drawing.Size(225, 17)
		Me.Label.TabIndex = 74
		Me.Label.Text = "Fractal dimension under development"
		Me.Label.Visible = False
		'
		'lblPermUnit
		'
		Me.lblPermUnit.BackColor = System.Drawing.Color.Transparent
		Me.lblPermUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPermUnit.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblPermUnit.Location = New System.Drawing.Point(336, 8)
		Me.lblPermUnit.Name = "lblPermUnit"
		Me.lblPermUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPermUnit.Size = New System.Drawing.Size(137, 25)
		Me.lblPermUnit.TabIndex = 1
		Me.lblPermUnit.Text = "permeability unit"
		'
		'lblPorosity
		'
		Me.lblPorosity.BackColor = System.Drawing.Color.Transparent
		Me.lblPorosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPorosity.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblPorosity.Location = New System.Drawing.Point(55, 36)
		Me.lblPorosity.Name = "lblPorosity"
		Me.lblPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPorosity.Size = New System.Drawing.Size(65, 17)
		Me.lblPorosity.TabIndex = 2
		Me.lblPorosity.Text = "porosity"
		Me.lblPorosity.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblInfo
		'
		Me.lblInfo.BackColor = System.Drawing.Color.Transparent
		Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblInfo.Location = New System.Drawing.Point(8, 8)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo.Size = New System.Drawing.Size(305, 17)
		Me.lblInfo.TabIndex = 0
		Me.lblInfo.Text = "permeability is calculated for intrusion only"
		'
		'frmPUR_Permeability
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromARGB(0, 128, 128)
		Me.ClientSize = New System.Drawing.Size(891, 742)
		Me.Controls.Add(Me.FrameFractal)
		Me.Controls.Add(Me.FrameThomeer)
		Me.Controls.Add(Me.FramePc_Interval)
		Me.Controls.Add(Me.FrameSwanson)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.frameTube)
		Me.Controls.Add(Me.txtPerm_Porosity)
		Me.Controls.Add(Me.cboPerm_Porosity_U)
		Me.Controls.Add(Me.cboPerm_Permeability_U)
		Me.Controls.Add(Me.Label)
		Me.Controls.Add(Me.lblPermUnit)
		Me.Controls.Add(Me.lblPorosity)
		Me.Controls.Add(Me.lblInfo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPUR_Permeability"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "59"
		Me.Text = "Permeability"
		Me.FrameFractal.ResumeLayout(False)
		Me.FrameFractal.PerformLayout()
		Me.FrameThomeer.ResumeLayout(False)
		Me.FrameThomeer.PerformLayout()
		Me.FramePc_Interval.ResumeLayout(False)
		Me.FramePc_Interval.PerformLayout()
		Me.FrameSwanson.ResumeLayout(False)
		Me.FrameSwanson.PerformLayout()
		Me.frameTube.ResumeLayout(False)
		Me.frameTube.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
