Partial Class frmTPF_Optim_Pc
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.checkDisplayBounds = New System.Windows.Forms.CheckBox
		Me.checkGraphPc = New System.Windows.Forms.CheckBox
		Me.FrameLogBeta = New System.Windows.Forms.GroupBox
		Me.cboLogbeta_Pressure_U = New System.Windows.Forms.ComboBox
		Me.FrameLogBeta_So = New System.Windows.Forms.Panel
		Me._TextUpValue_3 = New System.Windows.Forms.TextBox
		Me._TextLowValue_3 = New System.Windows.Forms.TextBox
		Me.txtLogBeta_So_final = New System.Windows.Forms.TextBox
		Me.checkLogBeta_So_Fit = New System.Windows.Forms.CheckBox
		Me.txtLogBeta_So_initial = New System.Windows.Forms.TextBox
		Me.FrameLogBeta_Beta = New System.Windows.Forms.Panel
		Me._TextUpValue_2 = New System.Windows.Forms.TextBox
		Me._TextLowValue_2 = New System.Windows.Forms.TextBox
		Me.txtLogBeta_beta_final = New System.Windows.Forms.TextBox
		Me.txtLogBeta_beta_initial = New System.Windows.Forms.TextBox
		Me.checkLogBeta_Beta_Fit = New System.Windows.Forms.CheckBox
		Me.FrameLogBeta_Pt = New System.Windows.Forms.Panel
		Me._TextUpValue_1 = New System.Windows.Forms.TextBox
		Me._TextLowValue_1 = New System.Windows.Forms.TextBox
		Me.txtLogBeta_Pt_final = New System.Windows.Forms.TextBox
		Me.checkLogBeta_Pt_Fit = New System.Windows.Forms.CheckBox
		Me.txtLogBeta_Pt_initial = New System.Windows.Forms.TextBox
		Me.FrameLogBeta_Po = New System.Windows.Forms.Panel
		Me.txtLogBeta_Po_Initial = New System.Windows.Forms.TextBox
		Me.checkLogBeta_Po_Fit = New System.Windows.Forms.CheckBox
		Me.txtLogBeta_Po_final = New System.Windows.Forms.TextBox
		Me._TextLowValue_0 = New System.Windows.Forms.TextBox
		Me._TextUpValue_0 = New System.Windows.Forms.TextBox
		Me.optionLogBeta_Threshold_SMin = New System.Windows.Forms.RadioButton
		Me.optionLogBeta_Threshold_SMax = New System.Windows.Forms.RadioButton
		Me.optionLogBeta_NoThreshold = New System.Windows.Forms.RadioButton
		Me.lblUnit = New System.Windows.Forms.Label
		Me.lblUpper = New System.Windows.Forms.Label
		Me.lblLower = New System.Windows.Forms.Label
		Me.lblColonnes = New System.Windows.Forms.Label
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.FramePcLET = New System.Windows.Forms.GroupBox
		Me.FramePcLET_LSpon = New System.Windows.Forms.Panel
		Me._TextLETUpValue_6 = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_6 = New System.Windows.Forms.TextBox
		Me.txtPcLET_LSpon_Final = New System.Windows.Forms.TextBox
		Me.checkPcLET_Lspon = New System.Windows.Forms.CheckBox
		Me.txtPcLET_LSpon_Initial = New System.Windows.Forms.TextBox
		Me.FramePcLET_TForced = New System.Windows.Forms.Panel
		Me._TextLETUpValue_5 = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_5 = New System.Windows.Forms.TextBox
		Me.txtPcLET_TForced_Final = New System.Windows.Forms.TextBox
		Me.checkPcLET_Tforced = New System.Windows.Forms.CheckBox
		Me.txtPcLET_TForced_Initial = New System.Windows.Forms.TextBox
		Me.FramePcLET_ESpon = New System.Windows.Forms.Panel
		Me._TextLETUpValue_7 = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_7 = New System.Windows.Forms.TextBox
		Me.txtPcLET_ESpon_Final = New System.Windows.Forms.TextBox
		Me.checkPcLET_Espon = New System.Windows.Forms.CheckBox
		Me.txtPcLET_ESpon_Initial = New System.Windows.Forms.TextBox
		Me.FramePcLET_TSpon = New System.Windows.Forms.Panel
		Me._TextLETUpValue_8 = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_8 = New System.Windows.Forms.TextBox
		Me.txtPcLET_TSpon_Final = New System.Windows.Forms.TextBox
		Me.checkPcLET_Tspon = New System.Windows.Forms.CheckBox
		Me.txtPcLET_TSpon_Initial = New System.Windows.Forms.TextBox
		Me.FramePcLET_EForced = New System.Windows.Forms.Panel
		Me._TextLETUpValue_4 = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_4 = New System.Windows.Forms.TextBox
		Me.txtPcLET_EForced_Final = New System.Windows.Forms.TextBox
		Me.checkPcLET_Eforced = New System.Windows.Forms.CheckBox
		Me.txtPcLET_EForced_Initial = New System.Windows.Forms.TextBox
		Me.cboPcLET_Pressure_U = New System.Windows.Forms.ComboBox
		Me.FramePcLET_LForced = New System.Windows.Forms.Panel
		Me._TextLETUpValue_3 = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_3 = New System.Windows.Forms.TextBox
		Me.txtPcLET_LForced_Final = New System.Windows.Forms.TextBox
		Me.checkPcLET_Lforced = New System.Windows.Forms.CheckBox
		Me.txtPcLET_LForced_Initial = New System.Windows.Forms.TextBox
		Me.FramePcLET_Pmin = New System.Windows.Forms.Panel
		Me._TextLETUpValue_2 = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_2 = New System.Windows.Forms.TextBox
		Me.txtPcLET_Pmin_Final = New System.Windows.Forms.TextBox
		Me.txtPcLET_Pmin_Initial = New System.Windows.Forms.TextBox
		Me.checkPcLET_Pmin = New System.Windows.Forms.CheckBox
		Me.FramePcLET_Pt = New System.Windows.Forms.Panel
		Me._TextLETUpValue_1 = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_1 = New System.Windows.Forms.TextBox
		Me.txtPcLET_Pt_Final = New System.Windows.Forms.TextBox
		Me.checkPcLET_Pt = New System.Windows.Forms.CheckBox
		Me.txtPcLET_Pt_Initial = New System.Windows.Forms.TextBox
		Me.FramePcLET_Pmax = New System.Windows.Forms.Panel
		Me.txtPcLET_Pmax_Initial = New System.Windows.Forms.TextBox
		Me.checkPcLET_Pmax = New System.Windows.Forms.CheckBox
		Me.txtPcLET_Pmax_Final = New System.Windows.Forms.TextBox
		Me._TextLETLowValue_0 = New System.Windows.Forms.TextBox
		Me._TextLETUpValue_0 = New System.Windows.Forms.TextBox
		Me.lblUnitLET = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.FrameLogBeta.SuspendLayout()
		Me.FrameLogBeta_So.SuspendLayout()
		Me.FrameLogBeta_Beta.SuspendLayout()
		Me.FrameLogBeta_Pt.SuspendLayout()
		Me.FrameLogBeta_Po.SuspendLayout()
		Me.FramePcLET.SuspendLayout()
		Me.FramePcLET_LSpon.SuspendLayout()
		Me.FramePcLET_TForced.SuspendLayout()
		Me.FramePcLET_ESpon.SuspendLayout()
		Me.FramePcLET_TSpon.SuspendLayout()
		Me.FramePcLET_EForced.SuspendLayout()
		Me.FramePcLET_LForced.SuspendLayout()
		Me.FramePcLET_Pmin.SuspendLayout()
		Me.FramePcLET_Pt.SuspendLayout()
		Me.FramePcLET_Pmax.SuspendLayout()
		Me.SuspendLayout()
		'
		'checkDisplayBounds
		'
		Me.checkDisplayBounds.BackColor = System.Drawing.SystemColors.Control
		Me.checkDisplayBounds.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkDisplayBounds.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkDisplayBounds.Location = New System.Drawing.Point(136, 248)
		Me.checkDisplayBounds.Name = "checkDisplayBounds"
		Me.checkDisplayBounds.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkDisplayBounds.Size = New System.Drawing.Size(97, 22)
		Me.checkDisplayBounds.TabIndex = 35
		Me.checkDisplayBounds.Text = "display bounds"
		Me.checkDisplayBounds.UseVisualStyleBackColor = False
		'
		'checkGraphPc
		'
		Me.checkGraphPc.BackColor = System.Drawing.SystemColors.Control
		Me.checkGraphPc.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkGraphPc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkGraphPc.Location = New System.Drawing.Point(24, 248)
		Me.checkGraphPc.Name = "checkGraphPc"
		Me.checkGraphPc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkGraphPc.Size = New System.Drawing.Size(91, 22)
		Me.checkGraphPc.TabIndex = 34
		Me.checkGraphPc.Text = "show graph"
		Me.checkGraphPc.UseVisualStyleBackColor = False
		'
		'FrameLogBeta
		'
		Me.FrameLogBeta.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.FrameLogBeta.Controls.Add(Me.cboLogbeta_Pressure_U)
		Me.FrameLogBeta.Controls.Add(Me.FrameLogBeta_So)
		Me.FrameLogBeta.Controls.Add(Me.FrameLogBeta_Beta)
		Me.FrameLogBeta.Controls.Add(Me.FrameLogBeta_Pt)
		Me.FrameLogBeta.Controls.Add(Me.FrameLogBeta_Po)
		Me.FrameLogBeta.Controls.Add(Me.optionLogBeta_Threshold_SMin)
		Me.FrameLogBeta.Controls.Add(Me.optionLogBeta_Threshold_SMax)
		Me.FrameLogBeta.Controls.Add(Me.optionLogBeta_NoThreshold)
		Me.FrameLogBeta.Controls.Add(Me.lblUnit)
		Me.FrameLogBeta.Controls.Add(Me.lblUpper)
		Me.FrameLogBeta.Controls.Add(Me.lblLower)
		Me.FrameLogBeta.Controls.Add(Me.lblColonnes)
		Me.FrameLogBeta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameLogBeta.Location = New System.Drawing.Point(302, 23)
		Me.FrameLogBeta.Name = "FrameLogBeta"
		Me.FrameLogBeta.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameLogBeta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLogBeta.Size = New System.Drawing.Size(359, 235)
		Me.FrameLogBeta.TabIndex = 0
		Me.FrameLogBeta.TabStop = False
		Me.FrameLogBeta.Text = "log(S^beta)"
		Me.FrameLogBeta.Visible = False
		'
		'cboLogbeta_Pressure_U
		'
		Me.cboLogbeta_Pressure_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboLogbeta_Pressure_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboLogbeta_Pressure_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboLogbeta_Pressure_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboLogbeta_Pressure_U.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me.cboLogbeta_Pressure_U.Location = New System.Drawing.Point(162, 44)
		Me.cboLogbeta_Pressure_U.Name = "cboLogbeta_Pressure_U"
		Me.cboLogbeta_Pressure_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboLogbeta_Pressure_U.Size = New System.Drawing.Size(65, 21)
		Me.cboLogbeta_Pressure_U.TabIndex = 5
		'
		'FrameLogBeta_So
		'
		Me.FrameLogBeta_So.BackColor = System.Drawing.SystemColors.Control
		Me.FrameLogBeta_So.Controls.Add(Me._TextUpValue_3)
		Me.FrameLogBeta_So.Controls.Add(Me._TextLowValue_3)
		Me.FrameLogBeta_So.Controls.Add(Me.txtLogBeta_So_final)
		Me.FrameLogBeta_So.Controls.Add(Me.checkLogBeta_So_Fit)
		Me.FrameLogBeta_So.Controls.Add(Me.txtLogBeta_So_initial)
		Me.FrameLogBeta_So.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameLogBeta_So.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameLogBeta_So.Location = New System.Drawing.Point(2, 192)
		Me.FrameLogBeta_So.Name = "FrameLogBeta_So"
		Me.FrameLogBeta_So.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLogBeta_So.Size = New System.Drawing.Size(355, 29)
		Me.FrameLogBeta_So.TabIndex = 27
		'
		'_TextUpValue_3
		'
		Me._TextUpValue_3.AcceptsReturn = True
		Me._TextUpValue_3.BackColor = System.Drawing.SystemColors.Window
		Me._TextUpValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextUpValue_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextUpValue_3.Location = New System.Drawing.Point(304, 5)
		Me._TextUpValue_3.MaxLength = 0
		Me._TextUpValue_3.Name = "_TextUpValue_3"
		Me._TextUpValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextUpValue_3.Size = New System.Drawing.Size(46, 20)
		Me._TextUpValue_3.TabIndex = 32
		'
		'_TextLowValue_3
		'
		Me._TextLowValue_3.AcceptsReturn = True
		Me._TextLowValue_3.BackColor = System.Drawing.SystemColors.Window
		Me._TextLowValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLowValue_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLowValue_3.Location = New System.Drawing.Point(260, 5)
		Me._TextLowValue_3.MaxLength = 0
		Me._TextLowValue_3.Name = "_TextLowValue_3"
		Me._TextLowValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLowValue_3.Size = New System.Drawing.Size(46, 20)
		Me._TextLowValue_3.TabIndex = 31
		Me._TextLowValue_3.Text = "0.00e+0"
		'
		'txtLogBeta_So_final
		'
		Me.txtLogBeta_So_final.AcceptsReturn = True
		Me.txtLogBeta_So_final.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogBeta_So_final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogBeta_So_final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogBeta_So_final.Location = New System.Drawing.Point(188, 5)
		Me.txtLogBeta_So_final.MaxLength = 0
		Me.txtLogBeta_So_final.Name = "txtLogBeta_So_final"
		Me.txtLogBeta_So_final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogBeta_So_final.Size = New System.Drawing.Size(57, 20)
		Me.txtLogBeta_So_final.TabIndex = 30
		Me.txtLogBeta_So_final.TabStop = False
		Me.txtLogBeta_So_final.Text = "0"
		'
		'checkLogBeta_So_Fit
		'
		Me.checkLogBeta_So_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkLogBeta_So_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkLogBeta_So_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkLogBeta_So_Fit.Location = New System.Drawing.Point(4, 9)
		Me.checkLogBeta_So_Fit.Name = "checkLogBeta_So_Fit"
		Me.checkLogBeta_So_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkLogBeta_So_Fit.Size = New System.Drawing.Size(113, 16)
		Me.checkLogBeta_So_Fit.TabIndex = 28
		Me.checkLogBeta_So_Fit.Text = "So (sat at Pc=0)"
		Me.checkLogBeta_So_Fit.UseVisualStyleBackColor = False
		'
		'txtLogBeta_So_initial
		'
		Me.txtLogBeta_So_initial.AcceptsReturn = True
		Me.txtLogBeta_So_initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogBeta_So_initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogBeta_So_initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogBeta_So_initial.Location = New System.Drawing.Point(124, 5)
		Me.txtLogBeta_So_initial.MaxLength = 0
		Me.txtLogBeta_So_initial.Name = "txtLogBeta_So_initial"
		Me.txtLogBeta_So_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogBeta_So_initial.Size = New System.Drawing.Size(57, 20)
		Me.txtLogBeta_So_initial.TabIndex = 29
		Me.txtLogBeta_So_initial.Text = "1"
		'
		'FrameLogBeta_Beta
		'
		Me.FrameLogBeta_Beta.BackColor = System.Drawing.SystemColors.Control
		Me.FrameLogBeta_Beta.Controls.Add(Me._TextUpValue_2)
		Me.FrameLogBeta_Beta.Controls.Add(Me._TextLowValue_2)
		Me.FrameLogBeta_Beta.Controls.Add(Me.txtLogBeta_beta_final)
		Me.FrameLogBeta_Beta.Controls.Add(Me.txtLogBeta_beta_initial)
		Me.FrameLogBeta_Beta.Controls.Add(Me.checkLogBeta_Beta_Fit)
		Me.FrameLogBeta_Beta.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameLogBeta_Beta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameLogBeta_Beta.Location = New System.Drawing.Point(2, 160)
		Me.FrameLogBeta_Beta.Name = "FrameLogBeta_Beta"
		Me.FrameLogBeta_Beta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLogBeta_Beta.Size = New System.Drawing.Size(355, 29)
		Me.FrameLogBeta_Beta.TabIndex = 21
		'
		'_TextUpValue_2
		'
		Me._TextUpValue_2.AcceptsReturn = True
		Me._TextUpValue_2.BackColor = System.Drawing.SystemColors.Window
		Me._TextUpValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextUpValue_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextUpValue_2.Location = New System.Drawing.Point(304, 5)
		Me._TextUpValue_2.MaxLength = 0
		Me._TextUpValue_2.Name = "_TextUpValue_2"
		Me._TextUpValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextUpValue_2.Size = New System.Drawing.Size(46, 20)
		Me._TextUpValue_2.TabIndex = 26
		'
		'_TextLowValue_2
		'
		Me._TextLowValue_2.AcceptsReturn = True
		Me._TextLowValue_2.BackColor = System.Drawing.SystemColors.Window
		Me._TextLowValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLowValue_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLowValue_2.Location = New System.Drawing.Point(260, 5)
		Me._TextLowValue_2.MaxLength = 0
		Me._TextLowValue_2.Name = "_TextLowValue_2"
		Me._TextLowValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLowValue_2.Size = New System.Drawing.Size(46, 20)
		Me._TextLowValue_2.TabIndex = 25
		Me._TextLowValue_2.Text = "0.00e+0"
		'
		'txtLogBeta_beta_final
		'
		Me.txtLogBeta_beta_final.AcceptsReturn = True
		Me.txtLogBeta_beta_final.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogBeta_beta_final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogBeta_beta_final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogBeta_beta_final.Location = New System.Drawing.Point(188, 6)
		Me.txtLogBeta_beta_final.MaxLength = 0
		Me.txtLogBeta_beta_final.Name = "txtLogBeta_beta_final"
		Me.txtLogBeta_beta_final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogBeta_beta_final.Size = New System.Drawing.Size(57, 20)
		Me.txtLogBeta_beta_final.TabIndex = 24
		Me.txtLogBeta_beta_final.TabStop = False
		Me.txtLogBeta_beta_final.Text = "0"
		'
		'txtLogBeta_beta_initial
		'
		Me.txtLogBeta_beta_initial.AcceptsReturn = True
		Me.txtLogBeta_beta_initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogBeta_beta_initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogBeta_beta_initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogBeta_beta_initial.Location = New System.Drawing.Point(124, 6)
		Me.txtLogBeta_beta_initial.MaxLength = 0
		Me.txtLogBeta_beta_initial.Name = "txtLogBeta_beta_initial"
		Me.txtLogBeta_beta_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogBeta_beta_initial.Size = New System.Drawing.Size(57, 20)
		Me.txtLogBeta_beta_initial.TabIndex = 23
		Me.txtLogBeta_beta_initial.Text = "1"
		'
		'checkLogBeta_Beta_Fit
		'
		Me.checkLogBeta_Beta_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkLogBeta_Beta_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkLogBeta_Beta_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkLogBeta_Beta_Fit.Location = New System.Drawing.Point(4, 9)
		Me.checkLogBeta_Beta_Fit.Name = "checkLogBeta_Beta_Fit"
		Me.checkLogBeta_Beta_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkLogBeta_Beta_Fit.Size = New System.Drawing.Size(113, 16)
		Me.checkLogBeta_Beta_Fit.TabIndex = 22
		Me.checkLogBeta_Beta_Fit.Text = "beta  (skewness)"
		Me.checkLogBeta_Beta_Fit.UseVisualStyleBackColor = False
		'
		'FrameLogBeta_Pt
		'
		Me.FrameLogBeta_Pt.BackColor = System.Drawing.SystemColors.Control
		Me.FrameLogBeta_Pt.Controls.Add(Me._TextUpValue_1)
		Me.FrameLogBeta_Pt.Controls.Add(Me._TextLowValue_1)
		Me.FrameLogBeta_Pt.Controls.Add(Me.txtLogBeta_Pt_final)
		Me.FrameLogBeta_Pt.Controls.Add(Me.checkLogBeta_Pt_Fit)
		Me.FrameLogBeta_Pt.Controls.Add(Me.txtLogBeta_Pt_initial)
		Me.FrameLogBeta_Pt.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameLogBeta_Pt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameLogBeta_Pt.Location = New System.Drawing.Point(2, 134)
		Me.FrameLogBeta_Pt.Name = "FrameLogBeta_Pt"
		Me.FrameLogBeta_Pt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLogBeta_Pt.Size = New System.Drawing.Size(355, 29)
		Me.FrameLogBeta_Pt.TabIndex = 15
		'
		'_TextUpValue_1
		'
		Me._TextUpValue_1.AcceptsReturn = True
		Me._TextUpValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextUpValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextUpValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextUpValue_1.Location = New System.Drawing.Point(304, 5)
		Me._TextUpValue_1.MaxLength = 0
		Me._TextUpValue_1.Name = "_TextUpValue_1"
		Me._TextUpValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextUpValue_1.Size = New System.Drawing.Size(46, 20)
		Me._TextUpValue_1.TabIndex = 20
		'
		'_TextLowValue_1
		'
		Me._TextLowValue_1.AcceptsReturn = True
		Me._TextLowValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextLowValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLowValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLowValue_1.Location = New System.Drawing.Point(260, 5)
		Me._TextLowValue_1.MaxLength = 0
		Me._TextLowValue_1.Name = "_TextLowValue_1"
		Me._TextLowValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLowValue_1.Size = New System.Drawing.Size(46, 20)
		Me._TextLowValue_1.TabIndex = 19
		Me._TextLowValue_1.Text = "0.00e+0"
		'
		'txtLogBeta_Pt_final
		'
		Me.txtLogBeta_Pt_final.AcceptsReturn = True
		Me.txtLogBeta_Pt_final.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogBeta_Pt_final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogBeta_Pt_final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogBeta_Pt_final.Location = New System.Drawing.Point(188, 4)
		Me.txtLogBeta_Pt_final.MaxLength = 0
		Me.txtLogBeta_Pt_final.Name = "txtLogBeta_Pt_final"
		Me.txtLogBeta_Pt_final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogBeta_Pt_final.Size = New System.Drawing.Size(57, 20)
		Me.txtLogBeta_Pt_final.TabIndex = 18
		Me.txtLogBeta_Pt_final.TabStop = False
		Me.txtLogBeta_Pt_final.Text = "0"
		'
		'checkLogBeta_Pt_Fit
		'
		Me.checkLogBeta_Pt_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkLogBeta_Pt_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkLogBeta_Pt_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkLogBeta_Pt_Fit.Location = New System.Drawing.Point(4, 7)
		Me.checkLogBeta_Pt_Fit.Name = "checkLogBeta_Pt_Fit"
		Me.checkLogBeta_Pt_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkLogBeta_Pt_Fit.Size = New System.Drawing.Size(117, 18)
		Me.checkLogBeta_Pt_Fit.TabIndex = 16
		Me.checkLogBeta_Pt_Fit.Text = "Pt threshold"
		Me.checkLogBeta_Pt_Fit.UseVisualStyleBackColor = False
		'
		'txtLogBeta_Pt_initial
		'
		Me.txtLogBeta_Pt_initial.AcceptsReturn = True
		Me.txtLogBeta_Pt_initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogBeta_Pt_initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogBeta_Pt_initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogBeta_Pt_initial.Location = New System.Drawing.Point(124, 4)
		Me.txtLogBeta_Pt_initial.MaxLength = 0
		Me.txtLogBeta_Pt_initial.Name = "txtLogBeta_Pt_initial"
		Me.txtLogBeta_Pt_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogBeta_Pt_initial.Size = New System.Drawing.Size(57, 20)
		Me.txtLogBeta_Pt_initial.TabIndex = 17
		Me.txtLogBeta_Pt_initial.Text = "0"
		'
		'FrameLogBeta_Po
		'
		Me.FrameLogBeta_Po.BackColor = System.Drawing.SystemColors.Control
		Me.FrameLogBeta_Po.Controls.Add(Me.txtLogBeta_Po_Initial)
		Me.FrameLogBeta_Po.Controls.Add(Me.checkLogBeta_Po_Fit)
		Me.FrameLogBeta_Po.Controls.Add(Me.txtLogBeta_Po_final)
		Me.FrameLogBeta_Po.Controls.Add(Me._TextLowValue_0)
		Me.FrameLogBeta_Po.Controls.Add(Me._TextUpValue_0)
		Me.FrameLogBeta_Po.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameLogBeta_Po.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameLogBeta_Po.Location = New System.Drawing.Point(2, 106)
		Me.FrameLogBeta_Po.Name = "FrameLogBeta_Po"
		Me.FrameLogBeta_Po.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLogBeta_Po.Size = New System.Drawing.Size(355, 29)
		Me.FrameLogBeta_Po.TabIndex = 9
		'
		'txtLogBeta_Po_Initial
		'
		Me.txtLogBeta_Po_Initial.AcceptsReturn = True
		Me.txtLogBeta_Po_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogBeta_Po_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogBeta_Po_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogBeta_Po_Initial.Location = New System.Drawing.Point(124, 4)
		Me.txtLogBeta_Po_Initial.MaxLength = 0
		Me.txtLogBeta_Po_Initial.Name = "txtLogBeta_Po_Initial"
		Me.txtLogBeta_Po_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogBeta_Po_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtLogBeta_Po_Initial.TabIndex = 11
		Me.txtLogBeta_Po_Initial.Text = "0.01"
		'
		'checkLogBeta_Po_Fit
		'
		Me.checkLogBeta_Po_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkLogBeta_Po_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkLogBeta_Po_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkLogBeta_Po_Fit.Location = New System.Drawing.Point(4, 8)
		Me.checkLogBeta_Po_Fit.Name = "checkLogBeta_Po_Fit"
		Me.checkLogBeta_Po_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkLogBeta_Po_Fit.Size = New System.Drawing.Size(113, 17)
		Me.checkLogBeta_Po_Fit.TabIndex = 10
		Me.checkLogBeta_Po_Fit.Text = "Po (magnitude)"
		Me.checkLogBeta_Po_Fit.UseVisualStyleBackColor = False
		'
		'txtLogBeta_Po_final
		'
		Me.txtLogBeta_Po_final.AcceptsReturn = True
		Me.txtLogBeta_Po_final.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtLogBeta_Po_final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogBeta_Po_final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogBeta_Po_final.Location = New System.Drawing.Point(188, 4)
		Me.txtLogBeta_Po_final.MaxLength = 0
		Me.txtLogBeta_Po_final.Name = "txtLogBeta_Po_final"
		Me.txtLogBeta_Po_final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogBeta_Po_final.Size = New System.Drawing.Size(57, 20)
		Me.txtLogBeta_Po_final.TabIndex = 12
		Me.txtLogBeta_Po_final.TabStop = False
		Me.txtLogBeta_Po_final.Text = "0.01"
		'
		'_TextLowValue_0
		'
		Me._TextLowValue_0.AcceptsReturn = True
		Me._TextLowValue_0.BackColor = System.Drawing.SystemColors.Window
		Me._TextLowValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLowValue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLowValue_0.Location = New System.Drawing.Point(260, 5)
		Me._TextLowValue_0.MaxLength = 0
		Me._TextLowValue_0.Name = "_TextLowValue_0"
		Me._TextLowValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLowValue_0.Size = New System.Drawing.Size(46, 20)
		Me._TextLowValue_0.TabIndex = 13
		Me._TextLowValue_0.Text = "0.00e+0"
		'
		'_TextUpValue_0
		'
		Me._TextUpValue_0.AcceptsReturn = True
		Me._TextUpValue_0.BackColor = System.Drawing.SystemColors.Window
		Me._TextUpValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextUpValue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextUpValue_0.Location = New System.Drawing.Point(304, 5)
		Me._TextUpValue_0.MaxLength = 0
		Me._TextUpValue_0.Name = "_TextUpValue_0"
		Me._TextUpValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextUpValue_0.Size = New System.Drawing.Size(46, 20)
		Me._TextUpValue_0.TabIndex = 14
		'
		'optionLogBeta_Threshold_SMin
		'
		Me.optionLogBeta_Threshold_SMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
		Me.optionLogBeta_Threshold_SMin.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLogBeta_Threshold_SMin.Enabled = false
		Me.optionLogBeta_Threshold_SMin.ForeColor = System.Drawing.Color.Black
		Me.optionLogBeta_Threshold_SMin.Location = New System.Drawing.Point(18, 26)
		Me.optionLogBeta_Threshold_SMin.Name = "optionLogBeta_Threshold_SMin"
		Me.optionLogBeta_Threshold_SMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLogBeta_Threshold_SMin.Size = New System.Drawing.Size(105, 17)
		Me.optionLogBeta_Threshold_SMin.TabIndex = 1
		Me.optionLogBeta_Threshold_SMin.TabStop = True
		Me.optionLogBeta_Threshold_SMin.Text = "threshold Smin"
		Me.optionLogBeta_Threshold_SMin.UseVisualStyleBackColor = False
		'
		'optionLogBeta_Threshold_SMax
		'
		Me.optionLogBeta_Threshold_SMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
		Me.optionLogBeta_Threshold_SMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLogBeta_Threshold_SMax.Enabled = false
		Me.optionLogBeta_Threshold_SMax.ForeColor = System.Drawing.Color.Black
		Me.optionLogBeta_Threshold_SMax.Location = New System.Drawing.Point(18, 47)
		Me.optionLogBeta_Threshold_SMax.Name = "optionLogBeta_Threshold_SMax"
		Me.optionLogBeta_Threshold_SMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLogBeta_Threshold_SMax.Size = New System.Drawing.Size(105, 17)
		Me.optionLogBeta_Threshold_SMax.TabIndex = 2
		Me.optionLogBeta_Threshold_SMax.TabStop = True
		Me.optionLogBeta_Threshold_SMax.Text = "threshold Smax"
		Me.optionLogBeta_Threshold_SMax.UseVisualStyleBackColor = False
		'
		'optionLogBeta_NoThreshold
		'
		Me.optionLogBeta_NoThreshold.BackColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
		Me.optionLogBeta_NoThreshold.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLogBeta_NoThreshold.Enabled = false
		Me.optionLogBeta_NoThreshold.ForeColor = System.Drawing.Color.Black
		Me.optionLogBeta_NoThreshold.Location = New System.Drawing.Point(18, 68)
		Me.optionLogBeta_NoThreshold.Name = "optionLogBeta_NoThreshold"
		Me.optionLogBeta_NoThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLogBeta_NoThreshold.Size = New System.Drawing.Size(105, 22)
		Me.optionLogBeta_NoThreshold.TabIndex = 3
		Me.optionLogBeta_NoThreshold.TabStop = True
		Me.optionLogBeta_NoThreshold.Text = "no threshold"
		Me.optionLogBeta_NoThreshold.UseVisualStyleBackColor = False
		'
		'lblUnit
		'
		Me.lblUnit.BackColor = System.Drawing.Color.Transparent
		Me.lblUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUnit.Location = New System.Drawing.Point(163, 24)
		Me.lblUnit.Name = "lblUnit"
		Me.lblUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnit.Size = New System.Drawing.Size(81, 17)
		Me.lblUnit.TabIndex = 4
		Me.lblUnit.Text = "pressure unit"
		'
		'lblUpper
		'
		Me.lblUpper.BackColor = System.Drawing.Color.Transparent
		Me.lblUpper.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUpper.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUpper.Location = New System.Drawing.Point(308, 93)
		Me.lblUpper.Name = "lblUpper"
		Me.lblUpper.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUpper.Size = New System.Drawing.Size(44, 13)
		Me.lblUpper.TabIndex = 8
		Me.lblUpper.Text = "upper"
		Me.lblUpper.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblLower
		'
		Me.lblLower.BackColor = System.Drawing.Color.Transparent
		Me.lblLower.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLower.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLower.Location = New System.Drawing.Point(268, 93)
		Me.lblLower.Name = "lblLower"
		Me.lblLower.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLower.Size = New System.Drawing.Size(33, 13)
		Me.lblLower.TabIndex = 7
		Me.lblLower.Text = "lower"
		Me.lblLower.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblColonnes
		'
		Me.lblColonnes.BackColor = System.Drawing.Color.Transparent
		Me.lblColonnes.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColonnes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColonnes.Location = New System.Drawing.Point(8, 93)
		Me.lblColonnes.Name = "lblColonnes"
		Me.lblColonnes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColonnes.Size = New System.Drawing.Size(233, 13)
		Me.lblColonnes.TabIndex = 6
		Me.lblColonnes.Text = "fit                                        initial               result"
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(95, 396)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(57, 33)
		Me.cmdValidate.TabIndex = 33
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'FramePcLET
		'
		Me.FramePcLET.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.FramePcLET.Controls.Add(Me.FramePcLET_LSpon)
		Me.FramePcLET.Controls.Add(Me.FramePcLET_TForced)
		Me.FramePcLET.Controls.Add(Me.FramePcLET_ESpon)
		Me.FramePcLET.Controls.Add(Me.FramePcLET_TSpon)
		Me.FramePcLET.Controls.Add(Me.FramePcLET_EForced)
		Me.FramePcLET.Controls.Add(Me.cboPcLET_Pressure_U)
		Me.FramePcLET.Controls.Add(Me.FramePcLET_LForced)
		Me.FramePcLET.Controls.Add(Me.FramePcLET_Pmin)
		Me.FramePcLET.Controls.Add(Me.FramePcLET_Pt)
		Me.FramePcLET.Controls.Add(Me.FramePcLET_Pmax)
		Me.FramePcLET.Controls.Add(Me.lblUnitLET)
		Me.FramePcLET.Controls.Add(Me.Label2)
		Me.FramePcLET.Controls.Add(Me.Label3)
		Me.FramePcLET.Controls.Add(Me.Label4)
		Me.FramePcLET.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET.Location = New System.Drawing.Point(667, 23)
		Me.FramePcLET.Name = "FramePcLET"
		Me.FramePcLET.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePcLET.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET.Size = New System.Drawing.Size(379, 334)
		Me.FramePcLET.TabIndex = 28
		Me.FramePcLET.TabStop = False
		Me.FramePcLET.Text = "Pc LET"
		Me.FramePcLET.Visible = False
		'
		'FramePcLET_LSpon
		'
		Me.FramePcLET_LSpon.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_LSpon.Controls.Add(Me._TextLETUpValue_6)
		Me.FramePcLET_LSpon.Controls.Add(Me._TextLETLowValue_6)
		Me.FramePcLET_LSpon.Controls.Add(Me.txtPcLET_LSpon_Final)
		Me.FramePcLET_LSpon.Controls.Add(Me.checkPcLET_Lspon)
		Me.FramePcLET_LSpon.Controls.Add(Me.txtPcLET_LSpon_Initial)
		Me.FramePcLET_LSpon.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_LSpon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_LSpon.Location = New System.Drawing.Point(2, 237)
		Me.FramePcLET_LSpon.Name = "FramePcLET_LSpon"
		Me.FramePcLET_LSpon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_LSpon.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_LSpon.TabIndex = 33
		'
		'_TextLETUpValue_6
		'
		Me._TextLETUpValue_6.AcceptsReturn = True
		Me._TextLETUpValue_6.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_6.Location = New System.Drawing.Point(317, 5)
		Me._TextLETUpValue_6.MaxLength = 0
		Me._TextLETUpValue_6.Name = "_TextLETUpValue_6"
		Me._TextLETUpValue_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_6.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_6.TabIndex = 32
		'
		'_TextLETLowValue_6
		'
		Me._TextLETLowValue_6.AcceptsReturn = True
		Me._TextLETLowValue_6.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_6.Location = New System.Drawing.Point(260, 5)
		Me._TextLETLowValue_6.MaxLength = 0
		Me._TextLETLowValue_6.Name = "_TextLETLowValue_6"
		Me._TextLETLowValue_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_6.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_6.TabIndex = 31
		Me._TextLETLowValue_6.Text = "0.00e+0"
		'
		'txtPcLET_LSpon_Final
		'
		Me.txtPcLET_LSpon_Final.AcceptsReturn = True
		Me.txtPcLET_LSpon_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_LSpon_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_LSpon_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_LSpon_Final.Location = New System.Drawing.Point(188, 5)
		Me.txtPcLET_LSpon_Final.MaxLength = 0
		Me.txtPcLET_LSpon_Final.Name = "txtPcLET_LSpon_Final"
		Me.txtPcLET_LSpon_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_LSpon_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_LSpon_Final.TabIndex = 30
		Me.txtPcLET_LSpon_Final.TabStop = False
		Me.txtPcLET_LSpon_Final.Text = "0"
		'
		'checkPcLET_Lspon
		'
		Me.checkPcLET_Lspon.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Lspon.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Lspon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Lspon.Location = New System.Drawing.Point(4, 9)
		Me.checkPcLET_Lspon.Name = "checkPcLET_Lspon"
		Me.checkPcLET_Lspon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Lspon.Size = New System.Drawing.Size(113, 16)
		Me.checkPcLET_Lspon.TabIndex = 28
		Me.checkPcLET_Lspon.Text = "L Spontaneous"
		Me.checkPcLET_Lspon.UseVisualStyleBackColor = False
		'
		'txtPcLET_LSpon_Initial
		'
		Me.txtPcLET_LSpon_Initial.AcceptsReturn = True
		Me.txtPcLET_LSpon_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_LSpon_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_LSpon_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_LSpon_Initial.Location = New System.Drawing.Point(124, 5)
		Me.txtPcLET_LSpon_Initial.MaxLength = 0
		Me.txtPcLET_LSpon_Initial.Name = "txtPcLET_LSpon_Initial"
		Me.txtPcLET_LSpon_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_LSpon_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_LSpon_Initial.TabIndex = 29
		Me.txtPcLET_LSpon_Initial.Text = "1"
		'
		'FramePcLET_TForced
		'
		Me.FramePcLET_TForced.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_TForced.Controls.Add(Me._TextLETUpValue_5)
		Me.FramePcLET_TForced.Controls.Add(Me._TextLETLowValue_5)
		Me.FramePcLET_TForced.Controls.Add(Me.txtPcLET_TForced_Final)
		Me.FramePcLET_TForced.Controls.Add(Me.checkPcLET_Tforced)
		Me.FramePcLET_TForced.Controls.Add(Me.txtPcLET_TForced_Initial)
		Me.FramePcLET_TForced.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_TForced.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_TForced.Location = New System.Drawing.Point(2, 208)
		Me.FramePcLET_TForced.Name = "FramePcLET_TForced"
		Me.FramePcLET_TForced.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_TForced.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_TForced.TabIndex = 33
		'
		'_TextLETUpValue_5
		'
		Me._TextLETUpValue_5.AcceptsReturn = True
		Me._TextLETUpValue_5.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_5.Location = New System.Drawing.Point(317, 4)
		Me._TextLETUpValue_5.MaxLength = 0
		Me._TextLETUpValue_5.Name = "_TextLETUpValue_5"
		Me._TextLETUpValue_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_5.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_5.TabIndex = 32
		'
		'_TextLETLowValue_5
		'
		Me._TextLETLowValue_5.AcceptsReturn = True
		Me._TextLETLowValue_5.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_5.Location = New System.Drawing.Point(260, 4)
		Me._TextLETLowValue_5.MaxLength = 0
		Me._TextLETLowValue_5.Name = "_TextLETLowValue_5"
		Me._TextLETLowValue_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_5.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_5.TabIndex = 31
		Me._TextLETLowValue_5.Text = "0.00e+0"
		'
		'txtPcLET_TForced_Final
		'
		Me.txtPcLET_TForced_Final.AcceptsReturn = True
		Me.txtPcLET_TForced_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_TForced_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_TForced_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_TForced_Final.Location = New System.Drawing.Point(188, 4)
		Me.txtPcLET_TForced_Final.MaxLength = 0
		Me.txtPcLET_TForced_Final.Name = "txtPcLET_TForced_Final"
		Me.txtPcLET_TForced_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_TForced_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_TForced_Final.TabIndex = 30
		Me.txtPcLET_TForced_Final.TabStop = False
		Me.txtPcLET_TForced_Final.Text = "0"
		'
		'checkPcLET_Tforced
		'
		Me.checkPcLET_Tforced.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Tforced.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Tforced.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Tforced.Location = New System.Drawing.Point(4, 9)
		Me.checkPcLET_Tforced.Name = "checkPcLET_Tforced"
		Me.checkPcLET_Tforced.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Tforced.Size = New System.Drawing.Size(113, 16)
		Me.checkPcLET_Tforced.TabIndex = 28
		Me.checkPcLET_Tforced.Text = "T forced"
		Me.checkPcLET_Tforced.UseVisualStyleBackColor = False
		'
		'txtPcLET_TForced_Initial
		'
		Me.txtPcLET_TForced_Initial.AcceptsReturn = True
		Me.txtPcLET_TForced_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_TForced_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_TForced_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_TForced_Initial.Location = New System.Drawing.Point(124, 4)
		Me.txtPcLET_TForced_Initial.MaxLength = 0
		Me.txtPcLET_TForced_Initial.Name = "txtPcLET_TForced_Initial"
		Me.txtPcLET_TForced_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_TForced_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_TForced_Initial.TabIndex = 29
		Me.txtPcLET_TForced_Initial.Text = "1"
		'
		'FramePcLET_ESpon
		'
		Me.FramePcLET_ESpon.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_ESpon.Controls.Add(Me._TextLETUpValue_7)
		Me.FramePcLET_ESpon.Controls.Add(Me._TextLETLowValue_7)
		Me.FramePcLET_ESpon.Controls.Add(Me.txtPcLET_ESpon_Final)
		Me.FramePcLET_ESpon.Controls.Add(Me.checkPcLET_Espon)
		Me.FramePcLET_ESpon.Controls.Add(Me.txtPcLET_ESpon_Initial)
		Me.FramePcLET_ESpon.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_ESpon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_ESpon.Location = New System.Drawing.Point(2, 266)
		Me.FramePcLET_ESpon.Name = "FramePcLET_ESpon"
		Me.FramePcLET_ESpon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_ESpon.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_ESpon.TabIndex = 33
		'
		'_TextLETUpValue_7
		'
		Me._TextLETUpValue_7.AcceptsReturn = True
		Me._TextLETUpValue_7.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_7.Location = New System.Drawing.Point(317, 5)
		Me._TextLETUpValue_7.MaxLength = 0
		Me._TextLETUpValue_7.Name = "_TextLETUpValue_7"
		Me._TextLETUpValue_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_7.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_7.TabIndex = 32
		'
		'_TextLETLowValue_7
		'
		Me._TextLETLowValue_7.AcceptsReturn = True
		Me._TextLETLowValue_7.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_7.Location = New System.Drawing.Point(260, 5)
		Me._TextLETLowValue_7.MaxLength = 0
		Me._TextLETLowValue_7.Name = "_TextLETLowValue_7"
		Me._TextLETLowValue_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_7.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_7.TabIndex = 31
		Me._TextLETLowValue_7.Text = "0.00e+0"
		'
		'txtPcLET_ESpon_Final
		'
		Me.txtPcLET_ESpon_Final.AcceptsReturn = True
		Me.txtPcLET_ESpon_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_ESpon_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_ESpon_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_ESpon_Final.Location = New System.Drawing.Point(188, 5)
		Me.txtPcLET_ESpon_Final.MaxLength = 0
		Me.txtPcLET_ESpon_Final.Name = "txtPcLET_ESpon_Final"
		Me.txtPcLET_ESpon_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_ESpon_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_ESpon_Final.TabIndex = 30
		Me.txtPcLET_ESpon_Final.TabStop = False
		Me.txtPcLET_ESpon_Final.Text = "0"
		'
		'checkPcLET_Espon
		'
		Me.checkPcLET_Espon.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Espon.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Espon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Espon.Location = New System.Drawing.Point(4, 9)
		Me.checkPcLET_Espon.Name = "checkPcLET_Espon"
		Me.checkPcLET_Espon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Espon.Size = New System.Drawing.Size(113, 16)
		Me.checkPcLET_Espon.TabIndex = 28
		Me.checkPcLET_Espon.Text = "E Spontaneous"
		Me.checkPcLET_Espon.UseVisualStyleBackColor = False
		'
		'txtPcLET_ESpon_Initial
		'
		Me.txtPcLET_ESpon_Initial.AcceptsReturn = True
		Me.txtPcLET_ESpon_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_ESpon_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_ESpon_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_ESpon_Initial.Location = New System.Drawing.Point(124, 5)
		Me.txtPcLET_ESpon_Initial.MaxLength = 0
		Me.txtPcLET_ESpon_Initial.Name = "txtPcLET_ESpon_Initial"
		Me.txtPcLET_ESpon_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_ESpon_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_ESpon_Initial.TabIndex = 29
		Me.txtPcLET_ESpon_Initial.Text = "1"
		'
		'FramePcLET_TSpon
		'
		Me.FramePcLET_TSpon.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_TSpon.Controls.Add(Me._TextLETUpValue_8)
		Me.FramePcLET_TSpon.Controls.Add(Me._TextLETLowValue_8)
		Me.FramePcLET_TSpon.Controls.Add(Me.txtPcLET_TSpon_Final)
		Me.FramePcLET_TSpon.Controls.Add(Me.checkPcLET_Tspon)
		Me.FramePcLET_TSpon.Controls.Add(Me.txtPcLET_TSpon_Initial)
		Me.FramePcLET_TSpon.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_TSpon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_TSpon.Location = New System.Drawing.Point(2, 295)
		Me.FramePcLET_TSpon.Name = "FramePcLET_TSpon"
		Me.FramePcLET_TSpon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_TSpon.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_TSpon.TabIndex = 33
		'
		'_TextLETUpValue_8
		'
		Me._TextLETUpValue_8.AcceptsReturn = True
		Me._TextLETUpValue_8.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_8.Location = New System.Drawing.Point(317, 5)
		Me._TextLETUpValue_8.MaxLength = 0
		Me._TextLETUpValue_8.Name = "_TextLETUpValue_8"
		Me._TextLETUpValue_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_8.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_8.TabIndex = 32
		'
		'_TextLETLowValue_8
		'
		Me._TextLETLowValue_8.AcceptsReturn = True
		Me._TextLETLowValue_8.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_8.Location = New System.Drawing.Point(260, 5)
		Me._TextLETLowValue_8.MaxLength = 0
		Me._TextLETLowValue_8.Name = "_TextLETLowValue_8"
		Me._TextLETLowValue_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_8.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_8.TabIndex = 31
		Me._TextLETLowValue_8.Text = "0.00e+0"
		'
		'txtPcLET_TSpon_Final
		'
		Me.txtPcLET_TSpon_Final.AcceptsReturn = True
		Me.txtPcLET_TSpon_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_TSpon_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_TSpon_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_TSpon_Final.Location = New System.Drawing.Point(188, 5)
		Me.txtPcLET_TSpon_Final.MaxLength = 0
		Me.txtPcLET_TSpon_Final.Name = "txtPcLET_TSpon_Final"
		Me.txtPcLET_TSpon_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_TSpon_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_TSpon_Final.TabIndex = 30
		Me.txtPcLET_TSpon_Final.TabStop = False
		Me.txtPcLET_TSpon_Final.Text = "0"
		'
		'checkPcLET_Tspon
		'
		Me.checkPcLET_Tspon.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Tspon.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Tspon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Tspon.Location = New System.Drawing.Point(4, 9)
		Me.checkPcLET_Tspon.Name = "checkPcLET_Tspon"
		Me.checkPcLET_Tspon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Tspon.Size = New System.Drawing.Size(113, 16)
		Me.checkPcLET_Tspon.TabIndex = 28
		Me.checkPcLET_Tspon.Text = "T Spontaneous"
		Me.checkPcLET_Tspon.UseVisualStyleBackColor = False
		'
		'txtPcLET_TSpon_Initial
		'
		Me.txtPcLET_TSpon_Initial.AcceptsReturn = True
		Me.txtPcLET_TSpon_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_TSpon_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_TSpon_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_TSpon_Initial.Location = New System.Drawing.Point(124, 5)
		Me.txtPcLET_TSpon_Initial.MaxLength = 0
		Me.txtPcLET_TSpon_Initial.Name = "txtPcLET_TSpon_Initial"
		Me.txtPcLET_TSpon_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_TSpon_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_TSpon_Initial.TabIndex = 29
		Me.txtPcLET_TSpon_Initial.Text = "1"
		'
		'FramePcLET_EForced
		'
		Me.FramePcLET_EForced.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_EForced.Controls.Add(Me._TextLETUpValue_4)
		Me.FramePcLET_EForced.Controls.Add(Me._TextLETLowValue_4)
		Me.FramePcLET_EForced.Controls.Add(Me.txtPcLET_EForced_Final)
		Me.FramePcLET_EForced.Controls.Add(Me.checkPcLET_Eforced)
		Me.FramePcLET_EForced.Controls.Add(Me.txtPcLET_EForced_Initial)
		Me.FramePcLET_EForced.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_EForced.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_EForced.Location = New System.Drawing.Point(2, 179)
		Me.FramePcLET_EForced.Name = "FramePcLET_EForced"
		Me.FramePcLET_EForced.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_EForced.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_EForced.TabIndex = 28
		'
		'_TextLETUpValue_4
		'
		Me._TextLETUpValue_4.AcceptsReturn = True
		Me._TextLETUpValue_4.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_4.Location = New System.Drawing.Point(317, 5)
		Me._TextLETUpValue_4.MaxLength = 0
		Me._TextLETUpValue_4.Name = "_TextLETUpValue_4"
		Me._TextLETUpValue_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_4.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_4.TabIndex = 32
		'
		'_TextLETLowValue_4
		'
		Me._TextLETLowValue_4.AcceptsReturn = True
		Me._TextLETLowValue_4.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_4.Location = New System.Drawing.Point(260, 5)
		Me._TextLETLowValue_4.MaxLength = 0
		Me._TextLETLowValue_4.Name = "_TextLETLowValue_4"
		Me._TextLETLowValue_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_4.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_4.TabIndex = 31
		Me._TextLETLowValue_4.Text = "0.00e+0"
		'
		'txtPcLET_EForced_Final
		'
		Me.txtPcLET_EForced_Final.AcceptsReturn = True
		Me.txtPcLET_EForced_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_EForced_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_EForced_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_EForced_Final.Location = New System.Drawing.Point(188, 5)
		Me.txtPcLET_EForced_Final.MaxLength = 0
		Me.txtPcLET_EForced_Final.Name = "txtPcLET_EForced_Final"
		Me.txtPcLET_EForced_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_EForced_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_EForced_Final.TabIndex = 30
		Me.txtPcLET_EForced_Final.TabStop = False
		Me.txtPcLET_EForced_Final.Text = "0"
		'
		'checkPcLET_Eforced
		'
		Me.checkPcLET_Eforced.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Eforced.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Eforced.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Eforced.Location = New System.Drawing.Point(4, 9)
		Me.checkPcLET_Eforced.Name = "checkPcLET_Eforced"
		Me.checkPcLET_Eforced.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Eforced.Size = New System.Drawing.Size(113, 16)
		Me.checkPcLET_Eforced.TabIndex = 28
		Me.checkPcLET_Eforced.Text = "E forced"
		Me.checkPcLET_Eforced.UseVisualStyleBackColor = False
		'
		'txtPcLET_EForced_Initial
		'
		Me.txtPcLET_EForced_Initial.AcceptsReturn = True
		Me.txtPcLET_EForced_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_EForced_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_EForced_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_EForced_Initial.Location = New System.Drawing.Point(124, 5)
		Me.txtPcLET_EForced_Initial.MaxLength = 0
		Me.txtPcLET_EForced_Initial.Name = "txtPcLET_EForced_Initial"
		Me.txtPcLET_EForced_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_EForced_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_EForced_Initial.TabIndex = 29
		Me.txtPcLET_EForced_Initial.Text = "1"
		'
		'cboPcLET_Pressure_U
		'
		Me.cboPcLET_Pressure_U.BackColor = System.Drawing.SystemColors.Window
		Me.cboPcLET_Pressure_U.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPcLET_Pressure_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPcLET_Pressure_U.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPcLET_Pressure_U.Items.AddRange(New Object(){"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me.cboPcLET_Pressure_U.Location = New System.Drawing.Point(95, 24)
		Me.cboPcLET_Pressure_U.Name = "cboPcLET_Pressure_U"
		Me.cboPcLET_Pressure_U.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPcLET_Pressure_U.Size = New System.Drawing.Size(65, 21)
		Me.cboPcLET_Pressure_U.TabIndex = 5
		'
		'FramePcLET_LForced
		'
		Me.FramePcLET_LForced.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_LForced.Controls.Add(Me._TextLETUpValue_3)
		Me.FramePcLET_LForced.Controls.Add(Me._TextLETLowValue_3)
		Me.FramePcLET_LForced.Controls.Add(Me.txtPcLET_LForced_Final)
		Me.FramePcLET_LForced.Controls.Add(Me.checkPcLET_Lforced)
		Me.FramePcLET_LForced.Controls.Add(Me.txtPcLET_LForced_Initial)
		Me.FramePcLET_LForced.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_LForced.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_LForced.Location = New System.Drawing.Point(2, 150)
		Me.FramePcLET_LForced.Name = "FramePcLET_LForced"
		Me.FramePcLET_LForced.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_LForced.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_LForced.TabIndex = 27
		'
		'_TextLETUpValue_3
		'
		Me._TextLETUpValue_3.AcceptsReturn = True
		Me._TextLETUpValue_3.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_3.Location = New System.Drawing.Point(317, 5)
		Me._TextLETUpValue_3.MaxLength = 0
		Me._TextLETUpValue_3.Name = "_TextLETUpValue_3"
		Me._TextLETUpValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_3.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_3.TabIndex = 32
		'
		'_TextLETLowValue_3
		'
		Me._TextLETLowValue_3.AcceptsReturn = True
		Me._TextLETLowValue_3.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_3.Location = New System.Drawing.Point(260, 5)
		Me._TextLETLowValue_3.MaxLength = 0
		Me._TextLETLowValue_3.Name = "_TextLETLowValue_3"
		Me._TextLETLowValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_3.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_3.TabIndex = 31
		Me._TextLETLowValue_3.Text = "0.00e+0"
		'
		'txtPcLET_LForced_Final
		'
		Me.txtPcLET_LForced_Final.AcceptsReturn = True
		Me.txtPcLET_LForced_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_LForced_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_LForced_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_LForced_Final.Location = New System.Drawing.Point(188, 5)
		Me.txtPcLET_LForced_Final.MaxLength = 0
		Me.txtPcLET_LForced_Final.Name = "txtPcLET_LForced_Final"
		Me.txtPcLET_LForced_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_LForced_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_LForced_Final.TabIndex = 30
		Me.txtPcLET_LForced_Final.TabStop = False
		Me.txtPcLET_LForced_Final.Text = "0"
		'
		'checkPcLET_Lforced
		'
		Me.checkPcLET_Lforced.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Lforced.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Lforced.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Lforced.Location = New System.Drawing.Point(4, 9)
		Me.checkPcLET_Lforced.Name = "checkPcLET_Lforced"
		Me.checkPcLET_Lforced.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Lforced.Size = New System.Drawing.Size(113, 16)
		Me.checkPcLET_Lforced.TabIndex = 28
		Me.checkPcLET_Lforced.Text = "L forced"
		Me.checkPcLET_Lforced.UseVisualStyleBackColor = False
		'
		'txtPcLET_LForced_Initial
		'
		Me.txtPcLET_LForced_Initial.AcceptsReturn = True
		Me.txtPcLET_LForced_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_LForced_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_LForced_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_LForced_Initial.Location = New System.Drawing.Point(124, 5)
		Me.txtPcLET_LForced_Initial.MaxLength = 0
		Me.txtPcLET_LForced_Initial.Name = "txtPcLET_LForced_Initial"
		Me.txtPcLET_LForced_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_LForced_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_LForced_Initial.TabIndex = 29
		Me.txtPcLET_LForced_Initial.Text = "1"
		'
		'FramePcLET_Pmin
		'
		Me.FramePcLET_Pmin.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_Pmin.Controls.Add(Me._TextLETUpValue_2)
		Me.FramePcLET_Pmin.Controls.Add(Me._TextLETLowValue_2)
		Me.FramePcLET_Pmin.Controls.Add(Me.txtPcLET_Pmin_Final)
		Me.FramePcLET_Pmin.Controls.Add(Me.txtPcLET_Pmin_Initial)
		Me.FramePcLET_Pmin.Controls.Add(Me.checkPcLET_Pmin)
		Me.FramePcLET_Pmin.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_Pmin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_Pmin.Location = New System.Drawing.Point(2, 121)
		Me.FramePcLET_Pmin.Name = "FramePcLET_Pmin"
		Me.FramePcLET_Pmin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_Pmin.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_Pmin.TabIndex = 21
		'
		'_TextLETUpValue_2
		'
		Me._TextLETUpValue_2.AcceptsReturn = True
		Me._TextLETUpValue_2.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_2.Location = New System.Drawing.Point(317, 5)
		Me._TextLETUpValue_2.MaxLength = 0
		Me._TextLETUpValue_2.Name = "_TextLETUpValue_2"
		Me._TextLETUpValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_2.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_2.TabIndex = 26
		'
		'_TextLETLowValue_2
		'
		Me._TextLETLowValue_2.AcceptsReturn = True
		Me._TextLETLowValue_2.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_2.Location = New System.Drawing.Point(260, 5)
		Me._TextLETLowValue_2.MaxLength = 0
		Me._TextLETLowValue_2.Name = "_TextLETLowValue_2"
		Me._TextLETLowValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_2.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_2.TabIndex = 25
		Me._TextLETLowValue_2.Text = "0.00e+0"
		'
		'txtPcLET_Pmin_Final
		'
		Me.txtPcLET_Pmin_Final.AcceptsReturn = True
		Me.txtPcLET_Pmin_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_Pmin_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_Pmin_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_Pmin_Final.Location = New System.Drawing.Point(188, 5)
		Me.txtPcLET_Pmin_Final.MaxLength = 0
		Me.txtPcLET_Pmin_Final.Name = "txtPcLET_Pmin_Final"
		Me.txtPcLET_Pmin_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_Pmin_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_Pmin_Final.TabIndex = 24
		Me.txtPcLET_Pmin_Final.TabStop = False
		Me.txtPcLET_Pmin_Final.Text = "0"
		'
		'txtPcLET_Pmin_Initial
		'
		Me.txtPcLET_Pmin_Initial.AcceptsReturn = True
		Me.txtPcLET_Pmin_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_Pmin_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_Pmin_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_Pmin_Initial.Location = New System.Drawing.Point(124, 5)
		Me.txtPcLET_Pmin_Initial.MaxLength = 0
		Me.txtPcLET_Pmin_Initial.Name = "txtPcLET_Pmin_Initial"
		Me.txtPcLET_Pmin_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_Pmin_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_Pmin_Initial.TabIndex = 23
		Me.txtPcLET_Pmin_Initial.Text = "1"
		'
		'checkPcLET_Pmin
		'
		Me.checkPcLET_Pmin.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Pmin.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Pmin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Pmin.Location = New System.Drawing.Point(4, 9)
		Me.checkPcLET_Pmin.Name = "checkPcLET_Pmin"
		Me.checkPcLET_Pmin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Pmin.Size = New System.Drawing.Size(113, 16)
		Me.checkPcLET_Pmin.TabIndex = 22
		Me.checkPcLET_Pmin.Text = "Pmin"
		Me.checkPcLET_Pmin.UseVisualStyleBackColor = False
		'
		'FramePcLET_Pt
		'
		Me.FramePcLET_Pt.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_Pt.Controls.Add(Me._TextLETUpValue_1)
		Me.FramePcLET_Pt.Controls.Add(Me._TextLETLowValue_1)
		Me.FramePcLET_Pt.Controls.Add(Me.txtPcLET_Pt_Final)
		Me.FramePcLET_Pt.Controls.Add(Me.checkPcLET_Pt)
		Me.FramePcLET_Pt.Controls.Add(Me.txtPcLET_Pt_Initial)
		Me.FramePcLET_Pt.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_Pt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_Pt.Location = New System.Drawing.Point(2, 92)
		Me.FramePcLET_Pt.Name = "FramePcLET_Pt"
		Me.FramePcLET_Pt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_Pt.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_Pt.TabIndex = 15
		'
		'_TextLETUpValue_1
		'
		Me._TextLETUpValue_1.AcceptsReturn = True
		Me._TextLETUpValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_1.Location = New System.Drawing.Point(317, 5)
		Me._TextLETUpValue_1.MaxLength = 0
		Me._TextLETUpValue_1.Name = "_TextLETUpValue_1"
		Me._TextLETUpValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_1.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_1.TabIndex = 20
		'
		'_TextLETLowValue_1
		'
		Me._TextLETLowValue_1.AcceptsReturn = True
		Me._TextLETLowValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_1.Location = New System.Drawing.Point(260, 5)
		Me._TextLETLowValue_1.MaxLength = 0
		Me._TextLETLowValue_1.Name = "_TextLETLowValue_1"
		Me._TextLETLowValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_1.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_1.TabIndex = 19
		Me._TextLETLowValue_1.Text = "0.00e+0"
		'
		'txtPcLET_Pt_Final
		'
		Me.txtPcLET_Pt_Final.AcceptsReturn = True
		Me.txtPcLET_Pt_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_Pt_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_Pt_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_Pt_Final.Location = New System.Drawing.Point(188, 5)
		Me.txtPcLET_Pt_Final.MaxLength = 0
		Me.txtPcLET_Pt_Final.Name = "txtPcLET_Pt_Final"
		Me.txtPcLET_Pt_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_Pt_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_Pt_Final.TabIndex = 18
		Me.txtPcLET_Pt_Final.TabStop = False
		Me.txtPcLET_Pt_Final.Text = "0"
		'
		'checkPcLET_Pt
		'
		Me.checkPcLET_Pt.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Pt.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Pt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Pt.Location = New System.Drawing.Point(4, 7)
		Me.checkPcLET_Pt.Name = "checkPcLET_Pt"
		Me.checkPcLET_Pt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Pt.Size = New System.Drawing.Size(117, 18)
		Me.checkPcLET_Pt.TabIndex = 16
		Me.checkPcLET_Pt.Text = "Pt threshold"
		Me.checkPcLET_Pt.UseVisualStyleBackColor = False
		'
		'txtPcLET_Pt_Initial
		'
		Me.txtPcLET_Pt_Initial.AcceptsReturn = True
		Me.txtPcLET_Pt_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_Pt_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_Pt_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_Pt_Initial.Location = New System.Drawing.Point(124, 5)
		Me.txtPcLET_Pt_Initial.MaxLength = 0
		Me.txtPcLET_Pt_Initial.Name = "txtPcLET_Pt_Initial"
		Me.txtPcLET_Pt_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_Pt_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_Pt_Initial.TabIndex = 17
		Me.txtPcLET_Pt_Initial.Text = "0"
		'
		'FramePcLET_Pmax
		'
		Me.FramePcLET_Pmax.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcLET_Pmax.Controls.Add(Me.txtPcLET_Pmax_Initial)
		Me.FramePcLET_Pmax.Controls.Add(Me.checkPcLET_Pmax)
		Me.FramePcLET_Pmax.Controls.Add(Me.txtPcLET_Pmax_Final)
		Me.FramePcLET_Pmax.Controls.Add(Me._TextLETLowValue_0)
		Me.FramePcLET_Pmax.Controls.Add(Me._TextLETUpValue_0)
		Me.FramePcLET_Pmax.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePcLET_Pmax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcLET_Pmax.Location = New System.Drawing.Point(2, 63)
		Me.FramePcLET_Pmax.Name = "FramePcLET_Pmax"
		Me.FramePcLET_Pmax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcLET_Pmax.Size = New System.Drawing.Size(374, 29)
		Me.FramePcLET_Pmax.TabIndex = 9
		'
		'txtPcLET_Pmax_Initial
		'
		Me.txtPcLET_Pmax_Initial.AcceptsReturn = True
		Me.txtPcLET_Pmax_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPcLET_Pmax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_Pmax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_Pmax_Initial.Location = New System.Drawing.Point(124, 5)
		Me.txtPcLET_Pmax_Initial.MaxLength = 0
		Me.txtPcLET_Pmax_Initial.Name = "txtPcLET_Pmax_Initial"
		Me.txtPcLET_Pmax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_Pmax_Initial.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_Pmax_Initial.TabIndex = 11
		Me.txtPcLET_Pmax_Initial.Text = "0.01"
		'
		'checkPcLET_Pmax
		'
		Me.checkPcLET_Pmax.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcLET_Pmax.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcLET_Pmax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcLET_Pmax.Location = New System.Drawing.Point(4, 8)
		Me.checkPcLET_Pmax.Name = "checkPcLET_Pmax"
		Me.checkPcLET_Pmax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcLET_Pmax.Size = New System.Drawing.Size(113, 17)
		Me.checkPcLET_Pmax.TabIndex = 10
		Me.checkPcLET_Pmax.Text = "Pmax"
		Me.checkPcLET_Pmax.UseVisualStyleBackColor = False
		'
		'txtPcLET_Pmax_Final
		'
		Me.txtPcLET_Pmax_Final.AcceptsReturn = True
		Me.txtPcLET_Pmax_Final.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.txtPcLET_Pmax_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPcLET_Pmax_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPcLET_Pmax_Final.Location = New System.Drawing.Point(188, 5)
		Me.txtPcLET_Pmax_Final.MaxLength = 0
		Me.txtPcLET_Pmax_Final.Name = "txtPcLET_Pmax_Final"
		Me.txtPcLET_Pmax_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPcLET_Pmax_Final.Size = New System.Drawing.Size(57, 20)
		Me.txtPcLET_Pmax_Final.TabIndex = 12
		Me.txtPcLET_Pmax_Final.TabStop = False
		Me.txtPcLET_Pmax_Final.Text = "0.01"
		'
		'_TextLETLowValue_0
		'
		Me._TextLETLowValue_0.AcceptsReturn = True
		Me._TextLETLowValue_0.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETLowValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETLowValue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETLowValue_0.Location = New System.Drawing.Point(260, 5)
		Me._TextLETLowValue_0.MaxLength = 0
		Me._TextLETLowValue_0.Name = "_TextLETLowValue_0"
		Me._TextLETLowValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETLowValue_0.Size = New System.Drawing.Size(54, 20)
		Me._TextLETLowValue_0.TabIndex = 13
		Me._TextLETLowValue_0.Text = "0.00e+0"
		'
		'_TextLETUpValue_0
		'
		Me._TextLETUpValue_0.AcceptsReturn = True
		Me._TextLETUpValue_0.BackColor = System.Drawing.SystemColors.Window
		Me._TextLETUpValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLETUpValue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLETUpValue_0.Location = New System.Drawing.Point(317, 5)
		Me._TextLETUpValue_0.MaxLength = 0
		Me._TextLETUpValue_0.Name = "_TextLETUpValue_0"
		Me._TextLETUpValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLETUpValue_0.Size = New System.Drawing.Size(54, 20)
		Me._TextLETUpValue_0.TabIndex = 14
		'
		'lblUnitLET
		'
		Me.lblUnitLET.BackColor = System.Drawing.Color.Transparent
		Me.lblUnitLET.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnitLET.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUnitLET.Location = New System.Drawing.Point(8, 28)
		Me.lblUnitLET.Name = "lblUnitLET"
		Me.lblUnitLET.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnitLET.Size = New System.Drawing.Size(81, 17)
		Me.lblUnitLET.TabIndex = 4
		Me.lblUnitLET.Text = "pressure unit"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(308, 50)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(44, 13)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "upper"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(268, 50)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(33, 13)
		Me.Label3.TabIndex = 7
		Me.Label3.Text = "lower"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 50)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(233, 13)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "fit                                        initial               result"
		'
		'frmTPF_Optim_Pc
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1089, 483)
		Me.Controls.Add(Me.FramePcLET)
		Me.Controls.Add(Me.checkDisplayBounds)
		Me.Controls.Add(Me.checkGraphPc)
		Me.Controls.Add(Me.FrameLogBeta)
		Me.Controls.Add(Me.cmdValidate)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTPF_Optim_Pc"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "24"
		Me.Text = "Pc Optimization"
		Me.FrameLogBeta.ResumeLayout(false)
		Me.FrameLogBeta_So.ResumeLayout(false)
		Me.FrameLogBeta_So.PerformLayout
		Me.FrameLogBeta_Beta.ResumeLayout(false)
		Me.FrameLogBeta_Beta.PerformLayout
		Me.FrameLogBeta_Pt.ResumeLayout(false)
		Me.FrameLogBeta_Pt.PerformLayout
		Me.FrameLogBeta_Po.ResumeLayout(false)
		Me.FrameLogBeta_Po.PerformLayout
		Me.FramePcLET.ResumeLayout(false)
		Me.FramePcLET_LSpon.ResumeLayout(false)
		Me.FramePcLET_LSpon.PerformLayout
		Me.FramePcLET_TForced.ResumeLayout(false)
		Me.FramePcLET_TForced.PerformLayout
		Me.FramePcLET_ESpon.ResumeLayout(false)
		Me.FramePcLET_ESpon.PerformLayout
		Me.FramePcLET_TSpon.ResumeLayout(false)
		Me.FramePcLET_TSpon.PerformLayout
		Me.FramePcLET_EForced.ResumeLayout(false)
		Me.FramePcLET_EForced.PerformLayout
		Me.FramePcLET_LForced.ResumeLayout(false)
		Me.FramePcLET_LForced.PerformLayout
		Me.FramePcLET_Pmin.ResumeLayout(false)
		Me.FramePcLET_Pmin.PerformLayout
		Me.FramePcLET_Pt.ResumeLayout(false)
		Me.FramePcLET_Pt.PerformLayout
		Me.FramePcLET_Pmax.ResumeLayout(false)
		Me.FramePcLET_Pmax.PerformLayout
		Me.ResumeLayout(false)

End Sub
#End Region 
End Class
