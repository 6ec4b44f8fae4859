<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPUR_Type_Of_Curve
#Region "Windows Form Designer generated code "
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
    Public WithEvents cmdLance_Calcul As System.Windows.Forms.Button
	Public WithEvents checkCurveType_2ndIntrusion As System.Windows.Forms.CheckBox
	Public WithEvents checkCurveType_Extrusion As System.Windows.Forms.CheckBox
	Public WithEvents checkCurveType_Intrusion As System.Windows.Forms.CheckBox
	Public WithEvents txtFirstPoint_Intrusion As System.Windows.Forms.NumericUpDown
    Public WithEvents txtLastPoint_Intrusion As System.Windows.Forms.NumericUpDown
    Public WithEvents txtFirstPoint_Intrusion_V As System.Windows.Forms.TextBox
	Public WithEvents txtLastPoint_Intrusion_V As System.Windows.Forms.TextBox
	Public WithEvents Check_14 As System.Windows.Forms.CheckBox
	Public WithEvents frameIntrusion As System.Windows.Forms.Panel
	Public WithEvents txtFirstPoint_Extrusion As System.Windows.Forms.NumericUpDown
    Public WithEvents txtLastPoint_Extrusion As System.Windows.Forms.NumericUpDown
    Public WithEvents txtFirstPoint_Extrusion_V As System.Windows.Forms.TextBox
	Public WithEvents txtLastPoint_Extrusion_V As System.Windows.Forms.TextBox
	Public WithEvents Check_15 As System.Windows.Forms.CheckBox
	Public WithEvents frameExtrusion As System.Windows.Forms.Panel
    Public WithEvents txtFirstPoint_2ndIntrusion As System.Windows.Forms.NumericUpDown
	Public WithEvents txtLastPoint_2ndIntrusion As System.Windows.Forms.NumericUpDown
    Public WithEvents txtFirstPoint_2ndIntrusion_V As System.Windows.Forms.TextBox
    Public WithEvents txtLastPoint_2ndIntrusion_V As System.Windows.Forms.TextBox
    Public WithEvents Check_16 As System.Windows.Forms.CheckBox
    Public WithEvents Frame2ndIntrusion As System.Windows.Forms.Panel
    Public WithEvents TextTotalNumber As System.Windows.Forms.TextBox
    Public WithEvents LabelShowSlog As System.Windows.Forms.Label
    Public WithEvents Labelto As System.Windows.Forms.Label
	Public WithEvents Labelfrom As System.Windows.Forms.Label
	Public WithEvents Label_ptnb_vol As System.Windows.Forms.Label
	Public WithEvents LabelTotalNumber As System.Windows.Forms.Label
	Public WithEvents Framedata As System.Windows.Forms.GroupBox
    Public WithEvents txtmaxVolume As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Volume As System.Windows.Forms.ComboBox
	Public WithEvents txtminVolume As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents FrameSaturation As System.Windows.Forms.GroupBox
    Public WithEvents cmdvalidate As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPUR_Type_Of_Curve))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdLance_Calcul = New System.Windows.Forms.Button()
        Me.Framedata = New System.Windows.Forms.GroupBox()
        Me.checkCurveType_2ndIntrusion = New System.Windows.Forms.CheckBox()
        Me.checkCurveType_Extrusion = New System.Windows.Forms.CheckBox()
        Me.checkCurveType_Intrusion = New System.Windows.Forms.CheckBox()
        Me.frameIntrusion = New System.Windows.Forms.Panel()
        Me.txtFirstPoint_Intrusion = New System.Windows.Forms.NumericUpDown()
        Me.txtLastPoint_Intrusion = New System.Windows.Forms.NumericUpDown()
        Me.txtFirstPoint_Intrusion_V = New System.Windows.Forms.TextBox()
        Me.txtLastPoint_Intrusion_V = New System.Windows.Forms.TextBox()
        Me.Check_14 = New System.Windows.Forms.CheckBox()
        Me.frameExtrusion = New System.Windows.Forms.Panel()
        Me.txtFirstPoint_Extrusion = New System.Windows.Forms.NumericUpDown()
        Me.txtLastPoint_Extrusion = New System.Windows.Forms.NumericUpDown()
        Me.txtFirstPoint_Extrusion_V = New System.Windows.Forms.TextBox()
        Me.txtLastPoint_Extrusion_V = New System.Windows.Forms.TextBox()
        Me.Check_15 = New System.Windows.Forms.CheckBox()
        Me.Frame2ndIntrusion = New System.Windows.Forms.Panel()
        Me.txtFirstPoint_2ndIntrusion = New System.Windows.Forms.NumericUpDown()
        Me.txtLastPoint_2ndIntrusion = New System.Windows.Forms.NumericUpDown()
        Me.txtFirstPoint_2ndIntrusion_V = New System.Windows.Forms.TextBox()
        Me.txtLastPoint_2ndIntrusion_V = New System.Windows.Forms.TextBox()
        Me.Check_16 = New System.Windows.Forms.CheckBox()
        Me.TextTotalNumber = New System.Windows.Forms.TextBox()
        Me.LabelShowSlog = New System.Windows.Forms.Label()
        Me.Labelto = New System.Windows.Forms.Label()
        Me.Labelfrom = New System.Windows.Forms.Label()
        Me.Label_ptnb_vol = New System.Windows.Forms.Label()
        Me.LabelTotalNumber = New System.Windows.Forms.Label()
        Me.FrameSaturation = New System.Windows.Forms.GroupBox()
        Me.CheckBoxFromIntrusionFirstAndLastPoints = New System.Windows.Forms.CheckBox()
        Me.txtmaxVolume = New System.Windows.Forms.TextBox()
        Me.cboUnit_Volume = New System.Windows.Forms.ComboBox()
        Me.txtminVolume = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdvalidate = New System.Windows.Forms.Button()
        Me.Framedata.SuspendLayout()
        Me.frameIntrusion.SuspendLayout()
        CType(Me.txtFirstPoint_Intrusion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLastPoint_Intrusion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameExtrusion.SuspendLayout()
        CType(Me.txtFirstPoint_Extrusion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLastPoint_Extrusion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2ndIntrusion.SuspendLayout()
        CType(Me.txtFirstPoint_2ndIntrusion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLastPoint_2ndIntrusion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameSaturation.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdLance_Calcul
        '
        Me.cmdLance_Calcul.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLance_Calcul.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLance_Calcul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLance_Calcul.Location = New System.Drawing.Point(192, 312)
        Me.cmdLance_Calcul.Name = "cmdLance_Calcul"
        Me.cmdLance_Calcul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLance_Calcul.Size = New System.Drawing.Size(121, 25)
        Me.cmdLance_Calcul.TabIndex = 41
        Me.cmdLance_Calcul.Text = "calculate"
        Me.cmdLance_Calcul.UseVisualStyleBackColor = False
        '
        'Framedata
        '
        Me.Framedata.BackColor = System.Drawing.SystemColors.Control
        Me.Framedata.Controls.Add(Me.checkCurveType_2ndIntrusion)
        Me.Framedata.Controls.Add(Me.checkCurveType_Extrusion)
        Me.Framedata.Controls.Add(Me.checkCurveType_Intrusion)
        Me.Framedata.Controls.Add(Me.frameIntrusion)
        Me.Framedata.Controls.Add(Me.frameExtrusion)
        Me.Framedata.Controls.Add(Me.Frame2ndIntrusion)
        Me.Framedata.Controls.Add(Me.TextTotalNumber)
        Me.Framedata.Controls.Add(Me.LabelShowSlog)
        Me.Framedata.Controls.Add(Me.Labelto)
        Me.Framedata.Controls.Add(Me.Labelfrom)
        Me.Framedata.Controls.Add(Me.Label_ptnb_vol)
        Me.Framedata.Controls.Add(Me.LabelTotalNumber)
        Me.Framedata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Framedata.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Framedata.Location = New System.Drawing.Point(8, 8)
        Me.Framedata.Name = "Framedata"
        Me.Framedata.Padding = New System.Windows.Forms.Padding(0)
        Me.Framedata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Framedata.Size = New System.Drawing.Size(497, 185)
        Me.Framedata.TabIndex = 0
        Me.Framedata.TabStop = False
        Me.Framedata.Text = "data points"
        '
        'checkCurveType_2ndIntrusion
        '
        Me.checkCurveType_2ndIntrusion.BackColor = System.Drawing.SystemColors.Control
        Me.checkCurveType_2ndIntrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkCurveType_2ndIntrusion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkCurveType_2ndIntrusion.Location = New System.Drawing.Point(16, 144)
        Me.checkCurveType_2ndIntrusion.Name = "checkCurveType_2ndIntrusion"
        Me.checkCurveType_2ndIntrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkCurveType_2ndIntrusion.Size = New System.Drawing.Size(121, 25)
        Me.checkCurveType_2ndIntrusion.TabIndex = 25
        Me.checkCurveType_2ndIntrusion.Text = "2nd intrusion"
        Me.checkCurveType_2ndIntrusion.UseVisualStyleBackColor = False
        '
        'checkCurveType_Extrusion
        '
        Me.checkCurveType_Extrusion.BackColor = System.Drawing.SystemColors.Control
        Me.checkCurveType_Extrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkCurveType_Extrusion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkCurveType_Extrusion.Location = New System.Drawing.Point(16, 112)
        Me.checkCurveType_Extrusion.Name = "checkCurveType_Extrusion"
        Me.checkCurveType_Extrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkCurveType_Extrusion.Size = New System.Drawing.Size(121, 25)
        Me.checkCurveType_Extrusion.TabIndex = 16
        Me.checkCurveType_Extrusion.Text = "extrusion"
        Me.checkCurveType_Extrusion.UseVisualStyleBackColor = False
        '
        'checkCurveType_Intrusion
        '
        Me.checkCurveType_Intrusion.BackColor = System.Drawing.SystemColors.Control
        Me.checkCurveType_Intrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkCurveType_Intrusion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkCurveType_Intrusion.Location = New System.Drawing.Point(16, 80)
        Me.checkCurveType_Intrusion.Name = "checkCurveType_Intrusion"
        Me.checkCurveType_Intrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkCurveType_Intrusion.Size = New System.Drawing.Size(89, 25)
        Me.checkCurveType_Intrusion.TabIndex = 7
        Me.checkCurveType_Intrusion.Text = "intrusion"
        Me.checkCurveType_Intrusion.UseVisualStyleBackColor = False
        '
        'frameIntrusion
        '
        Me.frameIntrusion.BackColor = System.Drawing.SystemColors.Control
        Me.frameIntrusion.Controls.Add(Me.txtFirstPoint_Intrusion)
        Me.frameIntrusion.Controls.Add(Me.txtLastPoint_Intrusion)
        Me.frameIntrusion.Controls.Add(Me.txtFirstPoint_Intrusion_V)
        Me.frameIntrusion.Controls.Add(Me.txtLastPoint_Intrusion_V)
        Me.frameIntrusion.Controls.Add(Me.Check_14)
        Me.frameIntrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameIntrusion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameIntrusion.Location = New System.Drawing.Point(144, 72)
        Me.frameIntrusion.Name = "frameIntrusion"
        Me.frameIntrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameIntrusion.Size = New System.Drawing.Size(337, 33)
        Me.frameIntrusion.TabIndex = 8
        '
        'txtFirstPoint_Intrusion
        '
        Me.txtFirstPoint_Intrusion.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstPoint_Intrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFirstPoint_Intrusion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPoint_Intrusion.Location = New System.Drawing.Point(0, 8)
        Me.txtFirstPoint_Intrusion.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtFirstPoint_Intrusion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtFirstPoint_Intrusion.Name = "txtFirstPoint_Intrusion"
        Me.txtFirstPoint_Intrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPoint_Intrusion.Size = New System.Drawing.Size(66, 20)
        Me.txtFirstPoint_Intrusion.TabIndex = 9
        Me.txtFirstPoint_Intrusion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtLastPoint_Intrusion
        '
        Me.txtLastPoint_Intrusion.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastPoint_Intrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLastPoint_Intrusion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastPoint_Intrusion.Location = New System.Drawing.Point(160, 8)
        Me.txtLastPoint_Intrusion.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtLastPoint_Intrusion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtLastPoint_Intrusion.Name = "txtLastPoint_Intrusion"
        Me.txtLastPoint_Intrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastPoint_Intrusion.Size = New System.Drawing.Size(66, 20)
        Me.txtLastPoint_Intrusion.TabIndex = 12
        Me.txtLastPoint_Intrusion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtFirstPoint_Intrusion_V
        '
        Me.txtFirstPoint_Intrusion_V.AcceptsReturn = True
        Me.txtFirstPoint_Intrusion_V.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtFirstPoint_Intrusion_V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstPoint_Intrusion_V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPoint_Intrusion_V.Location = New System.Drawing.Point(72, 8)
        Me.txtFirstPoint_Intrusion_V.MaxLength = 0
        Me.txtFirstPoint_Intrusion_V.Name = "txtFirstPoint_Intrusion_V"
        Me.txtFirstPoint_Intrusion_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPoint_Intrusion_V.Size = New System.Drawing.Size(57, 20)
        Me.txtFirstPoint_Intrusion_V.TabIndex = 11
        Me.txtFirstPoint_Intrusion_V.TabStop = False
        '
        'txtLastPoint_Intrusion_V
        '
        Me.txtLastPoint_Intrusion_V.AcceptsReturn = True
        Me.txtLastPoint_Intrusion_V.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtLastPoint_Intrusion_V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastPoint_Intrusion_V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastPoint_Intrusion_V.Location = New System.Drawing.Point(232, 8)
        Me.txtLastPoint_Intrusion_V.MaxLength = 0
        Me.txtLastPoint_Intrusion_V.Name = "txtLastPoint_Intrusion_V"
        Me.txtLastPoint_Intrusion_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastPoint_Intrusion_V.Size = New System.Drawing.Size(57, 20)
        Me.txtLastPoint_Intrusion_V.TabIndex = 14
        Me.txtLastPoint_Intrusion_V.TabStop = False
        '
        'Check_14
        '
        Me.Check_14.BackColor = System.Drawing.SystemColors.Control
        Me.Check_14.Checked = True
        Me.Check_14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_14.Location = New System.Drawing.Point(312, 8)
        Me.Check_14.Name = "Check_14"
        Me.Check_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_14.Size = New System.Drawing.Size(17, 17)
        Me.Check_14.TabIndex = 15
        Me.Check_14.UseVisualStyleBackColor = False
        '
        'frameExtrusion
        '
        Me.frameExtrusion.BackColor = System.Drawing.SystemColors.Control
        Me.frameExtrusion.Controls.Add(Me.txtFirstPoint_Extrusion)
        Me.frameExtrusion.Controls.Add(Me.txtLastPoint_Extrusion)
        Me.frameExtrusion.Controls.Add(Me.txtFirstPoint_Extrusion_V)
        Me.frameExtrusion.Controls.Add(Me.txtLastPoint_Extrusion_V)
        Me.frameExtrusion.Controls.Add(Me.Check_15)
        Me.frameExtrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameExtrusion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameExtrusion.Location = New System.Drawing.Point(144, 104)
        Me.frameExtrusion.Name = "frameExtrusion"
        Me.frameExtrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameExtrusion.Size = New System.Drawing.Size(337, 33)
        Me.frameExtrusion.TabIndex = 17
        '
        'txtFirstPoint_Extrusion
        '
        Me.txtFirstPoint_Extrusion.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstPoint_Extrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFirstPoint_Extrusion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPoint_Extrusion.Location = New System.Drawing.Point(0, 8)
        Me.txtFirstPoint_Extrusion.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtFirstPoint_Extrusion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtFirstPoint_Extrusion.Name = "txtFirstPoint_Extrusion"
        Me.txtFirstPoint_Extrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPoint_Extrusion.Size = New System.Drawing.Size(66, 20)
        Me.txtFirstPoint_Extrusion.TabIndex = 18
        Me.txtFirstPoint_Extrusion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtLastPoint_Extrusion
        '
        Me.txtLastPoint_Extrusion.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastPoint_Extrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLastPoint_Extrusion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastPoint_Extrusion.Location = New System.Drawing.Point(160, 8)
        Me.txtLastPoint_Extrusion.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtLastPoint_Extrusion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtLastPoint_Extrusion.Name = "txtLastPoint_Extrusion"
        Me.txtLastPoint_Extrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastPoint_Extrusion.Size = New System.Drawing.Size(66, 20)
        Me.txtLastPoint_Extrusion.TabIndex = 21
        Me.txtLastPoint_Extrusion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtFirstPoint_Extrusion_V
        '
        Me.txtFirstPoint_Extrusion_V.AcceptsReturn = True
        Me.txtFirstPoint_Extrusion_V.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtFirstPoint_Extrusion_V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstPoint_Extrusion_V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPoint_Extrusion_V.Location = New System.Drawing.Point(72, 8)
        Me.txtFirstPoint_Extrusion_V.MaxLength = 0
        Me.txtFirstPoint_Extrusion_V.Name = "txtFirstPoint_Extrusion_V"
        Me.txtFirstPoint_Extrusion_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPoint_Extrusion_V.Size = New System.Drawing.Size(57, 20)
        Me.txtFirstPoint_Extrusion_V.TabIndex = 20
        Me.txtFirstPoint_Extrusion_V.TabStop = False
        '
        'txtLastPoint_Extrusion_V
        '
        Me.txtLastPoint_Extrusion_V.AcceptsReturn = True
        Me.txtLastPoint_Extrusion_V.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtLastPoint_Extrusion_V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastPoint_Extrusion_V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastPoint_Extrusion_V.Location = New System.Drawing.Point(232, 8)
        Me.txtLastPoint_Extrusion_V.MaxLength = 0
        Me.txtLastPoint_Extrusion_V.Name = "txtLastPoint_Extrusion_V"
        Me.txtLastPoint_Extrusion_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastPoint_Extrusion_V.Size = New System.Drawing.Size(57, 20)
        Me.txtLastPoint_Extrusion_V.TabIndex = 23
        Me.txtLastPoint_Extrusion_V.TabStop = False
        '
        'Check_15
        '
        Me.Check_15.BackColor = System.Drawing.SystemColors.Control
        Me.Check_15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_15.Location = New System.Drawing.Point(312, 8)
        Me.Check_15.Name = "Check_15"
        Me.Check_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_15.Size = New System.Drawing.Size(17, 17)
        Me.Check_15.TabIndex = 24
        Me.Check_15.UseVisualStyleBackColor = False
        '
        'Frame2ndIntrusion
        '
        Me.Frame2ndIntrusion.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2ndIntrusion.Controls.Add(Me.txtFirstPoint_2ndIntrusion)
		Me.Frame2ndIntrusion.Controls.Add(Me.txtLastPoint_2ndIntrusion)
        Me.Frame2ndIntrusion.Controls.Add(Me.txtFirstPoint_2ndIntrusion_V)
        Me.Frame2ndIntrusion.Controls.Add(Me.txtLastPoint_2ndIntrusion_V)
		Me.Frame2ndIntrusion.Controls.Add(Me.Check_16)
        Me.Frame2ndIntrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame2ndIntrusion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2ndIntrusion.Location = New System.Drawing.Point(144, 136)
        Me.Frame2ndIntrusion.Name = "Frame2ndIntrusion"
        Me.Frame2ndIntrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2ndIntrusion.Size = New System.Drawing.Size(337, 33)
        Me.Frame2ndIntrusion.TabIndex = 26
        '
        'txtFirstPoint_2ndIntrusion
        '
        Me.txtFirstPoint_2ndIntrusion.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstPoint_2ndIntrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFirstPoint_2ndIntrusion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPoint_2ndIntrusion.Location = New System.Drawing.Point(0, 8)
        Me.txtFirstPoint_2ndIntrusion.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtFirstPoint_2ndIntrusion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtFirstPoint_2ndIntrusion.Name = "txtFirstPoint_2ndIntrusion"
        Me.txtFirstPoint_2ndIntrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPoint_2ndIntrusion.Size = New System.Drawing.Size(66, 20)
        Me.txtFirstPoint_2ndIntrusion.TabIndex = 27
        Me.txtFirstPoint_2ndIntrusion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtLastPoint_2ndIntrusion
        '
        Me.txtLastPoint_2ndIntrusion.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastPoint_2ndIntrusion.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLastPoint_2ndIntrusion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastPoint_2ndIntrusion.Location = New System.Drawing.Point(160, 8)
        Me.txtLastPoint_2ndIntrusion.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtLastPoint_2ndIntrusion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtLastPoint_2ndIntrusion.Name = "txtLastPoint_2ndIntrusion"
        Me.txtLastPoint_2ndIntrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastPoint_2ndIntrusion.Size = New System.Drawing.Size(66, 20)
        Me.txtLastPoint_2ndIntrusion.TabIndex = 30
        Me.txtLastPoint_2ndIntrusion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtFirstPoint_2ndIntrusion_V
        '
        Me.txtFirstPoint_2ndIntrusion_V.AcceptsReturn = True
        Me.txtFirstPoint_2ndIntrusion_V.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtFirstPoint_2ndIntrusion_V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstPoint_2ndIntrusion_V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPoint_2ndIntrusion_V.Location = New System.Drawing.Point(72, 8)
		Me.txtFirstPoint_2ndIntrusion_V.MaxLength = 0
        Me.txtFirstPoint_2ndIntrusion_V.Name = "txtFirstPoint_2ndIntrusion_V"
        Me.txtFirstPoint_2ndIntrusion_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPoint_2ndIntrusion_V.Size = New System.Drawing.Size(57, 20)
        Me.txtFirstPoint_2ndIntrusion_V.TabIndex = 29
        Me.txtFirstPoint_2ndIntrusion_V.TabStop = False
        '
        'txtLastPoint_2ndIntrusion_V
        '
        Me.txtLastPoint_2ndIntrusion_V.AcceptsReturn = True
        Me.txtLastPoint_2ndIntrusion_V.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtLastPoint_2ndIntrusion_V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastPoint_2ndIntrusion_V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastPoint_2ndIntrusion_V.Location = New System.Drawing.Point(232, 8)
		Me.txtLastPoint_2ndIntrusion_V.MaxLength = 0
        Me.txtLastPoint_2ndIntrusion_V.Name = "txtLastPoint_2ndIntrusion_V"
        Me.txtLastPoint_2ndIntrusion_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastPoint_2ndIntrusion_V.Size = New System.Drawing.Size(57, 20)
        Me.txtLastPoint_2ndIntrusion_V.TabIndex = 32
        Me.txtLastPoint_2ndIntrusion_V.TabStop = False
        '
        'Check_16
        '
        Me.Check_16.BackColor = System.Drawing.SystemColors.Control
		Me.Check_16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_16.Location = New System.Drawing.Point(312, 8)
		Me.Check_16.Name = "Check_16"
        Me.Check_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_16.Size = New System.Drawing.Size(17, 17)
		Me.Check_16.TabIndex = 33
		Me.Check_16.UseVisualStyleBackColor = False
		'
		'TextTotalNumber
		'
		Me.TextTotalNumber.AcceptsReturn = True
		Me.TextTotalNumber.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.TextTotalNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextTotalNumber.Enabled = False
		Me.TextTotalNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextTotalNumber.Location = New System.Drawing.Point(24, 40)
		Me.TextTotalNumber.MaxLength = 0
        Me.TextTotalNumber.Name = "TextTotalNumber"
		Me.TextTotalNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextTotalNumber.Size = New System.Drawing.Size(73, 20)
        Me.TextTotalNumber.TabIndex = 4
		Me.TextTotalNumber.TabStop = False
		'
		'LabelShowSlog
		'
		Me.LabelShowSlog.AutoSize = True
		Me.LabelShowSlog.BackColor = System.Drawing.Color.Transparent
		Me.LabelShowSlog.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelShowSlog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelShowSlog.Location = New System.Drawing.Point(432, 55)
        Me.LabelShowSlog.Name = "LabelShowSlog"
		Me.LabelShowSlog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelShowSlog.Size = New System.Drawing.Size(69, 13)
		Me.LabelShowSlog.TabIndex = 5
		Me.LabelShowSlog.Text = "show S(logP)"
		'
		'Labelto
		'
		Me.Labelto.BackColor = System.Drawing.Color.Transparent
		Me.Labelto.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Labelto.Location = New System.Drawing.Point(360, 32)
        Me.Labelto.Name = "Labelto"
		Me.Labelto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Labelto.Size = New System.Drawing.Size(41, 25)
		Me.Labelto.TabIndex = 3
		Me.Labelto.Text = "to"
		'
        'Labelfrom
        '
        Me.Labelfrom.BackColor = System.Drawing.Color.Transparent
        Me.Labelfrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelfrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelfrom.Location = New System.Drawing.Point(192, 32)
        Me.Labelfrom.Name = "Labelfrom"
        Me.Labelfrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelfrom.Size = New System.Drawing.Size(49, 17)
        Me.Labelfrom.TabIndex = 2
        Me.Labelfrom.Text = "from"
        '
        'Label_ptnb_vol
		'
		Me.Label_ptnb_vol.BackColor = System.Drawing.Color.Transparent
		Me.Label_ptnb_vol.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_ptnb_vol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_ptnb_vol.Location = New System.Drawing.Point(142, 56)
        Me.Label_ptnb_vol.Name = "Label_ptnb_vol"
		Me.Label_ptnb_vol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_ptnb_vol.Size = New System.Drawing.Size(281, 17)
        Me.Label_ptnb_vol.TabIndex = 6
        Me.Label_ptnb_vol.Text = " point number       volume             point number     volume "
        '
        'LabelTotalNumber
        '
        Me.LabelTotalNumber.BackColor = System.Drawing.Color.Transparent
        Me.LabelTotalNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTotalNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTotalNumber.Location = New System.Drawing.Point(16, 24)
        Me.LabelTotalNumber.Name = "LabelTotalNumber"
        Me.LabelTotalNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTotalNumber.Size = New System.Drawing.Size(113, 17)
        Me.LabelTotalNumber.TabIndex = 1
        Me.LabelTotalNumber.Text = "total number of points "
        '
        'FrameSaturation
        '
		Me.FrameSaturation.BackColor = System.Drawing.SystemColors.Control
		Me.FrameSaturation.Controls.Add(Me.CheckBoxFromIntrusionFirstAndLastPoints)
        Me.FrameSaturation.Controls.Add(Me.txtmaxVolume)
        Me.FrameSaturation.Controls.Add(Me.cboUnit_Volume)
        Me.FrameSaturation.Controls.Add(Me.txtminVolume)
        Me.FrameSaturation.Controls.Add(Me.Label5)
        Me.FrameSaturation.Controls.Add(Me.Label7)
        Me.FrameSaturation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSaturation.Location = New System.Drawing.Point(8, 200)
        Me.FrameSaturation.Name = "FrameSaturation"
        Me.FrameSaturation.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSaturation.Size = New System.Drawing.Size(497, 97)
        Me.FrameSaturation.TabIndex = 34
        Me.FrameSaturation.TabStop = False
		Me.FrameSaturation.Text = "volumes for saturation calculation"
        '
        'CheckBoxFromIntrusionFirstAndLastPoints
        '
        Me.CheckBoxFromIntrusionFirstAndLastPoints.AutoSize = True
        Me.CheckBoxFromIntrusionFirstAndLastPoints.Checked = True
        Me.CheckBoxFromIntrusionFirstAndLastPoints.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxFromIntrusionFirstAndLastPoints.Location = New System.Drawing.Point(14, 25)
        Me.CheckBoxFromIntrusionFirstAndLastPoints.Name = "CheckBoxFromIntrusionFirstAndLastPoints"
        Me.CheckBoxFromIntrusionFirstAndLastPoints.Size = New System.Drawing.Size(178, 17)
        Me.CheckBoxFromIntrusionFirstAndLastPoints.TabIndex = 40
        Me.CheckBoxFromIntrusionFirstAndLastPoints.Text = "from intrusion first and last points"
        Me.CheckBoxFromIntrusionFirstAndLastPoints.UseVisualStyleBackColor = True
		'
		'txtmaxVolume
		'
		Me.txtmaxVolume.AcceptsReturn = True
		Me.txtmaxVolume.BackColor = System.Drawing.SystemColors.Window
		Me.txtmaxVolume.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtmaxVolume.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtmaxVolume.Location = New System.Drawing.Point(320, 64)
		Me.txtmaxVolume.MaxLength = 0
		Me.txtmaxVolume.Name = "txtmaxVolume"
		Me.txtmaxVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmaxVolume.Size = New System.Drawing.Size(65, 20)
        Me.txtmaxVolume.TabIndex = 38
        '
        'cboUnit_Volume
        '
        Me.cboUnit_Volume.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Volume.Location = New System.Drawing.Point(400, 48)
        Me.cboUnit_Volume.Name = "cboUnit_Volume"
        Me.cboUnit_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Volume.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Volume.TabIndex = 39
		'
		'txtminVolume
		'
		Me.txtminVolume.AcceptsReturn = True
		Me.txtminVolume.BackColor = System.Drawing.SystemColors.Window
		Me.txtminVolume.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtminVolume.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtminVolume.Location = New System.Drawing.Point(320, 32)
		Me.txtminVolume.MaxLength = 0
		Me.txtminVolume.Name = "txtminVolume"
		Me.txtminVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtminVolume.Size = New System.Drawing.Size(65, 20)
        Me.txtminVolume.TabIndex = 36
		'
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(213, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "maximum volume "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(213, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "minimum volume "
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(264, 216)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(57, 17)
        Me.cmdvalidate.TabIndex = 40
        Me.cmdvalidate.TabStop = False
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'frmPUR_Type_Of_Curve
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(510, 348)
        Me.Controls.Add(Me.cmdLance_Calcul)
        Me.Controls.Add(Me.Framedata)
        Me.Controls.Add(Me.FrameSaturation)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPUR_Type_Of_Curve"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "44"
        Me.Text = "type of curve"
        Me.Framedata.ResumeLayout(False)
        Me.Framedata.PerformLayout()
        Me.frameIntrusion.ResumeLayout(False)
        Me.frameIntrusion.PerformLayout()
        CType(Me.txtFirstPoint_Intrusion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLastPoint_Intrusion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameExtrusion.ResumeLayout(False)
        Me.frameExtrusion.PerformLayout()
        CType(Me.txtFirstPoint_Extrusion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLastPoint_Extrusion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2ndIntrusion.ResumeLayout(False)
        Me.Frame2ndIntrusion.PerformLayout()
        CType(Me.txtFirstPoint_2ndIntrusion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLastPoint_2ndIntrusion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameSaturation.ResumeLayout(False)
        Me.FrameSaturation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents CheckBoxFromIntrusionFirstAndLastPoints As System.Windows.Forms.CheckBox
#End Region
End Class
