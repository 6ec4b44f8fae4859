<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERM_Klinkenberg_correlation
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
	Public WithEvents check_KgP_auto As System.Windows.Forms.CheckBox
	Public WithEvents _txtKInf_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtb_3 As System.Windows.Forms.TextBox
	Public WithEvents _PictureCorr_3 As System.Windows.Forms.PictureBox
	Public WithEvents _lblUnitKInf_3 As System.Windows.Forms.Label
	Public WithEvents _lblKinf_3 As System.Windows.Forms.Label
	Public WithEvents _lblUnitb_3 As System.Windows.Forms.Label
	Public WithEvents _lblbJones_3 As System.Windows.Forms.Label
	Public WithEvents _FrameCorr_3 As System.Windows.Forms.GroupBox
	Public WithEvents _PictureCorr_0 As System.Windows.Forms.PictureBox
	Public WithEvents _txtb_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtKInf_2 As System.Windows.Forms.TextBox
	Public WithEvents _lblbJones_2 As System.Windows.Forms.Label
	Public WithEvents _lblUnitb_2 As System.Windows.Forms.Label
	Public WithEvents _lblKinf_2 As System.Windows.Forms.Label
	Public WithEvents _lblUnitKInf_2 As System.Windows.Forms.Label
	Public WithEvents _FrameCorr_2 As System.Windows.Forms.GroupBox
	Public WithEvents txtKgKlinkenberg As System.Windows.Forms.TextBox
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents lblUnitKgKlinkenberg As System.Windows.Forms.Label
	Public WithEvents lblKgKlinkenberg As System.Windows.Forms.Label
	Public WithEvents FrameKlinkenberg As System.Windows.Forms.GroupBox
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents _txtKInf_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtb_1 As System.Windows.Forms.TextBox
	Public WithEvents _PictureCorr_1 As System.Windows.Forms.PictureBox
	Public WithEvents _lblUnitKInf_1 As System.Windows.Forms.Label
	Public WithEvents _lblKinf_1 As System.Windows.Forms.Label
	Public WithEvents _lblUnitb_1 As System.Windows.Forms.Label
	Public WithEvents _lblbJones_1 As System.Windows.Forms.Label
	Public WithEvents _FrameCorr_1 As System.Windows.Forms.GroupBox
	Public WithEvents cbob As System.Windows.Forms.ComboBox
	Public WithEvents cboPermInfUnit As System.Windows.Forms.ComboBox
	Public WithEvents lblbUnit As System.Windows.Forms.Label
	Public WithEvents lblPermInfUnit As System.Windows.Forms.Label
	Public WithEvents FrameOutputUnit As System.Windows.Forms.GroupBox
	Public WithEvents txtPressure As System.Windows.Forms.TextBox
	Public WithEvents cboPressure As System.Windows.Forms.ComboBox
	Public WithEvents cboPorosity As System.Windows.Forms.ComboBox
	Public WithEvents txtPorosity As System.Windows.Forms.TextBox
	Public WithEvents cboPermGas As System.Windows.Forms.ComboBox
	Public WithEvents txtPermGas As System.Windows.Forms.TextBox
	Public WithEvents lblPressure As System.Windows.Forms.Label
	Public WithEvents lblPorosity As System.Windows.Forms.Label
	Public WithEvents lblPermGas As System.Windows.Forms.Label
	Public WithEvents FrameInput As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents _PictureCorr_4 As System.Windows.Forms.PictureBox
	Public WithEvents _txtb_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtKInf_4 As System.Windows.Forms.TextBox
	Public WithEvents _lblbJones_4 As System.Windows.Forms.Label
	Public WithEvents _lblUnitb_4 As System.Windows.Forms.Label
	Public WithEvents _lblKinf_4 As System.Windows.Forms.Label
	Public WithEvents _lblUnitKInf_4 As System.Windows.Forms.Label
	Public WithEvents _FrameCorr_4 As System.Windows.Forms.GroupBox
	Public WithEvents lblMathUnit As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_Klinkenberg_correlation))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.check_KgP_auto = New System.Windows.Forms.CheckBox()
		Me._FrameCorr_3 = New System.Windows.Forms.GroupBox()
		Me._txtKInf_3 = New System.Windows.Forms.TextBox()
		Me._txtb_3 = New System.Windows.Forms.TextBox()
		Me._PictureCorr_3 = New System.Windows.Forms.PictureBox()
		Me._lblUnitKInf_3 = New System.Windows.Forms.Label()
		Me._lblKinf_3 = New System.Windows.Forms.Label()
		Me._lblUnitb_3 = New System.Windows.Forms.Label()
		Me._lblbJones_3 = New System.Windows.Forms.Label()
		Me._FrameCorr_2 = New System.Windows.Forms.GroupBox()
		Me._PictureCorr_0 = New System.Windows.Forms.PictureBox()
		Me._txtb_2 = New System.Windows.Forms.TextBox()
		Me._txtKInf_2 = New System.Windows.Forms.TextBox()
		Me._lblbJones_2 = New System.Windows.Forms.Label()
		Me._lblUnitb_2 = New System.Windows.Forms.Label()
		Me._lblKinf_2 = New System.Windows.Forms.Label()
		Me._lblUnitKInf_2 = New System.Windows.Forms.Label()
		Me.FrameKlinkenberg = New System.Windows.Forms.GroupBox()
		Me.txtKgKlinkenberg = New System.Windows.Forms.TextBox()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.lblUnitKgKlinkenberg = New System.Windows.Forms.Label()
		Me.lblKgKlinkenberg = New System.Windows.Forms.Label()
		Me.cmdCalculate = New System.Windows.Forms.Button()
		Me._FrameCorr_1 = New System.Windows.Forms.GroupBox()
		Me._txtKInf_1 = New System.Windows.Forms.TextBox()
		Me._txtb_1 = New System.Windows.Forms.TextBox()
		Me._PictureCorr_1 = New System.Windows.Forms.PictureBox()
		Me._lblUnitKInf_1 = New System.Windows.Forms.Label()
		Me._lblKinf_1 = New System.Windows.Forms.Label()
		Me._lblUnitb_1 = New System.Windows.Forms.Label()
		Me._lblbJones_1 = New System.Windows.Forms.Label()
		Me.FrameOutputUnit = New System.Windows.Forms.GroupBox()
		Me.cbob = New System.Windows.Forms.ComboBox()
		Me.cboPermInfUnit = New System.Windows.Forms.ComboBox()
		Me.lblbUnit = New System.Windows.Forms.Label()
		Me.lblPermInfUnit = New System.Windows.Forms.Label()
		Me.FrameInput = New System.Windows.Forms.GroupBox()
		Me.txtPressure = New System.Windows.Forms.TextBox()
		Me.cboPressure = New System.Windows.Forms.ComboBox()
		Me.cboPorosity = New System.Windows.Forms.ComboBox()
		Me.txtPorosity = New System.Windows.Forms.TextBox()
		Me.cboPermGas = New System.Windows.Forms.ComboBox()
		Me.txtPermGas = New System.Windows.Forms.TextBox()
		Me.lblPressure = New System.Windows.Forms.Label()
		Me.lblPorosity = New System.Windows.Forms.Label()
		Me.lblPermGas = New System.Windows.Forms.Label()
		Me.cmdValidate = New System.Windows.Forms.Button()
		Me._FrameCorr_4 = New System.Windows.Forms.GroupBox()
		Me._PictureCorr_4 = New System.Windows.Forms.PictureBox()
		Me._txtb_4 = New System.Windows.Forms.TextBox()
		Me._txtKInf_4 = New System.Windows.Forms.TextBox()
		Me._lblbJones_4 = New System.Windows.Forms.Label()
		Me._lblUnitb_4 = New System.Windows.Forms.Label()
		Me._lblKinf_4 = New System.Windows.Forms.Label()
		Me._lblUnitKInf_4 = New System.Windows.Forms.Label()
		Me.lblMathUnit = New System.Windows.Forms.Label()
		Me._FrameCorr_3.SuspendLayout()
		CType(Me._PictureCorr_3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._FrameCorr_2.SuspendLayout()
		CType(Me._PictureCorr_0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FrameKlinkenberg.SuspendLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._FrameCorr_1.SuspendLayout()
		CType(Me._PictureCorr_1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FrameOutputUnit.SuspendLayout()
		Me.FrameInput.SuspendLayout()
		Me._FrameCorr_4.SuspendLayout()
		CType(Me._PictureCorr_4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.check_KgP_auto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.check_KgP_auto.Checked = True
		Me.check_KgP_auto.CheckState = System.Windows.Forms.CheckState.Checked
		Me.check_KgP_auto.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_KgP_auto.ForeColor = System.Drawing.Color.White
		Me.check_KgP_auto.Location = New System.Drawing.Point(124, 96)
		Me.check_KgP_auto.Name = "check_KgP_auto"
		Me.check_KgP_auto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_KgP_auto.Size = New System.Drawing.Size(177, 17)
		Me.check_KgP_auto.TabIndex = 11
		Me.check_KgP_auto.Text = "automatic Kg, Phi, and P values"
		Me.ToolTip1.SetToolTip(Me.check_KgP_auto, "To use with only one point of measurement")
		Me.check_KgP_auto.UseVisualStyleBackColor = False
		Me._FrameCorr_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._FrameCorr_3.Controls.Add(Me._txtKInf_3)
		Me._FrameCorr_3.Controls.Add(Me._txtb_3)
		Me._FrameCorr_3.Controls.Add(Me._PictureCorr_3)
		Me._FrameCorr_3.Controls.Add(Me._lblUnitKInf_3)
		Me._FrameCorr_3.Controls.Add(Me._lblKinf_3)
		Me._FrameCorr_3.Controls.Add(Me._lblUnitb_3)
		Me._FrameCorr_3.Controls.Add(Me._lblbJones_3)
		Me._FrameCorr_3.ForeColor = System.Drawing.Color.White
		Me._FrameCorr_3.Location = New System.Drawing.Point(5, 336)
		Me._FrameCorr_3.Name = "_FrameCorr_3"
		Me._FrameCorr_3.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameCorr_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameCorr_3.Size = New System.Drawing.Size(305, 69)
		Me._FrameCorr_3.TabIndex = 38
		Me._FrameCorr_3.TabStop = False
		Me._FrameCorr_3.Text = "Sampath and Kleighin"
		Me._txtKInf_3.AcceptsReturn = True
		Me._txtKInf_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtKInf_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtKInf_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtKInf_3.Location = New System.Drawing.Point(172, 44)
		Me._txtKInf_3.MaxLength = 0
		Me._txtKInf_3.Name = "_txtKInf_3"
		Me._txtKInf_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtKInf_3.Size = New System.Drawing.Size(65, 20)
		Me._txtKInf_3.TabIndex = 44
		Me._txtKInf_3.Text = "Kinf"
		Me._txtb_3.AcceptsReturn = True
		Me._txtb_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtb_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtb_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtb_3.Location = New System.Drawing.Point(172, 19)
		Me._txtb_3.MaxLength = 0
		Me._txtb_3.Name = "_txtb_3"
		Me._txtb_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtb_3.Size = New System.Drawing.Size(65, 20)
		Me._txtb_3.TabIndex = 40
		Me._txtb_3.Text = "b "
		Me._PictureCorr_3.BackColor = System.Drawing.SystemColors.Control
		Me._PictureCorr_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._PictureCorr_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PictureCorr_3.Image = CType(Resources.GetObject("_PictureCorr_3.Image"), System.Drawing.Image)
		Me._PictureCorr_3.Location = New System.Drawing.Point(8, 24)
		Me._PictureCorr_3.Name = "_PictureCorr_3"
		Me._PictureCorr_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PictureCorr_3.Size = New System.Drawing.Size(133, 33)
		Me._PictureCorr_3.TabIndex = 42
		Me._PictureCorr_3.TabStop = False
		Me._lblUnitKInf_3.BackColor = System.Drawing.Color.Transparent
		Me._lblUnitKInf_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnitKInf_3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblUnitKInf_3.Location = New System.Drawing.Point(239, 45)
		Me._lblUnitKInf_3.Name = "_lblUnitKInf_3"
		Me._lblUnitKInf_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnitKInf_3.Size = New System.Drawing.Size(64, 17)
		Me._lblUnitKInf_3.TabIndex = 45
		Me._lblUnitKInf_3.Text = "(microdarcy)"
		Me._lblKinf_3.BackColor = System.Drawing.Color.Transparent
		Me._lblKinf_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKinf_3.ForeColor = System.Drawing.Color.White
		Me._lblKinf_3.Location = New System.Drawing.Point(160, 45)
		Me._lblKinf_3.Name = "_lblKinf_3"
		Me._lblKinf_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKinf_3.Size = New System.Drawing.Size(9, 17)
		Me._lblKinf_3.TabIndex = 43
		Me._lblKinf_3.Text = "k"
		Me._lblUnitb_3.BackColor = System.Drawing.Color.Transparent
		Me._lblUnitb_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnitb_3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblUnitb_3.Location = New System.Drawing.Point(239, 20)
		Me._lblUnitb_3.Name = "_lblUnitb_3"
		Me._lblUnitb_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnitb_3.Size = New System.Drawing.Size(33, 17)
		Me._lblUnitb_3.TabIndex = 41
		Me._lblUnitb_3.Text = "(bar)"
		Me._lblbJones_3.BackColor = System.Drawing.Color.Transparent
		Me._lblbJones_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblbJones_3.ForeColor = System.Drawing.Color.White
		Me._lblbJones_3.Location = New System.Drawing.Point(160, 20)
		Me._lblbJones_3.Name = "_lblbJones_3"
		Me._lblbJones_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblbJones_3.Size = New System.Drawing.Size(9, 17)
		Me._lblbJones_3.TabIndex = 39
		Me._lblbJones_3.Text = "b"
		Me._FrameCorr_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._FrameCorr_2.Controls.Add(Me._PictureCorr_0)
		Me._FrameCorr_2.Controls.Add(Me._txtb_2)
		Me._FrameCorr_2.Controls.Add(Me._txtKInf_2)
		Me._FrameCorr_2.Controls.Add(Me._lblbJones_2)
		Me._FrameCorr_2.Controls.Add(Me._lblUnitb_2)
		Me._FrameCorr_2.Controls.Add(Me._lblKinf_2)
		Me._FrameCorr_2.Controls.Add(Me._lblUnitKInf_2)
		Me._FrameCorr_2.ForeColor = System.Drawing.Color.White
		Me._FrameCorr_2.Location = New System.Drawing.Point(5, 264)
		Me._FrameCorr_2.Name = "_FrameCorr_2"
		Me._FrameCorr_2.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameCorr_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameCorr_2.Size = New System.Drawing.Size(305, 69)
		Me._FrameCorr_2.TabIndex = 30
		Me._FrameCorr_2.TabStop = False
		Me._FrameCorr_2.Text = "Heid"
		Me._PictureCorr_0.BackColor = System.Drawing.SystemColors.Control
		Me._PictureCorr_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._PictureCorr_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PictureCorr_0.Image = CType(Resources.GetObject("_PictureCorr_0.Image"), System.Drawing.Image)
		Me._PictureCorr_0.Location = New System.Drawing.Point(8, 28)
		Me._PictureCorr_0.Name = "_PictureCorr_0"
		Me._PictureCorr_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PictureCorr_0.Size = New System.Drawing.Size(113, 21)
		Me._PictureCorr_0.TabIndex = 34
		Me._PictureCorr_0.TabStop = False
		Me._txtb_2.AcceptsReturn = True
		Me._txtb_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtb_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtb_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtb_2.Location = New System.Drawing.Point(173, 15)
		Me._txtb_2.MaxLength = 0
		Me._txtb_2.Name = "_txtb_2"
		Me._txtb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtb_2.Size = New System.Drawing.Size(65, 20)
		Me._txtb_2.TabIndex = 32
		Me._txtb_2.Text = "b "
		Me._txtKInf_2.AcceptsReturn = True
		Me._txtKInf_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtKInf_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtKInf_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtKInf_2.Location = New System.Drawing.Point(173, 44)
		Me._txtKInf_2.MaxLength = 0
		Me._txtKInf_2.Name = "_txtKInf_2"
		Me._txtKInf_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtKInf_2.Size = New System.Drawing.Size(65, 20)
		Me._txtKInf_2.TabIndex = 36
		Me._txtKInf_2.Text = "Kinf"
		Me._lblbJones_2.BackColor = System.Drawing.Color.Transparent
		Me._lblbJones_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblbJones_2.ForeColor = System.Drawing.Color.White
		Me._lblbJones_2.Location = New System.Drawing.Point(160, 16)
		Me._lblbJones_2.Name = "_lblbJones_2"
		Me._lblbJones_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblbJones_2.Size = New System.Drawing.Size(9, 17)
		Me._lblbJones_2.TabIndex = 31
		Me._lblbJones_2.Text = "b"
		Me._lblUnitb_2.BackColor = System.Drawing.Color.Transparent
		Me._lblUnitb_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnitb_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblUnitb_2.Location = New System.Drawing.Point(239, 16)
		Me._lblUnitb_2.Name = "_lblUnitb_2"
		Me._lblUnitb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnitb_2.Size = New System.Drawing.Size(33, 17)
		Me._lblUnitb_2.TabIndex = 33
		Me._lblUnitb_2.Text = "(bar)"
		Me._lblKinf_2.BackColor = System.Drawing.Color.Transparent
		Me._lblKinf_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKinf_2.ForeColor = System.Drawing.Color.White
		Me._lblKinf_2.Location = New System.Drawing.Point(160, 44)
		Me._lblKinf_2.Name = "_lblKinf_2"
		Me._lblKinf_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKinf_2.Size = New System.Drawing.Size(9, 17)
		Me._lblKinf_2.TabIndex = 35
		Me._lblKinf_2.Text = "k"
		Me._lblUnitKInf_2.BackColor = System.Drawing.Color.Transparent
		Me._lblUnitKInf_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnitKInf_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblUnitKInf_2.Location = New System.Drawing.Point(239, 45)
		Me._lblUnitKInf_2.Name = "_lblUnitKInf_2"
		Me._lblUnitKInf_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnitKInf_2.Size = New System.Drawing.Size(64, 17)
		Me._lblUnitKInf_2.TabIndex = 37
		Me._lblUnitKInf_2.Text = "(microdarcy)"
		Me.FrameKlinkenberg.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameKlinkenberg.Controls.Add(Me.txtKgKlinkenberg)
		Me.FrameKlinkenberg.Controls.Add(Me.Image1)
		Me.FrameKlinkenberg.Controls.Add(Me.lblUnitKgKlinkenberg)
		Me.FrameKlinkenberg.Controls.Add(Me.lblKgKlinkenberg)
		Me.FrameKlinkenberg.ForeColor = System.Drawing.Color.White
		Me.FrameKlinkenberg.Location = New System.Drawing.Point(336, 116)
		Me.FrameKlinkenberg.Name = "FrameKlinkenberg"
		Me.FrameKlinkenberg.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameKlinkenberg.Size = New System.Drawing.Size(305, 69)
		Me.FrameKlinkenberg.TabIndex = 17
		Me.FrameKlinkenberg.TabStop = False
		Me.FrameKlinkenberg.Text = "Klinkenberg correction"
		Me.txtKgKlinkenberg.AcceptsReturn = True
		Me.txtKgKlinkenberg.BackColor = System.Drawing.SystemColors.Window
		Me.txtKgKlinkenberg.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKgKlinkenberg.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKgKlinkenberg.Location = New System.Drawing.Point(168, 31)
		Me.txtKgKlinkenberg.MaxLength = 0
		Me.txtKgKlinkenberg.Name = "txtKgKlinkenberg"
		Me.txtKgKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKgKlinkenberg.Size = New System.Drawing.Size(65, 20)
		Me.txtKgKlinkenberg.TabIndex = 19
		Me.txtKgKlinkenberg.TabStop = False
		Me.txtKgKlinkenberg.Text = "Kg"
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Image = CType(Resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(8, 19)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(126, 42)
		Me.Image1.TabIndex = 20
		Me.Image1.TabStop = False
		Me.lblUnitKgKlinkenberg.BackColor = System.Drawing.Color.Transparent
		Me.lblUnitKgKlinkenberg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnitKgKlinkenberg.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.lblUnitKgKlinkenberg.Location = New System.Drawing.Point(235, 32)
		Me.lblUnitKgKlinkenberg.Name = "lblUnitKgKlinkenberg"
		Me.lblUnitKgKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnitKgKlinkenberg.Size = New System.Drawing.Size(64, 17)
		Me.lblUnitKgKlinkenberg.TabIndex = 20
		Me.lblUnitKgKlinkenberg.Text = "(microdarcy)"
		Me.lblKgKlinkenberg.BackColor = System.Drawing.Color.Transparent
		Me.lblKgKlinkenberg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKgKlinkenberg.ForeColor = System.Drawing.Color.White
		Me.lblKgKlinkenberg.Location = New System.Drawing.Point(148, 32)
		Me.lblKgKlinkenberg.Name = "lblKgKlinkenberg"
		Me.lblKgKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKgKlinkenberg.Size = New System.Drawing.Size(17, 17)
		Me.lblKgKlinkenberg.TabIndex = 18
		Me.lblKgKlinkenberg.Text = "kg"
		Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate.Location = New System.Drawing.Point(120, 412)
		Me.cmdCalculate.Name = "cmdCalculate"
		Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate.Size = New System.Drawing.Size(73, 25)
		Me.cmdCalculate.TabIndex = 54
		Me.cmdCalculate.Text = "Calculate"
		Me.cmdCalculate.UseVisualStyleBackColor = False
		Me._FrameCorr_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._FrameCorr_1.Controls.Add(Me._txtKInf_1)
		Me._FrameCorr_1.Controls.Add(Me._txtb_1)
		Me._FrameCorr_1.Controls.Add(Me._PictureCorr_1)
		Me._FrameCorr_1.Controls.Add(Me._lblUnitKInf_1)
		Me._FrameCorr_1.Controls.Add(Me._lblKinf_1)
		Me._FrameCorr_1.Controls.Add(Me._lblUnitb_1)
		Me._FrameCorr_1.Controls.Add(Me._lblbJones_1)
		Me._FrameCorr_1.ForeColor = System.Drawing.Color.White
		Me._FrameCorr_1.Location = New System.Drawing.Point(5, 192)
		Me._FrameCorr_1.Name = "_FrameCorr_1"
		Me._FrameCorr_1.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameCorr_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameCorr_1.Size = New System.Drawing.Size(305, 69)
		Me._FrameCorr_1.TabIndex = 22
		Me._FrameCorr_1.TabStop = False
		Me._FrameCorr_1.Text = "Jones and Owens"
		Me._txtKInf_1.AcceptsReturn = True
		Me._txtKInf_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtKInf_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtKInf_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtKInf_1.Location = New System.Drawing.Point(172, 44)
		Me._txtKInf_1.MaxLength = 0
		Me._txtKInf_1.Name = "_txtKInf_1"
		Me._txtKInf_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtKInf_1.Size = New System.Drawing.Size(65, 20)
		Me._txtKInf_1.TabIndex = 27
		Me._txtKInf_1.Text = "Kinf"
		Me._txtb_1.AcceptsReturn = True
		Me._txtb_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtb_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtb_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtb_1.Location = New System.Drawing.Point(172, 15)
		Me._txtb_1.MaxLength = 0
		Me._txtb_1.Name = "_txtb_1"
		Me._txtb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtb_1.Size = New System.Drawing.Size(65, 20)
		Me._txtb_1.TabIndex = 24
		Me._txtb_1.Text = "b "
		Me._PictureCorr_1.BackColor = System.Drawing.SystemColors.Control
		Me._PictureCorr_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._PictureCorr_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PictureCorr_1.Image = CType(Resources.GetObject("_PictureCorr_1.Image"), System.Drawing.Image)
		Me._PictureCorr_1.Location = New System.Drawing.Point(8, 28)
		Me._PictureCorr_1.Name = "_PictureCorr_1"
		Me._PictureCorr_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PictureCorr_1.Size = New System.Drawing.Size(84, 25)
		Me._PictureCorr_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._PictureCorr_1.TabIndex = 26
		Me._PictureCorr_1.TabStop = False
		Me._lblUnitKInf_1.BackColor = System.Drawing.Color.Transparent
		Me._lblUnitKInf_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnitKInf_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblUnitKInf_1.Location = New System.Drawing.Point(239, 45)
		Me._lblUnitKInf_1.Name = "_lblUnitKInf_1"
		Me._lblUnitKInf_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnitKInf_1.Size = New System.Drawing.Size(64, 17)
		Me._lblUnitKInf_1.TabIndex = 28
		Me._lblUnitKInf_1.Text = "(microdarcy)"
		Me._lblKinf_1.BackColor = System.Drawing.Color.Transparent
		Me._lblKinf_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKinf_1.ForeColor = System.Drawing.Color.White
		Me._lblKinf_1.Location = New System.Drawing.Point(160, 48)
		Me._lblKinf_1.Name = "_lblKinf_1"
		Me._lblKinf_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKinf_1.Size = New System.Drawing.Size(9, 17)
		Me._lblKinf_1.TabIndex = 29
		Me._lblKinf_1.Text = "k"
		Me._lblUnitb_1.BackColor = System.Drawing.Color.Transparent
		Me._lblUnitb_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnitb_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblUnitb_1.Location = New System.Drawing.Point(239, 16)
		Me._lblUnitb_1.Name = "_lblUnitb_1"
		Me._lblUnitb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnitb_1.Size = New System.Drawing.Size(33, 17)
		Me._lblUnitb_1.TabIndex = 25
		Me._lblUnitb_1.Text = "(bar)"
		Me._lblbJones_1.BackColor = System.Drawing.Color.Transparent
		Me._lblbJones_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblbJones_1.ForeColor = System.Drawing.Color.White
		Me._lblbJones_1.Location = New System.Drawing.Point(160, 16)
		Me._lblbJones_1.Name = "_lblbJones_1"
		Me._lblbJones_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblbJones_1.Size = New System.Drawing.Size(9, 17)
		Me._lblbJones_1.TabIndex = 23
		Me._lblbJones_1.Text = "b"
		Me.FrameOutputUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameOutputUnit.Controls.Add(Me.cbob)
		Me.FrameOutputUnit.Controls.Add(Me.cboPermInfUnit)
		Me.FrameOutputUnit.Controls.Add(Me.lblbUnit)
		Me.FrameOutputUnit.Controls.Add(Me.lblPermInfUnit)
		Me.FrameOutputUnit.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.FrameOutputUnit.Location = New System.Drawing.Point(4, 119)
		Me.FrameOutputUnit.Name = "FrameOutputUnit"
		Me.FrameOutputUnit.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameOutputUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameOutputUnit.Size = New System.Drawing.Size(305, 49)
		Me.FrameOutputUnit.TabIndex = 12
		Me.FrameOutputUnit.TabStop = False
		Me.FrameOutputUnit.Text = "Output units"
		Me.cbob.BackColor = System.Drawing.SystemColors.Window
		Me.cbob.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbob.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbob.Location = New System.Drawing.Point(172, 20)
		Me.cbob.Name = "cbob"
		Me.cbob.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbob.Size = New System.Drawing.Size(73, 21)
		Me.cbob.TabIndex = 16
		Me.cboPermInfUnit.BackColor = System.Drawing.SystemColors.Window
		Me.cboPermInfUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPermInfUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPermInfUnit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPermInfUnit.Location = New System.Drawing.Point(32, 18)
		Me.cboPermInfUnit.Name = "cboPermInfUnit"
		Me.cboPermInfUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPermInfUnit.Size = New System.Drawing.Size(81, 21)
		Me.cboPermInfUnit.TabIndex = 14
		Me.lblbUnit.BackColor = System.Drawing.Color.Transparent
		Me.lblbUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblbUnit.ForeColor = System.Drawing.Color.White
		Me.lblbUnit.Location = New System.Drawing.Point(160, 20)
		Me.lblbUnit.Name = "lblbUnit"
		Me.lblbUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblbUnit.Size = New System.Drawing.Size(17, 17)
		Me.lblbUnit.TabIndex = 15
		Me.lblbUnit.Text = "b"
		Me.lblPermInfUnit.BackColor = System.Drawing.Color.Transparent
		Me.lblPermInfUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPermInfUnit.ForeColor = System.Drawing.Color.White
		Me.lblPermInfUnit.Location = New System.Drawing.Point(16, 20)
		Me.lblPermInfUnit.Name = "lblPermInfUnit"
		Me.lblPermInfUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPermInfUnit.Size = New System.Drawing.Size(17, 17)
		Me.lblPermInfUnit.TabIndex = 13
		Me.lblPermInfUnit.Text = "k"
		Me.FrameInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameInput.Controls.Add(Me.txtPressure)
		Me.FrameInput.Controls.Add(Me.cboPressure)
		Me.FrameInput.Controls.Add(Me.cboPorosity)
		Me.FrameInput.Controls.Add(Me.txtPorosity)
		Me.FrameInput.Controls.Add(Me.cboPermGas)
		Me.FrameInput.Controls.Add(Me.txtPermGas)
		Me.FrameInput.Controls.Add(Me.lblPressure)
		Me.FrameInput.Controls.Add(Me.lblPorosity)
		Me.FrameInput.Controls.Add(Me.lblPermGas)
		Me.FrameInput.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.FrameInput.Location = New System.Drawing.Point(2, 4)
		Me.FrameInput.Name = "FrameInput"
		Me.FrameInput.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameInput.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameInput.Size = New System.Drawing.Size(305, 90)
		Me.FrameInput.TabIndex = 0
		Me.FrameInput.TabStop = False
		Me.FrameInput.Text = "Input"
		Me.txtPressure.AcceptsReturn = True
		Me.txtPressure.BackColor = System.Drawing.SystemColors.Window
		Me.txtPressure.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPressure.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPressure.Location = New System.Drawing.Point(138, 63)
		Me.txtPressure.MaxLength = 0
		Me.txtPressure.Name = "txtPressure"
		Me.txtPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressure.Size = New System.Drawing.Size(65, 20)
		Me.txtPressure.TabIndex = 8
		Me.txtPressure.Text = "Pressure"
		Me.cboPressure.BackColor = System.Drawing.SystemColors.Window
		Me.cboPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPressure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPressure.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPressure.Location = New System.Drawing.Point(210, 62)
		Me.cboPressure.Name = "cboPressure"
		Me.cboPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPressure.Size = New System.Drawing.Size(81, 21)
		Me.cboPressure.TabIndex = 9
		Me.cboPorosity.BackColor = System.Drawing.SystemColors.Window
		Me.cboPorosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPorosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPorosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPorosity.Location = New System.Drawing.Point(210, 38)
		Me.cboPorosity.Name = "cboPorosity"
		Me.cboPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPorosity.Size = New System.Drawing.Size(81, 21)
		Me.cboPorosity.TabIndex = 6
		Me.txtPorosity.AcceptsReturn = True
		Me.txtPorosity.BackColor = System.Drawing.SystemColors.Window
		Me.txtPorosity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPorosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPorosity.Location = New System.Drawing.Point(138, 39)
		Me.txtPorosity.MaxLength = 0
		Me.txtPorosity.Name = "txtPorosity"
		Me.txtPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPorosity.Size = New System.Drawing.Size(65, 20)
		Me.txtPorosity.TabIndex = 5
		Me.txtPorosity.Text = "Phi"
		Me.cboPermGas.BackColor = System.Drawing.SystemColors.Window
		Me.cboPermGas.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPermGas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPermGas.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPermGas.Location = New System.Drawing.Point(210, 14)
		Me.cboPermGas.Name = "cboPermGas"
		Me.cboPermGas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPermGas.Size = New System.Drawing.Size(81, 21)
		Me.cboPermGas.TabIndex = 3
		Me.txtPermGas.AcceptsReturn = True
		Me.txtPermGas.BackColor = System.Drawing.SystemColors.Window
		Me.txtPermGas.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPermGas.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPermGas.Location = New System.Drawing.Point(138, 16)
		Me.txtPermGas.MaxLength = 0
		Me.txtPermGas.Name = "txtPermGas"
		Me.txtPermGas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPermGas.Size = New System.Drawing.Size(65, 20)
		Me.txtPermGas.TabIndex = 2
		Me.txtPermGas.Text = "Kg"
		Me.lblPressure.BackColor = System.Drawing.Color.Transparent
		Me.lblPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressure.ForeColor = System.Drawing.Color.White
		Me.lblPressure.Location = New System.Drawing.Point(6, 64)
		Me.lblPressure.Name = "lblPressure"
		Me.lblPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressure.Size = New System.Drawing.Size(85, 17)
		Me.lblPressure.TabIndex = 7
		Me.lblPressure.Text = "Absolute pressure"
		Me.lblPorosity.BackColor = System.Drawing.Color.Transparent
		Me.lblPorosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPorosity.ForeColor = System.Drawing.Color.White
		Me.lblPorosity.Location = New System.Drawing.Point(6, 40)
		Me.lblPorosity.Name = "lblPorosity"
		Me.lblPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPorosity.Size = New System.Drawing.Size(119, 16)
		Me.lblPorosity.TabIndex = 4
		Me.lblPorosity.Text = "Porosity   (for Sampath)"
		Me.lblPermGas.BackColor = System.Drawing.Color.Transparent
		Me.lblPermGas.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPermGas.ForeColor = System.Drawing.Color.White
		Me.lblPermGas.Location = New System.Drawing.Point(6, 16)
		Me.lblPermGas.Name = "lblPermGas"
		Me.lblPermGas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPermGas.Size = New System.Drawing.Size(89, 17)
		Me.lblPermGas.TabIndex = 1
		Me.lblPermGas.Text = "Gas permeability"
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.CausesValidation = False
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(336, 80)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(59, 25)
		Me.cmdValidate.TabIndex = 10
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "Validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		Me._FrameCorr_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._FrameCorr_4.Controls.Add(Me._PictureCorr_4)
		Me._FrameCorr_4.Controls.Add(Me._txtb_4)
		Me._FrameCorr_4.Controls.Add(Me._txtKInf_4)
		Me._FrameCorr_4.Controls.Add(Me._lblbJones_4)
		Me._FrameCorr_4.Controls.Add(Me._lblUnitb_4)
		Me._FrameCorr_4.Controls.Add(Me._lblKinf_4)
		Me._FrameCorr_4.Controls.Add(Me._lblUnitKInf_4)
		Me._FrameCorr_4.ForeColor = System.Drawing.Color.White
		Me._FrameCorr_4.Location = New System.Drawing.Point(5, 404)
		Me._FrameCorr_4.Name = "_FrameCorr_4"
		Me._FrameCorr_4.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameCorr_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameCorr_4.Size = New System.Drawing.Size(305, 65)
		Me._FrameCorr_4.TabIndex = 46
		Me._FrameCorr_4.TabStop = False
		Me._FrameCorr_4.Text = "Core Lab"
		Me._FrameCorr_4.Visible = False
		Me._PictureCorr_4.BackColor = System.Drawing.SystemColors.Control
		Me._PictureCorr_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._PictureCorr_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._PictureCorr_4.Image = CType(Resources.GetObject("_PictureCorr_4.Image"), System.Drawing.Image)
		Me._PictureCorr_4.Location = New System.Drawing.Point(8, 28)
		Me._PictureCorr_4.Name = "_PictureCorr_4"
		Me._PictureCorr_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PictureCorr_4.Size = New System.Drawing.Size(117, 21)
		Me._PictureCorr_4.TabIndex = 50
		Me._PictureCorr_4.TabStop = False
		Me._txtb_4.AcceptsReturn = True
		Me._txtb_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtb_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtb_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtb_4.Location = New System.Drawing.Point(172, 15)
		Me._txtb_4.MaxLength = 0
		Me._txtb_4.Name = "_txtb_4"
		Me._txtb_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtb_4.Size = New System.Drawing.Size(65, 20)
		Me._txtb_4.TabIndex = 48
		Me._txtb_4.TabStop = False
		Me._txtb_4.Text = "b"
		Me._txtKInf_4.AcceptsReturn = True
		Me._txtKInf_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtKInf_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtKInf_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtKInf_4.Location = New System.Drawing.Point(172, 40)
		Me._txtKInf_4.MaxLength = 0
		Me._txtKInf_4.Name = "_txtKInf_4"
		Me._txtKInf_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtKInf_4.Size = New System.Drawing.Size(65, 20)
		Me._txtKInf_4.TabIndex = 52
		Me._txtKInf_4.TabStop = False
		Me._txtKInf_4.Text = "Kinf"
		Me._lblbJones_4.BackColor = System.Drawing.Color.Transparent
		Me._lblbJones_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblbJones_4.ForeColor = System.Drawing.Color.White
		Me._lblbJones_4.Location = New System.Drawing.Point(160, 16)
		Me._lblbJones_4.Name = "_lblbJones_4"
		Me._lblbJones_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblbJones_4.Size = New System.Drawing.Size(9, 17)
		Me._lblbJones_4.TabIndex = 47
		Me._lblbJones_4.Text = "b"
		Me._lblUnitb_4.BackColor = System.Drawing.Color.Transparent
		Me._lblUnitb_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnitb_4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblUnitb_4.Location = New System.Drawing.Point(239, 16)
		Me._lblUnitb_4.Name = "_lblUnitb_4"
		Me._lblUnitb_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnitb_4.Size = New System.Drawing.Size(33, 17)
		Me._lblUnitb_4.TabIndex = 49
		Me._lblUnitb_4.Text = "(bar)"
		Me._lblKinf_4.BackColor = System.Drawing.Color.Transparent
		Me._lblKinf_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblKinf_4.ForeColor = System.Drawing.Color.White
		Me._lblKinf_4.Location = New System.Drawing.Point(160, 41)
		Me._lblKinf_4.Name = "_lblKinf_4"
		Me._lblKinf_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblKinf_4.Size = New System.Drawing.Size(9, 17)
		Me._lblKinf_4.TabIndex = 51
		Me._lblKinf_4.Text = "k"
		Me._lblUnitKInf_4.BackColor = System.Drawing.Color.Transparent
		Me._lblUnitKInf_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblUnitKInf_4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblUnitKInf_4.Location = New System.Drawing.Point(240, 41)
		Me._lblUnitKInf_4.Name = "_lblUnitKInf_4"
		Me._lblUnitKInf_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblUnitKInf_4.Size = New System.Drawing.Size(64, 17)
		Me._lblUnitKInf_4.TabIndex = 53
		Me._lblUnitKInf_4.Text = "(microdarcy)"
		Me.lblMathUnit.BackColor = System.Drawing.Color.Transparent
		Me.lblMathUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMathUnit.ForeColor = System.Drawing.Color.White
		Me.lblMathUnit.Location = New System.Drawing.Point(70, 172)
		Me.lblMathUnit.Name = "lblMathUnit"
		Me.lblMathUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMathUnit.Size = New System.Drawing.Size(172, 17)
		Me.lblMathUnit.TabIndex = 21
		Me.lblMathUnit.Text = "Mathematical expressions in SI units"
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(699, 525)
		Me.Controls.Add(Me.check_KgP_auto)
		Me.Controls.Add(Me._FrameCorr_3)
		Me.Controls.Add(Me._FrameCorr_2)
		Me.Controls.Add(Me.FrameKlinkenberg)
		Me.Controls.Add(Me.cmdCalculate)
		Me.Controls.Add(Me._FrameCorr_1)
		Me.Controls.Add(Me.FrameOutputUnit)
		Me.Controls.Add(Me.FrameInput)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me._FrameCorr_4)
		Me.Controls.Add(Me.lblMathUnit)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 19)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPERM_Klinkenberg_correlation"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "89"
		Me.Text = "Klinkenberg: correlations"
		Me._FrameCorr_3.ResumeLayout(False)
		Me._FrameCorr_3.PerformLayout()
		CType(Me._PictureCorr_3, System.ComponentModel.ISupportInitialize).EndInit()
		Me._FrameCorr_2.ResumeLayout(False)
		Me._FrameCorr_2.PerformLayout()
		CType(Me._PictureCorr_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FrameKlinkenberg.ResumeLayout(False)
		Me.FrameKlinkenberg.PerformLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me._FrameCorr_1.ResumeLayout(False)
		Me._FrameCorr_1.PerformLayout()
		CType(Me._PictureCorr_1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FrameOutputUnit.ResumeLayout(False)
		Me.FrameInput.ResumeLayout(False)
		Me.FrameInput.PerformLayout()
		Me._FrameCorr_4.ResumeLayout(False)
		Me._FrameCorr_4.PerformLayout()
		CType(Me._PictureCorr_4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
