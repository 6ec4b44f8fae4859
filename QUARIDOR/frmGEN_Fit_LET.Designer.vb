<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_LET
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show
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
	Public WithEvents Picture As System.Windows.Forms.PictureBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents pictX As System.Windows.Forms.PictureBox
	Public WithEvents optionDirect As System.Windows.Forms.RadioButton
	Public WithEvents optionComplementary As System.Windows.Forms.RadioButton
	Public WithEvents _Picture2_0 As System.Windows.Forms.PictureBox
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents checkIncreasing As System.Windows.Forms.CheckBox
    Public WithEvents checkPositif As System.Windows.Forms.CheckBox
    Public WithEvents FrameConstrains As System.Windows.Forms.GroupBox
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents checkL_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkT_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtL_initial As System.Windows.Forms.TextBox
    Public WithEvents txtT_initial As System.Windows.Forms.TextBox
    Public WithEvents txtL_final As System.Windows.Forms.TextBox
    Public WithEvents txtT_final As System.Windows.Forms.TextBox
    Public WithEvents checkE_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkYMax_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtE_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtYMax_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtE_final As System.Windows.Forms.TextBox
    Public WithEvents txtYMax_final As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents FrameHome As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_LET))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.pictX = New System.Windows.Forms.PictureBox()
        Me.optionDirect = New System.Windows.Forms.RadioButton()
        Me.optionComplementary = New System.Windows.Forms.RadioButton()
        Me._Picture2_0 = New System.Windows.Forms.PictureBox()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.FrameConstrains = New System.Windows.Forms.GroupBox()
        Me.checkIncreasing = New System.Windows.Forms.CheckBox()
        Me.checkPositif = New System.Windows.Forms.CheckBox()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.FrameHome = New System.Windows.Forms.GroupBox()
        Me.CheckAll = New System.Windows.Forms.CheckBox()
        Me.checkL_Fit = New System.Windows.Forms.CheckBox()
        Me.checkT_Fit = New System.Windows.Forms.CheckBox()
        Me.txtL_initial = New System.Windows.Forms.TextBox()
        Me.txtT_initial = New System.Windows.Forms.TextBox()
        Me.txtL_final = New System.Windows.Forms.TextBox()
        Me.txtT_final = New System.Windows.Forms.TextBox()
        Me.checkE_Fit = New System.Windows.Forms.CheckBox()
        Me.checkYMax_Fit = New System.Windows.Forms.CheckBox()
        Me.txtE_Initial = New System.Windows.Forms.TextBox()
        Me.txtYMax_Initial = New System.Windows.Forms.TextBox()
        Me.txtE_final = New System.Windows.Forms.TextBox()
        Me.txtYMax_final = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Picture2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConstrains.SuspendLayout()
        Me.FrameHome.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture
        '
        Me.Picture.BackColor = System.Drawing.Color.Transparent
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture.Image = CType(resources.GetObject("Picture.Image"), System.Drawing.Image)
        Me.Picture.Location = New System.Drawing.Point(112, 40)
        Me.Picture.Name = "Picture"
        Me.Picture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture.Size = New System.Drawing.Size(97, 97)
        Me.Picture.TabIndex = 3
        Me.Picture.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.Transparent
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(8, 40)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(97, 97)
        Me.Picture1.TabIndex = 1
        Me.Picture1.TabStop = False
        '
        'pictX
        '
        Me.pictX.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.pictX.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictX.Image = CType(resources.GetObject("pictX.Image"), System.Drawing.Image)
        Me.pictX.Location = New System.Drawing.Point(16, 160)
        Me.pictX.Name = "pictX"
        Me.pictX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictX.Size = New System.Drawing.Size(185, 25)
        Me.pictX.TabIndex = 6
        Me.pictX.TabStop = False
        '
        'optionDirect
        '
        Me.optionDirect.BackColor = System.Drawing.SystemColors.Control
        Me.optionDirect.Checked = True
        Me.optionDirect.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionDirect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionDirect.Location = New System.Drawing.Point(32, 139)
        Me.optionDirect.Name = "optionDirect"
        Me.optionDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionDirect.Size = New System.Drawing.Size(57, 17)
        Me.optionDirect.TabIndex = 4
        Me.optionDirect.TabStop = True
        Me.optionDirect.Text = "Y(X)"
        Me.optionDirect.UseVisualStyleBackColor = False
        '
        'optionComplementary
        '
        Me.optionComplementary.BackColor = System.Drawing.SystemColors.Control
        Me.optionComplementary.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionComplementary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionComplementary.Location = New System.Drawing.Point(128, 139)
        Me.optionComplementary.Name = "optionComplementary"
        Me.optionComplementary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionComplementary.Size = New System.Drawing.Size(65, 17)
        Me.optionComplementary.TabIndex = 5
        Me.optionComplementary.TabStop = True
        Me.optionComplementary.Text = "Y (1-X )"
        Me.optionComplementary.UseVisualStyleBackColor = False
        '
        '_Picture2_0
        '
        Me._Picture2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Picture2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Picture2_0.Image = CType(resources.GetObject("_Picture2_0.Image"), System.Drawing.Image)
        Me._Picture2_0.Location = New System.Drawing.Point(8, 40)
        Me._Picture2_0.Name = "_Picture2_0"
        Me._Picture2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture2_0.Size = New System.Drawing.Size(1, 97)
        Me._Picture2_0.TabIndex = 2
        Me._Picture2_0.TabStop = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Info
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(128, 496)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(65, 25)
        Me.cmdAccept.TabIndex = 31
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'FrameConstrains
        '
        Me.FrameConstrains.BackColor = System.Drawing.SystemColors.Control
        Me.FrameConstrains.Controls.Add(Me.checkIncreasing)
        Me.FrameConstrains.Controls.Add(Me.checkPositif)
        Me.FrameConstrains.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameConstrains.Location = New System.Drawing.Point(8, 438)
        Me.FrameConstrains.Name = "FrameConstrains"
        Me.FrameConstrains.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameConstrains.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConstrains.Size = New System.Drawing.Size(201, 49)
        Me.FrameConstrains.TabIndex = 26
        Me.FrameConstrains.TabStop = False
        Me.FrameConstrains.Text = "constraints"
        '
        'checkIncreasing
        '
        Me.checkIncreasing.BackColor = System.Drawing.SystemColors.Control
        Me.checkIncreasing.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkIncreasing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkIncreasing.Location = New System.Drawing.Point(104, 24)
        Me.checkIncreasing.Name = "checkIncreasing"
        Me.checkIncreasing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkIncreasing.Size = New System.Drawing.Size(89, 17)
        Me.checkIncreasing.TabIndex = 28
        Me.checkIncreasing.Text = "Y monotonic"
        Me.checkIncreasing.UseVisualStyleBackColor = False
        '
        'checkPositif
        '
        Me.checkPositif.BackColor = System.Drawing.SystemColors.Control
        Me.checkPositif.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPositif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPositif.Location = New System.Drawing.Point(16, 24)
        Me.checkPositif.Name = "checkPositif"
        Me.checkPositif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPositif.Size = New System.Drawing.Size(65, 17)
        Me.checkPositif.TabIndex = 27
        Me.checkPositif.Text = "Y > 0"
        Me.checkPositif.UseVisualStyleBackColor = False
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Info
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(24, 496)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(65, 25)
        Me.cmdCalculate.TabIndex = 30
        Me.cmdCalculate.Text = "calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'FrameHome
        '
        Me.FrameHome.BackColor = System.Drawing.SystemColors.Control
        Me.FrameHome.Controls.Add(Me.CheckAll)
        Me.FrameHome.Controls.Add(Me.checkL_Fit)
        Me.FrameHome.Controls.Add(Me.checkT_Fit)
        Me.FrameHome.Controls.Add(Me.txtL_initial)
        Me.FrameHome.Controls.Add(Me.txtT_initial)
        Me.FrameHome.Controls.Add(Me.txtL_final)
        Me.FrameHome.Controls.Add(Me.txtT_final)
        Me.FrameHome.Controls.Add(Me.checkE_Fit)
        Me.FrameHome.Controls.Add(Me.checkYMax_Fit)
        Me.FrameHome.Controls.Add(Me.txtE_Initial)
        Me.FrameHome.Controls.Add(Me.txtYMax_Initial)
        Me.FrameHome.Controls.Add(Me.txtE_final)
        Me.FrameHome.Controls.Add(Me.txtYMax_final)
        Me.FrameHome.Controls.Add(Me.Label7)
        Me.FrameHome.Controls.Add(Me.Label4)
        Me.FrameHome.Controls.Add(Me.Label5)
        Me.FrameHome.Controls.Add(Me.Label2)
        Me.FrameHome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameHome.Location = New System.Drawing.Point(8, 223)
        Me.FrameHome.Name = "FrameHome"
        Me.FrameHome.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHome.Size = New System.Drawing.Size(201, 209)
        Me.FrameHome.TabIndex = 9
        Me.FrameHome.TabStop = False
        Me.FrameHome.Text = "parameters"
        '
        'CheckAll
        '
        Me.CheckAll.BackColor = System.Drawing.SystemColors.Control
        Me.CheckAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAll.Location = New System.Drawing.Point(8, 15)
        Me.CheckAll.Name = "CheckAll"
        Me.CheckAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckAll.Size = New System.Drawing.Size(117, 17)
        Me.CheckAll.TabIndex = 26
        Me.CheckAll.Text = "Select/Unselect all"
        Me.CheckAll.UseVisualStyleBackColor = False
        '
        'checkL_Fit
        '
        Me.checkL_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkL_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkL_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkL_Fit.Location = New System.Drawing.Point(18, 93)
        Me.checkL_Fit.Name = "checkL_Fit"
        Me.checkL_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkL_Fit.Size = New System.Drawing.Size(49, 17)
        Me.checkL_Fit.TabIndex = 15
        Me.checkL_Fit.Text = "L"
        Me.checkL_Fit.UseVisualStyleBackColor = False
        '
        'checkT_Fit
        '
        Me.checkT_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkT_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkT_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkT_Fit.Location = New System.Drawing.Point(18, 178)
        Me.checkT_Fit.Name = "checkT_Fit"
        Me.checkT_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkT_Fit.Size = New System.Drawing.Size(49, 17)
        Me.checkT_Fit.TabIndex = 23
        Me.checkT_Fit.Text = "T"
        Me.checkT_Fit.UseVisualStyleBackColor = False
        '
        'txtL_initial
        '
        Me.txtL_initial.AcceptsReturn = True
        Me.txtL_initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtL_initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL_initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL_initial.Location = New System.Drawing.Point(80, 90)
        Me.txtL_initial.MaxLength = 0
        Me.txtL_initial.Name = "txtL_initial"
        Me.txtL_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL_initial.Size = New System.Drawing.Size(49, 20)
        Me.txtL_initial.TabIndex = 16
        Me.txtL_initial.Text = "0"
        '
        'txtT_initial
        '
        Me.txtT_initial.AcceptsReturn = True
        Me.txtT_initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtT_initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtT_initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtT_initial.Location = New System.Drawing.Point(80, 178)
        Me.txtT_initial.MaxLength = 0
        Me.txtT_initial.Name = "txtT_initial"
        Me.txtT_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtT_initial.Size = New System.Drawing.Size(49, 20)
        Me.txtT_initial.TabIndex = 24
        Me.txtT_initial.Text = "1"
        '
        'txtL_final
        '
        Me.txtL_final.AcceptsReturn = True
        Me.txtL_final.BackColor = System.Drawing.SystemColors.Window
        Me.txtL_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtL_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtL_final.Location = New System.Drawing.Point(136, 90)
        Me.txtL_final.MaxLength = 0
        Me.txtL_final.Name = "txtL_final"
        Me.txtL_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtL_final.Size = New System.Drawing.Size(57, 20)
        Me.txtL_final.TabIndex = 17
        Me.txtL_final.TabStop = False
        Me.txtL_final.Text = "0"
        '
        'txtT_final
        '
        Me.txtT_final.AcceptsReturn = True
        Me.txtT_final.BackColor = System.Drawing.SystemColors.Window
        Me.txtT_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtT_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtT_final.Location = New System.Drawing.Point(136, 178)
        Me.txtT_final.MaxLength = 0
        Me.txtT_final.Name = "txtT_final"
        Me.txtT_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtT_final.Size = New System.Drawing.Size(57, 20)
        Me.txtT_final.TabIndex = 25
        Me.txtT_final.TabStop = False
        Me.txtT_final.Text = "1"
        '
        'checkE_Fit
        '
        Me.checkE_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkE_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkE_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkE_Fit.Location = New System.Drawing.Point(18, 130)
        Me.checkE_Fit.Name = "checkE_Fit"
        Me.checkE_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkE_Fit.Size = New System.Drawing.Size(49, 23)
        Me.checkE_Fit.TabIndex = 19
        Me.checkE_Fit.Text = "E"
        Me.checkE_Fit.UseVisualStyleBackColor = False
        '
        'checkYMax_Fit
        '
        Me.checkYMax_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkYMax_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkYMax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkYMax_Fit.Location = New System.Drawing.Point(18, 50)
        Me.checkYMax_Fit.Name = "checkYMax_Fit"
        Me.checkYMax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkYMax_Fit.Size = New System.Drawing.Size(56, 20)
        Me.checkYMax_Fit.TabIndex = 11
        Me.checkYMax_Fit.Text = "Ymax"
        Me.checkYMax_Fit.UseVisualStyleBackColor = False
        '
        'txtE_Initial
        '
        Me.txtE_Initial.AcceptsReturn = True
        Me.txtE_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtE_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtE_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtE_Initial.Location = New System.Drawing.Point(80, 130)
        Me.txtE_Initial.MaxLength = 0
        Me.txtE_Initial.Name = "txtE_Initial"
        Me.txtE_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtE_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtE_Initial.TabIndex = 20
        Me.txtE_Initial.Text = "2"
        '
        'txtYMax_Initial
        '
        Me.txtYMax_Initial.AcceptsReturn = True
        Me.txtYMax_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtYMax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYMax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYMax_Initial.Location = New System.Drawing.Point(80, 50)
        Me.txtYMax_Initial.MaxLength = 0
        Me.txtYMax_Initial.Name = "txtYMax_Initial"
        Me.txtYMax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYMax_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtYMax_Initial.TabIndex = 12
        Me.txtYMax_Initial.Text = "1"
        '
        'txtE_final
        '
        Me.txtE_final.AcceptsReturn = True
        Me.txtE_final.BackColor = System.Drawing.SystemColors.Window
        Me.txtE_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtE_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtE_final.Location = New System.Drawing.Point(136, 130)
        Me.txtE_final.MaxLength = 0
        Me.txtE_final.Name = "txtE_final"
        Me.txtE_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtE_final.Size = New System.Drawing.Size(57, 20)
        Me.txtE_final.TabIndex = 21
        Me.txtE_final.TabStop = False
        '
        'txtYMax_final
        '
        Me.txtYMax_final.AcceptsReturn = True
        Me.txtYMax_final.BackColor = System.Drawing.SystemColors.Window
        Me.txtYMax_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYMax_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYMax_final.Location = New System.Drawing.Point(136, 50)
        Me.txtYMax_final.MaxLength = 0
        Me.txtYMax_final.Name = "txtYMax_final"
        Me.txtYMax_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYMax_final.Size = New System.Drawing.Size(57, 20)
        Me.txtYMax_final.TabIndex = 13
        Me.txtYMax_final.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(129, 17)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "elevation"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(15, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(129, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "lower part (Y=0)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(14, 161)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(153, 17)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "upper part (Y=Ymax)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(18, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(169, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "fit                  initial           result"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(80, 448)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(65, 25)
        Me.cmdValidate.TabIndex = 29
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "Command1"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(193, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "- slopes calculated with Y*=Y/Ymax"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(193, 17)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "- values in graph (edit) units"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(72, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 33)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "L.E.T."
        '
        'frmGEN_Fit_LET
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(215, 528)
        Me.Controls.Add(Me.Picture)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.pictX)
        Me.Controls.Add(Me.optionDirect)
        Me.Controls.Add(Me.optionComplementary)
        Me.Controls.Add(Me._Picture2_0)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.FrameConstrains)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.FrameHome)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Fit_LET"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "20"
        Me.Text = "curve fitting"
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Picture2_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConstrains.ResumeLayout(False)
        Me.FrameHome.ResumeLayout(False)
        Me.FrameHome.PerformLayout()
        Me.ResumeLayout(False)

    End Sub 'frmGEN_Fit_LET
#End Region 

    Public WithEvents CheckAll As System.Windows.Forms.CheckBox
End Class
