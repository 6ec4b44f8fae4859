<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPERM_Calcul_USS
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
	Public WithEvents _checkP_Fit_0 As System.Windows.Forms.RadioButton
	Public WithEvents _checkP_Fit_3 As System.Windows.Forms.RadioButton
	Public WithEvents _checkP_Fit_1 As System.Windows.Forms.RadioButton
	Public WithEvents _checkP_Fit_2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame_USS_fit As System.Windows.Forms.GroupBox
	Public WithEvents Check_Klinken_USS_corr As System.Windows.Forms.CheckBox
	Public WithEvents Check_Inertial_USS_corr As System.Windows.Forms.CheckBox
	Public WithEvents checkTubing As System.Windows.Forms.CheckBox
	Public WithEvents USS_corr As System.Windows.Forms.GroupBox
	Public WithEvents _txtOpt_Borne_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtOpt_Borne_2 As System.Windows.Forms.TextBox
	Public WithEvents CheckOptim_Borne As System.Windows.Forms.CheckBox
	Public WithEvents cboUnit_Optim_Borne As System.Windows.Forms.ComboBox
	Public WithEvents FrameOptim As System.Windows.Forms.GroupBox
	Public WithEvents cboUnit_Phi As System.Windows.Forms.ComboBox
	Public WithEvents txtPhi_Final As System.Windows.Forms.TextBox
	Public WithEvents txtPhi_Initial As System.Windows.Forms.TextBox
	Public WithEvents CheckPhi_Fit As System.Windows.Forms.CheckBox
	Public WithEvents _CheckBounds_3 As System.Windows.Forms.CheckBox
	Public WithEvents _TextLowValue_3 As System.Windows.Forms.TextBox
	Public WithEvents _TextUpValue_3 As System.Windows.Forms.TextBox
	Public WithEvents _FrameBounds_3 As System.Windows.Forms.Panel
	Public WithEvents Frame_Phi_USS As System.Windows.Forms.Panel
	Public WithEvents CheckShowSim As System.Windows.Forms.CheckBox
	Public WithEvents _TextLowValue_0 As System.Windows.Forms.TextBox
	Public WithEvents _TextUpValue_0 As System.Windows.Forms.TextBox
	Public WithEvents _FrameBounds_0 As System.Windows.Forms.Panel
	Public WithEvents _CheckBounds_0 As System.Windows.Forms.CheckBox
	Public WithEvents txtError As System.Windows.Forms.TextBox
	Public WithEvents cmdCurveBackUp As System.Windows.Forms.Button
	Public WithEvents checkConvergence As System.Windows.Forms.CheckBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents _TextUpValue_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextLowValue_2 As System.Windows.Forms.TextBox
	Public WithEvents _FrameBounds_2 As System.Windows.Forms.Panel
	Public WithEvents _CheckBounds_2 As System.Windows.Forms.CheckBox
	Public WithEvents Checkb_fit As System.Windows.Forms.CheckBox
	Public WithEvents txtb_Initial As System.Windows.Forms.TextBox
	Public WithEvents txtb_final As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_b As System.Windows.Forms.ComboBox
	Public WithEvents Frame_Klinken_USS As System.Windows.Forms.Panel
	Public WithEvents cmdSimDirect As System.Windows.Forms.Button
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents cboUnit_K As System.Windows.Forms.ComboBox
	Public WithEvents txtK_Final As System.Windows.Forms.TextBox
	Public WithEvents txtK_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkK_Fit As System.Windows.Forms.CheckBox
	Public WithEvents pictK_Klinkenberg As System.Windows.Forms.PictureBox
	Public WithEvents _TextLowValue_1 As System.Windows.Forms.TextBox
	Public WithEvents _TextUpValue_1 As System.Windows.Forms.TextBox
	Public WithEvents _FrameBounds_1 As System.Windows.Forms.Panel
	Public WithEvents _CheckBounds_1 As System.Windows.Forms.CheckBox
	Public WithEvents TxtReynolds As System.Windows.Forms.TextBox
	Public WithEvents txtbeta_Adim_Final As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Beta As System.Windows.Forms.ComboBox
	Public WithEvents txtbeta_final As System.Windows.Forms.TextBox
	Public WithEvents txtbeta_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkbeta_Fit As System.Windows.Forms.CheckBox
	Public WithEvents ImageReynolds As System.Windows.Forms.PictureBox
	Public WithEvents ImageBinertiel As System.Windows.Forms.PictureBox
	Public WithEvents Frame_Inertial_USS As System.Windows.Forms.Panel
	Public WithEvents cmdAccept As System.Windows.Forms.Button
	Public WithEvents cmdrun As System.Windows.Forms.Button
	Public WithEvents LabelSampleName As System.Windows.Forms.Label
	Public WithEvents lblBornes As System.Windows.Forms.Label
	Public WithEvents Label_Error As System.Windows.Forms.Label
	Public WithEvents Label_TimeLbl As System.Windows.Forms.Label
	Public WithEvents TimeLbl As System.Windows.Forms.Label
	Public WithEvents lblInitFinalUnit As System.Windows.Forms.Label
	Public WithEvents lblNomVar As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public CheckBounds() As System.Windows.Forms.CheckBox
	Public FrameBounds() As System.Windows.Forms.Panel
	Public TextLowValue() As System.Windows.Forms.TextBox
	Public TextUpValue() As System.Windows.Forms.TextBox
	Public checkP_Fit() As System.Windows.Forms.RadioButton
	Public txtOpt_Borne() As System.Windows.Forms.TextBox
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_Calcul_USS))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label_Error = New System.Windows.Forms.Label
		Me.Frame_USS_fit = New System.Windows.Forms.GroupBox
		Me._checkP_Fit_0 = New System.Windows.Forms.RadioButton
		Me._checkP_Fit_3 = New System.Windows.Forms.RadioButton
		Me._checkP_Fit_1 = New System.Windows.Forms.RadioButton
		Me._checkP_Fit_2 = New System.Windows.Forms.RadioButton
		Me.USS_corr = New System.Windows.Forms.GroupBox
		Me.Check_Klinken_USS_corr = New System.Windows.Forms.CheckBox
		Me.Check_Inertial_USS_corr = New System.Windows.Forms.CheckBox
		Me.checkTubing = New System.Windows.Forms.CheckBox
		Me.FrameOptim = New System.Windows.Forms.GroupBox
		Me._txtOpt_Borne_1 = New System.Windows.Forms.TextBox
		Me._txtOpt_Borne_2 = New System.Windows.Forms.TextBox
		Me.CheckOptim_Borne = New System.Windows.Forms.CheckBox
		Me.cboUnit_Optim_Borne = New System.Windows.Forms.ComboBox
		Me.Frame_Phi_USS = New System.Windows.Forms.Panel
		Me.cboUnit_Phi = New System.Windows.Forms.ComboBox
		Me.txtPhi_Final = New System.Windows.Forms.TextBox
		Me.txtPhi_Initial = New System.Windows.Forms.TextBox
		Me.CheckPhi_Fit = New System.Windows.Forms.CheckBox
		Me._CheckBounds_3 = New System.Windows.Forms.CheckBox
		Me._FrameBounds_3 = New System.Windows.Forms.Panel
		Me._TextLowValue_3 = New System.Windows.Forms.TextBox
		Me._TextUpValue_3 = New System.Windows.Forms.TextBox
		Me.CheckShowSim = New System.Windows.Forms.CheckBox
		Me._FrameBounds_0 = New System.Windows.Forms.Panel
		Me._TextLowValue_0 = New System.Windows.Forms.TextBox
		Me._TextUpValue_0 = New System.Windows.Forms.TextBox
		Me._CheckBounds_0 = New System.Windows.Forms.CheckBox
		Me.txtError = New System.Windows.Forms.TextBox
		Me.cmdCurveBackUp = New System.Windows.Forms.Button
		Me.checkConvergence = New System.Windows.Forms.CheckBox
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.Frame_Klinken_USS = New System.Windows.Forms.Panel
		Me._FrameBounds_2 = New System.Windows.Forms.Panel
		Me._TextUpValue_2 = New System.Windows.Forms.TextBox
		Me._TextLowValue_2 = New System.Windows.Forms.TextBox
		Me._CheckBounds_2 = New System.Windows.Forms.CheckBox
		Me.Checkb_fit = New System.Windows.Forms.CheckBox
		Me.txtb_Initial = New System.Windows.Forms.TextBox
		Me.txtb_final = New System.Windows.Forms.TextBox
		Me.cboUnit_b = New System.Windows.Forms.ComboBox
		Me.cmdSimDirect = New System.Windows.Forms.Button
		Me.cmdStop = New System.Windows.Forms.Button
		Me.cboUnit_K = New System.Windows.Forms.ComboBox
		Me.txtK_Final = New System.Windows.Forms.TextBox
		Me.txtK_Initial = New System.Windows.Forms.TextBox
		Me.checkK_Fit = New System.Windows.Forms.CheckBox
		Me.pictK_Klinkenberg = New System.Windows.Forms.PictureBox
		Me.Frame_Inertial_USS = New System.Windows.Forms.Panel
		Me._FrameBounds_1 = New System.Windows.Forms.Panel
		Me._TextLowValue_1 = New System.Windows.Forms.TextBox
		Me._TextUpValue_1 = New System.Windows.Forms.TextBox
		Me._CheckBounds_1 = New System.Windows.Forms.CheckBox
		Me.TxtReynolds = New System.Windows.Forms.TextBox
		Me.txtbeta_Adim_Final = New System.Windows.Forms.TextBox
		Me.cboUnit_Beta = New System.Windows.Forms.ComboBox
		Me.txtbeta_final = New System.Windows.Forms.TextBox
		Me.txtbeta_Initial = New System.Windows.Forms.TextBox
		Me.checkbeta_Fit = New System.Windows.Forms.CheckBox
		Me.ImageReynolds = New System.Windows.Forms.PictureBox
		Me.ImageBinertiel = New System.Windows.Forms.PictureBox
		Me.cmdAccept = New System.Windows.Forms.Button
		Me.cmdrun = New System.Windows.Forms.Button
		Me.LabelSampleName = New System.Windows.Forms.Label
		Me.lblBornes = New System.Windows.Forms.Label
		Me.Label_TimeLbl = New System.Windows.Forms.Label
		Me.TimeLbl = New System.Windows.Forms.Label
		Me.lblInitFinalUnit = New System.Windows.Forms.Label
		Me.lblNomVar = New System.Windows.Forms.Label
		Me.Frame_USS_fit.SuspendLayout()
		Me.USS_corr.SuspendLayout()
		Me.FrameOptim.SuspendLayout()
		Me.Frame_Phi_USS.SuspendLayout()
		Me._FrameBounds_3.SuspendLayout()
		Me._FrameBounds_0.SuspendLayout()
		Me.Frame_Klinken_USS.SuspendLayout()
		Me._FrameBounds_2.SuspendLayout()
		CType(Me.pictK_Klinkenberg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame_Inertial_USS.SuspendLayout()
		Me._FrameBounds_1.SuspendLayout()
		CType(Me.ImageReynolds, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImageBinertiel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'Label_Error
		'
		Me.Label_Error.BackColor = System.Drawing.SystemColors.Control
		Me.Label_Error.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_Error.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_Error.Location = New System.Drawing.Point(291, 254)
		Me.Label_Error.Name = "Label_Error"
		Me.Label_Error.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_Error.Size = New System.Drawing.Size(71, 19)
		Me.Label_Error.TabIndex = 59
		Me.Label_Error.Text = "RMS Error"
		Me.Label_Error.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ToolTip1.SetToolTip(Me.Label_Error, "Root Mean Square Error")
		'
		'Frame_USS_fit
		'
		Me.Frame_USS_fit.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_USS_fit.Controls.Add(Me._checkP_Fit_0)
		Me.Frame_USS_fit.Controls.Add(Me._checkP_Fit_3)
		Me.Frame_USS_fit.Controls.Add(Me._checkP_Fit_1)
		Me.Frame_USS_fit.Controls.Add(Me._checkP_Fit_2)
		Me.Frame_USS_fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_USS_fit.Location = New System.Drawing.Point(123, 210)
		Me.Frame_USS_fit.Name = "Frame_USS_fit"
		Me.Frame_USS_fit.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_USS_fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_USS_fit.Size = New System.Drawing.Size(145, 73)
		Me.Frame_USS_fit.TabIndex = 47
		Me.Frame_USS_fit.TabStop = False
		Me.Frame_USS_fit.Text = "data points to fit"
		'
		'_checkP_Fit_0
		'
		Me._checkP_Fit_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkP_Fit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkP_Fit_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkP_Fit_0.Location = New System.Drawing.Point(52, 48)
		Me._checkP_Fit_0.Name = "_checkP_Fit_0"
		Me._checkP_Fit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkP_Fit_0.Size = New System.Drawing.Size(48, 21)
		Me._checkP_Fit_0.TabIndex = 51
		Me._checkP_Fit_0.TabStop = True
		Me._checkP_Fit_0.Text = "Dp"
		Me._checkP_Fit_0.UseVisualStyleBackColor = False
		'
		'_checkP_Fit_3
		'
		Me._checkP_Fit_3.BackColor = System.Drawing.SystemColors.Control
		Me._checkP_Fit_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkP_Fit_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkP_Fit_3.Location = New System.Drawing.Point(52, 16)
		Me._checkP_Fit_3.Name = "_checkP_Fit_3"
		Me._checkP_Fit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkP_Fit_3.Size = New System.Drawing.Size(88, 34)
		Me._checkP_Fit_3.TabIndex = 50
		Me._checkP_Fit_3.TabStop = True
		Me._checkP_Fit_3.Text = "down and up"
		Me._checkP_Fit_3.UseVisualStyleBackColor = False
		'
		'_checkP_Fit_1
		'
		Me._checkP_Fit_1.BackColor = System.Drawing.SystemColors.Control
		Me._checkP_Fit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkP_Fit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkP_Fit_1.Location = New System.Drawing.Point(4, 14)
		Me._checkP_Fit_1.Name = "_checkP_Fit_1"
		Me._checkP_Fit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkP_Fit_1.Size = New System.Drawing.Size(57, 33)
		Me._checkP_Fit_1.TabIndex = 48
		Me._checkP_Fit_1.TabStop = True
		Me._checkP_Fit_1.Text = "down"
		Me._checkP_Fit_1.UseVisualStyleBackColor = False
		'
		'_checkP_Fit_2
		'
		Me._checkP_Fit_2.BackColor = System.Drawing.SystemColors.Control
		Me._checkP_Fit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkP_Fit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkP_Fit_2.Location = New System.Drawing.Point(4, 46)
		Me._checkP_Fit_2.Name = "_checkP_Fit_2"
		Me._checkP_Fit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkP_Fit_2.Size = New System.Drawing.Size(45, 25)
		Me._checkP_Fit_2.TabIndex = 49
		Me._checkP_Fit_2.TabStop = True
		Me._checkP_Fit_2.Text = "up"
		Me._checkP_Fit_2.UseVisualStyleBackColor = False
		'
		'USS_corr
		'
		Me.USS_corr.BackColor = System.Drawing.SystemColors.Control
		Me.USS_corr.Controls.Add(Me.Check_Klinken_USS_corr)
		Me.USS_corr.Controls.Add(Me.Check_Inertial_USS_corr)
		Me.USS_corr.Controls.Add(Me.checkTubing)
		Me.USS_corr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.USS_corr.Location = New System.Drawing.Point(0, 210)
		Me.USS_corr.Name = "USS_corr"
		Me.USS_corr.Padding = New System.Windows.Forms.Padding(0)
		Me.USS_corr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.USS_corr.Size = New System.Drawing.Size(121, 73)
		Me.USS_corr.TabIndex = 43
		Me.USS_corr.TabStop = False
		Me.USS_corr.Text = "Corrections"
		'
		'Check_Klinken_USS_corr
		'
		Me.Check_Klinken_USS_corr.BackColor = System.Drawing.SystemColors.Control
		Me.Check_Klinken_USS_corr.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_Klinken_USS_corr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_Klinken_USS_corr.Location = New System.Drawing.Point(8, 14)
		Me.Check_Klinken_USS_corr.Name = "Check_Klinken_USS_corr"
		Me.Check_Klinken_USS_corr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_Klinken_USS_corr.Size = New System.Drawing.Size(91, 17)
		Me.Check_Klinken_USS_corr.TabIndex = 44
		Me.Check_Klinken_USS_corr.Text = "Klinkenberg"
		Me.Check_Klinken_USS_corr.UseVisualStyleBackColor = False
		'
		'Check_Inertial_USS_corr
		'
		Me.Check_Inertial_USS_corr.BackColor = System.Drawing.SystemColors.Control
		Me.Check_Inertial_USS_corr.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_Inertial_USS_corr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_Inertial_USS_corr.Location = New System.Drawing.Point(8, 33)
		Me.Check_Inertial_USS_corr.Name = "Check_Inertial_USS_corr"
		Me.Check_Inertial_USS_corr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_Inertial_USS_corr.Size = New System.Drawing.Size(73, 17)
		Me.Check_Inertial_USS_corr.TabIndex = 45
		Me.Check_Inertial_USS_corr.Text = "Inertial"
		Me.Check_Inertial_USS_corr.UseVisualStyleBackColor = False
		'
		'checkTubing
		'
		Me.checkTubing.BackColor = System.Drawing.SystemColors.Control
		Me.checkTubing.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkTubing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkTubing.Location = New System.Drawing.Point(8, 53)
		Me.checkTubing.Name = "checkTubing"
		Me.checkTubing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkTubing.Size = New System.Drawing.Size(106, 18)
		Me.checkTubing.TabIndex = 46
		Me.checkTubing.Text = "tubing correction"
		Me.checkTubing.UseVisualStyleBackColor = False
		Me.checkTubing.Visible = False
		'
		'FrameOptim
		'
		Me.FrameOptim.BackColor = System.Drawing.SystemColors.Control
		Me.FrameOptim.Controls.Add(Me._txtOpt_Borne_1)
		Me.FrameOptim.Controls.Add(Me._txtOpt_Borne_2)
		Me.FrameOptim.Controls.Add(Me.CheckOptim_Borne)
		Me.FrameOptim.Controls.Add(Me.cboUnit_Optim_Borne)
		Me.FrameOptim.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameOptim.Location = New System.Drawing.Point(0, 288)
		Me.FrameOptim.Name = "FrameOptim"
		Me.FrameOptim.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameOptim.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameOptim.Size = New System.Drawing.Size(268, 43)
		Me.FrameOptim.TabIndex = 52
		Me.FrameOptim.TabStop = False
		Me.FrameOptim.Text = "Cost Function Calculation"
		'
		'_txtOpt_Borne_1
		'
		Me._txtOpt_Borne_1.AcceptsReturn = True
		Me._txtOpt_Borne_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtOpt_Borne_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtOpt_Borne_1.Enabled = False
		Me._txtOpt_Borne_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtOpt_Borne_1.Location = New System.Drawing.Point(89, 16)
		Me._txtOpt_Borne_1.MaxLength = 0
		Me._txtOpt_Borne_1.Name = "_txtOpt_Borne_1"
		Me._txtOpt_Borne_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtOpt_Borne_1.Size = New System.Drawing.Size(49, 20)
		Me._txtOpt_Borne_1.TabIndex = 54
		'
		'_txtOpt_Borne_2
		'
		Me._txtOpt_Borne_2.AcceptsReturn = True
		Me._txtOpt_Borne_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtOpt_Borne_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtOpt_Borne_2.Enabled = False
		Me._txtOpt_Borne_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtOpt_Borne_2.Location = New System.Drawing.Point(142, 16)
		Me._txtOpt_Borne_2.MaxLength = 0
		Me._txtOpt_Borne_2.Name = "_txtOpt_Borne_2"
		Me._txtOpt_Borne_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtOpt_Borne_2.Size = New System.Drawing.Size(49, 20)
		Me._txtOpt_Borne_2.TabIndex = 55
		'
		'CheckOptim_Borne
		'
		Me.CheckOptim_Borne.BackColor = System.Drawing.SystemColors.Control
		Me.CheckOptim_Borne.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckOptim_Borne.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckOptim_Borne.Location = New System.Drawing.Point(4, 20)
		Me.CheckOptim_Borne.Name = "CheckOptim_Borne"
		Me.CheckOptim_Borne.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckOptim_Borne.Size = New System.Drawing.Size(85, 16)
		Me.CheckOptim_Borne.TabIndex = 53
		Me.CheckOptim_Borne.Text = "time interval"
		Me.CheckOptim_Borne.UseVisualStyleBackColor = False
		'
		'cboUnit_Optim_Borne
		'
		Me.cboUnit_Optim_Borne.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Optim_Borne.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Optim_Borne.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Optim_Borne.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Optim_Borne.Location = New System.Drawing.Point(199, 16)
		Me.cboUnit_Optim_Borne.Name = "cboUnit_Optim_Borne"
		Me.cboUnit_Optim_Borne.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Optim_Borne.Size = New System.Drawing.Size(57, 21)
		Me.cboUnit_Optim_Borne.TabIndex = 56
		'
		'Frame_Phi_USS
		'
		Me.Frame_Phi_USS.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_Phi_USS.Controls.Add(Me.cboUnit_Phi)
		Me.Frame_Phi_USS.Controls.Add(Me.txtPhi_Final)
		Me.Frame_Phi_USS.Controls.Add(Me.txtPhi_Initial)
		Me.Frame_Phi_USS.Controls.Add(Me.CheckPhi_Fit)
		Me.Frame_Phi_USS.Controls.Add(Me._CheckBounds_3)
		Me.Frame_Phi_USS.Controls.Add(Me._FrameBounds_3)
		Me.Frame_Phi_USS.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame_Phi_USS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_Phi_USS.Location = New System.Drawing.Point(8, 76)
		Me.Frame_Phi_USS.Name = "Frame_Phi_USS"
		Me.Frame_Phi_USS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_Phi_USS.Size = New System.Drawing.Size(429, 27)
		Me.Frame_Phi_USS.TabIndex = 13
		'
		'cboUnit_Phi
		'
		Me.cboUnit_Phi.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Phi.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Phi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Phi.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Phi.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Phi.Location = New System.Drawing.Point(196, 6)
		Me.cboUnit_Phi.Name = "cboUnit_Phi"
		Me.cboUnit_Phi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Phi.Size = New System.Drawing.Size(77, 21)
		Me.cboUnit_Phi.TabIndex = 17
		'
		'txtPhi_Final
		'
		Me.txtPhi_Final.AcceptsReturn = True
		Me.txtPhi_Final.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtPhi_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPhi_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPhi_Final.Location = New System.Drawing.Point(128, 8)
		Me.txtPhi_Final.MaxLength = 0
		Me.txtPhi_Final.Name = "txtPhi_Final"
		Me.txtPhi_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPhi_Final.Size = New System.Drawing.Size(65, 20)
		Me.txtPhi_Final.TabIndex = 16
		'
		'txtPhi_Initial
		'
		Me.txtPhi_Initial.AcceptsReturn = True
		Me.txtPhi_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtPhi_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPhi_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPhi_Initial.Location = New System.Drawing.Point(60, 7)
		Me.txtPhi_Initial.MaxLength = 0
		Me.txtPhi_Initial.Name = "txtPhi_Initial"
		Me.txtPhi_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPhi_Initial.Size = New System.Drawing.Size(65, 20)
		Me.txtPhi_Initial.TabIndex = 15
		Me.txtPhi_Initial.Text = "0"
		'
		'CheckPhi_Fit
		'
		Me.CheckPhi_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.CheckPhi_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPhi_Fit.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.CheckPhi_Fit.ForeColor = System.Drawing.Color.Red
		Me.CheckPhi_Fit.Location = New System.Drawing.Point(0, 3)
		Me.CheckPhi_Fit.Name = "CheckPhi_Fit"
		Me.CheckPhi_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPhi_Fit.Size = New System.Drawing.Size(51, 29)
		Me.CheckPhi_Fit.TabIndex = 14
		Me.CheckPhi_Fit.Text = "f"
		Me.CheckPhi_Fit.UseVisualStyleBackColor = False
		'
		'_CheckBounds_3
		'
		Me._CheckBounds_3.BackColor = System.Drawing.SystemColors.Control
		Me._CheckBounds_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckBounds_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckBounds_3.Location = New System.Drawing.Point(276, 8)
		Me._CheckBounds_3.Name = "_CheckBounds_3"
		Me._CheckBounds_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckBounds_3.Size = New System.Drawing.Size(17, 17)
		Me._CheckBounds_3.TabIndex = 18
		Me._CheckBounds_3.UseVisualStyleBackColor = False
		'
		'_FrameBounds_3
		'
		Me._FrameBounds_3.BackColor = System.Drawing.SystemColors.Control
		Me._FrameBounds_3.Controls.Add(Me._TextLowValue_3)
		Me._FrameBounds_3.Controls.Add(Me._TextUpValue_3)
		Me._FrameBounds_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameBounds_3.Enabled = False
		Me._FrameBounds_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameBounds_3.Location = New System.Drawing.Point(296, 8)
		Me._FrameBounds_3.Name = "_FrameBounds_3"
		Me._FrameBounds_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameBounds_3.Size = New System.Drawing.Size(125, 25)
		Me._FrameBounds_3.TabIndex = 19
		'
		'_TextLowValue_3
		'
		Me._TextLowValue_3.AcceptsReturn = True
		Me._TextLowValue_3.BackColor = System.Drawing.SystemColors.Window
		Me._TextLowValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLowValue_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLowValue_3.Location = New System.Drawing.Point(0, 0)
		Me._TextLowValue_3.MaxLength = 0
		Me._TextLowValue_3.Name = "_TextLowValue_3"
		Me._TextLowValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLowValue_3.Size = New System.Drawing.Size(60, 20)
		Me._TextLowValue_3.TabIndex = 20
		Me._TextLowValue_3.Text = "0.00"
		'
		'_TextUpValue_3
		'
		Me._TextUpValue_3.AcceptsReturn = True
		Me._TextUpValue_3.BackColor = System.Drawing.SystemColors.Window
		Me._TextUpValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextUpValue_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextUpValue_3.Location = New System.Drawing.Point(64, 0)
		Me._TextUpValue_3.MaxLength = 0
		Me._TextUpValue_3.Name = "_TextUpValue_3"
		Me._TextUpValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextUpValue_3.Size = New System.Drawing.Size(60, 20)
		Me._TextUpValue_3.TabIndex = 21
		'
		'CheckShowSim
		'
		Me.CheckShowSim.BackColor = System.Drawing.SystemColors.Control
		Me.CheckShowSim.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckShowSim.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckShowSim.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckShowSim.Location = New System.Drawing.Point(284, 300)
		Me.CheckShowSim.Name = "CheckShowSim"
		Me.CheckShowSim.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckShowSim.Size = New System.Drawing.Size(143, 35)
		Me.CheckShowSim.TabIndex = 62
		Me.CheckShowSim.Text = "Show curves during run (slower)"
		Me.CheckShowSim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckShowSim.UseVisualStyleBackColor = False
		'
		'_FrameBounds_0
		'
		Me._FrameBounds_0.BackColor = System.Drawing.SystemColors.Control
		Me._FrameBounds_0.Controls.Add(Me._TextLowValue_0)
		Me._FrameBounds_0.Controls.Add(Me._TextUpValue_0)
		Me._FrameBounds_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameBounds_0.Enabled = False
		Me._FrameBounds_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameBounds_0.Location = New System.Drawing.Point(300, 54)
		Me._FrameBounds_0.Name = "_FrameBounds_0"
		Me._FrameBounds_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameBounds_0.Size = New System.Drawing.Size(129, 21)
		Me._FrameBounds_0.TabIndex = 10
		'
		'_TextLowValue_0
		'
		Me._TextLowValue_0.AcceptsReturn = True
		Me._TextLowValue_0.BackColor = System.Drawing.SystemColors.Window
		Me._TextLowValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLowValue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLowValue_0.Location = New System.Drawing.Point(4, 2)
		Me._TextLowValue_0.MaxLength = 0
		Me._TextLowValue_0.Name = "_TextLowValue_0"
		Me._TextLowValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLowValue_0.Size = New System.Drawing.Size(60, 20)
		Me._TextLowValue_0.TabIndex = 11
		Me._TextLowValue_0.Text = "0.00"
		'
		'_TextUpValue_0
		'
		Me._TextUpValue_0.AcceptsReturn = True
		Me._TextUpValue_0.BackColor = System.Drawing.SystemColors.Window
		Me._TextUpValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextUpValue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextUpValue_0.Location = New System.Drawing.Point(68, 2)
		Me._TextUpValue_0.MaxLength = 0
		Me._TextUpValue_0.Name = "_TextUpValue_0"
		Me._TextUpValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextUpValue_0.Size = New System.Drawing.Size(60, 20)
		Me._TextUpValue_0.TabIndex = 12
		'
		'_CheckBounds_0
		'
		Me._CheckBounds_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckBounds_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckBounds_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckBounds_0.Location = New System.Drawing.Point(284, 56)
		Me._CheckBounds_0.Name = "_CheckBounds_0"
		Me._CheckBounds_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckBounds_0.Size = New System.Drawing.Size(17, 17)
		Me._CheckBounds_0.TabIndex = 9
		Me._CheckBounds_0.UseVisualStyleBackColor = False
		'
		'txtError
		'
		Me.txtError.AcceptsReturn = True
		Me.txtError.BackColor = System.Drawing.SystemColors.Control
		Me.txtError.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtError.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtError.Location = New System.Drawing.Point(368, 254)
		Me.txtError.MaxLength = 0
		Me.txtError.Name = "txtError"
		Me.txtError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtError.Size = New System.Drawing.Size(57, 20)
		Me.txtError.TabIndex = 60
		'
		'cmdCurveBackUp
		'
		Me.cmdCurveBackUp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCurveBackUp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCurveBackUp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCurveBackUp.Location = New System.Drawing.Point(328, 342)
		Me.cmdCurveBackUp.Name = "cmdCurveBackUp"
		Me.cmdCurveBackUp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCurveBackUp.Size = New System.Drawing.Size(89, 25)
		Me.cmdCurveBackUp.TabIndex = 67
		Me.cmdCurveBackUp.Text = "save simulation"
		Me.cmdCurveBackUp.UseVisualStyleBackColor = False
		'
		'checkConvergence
		'
		Me.checkConvergence.BackColor = System.Drawing.SystemColors.Control
		Me.checkConvergence.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkConvergence.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkConvergence.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkConvergence.Location = New System.Drawing.Point(304, 282)
		Me.checkConvergence.Name = "checkConvergence"
		Me.checkConvergence.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkConvergence.Size = New System.Drawing.Size(123, 22)
		Me.checkConvergence.TabIndex = 61
		Me.checkConvergence.Text = "graph convergence "
		Me.checkConvergence.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkConvergence.UseVisualStyleBackColor = False
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(552, 184)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(113, 41)
		Me.cmdValidate.TabIndex = 42
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'Frame_Klinken_USS
		'
		Me.Frame_Klinken_USS.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_Klinken_USS.Controls.Add(Me._FrameBounds_2)
		Me.Frame_Klinken_USS.Controls.Add(Me._CheckBounds_2)
		Me.Frame_Klinken_USS.Controls.Add(Me.Checkb_fit)
		Me.Frame_Klinken_USS.Controls.Add(Me.txtb_Initial)
		Me.Frame_Klinken_USS.Controls.Add(Me.txtb_final)
		Me.Frame_Klinken_USS.Controls.Add(Me.cboUnit_b)
		Me.Frame_Klinken_USS.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame_Klinken_USS.Enabled = False
		Me.Frame_Klinken_USS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_Klinken_USS.Location = New System.Drawing.Point(8, 106)
		Me.Frame_Klinken_USS.Name = "Frame_Klinken_USS"
		Me.Frame_Klinken_USS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_Klinken_USS.Size = New System.Drawing.Size(429, 33)
		Me.Frame_Klinken_USS.TabIndex = 22
		'
		'_FrameBounds_2
		'
		Me._FrameBounds_2.BackColor = System.Drawing.SystemColors.Control
		Me._FrameBounds_2.Controls.Add(Me._TextUpValue_2)
		Me._FrameBounds_2.Controls.Add(Me._TextLowValue_2)
		Me._FrameBounds_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameBounds_2.Enabled = False
		Me._FrameBounds_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameBounds_2.Location = New System.Drawing.Point(296, 8)
		Me._FrameBounds_2.Name = "_FrameBounds_2"
		Me._FrameBounds_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameBounds_2.Size = New System.Drawing.Size(125, 25)
		Me._FrameBounds_2.TabIndex = 28
		'
		'_TextUpValue_2
		'
		Me._TextUpValue_2.AcceptsReturn = True
		Me._TextUpValue_2.BackColor = System.Drawing.SystemColors.Window
		Me._TextUpValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextUpValue_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextUpValue_2.Location = New System.Drawing.Point(64, 0)
		Me._TextUpValue_2.MaxLength = 0
		Me._TextUpValue_2.Name = "_TextUpValue_2"
		Me._TextUpValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextUpValue_2.Size = New System.Drawing.Size(60, 20)
		Me._TextUpValue_2.TabIndex = 30
		'
		'_TextLowValue_2
		'
		Me._TextLowValue_2.AcceptsReturn = True
		Me._TextLowValue_2.BackColor = System.Drawing.SystemColors.Window
		Me._TextLowValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLowValue_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLowValue_2.Location = New System.Drawing.Point(0, 0)
		Me._TextLowValue_2.MaxLength = 0
		Me._TextLowValue_2.Name = "_TextLowValue_2"
		Me._TextLowValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLowValue_2.Size = New System.Drawing.Size(60, 20)
		Me._TextLowValue_2.TabIndex = 29
		Me._TextLowValue_2.Text = "0.00"
		'
		'_CheckBounds_2
		'
		Me._CheckBounds_2.BackColor = System.Drawing.SystemColors.Control
		Me._CheckBounds_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckBounds_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckBounds_2.Location = New System.Drawing.Point(276, 8)
		Me._CheckBounds_2.Name = "_CheckBounds_2"
		Me._CheckBounds_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckBounds_2.Size = New System.Drawing.Size(17, 17)
		Me._CheckBounds_2.TabIndex = 27
		Me._CheckBounds_2.UseVisualStyleBackColor = False
		'
		'Checkb_fit
		'
		Me.Checkb_fit.BackColor = System.Drawing.SystemColors.Control
		Me.Checkb_fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.Checkb_fit.Enabled = False
		Me.Checkb_fit.ForeColor = System.Drawing.Color.Red
		Me.Checkb_fit.Location = New System.Drawing.Point(0, 7)
		Me.Checkb_fit.Name = "Checkb_fit"
		Me.Checkb_fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Checkb_fit.Size = New System.Drawing.Size(54, 23)
		Me.Checkb_fit.TabIndex = 23
		Me.Checkb_fit.Text = "b"
		Me.Checkb_fit.UseVisualStyleBackColor = False
		'
		'txtb_Initial
		'
		Me.txtb_Initial.AcceptsReturn = True
		Me.txtb_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtb_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb_Initial.Enabled = False
		Me.txtb_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb_Initial.Location = New System.Drawing.Point(60, 7)
		Me.txtb_Initial.MaxLength = 0
		Me.txtb_Initial.Name = "txtb_Initial"
		Me.txtb_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb_Initial.Size = New System.Drawing.Size(65, 20)
		Me.txtb_Initial.TabIndex = 24
		Me.txtb_Initial.Text = "0"
		'
		'txtb_final
		'
		Me.txtb_final.AcceptsReturn = True
		Me.txtb_final.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtb_final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb_final.Enabled = False
		Me.txtb_final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb_final.Location = New System.Drawing.Point(128, 7)
		Me.txtb_final.MaxLength = 0
		Me.txtb_final.Name = "txtb_final"
		Me.txtb_final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb_final.Size = New System.Drawing.Size(65, 20)
		Me.txtb_final.TabIndex = 25
		'
		'cboUnit_b
		'
		Me.cboUnit_b.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_b.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_b.Enabled = False
		Me.cboUnit_b.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_b.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_b.Location = New System.Drawing.Point(196, 6)
		Me.cboUnit_b.Name = "cboUnit_b"
		Me.cboUnit_b.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_b.Size = New System.Drawing.Size(77, 21)
		Me.cboUnit_b.TabIndex = 26
		'
		'cmdSimDirect
		'
		Me.cmdSimDirect.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSimDirect.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSimDirect.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSimDirect.Location = New System.Drawing.Point(8, 342)
		Me.cmdSimDirect.Name = "cmdSimDirect"
		Me.cmdSimDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSimDirect.Size = New System.Drawing.Size(81, 25)
		Me.cmdSimDirect.TabIndex = 63
		Me.cmdSimDirect.Text = "run no optim"
		Me.cmdSimDirect.UseVisualStyleBackColor = False
		'
		'cmdStop
		'
		Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStop.CausesValidation = False
		Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStop.Location = New System.Drawing.Point(260, 342)
		Me.cmdStop.Name = "cmdStop"
		Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStop.Size = New System.Drawing.Size(49, 25)
		Me.cmdStop.TabIndex = 66
		Me.cmdStop.Text = "stop"
		Me.cmdStop.UseVisualStyleBackColor = False
		'
		'cboUnit_K
		'
		Me.cboUnit_K.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_K.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_K.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_K.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_K.Items.AddRange(New Object() {"mm", "cm", "inch", "foot"})
		Me.cboUnit_K.Location = New System.Drawing.Point(204, 54)
		Me.cboUnit_K.Name = "cboUnit_K"
		Me.cboUnit_K.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_K.Size = New System.Drawing.Size(77, 21)
		Me.cboUnit_K.TabIndex = 8
		'
		'txtK_Final
		'
		Me.txtK_Final.AcceptsReturn = True
		Me.txtK_Final.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtK_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtK_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtK_Final.Location = New System.Drawing.Point(136, 55)
		Me.txtK_Final.MaxLength = 0
		Me.txtK_Final.Name = "txtK_Final"
		Me.txtK_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtK_Final.Size = New System.Drawing.Size(65, 20)
		Me.txtK_Final.TabIndex = 7
		'
		'txtK_Initial
		'
		Me.txtK_Initial.AcceptsReturn = True
		Me.txtK_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtK_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtK_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtK_Initial.Location = New System.Drawing.Point(68, 56)
		Me.txtK_Initial.MaxLength = 0
		Me.txtK_Initial.Name = "txtK_Initial"
		Me.txtK_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtK_Initial.Size = New System.Drawing.Size(65, 20)
		Me.txtK_Initial.TabIndex = 6
		Me.txtK_Initial.Text = "0"
		'
		'checkK_Fit
		'
		Me.checkK_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkK_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkK_Fit.ForeColor = System.Drawing.Color.Red
		Me.checkK_Fit.Location = New System.Drawing.Point(8, 55)
		Me.checkK_Fit.Name = "checkK_Fit"
		Me.checkK_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkK_Fit.Size = New System.Drawing.Size(17, 19)
		Me.checkK_Fit.TabIndex = 5
		Me.checkK_Fit.UseVisualStyleBackColor = False
		'
		'pictK_Klinkenberg
		'
		Me.pictK_Klinkenberg.BackColor = System.Drawing.SystemColors.Control
		Me.pictK_Klinkenberg.Cursor = System.Windows.Forms.Cursors.Default
		Me.pictK_Klinkenberg.ForeColor = System.Drawing.Color.Red
		Me.pictK_Klinkenberg.Image = CType(resources.GetObject("pictK_Klinkenberg.Image"), System.Drawing.Image)
		Me.pictK_Klinkenberg.Location = New System.Drawing.Point(21, 52)
		Me.pictK_Klinkenberg.Name = "pictK_Klinkenberg"
		Me.pictK_Klinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pictK_Klinkenberg.Size = New System.Drawing.Size(41, 25)
		Me.pictK_Klinkenberg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.pictK_Klinkenberg.TabIndex = 4
		Me.pictK_Klinkenberg.TabStop = False
		'
		'Frame_Inertial_USS
		'
		Me.Frame_Inertial_USS.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_Inertial_USS.Controls.Add(Me._FrameBounds_1)
		Me.Frame_Inertial_USS.Controls.Add(Me._CheckBounds_1)
		Me.Frame_Inertial_USS.Controls.Add(Me.TxtReynolds)
		Me.Frame_Inertial_USS.Controls.Add(Me.txtbeta_Adim_Final)
		Me.Frame_Inertial_USS.Controls.Add(Me.cboUnit_Beta)
		Me.Frame_Inertial_USS.Controls.Add(Me.txtbeta_final)
		Me.Frame_Inertial_USS.Controls.Add(Me.txtbeta_Initial)
		Me.Frame_Inertial_USS.Controls.Add(Me.checkbeta_Fit)
		Me.Frame_Inertial_USS.Controls.Add(Me.ImageReynolds)
		Me.Frame_Inertial_USS.Controls.Add(Me.ImageBinertiel)
		Me.Frame_Inertial_USS.Cursor = System.Windows.Forms.Cursors.Default
		Me.Frame_Inertial_USS.Enabled = False
		Me.Frame_Inertial_USS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_Inertial_USS.Location = New System.Drawing.Point(0, 140)
		Me.Frame_Inertial_USS.Name = "Frame_Inertial_USS"
		Me.Frame_Inertial_USS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_Inertial_USS.Size = New System.Drawing.Size(433, 69)
		Me.Frame_Inertial_USS.TabIndex = 31
		'
		'_FrameBounds_1
		'
		Me._FrameBounds_1.BackColor = System.Drawing.SystemColors.Control
		Me._FrameBounds_1.Controls.Add(Me._TextLowValue_1)
		Me._FrameBounds_1.Controls.Add(Me._TextUpValue_1)
		Me._FrameBounds_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._FrameBounds_1.Enabled = False
		Me._FrameBounds_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameBounds_1.Location = New System.Drawing.Point(304, 8)
		Me._FrameBounds_1.Name = "_FrameBounds_1"
		Me._FrameBounds_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameBounds_1.Size = New System.Drawing.Size(125, 25)
		Me._FrameBounds_1.TabIndex = 37
		'
		'_TextLowValue_1
		'
		Me._TextLowValue_1.AcceptsReturn = True
		Me._TextLowValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextLowValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextLowValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextLowValue_1.Location = New System.Drawing.Point(0, 0)
		Me._TextLowValue_1.MaxLength = 0
		Me._TextLowValue_1.Name = "_TextLowValue_1"
		Me._TextLowValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextLowValue_1.Size = New System.Drawing.Size(60, 20)
		Me._TextLowValue_1.TabIndex = 38
		Me._TextLowValue_1.Text = "0.00"
		'
		'_TextUpValue_1
		'
		Me._TextUpValue_1.AcceptsReturn = True
		Me._TextUpValue_1.BackColor = System.Drawing.SystemColors.Window
		Me._TextUpValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TextUpValue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._TextUpValue_1.Location = New System.Drawing.Point(64, 0)
		Me._TextUpValue_1.MaxLength = 0
		Me._TextUpValue_1.Name = "_TextUpValue_1"
		Me._TextUpValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TextUpValue_1.Size = New System.Drawing.Size(60, 20)
		Me._TextUpValue_1.TabIndex = 39
		'
		'_CheckBounds_1
		'
		Me._CheckBounds_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckBounds_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckBounds_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckBounds_1.Location = New System.Drawing.Point(284, 8)
		Me._CheckBounds_1.Name = "_CheckBounds_1"
		Me._CheckBounds_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckBounds_1.Size = New System.Drawing.Size(17, 17)
		Me._CheckBounds_1.TabIndex = 36
		Me._CheckBounds_1.UseVisualStyleBackColor = False
		'
		'TxtReynolds
		'
		Me.TxtReynolds.AcceptsReturn = True
		Me.TxtReynolds.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.TxtReynolds.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtReynolds.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtReynolds.Location = New System.Drawing.Point(320, 40)
		Me.TxtReynolds.MaxLength = 0
		Me.TxtReynolds.Name = "TxtReynolds"
		Me.TxtReynolds.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtReynolds.Size = New System.Drawing.Size(65, 20)
		Me.TxtReynolds.TabIndex = 41
		'
		'txtbeta_Adim_Final
		'
		Me.txtbeta_Adim_Final.AcceptsReturn = True
		Me.txtbeta_Adim_Final.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtbeta_Adim_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtbeta_Adim_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtbeta_Adim_Final.Location = New System.Drawing.Point(132, 40)
		Me.txtbeta_Adim_Final.MaxLength = 0
		Me.txtbeta_Adim_Final.Name = "txtbeta_Adim_Final"
		Me.txtbeta_Adim_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtbeta_Adim_Final.Size = New System.Drawing.Size(65, 20)
		Me.txtbeta_Adim_Final.TabIndex = 40
		'
		'cboUnit_Beta
		'
		Me.cboUnit_Beta.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Beta.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Beta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Beta.Enabled = False
		Me.cboUnit_Beta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Beta.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Beta.Location = New System.Drawing.Point(204, 6)
		Me.cboUnit_Beta.Name = "cboUnit_Beta"
		Me.cboUnit_Beta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Beta.Size = New System.Drawing.Size(77, 21)
		Me.cboUnit_Beta.TabIndex = 35
		'
		'txtbeta_final
		'
		Me.txtbeta_final.AcceptsReturn = True
		Me.txtbeta_final.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtbeta_final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtbeta_final.Enabled = False
		Me.txtbeta_final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtbeta_final.Location = New System.Drawing.Point(136, 7)
		Me.txtbeta_final.MaxLength = 0
		Me.txtbeta_final.Name = "txtbeta_final"
		Me.txtbeta_final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtbeta_final.Size = New System.Drawing.Size(65, 20)
		Me.txtbeta_final.TabIndex = 34
		'
		'txtbeta_Initial
		'
		Me.txtbeta_Initial.AcceptsReturn = True
		Me.txtbeta_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtbeta_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtbeta_Initial.Enabled = False
		Me.txtbeta_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtbeta_Initial.Location = New System.Drawing.Point(68, 7)
		Me.txtbeta_Initial.MaxLength = 0
		Me.txtbeta_Initial.Name = "txtbeta_Initial"
		Me.txtbeta_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtbeta_Initial.Size = New System.Drawing.Size(65, 20)
		Me.txtbeta_Initial.TabIndex = 33
		Me.txtbeta_Initial.Text = "0"
		'
		'checkbeta_Fit
		'
		Me.checkbeta_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkbeta_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkbeta_Fit.Enabled = False
		Me.checkbeta_Fit.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.checkbeta_Fit.ForeColor = System.Drawing.Color.Red
		Me.checkbeta_Fit.Location = New System.Drawing.Point(8, 5)
		Me.checkbeta_Fit.Name = "checkbeta_Fit"
		Me.checkbeta_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkbeta_Fit.Size = New System.Drawing.Size(54, 21)
		Me.checkbeta_Fit.TabIndex = 32
		Me.checkbeta_Fit.Text = "b"
		Me.checkbeta_Fit.UseVisualStyleBackColor = False
		'
		'ImageReynolds
		'
		Me.ImageReynolds.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImageReynolds.Image = CType(resources.GetObject("ImageReynolds.Image"), System.Drawing.Image)
		Me.ImageReynolds.Location = New System.Drawing.Point(220, 29)
		Me.ImageReynolds.Name = "ImageReynolds"
		Me.ImageReynolds.Size = New System.Drawing.Size(93, 41)
		Me.ImageReynolds.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.ImageReynolds.TabIndex = 42
		Me.ImageReynolds.TabStop = False
		'
		'ImageBinertiel
		'
		Me.ImageBinertiel.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImageBinertiel.Image = CType(resources.GetObject("ImageBinertiel.Image"), System.Drawing.Image)
		Me.ImageBinertiel.Location = New System.Drawing.Point(52, 38)
		Me.ImageBinertiel.Name = "ImageBinertiel"
		Me.ImageBinertiel.Size = New System.Drawing.Size(75, 23)
		Me.ImageBinertiel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.ImageBinertiel.TabIndex = 43
		Me.ImageBinertiel.TabStop = False
		'
		'cmdAccept
		'
		Me.cmdAccept.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAccept.Location = New System.Drawing.Point(192, 342)
		Me.cmdAccept.Name = "cmdAccept"
		Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAccept.Size = New System.Drawing.Size(49, 25)
		Me.cmdAccept.TabIndex = 65
		Me.cmdAccept.Text = "accept"
		Me.cmdAccept.UseVisualStyleBackColor = False
		'
		'cmdrun
		'
		Me.cmdrun.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.cmdrun.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdrun.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdrun.Location = New System.Drawing.Point(108, 342)
		Me.cmdrun.Name = "cmdrun"
		Me.cmdrun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdrun.Size = New System.Drawing.Size(65, 25)
		Me.cmdrun.TabIndex = 64
		Me.cmdrun.Text = "run optim"
		Me.cmdrun.UseVisualStyleBackColor = False
		'
		'LabelSampleName
		'
		Me.LabelSampleName.BackColor = System.Drawing.Color.Transparent
		Me.LabelSampleName.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelSampleName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelSampleName.Location = New System.Drawing.Point(90, 4)
		Me.LabelSampleName.Name = "LabelSampleName"
		Me.LabelSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelSampleName.Size = New System.Drawing.Size(253, 21)
		Me.LabelSampleName.TabIndex = 0
		Me.LabelSampleName.Text = "Sample Name"
		Me.LabelSampleName.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblBornes
		'
		Me.lblBornes.BackColor = System.Drawing.SystemColors.Control
		Me.lblBornes.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBornes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBornes.Location = New System.Drawing.Point(344, 32)
		Me.lblBornes.Name = "lblBornes"
		Me.lblBornes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBornes.Size = New System.Drawing.Size(61, 21)
		Me.lblBornes.TabIndex = 3
		Me.lblBornes.Text = "bounds"
		'
		'Label_TimeLbl
		'
		Me.Label_TimeLbl.BackColor = System.Drawing.SystemColors.Control
		Me.Label_TimeLbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_TimeLbl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_TimeLbl.Location = New System.Drawing.Point(284, 220)
		Me.Label_TimeLbl.Name = "Label_TimeLbl"
		Me.Label_TimeLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_TimeLbl.Size = New System.Drawing.Size(80, 21)
		Me.Label_TimeLbl.TabIndex = 57
		Me.Label_TimeLbl.Text = "Simulation time (%)"
		Me.Label_TimeLbl.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TimeLbl
		'
		Me.TimeLbl.BackColor = System.Drawing.SystemColors.Control
		Me.TimeLbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TimeLbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.TimeLbl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TimeLbl.Location = New System.Drawing.Point(368, 220)
		Me.TimeLbl.Name = "TimeLbl"
		Me.TimeLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TimeLbl.Size = New System.Drawing.Size(57, 17)
		Me.TimeLbl.TabIndex = 58
		'
		'lblInitFinalUnit
		'
		Me.lblInitFinalUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblInitFinalUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInitFinalUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInitFinalUnit.Location = New System.Drawing.Point(72, 32)
		Me.lblInitFinalUnit.Name = "lblInitFinalUnit"
		Me.lblInitFinalUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInitFinalUnit.Size = New System.Drawing.Size(209, 17)
		Me.lblInitFinalUnit.TabIndex = 2
		Me.lblInitFinalUnit.Text = "initial                   final                    unit"
		'
		'lblNomVar
		'
		Me.lblNomVar.BackColor = System.Drawing.SystemColors.Control
		Me.lblNomVar.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNomVar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNomVar.Location = New System.Drawing.Point(24, 32)
		Me.lblNomVar.Name = "lblNomVar"
		Me.lblNomVar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNomVar.Size = New System.Drawing.Size(33, 17)
		Me.lblNomVar.TabIndex = 1
		Me.lblNomVar.Text = "fit     "
		'
		'frmPERM_Calcul_USS
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(747, 374)
		Me.Controls.Add(Me.Frame_USS_fit)
		Me.Controls.Add(Me.USS_corr)
		Me.Controls.Add(Me.FrameOptim)
		Me.Controls.Add(Me.Frame_Phi_USS)
		Me.Controls.Add(Me.CheckShowSim)
		Me.Controls.Add(Me._FrameBounds_0)
		Me.Controls.Add(Me._CheckBounds_0)
		Me.Controls.Add(Me.txtError)
		Me.Controls.Add(Me.cmdCurveBackUp)
		Me.Controls.Add(Me.checkConvergence)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.Frame_Klinken_USS)
		Me.Controls.Add(Me.cmdSimDirect)
		Me.Controls.Add(Me.cmdStop)
		Me.Controls.Add(Me.cboUnit_K)
		Me.Controls.Add(Me.txtK_Final)
		Me.Controls.Add(Me.txtK_Initial)
		Me.Controls.Add(Me.checkK_Fit)
		Me.Controls.Add(Me.pictK_Klinkenberg)
		Me.Controls.Add(Me.Frame_Inertial_USS)
		Me.Controls.Add(Me.cmdAccept)
		Me.Controls.Add(Me.cmdrun)
		Me.Controls.Add(Me.LabelSampleName)
		Me.Controls.Add(Me.lblBornes)
		Me.Controls.Add(Me.Label_Error)
		Me.Controls.Add(Me.Label_TimeLbl)
		Me.Controls.Add(Me.TimeLbl)
		Me.Controls.Add(Me.lblInitFinalUnit)
		Me.Controls.Add(Me.lblNomVar)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPERM_Calcul_USS"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "67"
		Me.Text = "permeability transient"
		Me.Frame_USS_fit.ResumeLayout(False)
		Me.USS_corr.ResumeLayout(False)
		Me.FrameOptim.ResumeLayout(False)
		Me.FrameOptim.PerformLayout()
		Me.Frame_Phi_USS.ResumeLayout(False)
		Me.Frame_Phi_USS.PerformLayout()
		Me._FrameBounds_3.ResumeLayout(False)
		Me._FrameBounds_3.PerformLayout()
		Me._FrameBounds_0.ResumeLayout(False)
		Me._FrameBounds_0.PerformLayout()
		Me.Frame_Klinken_USS.ResumeLayout(False)
		Me.Frame_Klinken_USS.PerformLayout()
		Me._FrameBounds_2.ResumeLayout(False)
		Me._FrameBounds_2.PerformLayout()
		CType(Me.pictK_Klinkenberg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame_Inertial_USS.ResumeLayout(False)
		Me.Frame_Inertial_USS.PerformLayout()
		Me._FrameBounds_1.ResumeLayout(False)
		Me._FrameBounds_1.PerformLayout()
		CType(Me.ImageReynolds, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageBinertiel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
