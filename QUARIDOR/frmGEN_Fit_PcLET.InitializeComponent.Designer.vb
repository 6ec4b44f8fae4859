Partial Class frmGEN_Fit_PcLET
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_PcLET))
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmddefault = New System.Windows.Forms.Button()
        Me.CheckAll = New System.Windows.Forms.CheckBox()
        Me.FramePcLET_Smax = New System.Windows.Forms.Panel()
        Me.CheckPcLET_Smax_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_Smax_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_Smax_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_Smax_Unit = New System.Windows.Forms.Label()
        Me.LabelPcLET_Smax = New System.Windows.Forms.Label()
        Me.FramePcLET_Smin = New System.Windows.Forms.Panel()
        Me.txtPcLET_Smin_Initial = New System.Windows.Forms.TextBox()
        Me.txtPcLET_Smin_Final = New System.Windows.Forms.TextBox()
        Me.CheckPcLET_Smin_Fit = New System.Windows.Forms.CheckBox()
        Me.LabelPcLET_Xmin = New System.Windows.Forms.Label()
        Me.LabelPcLET_Smin_Unit = New System.Windows.Forms.Label()
        Me.PictureXadim = New System.Windows.Forms.PictureBox()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.FramePcLET_TForced = New System.Windows.Forms.Panel()
        Me.CheckPcLET_TForced_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_TForced_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_TForced_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_TForced_Unit = New System.Windows.Forms.Label()
        Me.LabelPcLET_TForced = New System.Windows.Forms.Label()
        Me.FramePcLET_PMax = New System.Windows.Forms.Panel()
        Me.CheckPcLET_PMax_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_PMax_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_PMax_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_PMax_Unit = New System.Windows.Forms.Label()
        Me.LabelPcLET_PMax = New System.Windows.Forms.Label()
        Me.FramePcLET_EForced = New System.Windows.Forms.Panel()
        Me.LabelPcLET_EForced_Unit = New System.Windows.Forms.Label()
        Me.CheckPcLET_EForced_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_EForced_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_EForced_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_EForced = New System.Windows.Forms.Label()
        Me.FramePcLET_LForced = New System.Windows.Forms.Panel()
        Me.CheckPcLET_LForced_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_Lforced_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_Lforced_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_LForced_Unit = New System.Windows.Forms.Label()
        Me.LabelPcLET_LForced = New System.Windows.Forms.Label()
        Me.optionLET_SecondaryDrainage = New System.Windows.Forms.RadioButton()
        Me.optionLET_Imbibition = New System.Windows.Forms.RadioButton()
        Me.optionLET_PrimaryDrainage = New System.Windows.Forms.RadioButton()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.FrameWeigth = New System.Windows.Forms.GroupBox()
        Me._OptionWeigth_1 = New System.Windows.Forms.RadioButton()
        Me._OptionWeigth_0 = New System.Windows.Forms.RadioButton()
        Me.ImagePrimaryDrainage = New System.Windows.Forms.PictureBox()
        Me.ImageImbibition = New System.Windows.Forms.PictureBox()
        Me.Label_Details_Cste_a = New System.Windows.Forms.Label()
        Me.ImageSecondaryDrainage = New System.Windows.Forms.PictureBox()
        Me.lblInitial = New System.Windows.Forms.Label()
        Me.FramePcLET_TSpontaneous = New System.Windows.Forms.Panel()
        Me.CheckPcLET_TSpontaneous_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_TSpontaneous_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_TSpontaneous_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_TSpontaneous_Unit = New System.Windows.Forms.Label()
        Me.LabelPcLET_TSpontaneous = New System.Windows.Forms.Label()
        Me.FramePcLET_ESpontaneous = New System.Windows.Forms.Panel()
        Me.LabelPcLET_ESpontaneous_Unit = New System.Windows.Forms.Label()
        Me.CheckPcLET_ESpontaneous_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_ESpontaneous_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_ESpontaneous_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_ESpontaneous = New System.Windows.Forms.Label()
        Me.FramePcLET_LSpontaneous = New System.Windows.Forms.Panel()
        Me.CheckPcLET_LSpontaneous_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_LSpontaneous_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_LSpontaneous_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_LSpontaneous_Unit = New System.Windows.Forms.Label()
        Me.LabelPcLET_LSpontaneous = New System.Windows.Forms.Label()
        Me.FramePcLET_PMin = New System.Windows.Forms.Panel()
        Me.CheckPcLET_PMin_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_PMin_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_PMin_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_PMin_Unit = New System.Windows.Forms.Label()
        Me.LabelPcLET_PMin = New System.Windows.Forms.Label()
        Me.FramePcLET_PThreshold = New System.Windows.Forms.Panel()
        Me.CheckPcLET_PThreshold_Fit = New System.Windows.Forms.CheckBox()
        Me.txtPcLET_PThreshold_Final = New System.Windows.Forms.TextBox()
        Me.txtPcLET_PThreshold_Initial = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_PThreshold_Unit = New System.Windows.Forms.Label()
        Me.LabelPcLET_PThreshold = New System.Windows.Forms.Label()
        Me.Pict_Equ_SI = New System.Windows.Forms.PictureBox()
        Me.Pict_Equ_SD = New System.Windows.Forms.PictureBox()
        Me.Panel_whitebackground = New System.Windows.Forms.Panel()
        Me.Pict_Equ_FuncLeg = New System.Windows.Forms.PictureBox()
        Me.Pict_Equ_Func = New System.Windows.Forms.PictureBox()
        Me.Pict_Equ_PD = New System.Windows.Forms.PictureBox()
        Me.FramePcLET_Sws = New System.Windows.Forms.Panel()
        Me.LabelPcLET_Sws_Unit = New System.Windows.Forms.Label()
        Me.TextPcLET_Sws = New System.Windows.Forms.TextBox()
        Me.LabelPcLET_Sws = New System.Windows.Forms.Label()
        Me.FramePcLET_Smax.SuspendLayout()
        Me.FramePcLET_Smin.SuspendLayout()
        CType(Me.PictureXadim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePcLET_TForced.SuspendLayout()
        Me.FramePcLET_PMax.SuspendLayout()
        Me.FramePcLET_EForced.SuspendLayout()
        Me.FramePcLET_LForced.SuspendLayout()
        Me.FrameWeigth.SuspendLayout()
        CType(Me.ImagePrimaryDrainage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageImbibition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageSecondaryDrainage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePcLET_TSpontaneous.SuspendLayout()
        Me.FramePcLET_ESpontaneous.SuspendLayout()
        Me.FramePcLET_LSpontaneous.SuspendLayout()
        Me.FramePcLET_PMin.SuspendLayout()
        Me.FramePcLET_PThreshold.SuspendLayout()
        CType(Me.Pict_Equ_SI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_Equ_SD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_whitebackground.SuspendLayout()
        CType(Me.Pict_Equ_FuncLeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_Equ_Func, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_Equ_PD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FramePcLET_Sws.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(274, 588)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(49, 25)
        Me.cmdReset.TabIndex = 52
        Me.cmdReset.Text = "reset"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'cmddefault
        '
        Me.cmddefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmddefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmddefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmddefault.Location = New System.Drawing.Point(158, 588)
        Me.cmddefault.Name = "cmddefault"
        Me.cmddefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmddefault.Size = New System.Drawing.Size(53, 25)
        Me.cmddefault.TabIndex = 50
        Me.cmddefault.Text = "default"
        Me.cmddefault.UseVisualStyleBackColor = False
        '
        'CheckAll
        '
        Me.CheckAll.BackColor = System.Drawing.SystemColors.Control
        Me.CheckAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAll.Location = New System.Drawing.Point(21, 296)
        Me.CheckAll.Name = "CheckAll"
        Me.CheckAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckAll.Size = New System.Drawing.Size(117, 17)
        Me.CheckAll.TabIndex = 9
        Me.CheckAll.Text = "Select/Unselect all"
        Me.CheckAll.UseVisualStyleBackColor = False
        '
        'FramePcLET_Smax
        '
        Me.FramePcLET_Smax.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_Smax.Controls.Add(Me.CheckPcLET_Smax_Fit)
        Me.FramePcLET_Smax.Controls.Add(Me.txtPcLET_Smax_Final)
        Me.FramePcLET_Smax.Controls.Add(Me.txtPcLET_Smax_Initial)
        Me.FramePcLET_Smax.Controls.Add(Me.LabelPcLET_Smax_Unit)
        Me.FramePcLET_Smax.Controls.Add(Me.LabelPcLET_Smax)
        Me.FramePcLET_Smax.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_Smax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_Smax.Location = New System.Drawing.Point(45, 333)
        Me.FramePcLET_Smax.Name = "FramePcLET_Smax"
        Me.FramePcLET_Smax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_Smax.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_Smax.TabIndex = 16
        '
        'CheckPcLET_Smax_Fit
        '
        Me.CheckPcLET_Smax_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_Smax_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_Smax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_Smax_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_Smax_Fit.Name = "CheckPcLET_Smax_Fit"
        Me.CheckPcLET_Smax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_Smax_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_Smax_Fit.TabIndex = 18
        Me.CheckPcLET_Smax_Fit.Text = "Check1"
        Me.CheckPcLET_Smax_Fit.UseVisualStyleBackColor = False
        Me.CheckPcLET_Smax_Fit.Visible = False
        '
        'txtPcLET_Smax_Final
        '
        Me.txtPcLET_Smax_Final.AcceptsReturn = True
        Me.txtPcLET_Smax_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_Smax_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_Smax_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_Smax_Final.Location = New System.Drawing.Point(248, 3)
        Me.txtPcLET_Smax_Final.MaxLength = 0
        Me.txtPcLET_Smax_Final.Name = "txtPcLET_Smax_Final"
        Me.txtPcLET_Smax_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_Smax_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_Smax_Final.TabIndex = 21
        Me.txtPcLET_Smax_Final.TabStop = False
        Me.txtPcLET_Smax_Final.Text = "1"
        '
        'txtPcLET_Smax_Initial
        '
        Me.txtPcLET_Smax_Initial.AcceptsReturn = True
        Me.txtPcLET_Smax_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_Smax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_Smax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_Smax_Initial.Location = New System.Drawing.Point(176, 3)
        Me.txtPcLET_Smax_Initial.MaxLength = 0
        Me.txtPcLET_Smax_Initial.Name = "txtPcLET_Smax_Initial"
        Me.txtPcLET_Smax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_Smax_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_Smax_Initial.TabIndex = 19
        Me.txtPcLET_Smax_Initial.Text = "1"
        '
        'LabelPcLET_Smax_Unit
        '
        Me.LabelPcLET_Smax_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_Smax_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_Smax_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_Smax_Unit.Location = New System.Drawing.Point(136, 5)
        Me.LabelPcLET_Smax_Unit.Name = "LabelPcLET_Smax_Unit"
        Me.LabelPcLET_Smax_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_Smax_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_Smax_Unit.TabIndex = 20
        Me.LabelPcLET_Smax_Unit.Text = "(unit)"
        '
        'LabelPcLET_Smax
        '
        Me.LabelPcLET_Smax.AutoSize = True
        Me.LabelPcLET_Smax.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_Smax.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_Smax.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_Smax.Location = New System.Drawing.Point(24, 5)
        Me.LabelPcLET_Smax.Name = "LabelPcLET_Smax"
        Me.LabelPcLET_Smax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_Smax.Size = New System.Drawing.Size(45, 13)
        Me.LabelPcLET_Smax.TabIndex = 17
        Me.LabelPcLET_Smax.Text = "Sat max"
        '
        'FramePcLET_Smin
        '
        Me.FramePcLET_Smin.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_Smin.Controls.Add(Me.txtPcLET_Smin_Initial)
        Me.FramePcLET_Smin.Controls.Add(Me.txtPcLET_Smin_Final)
        Me.FramePcLET_Smin.Controls.Add(Me.CheckPcLET_Smin_Fit)
        Me.FramePcLET_Smin.Controls.Add(Me.LabelPcLET_Xmin)
        Me.FramePcLET_Smin.Controls.Add(Me.LabelPcLET_Smin_Unit)
        Me.FramePcLET_Smin.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_Smin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_Smin.Location = New System.Drawing.Point(45, 310)
        Me.FramePcLET_Smin.Name = "FramePcLET_Smin"
        Me.FramePcLET_Smin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_Smin.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_Smin.TabIndex = 10
        '
        'txtPcLET_Smin_Initial
        '
        Me.txtPcLET_Smin_Initial.AcceptsReturn = True
        Me.txtPcLET_Smin_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_Smin_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_Smin_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_Smin_Initial.Location = New System.Drawing.Point(176, 3)
        Me.txtPcLET_Smin_Initial.MaxLength = 0
        Me.txtPcLET_Smin_Initial.Name = "txtPcLET_Smin_Initial"
        Me.txtPcLET_Smin_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_Smin_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_Smin_Initial.TabIndex = 13
        Me.txtPcLET_Smin_Initial.Text = "0"
        '
        'txtPcLET_Smin_Final
        '
        Me.txtPcLET_Smin_Final.AcceptsReturn = True
        Me.txtPcLET_Smin_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_Smin_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_Smin_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_Smin_Final.Location = New System.Drawing.Point(248, 3)
        Me.txtPcLET_Smin_Final.MaxLength = 0
        Me.txtPcLET_Smin_Final.Name = "txtPcLET_Smin_Final"
        Me.txtPcLET_Smin_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_Smin_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_Smin_Final.TabIndex = 15
        Me.txtPcLET_Smin_Final.TabStop = False
        Me.txtPcLET_Smin_Final.Text = "0"
        '
        'CheckPcLET_Smin_Fit
        '
        Me.CheckPcLET_Smin_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_Smin_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_Smin_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_Smin_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_Smin_Fit.Name = "CheckPcLET_Smin_Fit"
        Me.CheckPcLET_Smin_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_Smin_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_Smin_Fit.TabIndex = 11
        Me.CheckPcLET_Smin_Fit.Text = "Check1"
        Me.CheckPcLET_Smin_Fit.UseVisualStyleBackColor = False
        Me.CheckPcLET_Smin_Fit.Visible = False
        '
        'LabelPcLET_Xmin
        '
        Me.LabelPcLET_Xmin.AutoSize = True
        Me.LabelPcLET_Xmin.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_Xmin.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_Xmin.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_Xmin.Location = New System.Drawing.Point(24, 5)
        Me.LabelPcLET_Xmin.Name = "LabelPcLET_Xmin"
        Me.LabelPcLET_Xmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_Xmin.Size = New System.Drawing.Size(42, 13)
        Me.LabelPcLET_Xmin.TabIndex = 12
        Me.LabelPcLET_Xmin.Text = "Sat min"
        '
        'LabelPcLET_Smin_Unit
        '
        Me.LabelPcLET_Smin_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_Smin_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_Smin_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_Smin_Unit.Location = New System.Drawing.Point(136, 6)
        Me.LabelPcLET_Smin_Unit.Name = "LabelPcLET_Smin_Unit"
        Me.LabelPcLET_Smin_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_Smin_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_Smin_Unit.TabIndex = 14
        Me.LabelPcLET_Smin_Unit.Text = "(unit)"
        '
        'PictureXadim
        '
        Me.PictureXadim.BackColor = System.Drawing.SystemColors.Control
        Me.PictureXadim.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureXadim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureXadim.Image = CType(resources.GetObject("PictureXadim.Image"), System.Drawing.Image)
        Me.PictureXadim.Location = New System.Drawing.Point(290, 47)
        Me.PictureXadim.Name = "PictureXadim"
        Me.PictureXadim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureXadim.Size = New System.Drawing.Size(114, 49)
        Me.PictureXadim.TabIndex = 6
        Me.PictureXadim.TabStop = False
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(94, 588)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(58, 25)
        Me.cmdCalculate.TabIndex = 49
        Me.cmdCalculate.Text = "calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(218, 588)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(50, 25)
        Me.cmdAccept.TabIndex = 51
        Me.cmdAccept.Text = "Accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'FramePcLET_TForced
        '
        Me.FramePcLET_TForced.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_TForced.Controls.Add(Me.CheckPcLET_TForced_Fit)
        Me.FramePcLET_TForced.Controls.Add(Me.txtPcLET_TForced_Final)
        Me.FramePcLET_TForced.Controls.Add(Me.txtPcLET_TForced_Initial)
        Me.FramePcLET_TForced.Controls.Add(Me.LabelPcLET_TForced_Unit)
        Me.FramePcLET_TForced.Controls.Add(Me.LabelPcLET_TForced)
        Me.FramePcLET_TForced.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_TForced.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_TForced.Location = New System.Drawing.Point(45, 399)
        Me.FramePcLET_TForced.Name = "FramePcLET_TForced"
        Me.FramePcLET_TForced.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_TForced.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_TForced.TabIndex = 40
        '
        'CheckPcLET_TForced_Fit
        '
        Me.CheckPcLET_TForced_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_TForced_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_TForced_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_TForced_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_TForced_Fit.Name = "CheckPcLET_TForced_Fit"
        Me.CheckPcLET_TForced_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_TForced_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_TForced_Fit.TabIndex = 42
        Me.CheckPcLET_TForced_Fit.Text = "Check1"
        Me.CheckPcLET_TForced_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_TForced_Final
        '
        Me.txtPcLET_TForced_Final.AcceptsReturn = True
        Me.txtPcLET_TForced_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_TForced_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_TForced_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_TForced_Final.Location = New System.Drawing.Point(248, 3)
        Me.txtPcLET_TForced_Final.MaxLength = 0
        Me.txtPcLET_TForced_Final.Name = "txtPcLET_TForced_Final"
        Me.txtPcLET_TForced_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_TForced_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_TForced_Final.TabIndex = 45
        Me.txtPcLET_TForced_Final.TabStop = False
        Me.txtPcLET_TForced_Final.Text = "1"
        '
        'txtPcLET_TForced_Initial
        '
        Me.txtPcLET_TForced_Initial.AcceptsReturn = True
        Me.txtPcLET_TForced_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_TForced_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_TForced_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_TForced_Initial.Location = New System.Drawing.Point(176, 3)
        Me.txtPcLET_TForced_Initial.MaxLength = 0
        Me.txtPcLET_TForced_Initial.Name = "txtPcLET_TForced_Initial"
        Me.txtPcLET_TForced_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_TForced_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_TForced_Initial.TabIndex = 43
        Me.txtPcLET_TForced_Initial.Text = "1"
        '
        'LabelPcLET_TForced_Unit
        '
        Me.LabelPcLET_TForced_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_TForced_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_TForced_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_TForced_Unit.Location = New System.Drawing.Point(136, 5)
        Me.LabelPcLET_TForced_Unit.Name = "LabelPcLET_TForced_Unit"
        Me.LabelPcLET_TForced_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_TForced_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_TForced_Unit.TabIndex = 44
        Me.LabelPcLET_TForced_Unit.Text = "(unit)"
        '
        'LabelPcLET_TForced
        '
        Me.LabelPcLET_TForced.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_TForced.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_TForced.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_TForced.Location = New System.Drawing.Point(24, 5)
        Me.LabelPcLET_TForced.Name = "LabelPcLET_TForced"
        Me.LabelPcLET_TForced.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_TForced.Size = New System.Drawing.Size(105, 16)
        Me.LabelPcLET_TForced.TabIndex = 41
        Me.LabelPcLET_TForced.Text = "T Forced"
        '
        'FramePcLET_PMax
        '
        Me.FramePcLET_PMax.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_PMax.Controls.Add(Me.CheckPcLET_PMax_Fit)
        Me.FramePcLET_PMax.Controls.Add(Me.txtPcLET_PMax_Final)
        Me.FramePcLET_PMax.Controls.Add(Me.txtPcLET_PMax_Initial)
        Me.FramePcLET_PMax.Controls.Add(Me.LabelPcLET_PMax_Unit)
        Me.FramePcLET_PMax.Controls.Add(Me.LabelPcLET_PMax)
        Me.FramePcLET_PMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_PMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_PMax.Location = New System.Drawing.Point(45, 513)
        Me.FramePcLET_PMax.Name = "FramePcLET_PMax"
        Me.FramePcLET_PMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_PMax.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_PMax.TabIndex = 34
        '
        'CheckPcLET_PMax_Fit
        '
        Me.CheckPcLET_PMax_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_PMax_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_PMax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_PMax_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_PMax_Fit.Name = "CheckPcLET_PMax_Fit"
        Me.CheckPcLET_PMax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_PMax_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_PMax_Fit.TabIndex = 35
        Me.CheckPcLET_PMax_Fit.Text = "Check1"
        Me.CheckPcLET_PMax_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_PMax_Final
        '
        Me.txtPcLET_PMax_Final.AcceptsReturn = True
        Me.txtPcLET_PMax_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_PMax_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_PMax_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_PMax_Final.Location = New System.Drawing.Point(248, 2)
        Me.txtPcLET_PMax_Final.MaxLength = 0
        Me.txtPcLET_PMax_Final.Name = "txtPcLET_PMax_Final"
        Me.txtPcLET_PMax_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_PMax_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_PMax_Final.TabIndex = 39
        Me.txtPcLET_PMax_Final.TabStop = False
        Me.txtPcLET_PMax_Final.Text = "0"
        '
        'txtPcLET_PMax_Initial
        '
        Me.txtPcLET_PMax_Initial.AcceptsReturn = True
        Me.txtPcLET_PMax_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_PMax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_PMax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_PMax_Initial.Location = New System.Drawing.Point(176, 2)
        Me.txtPcLET_PMax_Initial.MaxLength = 0
        Me.txtPcLET_PMax_Initial.Name = "txtPcLET_PMax_Initial"
        Me.txtPcLET_PMax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_PMax_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_PMax_Initial.TabIndex = 37
        Me.txtPcLET_PMax_Initial.Text = "0"
        '
        'LabelPcLET_PMax_Unit
        '
        Me.LabelPcLET_PMax_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_PMax_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_PMax_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_PMax_Unit.Location = New System.Drawing.Point(136, 4)
        Me.LabelPcLET_PMax_Unit.Name = "LabelPcLET_PMax_Unit"
        Me.LabelPcLET_PMax_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_PMax_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_PMax_Unit.TabIndex = 38
        Me.LabelPcLET_PMax_Unit.Text = "(unit)"
        '
        'LabelPcLET_PMax
        '
        Me.LabelPcLET_PMax.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_PMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_PMax.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_PMax.Location = New System.Drawing.Point(24, 4)
        Me.LabelPcLET_PMax.Name = "LabelPcLET_PMax"
        Me.LabelPcLET_PMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_PMax.Size = New System.Drawing.Size(89, 17)
        Me.LabelPcLET_PMax.TabIndex = 36
        Me.LabelPcLET_PMax.Text = "Pc max"
        '
        'FramePcLET_EForced
        '
        Me.FramePcLET_EForced.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_EForced.Controls.Add(Me.LabelPcLET_EForced_Unit)
        Me.FramePcLET_EForced.Controls.Add(Me.CheckPcLET_EForced_Fit)
        Me.FramePcLET_EForced.Controls.Add(Me.txtPcLET_EForced_Final)
        Me.FramePcLET_EForced.Controls.Add(Me.txtPcLET_EForced_Initial)
        Me.FramePcLET_EForced.Controls.Add(Me.LabelPcLET_EForced)
        Me.FramePcLET_EForced.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_EForced.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_EForced.Location = New System.Drawing.Point(45, 377)
        Me.FramePcLET_EForced.Name = "FramePcLET_EForced"
        Me.FramePcLET_EForced.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_EForced.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_EForced.TabIndex = 28
        '
        'LabelPcLET_EForced_Unit
        '
        Me.LabelPcLET_EForced_Unit.AutoSize = True
        Me.LabelPcLET_EForced_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_EForced_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_EForced_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_EForced_Unit.Location = New System.Drawing.Point(136, 6)
        Me.LabelPcLET_EForced_Unit.Name = "LabelPcLET_EForced_Unit"
        Me.LabelPcLET_EForced_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_EForced_Unit.Size = New System.Drawing.Size(30, 13)
        Me.LabelPcLET_EForced_Unit.TabIndex = 34
        Me.LabelPcLET_EForced_Unit.Text = "(unit)"
        '
        'CheckPcLET_EForced_Fit
        '
        Me.CheckPcLET_EForced_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_EForced_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_EForced_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_EForced_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_EForced_Fit.Name = "CheckPcLET_EForced_Fit"
        Me.CheckPcLET_EForced_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_EForced_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_EForced_Fit.TabIndex = 29
        Me.CheckPcLET_EForced_Fit.Text = "Check1"
        Me.CheckPcLET_EForced_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_EForced_Final
        '
        Me.txtPcLET_EForced_Final.AcceptsReturn = True
        Me.txtPcLET_EForced_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_EForced_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_EForced_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_EForced_Final.Location = New System.Drawing.Point(248, 2)
        Me.txtPcLET_EForced_Final.MaxLength = 0
        Me.txtPcLET_EForced_Final.Name = "txtPcLET_EForced_Final"
        Me.txtPcLET_EForced_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_EForced_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_EForced_Final.TabIndex = 33
        Me.txtPcLET_EForced_Final.TabStop = False
        Me.txtPcLET_EForced_Final.Text = "1"
        '
        'txtPcLET_EForced_Initial
        '
        Me.txtPcLET_EForced_Initial.AcceptsReturn = True
        Me.txtPcLET_EForced_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_EForced_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_EForced_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_EForced_Initial.Location = New System.Drawing.Point(176, 2)
        Me.txtPcLET_EForced_Initial.MaxLength = 0
        Me.txtPcLET_EForced_Initial.Name = "txtPcLET_EForced_Initial"
        Me.txtPcLET_EForced_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_EForced_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_EForced_Initial.TabIndex = 32
        Me.txtPcLET_EForced_Initial.Text = "1"
        '
        'LabelPcLET_EForced
        '
        Me.LabelPcLET_EForced.AutoSize = True
        Me.LabelPcLET_EForced.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_EForced.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_EForced.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelPcLET_EForced.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_EForced.Location = New System.Drawing.Point(24, 5)
        Me.LabelPcLET_EForced.Name = "LabelPcLET_EForced"
        Me.LabelPcLET_EForced.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_EForced.Size = New System.Drawing.Size(50, 13)
        Me.LabelPcLET_EForced.TabIndex = 31
        Me.LabelPcLET_EForced.Text = "E Forced"
        '
        'FramePcLET_LForced
        '
        Me.FramePcLET_LForced.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_LForced.Controls.Add(Me.CheckPcLET_LForced_Fit)
        Me.FramePcLET_LForced.Controls.Add(Me.txtPcLET_Lforced_Final)
        Me.FramePcLET_LForced.Controls.Add(Me.txtPcLET_Lforced_Initial)
        Me.FramePcLET_LForced.Controls.Add(Me.LabelPcLET_LForced_Unit)
        Me.FramePcLET_LForced.Controls.Add(Me.LabelPcLET_LForced)
        Me.FramePcLET_LForced.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_LForced.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_LForced.Location = New System.Drawing.Point(45, 356)
        Me.FramePcLET_LForced.Name = "FramePcLET_LForced"
        Me.FramePcLET_LForced.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_LForced.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_LForced.TabIndex = 22
        '
        'CheckPcLET_LForced_Fit
        '
        Me.CheckPcLET_LForced_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_LForced_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_LForced_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_LForced_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_LForced_Fit.Name = "CheckPcLET_LForced_Fit"
        Me.CheckPcLET_LForced_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_LForced_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_LForced_Fit.TabIndex = 23
        Me.CheckPcLET_LForced_Fit.Text = "Check1"
        Me.CheckPcLET_LForced_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_Lforced_Final
        '
        Me.txtPcLET_Lforced_Final.AcceptsReturn = True
        Me.txtPcLET_Lforced_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_Lforced_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_Lforced_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_Lforced_Final.Location = New System.Drawing.Point(248, 2)
        Me.txtPcLET_Lforced_Final.MaxLength = 0
        Me.txtPcLET_Lforced_Final.Name = "txtPcLET_Lforced_Final"
        Me.txtPcLET_Lforced_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_Lforced_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_Lforced_Final.TabIndex = 27
        Me.txtPcLET_Lforced_Final.TabStop = False
        Me.txtPcLET_Lforced_Final.Text = "0.01"
        '
        'txtPcLET_Lforced_Initial
        '
        Me.txtPcLET_Lforced_Initial.AcceptsReturn = True
        Me.txtPcLET_Lforced_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_Lforced_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_Lforced_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_Lforced_Initial.Location = New System.Drawing.Point(176, 2)
        Me.txtPcLET_Lforced_Initial.MaxLength = 0
        Me.txtPcLET_Lforced_Initial.Name = "txtPcLET_Lforced_Initial"
        Me.txtPcLET_Lforced_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_Lforced_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_Lforced_Initial.TabIndex = 25
        Me.txtPcLET_Lforced_Initial.Text = "0.01"
        '
        'LabelPcLET_LForced_Unit
        '
        Me.LabelPcLET_LForced_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_LForced_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_LForced_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_LForced_Unit.Location = New System.Drawing.Point(136, 5)
        Me.LabelPcLET_LForced_Unit.Name = "LabelPcLET_LForced_Unit"
        Me.LabelPcLET_LForced_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_LForced_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_LForced_Unit.TabIndex = 26
        Me.LabelPcLET_LForced_Unit.Text = "(unit)"
        '
        'LabelPcLET_LForced
        '
        Me.LabelPcLET_LForced.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_LForced.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_LForced.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_LForced.Location = New System.Drawing.Point(24, 5)
        Me.LabelPcLET_LForced.Name = "LabelPcLET_LForced"
        Me.LabelPcLET_LForced.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_LForced.Size = New System.Drawing.Size(89, 17)
        Me.LabelPcLET_LForced.TabIndex = 24
        Me.LabelPcLET_LForced.Text = "L Forced"
        '
        'optionLET_SecondaryDrainage
        '
        Me.optionLET_SecondaryDrainage.AutoSize = True
        Me.optionLET_SecondaryDrainage.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.optionLET_SecondaryDrainage.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLET_SecondaryDrainage.ForeColor = System.Drawing.Color.Black
        Me.optionLET_SecondaryDrainage.Location = New System.Drawing.Point(280, 180)
        Me.optionLET_SecondaryDrainage.Name = "optionLET_SecondaryDrainage"
        Me.optionLET_SecondaryDrainage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLET_SecondaryDrainage.Size = New System.Drawing.Size(118, 17)
        Me.optionLET_SecondaryDrainage.TabIndex = 2
        Me.optionLET_SecondaryDrainage.TabStop = True
        Me.optionLET_SecondaryDrainage.Text = "secondary drainage"
        Me.optionLET_SecondaryDrainage.UseVisualStyleBackColor = False
        '
        'optionLET_Imbibition
        '
        Me.optionLET_Imbibition.AutoSize = True
        Me.optionLET_Imbibition.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.optionLET_Imbibition.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLET_Imbibition.ForeColor = System.Drawing.Color.Black
        Me.optionLET_Imbibition.Location = New System.Drawing.Point(171, 180)
        Me.optionLET_Imbibition.Name = "optionLET_Imbibition"
        Me.optionLET_Imbibition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLET_Imbibition.Size = New System.Drawing.Size(68, 17)
        Me.optionLET_Imbibition.TabIndex = 1
        Me.optionLET_Imbibition.TabStop = True
        Me.optionLET_Imbibition.Text = "imbibition"
        Me.optionLET_Imbibition.UseVisualStyleBackColor = False
        '
        'optionLET_PrimaryDrainage
        '
        Me.optionLET_PrimaryDrainage.AutoSize = True
        Me.optionLET_PrimaryDrainage.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.optionLET_PrimaryDrainage.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLET_PrimaryDrainage.ForeColor = System.Drawing.Color.Black
        Me.optionLET_PrimaryDrainage.Location = New System.Drawing.Point(16, 180)
        Me.optionLET_PrimaryDrainage.Name = "optionLET_PrimaryDrainage"
        Me.optionLET_PrimaryDrainage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLET_PrimaryDrainage.Size = New System.Drawing.Size(102, 17)
        Me.optionLET_PrimaryDrainage.TabIndex = 0
        Me.optionLET_PrimaryDrainage.TabStop = True
        Me.optionLET_PrimaryDrainage.Text = "primary drainage"
        Me.optionLET_PrimaryDrainage.UseVisualStyleBackColor = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(473, 465)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(81, 25)
        Me.cmdValidate.TabIndex = 7
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'FrameWeigth
        '
        Me.FrameWeigth.BackColor = System.Drawing.SystemColors.Control
        Me.FrameWeigth.Controls.Add(Me._OptionWeigth_1)
        Me.FrameWeigth.Controls.Add(Me._OptionWeigth_0)
        Me.FrameWeigth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameWeigth.Location = New System.Drawing.Point(541, 523)
        Me.FrameWeigth.Name = "FrameWeigth"
        Me.FrameWeigth.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameWeigth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameWeigth.Size = New System.Drawing.Size(161, 33)
        Me.FrameWeigth.TabIndex = 46
        Me.FrameWeigth.TabStop = False
        Me.FrameWeigth.Text = "Weigthing method"
        '
        '_OptionWeigth_1
        '
        Me._OptionWeigth_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionWeigth_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionWeigth_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionWeigth_1.Location = New System.Drawing.Point(88, 12)
        Me._OptionWeigth_1.Name = "_OptionWeigth_1"
        Me._OptionWeigth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionWeigth_1.Size = New System.Drawing.Size(69, 17)
        Me._OptionWeigth_1.TabIndex = 48
        Me._OptionWeigth_1.TabStop = True
        Me._OptionWeigth_1.Text = "1/Ydata"
        Me._OptionWeigth_1.UseVisualStyleBackColor = False
        '
        '_OptionWeigth_0
        '
        Me._OptionWeigth_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionWeigth_0.Checked = True
        Me._OptionWeigth_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionWeigth_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionWeigth_0.Location = New System.Drawing.Point(12, 12)
        Me._OptionWeigth_0.Name = "_OptionWeigth_0"
        Me._OptionWeigth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionWeigth_0.Size = New System.Drawing.Size(73, 17)
        Me._OptionWeigth_0.TabIndex = 47
        Me._OptionWeigth_0.TabStop = True
        Me._OptionWeigth_0.Text = "no weight"
        Me._OptionWeigth_0.UseVisualStyleBackColor = False
        '
        'ImagePrimaryDrainage
        '
        Me.ImagePrimaryDrainage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImagePrimaryDrainage.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImagePrimaryDrainage.Image = CType(resources.GetObject("ImagePrimaryDrainage.Image"), System.Drawing.Image)
        Me.ImagePrimaryDrainage.Location = New System.Drawing.Point(0, 4)
        Me.ImagePrimaryDrainage.Name = "ImagePrimaryDrainage"
        Me.ImagePrimaryDrainage.Size = New System.Drawing.Size(135, 175)
        Me.ImagePrimaryDrainage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImagePrimaryDrainage.TabIndex = 53
        Me.ImagePrimaryDrainage.TabStop = False
        '
        'ImageImbibition
        '
        Me.ImageImbibition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageImbibition.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageImbibition.Image = CType(resources.GetObject("ImageImbibition.Image"), System.Drawing.Image)
        Me.ImageImbibition.Location = New System.Drawing.Point(136, 4)
        Me.ImageImbibition.Name = "ImageImbibition"
        Me.ImageImbibition.Size = New System.Drawing.Size(135, 175)
        Me.ImageImbibition.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageImbibition.TabIndex = 54
        Me.ImageImbibition.TabStop = False
        '
        'Label_Details_Cste_a
        '
        Me.Label_Details_Cste_a.BackColor = System.Drawing.Color.Transparent
        Me.Label_Details_Cste_a.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Details_Cste_a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Details_Cste_a.Location = New System.Drawing.Point(538, 559)
        Me.Label_Details_Cste_a.Name = "Label_Details_Cste_a"
        Me.Label_Details_Cste_a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Details_Cste_a.Size = New System.Drawing.Size(201, 17)
        Me.Label_Details_Cste_a.TabIndex = 8
        Me.Label_Details_Cste_a.Text = "constant a is as Yo is the slope at X=0.5"
        '
        'ImageSecondaryDrainage
        '
        Me.ImageSecondaryDrainage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageSecondaryDrainage.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageSecondaryDrainage.Image = CType(resources.GetObject("ImageSecondaryDrainage.Image"), System.Drawing.Image)
        Me.ImageSecondaryDrainage.Location = New System.Drawing.Point(272, 4)
        Me.ImageSecondaryDrainage.Name = "ImageSecondaryDrainage"
        Me.ImageSecondaryDrainage.Size = New System.Drawing.Size(135, 175)
        Me.ImageSecondaryDrainage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageSecondaryDrainage.TabIndex = 55
        Me.ImageSecondaryDrainage.TabStop = False
        '
        'lblInitial
        '
        Me.lblInitial.Location = New System.Drawing.Point(221, 296)
        Me.lblInitial.Name = "lblInitial"
        Me.lblInitial.Size = New System.Drawing.Size(117, 17)
        Me.lblInitial.TabIndex = 56
        Me.lblInitial.Text = "initial                final"
        '
        'FramePcLET_TSpontaneous
        '
        Me.FramePcLET_TSpontaneous.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_TSpontaneous.Controls.Add(Me.CheckPcLET_TSpontaneous_Fit)
        Me.FramePcLET_TSpontaneous.Controls.Add(Me.txtPcLET_TSpontaneous_Final)
        Me.FramePcLET_TSpontaneous.Controls.Add(Me.txtPcLET_TSpontaneous_Initial)
        Me.FramePcLET_TSpontaneous.Controls.Add(Me.LabelPcLET_TSpontaneous_Unit)
        Me.FramePcLET_TSpontaneous.Controls.Add(Me.LabelPcLET_TSpontaneous)
        Me.FramePcLET_TSpontaneous.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_TSpontaneous.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_TSpontaneous.Location = New System.Drawing.Point(45, 490)
        Me.FramePcLET_TSpontaneous.Name = "FramePcLET_TSpontaneous"
        Me.FramePcLET_TSpontaneous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_TSpontaneous.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_TSpontaneous.TabIndex = 48
        '
        'CheckPcLET_TSpontaneous_Fit
        '
        Me.CheckPcLET_TSpontaneous_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_TSpontaneous_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_TSpontaneous_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_TSpontaneous_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_TSpontaneous_Fit.Name = "CheckPcLET_TSpontaneous_Fit"
        Me.CheckPcLET_TSpontaneous_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_TSpontaneous_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_TSpontaneous_Fit.TabIndex = 42
        Me.CheckPcLET_TSpontaneous_Fit.Text = "Check1"
        Me.CheckPcLET_TSpontaneous_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_TSpontaneous_Final
        '
        Me.txtPcLET_TSpontaneous_Final.AcceptsReturn = True
        Me.txtPcLET_TSpontaneous_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_TSpontaneous_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_TSpontaneous_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_TSpontaneous_Final.Location = New System.Drawing.Point(248, 3)
        Me.txtPcLET_TSpontaneous_Final.MaxLength = 0
        Me.txtPcLET_TSpontaneous_Final.Name = "txtPcLET_TSpontaneous_Final"
        Me.txtPcLET_TSpontaneous_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_TSpontaneous_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_TSpontaneous_Final.TabIndex = 45
        Me.txtPcLET_TSpontaneous_Final.TabStop = False
        Me.txtPcLET_TSpontaneous_Final.Text = "1"
        '
        'txtPcLET_TSpontaneous_Initial
        '
        Me.txtPcLET_TSpontaneous_Initial.AcceptsReturn = True
        Me.txtPcLET_TSpontaneous_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_TSpontaneous_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_TSpontaneous_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_TSpontaneous_Initial.Location = New System.Drawing.Point(176, 3)
        Me.txtPcLET_TSpontaneous_Initial.MaxLength = 0
        Me.txtPcLET_TSpontaneous_Initial.Name = "txtPcLET_TSpontaneous_Initial"
        Me.txtPcLET_TSpontaneous_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_TSpontaneous_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_TSpontaneous_Initial.TabIndex = 43
        Me.txtPcLET_TSpontaneous_Initial.Text = "1"
        '
        'LabelPcLET_TSpontaneous_Unit
        '
        Me.LabelPcLET_TSpontaneous_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_TSpontaneous_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_TSpontaneous_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_TSpontaneous_Unit.Location = New System.Drawing.Point(136, 5)
        Me.LabelPcLET_TSpontaneous_Unit.Name = "LabelPcLET_TSpontaneous_Unit"
        Me.LabelPcLET_TSpontaneous_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_TSpontaneous_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_TSpontaneous_Unit.TabIndex = 44
        Me.LabelPcLET_TSpontaneous_Unit.Text = "(unit)"
        '
        'LabelPcLET_TSpontaneous
        '
        Me.LabelPcLET_TSpontaneous.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_TSpontaneous.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_TSpontaneous.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_TSpontaneous.Location = New System.Drawing.Point(24, 4)
        Me.LabelPcLET_TSpontaneous.Name = "LabelPcLET_TSpontaneous"
        Me.LabelPcLET_TSpontaneous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_TSpontaneous.Size = New System.Drawing.Size(105, 16)
        Me.LabelPcLET_TSpontaneous.TabIndex = 41
        Me.LabelPcLET_TSpontaneous.Text = "T Spontaneous"
        '
        'FramePcLET_ESpontaneous
        '
        Me.FramePcLET_ESpontaneous.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_ESpontaneous.Controls.Add(Me.LabelPcLET_ESpontaneous_Unit)
        Me.FramePcLET_ESpontaneous.Controls.Add(Me.CheckPcLET_ESpontaneous_Fit)
        Me.FramePcLET_ESpontaneous.Controls.Add(Me.txtPcLET_ESpontaneous_Final)
        Me.FramePcLET_ESpontaneous.Controls.Add(Me.txtPcLET_ESpontaneous_Initial)
        Me.FramePcLET_ESpontaneous.Controls.Add(Me.LabelPcLET_ESpontaneous)
        Me.FramePcLET_ESpontaneous.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_ESpontaneous.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_ESpontaneous.Location = New System.Drawing.Point(45, 444)
        Me.FramePcLET_ESpontaneous.Name = "FramePcLET_ESpontaneous"
        Me.FramePcLET_ESpontaneous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_ESpontaneous.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_ESpontaneous.TabIndex = 47
        '
        'LabelPcLET_ESpontaneous_Unit
        '
        Me.LabelPcLET_ESpontaneous_Unit.AutoSize = True
        Me.LabelPcLET_ESpontaneous_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_ESpontaneous_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_ESpontaneous_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_ESpontaneous_Unit.Location = New System.Drawing.Point(136, 6)
        Me.LabelPcLET_ESpontaneous_Unit.Name = "LabelPcLET_ESpontaneous_Unit"
        Me.LabelPcLET_ESpontaneous_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_ESpontaneous_Unit.Size = New System.Drawing.Size(30, 13)
        Me.LabelPcLET_ESpontaneous_Unit.TabIndex = 34
        Me.LabelPcLET_ESpontaneous_Unit.Text = "(unit)"
        '
        'CheckPcLET_ESpontaneous_Fit
        '
        Me.CheckPcLET_ESpontaneous_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_ESpontaneous_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_ESpontaneous_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_ESpontaneous_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_ESpontaneous_Fit.Name = "CheckPcLET_ESpontaneous_Fit"
        Me.CheckPcLET_ESpontaneous_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_ESpontaneous_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_ESpontaneous_Fit.TabIndex = 29
        Me.CheckPcLET_ESpontaneous_Fit.Text = "Check1"
        Me.CheckPcLET_ESpontaneous_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_ESpontaneous_Final
        '
        Me.txtPcLET_ESpontaneous_Final.AcceptsReturn = True
        Me.txtPcLET_ESpontaneous_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_ESpontaneous_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_ESpontaneous_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_ESpontaneous_Final.Location = New System.Drawing.Point(248, 2)
        Me.txtPcLET_ESpontaneous_Final.MaxLength = 0
        Me.txtPcLET_ESpontaneous_Final.Name = "txtPcLET_ESpontaneous_Final"
        Me.txtPcLET_ESpontaneous_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_ESpontaneous_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_ESpontaneous_Final.TabIndex = 33
        Me.txtPcLET_ESpontaneous_Final.TabStop = False
        Me.txtPcLET_ESpontaneous_Final.Text = "1"
        '
        'txtPcLET_ESpontaneous_Initial
        '
        Me.txtPcLET_ESpontaneous_Initial.AcceptsReturn = True
        Me.txtPcLET_ESpontaneous_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_ESpontaneous_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_ESpontaneous_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_ESpontaneous_Initial.Location = New System.Drawing.Point(176, 2)
        Me.txtPcLET_ESpontaneous_Initial.MaxLength = 0
        Me.txtPcLET_ESpontaneous_Initial.Name = "txtPcLET_ESpontaneous_Initial"
        Me.txtPcLET_ESpontaneous_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_ESpontaneous_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_ESpontaneous_Initial.TabIndex = 32
        Me.txtPcLET_ESpontaneous_Initial.Text = "1"
        '
        'LabelPcLET_ESpontaneous
        '
        Me.LabelPcLET_ESpontaneous.AutoSize = True
        Me.LabelPcLET_ESpontaneous.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_ESpontaneous.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_ESpontaneous.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelPcLET_ESpontaneous.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_ESpontaneous.Location = New System.Drawing.Point(24, 4)
        Me.LabelPcLET_ESpontaneous.Name = "LabelPcLET_ESpontaneous"
        Me.LabelPcLET_ESpontaneous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_ESpontaneous.Size = New System.Drawing.Size(80, 13)
        Me.LabelPcLET_ESpontaneous.TabIndex = 31
        Me.LabelPcLET_ESpontaneous.Text = "E Spontaneous"
        '
        'FramePcLET_LSpontaneous
        '
        Me.FramePcLET_LSpontaneous.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_LSpontaneous.Controls.Add(Me.CheckPcLET_LSpontaneous_Fit)
        Me.FramePcLET_LSpontaneous.Controls.Add(Me.txtPcLET_LSpontaneous_Final)
        Me.FramePcLET_LSpontaneous.Controls.Add(Me.txtPcLET_LSpontaneous_Initial)
        Me.FramePcLET_LSpontaneous.Controls.Add(Me.LabelPcLET_LSpontaneous_Unit)
        Me.FramePcLET_LSpontaneous.Controls.Add(Me.LabelPcLET_LSpontaneous)
        Me.FramePcLET_LSpontaneous.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_LSpontaneous.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_LSpontaneous.Location = New System.Drawing.Point(45, 422)
        Me.FramePcLET_LSpontaneous.Name = "FramePcLET_LSpontaneous"
        Me.FramePcLET_LSpontaneous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_LSpontaneous.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_LSpontaneous.TabIndex = 46
        '
        'CheckPcLET_LSpontaneous_Fit
        '
        Me.CheckPcLET_LSpontaneous_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_LSpontaneous_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_LSpontaneous_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_LSpontaneous_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_LSpontaneous_Fit.Name = "CheckPcLET_LSpontaneous_Fit"
        Me.CheckPcLET_LSpontaneous_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_LSpontaneous_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_LSpontaneous_Fit.TabIndex = 23
        Me.CheckPcLET_LSpontaneous_Fit.Text = "Check1"
        Me.CheckPcLET_LSpontaneous_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_LSpontaneous_Final
        '
        Me.txtPcLET_LSpontaneous_Final.AcceptsReturn = True
        Me.txtPcLET_LSpontaneous_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_LSpontaneous_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_LSpontaneous_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_LSpontaneous_Final.Location = New System.Drawing.Point(248, 2)
        Me.txtPcLET_LSpontaneous_Final.MaxLength = 0
        Me.txtPcLET_LSpontaneous_Final.Name = "txtPcLET_LSpontaneous_Final"
        Me.txtPcLET_LSpontaneous_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_LSpontaneous_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_LSpontaneous_Final.TabIndex = 27
        Me.txtPcLET_LSpontaneous_Final.TabStop = False
        Me.txtPcLET_LSpontaneous_Final.Text = "0.01"
        '
        'txtPcLET_LSpontaneous_Initial
        '
        Me.txtPcLET_LSpontaneous_Initial.AcceptsReturn = True
        Me.txtPcLET_LSpontaneous_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_LSpontaneous_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_LSpontaneous_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_LSpontaneous_Initial.Location = New System.Drawing.Point(176, 2)
        Me.txtPcLET_LSpontaneous_Initial.MaxLength = 0
        Me.txtPcLET_LSpontaneous_Initial.Name = "txtPcLET_LSpontaneous_Initial"
        Me.txtPcLET_LSpontaneous_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_LSpontaneous_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_LSpontaneous_Initial.TabIndex = 25
        Me.txtPcLET_LSpontaneous_Initial.Text = "0.01"
        '
        'LabelPcLET_LSpontaneous_Unit
        '
        Me.LabelPcLET_LSpontaneous_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_LSpontaneous_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_LSpontaneous_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_LSpontaneous_Unit.Location = New System.Drawing.Point(136, 5)
        Me.LabelPcLET_LSpontaneous_Unit.Name = "LabelPcLET_LSpontaneous_Unit"
        Me.LabelPcLET_LSpontaneous_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_LSpontaneous_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_LSpontaneous_Unit.TabIndex = 26
        Me.LabelPcLET_LSpontaneous_Unit.Text = "(unit)"
        '
        'LabelPcLET_LSpontaneous
        '
        Me.LabelPcLET_LSpontaneous.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_LSpontaneous.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_LSpontaneous.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_LSpontaneous.Location = New System.Drawing.Point(24, 4)
        Me.LabelPcLET_LSpontaneous.Name = "LabelPcLET_LSpontaneous"
        Me.LabelPcLET_LSpontaneous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_LSpontaneous.Size = New System.Drawing.Size(89, 17)
        Me.LabelPcLET_LSpontaneous.TabIndex = 24
        Me.LabelPcLET_LSpontaneous.Text = "L Spontaneous"
        '
        'FramePcLET_PMin
        '
        Me.FramePcLET_PMin.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_PMin.Controls.Add(Me.CheckPcLET_PMin_Fit)
        Me.FramePcLET_PMin.Controls.Add(Me.txtPcLET_PMin_Final)
        Me.FramePcLET_PMin.Controls.Add(Me.txtPcLET_PMin_Initial)
        Me.FramePcLET_PMin.Controls.Add(Me.LabelPcLET_PMin_Unit)
        Me.FramePcLET_PMin.Controls.Add(Me.LabelPcLET_PMin)
        Me.FramePcLET_PMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_PMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_PMin.Location = New System.Drawing.Point(45, 536)
        Me.FramePcLET_PMin.Name = "FramePcLET_PMin"
        Me.FramePcLET_PMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_PMin.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_PMin.TabIndex = 40
        '
        'CheckPcLET_PMin_Fit
        '
        Me.CheckPcLET_PMin_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_PMin_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_PMin_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_PMin_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_PMin_Fit.Name = "CheckPcLET_PMin_Fit"
        Me.CheckPcLET_PMin_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_PMin_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_PMin_Fit.TabIndex = 35
        Me.CheckPcLET_PMin_Fit.Text = "Check1"
        Me.CheckPcLET_PMin_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_PMin_Final
        '
        Me.txtPcLET_PMin_Final.AcceptsReturn = True
        Me.txtPcLET_PMin_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_PMin_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_PMin_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_PMin_Final.Location = New System.Drawing.Point(248, 2)
        Me.txtPcLET_PMin_Final.MaxLength = 0
        Me.txtPcLET_PMin_Final.Name = "txtPcLET_PMin_Final"
        Me.txtPcLET_PMin_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_PMin_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_PMin_Final.TabIndex = 39
        Me.txtPcLET_PMin_Final.TabStop = False
        Me.txtPcLET_PMin_Final.Text = "0"
        '
        'txtPcLET_PMin_Initial
        '
        Me.txtPcLET_PMin_Initial.AcceptsReturn = True
        Me.txtPcLET_PMin_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_PMin_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_PMin_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_PMin_Initial.Location = New System.Drawing.Point(176, 2)
        Me.txtPcLET_PMin_Initial.MaxLength = 0
        Me.txtPcLET_PMin_Initial.Name = "txtPcLET_PMin_Initial"
        Me.txtPcLET_PMin_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_PMin_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_PMin_Initial.TabIndex = 37
        Me.txtPcLET_PMin_Initial.Text = "0"
        '
        'LabelPcLET_PMin_Unit
        '
        Me.LabelPcLET_PMin_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_PMin_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_PMin_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_PMin_Unit.Location = New System.Drawing.Point(136, 4)
        Me.LabelPcLET_PMin_Unit.Name = "LabelPcLET_PMin_Unit"
        Me.LabelPcLET_PMin_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_PMin_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_PMin_Unit.TabIndex = 38
        Me.LabelPcLET_PMin_Unit.Text = "(unit)"
        '
        'LabelPcLET_PMin
        '
        Me.LabelPcLET_PMin.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_PMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_PMin.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_PMin.Location = New System.Drawing.Point(24, 4)
        Me.LabelPcLET_PMin.Name = "LabelPcLET_PMin"
        Me.LabelPcLET_PMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_PMin.Size = New System.Drawing.Size(89, 17)
        Me.LabelPcLET_PMin.TabIndex = 36
        Me.LabelPcLET_PMin.Text = "Pc Min"
        '
        'FramePcLET_PThreshold
        '
        Me.FramePcLET_PThreshold.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_PThreshold.Controls.Add(Me.CheckPcLET_PThreshold_Fit)
        Me.FramePcLET_PThreshold.Controls.Add(Me.txtPcLET_PThreshold_Final)
        Me.FramePcLET_PThreshold.Controls.Add(Me.txtPcLET_PThreshold_Initial)
        Me.FramePcLET_PThreshold.Controls.Add(Me.LabelPcLET_PThreshold_Unit)
        Me.FramePcLET_PThreshold.Controls.Add(Me.LabelPcLET_PThreshold)
        Me.FramePcLET_PThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_PThreshold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_PThreshold.Location = New System.Drawing.Point(45, 559)
        Me.FramePcLET_PThreshold.Name = "FramePcLET_PThreshold"
        Me.FramePcLET_PThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_PThreshold.Size = New System.Drawing.Size(337, 25)
        Me.FramePcLET_PThreshold.TabIndex = 41
        '
        'CheckPcLET_PThreshold_Fit
        '
        Me.CheckPcLET_PThreshold_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPcLET_PThreshold_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPcLET_PThreshold_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPcLET_PThreshold_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckPcLET_PThreshold_Fit.Name = "CheckPcLET_PThreshold_Fit"
        Me.CheckPcLET_PThreshold_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPcLET_PThreshold_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckPcLET_PThreshold_Fit.TabIndex = 35
        Me.CheckPcLET_PThreshold_Fit.Text = "Check1"
        Me.CheckPcLET_PThreshold_Fit.UseVisualStyleBackColor = False
        '
        'txtPcLET_PThreshold_Final
        '
        Me.txtPcLET_PThreshold_Final.AcceptsReturn = True
        Me.txtPcLET_PThreshold_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_PThreshold_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_PThreshold_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_PThreshold_Final.Location = New System.Drawing.Point(248, 2)
        Me.txtPcLET_PThreshold_Final.MaxLength = 0
        Me.txtPcLET_PThreshold_Final.Name = "txtPcLET_PThreshold_Final"
        Me.txtPcLET_PThreshold_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_PThreshold_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_PThreshold_Final.TabIndex = 39
        Me.txtPcLET_PThreshold_Final.TabStop = False
        Me.txtPcLET_PThreshold_Final.Text = "0"
        '
        'txtPcLET_PThreshold_Initial
        '
        Me.txtPcLET_PThreshold_Initial.AcceptsReturn = True
        Me.txtPcLET_PThreshold_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtPcLET_PThreshold_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPcLET_PThreshold_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPcLET_PThreshold_Initial.Location = New System.Drawing.Point(176, 2)
        Me.txtPcLET_PThreshold_Initial.MaxLength = 0
        Me.txtPcLET_PThreshold_Initial.Name = "txtPcLET_PThreshold_Initial"
        Me.txtPcLET_PThreshold_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPcLET_PThreshold_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtPcLET_PThreshold_Initial.TabIndex = 37
        Me.txtPcLET_PThreshold_Initial.Text = "0"
        '
        'LabelPcLET_PThreshold_Unit
        '
        Me.LabelPcLET_PThreshold_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_PThreshold_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_PThreshold_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_PThreshold_Unit.Location = New System.Drawing.Point(136, 4)
        Me.LabelPcLET_PThreshold_Unit.Name = "LabelPcLET_PThreshold_Unit"
        Me.LabelPcLET_PThreshold_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_PThreshold_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelPcLET_PThreshold_Unit.TabIndex = 38
        Me.LabelPcLET_PThreshold_Unit.Text = "(unit)"
        '
        'LabelPcLET_PThreshold
        '
        Me.LabelPcLET_PThreshold.AutoSize = True
        Me.LabelPcLET_PThreshold.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_PThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_PThreshold.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_PThreshold.Location = New System.Drawing.Point(24, 4)
        Me.LabelPcLET_PThreshold.Name = "LabelPcLET_PThreshold"
        Me.LabelPcLET_PThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_PThreshold.Size = New System.Drawing.Size(93, 13)
        Me.LabelPcLET_PThreshold.TabIndex = 36
        Me.LabelPcLET_PThreshold.Text = "threshold pressure"
        '
        'Pict_Equ_SI
        '
        Me.Pict_Equ_SI.BackColor = System.Drawing.SystemColors.Window
        Me.Pict_Equ_SI.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pict_Equ_SI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pict_Equ_SI.Image = CType(resources.GetObject("Pict_Equ_SI.Image"), System.Drawing.Image)
        Me.Pict_Equ_SI.Location = New System.Drawing.Point(439, 206)
        Me.Pict_Equ_SI.Name = "Pict_Equ_SI"
        Me.Pict_Equ_SI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pict_Equ_SI.Size = New System.Drawing.Size(386, 42)
        Me.Pict_Equ_SI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pict_Equ_SI.TabIndex = 57
        Me.Pict_Equ_SI.TabStop = False
        '
        'Pict_Equ_SD
        '
        Me.Pict_Equ_SD.BackColor = System.Drawing.SystemColors.Window
        Me.Pict_Equ_SD.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pict_Equ_SD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pict_Equ_SD.Image = CType(resources.GetObject("Pict_Equ_SD.Image"), System.Drawing.Image)
        Me.Pict_Equ_SD.Location = New System.Drawing.Point(439, 253)
        Me.Pict_Equ_SD.Name = "Pict_Equ_SD"
        Me.Pict_Equ_SD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pict_Equ_SD.Size = New System.Drawing.Size(386, 42)
        Me.Pict_Equ_SD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pict_Equ_SD.TabIndex = 58
        Me.Pict_Equ_SD.TabStop = False
        '
        'Panel_whitebackground
        '
        Me.Panel_whitebackground.BackColor = System.Drawing.Color.White
        Me.Panel_whitebackground.Controls.Add(Me.Pict_Equ_FuncLeg)
        Me.Panel_whitebackground.Controls.Add(Me.Pict_Equ_Func)
        Me.Panel_whitebackground.Controls.Add(Me.PictureXadim)
        Me.Panel_whitebackground.Location = New System.Drawing.Point(0, 197)
        Me.Panel_whitebackground.Name = "Panel_whitebackground"
        Me.Panel_whitebackground.Size = New System.Drawing.Size(407, 99)
        Me.Panel_whitebackground.TabIndex = 60
        '
        'Pict_Equ_FuncLeg
        '
        Me.Pict_Equ_FuncLeg.BackColor = System.Drawing.SystemColors.Window
        Me.Pict_Equ_FuncLeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pict_Equ_FuncLeg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pict_Equ_FuncLeg.Image = CType(resources.GetObject("Pict_Equ_FuncLeg.Image"), System.Drawing.Image)
        Me.Pict_Equ_FuncLeg.Location = New System.Drawing.Point(191, 58)
        Me.Pict_Equ_FuncLeg.Name = "Pict_Equ_FuncLeg"
        Me.Pict_Equ_FuncLeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pict_Equ_FuncLeg.Size = New System.Drawing.Size(83, 25)
        Me.Pict_Equ_FuncLeg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pict_Equ_FuncLeg.TabIndex = 62
        Me.Pict_Equ_FuncLeg.TabStop = False
        '
        'Pict_Equ_Func
        '
        Me.Pict_Equ_Func.BackColor = System.Drawing.SystemColors.Window
        Me.Pict_Equ_Func.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pict_Equ_Func.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pict_Equ_Func.Image = CType(resources.GetObject("Pict_Equ_Func.Image"), System.Drawing.Image)
        Me.Pict_Equ_Func.Location = New System.Drawing.Point(3, 50)
        Me.Pict_Equ_Func.Name = "Pict_Equ_Func"
        Me.Pict_Equ_Func.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pict_Equ_Func.Size = New System.Drawing.Size(177, 42)
        Me.Pict_Equ_Func.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pict_Equ_Func.TabIndex = 61
        Me.Pict_Equ_Func.TabStop = False
        '
        'Pict_Equ_PD
        '
        Me.Pict_Equ_PD.BackColor = System.Drawing.SystemColors.Window
        Me.Pict_Equ_PD.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pict_Equ_PD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pict_Equ_PD.Image = CType(resources.GetObject("Pict_Equ_PD.Image"), System.Drawing.Image)
        Me.Pict_Equ_PD.Location = New System.Drawing.Point(439, 155)
        Me.Pict_Equ_PD.Name = "Pict_Equ_PD"
        Me.Pict_Equ_PD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pict_Equ_PD.Size = New System.Drawing.Size(225, 42)
        Me.Pict_Equ_PD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pict_Equ_PD.TabIndex = 3
        Me.Pict_Equ_PD.TabStop = False
        '
        'FramePcLET_Sws
        '
        Me.FramePcLET_Sws.BackColor = System.Drawing.SystemColors.Control
        Me.FramePcLET_Sws.Controls.Add(Me.LabelPcLET_Sws_Unit)
        Me.FramePcLET_Sws.Controls.Add(Me.TextPcLET_Sws)
        Me.FramePcLET_Sws.Controls.Add(Me.LabelPcLET_Sws)
        Me.FramePcLET_Sws.Cursor = System.Windows.Forms.Cursors.Default
        Me.FramePcLET_Sws.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePcLET_Sws.Location = New System.Drawing.Point(69, 466)
        Me.FramePcLET_Sws.Name = "FramePcLET_Sws"
        Me.FramePcLET_Sws.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePcLET_Sws.Size = New System.Drawing.Size(313, 25)
        Me.FramePcLET_Sws.TabIndex = 48
        '
        'LabelPcLET_Sws_Unit
        '
        Me.LabelPcLET_Sws_Unit.AutoSize = True
        Me.LabelPcLET_Sws_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_Sws_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_Sws_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPcLET_Sws_Unit.Location = New System.Drawing.Point(111, 6)
        Me.LabelPcLET_Sws_Unit.Name = "LabelPcLET_Sws_Unit"
        Me.LabelPcLET_Sws_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_Sws_Unit.Size = New System.Drawing.Size(30, 13)
        Me.LabelPcLET_Sws_Unit.TabIndex = 34
        Me.LabelPcLET_Sws_Unit.Text = "(unit)"
        '
        'TextPcLET_Sws
        '
        Me.TextPcLET_Sws.AcceptsReturn = True
        Me.TextPcLET_Sws.BackColor = System.Drawing.SystemColors.Window
        Me.TextPcLET_Sws.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextPcLET_Sws.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPcLET_Sws.Location = New System.Drawing.Point(152, 2)
        Me.TextPcLET_Sws.MaxLength = 0
        Me.TextPcLET_Sws.Name = "TextPcLET_Sws"
        Me.TextPcLET_Sws.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextPcLET_Sws.Size = New System.Drawing.Size(57, 20)
        Me.TextPcLET_Sws.TabIndex = 32
        Me.TextPcLET_Sws.Text = "0.5"
        '
        'LabelPcLET_Sws
        '
        Me.LabelPcLET_Sws.AutoSize = True
        Me.LabelPcLET_Sws.BackColor = System.Drawing.Color.Transparent
        Me.LabelPcLET_Sws.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPcLET_Sws.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelPcLET_Sws.ForeColor = System.Drawing.Color.Black
        Me.LabelPcLET_Sws.Location = New System.Drawing.Point(19, 6)
        Me.LabelPcLET_Sws.Name = "LabelPcLET_Sws"
        Me.LabelPcLET_Sws.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPcLET_Sws.Size = New System.Drawing.Size(85, 13)
        Me.LabelPcLET_Sws.TabIndex = 31
        Me.LabelPcLET_Sws.Text = "Swsi [P(Swsi)=0]"
        '
        'frmGEN_Fit_PcLET
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(902, 615)
        Me.Controls.Add(Me.FramePcLET_Sws)
        Me.Controls.Add(Me.Pict_Equ_PD)
        Me.Controls.Add(Me.Pict_Equ_SD)
        Me.Controls.Add(Me.Pict_Equ_SI)
        Me.Controls.Add(Me.FramePcLET_PThreshold)
        Me.Controls.Add(Me.FramePcLET_PMin)
        Me.Controls.Add(Me.FramePcLET_TSpontaneous)
        Me.Controls.Add(Me.lblInitial)
        Me.Controls.Add(Me.FramePcLET_ESpontaneous)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.FramePcLET_LSpontaneous)
        Me.Controls.Add(Me.cmddefault)
        Me.Controls.Add(Me.CheckAll)
        Me.Controls.Add(Me.FramePcLET_Smax)
        Me.Controls.Add(Me.FramePcLET_Smin)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.FramePcLET_TForced)
        Me.Controls.Add(Me.FramePcLET_PMax)
        Me.Controls.Add(Me.FramePcLET_EForced)
        Me.Controls.Add(Me.FramePcLET_LForced)
        Me.Controls.Add(Me.optionLET_SecondaryDrainage)
        Me.Controls.Add(Me.optionLET_Imbibition)
        Me.Controls.Add(Me.optionLET_PrimaryDrainage)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.FrameWeigth)
        Me.Controls.Add(Me.ImagePrimaryDrainage)
        Me.Controls.Add(Me.ImageImbibition)
        Me.Controls.Add(Me.Label_Details_Cste_a)
        Me.Controls.Add(Me.ImageSecondaryDrainage)
        Me.Controls.Add(Me.Panel_whitebackground)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Fit_PcLET"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "87"
        Me.Text = "curve fitting Pc LET "
        Me.FramePcLET_Smax.ResumeLayout(False)
        Me.FramePcLET_Smax.PerformLayout()
        Me.FramePcLET_Smin.ResumeLayout(False)
        Me.FramePcLET_Smin.PerformLayout()
        CType(Me.PictureXadim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramePcLET_TForced.ResumeLayout(False)
        Me.FramePcLET_TForced.PerformLayout()
        Me.FramePcLET_PMax.ResumeLayout(False)
        Me.FramePcLET_PMax.PerformLayout()
        Me.FramePcLET_EForced.ResumeLayout(False)
        Me.FramePcLET_EForced.PerformLayout()
        Me.FramePcLET_LForced.ResumeLayout(False)
        Me.FramePcLET_LForced.PerformLayout()
        Me.FrameWeigth.ResumeLayout(False)
        CType(Me.ImagePrimaryDrainage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageImbibition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageSecondaryDrainage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramePcLET_TSpontaneous.ResumeLayout(False)
        Me.FramePcLET_TSpontaneous.PerformLayout()
        Me.FramePcLET_ESpontaneous.ResumeLayout(False)
        Me.FramePcLET_ESpontaneous.PerformLayout()
        Me.FramePcLET_LSpontaneous.ResumeLayout(False)
        Me.FramePcLET_LSpontaneous.PerformLayout()
        Me.FramePcLET_PMin.ResumeLayout(False)
        Me.FramePcLET_PMin.PerformLayout()
        Me.FramePcLET_PThreshold.ResumeLayout(False)
        Me.FramePcLET_PThreshold.PerformLayout()
        CType(Me.Pict_Equ_SI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_Equ_SD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_whitebackground.ResumeLayout(False)
        CType(Me.Pict_Equ_FuncLeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_Equ_Func, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_Equ_PD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FramePcLET_Sws.ResumeLayout(False)
        Me.FramePcLET_Sws.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
