<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_ModPower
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
    Public WithEvents pictX As System.Windows.Forms.PictureBox
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents checkIncreasing As System.Windows.Forms.CheckBox
    Public WithEvents checkPositif As System.Windows.Forms.CheckBox
    Public WithEvents FrameConstrains As System.Windows.Forms.GroupBox
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents checkH_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkV_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtH_initial As System.Windows.Forms.TextBox
    Public WithEvents txtV_initial As System.Windows.Forms.TextBox
    Public WithEvents txtH_final As System.Windows.Forms.TextBox
    Public WithEvents txtV_final As System.Windows.Forms.TextBox
    Public WithEvents checkAlpha_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkYMax_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtAlpha_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtYMax_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtAlpha_final As System.Windows.Forms.TextBox
    Public WithEvents txtYMax_final As System.Windows.Forms.TextBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_ModPower))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pictX = New System.Windows.Forms.PictureBox()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.FrameConstrains = New System.Windows.Forms.GroupBox()
        Me.checkIncreasing = New System.Windows.Forms.CheckBox()
        Me.checkPositif = New System.Windows.Forms.CheckBox()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.FrameHome = New System.Windows.Forms.GroupBox()
        Me.CheckAll = New System.Windows.Forms.CheckBox()
        Me.checkH_Fit = New System.Windows.Forms.CheckBox()
        Me.checkV_Fit = New System.Windows.Forms.CheckBox()
        Me.txtH_initial = New System.Windows.Forms.TextBox()
        Me.txtV_initial = New System.Windows.Forms.TextBox()
        Me.txtH_final = New System.Windows.Forms.TextBox()
        Me.txtV_final = New System.Windows.Forms.TextBox()
        Me.checkAlpha_Fit = New System.Windows.Forms.CheckBox()
        Me.checkYMax_Fit = New System.Windows.Forms.CheckBox()
        Me.txtAlpha_Initial = New System.Windows.Forms.TextBox()
        Me.txtYMax_Initial = New System.Windows.Forms.TextBox()
        Me.txtAlpha_final = New System.Windows.Forms.TextBox()
        Me.txtYMax_final = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.optionComplementary = New System.Windows.Forms.RadioButton()
        Me.optionDirect = New System.Windows.Forms.RadioButton()
        CType(Me.pictX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameConstrains.SuspendLayout()
        Me.FrameHome.SuspendLayout()
        Me.SuspendLayout()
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
        Me.pictX.TabIndex = 5
        Me.pictX.TabStop = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(8, 31)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(103, 104)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 1
        Me.Picture2.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(104, 31)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(105, 104)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 2
        Me.Picture1.TabStop = False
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
        Me.cmdAccept.TabIndex = 29
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'FrameConstrains
        '
        Me.FrameConstrains.BackColor = System.Drawing.SystemColors.Control
        Me.FrameConstrains.Controls.Add(Me.checkIncreasing)
        Me.FrameConstrains.Controls.Add(Me.checkPositif)
        Me.FrameConstrains.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameConstrains.Location = New System.Drawing.Point(8, 432)
        Me.FrameConstrains.Name = "FrameConstrains"
        Me.FrameConstrains.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameConstrains.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConstrains.Size = New System.Drawing.Size(201, 49)
        Me.FrameConstrains.TabIndex = 24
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
        Me.checkIncreasing.Size = New System.Drawing.Size(94, 17)
        Me.checkIncreasing.TabIndex = 26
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
        Me.checkPositif.TabIndex = 25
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
        Me.cmdCalculate.TabIndex = 28
        Me.cmdCalculate.Text = "calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'FrameHome
        '
        Me.FrameHome.BackColor = System.Drawing.SystemColors.Control
        Me.FrameHome.Controls.Add(Me.CheckAll)
        Me.FrameHome.Controls.Add(Me.checkH_Fit)
        Me.FrameHome.Controls.Add(Me.checkV_Fit)
        Me.FrameHome.Controls.Add(Me.txtH_initial)
        Me.FrameHome.Controls.Add(Me.txtV_initial)
        Me.FrameHome.Controls.Add(Me.txtH_final)
        Me.FrameHome.Controls.Add(Me.txtV_final)
        Me.FrameHome.Controls.Add(Me.checkAlpha_Fit)
        Me.FrameHome.Controls.Add(Me.checkYMax_Fit)
        Me.FrameHome.Controls.Add(Me.txtAlpha_Initial)
        Me.FrameHome.Controls.Add(Me.txtYMax_Initial)
        Me.FrameHome.Controls.Add(Me.txtAlpha_final)
        Me.FrameHome.Controls.Add(Me.txtYMax_final)
        Me.FrameHome.Controls.Add(Me.Label4)
        Me.FrameHome.Controls.Add(Me.Label5)
        Me.FrameHome.Controls.Add(Me.Label2)
        Me.FrameHome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameHome.Location = New System.Drawing.Point(8, 228)
        Me.FrameHome.Name = "FrameHome"
        Me.FrameHome.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHome.Size = New System.Drawing.Size(201, 197)
        Me.FrameHome.TabIndex = 8
        Me.FrameHome.TabStop = False
        Me.FrameHome.Text = "Parameters"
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
        Me.CheckAll.TabIndex = 24
        Me.CheckAll.Text = "Select/Unselect all"
        Me.CheckAll.UseVisualStyleBackColor = False
        '
        'checkH_Fit
        '
        Me.checkH_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkH_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkH_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkH_Fit.Location = New System.Drawing.Point(16, 121)
        Me.checkH_Fit.Name = "checkH_Fit"
        Me.checkH_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkH_Fit.Size = New System.Drawing.Size(49, 17)
        Me.checkH_Fit.TabIndex = 17
        Me.checkH_Fit.Text = "H"
        Me.checkH_Fit.UseVisualStyleBackColor = False
        '
        'checkV_Fit
        '
        Me.checkV_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkV_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkV_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkV_Fit.Location = New System.Drawing.Point(16, 170)
        Me.checkV_Fit.Name = "checkV_Fit"
        Me.checkV_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkV_Fit.Size = New System.Drawing.Size(49, 17)
        Me.checkV_Fit.TabIndex = 21
        Me.checkV_Fit.Text = "V"
        Me.checkV_Fit.UseVisualStyleBackColor = False
        '
        'txtH_initial
        '
        Me.txtH_initial.AcceptsReturn = True
        Me.txtH_initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtH_initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtH_initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtH_initial.Location = New System.Drawing.Point(80, 119)
        Me.txtH_initial.MaxLength = 0
        Me.txtH_initial.Name = "txtH_initial"
        Me.txtH_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtH_initial.Size = New System.Drawing.Size(49, 20)
        Me.txtH_initial.TabIndex = 18
        Me.txtH_initial.Text = "0"
        '
        'txtV_initial
        '
        Me.txtV_initial.AcceptsReturn = True
        Me.txtV_initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtV_initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtV_initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtV_initial.Location = New System.Drawing.Point(80, 168)
        Me.txtV_initial.MaxLength = 0
        Me.txtV_initial.Name = "txtV_initial"
        Me.txtV_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtV_initial.Size = New System.Drawing.Size(49, 20)
        Me.txtV_initial.TabIndex = 22
        Me.txtV_initial.Text = "1"
        '
        'txtH_final
        '
        Me.txtH_final.AcceptsReturn = True
        Me.txtH_final.BackColor = System.Drawing.SystemColors.Window
        Me.txtH_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtH_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtH_final.Location = New System.Drawing.Point(136, 119)
        Me.txtH_final.MaxLength = 0
        Me.txtH_final.Name = "txtH_final"
        Me.txtH_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtH_final.Size = New System.Drawing.Size(57, 20)
        Me.txtH_final.TabIndex = 19
        Me.txtH_final.TabStop = False
        Me.txtH_final.Text = "0"
        '
        'txtV_final
        '
        Me.txtV_final.AcceptsReturn = True
        Me.txtV_final.BackColor = System.Drawing.SystemColors.Window
        Me.txtV_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtV_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtV_final.Location = New System.Drawing.Point(136, 168)
        Me.txtV_final.MaxLength = 0
        Me.txtV_final.Name = "txtV_final"
        Me.txtV_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtV_final.Size = New System.Drawing.Size(57, 20)
        Me.txtV_final.TabIndex = 23
        Me.txtV_final.TabStop = False
        Me.txtV_final.Text = "1"
        '
        'checkAlpha_Fit
        '
        Me.checkAlpha_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkAlpha_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkAlpha_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkAlpha_Fit.Location = New System.Drawing.Point(16, 51)
        Me.checkAlpha_Fit.Name = "checkAlpha_Fit"
        Me.checkAlpha_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkAlpha_Fit.Size = New System.Drawing.Size(60, 18)
        Me.checkAlpha_Fit.TabIndex = 10
        Me.checkAlpha_Fit.Text = "alpha"
        Me.checkAlpha_Fit.UseVisualStyleBackColor = False
        '
        'checkYMax_Fit
        '
        Me.checkYMax_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkYMax_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkYMax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkYMax_Fit.Location = New System.Drawing.Point(16, 75)
        Me.checkYMax_Fit.Name = "checkYMax_Fit"
        Me.checkYMax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkYMax_Fit.Size = New System.Drawing.Size(61, 20)
        Me.checkYMax_Fit.TabIndex = 13
        Me.checkYMax_Fit.Text = "Ymax"
        Me.checkYMax_Fit.UseVisualStyleBackColor = False
        '
        'txtAlpha_Initial
        '
        Me.txtAlpha_Initial.AcceptsReturn = True
        Me.txtAlpha_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlpha_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlpha_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlpha_Initial.Location = New System.Drawing.Point(80, 51)
        Me.txtAlpha_Initial.MaxLength = 0
        Me.txtAlpha_Initial.Name = "txtAlpha_Initial"
        Me.txtAlpha_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlpha_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtAlpha_Initial.TabIndex = 11
        Me.txtAlpha_Initial.Text = "2"
        '
        'txtYMax_Initial
        '
        Me.txtYMax_Initial.AcceptsReturn = True
        Me.txtYMax_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtYMax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYMax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYMax_Initial.Location = New System.Drawing.Point(80, 75)
        Me.txtYMax_Initial.MaxLength = 0
        Me.txtYMax_Initial.Name = "txtYMax_Initial"
        Me.txtYMax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYMax_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtYMax_Initial.TabIndex = 14
        Me.txtYMax_Initial.Text = "1"
        '
        'txtAlpha_final
        '
        Me.txtAlpha_final.AcceptsReturn = True
        Me.txtAlpha_final.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlpha_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlpha_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlpha_final.Location = New System.Drawing.Point(136, 51)
        Me.txtAlpha_final.MaxLength = 0
        Me.txtAlpha_final.Name = "txtAlpha_final"
        Me.txtAlpha_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlpha_final.Size = New System.Drawing.Size(57, 20)
        Me.txtAlpha_final.TabIndex = 12
        Me.txtAlpha_final.TabStop = False
        '
        'txtYMax_final
        '
        Me.txtYMax_final.AcceptsReturn = True
        Me.txtYMax_final.BackColor = System.Drawing.SystemColors.Window
        Me.txtYMax_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYMax_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYMax_final.Location = New System.Drawing.Point(136, 75)
        Me.txtYMax_final.MaxLength = 0
        Me.txtYMax_final.Name = "txtYMax_final"
        Me.txtYMax_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYMax_final.Size = New System.Drawing.Size(57, 20)
        Me.txtYMax_final.TabIndex = 15
        Me.txtYMax_final.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(129, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "slope H at Y=0"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(153, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "slope V at Y=Y_max"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(169, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "fit                  initial               result"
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
        Me.cmdValidate.TabIndex = 27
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
        Me.Label1.TabIndex = 7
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
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "- values in graph (edit) units"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(193, 33)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = " modified power"
        '
        'optionComplementary
        '
        Me.optionComplementary.BackColor = System.Drawing.SystemColors.Control
        Me.optionComplementary.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionComplementary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionComplementary.Location = New System.Drawing.Point(128, 136)
        Me.optionComplementary.Name = "optionComplementary"
        Me.optionComplementary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionComplementary.Size = New System.Drawing.Size(65, 17)
        Me.optionComplementary.TabIndex = 4
        Me.optionComplementary.TabStop = True
        Me.optionComplementary.Text = "Y (1-X )"
        Me.optionComplementary.UseVisualStyleBackColor = False
        '
        'optionDirect
        '
        Me.optionDirect.BackColor = System.Drawing.SystemColors.Control
        Me.optionDirect.Checked = True
        Me.optionDirect.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionDirect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionDirect.Location = New System.Drawing.Point(32, 136)
        Me.optionDirect.Name = "optionDirect"
        Me.optionDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionDirect.Size = New System.Drawing.Size(57, 17)
        Me.optionDirect.TabIndex = 3
        Me.optionDirect.TabStop = True
        Me.optionDirect.Text = "Y(X)"
        Me.optionDirect.UseVisualStyleBackColor = False
        '
        'frmGEN_Fit_ModPower
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(215, 533)
        Me.Controls.Add(Me.pictX)
        Me.Controls.Add(Me.optionDirect)
        Me.Controls.Add(Me.optionComplementary)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Picture1)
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
        Me.Name = "frmGEN_Fit_ModPower"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "20"
        Me.Text = "curve fitting"
        CType(Me.pictX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameConstrains.ResumeLayout(False)
        Me.FrameHome.ResumeLayout(False)
        Me.FrameHome.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents CheckAll As System.Windows.Forms.CheckBox
    Public WithEvents optionComplementary As System.Windows.Forms.RadioButton
    Public WithEvents optionDirect As System.Windows.Forms.RadioButton
#End Region 
End Class
