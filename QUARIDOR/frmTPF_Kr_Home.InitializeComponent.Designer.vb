Partial Class frmTPF_Kr_Home
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Kr_Home))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frameLET = New System.Windows.Forms.GroupBox()
        Me.txtLET_NonRefFLuid_L = New System.Windows.Forms.TextBox()
        Me.txtLET_RefFLuid_L = New System.Windows.Forms.TextBox()
        Me.txtLET_RefFLuid_E = New System.Windows.Forms.TextBox()
        Me.txtLET_RefFLuid_T = New System.Windows.Forms.TextBox()
        Me.txtLET_NonRefFLuid_E = New System.Windows.Forms.TextBox()
        Me.txtLET_NonRefFLuid_T = New System.Windows.Forms.TextBox()
        Me.lblLET_NonRefFluid = New System.Windows.Forms.Label()
        Me._lblLET_4 = New System.Windows.Forms.Label()
        Me._lblLET_2 = New System.Windows.Forms.Label()
        Me._lblLET_0 = New System.Windows.Forms.Label()
        Me.lblLET_RefFluid = New System.Windows.Forms.Label()
        Me._lblLET_1 = New System.Windows.Forms.Label()
        Me._lblLET_3 = New System.Windows.Forms.Label()
        Me._lblLET_5 = New System.Windows.Forms.Label()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.frameAnalytical = New System.Windows.Forms.GroupBox()
        Me.cmdLET = New System.Windows.Forms.Button()
        Me.cmdModCorey = New System.Windows.Forms.Button()
        Me.cmdCorey = New System.Windows.Forms.Button()
        Me.lblAnalytical_NonRef = New System.Windows.Forms.Label()
        Me.lblAnalytical_Ref = New System.Windows.Forms.Label()
        Me.frameKrdatapoints = New System.Windows.Forms.GroupBox()
        Me.cmdKrSS = New System.Windows.Forms.Button()
        Me.cmdkrFit = New System.Windows.Forms.Button()
        Me.cmdJBN = New System.Windows.Forms.Button()
        Me.cmdDatapoints = New System.Windows.Forms.Button()
        Me.lblDataPoints_NonRef = New System.Windows.Forms.Label()
        Me.lblDataPoints_Ref = New System.Windows.Forms.Label()
        Me.frameEndPoints = New System.Windows.Forms.GroupBox()
        Me.txtEndPoints_SatMax = New System.Windows.Forms.TextBox()
        Me.txtEndPoints_SatMin = New System.Windows.Forms.TextBox()
        Me.cboEndPoints_SatUnit = New System.Windows.Forms.ComboBox()
        Me.txtEndPoints_NonRefFluid_KrMax = New System.Windows.Forms.TextBox()
        Me.txtEndPoints_RefFluid_KrMax = New System.Windows.Forms.TextBox()
        Me.lblEndPoints_SatMax = New System.Windows.Forms.Label()
        Me.lblEndPoints_SatMin = New System.Windows.Forms.Label()
        Me._lblEndPointsSat_1 = New System.Windows.Forms.Label()
        Me._lblEndPointsSat_0 = New System.Windows.Forms.Label()
        Me.lblKrMax = New System.Windows.Forms.Label()
        Me.lblEndPoints_NonRefFluid = New System.Windows.Forms.Label()
        Me.lblEndPoints_RefFluid = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.frameModCorey = New System.Windows.Forms.GroupBox()
        Me.cmdTransferFromCorey = New System.Windows.Forms.Button()
        Me.txtModCorey_NonRefFluid_V = New System.Windows.Forms.TextBox()
        Me.txtModCorey_NonRefFluid_H = New System.Windows.Forms.TextBox()
        Me.txtModCorey_RefFluid_V = New System.Windows.Forms.TextBox()
        Me.txtModCorey_RefFluid_H = New System.Windows.Forms.TextBox()
        Me.txtModCorey_RefFluid_Alpha = New System.Windows.Forms.TextBox()
        Me.txtModCorey_NonRefFluid_Alpha = New System.Windows.Forms.TextBox()
        Me._lblModCorey_5 = New System.Windows.Forms.Label()
        Me._lblModCorey_3 = New System.Windows.Forms.Label()
        Me._lblModCorey_1 = New System.Windows.Forms.Label()
        Me._lblModCorey_4 = New System.Windows.Forms.Label()
        Me._lblModCorey_2 = New System.Windows.Forms.Label()
        Me.lblModCorey_RefFluid = New System.Windows.Forms.Label()
        Me.lblModCorey_NonRefFluid = New System.Windows.Forms.Label()
        Me._lblModCorey_0 = New System.Windows.Forms.Label()
        Me.frameCorey = New System.Windows.Forms.GroupBox()
        Me.txtCoreyRefFluid_Alpha = New System.Windows.Forms.TextBox()
        Me.txtCoreyNonRefFluid_Alpha = New System.Windows.Forms.TextBox()
        Me.lblCoreyRefFluid = New System.Windows.Forms.Label()
        Me.lblCoreyNonRefFluid = New System.Windows.Forms.Label()
        Me.lblCorey = New System.Windows.Forms.Label()
        Me.checkGraphKr = New System.Windows.Forms.CheckBox()
        Me.frameLET.SuspendLayout()
        Me.frameAnalytical.SuspendLayout()
        Me.frameKrdatapoints.SuspendLayout()
        Me.frameEndPoints.SuspendLayout()
        Me.frameModCorey.SuspendLayout()
        Me.frameCorey.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameLET
        '
        Me.frameLET.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameLET.Controls.Add(Me.txtLET_NonRefFLuid_L)
        Me.frameLET.Controls.Add(Me.txtLET_RefFLuid_L)
        Me.frameLET.Controls.Add(Me.txtLET_RefFLuid_E)
        Me.frameLET.Controls.Add(Me.txtLET_RefFLuid_T)
        Me.frameLET.Controls.Add(Me.txtLET_NonRefFLuid_E)
        Me.frameLET.Controls.Add(Me.txtLET_NonRefFLuid_T)
        Me.frameLET.Controls.Add(Me.lblLET_NonRefFluid)
        Me.frameLET.Controls.Add(Me._lblLET_4)
        Me.frameLET.Controls.Add(Me._lblLET_2)
        Me.frameLET.Controls.Add(Me._lblLET_0)
        Me.frameLET.Controls.Add(Me.lblLET_RefFluid)
        Me.frameLET.Controls.Add(Me._lblLET_1)
        Me.frameLET.Controls.Add(Me._lblLET_3)
        Me.frameLET.Controls.Add(Me._lblLET_5)
        Me.frameLET.ForeColor = System.Drawing.Color.White
        Me.frameLET.Location = New System.Drawing.Point(587, 482)
        Me.frameLET.Margin = New System.Windows.Forms.Padding(4)
        Me.frameLET.Name = "frameLET"
        Me.frameLET.Padding = New System.Windows.Forms.Padding(0)
        Me.frameLET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameLET.Size = New System.Drawing.Size(289, 218)
        Me.frameLET.TabIndex = 50
        Me.frameLET.TabStop = False
        Me.frameLET.Text = "LET"
        Me.frameLET.Visible = False
        '
        'txtLET_NonRefFLuid_L
        '
        Me.txtLET_NonRefFLuid_L.AcceptsReturn = True
        Me.txtLET_NonRefFLuid_L.BackColor = System.Drawing.SystemColors.Window
        Me.txtLET_NonRefFLuid_L.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLET_NonRefFLuid_L.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLET_NonRefFLuid_L.Location = New System.Drawing.Point(192, 79)
        Me.txtLET_NonRefFLuid_L.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLET_NonRefFLuid_L.MaxLength = 0
        Me.txtLET_NonRefFLuid_L.Name = "txtLET_NonRefFLuid_L"
        Me.txtLET_NonRefFLuid_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLET_NonRefFLuid_L.Size = New System.Drawing.Size(75, 22)
        Me.txtLET_NonRefFLuid_L.TabIndex = 60
        Me.txtLET_NonRefFLuid_L.Text = "1"
        '
        'txtLET_RefFLuid_L
        '
        Me.txtLET_RefFLuid_L.AcceptsReturn = True
        Me.txtLET_RefFLuid_L.BackColor = System.Drawing.SystemColors.Window
        Me.txtLET_RefFLuid_L.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLET_RefFLuid_L.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLET_RefFLuid_L.Location = New System.Drawing.Point(96, 79)
        Me.txtLET_RefFLuid_L.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLET_RefFLuid_L.MaxLength = 0
        Me.txtLET_RefFLuid_L.Name = "txtLET_RefFLuid_L"
        Me.txtLET_RefFLuid_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLET_RefFLuid_L.Size = New System.Drawing.Size(75, 22)
        Me.txtLET_RefFLuid_L.TabIndex = 55
        Me.txtLET_RefFLuid_L.Text = "1"
        '
        'txtLET_RefFLuid_E
        '
        Me.txtLET_RefFLuid_E.AcceptsReturn = True
        Me.txtLET_RefFLuid_E.BackColor = System.Drawing.SystemColors.Window
        Me.txtLET_RefFLuid_E.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLET_RefFLuid_E.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLET_RefFLuid_E.Location = New System.Drawing.Point(96, 128)
        Me.txtLET_RefFLuid_E.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLET_RefFLuid_E.MaxLength = 0
        Me.txtLET_RefFLuid_E.Name = "txtLET_RefFLuid_E"
        Me.txtLET_RefFLuid_E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLET_RefFLuid_E.Size = New System.Drawing.Size(75, 22)
        Me.txtLET_RefFLuid_E.TabIndex = 56
        Me.txtLET_RefFLuid_E.Text = "0.1"
        '
        'txtLET_RefFLuid_T
        '
        Me.txtLET_RefFLuid_T.AcceptsReturn = True
        Me.txtLET_RefFLuid_T.BackColor = System.Drawing.SystemColors.Window
        Me.txtLET_RefFLuid_T.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLET_RefFLuid_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLET_RefFLuid_T.Location = New System.Drawing.Point(96, 177)
        Me.txtLET_RefFLuid_T.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLET_RefFLuid_T.MaxLength = 0
        Me.txtLET_RefFLuid_T.Name = "txtLET_RefFLuid_T"
        Me.txtLET_RefFLuid_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLET_RefFLuid_T.Size = New System.Drawing.Size(75, 22)
        Me.txtLET_RefFLuid_T.TabIndex = 57
        Me.txtLET_RefFLuid_T.Text = "0.5"
        '
        'txtLET_NonRefFLuid_E
        '
        Me.txtLET_NonRefFLuid_E.AcceptsReturn = True
        Me.txtLET_NonRefFLuid_E.BackColor = System.Drawing.SystemColors.Window
        Me.txtLET_NonRefFLuid_E.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLET_NonRefFLuid_E.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLET_NonRefFLuid_E.Location = New System.Drawing.Point(192, 128)
        Me.txtLET_NonRefFLuid_E.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLET_NonRefFLuid_E.MaxLength = 0
        Me.txtLET_NonRefFLuid_E.Name = "txtLET_NonRefFLuid_E"
        Me.txtLET_NonRefFLuid_E.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLET_NonRefFLuid_E.Size = New System.Drawing.Size(75, 22)
        Me.txtLET_NonRefFLuid_E.TabIndex = 61
        Me.txtLET_NonRefFLuid_E.Text = "0.1"
        '
        'txtLET_NonRefFLuid_T
        '
        Me.txtLET_NonRefFLuid_T.AcceptsReturn = True
        Me.txtLET_NonRefFLuid_T.BackColor = System.Drawing.SystemColors.Window
        Me.txtLET_NonRefFLuid_T.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLET_NonRefFLuid_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLET_NonRefFLuid_T.Location = New System.Drawing.Point(192, 177)
        Me.txtLET_NonRefFLuid_T.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLET_NonRefFLuid_T.MaxLength = 0
        Me.txtLET_NonRefFLuid_T.Name = "txtLET_NonRefFLuid_T"
        Me.txtLET_NonRefFLuid_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLET_NonRefFLuid_T.Size = New System.Drawing.Size(75, 22)
        Me.txtLET_NonRefFLuid_T.TabIndex = 63
        Me.txtLET_NonRefFLuid_T.Text = "0.5"
        '
        'lblLET_NonRefFluid
        '
        Me.lblLET_NonRefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblLET_NonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLET_NonRefFluid.ForeColor = System.Drawing.Color.Yellow
        Me.lblLET_NonRefFluid.Location = New System.Drawing.Point(192, 30)
        Me.lblLET_NonRefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLET_NonRefFluid.Name = "lblLET_NonRefFluid"
        Me.lblLET_NonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLET_NonRefFluid.Size = New System.Drawing.Size(87, 21)
        Me.lblLET_NonRefFluid.TabIndex = 52
        Me.lblLET_NonRefFluid.Text = "Non-ref Fluid"
        Me.lblLET_NonRefFluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblLET_4
        '
        Me._lblLET_4.BackColor = System.Drawing.Color.Transparent
        Me._lblLET_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLET_4.ForeColor = System.Drawing.Color.White
        Me._lblLET_4.Location = New System.Drawing.Point(11, 158)
        Me._lblLET_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLET_4.Name = "_lblLET_4"
        Me._lblLET_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLET_4.Size = New System.Drawing.Size(183, 21)
        Me._lblLET_4.TabIndex = 62
        Me._lblLET_4.Text = "upper part of curve"
        '
        '_lblLET_2
        '
        Me._lblLET_2.BackColor = System.Drawing.Color.Transparent
        Me._lblLET_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLET_2.ForeColor = System.Drawing.Color.White
        Me._lblLET_2.Location = New System.Drawing.Point(11, 103)
        Me._lblLET_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLET_2.Name = "_lblLET_2"
        Me._lblLET_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLET_2.Size = New System.Drawing.Size(129, 21)
        Me._lblLET_2.TabIndex = 58
        Me._lblLET_2.Text = "elevation"
        '
        '_lblLET_0
        '
        Me._lblLET_0.BackColor = System.Drawing.Color.Transparent
        Me._lblLET_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLET_0.ForeColor = System.Drawing.Color.White
        Me._lblLET_0.Location = New System.Drawing.Point(11, 53)
        Me._lblLET_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLET_0.Name = "_lblLET_0"
        Me._lblLET_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLET_0.Size = New System.Drawing.Size(183, 21)
        Me._lblLET_0.TabIndex = 53
        Me._lblLET_0.Text = "lower part of curve"
        '
        'lblLET_RefFluid
        '
        Me.lblLET_RefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblLET_RefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLET_RefFluid.ForeColor = System.Drawing.Color.Yellow
        Me.lblLET_RefFluid.Location = New System.Drawing.Point(96, 30)
        Me.lblLET_RefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLET_RefFluid.Name = "lblLET_RefFluid"
        Me.lblLET_RefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLET_RefFluid.Size = New System.Drawing.Size(87, 21)
        Me.lblLET_RefFluid.TabIndex = 51
        Me.lblLET_RefFluid.Text = "Ref Fluid"
        Me.lblLET_RefFluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblLET_1
        '
        Me._lblLET_1.BackColor = System.Drawing.Color.Transparent
        Me._lblLET_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLET_1.ForeColor = System.Drawing.Color.White
        Me._lblLET_1.Location = New System.Drawing.Point(64, 79)
        Me._lblLET_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLET_1.Name = "_lblLET_1"
        Me._lblLET_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLET_1.Size = New System.Drawing.Size(44, 21)
        Me._lblLET_1.TabIndex = 54
        Me._lblLET_1.Text = "L."
        '
        '_lblLET_3
        '
        Me._lblLET_3.BackColor = System.Drawing.Color.Transparent
        Me._lblLET_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLET_3.ForeColor = System.Drawing.Color.White
        Me._lblLET_3.Location = New System.Drawing.Point(64, 129)
        Me._lblLET_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLET_3.Name = "_lblLET_3"
        Me._lblLET_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLET_3.Size = New System.Drawing.Size(23, 21)
        Me._lblLET_3.TabIndex = 59
        Me._lblLET_3.Text = "E."
        '
        '_lblLET_5
        '
        Me._lblLET_5.BackColor = System.Drawing.Color.Transparent
        Me._lblLET_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLET_5.ForeColor = System.Drawing.Color.White
        Me._lblLET_5.Location = New System.Drawing.Point(64, 181)
        Me._lblLET_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblLET_5.Name = "_lblLET_5"
        Me._lblLET_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLET_5.Size = New System.Drawing.Size(23, 21)
        Me._lblLET_5.TabIndex = 64
        Me._lblLET_5.Text = "T."
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(115, 650)
        Me.cmdCalculate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(119, 31)
        Me.cmdCalculate.TabIndex = 65
        Me.cmdCalculate.Text = "calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'frameAnalytical
        '
        Me.frameAnalytical.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameAnalytical.Controls.Add(Me.cmdLET)
        Me.frameAnalytical.Controls.Add(Me.cmdModCorey)
        Me.frameAnalytical.Controls.Add(Me.cmdCorey)
        Me.frameAnalytical.Controls.Add(Me.lblAnalytical_NonRef)
        Me.frameAnalytical.Controls.Add(Me.lblAnalytical_Ref)
        Me.frameAnalytical.ForeColor = System.Drawing.Color.White
        Me.frameAnalytical.Location = New System.Drawing.Point(11, 167)
        Me.frameAnalytical.Margin = New System.Windows.Forms.Padding(4)
        Me.frameAnalytical.Name = "frameAnalytical"
        Me.frameAnalytical.Padding = New System.Windows.Forms.Padding(0)
        Me.frameAnalytical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameAnalytical.Size = New System.Drawing.Size(289, 129)
        Me.frameAnalytical.TabIndex = 9
        Me.frameAnalytical.TabStop = False
        Me.frameAnalytical.Text = "Fit or function"
        '
        'cmdLET
        '
        Me.cmdLET.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLET.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLET.Location = New System.Drawing.Point(213, 89)
        Me.cmdLET.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLET.Name = "cmdLET"
        Me.cmdLET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLET.Size = New System.Drawing.Size(65, 31)
        Me.cmdLET.TabIndex = 14
        Me.cmdLET.Text = "LET"
        Me.cmdLET.UseVisualStyleBackColor = False
        '
        'cmdModCorey
        '
        Me.cmdModCorey.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModCorey.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModCorey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModCorey.Location = New System.Drawing.Point(87, 89)
        Me.cmdModCorey.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdModCorey.Name = "cmdModCorey"
        Me.cmdModCorey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModCorey.Size = New System.Drawing.Size(119, 31)
        Me.cmdModCorey.TabIndex = 13
        Me.cmdModCorey.Text = "modified Corey"
        Me.cmdModCorey.UseVisualStyleBackColor = False
        '
        'cmdCorey
        '
        Me.cmdCorey.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorey.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorey.Location = New System.Drawing.Point(13, 89)
        Me.cmdCorey.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCorey.Name = "cmdCorey"
        Me.cmdCorey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorey.Size = New System.Drawing.Size(65, 31)
        Me.cmdCorey.TabIndex = 12
        Me.cmdCorey.Text = "Corey"
        Me.cmdCorey.UseVisualStyleBackColor = False
        '
        'lblAnalytical_NonRef
        '
        Me.lblAnalytical_NonRef.BackColor = System.Drawing.Color.Transparent
        Me.lblAnalytical_NonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnalytical_NonRef.ForeColor = System.Drawing.Color.White
        Me.lblAnalytical_NonRef.Location = New System.Drawing.Point(21, 59)
        Me.lblAnalytical_NonRef.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAnalytical_NonRef.Name = "lblAnalytical_NonRef"
        Me.lblAnalytical_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnalytical_NonRef.Size = New System.Drawing.Size(268, 21)
        Me.lblAnalytical_NonRef.TabIndex = 11
        Me.lblAnalytical_NonRef.Text = "analytical function"
        '
        'lblAnalytical_Ref
        '
        Me.lblAnalytical_Ref.BackColor = System.Drawing.Color.Transparent
        Me.lblAnalytical_Ref.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnalytical_Ref.ForeColor = System.Drawing.Color.White
        Me.lblAnalytical_Ref.Location = New System.Drawing.Point(21, 30)
        Me.lblAnalytical_Ref.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAnalytical_Ref.Name = "lblAnalytical_Ref"
        Me.lblAnalytical_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnalytical_Ref.Size = New System.Drawing.Size(257, 21)
        Me.lblAnalytical_Ref.TabIndex = 10
        Me.lblAnalytical_Ref.Text = "analytical function"
        '
        'frameKrdatapoints
        '
        Me.frameKrdatapoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameKrdatapoints.Controls.Add(Me.cmdKrSS)
        Me.frameKrdatapoints.Controls.Add(Me.cmdkrFit)
        Me.frameKrdatapoints.Controls.Add(Me.cmdJBN)
        Me.frameKrdatapoints.Controls.Add(Me.cmdDatapoints)
        Me.frameKrdatapoints.Controls.Add(Me.lblDataPoints_NonRef)
        Me.frameKrdatapoints.Controls.Add(Me.lblDataPoints_Ref)
        Me.frameKrdatapoints.ForeColor = System.Drawing.Color.White
        Me.frameKrdatapoints.Location = New System.Drawing.Point(11, 1)
        Me.frameKrdatapoints.Margin = New System.Windows.Forms.Padding(4)
        Me.frameKrdatapoints.Name = "frameKrdatapoints"
        Me.frameKrdatapoints.Padding = New System.Windows.Forms.Padding(0)
        Me.frameKrdatapoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameKrdatapoints.Size = New System.Drawing.Size(289, 164)
        Me.frameKrdatapoints.TabIndex = 0
        Me.frameKrdatapoints.TabStop = False
        Me.frameKrdatapoints.Text = "Data Points"
        '
        'cmdKrSS
        '
        Me.cmdKrSS.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKrSS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKrSS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKrSS.Location = New System.Drawing.Point(160, 123)
        Me.cmdKrSS.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdKrSS.Name = "cmdKrSS"
        Me.cmdKrSS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKrSS.Size = New System.Drawing.Size(119, 31)
        Me.cmdKrSS.TabIndex = 7
        Me.cmdKrSS.Text = "Kr steady-state"
        Me.cmdKrSS.UseVisualStyleBackColor = False
        '
        'cmdkrFit
        '
        Me.cmdkrFit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdkrFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdkrFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdkrFit.Location = New System.Drawing.Point(160, 89)
        Me.cmdkrFit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdkrFit.Name = "cmdkrFit"
        Me.cmdkrFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdkrFit.Size = New System.Drawing.Size(119, 31)
        Me.cmdkrFit.TabIndex = 5
        Me.cmdkrFit.Text = "Fit data points"
        Me.cmdkrFit.UseVisualStyleBackColor = False
        '
        'cmdJBN
        '
        Me.cmdJBN.BackColor = System.Drawing.SystemColors.Control
        Me.cmdJBN.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdJBN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdJBN.Location = New System.Drawing.Point(21, 123)
        Me.cmdJBN.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdJBN.Name = "cmdJBN"
        Me.cmdJBN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdJBN.Size = New System.Drawing.Size(119, 31)
        Me.cmdJBN.TabIndex = 6
        Me.cmdJBN.Text = "JBN / J and  R"
        Me.cmdJBN.UseVisualStyleBackColor = False
        '
        'cmdDatapoints
        '
        Me.cmdDatapoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDatapoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDatapoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDatapoints.Location = New System.Drawing.Point(21, 89)
        Me.cmdDatapoints.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDatapoints.Name = "cmdDatapoints"
        Me.cmdDatapoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDatapoints.Size = New System.Drawing.Size(119, 31)
        Me.cmdDatapoints.TabIndex = 4
        Me.cmdDatapoints.Text = "Load data points"
        Me.cmdDatapoints.UseVisualStyleBackColor = False
        '
        'lblDataPoints_NonRef
        '
        Me.lblDataPoints_NonRef.BackColor = System.Drawing.Color.Transparent
        Me.lblDataPoints_NonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataPoints_NonRef.ForeColor = System.Drawing.Color.White
        Me.lblDataPoints_NonRef.Location = New System.Drawing.Point(21, 59)
        Me.lblDataPoints_NonRef.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDataPoints_NonRef.Name = "lblDataPoints_NonRef"
        Me.lblDataPoints_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataPoints_NonRef.Size = New System.Drawing.Size(161, 21)
        Me.lblDataPoints_NonRef.TabIndex = 3
        Me.lblDataPoints_NonRef.Text = "datapoints non ref"
        '
        'lblDataPoints_Ref
        '
        Me.lblDataPoints_Ref.BackColor = System.Drawing.Color.Transparent
        Me.lblDataPoints_Ref.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataPoints_Ref.ForeColor = System.Drawing.Color.White
        Me.lblDataPoints_Ref.Location = New System.Drawing.Point(21, 39)
        Me.lblDataPoints_Ref.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDataPoints_Ref.Name = "lblDataPoints_Ref"
        Me.lblDataPoints_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataPoints_Ref.Size = New System.Drawing.Size(161, 21)
        Me.lblDataPoints_Ref.TabIndex = 1
        Me.lblDataPoints_Ref.Text = "datapoints ref"
        '
        'frameEndPoints
        '
        Me.frameEndPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameEndPoints.Controls.Add(Me.txtEndPoints_SatMax)
        Me.frameEndPoints.Controls.Add(Me.txtEndPoints_SatMin)
        Me.frameEndPoints.Controls.Add(Me.cboEndPoints_SatUnit)
        Me.frameEndPoints.Controls.Add(Me.txtEndPoints_NonRefFluid_KrMax)
        Me.frameEndPoints.Controls.Add(Me.txtEndPoints_RefFluid_KrMax)
        Me.frameEndPoints.Controls.Add(Me.lblEndPoints_SatMax)
        Me.frameEndPoints.Controls.Add(Me.lblEndPoints_SatMin)
        Me.frameEndPoints.Controls.Add(Me._lblEndPointsSat_1)
        Me.frameEndPoints.Controls.Add(Me._lblEndPointsSat_0)
        Me.frameEndPoints.Controls.Add(Me.lblKrMax)
        Me.frameEndPoints.Controls.Add(Me.lblEndPoints_NonRefFluid)
        Me.frameEndPoints.Controls.Add(Me.lblEndPoints_RefFluid)
        Me.frameEndPoints.ForeColor = System.Drawing.Color.White
        Me.frameEndPoints.Location = New System.Drawing.Point(11, 300)
        Me.frameEndPoints.Margin = New System.Windows.Forms.Padding(4)
        Me.frameEndPoints.Name = "frameEndPoints"
        Me.frameEndPoints.Padding = New System.Windows.Forms.Padding(0)
        Me.frameEndPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameEndPoints.Size = New System.Drawing.Size(289, 178)
        Me.frameEndPoints.TabIndex = 15
        Me.frameEndPoints.TabStop = False
        Me.frameEndPoints.Text = "End Points"
        Me.frameEndPoints.Visible = False
        '
        'txtEndPoints_SatMax
        '
        Me.txtEndPoints_SatMax.AcceptsReturn = True
        Me.txtEndPoints_SatMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndPoints_SatMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPoints_SatMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPoints_SatMax.Location = New System.Drawing.Point(96, 143)
        Me.txtEndPoints_SatMax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEndPoints_SatMax.MaxLength = 0
        Me.txtEndPoints_SatMax.Name = "txtEndPoints_SatMax"
        Me.txtEndPoints_SatMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndPoints_SatMax.Size = New System.Drawing.Size(75, 22)
        Me.txtEndPoints_SatMax.TabIndex = 25
        Me.txtEndPoints_SatMax.Text = "1"
        '
        'txtEndPoints_SatMin
        '
        Me.txtEndPoints_SatMin.AcceptsReturn = True
        Me.txtEndPoints_SatMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndPoints_SatMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPoints_SatMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPoints_SatMin.Location = New System.Drawing.Point(96, 113)
        Me.txtEndPoints_SatMin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEndPoints_SatMin.MaxLength = 0
        Me.txtEndPoints_SatMin.Name = "txtEndPoints_SatMin"
        Me.txtEndPoints_SatMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndPoints_SatMin.Size = New System.Drawing.Size(75, 22)
        Me.txtEndPoints_SatMin.TabIndex = 24
        Me.txtEndPoints_SatMin.Text = "0"
        '
        'cboEndPoints_SatUnit
        '
        Me.cboEndPoints_SatUnit.BackColor = System.Drawing.SystemColors.Window
        Me.cboEndPoints_SatUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEndPoints_SatUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEndPoints_SatUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEndPoints_SatUnit.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboEndPoints_SatUnit.Location = New System.Drawing.Point(192, 123)
        Me.cboEndPoints_SatUnit.Margin = New System.Windows.Forms.Padding(4)
        Me.cboEndPoints_SatUnit.Name = "cboEndPoints_SatUnit"
        Me.cboEndPoints_SatUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEndPoints_SatUnit.Size = New System.Drawing.Size(85, 24)
        Me.cboEndPoints_SatUnit.TabIndex = 26
        '
        'txtEndPoints_NonRefFluid_KrMax
        '
        Me.txtEndPoints_NonRefFluid_KrMax.AcceptsReturn = True
        Me.txtEndPoints_NonRefFluid_KrMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndPoints_NonRefFluid_KrMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPoints_NonRefFluid_KrMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPoints_NonRefFluid_KrMax.Location = New System.Drawing.Point(192, 54)
        Me.txtEndPoints_NonRefFluid_KrMax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEndPoints_NonRefFluid_KrMax.MaxLength = 0
        Me.txtEndPoints_NonRefFluid_KrMax.Name = "txtEndPoints_NonRefFluid_KrMax"
        Me.txtEndPoints_NonRefFluid_KrMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndPoints_NonRefFluid_KrMax.Size = New System.Drawing.Size(75, 22)
        Me.txtEndPoints_NonRefFluid_KrMax.TabIndex = 20
        Me.txtEndPoints_NonRefFluid_KrMax.Text = "1"
        '
        'txtEndPoints_RefFluid_KrMax
        '
        Me.txtEndPoints_RefFluid_KrMax.AcceptsReturn = True
        Me.txtEndPoints_RefFluid_KrMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndPoints_RefFluid_KrMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPoints_RefFluid_KrMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPoints_RefFluid_KrMax.Location = New System.Drawing.Point(96, 54)
        Me.txtEndPoints_RefFluid_KrMax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEndPoints_RefFluid_KrMax.MaxLength = 0
        Me.txtEndPoints_RefFluid_KrMax.Name = "txtEndPoints_RefFluid_KrMax"
        Me.txtEndPoints_RefFluid_KrMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndPoints_RefFluid_KrMax.Size = New System.Drawing.Size(75, 22)
        Me.txtEndPoints_RefFluid_KrMax.TabIndex = 19
        Me.txtEndPoints_RefFluid_KrMax.Text = "1"
        '
        'lblEndPoints_SatMax
        '
        Me.lblEndPoints_SatMax.BackColor = System.Drawing.Color.Transparent
        Me.lblEndPoints_SatMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndPoints_SatMax.ForeColor = System.Drawing.Color.White
        Me.lblEndPoints_SatMax.Location = New System.Drawing.Point(21, 143)
        Me.lblEndPoints_SatMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEndPoints_SatMax.Name = "lblEndPoints_SatMax"
        Me.lblEndPoints_SatMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndPoints_SatMax.Size = New System.Drawing.Size(76, 21)
        Me.lblEndPoints_SatMax.TabIndex = 27
        Me.lblEndPoints_SatMax.Text = "Sat max"
        '
        'lblEndPoints_SatMin
        '
        Me.lblEndPoints_SatMin.BackColor = System.Drawing.Color.Transparent
        Me.lblEndPoints_SatMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndPoints_SatMin.ForeColor = System.Drawing.Color.White
        Me.lblEndPoints_SatMin.Location = New System.Drawing.Point(21, 113)
        Me.lblEndPoints_SatMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEndPoints_SatMin.Name = "lblEndPoints_SatMin"
        Me.lblEndPoints_SatMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndPoints_SatMin.Size = New System.Drawing.Size(76, 21)
        Me.lblEndPoints_SatMin.TabIndex = 23
        Me.lblEndPoints_SatMin.Text = "Sat min"
        '
        '_lblEndPointsSat_1
        '
        Me._lblEndPointsSat_1.BackColor = System.Drawing.Color.Transparent
        Me._lblEndPointsSat_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEndPointsSat_1.ForeColor = System.Drawing.Color.White
        Me._lblEndPointsSat_1.Location = New System.Drawing.Point(224, 103)
        Me._lblEndPointsSat_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblEndPointsSat_1.Name = "_lblEndPointsSat_1"
        Me._lblEndPointsSat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEndPointsSat_1.Size = New System.Drawing.Size(33, 21)
        Me._lblEndPointsSat_1.TabIndex = 22
        Me._lblEndPointsSat_1.Text = "unit"
        '
        '_lblEndPointsSat_0
        '
        Me._lblEndPointsSat_0.BackColor = System.Drawing.Color.Transparent
        Me._lblEndPointsSat_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEndPointsSat_0.ForeColor = System.Drawing.Color.White
        Me._lblEndPointsSat_0.Location = New System.Drawing.Point(43, 84)
        Me._lblEndPointsSat_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblEndPointsSat_0.Name = "_lblEndPointsSat_0"
        Me._lblEndPointsSat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEndPointsSat_0.Size = New System.Drawing.Size(225, 21)
        Me._lblEndPointsSat_0.TabIndex = 21
        Me._lblEndPointsSat_0.Text = "reffluid saturation"
        '
        'lblKrMax
        '
        Me.lblKrMax.BackColor = System.Drawing.Color.Transparent
        Me.lblKrMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKrMax.ForeColor = System.Drawing.Color.White
        Me.lblKrMax.Location = New System.Drawing.Point(11, 54)
        Me.lblKrMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKrMax.Name = "lblKrMax"
        Me.lblKrMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKrMax.Size = New System.Drawing.Size(65, 21)
        Me.lblKrMax.TabIndex = 18
        Me.lblKrMax.Text = "Kr Max"
        '
        'lblEndPoints_NonRefFluid
        '
        Me.lblEndPoints_NonRefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblEndPoints_NonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndPoints_NonRefFluid.ForeColor = System.Drawing.Color.Yellow
        Me.lblEndPoints_NonRefFluid.Location = New System.Drawing.Point(192, 30)
        Me.lblEndPoints_NonRefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEndPoints_NonRefFluid.Name = "lblEndPoints_NonRefFluid"
        Me.lblEndPoints_NonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndPoints_NonRefFluid.Size = New System.Drawing.Size(87, 21)
        Me.lblEndPoints_NonRefFluid.TabIndex = 17
        Me.lblEndPoints_NonRefFluid.Text = "Non-ref Fluid"
        Me.lblEndPoints_NonRefFluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEndPoints_RefFluid
        '
        Me.lblEndPoints_RefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblEndPoints_RefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEndPoints_RefFluid.ForeColor = System.Drawing.Color.Yellow
        Me.lblEndPoints_RefFluid.Location = New System.Drawing.Point(96, 30)
        Me.lblEndPoints_RefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEndPoints_RefFluid.Name = "lblEndPoints_RefFluid"
        Me.lblEndPoints_RefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEndPoints_RefFluid.Size = New System.Drawing.Size(87, 21)
        Me.lblEndPoints_RefFluid.TabIndex = 16
        Me.lblEndPoints_RefFluid.Text = "Ref Fluid"
        Me.lblEndPoints_RefFluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(461, 89)
        Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(87, 31)
        Me.cmdValidate.TabIndex = 8
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frameModCorey
        '
        Me.frameModCorey.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameModCorey.Controls.Add(Me.cmdTransferFromCorey)
        Me.frameModCorey.Controls.Add(Me.txtModCorey_NonRefFluid_V)
        Me.frameModCorey.Controls.Add(Me.txtModCorey_NonRefFluid_H)
        Me.frameModCorey.Controls.Add(Me.txtModCorey_RefFluid_V)
        Me.frameModCorey.Controls.Add(Me.txtModCorey_RefFluid_H)
        Me.frameModCorey.Controls.Add(Me.txtModCorey_RefFluid_Alpha)
        Me.frameModCorey.Controls.Add(Me.txtModCorey_NonRefFluid_Alpha)
        Me.frameModCorey.Controls.Add(Me._lblModCorey_5)
        Me.frameModCorey.Controls.Add(Me._lblModCorey_3)
        Me.frameModCorey.Controls.Add(Me._lblModCorey_1)
        Me.frameModCorey.Controls.Add(Me._lblModCorey_4)
        Me.frameModCorey.Controls.Add(Me._lblModCorey_2)
        Me.frameModCorey.Controls.Add(Me.lblModCorey_RefFluid)
        Me.frameModCorey.Controls.Add(Me.lblModCorey_NonRefFluid)
        Me.frameModCorey.Controls.Add(Me._lblModCorey_0)
        Me.frameModCorey.ForeColor = System.Drawing.Color.White
        Me.frameModCorey.Location = New System.Drawing.Point(299, 482)
        Me.frameModCorey.Margin = New System.Windows.Forms.Padding(4)
        Me.frameModCorey.Name = "frameModCorey"
        Me.frameModCorey.Padding = New System.Windows.Forms.Padding(0)
        Me.frameModCorey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameModCorey.Size = New System.Drawing.Size(289, 228)
        Me.frameModCorey.TabIndex = 34
        Me.frameModCorey.TabStop = False
        Me.frameModCorey.Text = "Modified Corey"
        Me.frameModCorey.Visible = False
        '
        'cmdTransferFromCorey
        '
        Me.cmdTransferFromCorey.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransferFromCorey.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTransferFromCorey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransferFromCorey.Location = New System.Drawing.Point(192, 194)
        Me.cmdTransferFromCorey.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdTransferFromCorey.Name = "cmdTransferFromCorey"
        Me.cmdTransferFromCorey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTransferFromCorey.Size = New System.Drawing.Size(76, 23)
        Me.cmdTransferFromCorey.TabIndex = 49
        Me.cmdTransferFromCorey.Text = "transfer"
        Me.cmdTransferFromCorey.UseVisualStyleBackColor = False
        '
        'txtModCorey_NonRefFluid_V
        '
        Me.txtModCorey_NonRefFluid_V.AcceptsReturn = True
        Me.txtModCorey_NonRefFluid_V.BackColor = System.Drawing.SystemColors.Window
        Me.txtModCorey_NonRefFluid_V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModCorey_NonRefFluid_V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModCorey_NonRefFluid_V.Location = New System.Drawing.Point(192, 158)
        Me.txtModCorey_NonRefFluid_V.Margin = New System.Windows.Forms.Padding(4)
        Me.txtModCorey_NonRefFluid_V.MaxLength = 0
        Me.txtModCorey_NonRefFluid_V.Name = "txtModCorey_NonRefFluid_V"
        Me.txtModCorey_NonRefFluid_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModCorey_NonRefFluid_V.Size = New System.Drawing.Size(75, 22)
        Me.txtModCorey_NonRefFluid_V.TabIndex = 48
        Me.txtModCorey_NonRefFluid_V.Text = "1"
        '
        'txtModCorey_NonRefFluid_H
        '
        Me.txtModCorey_NonRefFluid_H.AcceptsReturn = True
        Me.txtModCorey_NonRefFluid_H.BackColor = System.Drawing.SystemColors.Window
        Me.txtModCorey_NonRefFluid_H.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModCorey_NonRefFluid_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModCorey_NonRefFluid_H.Location = New System.Drawing.Point(192, 108)
        Me.txtModCorey_NonRefFluid_H.Margin = New System.Windows.Forms.Padding(4)
        Me.txtModCorey_NonRefFluid_H.MaxLength = 0
        Me.txtModCorey_NonRefFluid_H.Name = "txtModCorey_NonRefFluid_H"
        Me.txtModCorey_NonRefFluid_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModCorey_NonRefFluid_H.Size = New System.Drawing.Size(75, 22)
        Me.txtModCorey_NonRefFluid_H.TabIndex = 45
        Me.txtModCorey_NonRefFluid_H.Text = "0"
        '
        'txtModCorey_RefFluid_V
        '
        Me.txtModCorey_RefFluid_V.AcceptsReturn = True
        Me.txtModCorey_RefFluid_V.BackColor = System.Drawing.SystemColors.Window
        Me.txtModCorey_RefFluid_V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModCorey_RefFluid_V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModCorey_RefFluid_V.Location = New System.Drawing.Point(96, 158)
        Me.txtModCorey_RefFluid_V.Margin = New System.Windows.Forms.Padding(4)
        Me.txtModCorey_RefFluid_V.MaxLength = 0
        Me.txtModCorey_RefFluid_V.Name = "txtModCorey_RefFluid_V"
        Me.txtModCorey_RefFluid_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModCorey_RefFluid_V.Size = New System.Drawing.Size(75, 22)
        Me.txtModCorey_RefFluid_V.TabIndex = 39
        Me.txtModCorey_RefFluid_V.Text = "1"
        '
        'txtModCorey_RefFluid_H
        '
        Me.txtModCorey_RefFluid_H.AcceptsReturn = True
        Me.txtModCorey_RefFluid_H.BackColor = System.Drawing.SystemColors.Window
        Me.txtModCorey_RefFluid_H.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModCorey_RefFluid_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModCorey_RefFluid_H.Location = New System.Drawing.Point(96, 108)
        Me.txtModCorey_RefFluid_H.Margin = New System.Windows.Forms.Padding(4)
        Me.txtModCorey_RefFluid_H.MaxLength = 0
        Me.txtModCorey_RefFluid_H.Name = "txtModCorey_RefFluid_H"
        Me.txtModCorey_RefFluid_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModCorey_RefFluid_H.Size = New System.Drawing.Size(75, 22)
        Me.txtModCorey_RefFluid_H.TabIndex = 38
        Me.txtModCorey_RefFluid_H.Text = "0"
        '
        'txtModCorey_RefFluid_Alpha
        '
        Me.txtModCorey_RefFluid_Alpha.AcceptsReturn = True
        Me.txtModCorey_RefFluid_Alpha.BackColor = System.Drawing.SystemColors.Window
        Me.txtModCorey_RefFluid_Alpha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModCorey_RefFluid_Alpha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModCorey_RefFluid_Alpha.Location = New System.Drawing.Point(96, 59)
        Me.txtModCorey_RefFluid_Alpha.Margin = New System.Windows.Forms.Padding(4)
        Me.txtModCorey_RefFluid_Alpha.MaxLength = 0
        Me.txtModCorey_RefFluid_Alpha.Name = "txtModCorey_RefFluid_Alpha"
        Me.txtModCorey_RefFluid_Alpha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModCorey_RefFluid_Alpha.Size = New System.Drawing.Size(75, 22)
        Me.txtModCorey_RefFluid_Alpha.TabIndex = 37
        Me.txtModCorey_RefFluid_Alpha.Text = "2"
        '
        'txtModCorey_NonRefFluid_Alpha
        '
        Me.txtModCorey_NonRefFluid_Alpha.AcceptsReturn = True
        Me.txtModCorey_NonRefFluid_Alpha.BackColor = System.Drawing.SystemColors.Window
        Me.txtModCorey_NonRefFluid_Alpha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModCorey_NonRefFluid_Alpha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModCorey_NonRefFluid_Alpha.Location = New System.Drawing.Point(192, 59)
        Me.txtModCorey_NonRefFluid_Alpha.Margin = New System.Windows.Forms.Padding(4)
        Me.txtModCorey_NonRefFluid_Alpha.MaxLength = 0
        Me.txtModCorey_NonRefFluid_Alpha.Name = "txtModCorey_NonRefFluid_Alpha"
        Me.txtModCorey_NonRefFluid_Alpha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModCorey_NonRefFluid_Alpha.Size = New System.Drawing.Size(75, 22)
        Me.txtModCorey_NonRefFluid_Alpha.TabIndex = 41
        Me.txtModCorey_NonRefFluid_Alpha.Text = "2"
        '
        '_lblModCorey_5
        '
        Me._lblModCorey_5.BackColor = System.Drawing.Color.Transparent
        Me._lblModCorey_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModCorey_5.ForeColor = System.Drawing.Color.White
        Me._lblModCorey_5.Location = New System.Drawing.Point(64, 158)
        Me._lblModCorey_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblModCorey_5.Name = "_lblModCorey_5"
        Me._lblModCorey_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModCorey_5.Size = New System.Drawing.Size(23, 21)
        Me._lblModCorey_5.TabIndex = 47
        Me._lblModCorey_5.Text = "V"
        '
        '_lblModCorey_3
        '
        Me._lblModCorey_3.BackColor = System.Drawing.Color.Transparent
        Me._lblModCorey_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModCorey_3.ForeColor = System.Drawing.Color.White
        Me._lblModCorey_3.Location = New System.Drawing.Point(64, 111)
        Me._lblModCorey_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblModCorey_3.Name = "_lblModCorey_3"
        Me._lblModCorey_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModCorey_3.Size = New System.Drawing.Size(23, 21)
        Me._lblModCorey_3.TabIndex = 44
        Me._lblModCorey_3.Text = "H"
        '
        '_lblModCorey_1
        '
        Me._lblModCorey_1.BackColor = System.Drawing.Color.Transparent
        Me._lblModCorey_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModCorey_1.ForeColor = System.Drawing.Color.White
        Me._lblModCorey_1.Location = New System.Drawing.Point(32, 59)
        Me._lblModCorey_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblModCorey_1.Name = "_lblModCorey_1"
        Me._lblModCorey_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModCorey_1.Size = New System.Drawing.Size(65, 21)
        Me._lblModCorey_1.TabIndex = 40
        Me._lblModCorey_1.Text = "alpha"
        '
        '_lblModCorey_4
        '
        Me._lblModCorey_4.BackColor = System.Drawing.Color.Transparent
        Me._lblModCorey_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModCorey_4.ForeColor = System.Drawing.Color.White
        Me._lblModCorey_4.Location = New System.Drawing.Point(11, 137)
        Me._lblModCorey_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblModCorey_4.Name = "_lblModCorey_4"
        Me._lblModCorey_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModCorey_4.Size = New System.Drawing.Size(257, 21)
        Me._lblModCorey_4.TabIndex = 46
        Me._lblModCorey_4.Text = "slope at Kr=Kr_max"
        '
        '_lblModCorey_2
        '
        Me._lblModCorey_2.BackColor = System.Drawing.Color.Transparent
        Me._lblModCorey_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModCorey_2.ForeColor = System.Drawing.Color.White
        Me._lblModCorey_2.Location = New System.Drawing.Point(11, 87)
        Me._lblModCorey_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblModCorey_2.Name = "_lblModCorey_2"
        Me._lblModCorey_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModCorey_2.Size = New System.Drawing.Size(129, 21)
        Me._lblModCorey_2.TabIndex = 43
        Me._lblModCorey_2.Text = "slope at Kr=0"
        '
        'lblModCorey_RefFluid
        '
        Me.lblModCorey_RefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblModCorey_RefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModCorey_RefFluid.ForeColor = System.Drawing.Color.Yellow
        Me.lblModCorey_RefFluid.Location = New System.Drawing.Point(96, 30)
        Me.lblModCorey_RefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblModCorey_RefFluid.Name = "lblModCorey_RefFluid"
        Me.lblModCorey_RefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModCorey_RefFluid.Size = New System.Drawing.Size(87, 21)
        Me.lblModCorey_RefFluid.TabIndex = 35
        Me.lblModCorey_RefFluid.Text = "Ref Fluid"
        Me.lblModCorey_RefFluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblModCorey_NonRefFluid
        '
        Me.lblModCorey_NonRefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblModCorey_NonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModCorey_NonRefFluid.ForeColor = System.Drawing.Color.Yellow
        Me.lblModCorey_NonRefFluid.Location = New System.Drawing.Point(192, 30)
        Me.lblModCorey_NonRefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblModCorey_NonRefFluid.Name = "lblModCorey_NonRefFluid"
        Me.lblModCorey_NonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModCorey_NonRefFluid.Size = New System.Drawing.Size(87, 21)
        Me.lblModCorey_NonRefFluid.TabIndex = 36
        Me.lblModCorey_NonRefFluid.Text = "Non-ref Fluid"
        Me.lblModCorey_NonRefFluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblModCorey_0
        '
        Me._lblModCorey_0.BackColor = System.Drawing.Color.Transparent
        Me._lblModCorey_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblModCorey_0.ForeColor = System.Drawing.Color.White
        Me._lblModCorey_0.Location = New System.Drawing.Point(11, 196)
        Me._lblModCorey_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblModCorey_0.Name = "_lblModCorey_0"
        Me._lblModCorey_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblModCorey_0.Size = New System.Drawing.Size(172, 21)
        Me._lblModCorey_0.TabIndex = 42
        Me._lblModCorey_0.Text = "identical to Corey:"
        '
        'frameCorey
        '
        Me.frameCorey.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameCorey.Controls.Add(Me.txtCoreyRefFluid_Alpha)
        Me.frameCorey.Controls.Add(Me.txtCoreyNonRefFluid_Alpha)
        Me.frameCorey.Controls.Add(Me.lblCoreyRefFluid)
        Me.frameCorey.Controls.Add(Me.lblCoreyNonRefFluid)
        Me.frameCorey.Controls.Add(Me.lblCorey)
        Me.frameCorey.ForeColor = System.Drawing.Color.White
        Me.frameCorey.Location = New System.Drawing.Point(11, 482)
        Me.frameCorey.Margin = New System.Windows.Forms.Padding(4)
        Me.frameCorey.Name = "frameCorey"
        Me.frameCorey.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCorey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCorey.Size = New System.Drawing.Size(289, 100)
        Me.frameCorey.TabIndex = 28
        Me.frameCorey.TabStop = False
        Me.frameCorey.Text = "Corey"
        Me.frameCorey.Visible = False
        '
        'txtCoreyRefFluid_Alpha
        '
        Me.txtCoreyRefFluid_Alpha.AcceptsReturn = True
        Me.txtCoreyRefFluid_Alpha.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoreyRefFluid_Alpha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoreyRefFluid_Alpha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoreyRefFluid_Alpha.Location = New System.Drawing.Point(96, 59)
        Me.txtCoreyRefFluid_Alpha.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCoreyRefFluid_Alpha.MaxLength = 0
        Me.txtCoreyRefFluid_Alpha.Name = "txtCoreyRefFluid_Alpha"
        Me.txtCoreyRefFluid_Alpha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoreyRefFluid_Alpha.Size = New System.Drawing.Size(75, 22)
        Me.txtCoreyRefFluid_Alpha.TabIndex = 31
        Me.txtCoreyRefFluid_Alpha.Text = "2"
        '
        'txtCoreyNonRefFluid_Alpha
        '
        Me.txtCoreyNonRefFluid_Alpha.AcceptsReturn = True
        Me.txtCoreyNonRefFluid_Alpha.BackColor = System.Drawing.SystemColors.Window
        Me.txtCoreyNonRefFluid_Alpha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCoreyNonRefFluid_Alpha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCoreyNonRefFluid_Alpha.Location = New System.Drawing.Point(192, 59)
        Me.txtCoreyNonRefFluid_Alpha.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCoreyNonRefFluid_Alpha.MaxLength = 0
        Me.txtCoreyNonRefFluid_Alpha.Name = "txtCoreyNonRefFluid_Alpha"
        Me.txtCoreyNonRefFluid_Alpha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCoreyNonRefFluid_Alpha.Size = New System.Drawing.Size(75, 22)
        Me.txtCoreyNonRefFluid_Alpha.TabIndex = 33
        Me.txtCoreyNonRefFluid_Alpha.Text = "2"
        '
        'lblCoreyRefFluid
        '
        Me.lblCoreyRefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblCoreyRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCoreyRefFluid.ForeColor = System.Drawing.Color.Yellow
        Me.lblCoreyRefFluid.Location = New System.Drawing.Point(96, 30)
        Me.lblCoreyRefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCoreyRefFluid.Name = "lblCoreyRefFluid"
        Me.lblCoreyRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCoreyRefFluid.Size = New System.Drawing.Size(87, 21)
        Me.lblCoreyRefFluid.TabIndex = 29
        Me.lblCoreyRefFluid.Text = "Ref Fluid"
        Me.lblCoreyRefFluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCoreyNonRefFluid
        '
        Me.lblCoreyNonRefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblCoreyNonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCoreyNonRefFluid.ForeColor = System.Drawing.Color.Yellow
        Me.lblCoreyNonRefFluid.Location = New System.Drawing.Point(192, 30)
        Me.lblCoreyNonRefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCoreyNonRefFluid.Name = "lblCoreyNonRefFluid"
        Me.lblCoreyNonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCoreyNonRefFluid.Size = New System.Drawing.Size(87, 21)
        Me.lblCoreyNonRefFluid.TabIndex = 30
        Me.lblCoreyNonRefFluid.Text = "Non-ref Fluid"
        Me.lblCoreyNonRefFluid.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCorey
        '
        Me.lblCorey.BackColor = System.Drawing.Color.Transparent
        Me.lblCorey.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCorey.ForeColor = System.Drawing.Color.White
        Me.lblCorey.Location = New System.Drawing.Point(32, 59)
        Me.lblCorey.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCorey.Name = "lblCorey"
        Me.lblCorey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCorey.Size = New System.Drawing.Size(65, 21)
        Me.lblCorey.TabIndex = 32
        Me.lblCorey.Text = "alpha"
        '
        'checkGraphKr
        '
        Me.checkGraphKr.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.checkGraphKr.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkGraphKr.ForeColor = System.Drawing.Color.White
        Me.checkGraphKr.Location = New System.Drawing.Point(11, 649)
        Me.checkGraphKr.Margin = New System.Windows.Forms.Padding(4)
        Me.checkGraphKr.Name = "checkGraphKr"
        Me.checkGraphKr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkGraphKr.Size = New System.Drawing.Size(88, 32)
        Me.checkGraphKr.TabIndex = 66
        Me.checkGraphKr.Text = "Kr graph"
        Me.checkGraphKr.UseVisualStyleBackColor = False
        '
        'frmTPF_Kr_Home
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(421, 794)
        Me.Controls.Add(Me.checkGraphKr)
        Me.Controls.Add(Me.frameLET)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.frameAnalytical)
        Me.Controls.Add(Me.frameKrdatapoints)
        Me.Controls.Add(Me.frameEndPoints)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.frameModCorey)
        Me.Controls.Add(Me.frameCorey)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Kr_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "5"
        Me.Text = "Relative permeability"
        Me.frameLET.ResumeLayout(False)
        Me.frameLET.PerformLayout()
        Me.frameAnalytical.ResumeLayout(False)
        Me.frameKrdatapoints.ResumeLayout(False)
        Me.frameEndPoints.ResumeLayout(False)
        Me.frameEndPoints.PerformLayout()
        Me.frameModCorey.ResumeLayout(False)
        Me.frameModCorey.PerformLayout()
        Me.frameCorey.ResumeLayout(False)
        Me.frameCorey.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
