<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Pc_Home
	Inherits System.Windows.Forms.Form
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
	Public WithEvents checkGraphPc As System.Windows.Forms.CheckBox
	Public WithEvents _optionPcType_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optionPcType_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optionPcType_0 As System.Windows.Forms.RadioButton
	Public WithEvents framePcType As System.Windows.Forms.GroupBox
	Public WithEvents txtIntCalcul As System.Windows.Forms.TextBox
	Public WithEvents cmdIntCalcul As System.Windows.Forms.Button
	Public WithEvents cmdLogBeta As System.Windows.Forms.Button
	Public WithEvents cmdNul As System.Windows.Forms.Button
	Public WithEvents lblIntCalcul As System.Windows.Forms.Label
	Public WithEvents lblAnalytical As System.Windows.Forms.Label
	Public WithEvents frameAnalytical As System.Windows.Forms.GroupBox
	Public WithEvents _optCrossOver_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optCrossOver_1 As System.Windows.Forms.RadioButton
	Public WithEvents frmAmott As System.Windows.Forms.Panel
	Public WithEvents txtLogBeta_Amott As System.Windows.Forms.TextBox
	Public WithEvents pict_LogBeta_treshold_Max As System.Windows.Forms.PictureBox
	Public WithEvents pict_LogBeta_treshold_Min As System.Windows.Forms.PictureBox
	Public WithEvents Pict_Logbeta_general As System.Windows.Forms.PictureBox
	Public WithEvents optionLogBeta_Threshold_SMax As System.Windows.Forms.RadioButton
	Public WithEvents optionLogBeta_Threshold_SMin As System.Windows.Forms.RadioButton
	Public WithEvents optionLogBeta_NoThreshold As System.Windows.Forms.RadioButton
	Public WithEvents txtLogBeta_So As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_Po As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_beta As System.Windows.Forms.TextBox
	Public WithEvents cboLogbeta_Pressure_U As System.Windows.Forms.ComboBox
	Public WithEvents txtLogBeta_Pt As System.Windows.Forms.TextBox
	Public WithEvents cmdValidate_LogBeta As System.Windows.Forms.Button
	Public WithEvents ImageThreshold_Smax As System.Windows.Forms.PictureBox
	Public WithEvents ImageNoThreshold As System.Windows.Forms.PictureBox
	Public WithEvents ImageThreshold_Smin As System.Windows.Forms.PictureBox
	Public WithEvents _lblLogBeta_3 As System.Windows.Forms.Label
	Public WithEvents _lblLogBeta_0 As System.Windows.Forms.Label
	Public WithEvents _lblLogBeta_1 As System.Windows.Forms.Label
	Public WithEvents _lblLogBeta_2 As System.Windows.Forms.Label
	Public WithEvents frameLogBeta As System.Windows.Forms.GroupBox
	Public WithEvents cmdPcFit As System.Windows.Forms.Button
	Public WithEvents cmdDatapoints As System.Windows.Forms.Button
	Public WithEvents cmdCentri As System.Windows.Forms.Button
	Public WithEvents lblDataPoints As System.Windows.Forms.Label
	Public WithEvents frameDataPoints As System.Windows.Forms.GroupBox
	Public WithEvents cboSat_U As System.Windows.Forms.ComboBox
	Public WithEvents txtSatMax As System.Windows.Forms.TextBox
	Public WithEvents txtSatMin As System.Windows.Forms.TextBox
	Public WithEvents lblSatMax As System.Windows.Forms.Label
	Public WithEvents lblSatMin As System.Windows.Forms.Label
	Public WithEvents FrameEndPoints As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Pc_Home))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txt_Po_estimate = New System.Windows.Forms.TextBox
        Me.checkGraphPc = New System.Windows.Forms.CheckBox
        Me.framePcType = New System.Windows.Forms.GroupBox
        Me._optionPcType_2 = New System.Windows.Forms.RadioButton
        Me._optionPcType_1 = New System.Windows.Forms.RadioButton
        Me._optionPcType_0 = New System.Windows.Forms.RadioButton
        Me.frameAnalytical = New System.Windows.Forms.GroupBox
        Me.cmdPcEst = New System.Windows.Forms.Button
        Me.txtIntCalcul = New System.Windows.Forms.TextBox
        Me.cmdIntCalcul = New System.Windows.Forms.Button
        Me.cmdLogBeta = New System.Windows.Forms.Button
        Me.cmdNul = New System.Windows.Forms.Button
        Me.lblIntCalcul = New System.Windows.Forms.Label
        Me.lblAnalytical = New System.Windows.Forms.Label
        Me.frameLogBeta = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.frmAmott = New System.Windows.Forms.Panel
        Me._optCrossOver_0 = New System.Windows.Forms.RadioButton
        Me._optCrossOver_1 = New System.Windows.Forms.RadioButton
        Me.txtLogBeta_Amott = New System.Windows.Forms.TextBox
        Me.pict_LogBeta_treshold_Max = New System.Windows.Forms.PictureBox
        Me.pict_LogBeta_treshold_Min = New System.Windows.Forms.PictureBox
        Me.Pict_Logbeta_general = New System.Windows.Forms.PictureBox
        Me.optionLogBeta_Threshold_SMax = New System.Windows.Forms.RadioButton
        Me.optionLogBeta_Threshold_SMin = New System.Windows.Forms.RadioButton
        Me.optionLogBeta_NoThreshold = New System.Windows.Forms.RadioButton
        Me.txtLogBeta_So = New System.Windows.Forms.TextBox
        Me.txtLogBeta_Po = New System.Windows.Forms.TextBox
        Me.txtLogBeta_beta = New System.Windows.Forms.TextBox
        Me.cboLogbeta_Pressure_U = New System.Windows.Forms.ComboBox
        Me.txtLogBeta_Pt = New System.Windows.Forms.TextBox
        Me.cmdValidate_LogBeta = New System.Windows.Forms.Button
        Me.ImageThreshold_Smax = New System.Windows.Forms.PictureBox
        Me.ImageNoThreshold = New System.Windows.Forms.PictureBox
        Me.ImageThreshold_Smin = New System.Windows.Forms.PictureBox
        Me._lblLogBeta_3 = New System.Windows.Forms.Label
        Me._lblLogBeta_0 = New System.Windows.Forms.Label
        Me._lblLogBeta_1 = New System.Windows.Forms.Label
        Me._lblLogBeta_2 = New System.Windows.Forms.Label
        Me.frameDataPoints = New System.Windows.Forms.GroupBox
        Me.cmdPcFit = New System.Windows.Forms.Button
        Me.cmdDatapoints = New System.Windows.Forms.Button
        Me.cmdCentri = New System.Windows.Forms.Button
        Me.lblDataPoints = New System.Windows.Forms.Label
        Me.FrameEndPoints = New System.Windows.Forms.GroupBox
        Me.cboSat_U = New System.Windows.Forms.ComboBox
        Me.txtSatMax = New System.Windows.Forms.TextBox
        Me.txtSatMin = New System.Windows.Forms.TextBox
        Me.lblSatMax = New System.Windows.Forms.Label
        Me.lblSatMin = New System.Windows.Forms.Label
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.frameLET = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.framePcType.SuspendLayout()
        Me.frameAnalytical.SuspendLayout()
        Me.frameLogBeta.SuspendLayout()
        Me.frmAmott.SuspendLayout()
        CType(Me.pict_LogBeta_treshold_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict_LogBeta_treshold_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_Logbeta_general, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageThreshold_Smax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageThreshold_Smin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameDataPoints.SuspendLayout()
        Me.FrameEndPoints.SuspendLayout()
        Me.frameLET.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_Po_estimate
        '
        Me.txt_Po_estimate.AcceptsReturn = True
        Me.txt_Po_estimate.BackColor = System.Drawing.Color.LightGray
        Me.txt_Po_estimate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Po_estimate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Po_estimate.Location = New System.Drawing.Point(213, 427)
        Me.txt_Po_estimate.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Po_estimate.MaxLength = 0
        Me.txt_Po_estimate.Name = "txt_Po_estimate"
        Me.txt_Po_estimate.ReadOnly = True
        Me.txt_Po_estimate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Po_estimate.Size = New System.Drawing.Size(75, 20)
        Me.txt_Po_estimate.TabIndex = 47
        Me.txt_Po_estimate.Text = "1"
        '
        'checkGraphPc
        '
        Me.checkGraphPc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.checkGraphPc.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkGraphPc.ForeColor = System.Drawing.Color.White
        Me.checkGraphPc.Location = New System.Drawing.Point(35, 501)
        Me.checkGraphPc.Margin = New System.Windows.Forms.Padding(4)
        Me.checkGraphPc.Name = "checkGraphPc"
        Me.checkGraphPc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkGraphPc.Size = New System.Drawing.Size(140, 21)
        Me.checkGraphPc.TabIndex = 44
        Me.checkGraphPc.Text = "show Pc graph"
        Me.checkGraphPc.UseVisualStyleBackColor = False
        '
        'framePcType
        '
        Me.framePcType.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.framePcType.Controls.Add(Me._optionPcType_2)
        Me.framePcType.Controls.Add(Me._optionPcType_1)
        Me.framePcType.Controls.Add(Me._optionPcType_0)
        Me.framePcType.ForeColor = System.Drawing.Color.White
        Me.framePcType.Location = New System.Drawing.Point(5, 0)
        Me.framePcType.Margin = New System.Windows.Forms.Padding(4)
        Me.framePcType.Name = "framePcType"
        Me.framePcType.Padding = New System.Windows.Forms.Padding(0)
        Me.framePcType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePcType.Size = New System.Drawing.Size(192, 112)
        Me.framePcType.TabIndex = 0
        Me.framePcType.TabStop = False
        Me.framePcType.Text = "Pc Type"
        '
        '_optionPcType_2
        '
        Me._optionPcType_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionPcType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPcType_2.ForeColor = System.Drawing.Color.White
        Me._optionPcType_2.Location = New System.Drawing.Point(4, 80)
        Me._optionPcType_2.Margin = New System.Windows.Forms.Padding(4)
        Me._optionPcType_2.Name = "_optionPcType_2"
        Me._optionPcType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPcType_2.Size = New System.Drawing.Size(181, 21)
        Me._optionPcType_2.TabIndex = 3
        Me._optionPcType_2.TabStop = True
        Me._optionPcType_2.Tag = "93"
        Me._optionPcType_2.Text = "Hysteresis: Pc drainage"
        Me._optionPcType_2.UseVisualStyleBackColor = False
        '
        '_optionPcType_1
        '
        Me._optionPcType_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionPcType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPcType_1.ForeColor = System.Drawing.Color.White
        Me._optionPcType_1.Location = New System.Drawing.Point(4, 50)
        Me._optionPcType_1.Margin = New System.Windows.Forms.Padding(4)
        Me._optionPcType_1.Name = "_optionPcType_1"
        Me._optionPcType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPcType_1.Size = New System.Drawing.Size(184, 28)
        Me._optionPcType_1.TabIndex = 2
        Me._optionPcType_1.TabStop = True
        Me._optionPcType_1.Tag = "92"
        Me._optionPcType_1.Text = "Hysteresis: Pc imbibition"
        Me._optionPcType_1.UseVisualStyleBackColor = False
        '
        '_optionPcType_0
        '
        Me._optionPcType_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionPcType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPcType_0.ForeColor = System.Drawing.Color.White
        Me._optionPcType_0.Location = New System.Drawing.Point(4, 25)
        Me._optionPcType_0.Margin = New System.Windows.Forms.Padding(4)
        Me._optionPcType_0.Name = "_optionPcType_0"
        Me._optionPcType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPcType_0.Size = New System.Drawing.Size(140, 21)
        Me._optionPcType_0.TabIndex = 1
        Me._optionPcType_0.TabStop = True
        Me._optionPcType_0.Tag = "1"
        Me._optionPcType_0.Text = "Local Pc"
        Me._optionPcType_0.UseVisualStyleBackColor = False
        '
        'frameAnalytical
        '
        Me.frameAnalytical.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameAnalytical.Controls.Add(Me.cmdPcEst)
        Me.frameAnalytical.Controls.Add(Me.txtIntCalcul)
        Me.frameAnalytical.Controls.Add(Me.cmdIntCalcul)
        Me.frameAnalytical.Controls.Add(Me.cmdLogBeta)
        Me.frameAnalytical.Controls.Add(Me.cmdNul)
        Me.frameAnalytical.Controls.Add(Me.lblIntCalcul)
        Me.frameAnalytical.Controls.Add(Me.lblAnalytical)
        Me.frameAnalytical.ForeColor = System.Drawing.Color.White
        Me.frameAnalytical.Location = New System.Drawing.Point(5, 294)
        Me.frameAnalytical.Margin = New System.Windows.Forms.Padding(4)
        Me.frameAnalytical.Name = "frameAnalytical"
        Me.frameAnalytical.Padding = New System.Windows.Forms.Padding(0)
        Me.frameAnalytical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameAnalytical.Size = New System.Drawing.Size(192, 199)
        Me.frameAnalytical.TabIndex = 9
        Me.frameAnalytical.TabStop = False
        Me.frameAnalytical.Text = "Fit or function"
        '
        'cmdPcEst
        '
        Me.cmdPcEst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPcEst.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPcEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPcEst.Location = New System.Drawing.Point(29, 106)
        Me.cmdPcEst.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPcEst.Name = "cmdPcEst"
        Me.cmdPcEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPcEst.Size = New System.Drawing.Size(140, 28)
        Me.cmdPcEst.TabIndex = 16
        Me.cmdPcEst.Text = "Pc estimation"
        Me.cmdPcEst.UseVisualStyleBackColor = False
        '
        'txtIntCalcul
        '
        Me.txtIntCalcul.AcceptsReturn = True
        Me.txtIntCalcul.BackColor = System.Drawing.SystemColors.Window
        Me.txtIntCalcul.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIntCalcul.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIntCalcul.Location = New System.Drawing.Point(29, 168)
        Me.txtIntCalcul.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIntCalcul.MaxLength = 0
        Me.txtIntCalcul.Name = "txtIntCalcul"
        Me.txtIntCalcul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIntCalcul.Size = New System.Drawing.Size(79, 20)
        Me.txtIntCalcul.TabIndex = 14
        Me.txtIntCalcul.Text = "0.00"
        '
        'cmdIntCalcul
        '
        Me.cmdIntCalcul.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIntCalcul.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIntCalcul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIntCalcul.Location = New System.Drawing.Point(29, 138)
        Me.cmdIntCalcul.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdIntCalcul.Name = "cmdIntCalcul"
        Me.cmdIntCalcul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIntCalcul.Size = New System.Drawing.Size(140, 28)
        Me.cmdIntCalcul.TabIndex = 13
        Me.cmdIntCalcul.Text = "integral calculation"
        Me.cmdIntCalcul.UseVisualStyleBackColor = False
        '
        'cmdLogBeta
        '
        Me.cmdLogBeta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLogBeta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLogBeta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLogBeta.Location = New System.Drawing.Point(29, 75)
        Me.cmdLogBeta.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLogBeta.Name = "cmdLogBeta"
        Me.cmdLogBeta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLogBeta.Size = New System.Drawing.Size(140, 28)
        Me.cmdLogBeta.TabIndex = 12
        Me.cmdLogBeta.Text = "log(S_beta)"
        Me.cmdLogBeta.UseVisualStyleBackColor = False
        '
        'cmdNul
        '
        Me.cmdNul.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNul.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNul.Location = New System.Drawing.Point(29, 44)
        Me.cmdNul.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNul.Name = "cmdNul"
        Me.cmdNul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNul.Size = New System.Drawing.Size(140, 28)
        Me.cmdNul.TabIndex = 11
        Me.cmdNul.Text = "Pc = 0"
        Me.cmdNul.UseVisualStyleBackColor = False
        '
        'lblIntCalcul
        '
        Me.lblIntCalcul.AutoSize = True
        Me.lblIntCalcul.BackColor = System.Drawing.Color.Transparent
        Me.lblIntCalcul.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIntCalcul.ForeColor = System.Drawing.Color.White
        Me.lblIntCalcul.Location = New System.Drawing.Point(108, 171)
        Me.lblIntCalcul.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIntCalcul.Name = "lblIntCalcul"
        Me.lblIntCalcul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIntCalcul.Size = New System.Drawing.Size(70, 15)
        Me.lblIntCalcul.TabIndex = 15
        Me.lblIntCalcul.Text = "(graph unit)"
        '
        'lblAnalytical
        '
        Me.lblAnalytical.BackColor = System.Drawing.Color.Transparent
        Me.lblAnalytical.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnalytical.ForeColor = System.Drawing.Color.White
        Me.lblAnalytical.Location = New System.Drawing.Point(11, 25)
        Me.lblAnalytical.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAnalytical.Name = "lblAnalytical"
        Me.lblAnalytical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnalytical.Size = New System.Drawing.Size(161, 21)
        Me.lblAnalytical.TabIndex = 10
        Me.lblAnalytical.Text = "analytical function"
        '
        'frameLogBeta
        '
        Me.frameLogBeta.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameLogBeta.Controls.Add(Me.txt_Po_estimate)
        Me.frameLogBeta.Controls.Add(Me.Label5)
        Me.frameLogBeta.Controls.Add(Me.frmAmott)
        Me.frameLogBeta.Controls.Add(Me.txtLogBeta_Amott)
        Me.frameLogBeta.Controls.Add(Me.pict_LogBeta_treshold_Max)
        Me.frameLogBeta.Controls.Add(Me.pict_LogBeta_treshold_Min)
        Me.frameLogBeta.Controls.Add(Me.Pict_Logbeta_general)
        Me.frameLogBeta.Controls.Add(Me.optionLogBeta_Threshold_SMax)
        Me.frameLogBeta.Controls.Add(Me.optionLogBeta_Threshold_SMin)
        Me.frameLogBeta.Controls.Add(Me.optionLogBeta_NoThreshold)
        Me.frameLogBeta.Controls.Add(Me.txtLogBeta_So)
        Me.frameLogBeta.Controls.Add(Me.txtLogBeta_Po)
        Me.frameLogBeta.Controls.Add(Me.txtLogBeta_beta)
        Me.frameLogBeta.Controls.Add(Me.cboLogbeta_Pressure_U)
        Me.frameLogBeta.Controls.Add(Me.txtLogBeta_Pt)
        Me.frameLogBeta.Controls.Add(Me.cmdValidate_LogBeta)
        Me.frameLogBeta.Controls.Add(Me.ImageThreshold_Smax)
        Me.frameLogBeta.Controls.Add(Me.ImageNoThreshold)
        Me.frameLogBeta.Controls.Add(Me.ImageThreshold_Smin)
        Me.frameLogBeta.Controls.Add(Me._lblLogBeta_3)
        Me.frameLogBeta.Controls.Add(Me._lblLogBeta_0)
        Me.frameLogBeta.Controls.Add(Me._lblLogBeta_1)
        Me.frameLogBeta.Controls.Add(Me._lblLogBeta_2)
        Me.frameLogBeta.ForeColor = System.Drawing.Color.White
        Me.frameLogBeta.Location = New System.Drawing.Point(202, 59)
        Me.frameLogBeta.Margin = New System.Windows.Forms.Padding(4)
        Me.frameLogBeta.Name = "frameLogBeta"
        Me.frameLogBeta.Padding = New System.Windows.Forms.Padding(0)
        Me.frameLogBeta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameLogBeta.Size = New System.Drawing.Size(505, 466)
        Me.frameLogBeta.TabIndex = 22
        Me.frameLogBeta.TabStop = False
        Me.frameLogBeta.Text = "Log(beta)"
        Me.frameLogBeta.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(15, 428)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(183, 15)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Po estimate from Swanson (bar)"
        '
        'frmAmott
        '
        Me.frmAmott.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frmAmott.Controls.Add(Me._optCrossOver_0)
        Me.frmAmott.Controls.Add(Me._optCrossOver_1)
        Me.frmAmott.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmAmott.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmAmott.Location = New System.Drawing.Point(256, 364)
        Me.frmAmott.Margin = New System.Windows.Forms.Padding(4)
        Me.frmAmott.Name = "frmAmott"
        Me.frmAmott.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmAmott.Size = New System.Drawing.Size(151, 50)
        Me.frmAmott.TabIndex = 37
        '
        '_optCrossOver_0
        '
        Me._optCrossOver_0.AutoSize = True
        Me._optCrossOver_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optCrossOver_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCrossOver_0.ForeColor = System.Drawing.Color.White
        Me._optCrossOver_0.Location = New System.Drawing.Point(20, 1)
        Me._optCrossOver_0.Margin = New System.Windows.Forms.Padding(4)
        Me._optCrossOver_0.Name = "_optCrossOver_0"
        Me._optCrossOver_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCrossOver_0.Size = New System.Drawing.Size(88, 19)
        Me._optCrossOver_0.TabIndex = 38
        Me._optCrossOver_0.TabStop = True
        Me._optCrossOver_0.Text = "S(Pc(S)=0)"
        Me._optCrossOver_0.UseVisualStyleBackColor = False
        '
        '_optCrossOver_1
        '
        Me._optCrossOver_1.AutoSize = True
        Me._optCrossOver_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optCrossOver_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCrossOver_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optCrossOver_1.Location = New System.Drawing.Point(20, 28)
        Me._optCrossOver_1.Margin = New System.Windows.Forms.Padding(4)
        Me._optCrossOver_1.Name = "_optCrossOver_1"
        Me._optCrossOver_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCrossOver_1.Size = New System.Drawing.Size(92, 19)
        Me._optCrossOver_1.TabIndex = 39
        Me._optCrossOver_1.TabStop = True
        Me._optCrossOver_1.Text = "Amott Index"
        Me._optCrossOver_1.UseVisualStyleBackColor = False
        '
        'txtLogBeta_Amott
        '
        Me.txtLogBeta_Amott.AcceptsReturn = True
        Me.txtLogBeta_Amott.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Amott.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Amott.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Amott.Location = New System.Drawing.Point(412, 394)
        Me.txtLogBeta_Amott.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogBeta_Amott.MaxLength = 0
        Me.txtLogBeta_Amott.Name = "txtLogBeta_Amott"
        Me.txtLogBeta_Amott.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Amott.Size = New System.Drawing.Size(75, 20)
        Me.txtLogBeta_Amott.TabIndex = 41
        Me.txtLogBeta_Amott.Text = "1"
        '
        'pict_LogBeta_treshold_Max
        '
        Me.pict_LogBeta_treshold_Max.BackColor = System.Drawing.Color.White
        Me.pict_LogBeta_treshold_Max.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_LogBeta_treshold_Max.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_LogBeta_treshold_Max.Image = CType(resources.GetObject("pict_LogBeta_treshold_Max.Image"), System.Drawing.Image)
        Me.pict_LogBeta_treshold_Max.Location = New System.Drawing.Point(128, 38)
        Me.pict_LogBeta_treshold_Max.Margin = New System.Windows.Forms.Padding(4)
        Me.pict_LogBeta_treshold_Max.Name = "pict_LogBeta_treshold_Max"
        Me.pict_LogBeta_treshold_Max.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_LogBeta_treshold_Max.Size = New System.Drawing.Size(182, 41)
        Me.pict_LogBeta_treshold_Max.TabIndex = 25
        Me.pict_LogBeta_treshold_Max.TabStop = False
        '
        'pict_LogBeta_treshold_Min
        '
        Me.pict_LogBeta_treshold_Min.BackColor = System.Drawing.SystemColors.Window
        Me.pict_LogBeta_treshold_Min.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_LogBeta_treshold_Min.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_LogBeta_treshold_Min.Image = CType(resources.GetObject("pict_LogBeta_treshold_Min.Image"), System.Drawing.Image)
        Me.pict_LogBeta_treshold_Min.Location = New System.Drawing.Point(118, 38)
        Me.pict_LogBeta_treshold_Min.Margin = New System.Windows.Forms.Padding(4)
        Me.pict_LogBeta_treshold_Min.Name = "pict_LogBeta_treshold_Min"
        Me.pict_LogBeta_treshold_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_LogBeta_treshold_Min.Size = New System.Drawing.Size(204, 41)
        Me.pict_LogBeta_treshold_Min.TabIndex = 24
        Me.pict_LogBeta_treshold_Min.TabStop = False
        '
        'Pict_Logbeta_general
        '
        Me.Pict_Logbeta_general.BackColor = System.Drawing.SystemColors.Window
        Me.Pict_Logbeta_general.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pict_Logbeta_general.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pict_Logbeta_general.Image = CType(resources.GetObject("Pict_Logbeta_general.Image"), System.Drawing.Image)
        Me.Pict_Logbeta_general.Location = New System.Drawing.Point(108, 28)
        Me.Pict_Logbeta_general.Margin = New System.Windows.Forms.Padding(4)
        Me.Pict_Logbeta_general.Name = "Pict_Logbeta_general"
        Me.Pict_Logbeta_general.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pict_Logbeta_general.Size = New System.Drawing.Size(248, 60)
        Me.Pict_Logbeta_general.TabIndex = 23
        Me.Pict_Logbeta_general.TabStop = False
        '
        'optionLogBeta_Threshold_SMax
        '
        Me.optionLogBeta_Threshold_SMax.AutoSize = True
        Me.optionLogBeta_Threshold_SMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optionLogBeta_Threshold_SMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLogBeta_Threshold_SMax.ForeColor = System.Drawing.Color.White
        Me.optionLogBeta_Threshold_SMax.Location = New System.Drawing.Point(11, 290)
        Me.optionLogBeta_Threshold_SMax.Margin = New System.Windows.Forms.Padding(4)
        Me.optionLogBeta_Threshold_SMax.Name = "optionLogBeta_Threshold_SMax"
        Me.optionLogBeta_Threshold_SMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLogBeta_Threshold_SMax.Size = New System.Drawing.Size(114, 19)
        Me.optionLogBeta_Threshold_SMax.TabIndex = 26
        Me.optionLogBeta_Threshold_SMax.TabStop = True
        Me.optionLogBeta_Threshold_SMax.Text = "threshold Smax"
        Me.optionLogBeta_Threshold_SMax.UseVisualStyleBackColor = False
        '
        'optionLogBeta_Threshold_SMin
        '
        Me.optionLogBeta_Threshold_SMin.AutoSize = True
        Me.optionLogBeta_Threshold_SMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optionLogBeta_Threshold_SMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLogBeta_Threshold_SMin.ForeColor = System.Drawing.Color.White
        Me.optionLogBeta_Threshold_SMin.Location = New System.Drawing.Point(182, 290)
        Me.optionLogBeta_Threshold_SMin.Margin = New System.Windows.Forms.Padding(4)
        Me.optionLogBeta_Threshold_SMin.Name = "optionLogBeta_Threshold_SMin"
        Me.optionLogBeta_Threshold_SMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLogBeta_Threshold_SMin.Size = New System.Drawing.Size(111, 19)
        Me.optionLogBeta_Threshold_SMin.TabIndex = 27
        Me.optionLogBeta_Threshold_SMin.TabStop = True
        Me.optionLogBeta_Threshold_SMin.Text = "threshold Smin"
        Me.optionLogBeta_Threshold_SMin.UseVisualStyleBackColor = False
        '
        'optionLogBeta_NoThreshold
        '
        Me.optionLogBeta_NoThreshold.AutoSize = True
        Me.optionLogBeta_NoThreshold.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optionLogBeta_NoThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLogBeta_NoThreshold.ForeColor = System.Drawing.Color.White
        Me.optionLogBeta_NoThreshold.Location = New System.Drawing.Point(352, 290)
        Me.optionLogBeta_NoThreshold.Margin = New System.Windows.Forms.Padding(4)
        Me.optionLogBeta_NoThreshold.Name = "optionLogBeta_NoThreshold"
        Me.optionLogBeta_NoThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLogBeta_NoThreshold.Size = New System.Drawing.Size(96, 19)
        Me.optionLogBeta_NoThreshold.TabIndex = 28
        Me.optionLogBeta_NoThreshold.TabStop = True
        Me.optionLogBeta_NoThreshold.Text = "no threshold"
        Me.optionLogBeta_NoThreshold.UseVisualStyleBackColor = False
        '
        'txtLogBeta_So
        '
        Me.txtLogBeta_So.AcceptsReturn = True
        Me.txtLogBeta_So.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_So.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_So.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_So.Location = New System.Drawing.Point(412, 365)
        Me.txtLogBeta_So.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogBeta_So.MaxLength = 0
        Me.txtLogBeta_So.Name = "txtLogBeta_So"
        Me.txtLogBeta_So.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_So.Size = New System.Drawing.Size(75, 20)
        Me.txtLogBeta_So.TabIndex = 40
        Me.txtLogBeta_So.Text = "1"
        '
        'txtLogBeta_Po
        '
        Me.txtLogBeta_Po.AcceptsReturn = True
        Me.txtLogBeta_Po.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Po.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Po.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Po.Location = New System.Drawing.Point(145, 325)
        Me.txtLogBeta_Po.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogBeta_Po.MaxLength = 0
        Me.txtLogBeta_Po.Name = "txtLogBeta_Po"
        Me.txtLogBeta_Po.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Po.Size = New System.Drawing.Size(75, 20)
        Me.txtLogBeta_Po.TabIndex = 30
        Me.txtLogBeta_Po.Text = "0.01"
        '
        'txtLogBeta_beta
        '
        Me.txtLogBeta_beta.AcceptsReturn = True
        Me.txtLogBeta_beta.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_beta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_beta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_beta.Location = New System.Drawing.Point(145, 358)
        Me.txtLogBeta_beta.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogBeta_beta.MaxLength = 0
        Me.txtLogBeta_beta.Name = "txtLogBeta_beta"
        Me.txtLogBeta_beta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_beta.Size = New System.Drawing.Size(75, 20)
        Me.txtLogBeta_beta.TabIndex = 36
        Me.txtLogBeta_beta.Text = "1"
        '
        'cboLogbeta_Pressure_U
        '
        Me.cboLogbeta_Pressure_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboLogbeta_Pressure_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLogbeta_Pressure_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogbeta_Pressure_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLogbeta_Pressure_U.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboLogbeta_Pressure_U.Location = New System.Drawing.Point(412, 325)
        Me.cboLogbeta_Pressure_U.Margin = New System.Windows.Forms.Padding(4)
        Me.cboLogbeta_Pressure_U.Name = "cboLogbeta_Pressure_U"
        Me.cboLogbeta_Pressure_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLogbeta_Pressure_U.Size = New System.Drawing.Size(76, 21)
        Me.cboLogbeta_Pressure_U.TabIndex = 33
        '
        'txtLogBeta_Pt
        '
        Me.txtLogBeta_Pt.AcceptsReturn = True
        Me.txtLogBeta_Pt.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Pt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Pt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Pt.Location = New System.Drawing.Point(331, 326)
        Me.txtLogBeta_Pt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLogBeta_Pt.MaxLength = 0
        Me.txtLogBeta_Pt.Name = "txtLogBeta_Pt"
        Me.txtLogBeta_Pt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Pt.Size = New System.Drawing.Size(75, 20)
        Me.txtLogBeta_Pt.TabIndex = 32
        Me.txtLogBeta_Pt.Text = "0"
        '
        'cmdValidate_LogBeta
        '
        Me.cmdValidate_LogBeta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate_LogBeta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate_LogBeta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate_LogBeta.Location = New System.Drawing.Point(318, 428)
        Me.cmdValidate_LogBeta.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdValidate_LogBeta.Name = "cmdValidate_LogBeta"
        Me.cmdValidate_LogBeta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate_LogBeta.Size = New System.Drawing.Size(169, 28)
        Me.cmdValidate_LogBeta.TabIndex = 42
        Me.cmdValidate_LogBeta.Text = "calculate"
        Me.cmdValidate_LogBeta.UseVisualStyleBackColor = False
        '
        'ImageThreshold_Smax
        '
        Me.ImageThreshold_Smax.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageThreshold_Smax.Image = CType(resources.GetObject("ImageThreshold_Smax.Image"), System.Drawing.Image)
        Me.ImageThreshold_Smax.Location = New System.Drawing.Point(11, 94)
        Me.ImageThreshold_Smax.Margin = New System.Windows.Forms.Padding(4)
        Me.ImageThreshold_Smax.Name = "ImageThreshold_Smax"
        Me.ImageThreshold_Smax.Size = New System.Drawing.Size(158, 188)
        Me.ImageThreshold_Smax.TabIndex = 43
        Me.ImageThreshold_Smax.TabStop = False
        '
        'ImageNoThreshold
        '
        Me.ImageNoThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageNoThreshold.Image = CType(resources.GetObject("ImageNoThreshold.Image"), System.Drawing.Image)
        Me.ImageNoThreshold.Location = New System.Drawing.Point(336, 94)
        Me.ImageNoThreshold.Margin = New System.Windows.Forms.Padding(4)
        Me.ImageNoThreshold.Name = "ImageNoThreshold"
        Me.ImageNoThreshold.Size = New System.Drawing.Size(159, 190)
        Me.ImageNoThreshold.TabIndex = 44
        Me.ImageNoThreshold.TabStop = False
        '
        'ImageThreshold_Smin
        '
        Me.ImageThreshold_Smin.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageThreshold_Smin.Image = CType(resources.GetObject("ImageThreshold_Smin.Image"), System.Drawing.Image)
        Me.ImageThreshold_Smin.Location = New System.Drawing.Point(171, 88)
        Me.ImageThreshold_Smin.Margin = New System.Windows.Forms.Padding(4)
        Me.ImageThreshold_Smin.Name = "ImageThreshold_Smin"
        Me.ImageThreshold_Smin.Size = New System.Drawing.Size(158, 185)
        Me.ImageThreshold_Smin.TabIndex = 45
        Me.ImageThreshold_Smin.TabStop = False
        '
        '_lblLogBeta_3
        '
        Me._lblLogBeta_3.AutoSize = True
        Me._lblLogBeta_3.BackColor = System.Drawing.Color.Transparent
        Me._lblLogBeta_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLogBeta_3.ForeColor = System.Drawing.Color.White
        Me._lblLogBeta_3.Location = New System.Drawing.Point(16, 361)
        Me._lblLogBeta_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLogBeta_3.Name = "_lblLogBeta_3"
        Me._lblLogBeta_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLogBeta_3.Size = New System.Drawing.Size(69, 15)
        Me._lblLogBeta_3.TabIndex = 35
        Me._lblLogBeta_3.Text = "(skewness)"
        '
        '_lblLogBeta_0
        '
        Me._lblLogBeta_0.AutoSize = True
        Me._lblLogBeta_0.BackColor = System.Drawing.Color.Transparent
        Me._lblLogBeta_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLogBeta_0.ForeColor = System.Drawing.Color.White
        Me._lblLogBeta_0.Location = New System.Drawing.Point(16, 328)
        Me._lblLogBeta_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLogBeta_0.Name = "_lblLogBeta_0"
        Me._lblLogBeta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLogBeta_0.Size = New System.Drawing.Size(92, 15)
        Me._lblLogBeta_0.TabIndex = 29
        Me._lblLogBeta_0.Text = "Po (magnitude)"
        '
        '_lblLogBeta_1
        '
        Me._lblLogBeta_1.AutoSize = True
        Me._lblLogBeta_1.BackColor = System.Drawing.Color.Transparent
        Me._lblLogBeta_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLogBeta_1.ForeColor = System.Drawing.Color.White
        Me._lblLogBeta_1.Location = New System.Drawing.Point(229, 328)
        Me._lblLogBeta_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLogBeta_1.Name = "_lblLogBeta_1"
        Me._lblLogBeta_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLogBeta_1.Size = New System.Drawing.Size(80, 15)
        Me._lblLogBeta_1.TabIndex = 31
        Me._lblLogBeta_1.Text = "Pt (threshold)"
        '
        '_lblLogBeta_2
        '
        Me._lblLogBeta_2.BackColor = System.Drawing.Color.Transparent
        Me._lblLogBeta_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLogBeta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLogBeta_2.ForeColor = System.Drawing.Color.White
        Me._lblLogBeta_2.Location = New System.Drawing.Point(104, 358)
        Me._lblLogBeta_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLogBeta_2.Name = "_lblLogBeta_2"
        Me._lblLogBeta_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLogBeta_2.Size = New System.Drawing.Size(22, 21)
        Me._lblLogBeta_2.TabIndex = 34
        Me._lblLogBeta_2.Text = "ß"
        '
        'frameDataPoints
        '
        Me.frameDataPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameDataPoints.Controls.Add(Me.cmdPcFit)
        Me.frameDataPoints.Controls.Add(Me.cmdDatapoints)
        Me.frameDataPoints.Controls.Add(Me.cmdCentri)
        Me.frameDataPoints.Controls.Add(Me.lblDataPoints)
        Me.frameDataPoints.ForeColor = System.Drawing.Color.White
        Me.frameDataPoints.Location = New System.Drawing.Point(5, 122)
        Me.frameDataPoints.Margin = New System.Windows.Forms.Padding(4)
        Me.frameDataPoints.Name = "frameDataPoints"
        Me.frameDataPoints.Padding = New System.Windows.Forms.Padding(0)
        Me.frameDataPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameDataPoints.Size = New System.Drawing.Size(192, 164)
        Me.frameDataPoints.TabIndex = 4
        Me.frameDataPoints.TabStop = False
        Me.frameDataPoints.Text = "Data points"
        '
        'cmdPcFit
        '
        Me.cmdPcFit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPcFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPcFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPcFit.Location = New System.Drawing.Point(29, 89)
        Me.cmdPcFit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPcFit.Name = "cmdPcFit"
        Me.cmdPcFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPcFit.Size = New System.Drawing.Size(140, 28)
        Me.cmdPcFit.TabIndex = 7
        Me.cmdPcFit.Text = "fit data points"
        Me.cmdPcFit.UseVisualStyleBackColor = False
        '
        'cmdDatapoints
        '
        Me.cmdDatapoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDatapoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDatapoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDatapoints.Location = New System.Drawing.Point(29, 54)
        Me.cmdDatapoints.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDatapoints.Name = "cmdDatapoints"
        Me.cmdDatapoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDatapoints.Size = New System.Drawing.Size(140, 28)
        Me.cmdDatapoints.TabIndex = 6
        Me.cmdDatapoints.Text = "load data points"
        Me.cmdDatapoints.UseVisualStyleBackColor = False
        '
        'cmdCentri
        '
        Me.cmdCentri.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCentri.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCentri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCentri.Location = New System.Drawing.Point(29, 126)
        Me.cmdCentri.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCentri.Name = "cmdCentri"
        Me.cmdCentri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCentri.Size = New System.Drawing.Size(140, 28)
        Me.cmdCentri.TabIndex = 8
        Me.cmdCentri.Text = "from centrifugation"
        Me.cmdCentri.UseVisualStyleBackColor = False
        '
        'lblDataPoints
        '
        Me.lblDataPoints.AutoSize = True
        Me.lblDataPoints.BackColor = System.Drawing.Color.Transparent
        Me.lblDataPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataPoints.ForeColor = System.Drawing.Color.White
        Me.lblDataPoints.Location = New System.Drawing.Point(12, 21)
        Me.lblDataPoints.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDataPoints.Name = "lblDataPoints"
        Me.lblDataPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataPoints.Size = New System.Drawing.Size(64, 15)
        Me.lblDataPoints.TabIndex = 5
        Me.lblDataPoints.Text = "datapoints"
        '
        'FrameEndPoints
        '
        Me.FrameEndPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameEndPoints.Controls.Add(Me.cboSat_U)
        Me.FrameEndPoints.Controls.Add(Me.txtSatMax)
        Me.FrameEndPoints.Controls.Add(Me.txtSatMin)
        Me.FrameEndPoints.Controls.Add(Me.lblSatMax)
        Me.FrameEndPoints.Controls.Add(Me.lblSatMin)
        Me.FrameEndPoints.ForeColor = System.Drawing.Color.White
        Me.FrameEndPoints.Location = New System.Drawing.Point(202, 0)
        Me.FrameEndPoints.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEndPoints.Name = "FrameEndPoints"
        Me.FrameEndPoints.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameEndPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameEndPoints.Size = New System.Drawing.Size(505, 55)
        Me.FrameEndPoints.TabIndex = 16
        Me.FrameEndPoints.TabStop = False
        Me.FrameEndPoints.Text = "End Points"
        '
        'cboSat_U
        '
        Me.cboSat_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboSat_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSat_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSat_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSat_U.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboSat_U.Location = New System.Drawing.Point(405, 25)
        Me.cboSat_U.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSat_U.Name = "cboSat_U"
        Me.cboSat_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSat_U.Size = New System.Drawing.Size(85, 21)
        Me.cboSat_U.TabIndex = 21
        '
        'txtSatMax
        '
        Me.txtSatMax.AcceptsReturn = True
        Me.txtSatMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtSatMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSatMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSatMax.Location = New System.Drawing.Point(309, 26)
        Me.txtSatMax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSatMax.MaxLength = 0
        Me.txtSatMax.Name = "txtSatMax"
        Me.txtSatMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSatMax.Size = New System.Drawing.Size(75, 20)
        Me.txtSatMax.TabIndex = 20
        Me.txtSatMax.Text = "1"
        '
        'txtSatMin
        '
        Me.txtSatMin.AcceptsReturn = True
        Me.txtSatMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtSatMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSatMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSatMin.Location = New System.Drawing.Point(128, 26)
        Me.txtSatMin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSatMin.MaxLength = 0
        Me.txtSatMin.Name = "txtSatMin"
        Me.txtSatMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSatMin.Size = New System.Drawing.Size(75, 20)
        Me.txtSatMin.TabIndex = 18
        Me.txtSatMin.Text = "0"
        '
        'lblSatMax
        '
        Me.lblSatMax.BackColor = System.Drawing.Color.Transparent
        Me.lblSatMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSatMax.ForeColor = System.Drawing.Color.White
        Me.lblSatMax.Location = New System.Drawing.Point(212, 28)
        Me.lblSatMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSatMax.Name = "lblSatMax"
        Me.lblSatMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSatMax.Size = New System.Drawing.Size(88, 21)
        Me.lblSatMax.TabIndex = 19
        Me.lblSatMax.Text = "Sat Max"
        Me.lblSatMax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSatMin
        '
        Me.lblSatMin.BackColor = System.Drawing.Color.Transparent
        Me.lblSatMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSatMin.ForeColor = System.Drawing.Color.White
        Me.lblSatMin.Location = New System.Drawing.Point(32, 28)
        Me.lblSatMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSatMin.Name = "lblSatMin"
        Me.lblSatMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSatMin.Size = New System.Drawing.Size(81, 21)
        Me.lblSatMin.TabIndex = 17
        Me.lblSatMin.Text = "Sat Min"
        Me.lblSatMin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(438, 108)
        Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(88, 31)
        Me.cmdValidate.TabIndex = 43
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frameLET
        '
        Me.frameLET.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameLET.Controls.Add(Me.Panel1)
        Me.frameLET.Controls.Add(Me.TextBox1)
        Me.frameLET.Controls.Add(Me.PictureBox1)
        Me.frameLET.Controls.Add(Me.PictureBox2)
        Me.frameLET.Controls.Add(Me.PictureBox3)
        Me.frameLET.Controls.Add(Me.RadioButton3)
        Me.frameLET.Controls.Add(Me.RadioButton4)
        Me.frameLET.Controls.Add(Me.RadioButton5)
        Me.frameLET.Controls.Add(Me.TextBox2)
        Me.frameLET.Controls.Add(Me.TextBox3)
        Me.frameLET.Controls.Add(Me.TextBox4)
        Me.frameLET.Controls.Add(Me.ComboBox1)
        Me.frameLET.Controls.Add(Me.TextBox5)
        Me.frameLET.Controls.Add(Me.Button1)
        Me.frameLET.Controls.Add(Me.PictureBox4)
        Me.frameLET.Controls.Add(Me.PictureBox5)
        Me.frameLET.Controls.Add(Me.PictureBox6)
        Me.frameLET.Controls.Add(Me.Label1)
        Me.frameLET.Controls.Add(Me.Label2)
        Me.frameLET.Controls.Add(Me.Label3)
        Me.frameLET.Controls.Add(Me.Label4)
        Me.frameLET.ForeColor = System.Drawing.Color.White
        Me.frameLET.Location = New System.Drawing.Point(791, 96)
        Me.frameLET.Margin = New System.Windows.Forms.Padding(4)
        Me.frameLET.Name = "frameLET"
        Me.frameLET.Padding = New System.Windows.Forms.Padding(0)
        Me.frameLET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameLET.Size = New System.Drawing.Size(505, 466)
        Me.frameLET.TabIndex = 45
        Me.frameLET.TabStop = False
        Me.frameLET.Text = "Pc Estimation"
        Me.frameLET.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(256, 364)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(151, 50)
        Me.Panel1.TabIndex = 37
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton1.ForeColor = System.Drawing.Color.White
        Me.RadioButton1.Location = New System.Drawing.Point(22, 2)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton1.Size = New System.Drawing.Size(88, 19)
        Me.RadioButton1.TabIndex = 38
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "S(Pc(S)=0)"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.RadioButton2.Location = New System.Drawing.Point(22, 28)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton2.Size = New System.Drawing.Size(92, 19)
        Me.RadioButton2.TabIndex = 39
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Amott Index"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(412, 392)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(75, 20)
        Me.TextBox1.TabIndex = 41
        Me.TextBox1.Text = "1"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(128, 38)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox1.Size = New System.Drawing.Size(182, 41)
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(118, 38)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox2.Size = New System.Drawing.Size(204, 41)
        Me.PictureBox2.TabIndex = 24
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(108, 28)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBox3.Size = New System.Drawing.Size(248, 60)
        Me.PictureBox3.TabIndex = 23
        Me.PictureBox3.TabStop = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton3.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton3.ForeColor = System.Drawing.Color.White
        Me.RadioButton3.Location = New System.Drawing.Point(11, 290)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton3.Size = New System.Drawing.Size(114, 19)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "threshold Smax"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton4.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton4.ForeColor = System.Drawing.Color.White
        Me.RadioButton4.Location = New System.Drawing.Point(182, 290)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton4.Size = New System.Drawing.Size(111, 19)
        Me.RadioButton4.TabIndex = 27
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "threshold Smin"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RadioButton5.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton5.ForeColor = System.Drawing.Color.White
        Me.RadioButton5.Location = New System.Drawing.Point(352, 290)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton5.Size = New System.Drawing.Size(96, 19)
        Me.RadioButton5.TabIndex = 28
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "no threshold"
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.AcceptsReturn = True
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(412, 364)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.MaxLength = 0
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox2.Size = New System.Drawing.Size(75, 20)
        Me.TextBox2.TabIndex = 40
        Me.TextBox2.Text = "1"
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox3.Location = New System.Drawing.Point(122, 326)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox3.MaxLength = 0
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox3.Size = New System.Drawing.Size(75, 20)
        Me.TextBox3.TabIndex = 30
        Me.TextBox3.Text = "0.01"
        '
        'TextBox4
        '
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox4.Location = New System.Drawing.Point(122, 366)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox4.MaxLength = 0
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox4.Size = New System.Drawing.Size(75, 20)
        Me.TextBox4.TabIndex = 36
        Me.TextBox4.Text = "1"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.ComboBox1.Location = New System.Drawing.Point(412, 325)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(76, 21)
        Me.ComboBox1.TabIndex = 33
        '
        'TextBox5
        '
        Me.TextBox5.AcceptsReturn = True
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox5.Location = New System.Drawing.Point(331, 326)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox5.MaxLength = 0
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox5.Size = New System.Drawing.Size(75, 20)
        Me.TextBox5.TabIndex = 32
        Me.TextBox5.Text = "0"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(181, 422)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(129, 28)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "calculate"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(11, 94)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(158, 188)
        Me.PictureBox4.TabIndex = 43
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(336, 94)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(159, 190)
        Me.PictureBox5.TabIndex = 44
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(172, 94)
        Me.PictureBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(158, 185)
        Me.PictureBox6.TabIndex = 45
        Me.PictureBox6.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(38, 368)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(69, 15)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "(skewness)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 328)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(92, 15)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Po (magnitude)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(224, 328)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(80, 15)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Pt (threshold)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(18, 368)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(22, 21)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "ß"
        '
        'frmTPF_Pc_Home
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1448, 702)
        Me.Controls.Add(Me.frameLET)
        Me.Controls.Add(Me.checkGraphPc)
        Me.Controls.Add(Me.framePcType)
        Me.Controls.Add(Me.frameAnalytical)
        Me.Controls.Add(Me.frameLogBeta)
        Me.Controls.Add(Me.frameDataPoints)
        Me.Controls.Add(Me.FrameEndPoints)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Pc_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "4"
        Me.Text = "Capillary Pressure"
        Me.framePcType.ResumeLayout(False)
        Me.frameAnalytical.ResumeLayout(False)
        Me.frameAnalytical.PerformLayout()
        Me.frameLogBeta.ResumeLayout(False)
        Me.frameLogBeta.PerformLayout()
        Me.frmAmott.ResumeLayout(False)
        Me.frmAmott.PerformLayout()
        CType(Me.pict_LogBeta_treshold_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict_LogBeta_treshold_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_Logbeta_general, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageThreshold_Smax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageThreshold_Smin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameDataPoints.ResumeLayout(False)
        Me.frameDataPoints.PerformLayout()
        Me.FrameEndPoints.ResumeLayout(False)
        Me.FrameEndPoints.PerformLayout()
        Me.frameLET.ResumeLayout(False)
        Me.frameLET.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdPcEst As System.Windows.Forms.Button
    Public WithEvents frameLET As System.Windows.Forms.GroupBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Public WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents TextBox4 As System.Windows.Forms.TextBox
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents TextBox5 As System.Windows.Forms.TextBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txt_Po_estimate As System.Windows.Forms.TextBox
#End Region
End Class
