<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_LogBeta
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = My.Forms.frmGEN_Main
        My.Forms.frmGEN_Main.Show()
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
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents cmddefault As System.Windows.Forms.Button
	Public WithEvents CheckAll As System.Windows.Forms.CheckBox
	Public WithEvents CheckLogBeta_Smax_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtLogBeta_Smax_Final As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_Smax_Initial As System.Windows.Forms.TextBox
	Public WithEvents LabelLogBeta_Smax_Unit As System.Windows.Forms.Label
	Public WithEvents LabelLogBeta_Smax As System.Windows.Forms.Label
	Public WithEvents FrameLogBeta_Smax As System.Windows.Forms.Panel
	Public WithEvents txtLogBeta_Smin_Initial As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_Smin_Final As System.Windows.Forms.TextBox
	Public WithEvents CheckLogBeta_Smin_Fit As System.Windows.Forms.CheckBox
	Public WithEvents LabelLogBeta_Xmin As System.Windows.Forms.Label
	Public WithEvents LabelLogBeta_Smin_Unit As System.Windows.Forms.Label
	Public WithEvents FrameLogBeta_Smin As System.Windows.Forms.Panel
	Public WithEvents PictureXadim As System.Windows.Forms.PictureBox
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents cmdAccept As System.Windows.Forms.Button
	Public WithEvents CheckLogBeta_So_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtLogBeta_So_Final As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_So_Initial As System.Windows.Forms.TextBox
	Public WithEvents LabelLogBeta_So_Unit As System.Windows.Forms.Label
	Public WithEvents LabelLogBeta_So As System.Windows.Forms.Label
	Public WithEvents FrameLogBeta_So As System.Windows.Forms.Panel
	Public WithEvents CheckLogBeta_Pt_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtLogBeta_Pt_Final As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_Pt_Initial As System.Windows.Forms.TextBox
	Public WithEvents LabelLogBeta_Pt_Unit As System.Windows.Forms.Label
	Public WithEvents LabelLogBeta_Pt As System.Windows.Forms.Label
	Public WithEvents FrameLogBeta_Pt As System.Windows.Forms.Panel
	Public WithEvents CheckLogBeta_Beta_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtLogBeta_beta_Final As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_beta_Initial As System.Windows.Forms.TextBox
	Public WithEvents LabelLogBeta_beta As System.Windows.Forms.Label
	Public WithEvents LabelLogbeta_Skewness As System.Windows.Forms.Label
	Public WithEvents FrameLogBeta_Beta As System.Windows.Forms.Panel
	Public WithEvents CheckLogBeta_Po_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtLogBeta_Po_Final As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_Po_Initial As System.Windows.Forms.TextBox
	Public WithEvents LabelLogBeta_Po_Unit As System.Windows.Forms.Label
	Public WithEvents LabelLogBeta_Po As System.Windows.Forms.Label
	Public WithEvents FrameLogBeta_Po As System.Windows.Forms.Panel
	Public WithEvents pict_LogBeta_treshold_Min As System.Windows.Forms.PictureBox
	Public WithEvents optionLogBeta_NoThreshold As System.Windows.Forms.RadioButton
	Public WithEvents optionLogBeta_Threshold_SMin As System.Windows.Forms.RadioButton
	Public WithEvents optionLogBeta_Threshold_SMax As System.Windows.Forms.RadioButton
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents Pict_Logbeta_general As System.Windows.Forms.PictureBox
	Public WithEvents pict_LogBeta_treshold_Max As System.Windows.Forms.PictureBox
	Public WithEvents _OptionWeigth_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionWeigth_0 As System.Windows.Forms.RadioButton
    Public WithEvents FrameWeigth As System.Windows.Forms.GroupBox
	Public WithEvents ImageThreshold_Smax As System.Windows.Forms.PictureBox
	Public WithEvents ImageThreshold_Smin As System.Windows.Forms.PictureBox
	Public WithEvents Label_Details_Cste_a As System.Windows.Forms.Label
	Public WithEvents ImageNoThreshold As System.Windows.Forms.PictureBox
    Private WithEvents lblInitial As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_LogBeta))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdReset = New System.Windows.Forms.Button
        Me.cmddefault = New System.Windows.Forms.Button
        Me.CheckAll = New System.Windows.Forms.CheckBox
        Me.FrameLogBeta_Smax = New System.Windows.Forms.Panel
        Me.CheckLogBeta_Smax_Fit = New System.Windows.Forms.CheckBox
        Me.txtLogBeta_Smax_Final = New System.Windows.Forms.TextBox
        Me.txtLogBeta_Smax_Initial = New System.Windows.Forms.TextBox
        Me.LabelLogBeta_Smax_Unit = New System.Windows.Forms.Label
        Me.LabelLogBeta_Smax = New System.Windows.Forms.Label
        Me.FrameLogBeta_Smin = New System.Windows.Forms.Panel
        Me.txtLogBeta_Smin_Initial = New System.Windows.Forms.TextBox
        Me.txtLogBeta_Smin_Final = New System.Windows.Forms.TextBox
        Me.CheckLogBeta_Smin_Fit = New System.Windows.Forms.CheckBox
        Me.LabelLogBeta_Xmin = New System.Windows.Forms.Label
        Me.LabelLogBeta_Smin_Unit = New System.Windows.Forms.Label
        Me.PictureXadim = New System.Windows.Forms.PictureBox
        Me.cmdCalculate = New System.Windows.Forms.Button
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.FrameLogBeta_So = New System.Windows.Forms.Panel
        Me.CheckLogBeta_So_Fit = New System.Windows.Forms.CheckBox
        Me.txtLogBeta_So_Final = New System.Windows.Forms.TextBox
        Me.txtLogBeta_So_Initial = New System.Windows.Forms.TextBox
        Me.LabelLogBeta_So_Unit = New System.Windows.Forms.Label
        Me.LabelLogBeta_So = New System.Windows.Forms.Label
        Me.FrameLogBeta_Pt = New System.Windows.Forms.Panel
        Me.CheckLogBeta_Pt_Fit = New System.Windows.Forms.CheckBox
        Me.txtLogBeta_Pt_Final = New System.Windows.Forms.TextBox
        Me.txtLogBeta_Pt_Initial = New System.Windows.Forms.TextBox
        Me.LabelLogBeta_Pt_Unit = New System.Windows.Forms.Label
        Me.LabelLogBeta_Pt = New System.Windows.Forms.Label
        Me.FrameLogBeta_Beta = New System.Windows.Forms.Panel
        Me.CheckLogBeta_Beta_Fit = New System.Windows.Forms.CheckBox
        Me.txtLogBeta_beta_Final = New System.Windows.Forms.TextBox
        Me.txtLogBeta_beta_Initial = New System.Windows.Forms.TextBox
        Me.LabelLogBeta_beta = New System.Windows.Forms.Label
        Me.LabelLogbeta_Skewness = New System.Windows.Forms.Label
        Me.FrameLogBeta_Po = New System.Windows.Forms.Panel
        Me.CheckLogBeta_Po_Fit = New System.Windows.Forms.CheckBox
        Me.txtLogBeta_Po_Final = New System.Windows.Forms.TextBox
        Me.txtLogBeta_Po_Initial = New System.Windows.Forms.TextBox
        Me.LabelLogBeta_Po_Unit = New System.Windows.Forms.Label
        Me.LabelLogBeta_Po = New System.Windows.Forms.Label
        Me.pict_LogBeta_treshold_Min = New System.Windows.Forms.PictureBox
        Me.optionLogBeta_NoThreshold = New System.Windows.Forms.RadioButton
        Me.optionLogBeta_Threshold_SMin = New System.Windows.Forms.RadioButton
        Me.optionLogBeta_Threshold_SMax = New System.Windows.Forms.RadioButton
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.Pict_Logbeta_general = New System.Windows.Forms.PictureBox
        Me.pict_LogBeta_treshold_Max = New System.Windows.Forms.PictureBox
        Me.FrameWeigth = New System.Windows.Forms.GroupBox
        Me._OptionWeigth_1 = New System.Windows.Forms.RadioButton
        Me._OptionWeigth_0 = New System.Windows.Forms.RadioButton
        Me.ImageThreshold_Smax = New System.Windows.Forms.PictureBox
        Me.ImageThreshold_Smin = New System.Windows.Forms.PictureBox
        Me.Label_Details_Cste_a = New System.Windows.Forms.Label
        Me.ImageNoThreshold = New System.Windows.Forms.PictureBox
        Me.lblInitial = New System.Windows.Forms.Label()

        Me.FrameLogBeta_Smax.SuspendLayout()
        Me.FrameLogBeta_Smin.SuspendLayout()
        CType(Me.PictureXadim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameLogBeta_So.SuspendLayout()
        Me.FrameLogBeta_Pt.SuspendLayout()
        Me.FrameLogBeta_Beta.SuspendLayout()
        Me.FrameLogBeta_Po.SuspendLayout()
        CType(Me.pict_LogBeta_treshold_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_Logbeta_general, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict_LogBeta_treshold_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameWeigth.SuspendLayout()
        CType(Me.ImageThreshold_Smax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageThreshold_Smin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(356, 452)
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
        Me.cmddefault.Location = New System.Drawing.Point(240, 452)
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
        Me.CheckAll.Location = New System.Drawing.Point(8, 276)
        Me.CheckAll.Name = "CheckAll"
        Me.CheckAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckAll.Size = New System.Drawing.Size(117, 17)
        Me.CheckAll.TabIndex = 9
        Me.CheckAll.Text = "Select/Unselect all"
        Me.CheckAll.UseVisualStyleBackColor = False
        '
        'FrameLogBeta_Smax
        '
        Me.FrameLogBeta_Smax.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLogBeta_Smax.Controls.Add(Me.CheckLogBeta_Smax_Fit)
        Me.FrameLogBeta_Smax.Controls.Add(Me.txtLogBeta_Smax_Final)
        Me.FrameLogBeta_Smax.Controls.Add(Me.txtLogBeta_Smax_Initial)
        Me.FrameLogBeta_Smax.Controls.Add(Me.LabelLogBeta_Smax_Unit)
        Me.FrameLogBeta_Smax.Controls.Add(Me.LabelLogBeta_Smax)
        Me.FrameLogBeta_Smax.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameLogBeta_Smax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLogBeta_Smax.Location = New System.Drawing.Point(32, 320)
        Me.FrameLogBeta_Smax.Name = "FrameLogBeta_Smax"
        Me.FrameLogBeta_Smax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLogBeta_Smax.Size = New System.Drawing.Size(337, 25)
        Me.FrameLogBeta_Smax.TabIndex = 16
        '
        'CheckLogBeta_Smax_Fit
        '
        Me.CheckLogBeta_Smax_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLogBeta_Smax_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLogBeta_Smax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLogBeta_Smax_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckLogBeta_Smax_Fit.Name = "CheckLogBeta_Smax_Fit"
        Me.CheckLogBeta_Smax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLogBeta_Smax_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckLogBeta_Smax_Fit.TabIndex = 18
        Me.CheckLogBeta_Smax_Fit.Text = "Check1"
        Me.CheckLogBeta_Smax_Fit.UseVisualStyleBackColor = False
        '
        'txtLogBeta_Smax_Final
        '
        Me.txtLogBeta_Smax_Final.AcceptsReturn = True
        Me.txtLogBeta_Smax_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Smax_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Smax_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Smax_Final.Location = New System.Drawing.Point(248, 4)
        Me.txtLogBeta_Smax_Final.MaxLength = 0
        Me.txtLogBeta_Smax_Final.Name = "txtLogBeta_Smax_Final"
        Me.txtLogBeta_Smax_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Smax_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_Smax_Final.TabIndex = 21
        Me.txtLogBeta_Smax_Final.TabStop = False
        Me.txtLogBeta_Smax_Final.Text = "1"
        '
        'txtLogBeta_Smax_Initial
        '
        Me.txtLogBeta_Smax_Initial.AcceptsReturn = True
        Me.txtLogBeta_Smax_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Smax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Smax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Smax_Initial.Location = New System.Drawing.Point(176, 4)
        Me.txtLogBeta_Smax_Initial.MaxLength = 0
        Me.txtLogBeta_Smax_Initial.Name = "txtLogBeta_Smax_Initial"
        Me.txtLogBeta_Smax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Smax_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_Smax_Initial.TabIndex = 19
        Me.txtLogBeta_Smax_Initial.Text = "1"
        '
        'LabelLogBeta_Smax_Unit
        '
        Me.LabelLogBeta_Smax_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_Smax_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_Smax_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLogBeta_Smax_Unit.Location = New System.Drawing.Point(136, 4)
        Me.LabelLogBeta_Smax_Unit.Name = "LabelLogBeta_Smax_Unit"
        Me.LabelLogBeta_Smax_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_Smax_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelLogBeta_Smax_Unit.TabIndex = 20
        Me.LabelLogBeta_Smax_Unit.Text = "(unit)"
        '
        'LabelLogBeta_Smax
        '
        Me.LabelLogBeta_Smax.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_Smax.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_Smax.ForeColor = System.Drawing.Color.Black
        Me.LabelLogBeta_Smax.Location = New System.Drawing.Point(24, 3)
        Me.LabelLogBeta_Smax.Name = "LabelLogBeta_Smax"
        Me.LabelLogBeta_Smax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_Smax.Size = New System.Drawing.Size(105, 16)
        Me.LabelLogBeta_Smax.TabIndex = 17
        Me.LabelLogBeta_Smax.Text = "Xmax"
        '
        'FrameLogBeta_Smin
        '
        Me.FrameLogBeta_Smin.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLogBeta_Smin.Controls.Add(Me.txtLogBeta_Smin_Initial)
        Me.FrameLogBeta_Smin.Controls.Add(Me.txtLogBeta_Smin_Final)
        Me.FrameLogBeta_Smin.Controls.Add(Me.CheckLogBeta_Smin_Fit)
        Me.FrameLogBeta_Smin.Controls.Add(Me.LabelLogBeta_Xmin)
        Me.FrameLogBeta_Smin.Controls.Add(Me.LabelLogBeta_Smin_Unit)
        Me.FrameLogBeta_Smin.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameLogBeta_Smin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLogBeta_Smin.Location = New System.Drawing.Point(32, 296)
        Me.FrameLogBeta_Smin.Name = "FrameLogBeta_Smin"
        Me.FrameLogBeta_Smin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLogBeta_Smin.Size = New System.Drawing.Size(337, 25)
        Me.FrameLogBeta_Smin.TabIndex = 10
        '
        'txtLogBeta_Smin_Initial
        '
        Me.txtLogBeta_Smin_Initial.AcceptsReturn = True
        Me.txtLogBeta_Smin_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Smin_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Smin_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Smin_Initial.Location = New System.Drawing.Point(176, 4)
        Me.txtLogBeta_Smin_Initial.MaxLength = 0
        Me.txtLogBeta_Smin_Initial.Name = "txtLogBeta_Smin_Initial"
        Me.txtLogBeta_Smin_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Smin_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_Smin_Initial.TabIndex = 13
        Me.txtLogBeta_Smin_Initial.Text = "1"
        '
        'txtLogBeta_Smin_Final
        '
        Me.txtLogBeta_Smin_Final.AcceptsReturn = True
        Me.txtLogBeta_Smin_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Smin_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Smin_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Smin_Final.Location = New System.Drawing.Point(248, 4)
        Me.txtLogBeta_Smin_Final.MaxLength = 0
        Me.txtLogBeta_Smin_Final.Name = "txtLogBeta_Smin_Final"
        Me.txtLogBeta_Smin_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Smin_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_Smin_Final.TabIndex = 15
        Me.txtLogBeta_Smin_Final.TabStop = False
        Me.txtLogBeta_Smin_Final.Text = "1"
        '
        'CheckLogBeta_Smin_Fit
        '
        Me.CheckLogBeta_Smin_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLogBeta_Smin_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLogBeta_Smin_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLogBeta_Smin_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckLogBeta_Smin_Fit.Name = "CheckLogBeta_Smin_Fit"
        Me.CheckLogBeta_Smin_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLogBeta_Smin_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckLogBeta_Smin_Fit.TabIndex = 11
        Me.CheckLogBeta_Smin_Fit.Text = "Check1"
        Me.CheckLogBeta_Smin_Fit.UseVisualStyleBackColor = False
        '
        'LabelLogBeta_Xmin
        '
        Me.LabelLogBeta_Xmin.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_Xmin.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_Xmin.ForeColor = System.Drawing.Color.Black
        Me.LabelLogBeta_Xmin.Location = New System.Drawing.Point(24, 4)
        Me.LabelLogBeta_Xmin.Name = "LabelLogBeta_Xmin"
        Me.LabelLogBeta_Xmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_Xmin.Size = New System.Drawing.Size(37, 16)
        Me.LabelLogBeta_Xmin.TabIndex = 12
        Me.LabelLogBeta_Xmin.Text = "Xmin"
        '
        'LabelLogBeta_Smin_Unit
        '
        Me.LabelLogBeta_Smin_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_Smin_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_Smin_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLogBeta_Smin_Unit.Location = New System.Drawing.Point(136, 4)
        Me.LabelLogBeta_Smin_Unit.Name = "LabelLogBeta_Smin_Unit"
        Me.LabelLogBeta_Smin_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_Smin_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelLogBeta_Smin_Unit.TabIndex = 14
        Me.LabelLogBeta_Smin_Unit.Text = "(unit)"
        '
        'PictureXadim
        '
        Me.PictureXadim.BackColor = System.Drawing.SystemColors.Control
        Me.PictureXadim.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureXadim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureXadim.Image = CType(resources.GetObject("PictureXadim.Image"), System.Drawing.Image)
        Me.PictureXadim.Location = New System.Drawing.Point(264, 208)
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
        Me.cmdCalculate.Location = New System.Drawing.Point(176, 452)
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
        Me.cmdAccept.Location = New System.Drawing.Point(300, 452)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(50, 25)
        Me.cmdAccept.TabIndex = 51
        Me.cmdAccept.Text = "Accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'FrameLogBeta_So
        '
        Me.FrameLogBeta_So.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLogBeta_So.Controls.Add(Me.CheckLogBeta_So_Fit)
        Me.FrameLogBeta_So.Controls.Add(Me.txtLogBeta_So_Final)
        Me.FrameLogBeta_So.Controls.Add(Me.txtLogBeta_So_Initial)
        Me.FrameLogBeta_So.Controls.Add(Me.LabelLogBeta_So_Unit)
        Me.FrameLogBeta_So.Controls.Add(Me.LabelLogBeta_So)
        Me.FrameLogBeta_So.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameLogBeta_So.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLogBeta_So.Location = New System.Drawing.Point(32, 416)
        Me.FrameLogBeta_So.Name = "FrameLogBeta_So"
        Me.FrameLogBeta_So.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLogBeta_So.Size = New System.Drawing.Size(337, 25)
        Me.FrameLogBeta_So.TabIndex = 40
        '
        'CheckLogBeta_So_Fit
        '
        Me.CheckLogBeta_So_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLogBeta_So_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLogBeta_So_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLogBeta_So_Fit.Location = New System.Drawing.Point(8, 4)
        Me.CheckLogBeta_So_Fit.Name = "CheckLogBeta_So_Fit"
        Me.CheckLogBeta_So_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLogBeta_So_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckLogBeta_So_Fit.TabIndex = 42
        Me.CheckLogBeta_So_Fit.Text = "Check1"
        Me.CheckLogBeta_So_Fit.UseVisualStyleBackColor = False
        '
        'txtLogBeta_So_Final
        '
        Me.txtLogBeta_So_Final.AcceptsReturn = True
        Me.txtLogBeta_So_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_So_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_So_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_So_Final.Location = New System.Drawing.Point(248, 4)
        Me.txtLogBeta_So_Final.MaxLength = 0
        Me.txtLogBeta_So_Final.Name = "txtLogBeta_So_Final"
        Me.txtLogBeta_So_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_So_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_So_Final.TabIndex = 45
        Me.txtLogBeta_So_Final.TabStop = False
        Me.txtLogBeta_So_Final.Text = "1"
        '
        'txtLogBeta_So_Initial
        '
        Me.txtLogBeta_So_Initial.AcceptsReturn = True
        Me.txtLogBeta_So_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_So_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_So_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_So_Initial.Location = New System.Drawing.Point(176, 4)
        Me.txtLogBeta_So_Initial.MaxLength = 0
        Me.txtLogBeta_So_Initial.Name = "txtLogBeta_So_Initial"
        Me.txtLogBeta_So_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_So_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_So_Initial.TabIndex = 43
        Me.txtLogBeta_So_Initial.Text = "1"
        '
        'LabelLogBeta_So_Unit
        '
        Me.LabelLogBeta_So_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_So_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_So_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLogBeta_So_Unit.Location = New System.Drawing.Point(136, 4)
        Me.LabelLogBeta_So_Unit.Name = "LabelLogBeta_So_Unit"
        Me.LabelLogBeta_So_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_So_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelLogBeta_So_Unit.TabIndex = 44
        Me.LabelLogBeta_So_Unit.Text = "(unit)"
        '
        'LabelLogBeta_So
        '
        Me.LabelLogBeta_So.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_So.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_So.ForeColor = System.Drawing.Color.Black
        Me.LabelLogBeta_So.Location = New System.Drawing.Point(24, 3)
        Me.LabelLogBeta_So.Name = "LabelLogBeta_So"
        Me.LabelLogBeta_So.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_So.Size = New System.Drawing.Size(105, 16)
        Me.LabelLogBeta_So.TabIndex = 41
        Me.LabelLogBeta_So.Text = "Xo ( Y(Xo)=0 )"
        '
        'FrameLogBeta_Pt
        '
        Me.FrameLogBeta_Pt.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLogBeta_Pt.Controls.Add(Me.CheckLogBeta_Pt_Fit)
        Me.FrameLogBeta_Pt.Controls.Add(Me.txtLogBeta_Pt_Final)
        Me.FrameLogBeta_Pt.Controls.Add(Me.txtLogBeta_Pt_Initial)
        Me.FrameLogBeta_Pt.Controls.Add(Me.LabelLogBeta_Pt_Unit)
        Me.FrameLogBeta_Pt.Controls.Add(Me.LabelLogBeta_Pt)
        Me.FrameLogBeta_Pt.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameLogBeta_Pt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLogBeta_Pt.Location = New System.Drawing.Point(380, 384)
        Me.FrameLogBeta_Pt.Name = "FrameLogBeta_Pt"
        Me.FrameLogBeta_Pt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLogBeta_Pt.Size = New System.Drawing.Size(337, 25)
        Me.FrameLogBeta_Pt.TabIndex = 34
        '
        'CheckLogBeta_Pt_Fit
        '
        Me.CheckLogBeta_Pt_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLogBeta_Pt_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLogBeta_Pt_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLogBeta_Pt_Fit.Location = New System.Drawing.Point(8, 1)
        Me.CheckLogBeta_Pt_Fit.Name = "CheckLogBeta_Pt_Fit"
        Me.CheckLogBeta_Pt_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLogBeta_Pt_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckLogBeta_Pt_Fit.TabIndex = 35
        Me.CheckLogBeta_Pt_Fit.Text = "Check1"
        Me.CheckLogBeta_Pt_Fit.UseVisualStyleBackColor = False
        '
        'txtLogBeta_Pt_Final
        '
        Me.txtLogBeta_Pt_Final.AcceptsReturn = True
        Me.txtLogBeta_Pt_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Pt_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Pt_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Pt_Final.Location = New System.Drawing.Point(248, 0)
        Me.txtLogBeta_Pt_Final.MaxLength = 0
        Me.txtLogBeta_Pt_Final.Name = "txtLogBeta_Pt_Final"
        Me.txtLogBeta_Pt_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Pt_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_Pt_Final.TabIndex = 39
        Me.txtLogBeta_Pt_Final.TabStop = False
        Me.txtLogBeta_Pt_Final.Text = "0"
        '
        'txtLogBeta_Pt_Initial
        '
        Me.txtLogBeta_Pt_Initial.AcceptsReturn = True
        Me.txtLogBeta_Pt_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Pt_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Pt_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Pt_Initial.Location = New System.Drawing.Point(176, 0)
        Me.txtLogBeta_Pt_Initial.MaxLength = 0
        Me.txtLogBeta_Pt_Initial.Name = "txtLogBeta_Pt_Initial"
        Me.txtLogBeta_Pt_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Pt_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_Pt_Initial.TabIndex = 37
        Me.txtLogBeta_Pt_Initial.Text = "0"
        '
        'LabelLogBeta_Pt_Unit
        '
        Me.LabelLogBeta_Pt_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_Pt_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_Pt_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLogBeta_Pt_Unit.Location = New System.Drawing.Point(136, 3)
        Me.LabelLogBeta_Pt_Unit.Name = "LabelLogBeta_Pt_Unit"
        Me.LabelLogBeta_Pt_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_Pt_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelLogBeta_Pt_Unit.TabIndex = 38
        Me.LabelLogBeta_Pt_Unit.Text = "(unit)"
        '
        'LabelLogBeta_Pt
        '
        Me.LabelLogBeta_Pt.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_Pt.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_Pt.ForeColor = System.Drawing.Color.Black
        Me.LabelLogBeta_Pt.Location = New System.Drawing.Point(24, 1)
        Me.LabelLogBeta_Pt.Name = "LabelLogBeta_Pt"
        Me.LabelLogBeta_Pt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_Pt.Size = New System.Drawing.Size(89, 17)
        Me.LabelLogBeta_Pt.TabIndex = 36
        Me.LabelLogBeta_Pt.Text = "Yt (threshold)"
        '
        'FrameLogBeta_Beta
        '
        Me.FrameLogBeta_Beta.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLogBeta_Beta.Controls.Add(Me.CheckLogBeta_Beta_Fit)
        Me.FrameLogBeta_Beta.Controls.Add(Me.txtLogBeta_beta_Final)
        Me.FrameLogBeta_Beta.Controls.Add(Me.txtLogBeta_beta_Initial)
        Me.FrameLogBeta_Beta.Controls.Add(Me.LabelLogBeta_beta)
        Me.FrameLogBeta_Beta.Controls.Add(Me.LabelLogbeta_Skewness)
        Me.FrameLogBeta_Beta.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameLogBeta_Beta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLogBeta_Beta.Location = New System.Drawing.Point(32, 384)
        Me.FrameLogBeta_Beta.Name = "FrameLogBeta_Beta"
        Me.FrameLogBeta_Beta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLogBeta_Beta.Size = New System.Drawing.Size(337, 25)
        Me.FrameLogBeta_Beta.TabIndex = 28
        '
        'CheckLogBeta_Beta_Fit
        '
        Me.CheckLogBeta_Beta_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLogBeta_Beta_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLogBeta_Beta_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLogBeta_Beta_Fit.Location = New System.Drawing.Point(8, 1)
        Me.CheckLogBeta_Beta_Fit.Name = "CheckLogBeta_Beta_Fit"
        Me.CheckLogBeta_Beta_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLogBeta_Beta_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckLogBeta_Beta_Fit.TabIndex = 29
        Me.CheckLogBeta_Beta_Fit.Text = "Check1"
        Me.CheckLogBeta_Beta_Fit.UseVisualStyleBackColor = False
        '
        'txtLogBeta_beta_Final
        '
        Me.txtLogBeta_beta_Final.AcceptsReturn = True
        Me.txtLogBeta_beta_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_beta_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_beta_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_beta_Final.Location = New System.Drawing.Point(248, 0)
        Me.txtLogBeta_beta_Final.MaxLength = 0
        Me.txtLogBeta_beta_Final.Name = "txtLogBeta_beta_Final"
        Me.txtLogBeta_beta_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_beta_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_beta_Final.TabIndex = 33
        Me.txtLogBeta_beta_Final.TabStop = False
        Me.txtLogBeta_beta_Final.Text = "1"
        '
        'txtLogBeta_beta_Initial
        '
        Me.txtLogBeta_beta_Initial.AcceptsReturn = True
        Me.txtLogBeta_beta_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_beta_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_beta_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_beta_Initial.Location = New System.Drawing.Point(176, 0)
        Me.txtLogBeta_beta_Initial.MaxLength = 0
        Me.txtLogBeta_beta_Initial.Name = "txtLogBeta_beta_Initial"
        Me.txtLogBeta_beta_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_beta_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_beta_Initial.TabIndex = 32
        Me.txtLogBeta_beta_Initial.Text = "1"
        '
        'LabelLogBeta_beta
        '
        Me.LabelLogBeta_beta.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_beta.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_beta.Font = New System.Drawing.Font("Symbol", 9.75!)
        Me.LabelLogBeta_beta.ForeColor = System.Drawing.Color.Black
        Me.LabelLogBeta_beta.Location = New System.Drawing.Point(24, 1)
        Me.LabelLogBeta_beta.Name = "LabelLogBeta_beta"
        Me.LabelLogBeta_beta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_beta.Size = New System.Drawing.Size(17, 17)
        Me.LabelLogBeta_beta.TabIndex = 31
        Me.LabelLogBeta_beta.Text = "b"
        '
        'LabelLogbeta_Skewness
        '
        Me.LabelLogbeta_Skewness.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogbeta_Skewness.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogbeta_Skewness.ForeColor = System.Drawing.Color.Black
        Me.LabelLogbeta_Skewness.Location = New System.Drawing.Point(40, 1)
        Me.LabelLogbeta_Skewness.Name = "LabelLogbeta_Skewness"
        Me.LabelLogbeta_Skewness.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogbeta_Skewness.Size = New System.Drawing.Size(65, 17)
        Me.LabelLogbeta_Skewness.TabIndex = 30
        Me.LabelLogbeta_Skewness.Text = "(skewness)"
        '
        'FrameLogBeta_Po
        '
        Me.FrameLogBeta_Po.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLogBeta_Po.Controls.Add(Me.CheckLogBeta_Po_Fit)
        Me.FrameLogBeta_Po.Controls.Add(Me.txtLogBeta_Po_Final)
        Me.FrameLogBeta_Po.Controls.Add(Me.txtLogBeta_Po_Initial)
        Me.FrameLogBeta_Po.Controls.Add(Me.LabelLogBeta_Po_Unit)
        Me.FrameLogBeta_Po.Controls.Add(Me.LabelLogBeta_Po)
        Me.FrameLogBeta_Po.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameLogBeta_Po.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLogBeta_Po.Location = New System.Drawing.Point(32, 352)
        Me.FrameLogBeta_Po.Name = "FrameLogBeta_Po"
        Me.FrameLogBeta_Po.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLogBeta_Po.Size = New System.Drawing.Size(337, 25)
        Me.FrameLogBeta_Po.TabIndex = 22
        '
        'CheckLogBeta_Po_Fit
        '
        Me.CheckLogBeta_Po_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLogBeta_Po_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLogBeta_Po_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLogBeta_Po_Fit.Location = New System.Drawing.Point(8, 3)
        Me.CheckLogBeta_Po_Fit.Name = "CheckLogBeta_Po_Fit"
        Me.CheckLogBeta_Po_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLogBeta_Po_Fit.Size = New System.Drawing.Size(13, 17)
        Me.CheckLogBeta_Po_Fit.TabIndex = 23
        Me.CheckLogBeta_Po_Fit.Text = "Check1"
        Me.CheckLogBeta_Po_Fit.UseVisualStyleBackColor = False
        '
        'txtLogBeta_Po_Final
        '
        Me.txtLogBeta_Po_Final.AcceptsReturn = True
        Me.txtLogBeta_Po_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Po_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Po_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Po_Final.Location = New System.Drawing.Point(248, 2)
        Me.txtLogBeta_Po_Final.MaxLength = 0
        Me.txtLogBeta_Po_Final.Name = "txtLogBeta_Po_Final"
        Me.txtLogBeta_Po_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Po_Final.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_Po_Final.TabIndex = 27
        Me.txtLogBeta_Po_Final.TabStop = False
        Me.txtLogBeta_Po_Final.Text = "0.01"
        '
        'txtLogBeta_Po_Initial
        '
        Me.txtLogBeta_Po_Initial.AcceptsReturn = True
        Me.txtLogBeta_Po_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogBeta_Po_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogBeta_Po_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogBeta_Po_Initial.Location = New System.Drawing.Point(176, 2)
        Me.txtLogBeta_Po_Initial.MaxLength = 0
        Me.txtLogBeta_Po_Initial.Name = "txtLogBeta_Po_Initial"
        Me.txtLogBeta_Po_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogBeta_Po_Initial.Size = New System.Drawing.Size(57, 20)
        Me.txtLogBeta_Po_Initial.TabIndex = 25
        Me.txtLogBeta_Po_Initial.Text = "0.01"
        '
        'LabelLogBeta_Po_Unit
        '
        Me.LabelLogBeta_Po_Unit.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_Po_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_Po_Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelLogBeta_Po_Unit.Location = New System.Drawing.Point(136, 3)
        Me.LabelLogBeta_Po_Unit.Name = "LabelLogBeta_Po_Unit"
        Me.LabelLogBeta_Po_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_Po_Unit.Size = New System.Drawing.Size(41, 17)
        Me.LabelLogBeta_Po_Unit.TabIndex = 26
        Me.LabelLogBeta_Po_Unit.Text = "(unit)"
        '
        'LabelLogBeta_Po
        '
        Me.LabelLogBeta_Po.BackColor = System.Drawing.Color.Transparent
        Me.LabelLogBeta_Po.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelLogBeta_Po.ForeColor = System.Drawing.Color.Black
        Me.LabelLogBeta_Po.Location = New System.Drawing.Point(24, 3)
        Me.LabelLogBeta_Po.Name = "LabelLogBeta_Po"
        Me.LabelLogBeta_Po.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelLogBeta_Po.Size = New System.Drawing.Size(89, 17)
        Me.LabelLogBeta_Po.TabIndex = 24
        Me.LabelLogBeta_Po.Text = "Yo (magnitude)"
        '
        'pict_LogBeta_treshold_Min
        '
        Me.pict_LogBeta_treshold_Min.BackColor = System.Drawing.SystemColors.Window
        Me.pict_LogBeta_treshold_Min.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_LogBeta_treshold_Min.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_LogBeta_treshold_Min.Image = CType(resources.GetObject("pict_LogBeta_treshold_Min.Image"), System.Drawing.Image)
        Me.pict_LogBeta_treshold_Min.Location = New System.Drawing.Point(54, 220)
        Me.pict_LogBeta_treshold_Min.Name = "pict_LogBeta_treshold_Min"
        Me.pict_LogBeta_treshold_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_LogBeta_treshold_Min.Size = New System.Drawing.Size(149, 25)
        Me.pict_LogBeta_treshold_Min.TabIndex = 4
        Me.pict_LogBeta_treshold_Min.TabStop = False
        '
        'optionLogBeta_NoThreshold
        '
        Me.optionLogBeta_NoThreshold.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.optionLogBeta_NoThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLogBeta_NoThreshold.ForeColor = System.Drawing.Color.Black
        Me.optionLogBeta_NoThreshold.Location = New System.Drawing.Point(296, 180)
        Me.optionLogBeta_NoThreshold.Name = "optionLogBeta_NoThreshold"
        Me.optionLogBeta_NoThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLogBeta_NoThreshold.Size = New System.Drawing.Size(109, 17)
        Me.optionLogBeta_NoThreshold.TabIndex = 2
        Me.optionLogBeta_NoThreshold.TabStop = True
        Me.optionLogBeta_NoThreshold.Text = "no threshold"
        Me.optionLogBeta_NoThreshold.UseVisualStyleBackColor = False
        '
        'optionLogBeta_Threshold_SMin
        '
        Me.optionLogBeta_Threshold_SMin.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.optionLogBeta_Threshold_SMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLogBeta_Threshold_SMin.ForeColor = System.Drawing.Color.Black
        Me.optionLogBeta_Threshold_SMin.Location = New System.Drawing.Point(152, 180)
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
        Me.optionLogBeta_Threshold_SMax.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.optionLogBeta_Threshold_SMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLogBeta_Threshold_SMax.ForeColor = System.Drawing.Color.Black
        Me.optionLogBeta_Threshold_SMax.Location = New System.Drawing.Point(16, 180)
        Me.optionLogBeta_Threshold_SMax.Name = "optionLogBeta_Threshold_SMax"
        Me.optionLogBeta_Threshold_SMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionLogBeta_Threshold_SMax.Size = New System.Drawing.Size(105, 17)
        Me.optionLogBeta_Threshold_SMax.TabIndex = 0
        Me.optionLogBeta_Threshold_SMax.TabStop = True
        Me.optionLogBeta_Threshold_SMax.Text = "threshold Smax"
        Me.optionLogBeta_Threshold_SMax.UseVisualStyleBackColor = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(280, 224)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(81, 25)
        Me.cmdValidate.TabIndex = 7
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'Pict_Logbeta_general
        '
        Me.Pict_Logbeta_general.BackColor = System.Drawing.SystemColors.Window
        Me.Pict_Logbeta_general.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pict_Logbeta_general.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Pict_Logbeta_general.Image = CType(resources.GetObject("Pict_Logbeta_general.Image"), System.Drawing.Image)
        Me.Pict_Logbeta_general.Location = New System.Drawing.Point(10, 204)
        Me.Pict_Logbeta_general.Name = "Pict_Logbeta_general"
        Me.Pict_Logbeta_general.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pict_Logbeta_general.Size = New System.Drawing.Size(237, 57)
        Me.Pict_Logbeta_general.TabIndex = 3
        Me.Pict_Logbeta_general.TabStop = False
        '
        'pict_LogBeta_treshold_Max
        '
        Me.pict_LogBeta_treshold_Max.BackColor = System.Drawing.Color.White
        Me.pict_LogBeta_treshold_Max.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_LogBeta_treshold_Max.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_LogBeta_treshold_Max.Image = CType(resources.GetObject("pict_LogBeta_treshold_Max.Image"), System.Drawing.Image)
        Me.pict_LogBeta_treshold_Max.Location = New System.Drawing.Point(56, 220)
        Me.pict_LogBeta_treshold_Max.Name = "pict_LogBeta_treshold_Max"
        Me.pict_LogBeta_treshold_Max.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_LogBeta_treshold_Max.Size = New System.Drawing.Size(145, 25)
        Me.pict_LogBeta_treshold_Max.TabIndex = 5
        Me.pict_LogBeta_treshold_Max.TabStop = False
        '
        'FrameWeigth
        '
        Me.FrameWeigth.BackColor = System.Drawing.SystemColors.Control
        Me.FrameWeigth.Controls.Add(Me._OptionWeigth_1)
        Me.FrameWeigth.Controls.Add(Me._OptionWeigth_0)
        Me.FrameWeigth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameWeigth.Location = New System.Drawing.Point(4, 444)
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
        'ImageThreshold_Smax
        '
        Me.ImageThreshold_Smax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageThreshold_Smax.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageThreshold_Smax.Image = CType(resources.GetObject("ImageThreshold_Smax.Image"), System.Drawing.Image)
        Me.ImageThreshold_Smax.Location = New System.Drawing.Point(0, 4)
        Me.ImageThreshold_Smax.Name = "ImageThreshold_Smax"
        Me.ImageThreshold_Smax.Size = New System.Drawing.Size(135, 175)
        Me.ImageThreshold_Smax.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageThreshold_Smax.TabIndex = 53
        Me.ImageThreshold_Smax.TabStop = False
        '
        'ImageThreshold_Smin
        '
        Me.ImageThreshold_Smin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageThreshold_Smin.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageThreshold_Smin.Image = CType(resources.GetObject("ImageThreshold_Smin.Image"), System.Drawing.Image)
        Me.ImageThreshold_Smin.Location = New System.Drawing.Point(136, 4)
        Me.ImageThreshold_Smin.Name = "ImageThreshold_Smin"
        Me.ImageThreshold_Smin.Size = New System.Drawing.Size(135, 175)
        Me.ImageThreshold_Smin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageThreshold_Smin.TabIndex = 54
        Me.ImageThreshold_Smin.TabStop = False
        '
        'Label_Details_Cste_a
        '
        Me.Label_Details_Cste_a.BackColor = System.Drawing.Color.Transparent
        Me.Label_Details_Cste_a.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Details_Cste_a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Details_Cste_a.Location = New System.Drawing.Point(8, 260)
        Me.Label_Details_Cste_a.Name = "Label_Details_Cste_a"
        Me.Label_Details_Cste_a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Details_Cste_a.Size = New System.Drawing.Size(201, 17)
        Me.Label_Details_Cste_a.TabIndex = 8
        Me.Label_Details_Cste_a.Text = "constant a is as Yo is the slope at X=0.5"
        '
        'ImageNoThreshold
        '
        Me.ImageNoThreshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageNoThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageNoThreshold.Image = CType(resources.GetObject("ImageNoThreshold.Image"), System.Drawing.Image)
        Me.ImageNoThreshold.Location = New System.Drawing.Point(272, 4)
        Me.ImageNoThreshold.Name = "ImageNoThreshold"
        Me.ImageNoThreshold.Size = New System.Drawing.Size(135, 175)
        Me.ImageNoThreshold.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageNoThreshold.TabIndex = 55
        Me.ImageNoThreshold.TabStop = False
        '
        'lblInitial
        '
        Me.lblInitial.Location = New System.Drawing.Point(208, 278)
        Me.lblInitial.Name = "lblInitial"
        Me.lblInitial.Size = New System.Drawing.Size(117, 17)
        Me.lblInitial.TabIndex = 56
        Me.lblInitial.Text = "initial                  final"
        '
        'frmGEN_Fit_LogBeta
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(858, 483)
        Me.Controls.Add(Me.lblInitial)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.cmddefault)
        Me.Controls.Add(Me.CheckAll)
        Me.Controls.Add(Me.FrameLogBeta_Smax)
        Me.Controls.Add(Me.FrameLogBeta_Smin)
        Me.Controls.Add(Me.PictureXadim)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.FrameLogBeta_So)
        Me.Controls.Add(Me.FrameLogBeta_Pt)
        Me.Controls.Add(Me.FrameLogBeta_Beta)
        Me.Controls.Add(Me.FrameLogBeta_Po)
        Me.Controls.Add(Me.pict_LogBeta_treshold_Min)
        Me.Controls.Add(Me.optionLogBeta_NoThreshold)
        Me.Controls.Add(Me.optionLogBeta_Threshold_SMin)
        Me.Controls.Add(Me.optionLogBeta_Threshold_SMax)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.Pict_Logbeta_general)
        Me.Controls.Add(Me.pict_LogBeta_treshold_Max)
        Me.Controls.Add(Me.FrameWeigth)
        Me.Controls.Add(Me.ImageThreshold_Smax)
        Me.Controls.Add(Me.ImageThreshold_Smin)
        Me.Controls.Add(Me.Label_Details_Cste_a)
        Me.Controls.Add(Me.ImageNoThreshold)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Fit_LogBeta"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "87"
        Me.Text = "curve fitting LogBeta"
        Me.FrameLogBeta_Smax.ResumeLayout(False)
        Me.FrameLogBeta_Smax.PerformLayout()
        Me.FrameLogBeta_Smin.ResumeLayout(False)
        Me.FrameLogBeta_Smin.PerformLayout()
        CType(Me.PictureXadim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameLogBeta_So.ResumeLayout(False)
        Me.FrameLogBeta_So.PerformLayout()
        Me.FrameLogBeta_Pt.ResumeLayout(False)
        Me.FrameLogBeta_Pt.PerformLayout()
        Me.FrameLogBeta_Beta.ResumeLayout(False)
        Me.FrameLogBeta_Beta.PerformLayout()
        Me.FrameLogBeta_Po.ResumeLayout(False)
        Me.FrameLogBeta_Po.PerformLayout()
        CType(Me.pict_LogBeta_treshold_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_Logbeta_general, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict_LogBeta_treshold_Max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameWeigth.ResumeLayout(False)
        CType(Me.ImageThreshold_Smax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageThreshold_Smin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
