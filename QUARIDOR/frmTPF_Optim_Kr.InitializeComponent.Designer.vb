Partial Friend Class frmTPF_Optim_Kr
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Optim_Kr))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.frameLET = New System.Windows.Forms.GroupBox()
        Me.txtNonRef_LET_L_Final = New System.Windows.Forms.TextBox()
        Me.txtRef_LET_L_Final = New System.Windows.Forms.TextBox()
        Me.txtNonRef_LET_L_Initial = New System.Windows.Forms.TextBox()
        Me.txtRef_LET_L_Initial = New System.Windows.Forms.TextBox()
        Me.checkNonRef_LET_L_Fit = New System.Windows.Forms.CheckBox()
        Me.checkRef_LET_L_Fit = New System.Windows.Forms.CheckBox()
        Me.txtRef_LET_E_Final = New System.Windows.Forms.TextBox()
        Me.txtRef_LET_E_Initial = New System.Windows.Forms.TextBox()
        Me.checkRef_LET_E_Fit = New System.Windows.Forms.CheckBox()
        Me.txtRef_LET_T_Final = New System.Windows.Forms.TextBox()
        Me.txtRef_LET_T_Initial = New System.Windows.Forms.TextBox()
        Me.checkRef_LET_T_Fit = New System.Windows.Forms.CheckBox()
        Me.txtNonRef_LET_E_Final = New System.Windows.Forms.TextBox()
        Me.txtNonRef_LET_E_Initial = New System.Windows.Forms.TextBox()
        Me.checkNonRef_LET_E_Fit = New System.Windows.Forms.CheckBox()
        Me.txtNonRef_LET_T_Final = New System.Windows.Forms.TextBox()
        Me.txtNonRef_LET_T_Initial = New System.Windows.Forms.TextBox()
        Me.checkNonRef_LET_T_Fit = New System.Windows.Forms.CheckBox()
        Me._TextLowValue_10 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_10 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_11 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_11 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_12 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_12 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_13 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_13 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_14 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_14 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_15 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_15 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNonRef_LET = New System.Windows.Forms.Label()
        Me.lblRef_LET = New System.Windows.Forms.Label()
        Me.checkDisplayBounds = New System.Windows.Forms.CheckBox()
        Me.frameModPower = New System.Windows.Forms.GroupBox()
        Me._TextUpValue_9 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_9 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_8 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_8 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_7 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_7 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_6 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_6 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_5 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_5 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_4 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_4 = New System.Windows.Forms.TextBox()
        Me.checkNonRef_ModPower_V_Fit = New System.Windows.Forms.CheckBox()
        Me.txtNonRef_ModPower_V_Initial = New System.Windows.Forms.TextBox()
        Me.txtNonRef_ModPower_V_Final = New System.Windows.Forms.TextBox()
        Me.checkNonRef_ModPower_H_Fit = New System.Windows.Forms.CheckBox()
        Me.txtNonRef_ModPower_H_Initial = New System.Windows.Forms.TextBox()
        Me.txtNonRef_ModPower_H_Final = New System.Windows.Forms.TextBox()
        Me.checkRef_ModPower_V_Fit = New System.Windows.Forms.CheckBox()
        Me.txtRef_ModPower_V_Initial = New System.Windows.Forms.TextBox()
        Me.txtRef_ModPower_V_Final = New System.Windows.Forms.TextBox()
        Me.checkRef_ModPower_H_Fit = New System.Windows.Forms.CheckBox()
        Me.txtRef_ModPower_H_Initial = New System.Windows.Forms.TextBox()
        Me.txtRef_ModPower_H_Final = New System.Windows.Forms.TextBox()
        Me.checkRef_ModPower_Alpha_Fit = New System.Windows.Forms.CheckBox()
        Me.checkNonRef_ModPower_Alpha_Fit = New System.Windows.Forms.CheckBox()
        Me.txtRef_ModPower_Alpha_Initial = New System.Windows.Forms.TextBox()
        Me.txtNonRef_ModPower_Alpha_Initial = New System.Windows.Forms.TextBox()
        Me.txtRef_ModPower_Alpha_Final = New System.Windows.Forms.TextBox()
        Me.txtNonRef_ModPower_Alpha_Final = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblRef_ModPower = New System.Windows.Forms.Label()
        Me.lblNonRef_ModPower = New System.Windows.Forms.Label()
        Me.PictModPower = New System.Windows.Forms.PictureBox()
        Me.checkGraphKr = New System.Windows.Forms.CheckBox()
        Me.frameKrMaxRef = New System.Windows.Forms.GroupBox()
        Me._TextUpValue_0 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_0 = New System.Windows.Forms.TextBox()
        Me.txtRef_KrMax_Final = New System.Windows.Forms.TextBox()
        Me.txtRef_KrMax_Initial = New System.Windows.Forms.TextBox()
        Me.checkRef_KrMax_Fit = New System.Windows.Forms.CheckBox()
        Me.lblUpper = New System.Windows.Forms.Label()
        Me._lblLower1_0 = New System.Windows.Forms.Label()
        Me.lblKrMaxRef = New System.Windows.Forms.Label()
        Me.frameConstrains = New System.Windows.Forms.GroupBox()
        Me.cmdBounds_NonRef = New System.Windows.Forms.Button()
        Me.cmdBounds_Ref = New System.Windows.Forms.Button()
        Me.checkKrPositif = New System.Windows.Forms.CheckBox()
        Me.checkKrMonotonous = New System.Windows.Forms.CheckBox()
        Me.frameKrMaxNonRef = New System.Windows.Forms.GroupBox()
        Me._TextUpValue_1 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_1 = New System.Windows.Forms.TextBox()
        Me.txtNonRef_KrMax_Final = New System.Windows.Forms.TextBox()
        Me.txtNonRef_KrMax_Initial = New System.Windows.Forms.TextBox()
        Me.checkNonRef_KrMax_Fit = New System.Windows.Forms.CheckBox()
        Me.lblLower0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblKrMaxNonRef = New System.Windows.Forms.Label()
        Me.framePower = New System.Windows.Forms.GroupBox()
        Me._TextUpValue_3 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_3 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_2 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_2 = New System.Windows.Forms.TextBox()
        Me.txtNonRef_Power_Alpha_Final = New System.Windows.Forms.TextBox()
        Me.txtRef_Power_Alpha_Final = New System.Windows.Forms.TextBox()
        Me.txtNonRef_Power_Alpha_Initial = New System.Windows.Forms.TextBox()
        Me.txtRef_Power_Alpha_Initial = New System.Windows.Forms.TextBox()
        Me.checkNonRef_Power_Alpha_Fit = New System.Windows.Forms.CheckBox()
        Me.checkRef_Power_Alpha_Fit = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNonRef_Power = New System.Windows.Forms.Label()
        Me.lblRef_Power = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.frameLET.SuspendLayout()
        Me.frameModPower.SuspendLayout()
        CType(Me.PictModPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameKrMaxRef.SuspendLayout()
        Me.frameConstrains.SuspendLayout()
        Me.frameKrMaxNonRef.SuspendLayout()
        Me.framePower.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameLET
        '
        Me.frameLET.BackColor = System.Drawing.SystemColors.Control
        Me.frameLET.Controls.Add(Me.txtNonRef_LET_L_Final)
        Me.frameLET.Controls.Add(Me.txtRef_LET_L_Final)
        Me.frameLET.Controls.Add(Me.txtNonRef_LET_L_Initial)
        Me.frameLET.Controls.Add(Me.txtRef_LET_L_Initial)
        Me.frameLET.Controls.Add(Me.checkNonRef_LET_L_Fit)
        Me.frameLET.Controls.Add(Me.checkRef_LET_L_Fit)
        Me.frameLET.Controls.Add(Me.txtRef_LET_E_Final)
        Me.frameLET.Controls.Add(Me.txtRef_LET_E_Initial)
        Me.frameLET.Controls.Add(Me.checkRef_LET_E_Fit)
        Me.frameLET.Controls.Add(Me.txtRef_LET_T_Final)
        Me.frameLET.Controls.Add(Me.txtRef_LET_T_Initial)
        Me.frameLET.Controls.Add(Me.checkRef_LET_T_Fit)
        Me.frameLET.Controls.Add(Me.txtNonRef_LET_E_Final)
        Me.frameLET.Controls.Add(Me.txtNonRef_LET_E_Initial)
        Me.frameLET.Controls.Add(Me.checkNonRef_LET_E_Fit)
        Me.frameLET.Controls.Add(Me.txtNonRef_LET_T_Final)
        Me.frameLET.Controls.Add(Me.txtNonRef_LET_T_Initial)
        Me.frameLET.Controls.Add(Me.checkNonRef_LET_T_Fit)
        Me.frameLET.Controls.Add(Me._TextLowValue_10)
        Me.frameLET.Controls.Add(Me._TextUpValue_10)
        Me.frameLET.Controls.Add(Me._TextLowValue_11)
        Me.frameLET.Controls.Add(Me._TextUpValue_11)
        Me.frameLET.Controls.Add(Me._TextLowValue_12)
        Me.frameLET.Controls.Add(Me._TextUpValue_12)
        Me.frameLET.Controls.Add(Me._TextLowValue_13)
        Me.frameLET.Controls.Add(Me._TextUpValue_13)
        Me.frameLET.Controls.Add(Me._TextLowValue_14)
        Me.frameLET.Controls.Add(Me._TextUpValue_14)
        Me.frameLET.Controls.Add(Me._TextLowValue_15)
        Me.frameLET.Controls.Add(Me._TextUpValue_15)
        Me.frameLET.Controls.Add(Me.Label17)
        Me.frameLET.Controls.Add(Me.Label14)
        Me.frameLET.Controls.Add(Me.Label11)
        Me.frameLET.Controls.Add(Me.Label10)
        Me.frameLET.Controls.Add(Me.Label7)
        Me.frameLET.Controls.Add(Me.Label6)
        Me.frameLET.Controls.Add(Me.lblNonRef_LET)
        Me.frameLET.Controls.Add(Me.lblRef_LET)
        Me.frameLET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameLET.Location = New System.Drawing.Point(520, 344)
        Me.frameLET.Name = "frameLET"
        Me.frameLET.Padding = New System.Windows.Forms.Padding(0)
        Me.frameLET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameLET.Size = New System.Drawing.Size(285, 209)
        Me.frameLET.TabIndex = 63
        Me.frameLET.TabStop = False
        Me.frameLET.Text = "LET"
        '
        'txtNonRef_LET_L_Final
        '
        Me.txtNonRef_LET_L_Final.AcceptsReturn = True
        Me.txtNonRef_LET_L_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_LET_L_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_LET_L_Final.Enabled = False
        Me.txtNonRef_LET_L_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_LET_L_Final.Location = New System.Drawing.Point(120, 136)
        Me.txtNonRef_LET_L_Final.MaxLength = 0
        Me.txtNonRef_LET_L_Final.Name = "txtNonRef_LET_L_Final"
        Me.txtNonRef_LET_L_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_LET_L_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRef_LET_L_Final.TabIndex = 83
        Me.txtNonRef_LET_L_Final.TabStop = False
        '
        'txtRef_LET_L_Final
        '
        Me.txtRef_LET_L_Final.AcceptsReturn = True
        Me.txtRef_LET_L_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_LET_L_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_LET_L_Final.Enabled = False
        Me.txtRef_LET_L_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_LET_L_Final.Location = New System.Drawing.Point(120, 40)
        Me.txtRef_LET_L_Final.MaxLength = 0
        Me.txtRef_LET_L_Final.Name = "txtRef_LET_L_Final"
        Me.txtRef_LET_L_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_LET_L_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtRef_LET_L_Final.TabIndex = 67
        Me.txtRef_LET_L_Final.TabStop = False
        '
        'txtNonRef_LET_L_Initial
        '
        Me.txtNonRef_LET_L_Initial.AcceptsReturn = True
        Me.txtNonRef_LET_L_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_LET_L_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_LET_L_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_LET_L_Initial.Location = New System.Drawing.Point(64, 136)
        Me.txtNonRef_LET_L_Initial.MaxLength = 0
        Me.txtNonRef_LET_L_Initial.Name = "txtNonRef_LET_L_Initial"
        Me.txtNonRef_LET_L_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_LET_L_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtNonRef_LET_L_Initial.TabIndex = 82
        Me.txtNonRef_LET_L_Initial.Text = "1"
        '
        'txtRef_LET_L_Initial
        '
        Me.txtRef_LET_L_Initial.AcceptsReturn = True
        Me.txtRef_LET_L_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_LET_L_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_LET_L_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_LET_L_Initial.Location = New System.Drawing.Point(64, 40)
        Me.txtRef_LET_L_Initial.MaxLength = 0
        Me.txtRef_LET_L_Initial.Name = "txtRef_LET_L_Initial"
        Me.txtRef_LET_L_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_LET_L_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtRef_LET_L_Initial.TabIndex = 66
        Me.txtRef_LET_L_Initial.Text = "1"
        '
        'checkNonRef_LET_L_Fit
        '
        Me.checkNonRef_LET_L_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkNonRef_LET_L_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkNonRef_LET_L_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkNonRef_LET_L_Fit.Location = New System.Drawing.Point(8, 136)
        Me.checkNonRef_LET_L_Fit.Name = "checkNonRef_LET_L_Fit"
        Me.checkNonRef_LET_L_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkNonRef_LET_L_Fit.Size = New System.Drawing.Size(49, 17)
        Me.checkNonRef_LET_L_Fit.TabIndex = 81
        Me.checkNonRef_LET_L_Fit.Text = "L"
        Me.checkNonRef_LET_L_Fit.UseVisualStyleBackColor = False
        '
        'checkRef_LET_L_Fit
        '
        Me.checkRef_LET_L_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkRef_LET_L_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRef_LET_L_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRef_LET_L_Fit.Location = New System.Drawing.Point(8, 40)
        Me.checkRef_LET_L_Fit.Name = "checkRef_LET_L_Fit"
        Me.checkRef_LET_L_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRef_LET_L_Fit.Size = New System.Drawing.Size(57, 17)
        Me.checkRef_LET_L_Fit.TabIndex = 65
        Me.checkRef_LET_L_Fit.Text = "L"
        Me.checkRef_LET_L_Fit.UseVisualStyleBackColor = False
        '
        'txtRef_LET_E_Final
        '
        Me.txtRef_LET_E_Final.AcceptsReturn = True
        Me.txtRef_LET_E_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_LET_E_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_LET_E_Final.Enabled = False
        Me.txtRef_LET_E_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_LET_E_Final.Location = New System.Drawing.Point(120, 64)
        Me.txtRef_LET_E_Final.MaxLength = 0
        Me.txtRef_LET_E_Final.Name = "txtRef_LET_E_Final"
        Me.txtRef_LET_E_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_LET_E_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtRef_LET_E_Final.TabIndex = 72
        Me.txtRef_LET_E_Final.TabStop = False
        '
        'txtRef_LET_E_Initial
        '
        Me.txtRef_LET_E_Initial.AcceptsReturn = True
        Me.txtRef_LET_E_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_LET_E_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_LET_E_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_LET_E_Initial.Location = New System.Drawing.Point(64, 64)
        Me.txtRef_LET_E_Initial.MaxLength = 0
        Me.txtRef_LET_E_Initial.Name = "txtRef_LET_E_Initial"
        Me.txtRef_LET_E_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_LET_E_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtRef_LET_E_Initial.TabIndex = 71
        Me.txtRef_LET_E_Initial.Text = "1"
        '
        'checkRef_LET_E_Fit
        '
        Me.checkRef_LET_E_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkRef_LET_E_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRef_LET_E_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRef_LET_E_Fit.Location = New System.Drawing.Point(8, 64)
        Me.checkRef_LET_E_Fit.Name = "checkRef_LET_E_Fit"
        Me.checkRef_LET_E_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRef_LET_E_Fit.Size = New System.Drawing.Size(41, 17)
        Me.checkRef_LET_E_Fit.TabIndex = 70
        Me.checkRef_LET_E_Fit.Text = "E"
        Me.checkRef_LET_E_Fit.UseVisualStyleBackColor = False
        '
        'txtRef_LET_T_Final
        '
        Me.txtRef_LET_T_Final.AcceptsReturn = True
        Me.txtRef_LET_T_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_LET_T_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_LET_T_Final.Enabled = False
        Me.txtRef_LET_T_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_LET_T_Final.Location = New System.Drawing.Point(120, 88)
        Me.txtRef_LET_T_Final.MaxLength = 0
        Me.txtRef_LET_T_Final.Name = "txtRef_LET_T_Final"
        Me.txtRef_LET_T_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_LET_T_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtRef_LET_T_Final.TabIndex = 77
        Me.txtRef_LET_T_Final.TabStop = False
        '
        'txtRef_LET_T_Initial
        '
        Me.txtRef_LET_T_Initial.AcceptsReturn = True
        Me.txtRef_LET_T_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_LET_T_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_LET_T_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_LET_T_Initial.Location = New System.Drawing.Point(64, 88)
        Me.txtRef_LET_T_Initial.MaxLength = 0
        Me.txtRef_LET_T_Initial.Name = "txtRef_LET_T_Initial"
        Me.txtRef_LET_T_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_LET_T_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtRef_LET_T_Initial.TabIndex = 76
        Me.txtRef_LET_T_Initial.Text = "1"
        '
        'checkRef_LET_T_Fit
        '
        Me.checkRef_LET_T_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkRef_LET_T_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRef_LET_T_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRef_LET_T_Fit.Location = New System.Drawing.Point(8, 88)
        Me.checkRef_LET_T_Fit.Name = "checkRef_LET_T_Fit"
        Me.checkRef_LET_T_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRef_LET_T_Fit.Size = New System.Drawing.Size(33, 17)
        Me.checkRef_LET_T_Fit.TabIndex = 75
        Me.checkRef_LET_T_Fit.Text = "T"
        Me.checkRef_LET_T_Fit.UseVisualStyleBackColor = False
        '
        'txtNonRef_LET_E_Final
        '
        Me.txtNonRef_LET_E_Final.AcceptsReturn = True
        Me.txtNonRef_LET_E_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_LET_E_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_LET_E_Final.Enabled = False
        Me.txtNonRef_LET_E_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_LET_E_Final.Location = New System.Drawing.Point(120, 160)
        Me.txtNonRef_LET_E_Final.MaxLength = 0
        Me.txtNonRef_LET_E_Final.Name = "txtNonRef_LET_E_Final"
        Me.txtNonRef_LET_E_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_LET_E_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRef_LET_E_Final.TabIndex = 88
        Me.txtNonRef_LET_E_Final.TabStop = False
        '
        'txtNonRef_LET_E_Initial
        '
        Me.txtNonRef_LET_E_Initial.AcceptsReturn = True
        Me.txtNonRef_LET_E_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_LET_E_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_LET_E_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_LET_E_Initial.Location = New System.Drawing.Point(64, 160)
        Me.txtNonRef_LET_E_Initial.MaxLength = 0
        Me.txtNonRef_LET_E_Initial.Name = "txtNonRef_LET_E_Initial"
        Me.txtNonRef_LET_E_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_LET_E_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtNonRef_LET_E_Initial.TabIndex = 87
        Me.txtNonRef_LET_E_Initial.Text = "1"
        '
        'checkNonRef_LET_E_Fit
        '
        Me.checkNonRef_LET_E_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkNonRef_LET_E_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkNonRef_LET_E_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkNonRef_LET_E_Fit.Location = New System.Drawing.Point(8, 160)
        Me.checkNonRef_LET_E_Fit.Name = "checkNonRef_LET_E_Fit"
        Me.checkNonRef_LET_E_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkNonRef_LET_E_Fit.Size = New System.Drawing.Size(41, 17)
        Me.checkNonRef_LET_E_Fit.TabIndex = 86
        Me.checkNonRef_LET_E_Fit.Text = "E"
        Me.checkNonRef_LET_E_Fit.UseVisualStyleBackColor = False
        '
        'txtNonRef_LET_T_Final
        '
        Me.txtNonRef_LET_T_Final.AcceptsReturn = True
        Me.txtNonRef_LET_T_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_LET_T_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_LET_T_Final.Enabled = False
        Me.txtNonRef_LET_T_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_LET_T_Final.Location = New System.Drawing.Point(120, 184)
        Me.txtNonRef_LET_T_Final.MaxLength = 0
        Me.txtNonRef_LET_T_Final.Name = "txtNonRef_LET_T_Final"
        Me.txtNonRef_LET_T_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_LET_T_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRef_LET_T_Final.TabIndex = 93
        Me.txtNonRef_LET_T_Final.TabStop = False
        '
        'txtNonRef_LET_T_Initial
        '
        Me.txtNonRef_LET_T_Initial.AcceptsReturn = True
        Me.txtNonRef_LET_T_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_LET_T_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_LET_T_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_LET_T_Initial.Location = New System.Drawing.Point(64, 184)
        Me.txtNonRef_LET_T_Initial.MaxLength = 0
        Me.txtNonRef_LET_T_Initial.Name = "txtNonRef_LET_T_Initial"
        Me.txtNonRef_LET_T_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_LET_T_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtNonRef_LET_T_Initial.TabIndex = 92
        Me.txtNonRef_LET_T_Initial.Text = "1"
        '
        'checkNonRef_LET_T_Fit
        '
        Me.checkNonRef_LET_T_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkNonRef_LET_T_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkNonRef_LET_T_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkNonRef_LET_T_Fit.Location = New System.Drawing.Point(8, 184)
        Me.checkNonRef_LET_T_Fit.Name = "checkNonRef_LET_T_Fit"
        Me.checkNonRef_LET_T_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkNonRef_LET_T_Fit.Size = New System.Drawing.Size(41, 17)
        Me.checkNonRef_LET_T_Fit.TabIndex = 91
        Me.checkNonRef_LET_T_Fit.Text = "T"
        Me.checkNonRef_LET_T_Fit.UseVisualStyleBackColor = False
        '
        '_TextLowValue_10
        '
        Me._TextLowValue_10.AcceptsReturn = True
        Me._TextLowValue_10.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_10.Location = New System.Drawing.Point(188, 40)
        Me._TextLowValue_10.MaxLength = 0
        Me._TextLowValue_10.Name = "_TextLowValue_10"
        Me._TextLowValue_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_10.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_10.TabIndex = 68
        Me._TextLowValue_10.Text = "1"
        '
        '_TextUpValue_10
        '
        Me._TextUpValue_10.AcceptsReturn = True
        Me._TextUpValue_10.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_10.Location = New System.Drawing.Point(232, 40)
        Me._TextUpValue_10.MaxLength = 0
        Me._TextUpValue_10.Name = "_TextUpValue_10"
        Me._TextUpValue_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_10.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_10.TabIndex = 69
        '
        '_TextLowValue_11
        '
        Me._TextLowValue_11.AcceptsReturn = True
        Me._TextLowValue_11.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_11.Location = New System.Drawing.Point(188, 64)
        Me._TextLowValue_11.MaxLength = 0
        Me._TextLowValue_11.Name = "_TextLowValue_11"
        Me._TextLowValue_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_11.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_11.TabIndex = 73
        Me._TextLowValue_11.Text = "1"
        '
        '_TextUpValue_11
        '
        Me._TextUpValue_11.AcceptsReturn = True
        Me._TextUpValue_11.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_11.Location = New System.Drawing.Point(232, 64)
        Me._TextUpValue_11.MaxLength = 0
        Me._TextUpValue_11.Name = "_TextUpValue_11"
        Me._TextUpValue_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_11.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_11.TabIndex = 74
        '
        '_TextLowValue_12
        '
        Me._TextLowValue_12.AcceptsReturn = True
        Me._TextLowValue_12.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_12.Location = New System.Drawing.Point(188, 88)
        Me._TextLowValue_12.MaxLength = 0
        Me._TextLowValue_12.Name = "_TextLowValue_12"
        Me._TextLowValue_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_12.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_12.TabIndex = 78
        Me._TextLowValue_12.Text = "1"
        '
        '_TextUpValue_12
        '
        Me._TextUpValue_12.AcceptsReturn = True
        Me._TextUpValue_12.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_12.Location = New System.Drawing.Point(232, 88)
        Me._TextUpValue_12.MaxLength = 0
        Me._TextUpValue_12.Name = "_TextUpValue_12"
        Me._TextUpValue_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_12.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_12.TabIndex = 79
        '
        '_TextLowValue_13
        '
        Me._TextLowValue_13.AcceptsReturn = True
        Me._TextLowValue_13.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_13.Location = New System.Drawing.Point(188, 136)
        Me._TextLowValue_13.MaxLength = 0
        Me._TextLowValue_13.Name = "_TextLowValue_13"
        Me._TextLowValue_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_13.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_13.TabIndex = 84
        Me._TextLowValue_13.Text = "1"
        '
        '_TextUpValue_13
        '
        Me._TextUpValue_13.AcceptsReturn = True
        Me._TextUpValue_13.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_13.Location = New System.Drawing.Point(232, 136)
        Me._TextUpValue_13.MaxLength = 0
        Me._TextUpValue_13.Name = "_TextUpValue_13"
        Me._TextUpValue_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_13.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_13.TabIndex = 85
        '
        '_TextLowValue_14
        '
        Me._TextLowValue_14.AcceptsReturn = True
        Me._TextLowValue_14.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_14.Location = New System.Drawing.Point(188, 160)
        Me._TextLowValue_14.MaxLength = 0
        Me._TextLowValue_14.Name = "_TextLowValue_14"
        Me._TextLowValue_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_14.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_14.TabIndex = 89
        Me._TextLowValue_14.Text = "1"
        '
        '_TextUpValue_14
        '
        Me._TextUpValue_14.AcceptsReturn = True
        Me._TextUpValue_14.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_14.Location = New System.Drawing.Point(232, 160)
        Me._TextUpValue_14.MaxLength = 0
        Me._TextUpValue_14.Name = "_TextUpValue_14"
        Me._TextUpValue_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_14.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_14.TabIndex = 90
        '
        '_TextLowValue_15
        '
        Me._TextLowValue_15.AcceptsReturn = True
        Me._TextLowValue_15.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_15.Location = New System.Drawing.Point(188, 184)
        Me._TextLowValue_15.MaxLength = 0
        Me._TextLowValue_15.Name = "_TextLowValue_15"
        Me._TextLowValue_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_15.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_15.TabIndex = 94
        Me._TextLowValue_15.Text = "1"
        '
        '_TextUpValue_15
        '
        Me._TextUpValue_15.AcceptsReturn = True
        Me._TextUpValue_15.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_15.Location = New System.Drawing.Point(232, 184)
        Me._TextUpValue_15.MaxLength = 0
        Me._TextUpValue_15.Name = "_TextUpValue_15"
        Me._TextUpValue_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_15.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_15.TabIndex = 95
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(68, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(97, 17)
        Me.Label17.TabIndex = 121
        Me.Label17.Text = "initial           result"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(68, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(97, 17)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "initial           result"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(232, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 115
        Me.Label11.Text = "upper"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(184, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "lower"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(232, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 111
        Me.Label7.Text = "upper"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(184, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 110
        Me.Label6.Text = "lower"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNonRef_LET
        '
        Me.lblNonRef_LET.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRef_LET.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRef_LET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRef_LET.Location = New System.Drawing.Point(8, 120)
        Me.lblNonRef_LET.Name = "lblNonRef_LET"
        Me.lblNonRef_LET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRef_LET.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRef_LET.TabIndex = 80
        Me.lblNonRef_LET.Text = "nonref fluid"
        '
        'lblRef_LET
        '
        Me.lblRef_LET.BackColor = System.Drawing.Color.Transparent
        Me.lblRef_LET.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef_LET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef_LET.Location = New System.Drawing.Point(8, 24)
        Me.lblRef_LET.Name = "lblRef_LET"
        Me.lblRef_LET.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef_LET.Size = New System.Drawing.Size(81, 17)
        Me.lblRef_LET.TabIndex = 64
        Me.lblRef_LET.Text = "ref fluid"
        '
        'checkDisplayBounds
        '
        Me.checkDisplayBounds.BackColor = System.Drawing.SystemColors.Control
        Me.checkDisplayBounds.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDisplayBounds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDisplayBounds.Location = New System.Drawing.Point(56, 364)
        Me.checkDisplayBounds.Name = "checkDisplayBounds"
        Me.checkDisplayBounds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDisplayBounds.Size = New System.Drawing.Size(113, 17)
        Me.checkDisplayBounds.TabIndex = 97
        Me.checkDisplayBounds.Text = "display bounds"
        Me.checkDisplayBounds.UseVisualStyleBackColor = False
        '
        'frameModPower
        '
        Me.frameModPower.BackColor = System.Drawing.SystemColors.Control
        Me.frameModPower.Controls.Add(Me._TextUpValue_9)
        Me.frameModPower.Controls.Add(Me._TextLowValue_9)
        Me.frameModPower.Controls.Add(Me._TextUpValue_8)
        Me.frameModPower.Controls.Add(Me._TextLowValue_8)
        Me.frameModPower.Controls.Add(Me._TextUpValue_7)
        Me.frameModPower.Controls.Add(Me._TextLowValue_7)
        Me.frameModPower.Controls.Add(Me._TextUpValue_6)
        Me.frameModPower.Controls.Add(Me._TextLowValue_6)
        Me.frameModPower.Controls.Add(Me._TextUpValue_5)
        Me.frameModPower.Controls.Add(Me._TextLowValue_5)
        Me.frameModPower.Controls.Add(Me._TextUpValue_4)
        Me.frameModPower.Controls.Add(Me._TextLowValue_4)
        Me.frameModPower.Controls.Add(Me.checkNonRef_ModPower_V_Fit)
        Me.frameModPower.Controls.Add(Me.txtNonRef_ModPower_V_Initial)
        Me.frameModPower.Controls.Add(Me.txtNonRef_ModPower_V_Final)
        Me.frameModPower.Controls.Add(Me.checkNonRef_ModPower_H_Fit)
        Me.frameModPower.Controls.Add(Me.txtNonRef_ModPower_H_Initial)
        Me.frameModPower.Controls.Add(Me.txtNonRef_ModPower_H_Final)
        Me.frameModPower.Controls.Add(Me.checkRef_ModPower_V_Fit)
        Me.frameModPower.Controls.Add(Me.txtRef_ModPower_V_Initial)
        Me.frameModPower.Controls.Add(Me.txtRef_ModPower_V_Final)
        Me.frameModPower.Controls.Add(Me.checkRef_ModPower_H_Fit)
        Me.frameModPower.Controls.Add(Me.txtRef_ModPower_H_Initial)
        Me.frameModPower.Controls.Add(Me.txtRef_ModPower_H_Final)
        Me.frameModPower.Controls.Add(Me.checkRef_ModPower_Alpha_Fit)
        Me.frameModPower.Controls.Add(Me.checkNonRef_ModPower_Alpha_Fit)
        Me.frameModPower.Controls.Add(Me.txtRef_ModPower_Alpha_Initial)
        Me.frameModPower.Controls.Add(Me.txtNonRef_ModPower_Alpha_Initial)
        Me.frameModPower.Controls.Add(Me.txtRef_ModPower_Alpha_Final)
        Me.frameModPower.Controls.Add(Me.txtNonRef_ModPower_Alpha_Final)
        Me.frameModPower.Controls.Add(Me.Label16)
        Me.frameModPower.Controls.Add(Me.Label13)
        Me.frameModPower.Controls.Add(Me.Label9)
        Me.frameModPower.Controls.Add(Me.Label8)
        Me.frameModPower.Controls.Add(Me.Label5)
        Me.frameModPower.Controls.Add(Me.Label4)
        Me.frameModPower.Controls.Add(Me.lblRef_ModPower)
        Me.frameModPower.Controls.Add(Me.lblNonRef_ModPower)
        Me.frameModPower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameModPower.Location = New System.Drawing.Point(216, 280)
        Me.frameModPower.Name = "frameModPower"
        Me.frameModPower.Padding = New System.Windows.Forms.Padding(0)
        Me.frameModPower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameModPower.Size = New System.Drawing.Size(285, 209)
        Me.frameModPower.TabIndex = 30
        Me.frameModPower.TabStop = False
        Me.frameModPower.Text = "Modified Corey"
        '
        '_TextUpValue_9
        '
        Me._TextUpValue_9.AcceptsReturn = True
        Me._TextUpValue_9.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_9.Location = New System.Drawing.Point(232, 184)
        Me._TextUpValue_9.MaxLength = 0
        Me._TextUpValue_9.Name = "_TextUpValue_9"
        Me._TextUpValue_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_9.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_9.TabIndex = 62
        '
        '_TextLowValue_9
        '
        Me._TextLowValue_9.AcceptsReturn = True
        Me._TextLowValue_9.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_9.Location = New System.Drawing.Point(188, 184)
        Me._TextLowValue_9.MaxLength = 0
        Me._TextLowValue_9.Name = "_TextLowValue_9"
        Me._TextLowValue_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_9.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_9.TabIndex = 61
        Me._TextLowValue_9.Text = "1"
        '
        '_TextUpValue_8
        '
        Me._TextUpValue_8.AcceptsReturn = True
        Me._TextUpValue_8.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_8.Location = New System.Drawing.Point(232, 160)
        Me._TextUpValue_8.MaxLength = 0
        Me._TextUpValue_8.Name = "_TextUpValue_8"
        Me._TextUpValue_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_8.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_8.TabIndex = 57
        '
        '_TextLowValue_8
        '
        Me._TextLowValue_8.AcceptsReturn = True
        Me._TextLowValue_8.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_8.Location = New System.Drawing.Point(188, 160)
        Me._TextLowValue_8.MaxLength = 0
        Me._TextLowValue_8.Name = "_TextLowValue_8"
        Me._TextLowValue_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_8.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_8.TabIndex = 56
        Me._TextLowValue_8.Text = "1"
        '
        '_TextUpValue_7
        '
        Me._TextUpValue_7.AcceptsReturn = True
        Me._TextUpValue_7.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_7.Location = New System.Drawing.Point(232, 136)
        Me._TextUpValue_7.MaxLength = 0
        Me._TextUpValue_7.Name = "_TextUpValue_7"
        Me._TextUpValue_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_7.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_7.TabIndex = 52
        '
        '_TextLowValue_7
        '
        Me._TextLowValue_7.AcceptsReturn = True
        Me._TextLowValue_7.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_7.Location = New System.Drawing.Point(188, 136)
        Me._TextLowValue_7.MaxLength = 0
        Me._TextLowValue_7.Name = "_TextLowValue_7"
        Me._TextLowValue_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_7.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_7.TabIndex = 51
        Me._TextLowValue_7.Text = "1"
        '
        '_TextUpValue_6
        '
        Me._TextUpValue_6.AcceptsReturn = True
        Me._TextUpValue_6.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_6.Location = New System.Drawing.Point(232, 88)
        Me._TextUpValue_6.MaxLength = 0
        Me._TextUpValue_6.Name = "_TextUpValue_6"
        Me._TextUpValue_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_6.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_6.TabIndex = 46
        '
        '_TextLowValue_6
        '
        Me._TextLowValue_6.AcceptsReturn = True
        Me._TextLowValue_6.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_6.Location = New System.Drawing.Point(188, 88)
        Me._TextLowValue_6.MaxLength = 0
        Me._TextLowValue_6.Name = "_TextLowValue_6"
        Me._TextLowValue_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_6.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_6.TabIndex = 45
        Me._TextLowValue_6.Text = "1"
        '
        '_TextUpValue_5
        '
        Me._TextUpValue_5.AcceptsReturn = True
        Me._TextUpValue_5.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_5.Location = New System.Drawing.Point(232, 64)
        Me._TextUpValue_5.MaxLength = 0
        Me._TextUpValue_5.Name = "_TextUpValue_5"
        Me._TextUpValue_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_5.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_5.TabIndex = 41
        '
        '_TextLowValue_5
        '
        Me._TextLowValue_5.AcceptsReturn = True
        Me._TextLowValue_5.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_5.Location = New System.Drawing.Point(188, 64)
        Me._TextLowValue_5.MaxLength = 0
        Me._TextLowValue_5.Name = "_TextLowValue_5"
        Me._TextLowValue_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_5.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_5.TabIndex = 40
        Me._TextLowValue_5.Text = "1"
        '
        '_TextUpValue_4
        '
        Me._TextUpValue_4.AcceptsReturn = True
        Me._TextUpValue_4.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_4.Location = New System.Drawing.Point(232, 40)
        Me._TextUpValue_4.MaxLength = 0
        Me._TextUpValue_4.Name = "_TextUpValue_4"
        Me._TextUpValue_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_4.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_4.TabIndex = 36
        '
        '_TextLowValue_4
        '
        Me._TextLowValue_4.AcceptsReturn = True
        Me._TextLowValue_4.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_4.Location = New System.Drawing.Point(188, 40)
        Me._TextLowValue_4.MaxLength = 0
        Me._TextLowValue_4.Name = "_TextLowValue_4"
        Me._TextLowValue_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_4.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_4.TabIndex = 35
        Me._TextLowValue_4.Text = "1"
        '
        'checkNonRef_ModPower_V_Fit
        '
        Me.checkNonRef_ModPower_V_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkNonRef_ModPower_V_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkNonRef_ModPower_V_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkNonRef_ModPower_V_Fit.Location = New System.Drawing.Point(8, 184)
        Me.checkNonRef_ModPower_V_Fit.Name = "checkNonRef_ModPower_V_Fit"
        Me.checkNonRef_ModPower_V_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkNonRef_ModPower_V_Fit.Size = New System.Drawing.Size(41, 17)
        Me.checkNonRef_ModPower_V_Fit.TabIndex = 58
        Me.checkNonRef_ModPower_V_Fit.Text = "V"
        Me.checkNonRef_ModPower_V_Fit.UseVisualStyleBackColor = False
        '
        'txtNonRef_ModPower_V_Initial
        '
        Me.txtNonRef_ModPower_V_Initial.AcceptsReturn = True
        Me.txtNonRef_ModPower_V_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_ModPower_V_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_ModPower_V_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_ModPower_V_Initial.Location = New System.Drawing.Point(64, 184)
        Me.txtNonRef_ModPower_V_Initial.MaxLength = 0
        Me.txtNonRef_ModPower_V_Initial.Name = "txtNonRef_ModPower_V_Initial"
        Me.txtNonRef_ModPower_V_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_ModPower_V_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtNonRef_ModPower_V_Initial.TabIndex = 59
        Me.txtNonRef_ModPower_V_Initial.Text = "1"
        '
        'txtNonRef_ModPower_V_Final
        '
        Me.txtNonRef_ModPower_V_Final.AcceptsReturn = True
        Me.txtNonRef_ModPower_V_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_ModPower_V_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_ModPower_V_Final.Enabled = False
        Me.txtNonRef_ModPower_V_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_ModPower_V_Final.Location = New System.Drawing.Point(120, 184)
        Me.txtNonRef_ModPower_V_Final.MaxLength = 0
        Me.txtNonRef_ModPower_V_Final.Name = "txtNonRef_ModPower_V_Final"
        Me.txtNonRef_ModPower_V_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_ModPower_V_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRef_ModPower_V_Final.TabIndex = 60
        Me.txtNonRef_ModPower_V_Final.TabStop = False
        '
        'checkNonRef_ModPower_H_Fit
        '
        Me.checkNonRef_ModPower_H_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkNonRef_ModPower_H_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkNonRef_ModPower_H_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkNonRef_ModPower_H_Fit.Location = New System.Drawing.Point(8, 160)
        Me.checkNonRef_ModPower_H_Fit.Name = "checkNonRef_ModPower_H_Fit"
        Me.checkNonRef_ModPower_H_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkNonRef_ModPower_H_Fit.Size = New System.Drawing.Size(41, 17)
        Me.checkNonRef_ModPower_H_Fit.TabIndex = 53
        Me.checkNonRef_ModPower_H_Fit.Text = "H"
        Me.checkNonRef_ModPower_H_Fit.UseVisualStyleBackColor = False
        '
        'txtNonRef_ModPower_H_Initial
        '
        Me.txtNonRef_ModPower_H_Initial.AcceptsReturn = True
        Me.txtNonRef_ModPower_H_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_ModPower_H_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_ModPower_H_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_ModPower_H_Initial.Location = New System.Drawing.Point(64, 160)
        Me.txtNonRef_ModPower_H_Initial.MaxLength = 0
        Me.txtNonRef_ModPower_H_Initial.Name = "txtNonRef_ModPower_H_Initial"
        Me.txtNonRef_ModPower_H_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_ModPower_H_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtNonRef_ModPower_H_Initial.TabIndex = 54
        Me.txtNonRef_ModPower_H_Initial.Text = "1"
        '
        'txtNonRef_ModPower_H_Final
        '
        Me.txtNonRef_ModPower_H_Final.AcceptsReturn = True
        Me.txtNonRef_ModPower_H_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_ModPower_H_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_ModPower_H_Final.Enabled = False
        Me.txtNonRef_ModPower_H_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_ModPower_H_Final.Location = New System.Drawing.Point(120, 160)
        Me.txtNonRef_ModPower_H_Final.MaxLength = 0
        Me.txtNonRef_ModPower_H_Final.Name = "txtNonRef_ModPower_H_Final"
        Me.txtNonRef_ModPower_H_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_ModPower_H_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRef_ModPower_H_Final.TabIndex = 55
        Me.txtNonRef_ModPower_H_Final.TabStop = False
        '
        'checkRef_ModPower_V_Fit
        '
        Me.checkRef_ModPower_V_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkRef_ModPower_V_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRef_ModPower_V_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRef_ModPower_V_Fit.Location = New System.Drawing.Point(8, 88)
        Me.checkRef_ModPower_V_Fit.Name = "checkRef_ModPower_V_Fit"
        Me.checkRef_ModPower_V_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRef_ModPower_V_Fit.Size = New System.Drawing.Size(33, 17)
        Me.checkRef_ModPower_V_Fit.TabIndex = 42
        Me.checkRef_ModPower_V_Fit.Text = "V"
        Me.checkRef_ModPower_V_Fit.UseVisualStyleBackColor = False
        '
        'txtRef_ModPower_V_Initial
        '
        Me.txtRef_ModPower_V_Initial.AcceptsReturn = True
        Me.txtRef_ModPower_V_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_ModPower_V_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_ModPower_V_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_ModPower_V_Initial.Location = New System.Drawing.Point(64, 88)
        Me.txtRef_ModPower_V_Initial.MaxLength = 0
        Me.txtRef_ModPower_V_Initial.Name = "txtRef_ModPower_V_Initial"
        Me.txtRef_ModPower_V_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_ModPower_V_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtRef_ModPower_V_Initial.TabIndex = 43
        Me.txtRef_ModPower_V_Initial.Text = "1"
        '
        'txtRef_ModPower_V_Final
        '
        Me.txtRef_ModPower_V_Final.AcceptsReturn = True
        Me.txtRef_ModPower_V_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_ModPower_V_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_ModPower_V_Final.Enabled = False
        Me.txtRef_ModPower_V_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_ModPower_V_Final.Location = New System.Drawing.Point(120, 88)
        Me.txtRef_ModPower_V_Final.MaxLength = 0
        Me.txtRef_ModPower_V_Final.Name = "txtRef_ModPower_V_Final"
        Me.txtRef_ModPower_V_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_ModPower_V_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtRef_ModPower_V_Final.TabIndex = 44
        Me.txtRef_ModPower_V_Final.TabStop = False
        '
        'checkRef_ModPower_H_Fit
        '
        Me.checkRef_ModPower_H_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkRef_ModPower_H_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRef_ModPower_H_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRef_ModPower_H_Fit.Location = New System.Drawing.Point(8, 64)
        Me.checkRef_ModPower_H_Fit.Name = "checkRef_ModPower_H_Fit"
        Me.checkRef_ModPower_H_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRef_ModPower_H_Fit.Size = New System.Drawing.Size(41, 17)
        Me.checkRef_ModPower_H_Fit.TabIndex = 37
        Me.checkRef_ModPower_H_Fit.Text = "H"
        Me.checkRef_ModPower_H_Fit.UseVisualStyleBackColor = False
        '
        'txtRef_ModPower_H_Initial
        '
        Me.txtRef_ModPower_H_Initial.AcceptsReturn = True
        Me.txtRef_ModPower_H_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_ModPower_H_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_ModPower_H_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_ModPower_H_Initial.Location = New System.Drawing.Point(64, 64)
        Me.txtRef_ModPower_H_Initial.MaxLength = 0
        Me.txtRef_ModPower_H_Initial.Name = "txtRef_ModPower_H_Initial"
        Me.txtRef_ModPower_H_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_ModPower_H_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtRef_ModPower_H_Initial.TabIndex = 38
        Me.txtRef_ModPower_H_Initial.Text = "1"
        '
        'txtRef_ModPower_H_Final
        '
        Me.txtRef_ModPower_H_Final.AcceptsReturn = True
        Me.txtRef_ModPower_H_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_ModPower_H_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_ModPower_H_Final.Enabled = False
        Me.txtRef_ModPower_H_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_ModPower_H_Final.Location = New System.Drawing.Point(120, 64)
        Me.txtRef_ModPower_H_Final.MaxLength = 0
        Me.txtRef_ModPower_H_Final.Name = "txtRef_ModPower_H_Final"
        Me.txtRef_ModPower_H_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_ModPower_H_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtRef_ModPower_H_Final.TabIndex = 39
        Me.txtRef_ModPower_H_Final.TabStop = False
        '
        'checkRef_ModPower_Alpha_Fit
        '
        Me.checkRef_ModPower_Alpha_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkRef_ModPower_Alpha_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRef_ModPower_Alpha_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRef_ModPower_Alpha_Fit.Location = New System.Drawing.Point(8, 40)
        Me.checkRef_ModPower_Alpha_Fit.Name = "checkRef_ModPower_Alpha_Fit"
        Me.checkRef_ModPower_Alpha_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRef_ModPower_Alpha_Fit.Size = New System.Drawing.Size(52, 17)
        Me.checkRef_ModPower_Alpha_Fit.TabIndex = 32
        Me.checkRef_ModPower_Alpha_Fit.Text = "alpha"
        Me.checkRef_ModPower_Alpha_Fit.UseVisualStyleBackColor = False
        '
        'checkNonRef_ModPower_Alpha_Fit
        '
        Me.checkNonRef_ModPower_Alpha_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkNonRef_ModPower_Alpha_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkNonRef_ModPower_Alpha_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkNonRef_ModPower_Alpha_Fit.Location = New System.Drawing.Point(8, 136)
        Me.checkNonRef_ModPower_Alpha_Fit.Name = "checkNonRef_ModPower_Alpha_Fit"
        Me.checkNonRef_ModPower_Alpha_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkNonRef_ModPower_Alpha_Fit.Size = New System.Drawing.Size(54, 18)
        Me.checkNonRef_ModPower_Alpha_Fit.TabIndex = 48
        Me.checkNonRef_ModPower_Alpha_Fit.Text = "alpha"
        Me.checkNonRef_ModPower_Alpha_Fit.UseVisualStyleBackColor = False
        '
        'txtRef_ModPower_Alpha_Initial
        '
        Me.txtRef_ModPower_Alpha_Initial.AcceptsReturn = True
        Me.txtRef_ModPower_Alpha_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_ModPower_Alpha_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_ModPower_Alpha_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_ModPower_Alpha_Initial.Location = New System.Drawing.Point(64, 40)
        Me.txtRef_ModPower_Alpha_Initial.MaxLength = 0
        Me.txtRef_ModPower_Alpha_Initial.Name = "txtRef_ModPower_Alpha_Initial"
        Me.txtRef_ModPower_Alpha_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_ModPower_Alpha_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtRef_ModPower_Alpha_Initial.TabIndex = 33
        Me.txtRef_ModPower_Alpha_Initial.Text = "1"
        '
        'txtNonRef_ModPower_Alpha_Initial
        '
        Me.txtNonRef_ModPower_Alpha_Initial.AcceptsReturn = True
        Me.txtNonRef_ModPower_Alpha_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_ModPower_Alpha_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_ModPower_Alpha_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_ModPower_Alpha_Initial.Location = New System.Drawing.Point(64, 136)
        Me.txtNonRef_ModPower_Alpha_Initial.MaxLength = 0
        Me.txtNonRef_ModPower_Alpha_Initial.Name = "txtNonRef_ModPower_Alpha_Initial"
        Me.txtNonRef_ModPower_Alpha_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_ModPower_Alpha_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtNonRef_ModPower_Alpha_Initial.TabIndex = 49
        Me.txtNonRef_ModPower_Alpha_Initial.Text = "1"
        '
        'txtRef_ModPower_Alpha_Final
        '
        Me.txtRef_ModPower_Alpha_Final.AcceptsReturn = True
        Me.txtRef_ModPower_Alpha_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_ModPower_Alpha_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_ModPower_Alpha_Final.Enabled = False
        Me.txtRef_ModPower_Alpha_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_ModPower_Alpha_Final.Location = New System.Drawing.Point(120, 40)
        Me.txtRef_ModPower_Alpha_Final.MaxLength = 0
        Me.txtRef_ModPower_Alpha_Final.Name = "txtRef_ModPower_Alpha_Final"
        Me.txtRef_ModPower_Alpha_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_ModPower_Alpha_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtRef_ModPower_Alpha_Final.TabIndex = 34
        Me.txtRef_ModPower_Alpha_Final.TabStop = False
        '
        'txtNonRef_ModPower_Alpha_Final
        '
        Me.txtNonRef_ModPower_Alpha_Final.AcceptsReturn = True
        Me.txtNonRef_ModPower_Alpha_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_ModPower_Alpha_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_ModPower_Alpha_Final.Enabled = False
        Me.txtNonRef_ModPower_Alpha_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_ModPower_Alpha_Final.Location = New System.Drawing.Point(120, 136)
        Me.txtNonRef_ModPower_Alpha_Final.MaxLength = 0
        Me.txtNonRef_ModPower_Alpha_Final.Name = "txtNonRef_ModPower_Alpha_Final"
        Me.txtNonRef_ModPower_Alpha_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_ModPower_Alpha_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRef_ModPower_Alpha_Final.TabIndex = 50
        Me.txtNonRef_ModPower_Alpha_Final.TabStop = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(68, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(109, 13)
        Me.Label16.TabIndex = 120
        Me.Label16.Text = "initial           result"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(68, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(97, 17)
        Me.Label13.TabIndex = 117
        Me.Label13.Text = "initial           result"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(232, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(46, 17)
        Me.Label9.TabIndex = 113
        Me.Label9.Text = "upper"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(184, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 112
        Me.Label8.Text = "lower"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(232, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 109
        Me.Label5.Text = "upper"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(184, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 108
        Me.Label4.Text = "lower"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRef_ModPower
        '
        Me.lblRef_ModPower.BackColor = System.Drawing.Color.Transparent
        Me.lblRef_ModPower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef_ModPower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef_ModPower.Location = New System.Drawing.Point(8, 24)
        Me.lblRef_ModPower.Name = "lblRef_ModPower"
        Me.lblRef_ModPower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef_ModPower.Size = New System.Drawing.Size(81, 17)
        Me.lblRef_ModPower.TabIndex = 31
        Me.lblRef_ModPower.Text = "ref fluid"
        '
        'lblNonRef_ModPower
        '
        Me.lblNonRef_ModPower.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRef_ModPower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRef_ModPower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRef_ModPower.Location = New System.Drawing.Point(8, 120)
        Me.lblNonRef_ModPower.Name = "lblNonRef_ModPower"
        Me.lblNonRef_ModPower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRef_ModPower.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRef_ModPower.TabIndex = 47
        Me.lblNonRef_ModPower.Text = "nonref fluid"
        '
        'PictModPower
        '
        Me.PictModPower.BackColor = System.Drawing.SystemColors.Control
        Me.PictModPower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictModPower.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictModPower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictModPower.Image = CType(resources.GetObject("PictModPower.Image"), System.Drawing.Image)
        Me.PictModPower.Location = New System.Drawing.Point(16, 400)
        Me.PictModPower.Name = "PictModPower"
        Me.PictModPower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictModPower.Size = New System.Drawing.Size(169, 185)
        Me.PictModPower.TabIndex = 96
        Me.PictModPower.TabStop = False
        '
        'checkGraphKr
        '
        Me.checkGraphKr.BackColor = System.Drawing.SystemColors.Control
        Me.checkGraphKr.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkGraphKr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkGraphKr.Location = New System.Drawing.Point(56, 380)
        Me.checkGraphKr.Name = "checkGraphKr"
        Me.checkGraphKr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkGraphKr.Size = New System.Drawing.Size(89, 17)
        Me.checkGraphKr.TabIndex = 98
        Me.checkGraphKr.Text = "show graph"
        Me.checkGraphKr.UseVisualStyleBackColor = False
        '
        'frameKrMaxRef
        '
        Me.frameKrMaxRef.BackColor = System.Drawing.SystemColors.Control
        Me.frameKrMaxRef.Controls.Add(Me._TextUpValue_0)
        Me.frameKrMaxRef.Controls.Add(Me._TextLowValue_0)
        Me.frameKrMaxRef.Controls.Add(Me.txtRef_KrMax_Final)
        Me.frameKrMaxRef.Controls.Add(Me.txtRef_KrMax_Initial)
        Me.frameKrMaxRef.Controls.Add(Me.checkRef_KrMax_Fit)
        Me.frameKrMaxRef.Controls.Add(Me.lblUpper)
        Me.frameKrMaxRef.Controls.Add(Me._lblLower1_0)
        Me.frameKrMaxRef.Controls.Add(Me.lblKrMaxRef)
        Me.frameKrMaxRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameKrMaxRef.Location = New System.Drawing.Point(8, 8)
        Me.frameKrMaxRef.Name = "frameKrMaxRef"
        Me.frameKrMaxRef.Padding = New System.Windows.Forms.Padding(0)
        Me.frameKrMaxRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameKrMaxRef.Size = New System.Drawing.Size(285, 65)
        Me.frameKrMaxRef.TabIndex = 0
        Me.frameKrMaxRef.TabStop = False
        Me.frameKrMaxRef.Text = "Kr Max Ref Fluid"
        '
        '_TextUpValue_0
        '
        Me._TextUpValue_0.AcceptsReturn = True
        Me._TextUpValue_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_0.Location = New System.Drawing.Point(232, 32)
        Me._TextUpValue_0.MaxLength = 0
        Me._TextUpValue_0.Name = "_TextUpValue_0"
        Me._TextUpValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_0.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_0.TabIndex = 8
        '
        '_TextLowValue_0
        '
        Me._TextLowValue_0.AcceptsReturn = True
        Me._TextLowValue_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_0.Location = New System.Drawing.Point(188, 32)
        Me._TextLowValue_0.MaxLength = 0
        Me._TextLowValue_0.Name = "_TextLowValue_0"
        Me._TextLowValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_0.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_0.TabIndex = 7
        Me._TextLowValue_0.Text = "0.00e+0"
        '
        'txtRef_KrMax_Final
        '
        Me.txtRef_KrMax_Final.AcceptsReturn = True
        Me.txtRef_KrMax_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_KrMax_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_KrMax_Final.Enabled = False
        Me.txtRef_KrMax_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_KrMax_Final.Location = New System.Drawing.Point(120, 32)
        Me.txtRef_KrMax_Final.MaxLength = 0
        Me.txtRef_KrMax_Final.Name = "txtRef_KrMax_Final"
        Me.txtRef_KrMax_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_KrMax_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtRef_KrMax_Final.TabIndex = 6
        Me.txtRef_KrMax_Final.TabStop = False
        '
        'txtRef_KrMax_Initial
        '
        Me.txtRef_KrMax_Initial.AcceptsReturn = True
        Me.txtRef_KrMax_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_KrMax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_KrMax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_KrMax_Initial.Location = New System.Drawing.Point(64, 32)
        Me.txtRef_KrMax_Initial.MaxLength = 0
        Me.txtRef_KrMax_Initial.Name = "txtRef_KrMax_Initial"
        Me.txtRef_KrMax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_KrMax_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtRef_KrMax_Initial.TabIndex = 5
        Me.txtRef_KrMax_Initial.Text = "1"
        '
        'checkRef_KrMax_Fit
        '
        Me.checkRef_KrMax_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkRef_KrMax_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRef_KrMax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRef_KrMax_Fit.Location = New System.Drawing.Point(8, 32)
        Me.checkRef_KrMax_Fit.Name = "checkRef_KrMax_Fit"
        Me.checkRef_KrMax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRef_KrMax_Fit.Size = New System.Drawing.Size(50, 20)
        Me.checkRef_KrMax_Fit.TabIndex = 4
        Me.checkRef_KrMax_Fit.Text = "   "
        Me.checkRef_KrMax_Fit.UseVisualStyleBackColor = False
        '
        'lblUpper
        '
        Me.lblUpper.BackColor = System.Drawing.Color.Transparent
        Me.lblUpper.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUpper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUpper.Location = New System.Drawing.Point(232, 16)
        Me.lblUpper.Name = "lblUpper"
        Me.lblUpper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpper.Size = New System.Drawing.Size(41, 17)
        Me.lblUpper.TabIndex = 3
        Me.lblUpper.Text = "upper"
        Me.lblUpper.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblLower1_0
        '
        Me._lblLower1_0.BackColor = System.Drawing.Color.Transparent
        Me._lblLower1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLower1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLower1_0.Location = New System.Drawing.Point(184, 16)
        Me._lblLower1_0.Name = "_lblLower1_0"
        Me._lblLower1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLower1_0.Size = New System.Drawing.Size(33, 13)
        Me._lblLower1_0.TabIndex = 2
        Me._lblLower1_0.Text = "lower"
        Me._lblLower1_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblKrMaxRef
        '
        Me.lblKrMaxRef.BackColor = System.Drawing.Color.Transparent
        Me.lblKrMaxRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKrMaxRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKrMaxRef.Location = New System.Drawing.Point(8, 16)
        Me.lblKrMaxRef.Name = "lblKrMaxRef"
        Me.lblKrMaxRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKrMaxRef.Size = New System.Drawing.Size(161, 17)
        Me.lblKrMaxRef.TabIndex = 1
        Me.lblKrMaxRef.Text = "fit                 initial           result"
        '
        'frameConstrains
        '
        Me.frameConstrains.BackColor = System.Drawing.SystemColors.Control
        Me.frameConstrains.Controls.Add(Me.cmdBounds_NonRef)
        Me.frameConstrains.Controls.Add(Me.cmdBounds_Ref)
        Me.frameConstrains.Controls.Add(Me.checkKrPositif)
        Me.frameConstrains.Controls.Add(Me.checkKrMonotonous)
        Me.frameConstrains.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameConstrains.Location = New System.Drawing.Point(196, 508)
        Me.frameConstrains.Name = "frameConstrains"
        Me.frameConstrains.Padding = New System.Windows.Forms.Padding(0)
        Me.frameConstrains.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameConstrains.Size = New System.Drawing.Size(185, 77)
        Me.frameConstrains.TabIndex = 99
        Me.frameConstrains.TabStop = False
        Me.frameConstrains.Visible = False
        '
        'cmdBounds_NonRef
        '
        Me.cmdBounds_NonRef.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBounds_NonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBounds_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBounds_NonRef.Location = New System.Drawing.Point(88, 48)
        Me.cmdBounds_NonRef.Name = "cmdBounds_NonRef"
        Me.cmdBounds_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBounds_NonRef.Size = New System.Drawing.Size(89, 25)
        Me.cmdBounds_NonRef.TabIndex = 103
        Me.cmdBounds_NonRef.TabStop = False
        Me.cmdBounds_NonRef.Text = "bounds_nonref"
        Me.cmdBounds_NonRef.UseVisualStyleBackColor = False
        '
        'cmdBounds_Ref
        '
        Me.cmdBounds_Ref.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBounds_Ref.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBounds_Ref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBounds_Ref.Location = New System.Drawing.Point(88, 16)
        Me.cmdBounds_Ref.Name = "cmdBounds_Ref"
        Me.cmdBounds_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBounds_Ref.Size = New System.Drawing.Size(89, 25)
        Me.cmdBounds_Ref.TabIndex = 101
        Me.cmdBounds_Ref.TabStop = False
        Me.cmdBounds_Ref.Text = "bounds_ref"
        Me.cmdBounds_Ref.UseVisualStyleBackColor = False
        '
        'checkKrPositif
        '
        Me.checkKrPositif.BackColor = System.Drawing.SystemColors.Control
        Me.checkKrPositif.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkKrPositif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkKrPositif.Location = New System.Drawing.Point(8, 16)
        Me.checkKrPositif.Name = "checkKrPositif"
        Me.checkKrPositif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkKrPositif.Size = New System.Drawing.Size(57, 17)
        Me.checkKrPositif.TabIndex = 100
        Me.checkKrPositif.TabStop = False
        Me.checkKrPositif.Text = "Kr > 0"
        Me.checkKrPositif.UseVisualStyleBackColor = False
        '
        'checkKrMonotonous
        '
        Me.checkKrMonotonous.BackColor = System.Drawing.SystemColors.Control
        Me.checkKrMonotonous.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkKrMonotonous.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkKrMonotonous.Location = New System.Drawing.Point(8, 40)
        Me.checkKrMonotonous.Name = "checkKrMonotonous"
        Me.checkKrMonotonous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkKrMonotonous.Size = New System.Drawing.Size(97, 17)
        Me.checkKrMonotonous.TabIndex = 102
        Me.checkKrMonotonous.TabStop = False
        Me.checkKrMonotonous.Text = "monotonic"
        Me.checkKrMonotonous.UseVisualStyleBackColor = False
        '
        'frameKrMaxNonRef
        '
        Me.frameKrMaxNonRef.BackColor = System.Drawing.SystemColors.Control
        Me.frameKrMaxNonRef.Controls.Add(Me._TextUpValue_1)
        Me.frameKrMaxNonRef.Controls.Add(Me._TextLowValue_1)
        Me.frameKrMaxNonRef.Controls.Add(Me.txtNonRef_KrMax_Final)
        Me.frameKrMaxNonRef.Controls.Add(Me.txtNonRef_KrMax_Initial)
        Me.frameKrMaxNonRef.Controls.Add(Me.checkNonRef_KrMax_Fit)
        Me.frameKrMaxNonRef.Controls.Add(Me.lblLower0)
        Me.frameKrMaxNonRef.Controls.Add(Me.Label1)
        Me.frameKrMaxNonRef.Controls.Add(Me.lblKrMaxNonRef)
        Me.frameKrMaxNonRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameKrMaxNonRef.Location = New System.Drawing.Point(8, 80)
        Me.frameKrMaxNonRef.Name = "frameKrMaxNonRef"
        Me.frameKrMaxNonRef.Padding = New System.Windows.Forms.Padding(0)
        Me.frameKrMaxNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameKrMaxNonRef.Size = New System.Drawing.Size(285, 65)
        Me.frameKrMaxNonRef.TabIndex = 10
        Me.frameKrMaxNonRef.TabStop = False
        Me.frameKrMaxNonRef.Text = "Kr Max NonRef Fluid"
        '
        '_TextUpValue_1
        '
        Me._TextUpValue_1.AcceptsReturn = True
        Me._TextUpValue_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_1.Location = New System.Drawing.Point(232, 32)
        Me._TextUpValue_1.MaxLength = 0
        Me._TextUpValue_1.Name = "_TextUpValue_1"
        Me._TextUpValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_1.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_1.TabIndex = 16
        '
        '_TextLowValue_1
        '
        Me._TextLowValue_1.AcceptsReturn = True
        Me._TextLowValue_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_1.Location = New System.Drawing.Point(188, 32)
        Me._TextLowValue_1.MaxLength = 0
        Me._TextLowValue_1.Name = "_TextLowValue_1"
        Me._TextLowValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_1.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_1.TabIndex = 15
        Me._TextLowValue_1.Text = "1"
        '
        'txtNonRef_KrMax_Final
        '
        Me.txtNonRef_KrMax_Final.AcceptsReturn = True
        Me.txtNonRef_KrMax_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_KrMax_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_KrMax_Final.Enabled = False
        Me.txtNonRef_KrMax_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_KrMax_Final.Location = New System.Drawing.Point(120, 32)
        Me.txtNonRef_KrMax_Final.MaxLength = 0
        Me.txtNonRef_KrMax_Final.Name = "txtNonRef_KrMax_Final"
        Me.txtNonRef_KrMax_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_KrMax_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRef_KrMax_Final.TabIndex = 14
        Me.txtNonRef_KrMax_Final.TabStop = False
        '
        'txtNonRef_KrMax_Initial
        '
        Me.txtNonRef_KrMax_Initial.AcceptsReturn = True
        Me.txtNonRef_KrMax_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_KrMax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_KrMax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_KrMax_Initial.Location = New System.Drawing.Point(64, 32)
        Me.txtNonRef_KrMax_Initial.MaxLength = 0
        Me.txtNonRef_KrMax_Initial.Name = "txtNonRef_KrMax_Initial"
        Me.txtNonRef_KrMax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_KrMax_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtNonRef_KrMax_Initial.TabIndex = 13
        Me.txtNonRef_KrMax_Initial.Text = "1"
        '
        'checkNonRef_KrMax_Fit
        '
        Me.checkNonRef_KrMax_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkNonRef_KrMax_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkNonRef_KrMax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkNonRef_KrMax_Fit.Location = New System.Drawing.Point(8, 32)
        Me.checkNonRef_KrMax_Fit.Name = "checkNonRef_KrMax_Fit"
        Me.checkNonRef_KrMax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkNonRef_KrMax_Fit.Size = New System.Drawing.Size(50, 20)
        Me.checkNonRef_KrMax_Fit.TabIndex = 12
        Me.checkNonRef_KrMax_Fit.Text = "   "
        Me.checkNonRef_KrMax_Fit.UseVisualStyleBackColor = False
        '
        'lblLower0
        '
        Me.lblLower0.BackColor = System.Drawing.Color.Transparent
        Me.lblLower0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLower0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLower0.Location = New System.Drawing.Point(184, 16)
        Me.lblLower0.Name = "lblLower0"
        Me.lblLower0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLower0.Size = New System.Drawing.Size(33, 13)
        Me.lblLower0.TabIndex = 105
        Me.lblLower0.Text = "lower"
        Me.lblLower0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(232, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "upper"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblKrMaxNonRef
        '
        Me.lblKrMaxNonRef.BackColor = System.Drawing.Color.Transparent
        Me.lblKrMaxNonRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKrMaxNonRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKrMaxNonRef.Location = New System.Drawing.Point(8, 16)
        Me.lblKrMaxNonRef.Name = "lblKrMaxNonRef"
        Me.lblKrMaxNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKrMaxNonRef.Size = New System.Drawing.Size(153, 17)
        Me.lblKrMaxNonRef.TabIndex = 11
        Me.lblKrMaxNonRef.Text = "fit                 initial           result"
        '
        'framePower
        '
        Me.framePower.BackColor = System.Drawing.SystemColors.Control
        Me.framePower.Controls.Add(Me._TextUpValue_3)
        Me.framePower.Controls.Add(Me._TextLowValue_3)
        Me.framePower.Controls.Add(Me._TextUpValue_2)
        Me.framePower.Controls.Add(Me._TextLowValue_2)
        Me.framePower.Controls.Add(Me.txtNonRef_Power_Alpha_Final)
        Me.framePower.Controls.Add(Me.txtRef_Power_Alpha_Final)
        Me.framePower.Controls.Add(Me.txtNonRef_Power_Alpha_Initial)
        Me.framePower.Controls.Add(Me.txtRef_Power_Alpha_Initial)
        Me.framePower.Controls.Add(Me.checkNonRef_Power_Alpha_Fit)
        Me.framePower.Controls.Add(Me.checkRef_Power_Alpha_Fit)
        Me.framePower.Controls.Add(Me.Label15)
        Me.framePower.Controls.Add(Me.Label12)
        Me.framePower.Controls.Add(Me.Label3)
        Me.framePower.Controls.Add(Me.Label2)
        Me.framePower.Controls.Add(Me.lblNonRef_Power)
        Me.framePower.Controls.Add(Me.lblRef_Power)
        Me.framePower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePower.Location = New System.Drawing.Point(8, 152)
        Me.framePower.Name = "framePower"
        Me.framePower.Padding = New System.Windows.Forms.Padding(0)
        Me.framePower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePower.Size = New System.Drawing.Size(285, 113)
        Me.framePower.TabIndex = 17
        Me.framePower.TabStop = False
        Me.framePower.Text = "Corey (power law)"
        '
        '_TextUpValue_3
        '
        Me._TextUpValue_3.AcceptsReturn = True
        Me._TextUpValue_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_3.Location = New System.Drawing.Point(232, 88)
        Me._TextUpValue_3.MaxLength = 0
        Me._TextUpValue_3.Name = "_TextUpValue_3"
        Me._TextUpValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_3.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_3.TabIndex = 29
        '
        '_TextLowValue_3
        '
        Me._TextLowValue_3.AcceptsReturn = True
        Me._TextLowValue_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_3.Location = New System.Drawing.Point(188, 88)
        Me._TextLowValue_3.MaxLength = 0
        Me._TextLowValue_3.Name = "_TextLowValue_3"
        Me._TextLowValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_3.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_3.TabIndex = 28
        Me._TextLowValue_3.Text = "1"
        '
        '_TextUpValue_2
        '
        Me._TextUpValue_2.AcceptsReturn = True
        Me._TextUpValue_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_2.Location = New System.Drawing.Point(232, 40)
        Me._TextUpValue_2.MaxLength = 0
        Me._TextUpValue_2.Name = "_TextUpValue_2"
        Me._TextUpValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_2.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_2.TabIndex = 23
        '
        '_TextLowValue_2
        '
        Me._TextLowValue_2.AcceptsReturn = True
        Me._TextLowValue_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_2.Location = New System.Drawing.Point(188, 40)
        Me._TextLowValue_2.MaxLength = 0
        Me._TextLowValue_2.Name = "_TextLowValue_2"
        Me._TextLowValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_2.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_2.TabIndex = 22
        Me._TextLowValue_2.Text = "1"
        '
        'txtNonRef_Power_Alpha_Final
        '
        Me.txtNonRef_Power_Alpha_Final.AcceptsReturn = True
        Me.txtNonRef_Power_Alpha_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_Power_Alpha_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_Power_Alpha_Final.Enabled = False
        Me.txtNonRef_Power_Alpha_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_Power_Alpha_Final.Location = New System.Drawing.Point(120, 88)
        Me.txtNonRef_Power_Alpha_Final.MaxLength = 0
        Me.txtNonRef_Power_Alpha_Final.Name = "txtNonRef_Power_Alpha_Final"
        Me.txtNonRef_Power_Alpha_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_Power_Alpha_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtNonRef_Power_Alpha_Final.TabIndex = 27
        Me.txtNonRef_Power_Alpha_Final.TabStop = False
        '
        'txtRef_Power_Alpha_Final
        '
        Me.txtRef_Power_Alpha_Final.AcceptsReturn = True
        Me.txtRef_Power_Alpha_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_Power_Alpha_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_Power_Alpha_Final.Enabled = False
        Me.txtRef_Power_Alpha_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_Power_Alpha_Final.Location = New System.Drawing.Point(120, 40)
        Me.txtRef_Power_Alpha_Final.MaxLength = 0
        Me.txtRef_Power_Alpha_Final.Name = "txtRef_Power_Alpha_Final"
        Me.txtRef_Power_Alpha_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_Power_Alpha_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtRef_Power_Alpha_Final.TabIndex = 21
        Me.txtRef_Power_Alpha_Final.TabStop = False
        '
        'txtNonRef_Power_Alpha_Initial
        '
        Me.txtNonRef_Power_Alpha_Initial.AcceptsReturn = True
        Me.txtNonRef_Power_Alpha_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonRef_Power_Alpha_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonRef_Power_Alpha_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonRef_Power_Alpha_Initial.Location = New System.Drawing.Point(64, 88)
        Me.txtNonRef_Power_Alpha_Initial.MaxLength = 0
        Me.txtNonRef_Power_Alpha_Initial.Name = "txtNonRef_Power_Alpha_Initial"
        Me.txtNonRef_Power_Alpha_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonRef_Power_Alpha_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtNonRef_Power_Alpha_Initial.TabIndex = 26
        Me.txtNonRef_Power_Alpha_Initial.Text = "1"
        '
        'txtRef_Power_Alpha_Initial
        '
        Me.txtRef_Power_Alpha_Initial.AcceptsReturn = True
        Me.txtRef_Power_Alpha_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef_Power_Alpha_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef_Power_Alpha_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef_Power_Alpha_Initial.Location = New System.Drawing.Point(64, 40)
        Me.txtRef_Power_Alpha_Initial.MaxLength = 0
        Me.txtRef_Power_Alpha_Initial.Name = "txtRef_Power_Alpha_Initial"
        Me.txtRef_Power_Alpha_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef_Power_Alpha_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtRef_Power_Alpha_Initial.TabIndex = 20
        Me.txtRef_Power_Alpha_Initial.Text = "1"
        '
        'checkNonRef_Power_Alpha_Fit
        '
        Me.checkNonRef_Power_Alpha_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkNonRef_Power_Alpha_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkNonRef_Power_Alpha_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkNonRef_Power_Alpha_Fit.Location = New System.Drawing.Point(8, 88)
        Me.checkNonRef_Power_Alpha_Fit.Name = "checkNonRef_Power_Alpha_Fit"
        Me.checkNonRef_Power_Alpha_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkNonRef_Power_Alpha_Fit.Size = New System.Drawing.Size(54, 20)
        Me.checkNonRef_Power_Alpha_Fit.TabIndex = 25
        Me.checkNonRef_Power_Alpha_Fit.Text = "alpha"
        Me.checkNonRef_Power_Alpha_Fit.UseVisualStyleBackColor = False
        '
        'checkRef_Power_Alpha_Fit
        '
        Me.checkRef_Power_Alpha_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkRef_Power_Alpha_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRef_Power_Alpha_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRef_Power_Alpha_Fit.Location = New System.Drawing.Point(8, 40)
        Me.checkRef_Power_Alpha_Fit.Name = "checkRef_Power_Alpha_Fit"
        Me.checkRef_Power_Alpha_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRef_Power_Alpha_Fit.Size = New System.Drawing.Size(54, 20)
        Me.checkRef_Power_Alpha_Fit.TabIndex = 19
        Me.checkRef_Power_Alpha_Fit.Text = "alpha"
        Me.checkRef_Power_Alpha_Fit.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(68, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(97, 17)
        Me.Label15.TabIndex = 119
        Me.Label15.Text = "initial           result"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(68, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(97, 17)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "initial           result"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(232, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 107
        Me.Label3.Text = "upper"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(184, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "lower"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNonRef_Power
        '
        Me.lblNonRef_Power.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRef_Power.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRef_Power.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRef_Power.Location = New System.Drawing.Point(8, 72)
        Me.lblNonRef_Power.Name = "lblNonRef_Power"
        Me.lblNonRef_Power.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRef_Power.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRef_Power.TabIndex = 24
        Me.lblNonRef_Power.Text = "nonref"
        '
        'lblRef_Power
        '
        Me.lblRef_Power.BackColor = System.Drawing.Color.Transparent
        Me.lblRef_Power.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef_Power.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef_Power.Location = New System.Drawing.Point(8, 24)
        Me.lblRef_Power.Name = "lblRef_Power"
        Me.lblRef_Power.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef_Power.Size = New System.Drawing.Size(81, 17)
        Me.lblRef_Power.TabIndex = 18
        Me.lblRef_Power.Text = "ref fluid"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(48, 80)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(65, 33)
        Me.cmdValidate.TabIndex = 9
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frmTPF_Optim_Kr
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(825, 624)
        Me.Controls.Add(Me.frameLET)
        Me.Controls.Add(Me.checkDisplayBounds)
        Me.Controls.Add(Me.frameModPower)
        Me.Controls.Add(Me.PictModPower)
        Me.Controls.Add(Me.checkGraphKr)
        Me.Controls.Add(Me.frameKrMaxRef)
        Me.Controls.Add(Me.frameConstrains)
        Me.Controls.Add(Me.frameKrMaxNonRef)
        Me.Controls.Add(Me.framePower)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Optim_Kr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "23"
        Me.Text = "Kr optimization"
        Me.frameLET.ResumeLayout(False)
        Me.frameLET.PerformLayout()
        Me.frameModPower.ResumeLayout(False)
        Me.frameModPower.PerformLayout()
        CType(Me.PictModPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameKrMaxRef.ResumeLayout(False)
        Me.frameKrMaxRef.PerformLayout()
        Me.frameConstrains.ResumeLayout(False)
        Me.frameKrMaxNonRef.ResumeLayout(False)
        Me.frameKrMaxNonRef.PerformLayout()
        Me.framePower.ResumeLayout(False)
        Me.framePower.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
