Partial Class frmPERM_DataPoints_SS
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_DataPoints_SS))
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.FramePinlet = New System.Windows.Forms.GroupBox()
        Me.txtPin_Offset = New System.Windows.Forms.TextBox()
        Me.cboUnit_Pin = New System.Windows.Forms.ComboBox()
        Me.txtPin_Constant = New System.Windows.Forms.TextBox()
        Me.checkPin_measured = New System.Windows.Forms.CheckBox()
        Me.checkPin_Constant = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.framePoutlet = New System.Windows.Forms.GroupBox()
        Me.cboUnit_Pout = New System.Windows.Forms.ComboBox()
        Me.txtPout_Constant = New System.Windows.Forms.TextBox()
        Me.checkPout_measured = New System.Windows.Forms.CheckBox()
        Me.checkPout_Constant = New System.Windows.Forms.CheckBox()
        Me.txtPout_Offset = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FrameDP = New System.Windows.Forms.GroupBox()
        Me.cboUnit_DP = New System.Windows.Forms.ComboBox()
        Me.checkDP_measured = New System.Windows.Forms.CheckBox()
        Me.txtDP_Offset = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.framePatm = New System.Windows.Forms.GroupBox()
        Me.checkPatm_Constant = New System.Windows.Forms.CheckBox()
        Me.txtPatm_Constant = New System.Windows.Forms.TextBox()
        Me.cboUnit_Patm = New System.Windows.Forms.ComboBox()
        Me.txtPatm_Offset = New System.Windows.Forms.TextBox()
        Me.lblLiquid_Klinkenberg = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.frameQ = New System.Windows.Forms.GroupBox()
        Me.txtQ_offset = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FrameMaxQ = New System.Windows.Forms.Panel()
        Me.OptionQmax_Value = New System.Windows.Forms.RadioButton()
        Me.OptionQmax_default = New System.Windows.Forms.RadioButton()
        Me.txtQmax = New System.Windows.Forms.TextBox()
        Me.cboUnit_Qvol = New System.Windows.Forms.ComboBox()
        Me.cboUnit_Qmass = New System.Windows.Forms.ComboBox()
        Me.optionQmass = New System.Windows.Forms.RadioButton()
        Me.optionQVol = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FrameT = New System.Windows.Forms.GroupBox()
        Me.cboUnit_Tin = New System.Windows.Forms.ComboBox()
        Me.txtTin_Constant = New System.Windows.Forms.TextBox()
        Me.checkTin_Constant = New System.Windows.Forms.CheckBox()
        Me.checkTout_Constant = New System.Windows.Forms.CheckBox()
        Me.txtTout_Constant = New System.Windows.Forms.TextBox()
        Me.cboUnit_Tout = New System.Windows.Forms.ComboBox()
        Me.lbl_Temperature = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pictManip_Gas = New System.Windows.Forms.PictureBox()
        Me.pictManip_Liquid = New System.Windows.Forms.PictureBox()
        Me.frameGas = New System.Windows.Forms.GroupBox()
        Me.txtPq_Offset = New System.Windows.Forms.TextBox()
        Me.cboUnit_PQ = New System.Windows.Forms.ComboBox()
        Me.checkPQ_Constant = New System.Windows.Forms.CheckBox()
        Me.txtPQ_Constant = New System.Windows.Forms.TextBox()
        Me.cboPQ = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.flextable = New System.Windows.Forms.DataGridView()
        Me.FramePinlet.SuspendLayout()
        Me.framePoutlet.SuspendLayout()
        Me.FrameDP.SuspendLayout()
        Me.framePatm.SuspendLayout()
        Me.frameQ.SuspendLayout()
        Me.FrameMaxQ.SuspendLayout()
        Me.FrameT.SuspendLayout()
        CType(Me.pictManip_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictManip_Liquid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameGas.SuspendLayout()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(715, 345)
        Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(119, 31)
        Me.cmdValidate.TabIndex = 7
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'FramePinlet
        '
        Me.FramePinlet.BackColor = System.Drawing.SystemColors.Control
        Me.FramePinlet.Controls.Add(Me.txtPin_Offset)
        Me.FramePinlet.Controls.Add(Me.cboUnit_Pin)
        Me.FramePinlet.Controls.Add(Me.txtPin_Constant)
        Me.FramePinlet.Controls.Add(Me.checkPin_measured)
        Me.FramePinlet.Controls.Add(Me.checkPin_Constant)
        Me.FramePinlet.Controls.Add(Me.Label8)
        Me.FramePinlet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePinlet.Location = New System.Drawing.Point(11, 0)
        Me.FramePinlet.Margin = New System.Windows.Forms.Padding(4)
        Me.FramePinlet.Name = "FramePinlet"
        Me.FramePinlet.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePinlet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePinlet.Size = New System.Drawing.Size(556, 70)
        Me.FramePinlet.TabIndex = 0
        Me.FramePinlet.TabStop = False
        Me.FramePinlet.Text = "P inlet (relative)"
        '
        'txtPin_Offset
        '
        Me.txtPin_Offset.AcceptsReturn = True
        Me.txtPin_Offset.BackColor = System.Drawing.SystemColors.Window
        Me.txtPin_Offset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPin_Offset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPin_Offset.Location = New System.Drawing.Point(352, 30)
        Me.txtPin_Offset.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPin_Offset.MaxLength = 0
        Me.txtPin_Offset.Name = "txtPin_Offset"
        Me.txtPin_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPin_Offset.Size = New System.Drawing.Size(93, 22)
        Me.txtPin_Offset.TabIndex = 4
        Me.txtPin_Offset.Text = "Text1"
        '
        'cboUnit_Pin
        '
        Me.cboUnit_Pin.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Pin.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Pin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Pin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Pin.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Pin.Location = New System.Drawing.Point(448, 30)
        Me.cboUnit_Pin.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_Pin.Name = "cboUnit_Pin"
        Me.cboUnit_Pin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Pin.Size = New System.Drawing.Size(100, 24)
        Me.cboUnit_Pin.TabIndex = 5
        '
        'txtPin_Constant
        '
        Me.txtPin_Constant.AcceptsReturn = True
        Me.txtPin_Constant.BackColor = System.Drawing.SystemColors.Window
        Me.txtPin_Constant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPin_Constant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPin_Constant.Location = New System.Drawing.Point(203, 30)
        Me.txtPin_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPin_Constant.MaxLength = 0
        Me.txtPin_Constant.Name = "txtPin_Constant"
        Me.txtPin_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPin_Constant.Size = New System.Drawing.Size(93, 22)
        Me.txtPin_Constant.TabIndex = 2
        Me.txtPin_Constant.Text = "Text1"
        '
        'checkPin_measured
        '
        Me.checkPin_measured.BackColor = System.Drawing.SystemColors.Control
        Me.checkPin_measured.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPin_measured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPin_measured.Location = New System.Drawing.Point(11, 30)
        Me.checkPin_measured.Margin = New System.Windows.Forms.Padding(4)
        Me.checkPin_measured.Name = "checkPin_measured"
        Me.checkPin_measured.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPin_measured.Size = New System.Drawing.Size(97, 21)
        Me.checkPin_measured.TabIndex = 0
        Me.checkPin_measured.Text = "exp. data"
        Me.checkPin_measured.UseVisualStyleBackColor = False
        '
        'checkPin_Constant
        '
        Me.checkPin_Constant.BackColor = System.Drawing.SystemColors.Control
        Me.checkPin_Constant.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPin_Constant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPin_Constant.Location = New System.Drawing.Point(111, 30)
        Me.checkPin_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.checkPin_Constant.Name = "checkPin_Constant"
        Me.checkPin_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPin_Constant.Size = New System.Drawing.Size(97, 21)
        Me.checkPin_Constant.TabIndex = 1
        Me.checkPin_Constant.Text = "constant ="
        Me.checkPin_Constant.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(309, 30)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(44, 21)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "offset"
        '
        'framePoutlet
        '
        Me.framePoutlet.BackColor = System.Drawing.SystemColors.Control
        Me.framePoutlet.Controls.Add(Me.cboUnit_Pout)
        Me.framePoutlet.Controls.Add(Me.txtPout_Constant)
        Me.framePoutlet.Controls.Add(Me.checkPout_measured)
        Me.framePoutlet.Controls.Add(Me.checkPout_Constant)
        Me.framePoutlet.Controls.Add(Me.txtPout_Offset)
        Me.framePoutlet.Controls.Add(Me.Label7)
        Me.framePoutlet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePoutlet.Location = New System.Drawing.Point(11, 79)
        Me.framePoutlet.Margin = New System.Windows.Forms.Padding(4)
        Me.framePoutlet.Name = "framePoutlet"
        Me.framePoutlet.Padding = New System.Windows.Forms.Padding(0)
        Me.framePoutlet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePoutlet.Size = New System.Drawing.Size(556, 70)
        Me.framePoutlet.TabIndex = 1
        Me.framePoutlet.TabStop = False
        Me.framePoutlet.Text = "P outlet (relative)"
        '
        'cboUnit_Pout
        '
        Me.cboUnit_Pout.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Pout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Pout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Pout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Pout.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
        Me.cboUnit_Pout.Location = New System.Drawing.Point(448, 30)
        Me.cboUnit_Pout.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_Pout.Name = "cboUnit_Pout"
        Me.cboUnit_Pout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Pout.Size = New System.Drawing.Size(100, 24)
        Me.cboUnit_Pout.TabIndex = 5
        '
        'txtPout_Constant
        '
        Me.txtPout_Constant.AcceptsReturn = True
        Me.txtPout_Constant.BackColor = System.Drawing.SystemColors.Window
        Me.txtPout_Constant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPout_Constant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPout_Constant.Location = New System.Drawing.Point(203, 30)
        Me.txtPout_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPout_Constant.MaxLength = 0
        Me.txtPout_Constant.Name = "txtPout_Constant"
        Me.txtPout_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPout_Constant.Size = New System.Drawing.Size(93, 22)
        Me.txtPout_Constant.TabIndex = 2
        Me.txtPout_Constant.Text = "Text1"
        '
        'checkPout_measured
        '
        Me.checkPout_measured.BackColor = System.Drawing.SystemColors.Control
        Me.checkPout_measured.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPout_measured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPout_measured.Location = New System.Drawing.Point(11, 30)
        Me.checkPout_measured.Margin = New System.Windows.Forms.Padding(4)
        Me.checkPout_measured.Name = "checkPout_measured"
        Me.checkPout_measured.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPout_measured.Size = New System.Drawing.Size(97, 21)
        Me.checkPout_measured.TabIndex = 0
        Me.checkPout_measured.Text = "exp. data"
        Me.checkPout_measured.UseVisualStyleBackColor = False
        '
        'checkPout_Constant
        '
        Me.checkPout_Constant.BackColor = System.Drawing.SystemColors.Control
        Me.checkPout_Constant.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPout_Constant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPout_Constant.Location = New System.Drawing.Point(112, 30)
        Me.checkPout_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.checkPout_Constant.Name = "checkPout_Constant"
        Me.checkPout_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPout_Constant.Size = New System.Drawing.Size(97, 21)
        Me.checkPout_Constant.TabIndex = 1
        Me.checkPout_Constant.Text = "constant ="
        Me.checkPout_Constant.UseVisualStyleBackColor = False
        '
        'txtPout_Offset
        '
        Me.txtPout_Offset.AcceptsReturn = True
        Me.txtPout_Offset.BackColor = System.Drawing.SystemColors.Window
        Me.txtPout_Offset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPout_Offset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPout_Offset.Location = New System.Drawing.Point(352, 30)
        Me.txtPout_Offset.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPout_Offset.MaxLength = 0
        Me.txtPout_Offset.Name = "txtPout_Offset"
        Me.txtPout_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPout_Offset.Size = New System.Drawing.Size(93, 22)
        Me.txtPout_Offset.TabIndex = 4
        Me.txtPout_Offset.Text = "Text1"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(309, 30)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(44, 21)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "offset"
        '
        'FrameDP
        '
        Me.FrameDP.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDP.Controls.Add(Me.cboUnit_DP)
        Me.FrameDP.Controls.Add(Me.checkDP_measured)
        Me.FrameDP.Controls.Add(Me.txtDP_Offset)
        Me.FrameDP.Controls.Add(Me.Label5)
        Me.FrameDP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDP.Location = New System.Drawing.Point(11, 158)
        Me.FrameDP.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameDP.Name = "FrameDP"
        Me.FrameDP.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDP.Size = New System.Drawing.Size(556, 70)
        Me.FrameDP.TabIndex = 2
        Me.FrameDP.TabStop = False
        Me.FrameDP.Text = "P inlet -P outlet (relative)"
        '
        'cboUnit_DP
        '
        Me.cboUnit_DP.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_DP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_DP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_DP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_DP.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
        Me.cboUnit_DP.Location = New System.Drawing.Point(448, 30)
        Me.cboUnit_DP.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_DP.Name = "cboUnit_DP"
        Me.cboUnit_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_DP.Size = New System.Drawing.Size(100, 24)
        Me.cboUnit_DP.TabIndex = 3
        '
        'checkDP_measured
        '
        Me.checkDP_measured.BackColor = System.Drawing.SystemColors.Control
        Me.checkDP_measured.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDP_measured.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDP_measured.Location = New System.Drawing.Point(11, 30)
        Me.checkDP_measured.Margin = New System.Windows.Forms.Padding(4)
        Me.checkDP_measured.Name = "checkDP_measured"
        Me.checkDP_measured.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDP_measured.Size = New System.Drawing.Size(97, 21)
        Me.checkDP_measured.TabIndex = 0
        Me.checkDP_measured.Text = "exp. data"
        Me.checkDP_measured.UseVisualStyleBackColor = False
        '
        'txtDP_Offset
        '
        Me.txtDP_Offset.AcceptsReturn = True
        Me.txtDP_Offset.BackColor = System.Drawing.SystemColors.Window
        Me.txtDP_Offset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDP_Offset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDP_Offset.Location = New System.Drawing.Point(352, 30)
        Me.txtDP_Offset.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDP_Offset.MaxLength = 0
        Me.txtDP_Offset.Name = "txtDP_Offset"
        Me.txtDP_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDP_Offset.Size = New System.Drawing.Size(93, 22)
        Me.txtDP_Offset.TabIndex = 2
        Me.txtDP_Offset.Text = "Text1"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(309, 30)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(44, 21)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "offset"
        '
        'framePatm
        '
        Me.framePatm.BackColor = System.Drawing.SystemColors.Control
        Me.framePatm.Controls.Add(Me.checkPatm_Constant)
        Me.framePatm.Controls.Add(Me.txtPatm_Constant)
        Me.framePatm.Controls.Add(Me.cboUnit_Patm)
        Me.framePatm.Controls.Add(Me.txtPatm_Offset)
        Me.framePatm.Controls.Add(Me.lblLiquid_Klinkenberg)
        Me.framePatm.Controls.Add(Me.Label9)
        Me.framePatm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePatm.Location = New System.Drawing.Point(11, 236)
        Me.framePatm.Margin = New System.Windows.Forms.Padding(4)
        Me.framePatm.Name = "framePatm"
        Me.framePatm.Padding = New System.Windows.Forms.Padding(0)
        Me.framePatm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePatm.Size = New System.Drawing.Size(556, 70)
        Me.framePatm.TabIndex = 4
        Me.framePatm.TabStop = False
        Me.framePatm.Text = "P atmospheric (absolute)"
        '
        'checkPatm_Constant
        '
        Me.checkPatm_Constant.BackColor = System.Drawing.SystemColors.Control
        Me.checkPatm_Constant.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPatm_Constant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPatm_Constant.Location = New System.Drawing.Point(80, 39)
        Me.checkPatm_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.checkPatm_Constant.Name = "checkPatm_Constant"
        Me.checkPatm_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPatm_Constant.Size = New System.Drawing.Size(117, 21)
        Me.checkPatm_Constant.TabIndex = 1
        Me.checkPatm_Constant.Text = "constant  ="
        Me.checkPatm_Constant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkPatm_Constant.UseVisualStyleBackColor = False
        '
        'txtPatm_Constant
        '
        Me.txtPatm_Constant.AcceptsReturn = True
        Me.txtPatm_Constant.BackColor = System.Drawing.SystemColors.Window
        Me.txtPatm_Constant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPatm_Constant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPatm_Constant.Location = New System.Drawing.Point(203, 39)
        Me.txtPatm_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPatm_Constant.MaxLength = 0
        Me.txtPatm_Constant.Name = "txtPatm_Constant"
        Me.txtPatm_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPatm_Constant.Size = New System.Drawing.Size(93, 22)
        Me.txtPatm_Constant.TabIndex = 2
        Me.txtPatm_Constant.Text = "Text1"
        '
        'cboUnit_Patm
        '
        Me.cboUnit_Patm.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Patm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Patm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Patm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Patm.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Patm.Location = New System.Drawing.Point(448, 39)
        Me.cboUnit_Patm.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_Patm.Name = "cboUnit_Patm"
        Me.cboUnit_Patm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Patm.Size = New System.Drawing.Size(100, 24)
        Me.cboUnit_Patm.TabIndex = 5
        '
        'txtPatm_Offset
        '
        Me.txtPatm_Offset.AcceptsReturn = True
        Me.txtPatm_Offset.BackColor = System.Drawing.SystemColors.Window
        Me.txtPatm_Offset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPatm_Offset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPatm_Offset.Location = New System.Drawing.Point(352, 39)
        Me.txtPatm_Offset.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPatm_Offset.MaxLength = 0
        Me.txtPatm_Offset.Name = "txtPatm_Offset"
        Me.txtPatm_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPatm_Offset.Size = New System.Drawing.Size(93, 22)
        Me.txtPatm_Offset.TabIndex = 4
        Me.txtPatm_Offset.Text = "Text1"
        '
        'lblLiquid_Klinkenberg
        '
        Me.lblLiquid_Klinkenberg.BackColor = System.Drawing.Color.Transparent
        Me.lblLiquid_Klinkenberg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLiquid_Klinkenberg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLiquid_Klinkenberg.Location = New System.Drawing.Point(267, 10)
        Me.lblLiquid_Klinkenberg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLiquid_Klinkenberg.Name = "lblLiquid_Klinkenberg"
        Me.lblLiquid_Klinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLiquid_Klinkenberg.Size = New System.Drawing.Size(215, 21)
        Me.lblLiquid_Klinkenberg.TabIndex = 0
        Me.lblLiquid_Klinkenberg.Text = "for Klinkenberg correction"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(309, 39)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(44, 21)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "offset"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frameQ
        '
        Me.frameQ.BackColor = System.Drawing.SystemColors.Control
        Me.frameQ.Controls.Add(Me.txtQ_offset)
        Me.frameQ.Controls.Add(Me.Label4)
        Me.frameQ.Controls.Add(Me.FrameMaxQ)
        Me.frameQ.Controls.Add(Me.txtQmax)
        Me.frameQ.Controls.Add(Me.cboUnit_Qvol)
        Me.frameQ.Controls.Add(Me.cboUnit_Qmass)
        Me.frameQ.Controls.Add(Me.optionQmass)
        Me.frameQ.Controls.Add(Me.optionQVol)
        Me.frameQ.Controls.Add(Me.Label3)
        Me.frameQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameQ.Location = New System.Drawing.Point(580, 196)
        Me.frameQ.Margin = New System.Windows.Forms.Padding(4)
        Me.frameQ.Name = "frameQ"
        Me.frameQ.Padding = New System.Windows.Forms.Padding(0)
        Me.frameQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameQ.Size = New System.Drawing.Size(427, 126)
        Me.frameQ.TabIndex = 6
        Me.frameQ.TabStop = False
        Me.frameQ.Text = "Flow rate"
        '
        'txtQ_offset
        '
        Me.txtQ_offset.AcceptsReturn = True
        Me.txtQ_offset.BackColor = System.Drawing.SystemColors.Window
        Me.txtQ_offset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQ_offset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQ_offset.Location = New System.Drawing.Point(195, 50)
        Me.txtQ_offset.Margin = New System.Windows.Forms.Padding(4)
        Me.txtQ_offset.MaxLength = 0
        Me.txtQ_offset.Name = "txtQ_offset"
        Me.txtQ_offset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQ_offset.Size = New System.Drawing.Size(93, 22)
        Me.txtQ_offset.TabIndex = 3
        Me.txtQ_offset.Text = "0.00"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(84, 50)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "flow rate offset"
        '
        'FrameMaxQ
        '
        Me.FrameMaxQ.AutoSize = True
        Me.FrameMaxQ.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMaxQ.Controls.Add(Me.OptionQmax_Value)
        Me.FrameMaxQ.Controls.Add(Me.OptionQmax_default)
        Me.FrameMaxQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameMaxQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMaxQ.Location = New System.Drawing.Point(41, 94)
        Me.FrameMaxQ.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameMaxQ.Name = "FrameMaxQ"
        Me.FrameMaxQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMaxQ.Size = New System.Drawing.Size(236, 26)
        Me.FrameMaxQ.TabIndex = 7
        Me.FrameMaxQ.Text = "Frame3"
        '
        'OptionQmax_Value
        '
        Me.OptionQmax_Value.AutoSize = True
        Me.OptionQmax_Value.BackColor = System.Drawing.SystemColors.Control
        Me.OptionQmax_Value.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionQmax_Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionQmax_Value.Location = New System.Drawing.Point(128, 1)
        Me.OptionQmax_Value.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionQmax_Value.Name = "OptionQmax_Value"
        Me.OptionQmax_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionQmax_Value.Size = New System.Drawing.Size(63, 21)
        Me.OptionQmax_Value.TabIndex = 1
        Me.OptionQmax_Value.TabStop = True
        Me.OptionQmax_Value.Text = "value"
        Me.OptionQmax_Value.UseVisualStyleBackColor = False
        '
        'OptionQmax_default
        '
        Me.OptionQmax_default.AutoSize = True
        Me.OptionQmax_default.BackColor = System.Drawing.SystemColors.Control
        Me.OptionQmax_default.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionQmax_default.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionQmax_default.Location = New System.Drawing.Point(20, 1)
        Me.OptionQmax_default.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionQmax_default.Name = "OptionQmax_default"
        Me.OptionQmax_default.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionQmax_default.Size = New System.Drawing.Size(83, 21)
        Me.OptionQmax_default.TabIndex = 0
        Me.OptionQmax_default.TabStop = True
        Me.OptionQmax_default.Text = "exp.data"
        Me.OptionQmax_default.UseVisualStyleBackColor = False
        '
        'txtQmax
        '
        Me.txtQmax.AcceptsReturn = True
        Me.txtQmax.BackColor = System.Drawing.SystemColors.Window
        Me.txtQmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQmax.Location = New System.Drawing.Point(299, 96)
        Me.txtQmax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtQmax.MaxLength = 0
        Me.txtQmax.Name = "txtQmax"
        Me.txtQmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQmax.Size = New System.Drawing.Size(111, 22)
        Me.txtQmax.TabIndex = 8
        Me.txtQmax.Text = "0"
        '
        'cboUnit_Qvol
        '
        Me.cboUnit_Qvol.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Qvol.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Qvol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Qvol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Qvol.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
        Me.cboUnit_Qvol.Location = New System.Drawing.Point(299, 49)
        Me.cboUnit_Qvol.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_Qvol.Name = "cboUnit_Qvol"
        Me.cboUnit_Qvol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Qvol.Size = New System.Drawing.Size(111, 24)
        Me.cboUnit_Qvol.TabIndex = 4
        '
        'cboUnit_Qmass
        '
        Me.cboUnit_Qmass.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Qmass.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Qmass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Qmass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Qmass.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Qmass.Location = New System.Drawing.Point(299, 50)
        Me.cboUnit_Qmass.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_Qmass.Name = "cboUnit_Qmass"
        Me.cboUnit_Qmass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Qmass.Size = New System.Drawing.Size(111, 24)
        Me.cboUnit_Qmass.TabIndex = 5
        '
        'optionQmass
        '
        Me.optionQmass.AutoSize = True
        Me.optionQmass.BackColor = System.Drawing.SystemColors.Control
        Me.optionQmass.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionQmass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionQmass.Location = New System.Drawing.Point(17, 22)
        Me.optionQmass.Margin = New System.Windows.Forms.Padding(4)
        Me.optionQmass.Name = "optionQmass"
        Me.optionQmass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionQmass.Size = New System.Drawing.Size(87, 21)
        Me.optionQmass.TabIndex = 0
        Me.optionQmass.TabStop = True
        Me.optionQmass.Text = "Q (mass)"
        Me.optionQmass.UseVisualStyleBackColor = False
        '
        'optionQVol
        '
        Me.optionQVol.AutoSize = True
        Me.optionQVol.BackColor = System.Drawing.SystemColors.Control
        Me.optionQVol.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionQVol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionQVol.Location = New System.Drawing.Point(128, 22)
        Me.optionQVol.Margin = New System.Windows.Forms.Padding(4)
        Me.optionQVol.Name = "optionQVol"
        Me.optionQVol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionQVol.Size = New System.Drawing.Size(99, 21)
        Me.optionQVol.TabIndex = 1
        Me.optionQVol.TabStop = True
        Me.optionQVol.Text = "Q (volume)"
        Me.optionQVol.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(11, 77)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(119, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "maximum flowrate"
        '
        'FrameT
        '
        Me.FrameT.BackColor = System.Drawing.SystemColors.Control
        Me.FrameT.Controls.Add(Me.cboUnit_Tin)
        Me.FrameT.Controls.Add(Me.txtTin_Constant)
        Me.FrameT.Controls.Add(Me.checkTin_Constant)
        Me.FrameT.Controls.Add(Me.checkTout_Constant)
        Me.FrameT.Controls.Add(Me.txtTout_Constant)
        Me.FrameT.Controls.Add(Me.cboUnit_Tout)
        Me.FrameT.Controls.Add(Me.lbl_Temperature)
        Me.FrameT.Controls.Add(Me.Label1)
        Me.FrameT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameT.Location = New System.Drawing.Point(1050, 196)
        Me.FrameT.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameT.Name = "FrameT"
        Me.FrameT.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameT.Size = New System.Drawing.Size(428, 90)
        Me.FrameT.TabIndex = 3
        Me.FrameT.TabStop = False
        Me.FrameT.Text = "Temperatures"
        Me.FrameT.Visible = False
        '
        'cboUnit_Tin
        '
        Me.cboUnit_Tin.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Tin.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Tin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Tin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Tin.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
        Me.cboUnit_Tin.Location = New System.Drawing.Point(309, 30)
        Me.cboUnit_Tin.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_Tin.Name = "cboUnit_Tin"
        Me.cboUnit_Tin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Tin.Size = New System.Drawing.Size(100, 24)
        Me.cboUnit_Tin.TabIndex = 3
        '
        'txtTin_Constant
        '
        Me.txtTin_Constant.AcceptsReturn = True
        Me.txtTin_Constant.BackColor = System.Drawing.SystemColors.Window
        Me.txtTin_Constant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTin_Constant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTin_Constant.Location = New System.Drawing.Point(203, 30)
        Me.txtTin_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTin_Constant.MaxLength = 0
        Me.txtTin_Constant.Name = "txtTin_Constant"
        Me.txtTin_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTin_Constant.Size = New System.Drawing.Size(93, 22)
        Me.txtTin_Constant.TabIndex = 2
        Me.txtTin_Constant.Text = "Text1"
        '
        'checkTin_Constant
        '
        Me.checkTin_Constant.BackColor = System.Drawing.SystemColors.Control
        Me.checkTin_Constant.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTin_Constant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTin_Constant.Location = New System.Drawing.Point(96, 30)
        Me.checkTin_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.checkTin_Constant.Name = "checkTin_Constant"
        Me.checkTin_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTin_Constant.Size = New System.Drawing.Size(87, 21)
        Me.checkTin_Constant.TabIndex = 1
        Me.checkTin_Constant.Text = "constant"
        Me.checkTin_Constant.UseVisualStyleBackColor = False
        '
        'checkTout_Constant
        '
        Me.checkTout_Constant.BackColor = System.Drawing.SystemColors.Control
        Me.checkTout_Constant.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTout_Constant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTout_Constant.Location = New System.Drawing.Point(96, 59)
        Me.checkTout_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.checkTout_Constant.Name = "checkTout_Constant"
        Me.checkTout_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTout_Constant.Size = New System.Drawing.Size(87, 21)
        Me.checkTout_Constant.TabIndex = 5
        Me.checkTout_Constant.Text = "constant"
        Me.checkTout_Constant.UseVisualStyleBackColor = False
        '
        'txtTout_Constant
        '
        Me.txtTout_Constant.AcceptsReturn = True
        Me.txtTout_Constant.BackColor = System.Drawing.SystemColors.Window
        Me.txtTout_Constant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTout_Constant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTout_Constant.Location = New System.Drawing.Point(203, 59)
        Me.txtTout_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTout_Constant.MaxLength = 0
        Me.txtTout_Constant.Name = "txtTout_Constant"
        Me.txtTout_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTout_Constant.Size = New System.Drawing.Size(93, 22)
        Me.txtTout_Constant.TabIndex = 6
        Me.txtTout_Constant.Text = "Text1"
        '
        'cboUnit_Tout
        '
        Me.cboUnit_Tout.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Tout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Tout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Tout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Tout.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
        Me.cboUnit_Tout.Location = New System.Drawing.Point(309, 59)
        Me.cboUnit_Tout.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_Tout.Name = "cboUnit_Tout"
        Me.cboUnit_Tout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Tout.Size = New System.Drawing.Size(100, 24)
        Me.cboUnit_Tout.TabIndex = 7
        '
        'lbl_Temperature
        '
        Me.lbl_Temperature.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Temperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Temperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Temperature.Location = New System.Drawing.Point(11, 30)
        Me.lbl_Temperature.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Temperature.Name = "lbl_Temperature"
        Me.lbl_Temperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Temperature.Size = New System.Drawing.Size(69, 23)
        Me.lbl_Temperature.TabIndex = 0
        Me.lbl_Temperature.Text = "T inlet"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 59)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "T outlet"
        '
        'pictManip_Gas
        '
        Me.pictManip_Gas.BackColor = System.Drawing.SystemColors.Window
        Me.pictManip_Gas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictManip_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictManip_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictManip_Gas.Image = CType(resources.GetObject("pictManip_Gas.Image"), System.Drawing.Image)
        Me.pictManip_Gas.Location = New System.Drawing.Point(580, 10)
        Me.pictManip_Gas.Margin = New System.Windows.Forms.Padding(4)
        Me.pictManip_Gas.Name = "pictManip_Gas"
        Me.pictManip_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictManip_Gas.Size = New System.Drawing.Size(427, 178)
        Me.pictManip_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictManip_Gas.TabIndex = 15
        Me.pictManip_Gas.TabStop = False
        '
        'pictManip_Liquid
        '
        Me.pictManip_Liquid.BackColor = System.Drawing.SystemColors.Window
        Me.pictManip_Liquid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictManip_Liquid.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictManip_Liquid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictManip_Liquid.Image = CType(resources.GetObject("pictManip_Liquid.Image"), System.Drawing.Image)
        Me.pictManip_Liquid.Location = New System.Drawing.Point(608, 10)
        Me.pictManip_Liquid.Margin = New System.Windows.Forms.Padding(4)
        Me.pictManip_Liquid.Name = "pictManip_Liquid"
        Me.pictManip_Liquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictManip_Liquid.Size = New System.Drawing.Size(363, 178)
        Me.pictManip_Liquid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictManip_Liquid.TabIndex = 14
        Me.pictManip_Liquid.TabStop = False
        '
        'frameGas
        '
        Me.frameGas.BackColor = System.Drawing.SystemColors.Control
        Me.frameGas.Controls.Add(Me.txtPq_Offset)
        Me.frameGas.Controls.Add(Me.cboUnit_PQ)
        Me.frameGas.Controls.Add(Me.checkPQ_Constant)
        Me.frameGas.Controls.Add(Me.txtPQ_Constant)
        Me.frameGas.Controls.Add(Me.cboPQ)
        Me.frameGas.Controls.Add(Me.Label2)
        Me.frameGas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameGas.Location = New System.Drawing.Point(11, 315)
        Me.frameGas.Margin = New System.Windows.Forms.Padding(4)
        Me.frameGas.Name = "frameGas"
        Me.frameGas.Padding = New System.Windows.Forms.Padding(0)
        Me.frameGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameGas.Size = New System.Drawing.Size(556, 90)
        Me.frameGas.TabIndex = 5
        Me.frameGas.TabStop = False
        Me.frameGas.Text = "Pq pressure at flowmeter (relative)"
        '
        'txtPq_Offset
        '
        Me.txtPq_Offset.AcceptsReturn = True
        Me.txtPq_Offset.BackColor = System.Drawing.SystemColors.Window
        Me.txtPq_Offset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPq_Offset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPq_Offset.Location = New System.Drawing.Point(352, 59)
        Me.txtPq_Offset.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPq_Offset.MaxLength = 0
        Me.txtPq_Offset.Name = "txtPq_Offset"
        Me.txtPq_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPq_Offset.Size = New System.Drawing.Size(93, 22)
        Me.txtPq_Offset.TabIndex = 4
        Me.txtPq_Offset.Text = "Text1"
        '
        'cboUnit_PQ
        '
        Me.cboUnit_PQ.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_PQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_PQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_PQ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_PQ.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
        Me.cboUnit_PQ.Location = New System.Drawing.Point(448, 59)
        Me.cboUnit_PQ.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_PQ.Name = "cboUnit_PQ"
        Me.cboUnit_PQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_PQ.Size = New System.Drawing.Size(100, 24)
        Me.cboUnit_PQ.TabIndex = 5
        '
        'checkPQ_Constant
        '
        Me.checkPQ_Constant.BackColor = System.Drawing.SystemColors.Control
        Me.checkPQ_Constant.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPQ_Constant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPQ_Constant.Location = New System.Drawing.Point(36, 59)
        Me.checkPQ_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.checkPQ_Constant.Name = "checkPQ_Constant"
        Me.checkPQ_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPQ_Constant.Size = New System.Drawing.Size(161, 21)
        Me.checkPQ_Constant.TabIndex = 1
        Me.checkPQ_Constant.Text = "constant (relative) ="
        Me.checkPQ_Constant.UseVisualStyleBackColor = False
        '
        'txtPQ_Constant
        '
        Me.txtPQ_Constant.AcceptsReturn = True
        Me.txtPQ_Constant.BackColor = System.Drawing.SystemColors.Window
        Me.txtPQ_Constant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPQ_Constant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPQ_Constant.Location = New System.Drawing.Point(203, 59)
        Me.txtPQ_Constant.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPQ_Constant.MaxLength = 0
        Me.txtPQ_Constant.Name = "txtPQ_Constant"
        Me.txtPQ_Constant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPQ_Constant.Size = New System.Drawing.Size(93, 22)
        Me.txtPQ_Constant.TabIndex = 2
        Me.txtPQ_Constant.Text = "Text1"
        '
        'cboPQ
        '
        Me.cboPQ.BackColor = System.Drawing.SystemColors.Window
        Me.cboPQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPQ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPQ.Items.AddRange(New Object() {"measured", "P atmospheric", "P inlet", "P outlet"})
        Me.cboPQ.Location = New System.Drawing.Point(352, 20)
        Me.cboPQ.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPQ.Name = "cboPQ"
        Me.cboPQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPQ.Size = New System.Drawing.Size(171, 24)
        Me.cboPQ.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(309, 59)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(44, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "offset"
        '
        'flextable
        '
        Me.flextable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.flextable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flextable.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flextable.Location = New System.Drawing.Point(0, 429)
        Me.flextable.Margin = New System.Windows.Forms.Padding(4)
        Me.flextable.Name = "flextable"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.flextable.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.flextable.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.flextable.ShowEditingIcon = False
        Me.flextable.Size = New System.Drawing.Size(1376, 238)
        Me.flextable.TabIndex = 8
        '
        'frmPERM_DataPoints_SS
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1376, 667)
        Me.Controls.Add(Me.flextable)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.FramePinlet)
        Me.Controls.Add(Me.framePoutlet)
        Me.Controls.Add(Me.FrameDP)
        Me.Controls.Add(Me.framePatm)
        Me.Controls.Add(Me.frameQ)
        Me.Controls.Add(Me.FrameT)
        Me.Controls.Add(Me.pictManip_Gas)
        Me.Controls.Add(Me.pictManip_Liquid)
        Me.Controls.Add(Me.frameGas)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1029, 703)
        Me.Name = "frmPERM_DataPoints_SS"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "52"
        Me.Text = "Experimental Data Points"
        Me.FramePinlet.ResumeLayout(False)
        Me.FramePinlet.PerformLayout()
        Me.framePoutlet.ResumeLayout(False)
        Me.framePoutlet.PerformLayout()
        Me.FrameDP.ResumeLayout(False)
        Me.FrameDP.PerformLayout()
        Me.framePatm.ResumeLayout(False)
        Me.framePatm.PerformLayout()
        Me.frameQ.ResumeLayout(False)
        Me.frameQ.PerformLayout()
        Me.FrameMaxQ.ResumeLayout(False)
        Me.FrameMaxQ.PerformLayout()
        Me.FrameT.ResumeLayout(False)
        Me.FrameT.PerformLayout()
        CType(Me.pictManip_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictManip_Liquid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameGas.ResumeLayout(False)
        Me.frameGas.PerformLayout()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
