<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyLog_RawData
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
    Public WithEvents cmdLoad_RawFile As System.Windows.Forms.Button
    Public WithEvents lblFileName_Pressure As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents optionPc_1 As System.Windows.Forms.RadioButton
    Public WithEvents optionLabjack As System.Windows.Forms.RadioButton
    Public WithEvents optionCampbell As System.Windows.Forms.RadioButton
    Public WithEvents frame_RawData As System.Windows.Forms.GroupBox
    Public WithEvents txtAverage_01 As System.Windows.Forms.TextBox
    Public WithEvents txtAverage_10 As System.Windows.Forms.TextBox
    Public WithEvents txtAverage_100 As System.Windows.Forms.TextBox
    Public WithEvents checkAverage As System.Windows.Forms.CheckBox
    Public WithEvents txtAverage_1 As System.Windows.Forms.TextBox
    Public WithEvents txtAverage_0 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents txtPc_1_Col_Total As System.Windows.Forms.TextBox
    Public WithEvents txtPc_1_Col_P As System.Windows.Forms.TextBox
    Public WithEvents txtPc_1_Frequency As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents frameFrequency As System.Windows.Forms.Label
    Public WithEvents framePc_1 As System.Windows.Forms.GroupBox
    Public WithEvents txtCamp_Col_P As System.Windows.Forms.TextBox
    Public WithEvents txtCamp_Col_Total As System.Windows.Forms.TextBox
    Public WithEvents txtCamp_Col_Min As System.Windows.Forms.TextBox
    Public WithEvents txtCamp_Col_s As System.Windows.Forms.TextBox
    Public WithEvents optionCamp_Time_frequency As System.Windows.Forms.RadioButton
    Public WithEvents optionCamp_Time_Col As System.Windows.Forms.RadioButton
    Public WithEvents txtCamp_Frequency As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents frameCampbell As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdLoad_RawFile = New System.Windows.Forms.Button()
        Me.lblFileName_Pressure = New System.Windows.Forms.Label()
        Me.frame_RawData = New System.Windows.Forms.GroupBox()
        Me.optionPc_1 = New System.Windows.Forms.RadioButton()
        Me.optionLabjack = New System.Windows.Forms.RadioButton()
        Me.optionCampbell = New System.Windows.Forms.RadioButton()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.txtAverage_01 = New System.Windows.Forms.TextBox()
        Me.txtAverage_10 = New System.Windows.Forms.TextBox()
        Me.txtAverage_100 = New System.Windows.Forms.TextBox()
        Me.checkAverage = New System.Windows.Forms.CheckBox()
        Me.txtAverage_1 = New System.Windows.Forms.TextBox()
        Me.txtAverage_0 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.framePc_1 = New System.Windows.Forms.GroupBox()
        Me.txtPc_1_Col_Total = New System.Windows.Forms.TextBox()
        Me.txtPc_1_Col_P = New System.Windows.Forms.TextBox()
        Me.txtPc_1_Frequency = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frameFrequency = New System.Windows.Forms.Label()
        Me.frameCampbell = New System.Windows.Forms.GroupBox()
        Me.txtCamp_Col_P = New System.Windows.Forms.TextBox()
        Me.txtCamp_Col_Total = New System.Windows.Forms.TextBox()
        Me.txtCamp_Col_Min = New System.Windows.Forms.TextBox()
        Me.txtCamp_Col_s = New System.Windows.Forms.TextBox()
        Me.optionCamp_Time_frequency = New System.Windows.Forms.RadioButton()
        Me.optionCamp_Time_Col = New System.Windows.Forms.RadioButton()
        Me.txtCamp_Frequency = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.frame_RawData.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.framePc_1.SuspendLayout()
        Me.frameCampbell.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdLoad_RawFile)
        Me.Frame1.Controls.Add(Me.lblFileName_Pressure)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, 424)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(225, 73)
        Me.Frame1.TabIndex = 41
        Me.Frame1.TabStop = False
        '
        'cmdLoad_RawFile
        '
        Me.cmdLoad_RawFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoad_RawFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoad_RawFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoad_RawFile.Location = New System.Drawing.Point(64, 16)
        Me.cmdLoad_RawFile.Name = "cmdLoad_RawFile"
        Me.cmdLoad_RawFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoad_RawFile.Size = New System.Drawing.Size(97, 25)
        Me.cmdLoad_RawFile.TabIndex = 42
        Me.cmdLoad_RawFile.Text = "load raw data"
        Me.cmdLoad_RawFile.UseVisualStyleBackColor = False
        '
        'lblFileName_Pressure
        '
        Me.lblFileName_Pressure.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblFileName_Pressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileName_Pressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileName_Pressure.Location = New System.Drawing.Point(8, 48)
        Me.lblFileName_Pressure.Name = "lblFileName_Pressure"
        Me.lblFileName_Pressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileName_Pressure.Size = New System.Drawing.Size(209, 17)
        Me.lblFileName_Pressure.TabIndex = 43
        '
        'frame_RawData
        '
        Me.frame_RawData.BackColor = System.Drawing.SystemColors.Control
        Me.frame_RawData.Controls.Add(Me.optionPc_1)
        Me.frame_RawData.Controls.Add(Me.optionLabjack)
        Me.frame_RawData.Controls.Add(Me.optionCampbell)
        Me.frame_RawData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame_RawData.Location = New System.Drawing.Point(0, 0)
        Me.frame_RawData.Name = "frame_RawData"
        Me.frame_RawData.Padding = New System.Windows.Forms.Padding(0)
        Me.frame_RawData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame_RawData.Size = New System.Drawing.Size(225, 49)
        Me.frame_RawData.TabIndex = 30
        Me.frame_RawData.TabStop = False
        Me.frame_RawData.Text = "raw data"
        '
        'optionPc_1
        '
        Me.optionPc_1.BackColor = System.Drawing.SystemColors.Control
        Me.optionPc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionPc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionPc_1.Location = New System.Drawing.Point(96, 24)
        Me.optionPc_1.Name = "optionPc_1"
        Me.optionPc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionPc_1.Size = New System.Drawing.Size(49, 17)
        Me.optionPc_1.TabIndex = 32
        Me.optionPc_1.TabStop = True
        Me.optionPc_1.Text = "Pc 1"
        Me.optionPc_1.UseVisualStyleBackColor = False
        '
        'optionLabjack
        '
        Me.optionLabjack.Location = New System.Drawing.Point(152, 24)
        Me.optionLabjack.Name = "optionLabjack"
        Me.optionLabjack.Size = New System.Drawing.Size(70, 17)
        Me.optionLabjack.TabIndex = 33
        Me.optionLabjack.Text = "LabJack"
        '
        'optionCampbell
        '
        Me.optionCampbell.BackColor = System.Drawing.SystemColors.Control
        Me.optionCampbell.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCampbell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCampbell.Location = New System.Drawing.Point(8, 24)
        Me.optionCampbell.Name = "optionCampbell"
        Me.optionCampbell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCampbell.Size = New System.Drawing.Size(73, 17)
        Me.optionCampbell.TabIndex = 31
        Me.optionCampbell.TabStop = True
        Me.optionCampbell.Text = "Campbell"
        Me.optionCampbell.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtAverage_01)
        Me.Frame4.Controls.Add(Me.txtAverage_10)
        Me.Frame4.Controls.Add(Me.txtAverage_100)
        Me.Frame4.Controls.Add(Me.checkAverage)
        Me.Frame4.Controls.Add(Me.txtAverage_1)
        Me.Frame4.Controls.Add(Me.txtAverage_0)
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(0, 240)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(225, 177)
        Me.Frame4.TabIndex = 7
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Pressure calculation"
        '
        'txtAverage_01
        '
        Me.txtAverage_01.AcceptsReturn = True
        Me.txtAverage_01.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverage_01.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverage_01.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverage_01.Location = New System.Drawing.Point(112, 48)
        Me.txtAverage_01.MaxLength = 0
        Me.txtAverage_01.Name = "txtAverage_01"
        Me.txtAverage_01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverage_01.Size = New System.Drawing.Size(65, 20)
        Me.txtAverage_01.TabIndex = 44
        Me.txtAverage_01.Text = "Text1"
        '
        'txtAverage_10
        '
        Me.txtAverage_10.AcceptsReturn = True
        Me.txtAverage_10.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverage_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverage_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverage_10.Location = New System.Drawing.Point(112, 120)
        Me.txtAverage_10.MaxLength = 0
        Me.txtAverage_10.Name = "txtAverage_10"
        Me.txtAverage_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverage_10.Size = New System.Drawing.Size(65, 20)
        Me.txtAverage_10.TabIndex = 12
        Me.txtAverage_10.Text = "Text1"
        '
        'txtAverage_100
        '
        Me.txtAverage_100.AcceptsReturn = True
        Me.txtAverage_100.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverage_100.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverage_100.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverage_100.Location = New System.Drawing.Point(112, 144)
        Me.txtAverage_100.MaxLength = 0
        Me.txtAverage_100.Name = "txtAverage_100"
        Me.txtAverage_100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverage_100.Size = New System.Drawing.Size(65, 20)
        Me.txtAverage_100.TabIndex = 11
        Me.txtAverage_100.Text = "Text1"
        '
        'checkAverage
        '
        Me.checkAverage.BackColor = System.Drawing.SystemColors.Control
        Me.checkAverage.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkAverage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkAverage.Location = New System.Drawing.Point(40, 24)
        Me.checkAverage.Name = "checkAverage"
        Me.checkAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkAverage.Size = New System.Drawing.Size(153, 17)
        Me.checkAverage.TabIndex = 10
        Me.checkAverage.Text = "average over n data"
        Me.checkAverage.UseVisualStyleBackColor = False
        '
        'txtAverage_1
        '
        Me.txtAverage_1.AcceptsReturn = True
        Me.txtAverage_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverage_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverage_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverage_1.Location = New System.Drawing.Point(112, 96)
        Me.txtAverage_1.MaxLength = 0
        Me.txtAverage_1.Name = "txtAverage_1"
        Me.txtAverage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverage_1.Size = New System.Drawing.Size(65, 20)
        Me.txtAverage_1.TabIndex = 9
        Me.txtAverage_1.Text = "Text1"
        '
        'txtAverage_0
        '
        Me.txtAverage_0.AcceptsReturn = True
        Me.txtAverage_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtAverage_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAverage_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAverage_0.Location = New System.Drawing.Point(112, 72)
        Me.txtAverage_0.MaxLength = 0
        Me.txtAverage_0.Name = "txtAverage_0"
        Me.txtAverage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAverage_0.Size = New System.Drawing.Size(65, 20)
        Me.txtAverage_0.TabIndex = 8
        Me.txtAverage_0.Text = "Text1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(40, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "0 < t < 0.1 s"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(40, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(57, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "1 < t <10 s"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "10 < t <100 s"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "t > 100 s"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(40, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "0.1 < t <1 s"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(128, 344)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(81, 25)
        Me.cmdValidate.TabIndex = 6
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'framePc_1
        '
        Me.framePc_1.BackColor = System.Drawing.SystemColors.Control
        Me.framePc_1.Controls.Add(Me.txtPc_1_Col_Total)
        Me.framePc_1.Controls.Add(Me.txtPc_1_Col_P)
        Me.framePc_1.Controls.Add(Me.txtPc_1_Frequency)
        Me.framePc_1.Controls.Add(Me.Label13)
        Me.framePc_1.Controls.Add(Me.Label1)
        Me.framePc_1.Controls.Add(Me.frameFrequency)
        Me.framePc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePc_1.Location = New System.Drawing.Point(240, 56)
        Me.framePc_1.Name = "framePc_1"
        Me.framePc_1.Padding = New System.Windows.Forms.Padding(0)
        Me.framePc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePc_1.Size = New System.Drawing.Size(225, 177)
        Me.framePc_1.TabIndex = 1
        Me.framePc_1.TabStop = False
        Me.framePc_1.Text = "Pc_1"
        '
        'txtPc_1_Col_Total
        '
        Me.txtPc_1_Col_Total.AcceptsReturn = True
        Me.txtPc_1_Col_Total.BackColor = System.Drawing.SystemColors.Window
        Me.txtPc_1_Col_Total.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPc_1_Col_Total.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPc_1_Col_Total.Location = New System.Drawing.Point(160, 24)
        Me.txtPc_1_Col_Total.MaxLength = 0
        Me.txtPc_1_Col_Total.Name = "txtPc_1_Col_Total"
        Me.txtPc_1_Col_Total.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPc_1_Col_Total.Size = New System.Drawing.Size(41, 20)
        Me.txtPc_1_Col_Total.TabIndex = 28
        Me.txtPc_1_Col_Total.Text = "2"
        '
        'txtPc_1_Col_P
        '
        Me.txtPc_1_Col_P.AcceptsReturn = True
        Me.txtPc_1_Col_P.BackColor = System.Drawing.SystemColors.Window
        Me.txtPc_1_Col_P.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPc_1_Col_P.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPc_1_Col_P.Location = New System.Drawing.Point(160, 48)
        Me.txtPc_1_Col_P.MaxLength = 0
        Me.txtPc_1_Col_P.Name = "txtPc_1_Col_P"
        Me.txtPc_1_Col_P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPc_1_Col_P.Size = New System.Drawing.Size(41, 20)
        Me.txtPc_1_Col_P.TabIndex = 4
        Me.txtPc_1_Col_P.Text = "2"
        '
        'txtPc_1_Frequency
        '
        Me.txtPc_1_Frequency.AcceptsReturn = True
        Me.txtPc_1_Frequency.BackColor = System.Drawing.SystemColors.Window
        Me.txtPc_1_Frequency.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPc_1_Frequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPc_1_Frequency.Location = New System.Drawing.Point(144, 72)
        Me.txtPc_1_Frequency.MaxLength = 0
        Me.txtPc_1_Frequency.Name = "txtPc_1_Frequency"
        Me.txtPc_1_Frequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPc_1_Frequency.Size = New System.Drawing.Size(65, 20)
        Me.txtPc_1_Frequency.TabIndex = 2
        Me.txtPc_1_Frequency.Text = "30"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(129, 17)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "total number of columns"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(153, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "column for pressure (ASCII)"
        '
        'frameFrequency
        '
        Me.frameFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.frameFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameFrequency.Location = New System.Drawing.Point(8, 72)
        Me.frameFrequency.Name = "frameFrequency"
        Me.frameFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameFrequency.Size = New System.Drawing.Size(129, 17)
        Me.frameFrequency.TabIndex = 3
        Me.frameFrequency.Text = "acquisition frequency (Hz)"
        '
        'frameCampbell
        '
        Me.frameCampbell.BackColor = System.Drawing.SystemColors.Control
        Me.frameCampbell.Controls.Add(Me.txtCamp_Col_P)
        Me.frameCampbell.Controls.Add(Me.txtCamp_Col_Total)
        Me.frameCampbell.Controls.Add(Me.txtCamp_Col_Min)
        Me.frameCampbell.Controls.Add(Me.txtCamp_Col_s)
        Me.frameCampbell.Controls.Add(Me.optionCamp_Time_frequency)
        Me.frameCampbell.Controls.Add(Me.optionCamp_Time_Col)
        Me.frameCampbell.Controls.Add(Me.txtCamp_Frequency)
        Me.frameCampbell.Controls.Add(Me.Label12)
        Me.frameCampbell.Controls.Add(Me.Label11)
        Me.frameCampbell.Controls.Add(Me.Label9)
        Me.frameCampbell.Controls.Add(Me.Label10)
        Me.frameCampbell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameCampbell.Location = New System.Drawing.Point(0, 56)
        Me.frameCampbell.Name = "frameCampbell"
        Me.frameCampbell.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCampbell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCampbell.Size = New System.Drawing.Size(225, 177)
        Me.frameCampbell.TabIndex = 0
        Me.frameCampbell.TabStop = False
        Me.frameCampbell.Text = "Campbell"
        '
        'txtCamp_Col_P
        '
        Me.txtCamp_Col_P.AcceptsReturn = True
        Me.txtCamp_Col_P.BackColor = System.Drawing.SystemColors.Window
        Me.txtCamp_Col_P.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCamp_Col_P.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCamp_Col_P.Location = New System.Drawing.Point(168, 48)
        Me.txtCamp_Col_P.MaxLength = 0
        Me.txtCamp_Col_P.Name = "txtCamp_Col_P"
        Me.txtCamp_Col_P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCamp_Col_P.Size = New System.Drawing.Size(41, 20)
        Me.txtCamp_Col_P.TabIndex = 27
        Me.txtCamp_Col_P.Text = "Text1"
        '
        'txtCamp_Col_Total
        '
        Me.txtCamp_Col_Total.AcceptsReturn = True
        Me.txtCamp_Col_Total.BackColor = System.Drawing.SystemColors.Window
        Me.txtCamp_Col_Total.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCamp_Col_Total.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCamp_Col_Total.Location = New System.Drawing.Point(168, 24)
        Me.txtCamp_Col_Total.MaxLength = 0
        Me.txtCamp_Col_Total.Name = "txtCamp_Col_Total"
        Me.txtCamp_Col_Total.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCamp_Col_Total.Size = New System.Drawing.Size(41, 20)
        Me.txtCamp_Col_Total.TabIndex = 26
        Me.txtCamp_Col_Total.Text = "Text1"
        '
        'txtCamp_Col_Min
        '
        Me.txtCamp_Col_Min.AcceptsReturn = True
        Me.txtCamp_Col_Min.BackColor = System.Drawing.SystemColors.Window
        Me.txtCamp_Col_Min.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCamp_Col_Min.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCamp_Col_Min.Location = New System.Drawing.Point(136, 96)
        Me.txtCamp_Col_Min.MaxLength = 0
        Me.txtCamp_Col_Min.Name = "txtCamp_Col_Min"
        Me.txtCamp_Col_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCamp_Col_Min.Size = New System.Drawing.Size(41, 20)
        Me.txtCamp_Col_Min.TabIndex = 22
        Me.txtCamp_Col_Min.Text = "Text1"
        '
        'txtCamp_Col_s
        '
        Me.txtCamp_Col_s.AcceptsReturn = True
        Me.txtCamp_Col_s.BackColor = System.Drawing.SystemColors.Window
        Me.txtCamp_Col_s.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCamp_Col_s.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCamp_Col_s.Location = New System.Drawing.Point(136, 120)
        Me.txtCamp_Col_s.MaxLength = 0
        Me.txtCamp_Col_s.Name = "txtCamp_Col_s"
        Me.txtCamp_Col_s.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCamp_Col_s.Size = New System.Drawing.Size(41, 20)
        Me.txtCamp_Col_s.TabIndex = 21
        Me.txtCamp_Col_s.Text = "Text1"
        '
        'optionCamp_Time_frequency
        '
        Me.optionCamp_Time_frequency.BackColor = System.Drawing.SystemColors.Control
        Me.optionCamp_Time_frequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCamp_Time_frequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCamp_Time_frequency.Location = New System.Drawing.Point(16, 144)
        Me.optionCamp_Time_frequency.Name = "optionCamp_Time_frequency"
        Me.optionCamp_Time_frequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCamp_Time_frequency.Size = New System.Drawing.Size(89, 17)
        Me.optionCamp_Time_frequency.TabIndex = 20
        Me.optionCamp_Time_frequency.TabStop = True
        Me.optionCamp_Time_frequency.Text = "frequency (Hz)"
        Me.optionCamp_Time_frequency.UseVisualStyleBackColor = False
        '
        'optionCamp_Time_Col
        '
        Me.optionCamp_Time_Col.BackColor = System.Drawing.SystemColors.Control
        Me.optionCamp_Time_Col.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCamp_Time_Col.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCamp_Time_Col.Location = New System.Drawing.Point(16, 72)
        Me.optionCamp_Time_Col.Name = "optionCamp_Time_Col"
        Me.optionCamp_Time_Col.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCamp_Time_Col.Size = New System.Drawing.Size(89, 17)
        Me.optionCamp_Time_Col.TabIndex = 19
        Me.optionCamp_Time_Col.TabStop = True
        Me.optionCamp_Time_Col.Text = "time in file"
        Me.optionCamp_Time_Col.UseVisualStyleBackColor = False
        '
        'txtCamp_Frequency
        '
        Me.txtCamp_Frequency.AcceptsReturn = True
        Me.txtCamp_Frequency.BackColor = System.Drawing.SystemColors.Window
        Me.txtCamp_Frequency.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCamp_Frequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCamp_Frequency.Location = New System.Drawing.Point(128, 144)
        Me.txtCamp_Frequency.MaxLength = 0
        Me.txtCamp_Frequency.Name = "txtCamp_Frequency"
        Me.txtCamp_Frequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCamp_Frequency.Size = New System.Drawing.Size(65, 20)
        Me.txtCamp_Frequency.TabIndex = 17
        Me.txtCamp_Frequency.Text = "Text1"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(24, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(129, 17)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "total number of columns"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(48, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(81, 17)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "secondes col:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(56, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 17)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "minutes col:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(145, 17)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "column for pressure (ASCII)"
        '
        'frmCUT_RawData
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(486, 564)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frame_RawData)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.framePc_1)
        Me.Controls.Add(Me.frameCampbell)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCUT_RawData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "49"
        Me.Text = "Raw data"
        Me.Frame1.ResumeLayout(False)
        Me.frame_RawData.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.framePc_1.ResumeLayout(False)
        Me.framePc_1.PerformLayout()
        Me.frameCampbell.ResumeLayout(False)
        Me.frameCampbell.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
