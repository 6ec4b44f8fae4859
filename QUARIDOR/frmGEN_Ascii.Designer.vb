<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Ascii
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		Me.Visible = False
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
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents txtRemaining As System.Windows.Forms.TextBox
	Public WithEvents TxtRemove_NbLoops As System.Windows.Forms.NumericUpDown
	Public WithEvents txtRemove_Interval As System.Windows.Forms.TextBox
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	Public WithEvents _lblFrameReduction_3 As System.Windows.Forms.Label
	Public WithEvents _lblFrameReduction_0 As System.Windows.Forms.Label
	Public WithEvents _lblFrameReduction_1 As System.Windows.Forms.Label
	Public WithEvents _lblFrameReduction_2 As System.Windows.Forms.Label
	Public WithEvents _lblFrameReduction_4 As System.Windows.Forms.Label
	Public WithEvents Framereduction As System.Windows.Forms.GroupBox
	Public WithEvents cmdfilter As System.Windows.Forms.Button
	Public WithEvents txtFilter_NbPoints As System.Windows.Forms.NumericUpDown
	Public WithEvents txtFilter_Remove As System.Windows.Forms.NumericUpDown
	Public WithEvents _lblFrameFilter_3 As System.Windows.Forms.Label
	Public WithEvents _lblFrameFilter_1 As System.Windows.Forms.Label
	Public WithEvents _lblFrameFilter_0 As System.Windows.Forms.Label
	Public WithEvents _lblFrameFilter_2 As System.Windows.Forms.Label
	Public WithEvents FrameFilter As System.Windows.Forms.GroupBox
	Public WithEvents chkShowFilters As System.Windows.Forms.CheckBox
	Public WithEvents _optSaturation_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSaturation_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSaturation_2 As System.Windows.Forms.RadioButton
	Public WithEvents FrameSaturation As System.Windows.Forms.GroupBox
	Public WithEvents cboSatImmobile_U As System.Windows.Forms.ComboBox
	Public WithEvents txtSatImmobile As System.Windows.Forms.TextBox
	Public WithEvents txtInitProfils_Col As System.Windows.Forms.NumericUpDown
	Public WithEvents _ckbInitValue_0 As System.Windows.Forms.RadioButton
	Public WithEvents _ckbInitValue_1 As System.Windows.Forms.RadioButton
	Public WithEvents FrameSaturationImmobile As System.Windows.Forms.GroupBox
	Public WithEvents txtPoints_FirstRow As System.Windows.Forms.NumericUpDown
	Public WithEvents txtPoints_LastRow As System.Windows.Forms.NumericUpDown
	Public WithEvents _lblRow_0 As System.Windows.Forms.Label
	Public WithEvents frameRowSelection As System.Windows.Forms.GroupBox
	Public WithEvents txtPoints_Col_X As System.Windows.Forms.NumericUpDown
	Public WithEvents txtPoints_Col_Y As System.Windows.Forms.NumericUpDown
    Public WithEvents lblX As System.Windows.Forms.Label
    Public WithEvents lblY As System.Windows.Forms.Label
	Public WithEvents frameColumnSelection As System.Windows.Forms.GroupBox
	Public WithEvents cmdLoadData As System.Windows.Forms.Button
	Public WithEvents txtDateFormat As System.Windows.Forms.TextBox
	Public WithEvents cboUnitY As System.Windows.Forms.ComboBox
	Public WithEvents cboUnitX As System.Windows.Forms.ComboBox
    Public WithEvents lblDateFormat As System.Windows.Forms.Label
    Public WithEvents lblY_2 As System.Windows.Forms.Label
    Public WithEvents lblX_2 As System.Windows.Forms.Label
	Public WithEvents frameUnits As System.Windows.Forms.GroupBox
	Public WithEvents FrameHome As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Friend WithEvents flextable As System.Windows.Forms.DataGridView
	Public WithEvents FrameElectricalData As System.Windows.Forms.GroupBox
	Public WithEvents cboElectricalDataType As System.Windows.Forms.ComboBox
	Private WithEvents btnHelpdateformat As System.Windows.Forms.Button
	Friend WithEvents CheckBoxTimePerBlockTime As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkShowFilters = New System.Windows.Forms.CheckBox()
        Me.txtDateFormat = New System.Windows.Forms.TextBox()
        Me.CheckBoxTimePerBlockTime = New System.Windows.Forms.CheckBox()
        Me.Framereduction = New System.Windows.Forms.GroupBox()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.txtRemaining = New System.Windows.Forms.TextBox()
        Me.TxtRemove_NbLoops = New System.Windows.Forms.NumericUpDown()
        Me.txtRemove_Interval = New System.Windows.Forms.TextBox()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me._lblFrameReduction_3 = New System.Windows.Forms.Label()
        Me._lblFrameReduction_0 = New System.Windows.Forms.Label()
        Me._lblFrameReduction_1 = New System.Windows.Forms.Label()
        Me._lblFrameReduction_2 = New System.Windows.Forms.Label()
        Me._lblFrameReduction_4 = New System.Windows.Forms.Label()
        Me.FrameFilter = New System.Windows.Forms.GroupBox()
        Me.cmdfilter = New System.Windows.Forms.Button()
        Me.txtFilter_NbPoints = New System.Windows.Forms.NumericUpDown()
        Me.txtFilter_Remove = New System.Windows.Forms.NumericUpDown()
        Me._lblFrameFilter_3 = New System.Windows.Forms.Label()
        Me._lblFrameFilter_1 = New System.Windows.Forms.Label()
        Me._lblFrameFilter_0 = New System.Windows.Forms.Label()
        Me._lblFrameFilter_2 = New System.Windows.Forms.Label()
        Me.FrameHome = New System.Windows.Forms.GroupBox()
        Me.FrameElectricalData = New System.Windows.Forms.GroupBox()
        Me.cboElectricalDataType = New System.Windows.Forms.ComboBox()
        Me.FrameSaturation = New System.Windows.Forms.GroupBox()
        Me._optSaturation_0 = New System.Windows.Forms.RadioButton()
        Me._optSaturation_1 = New System.Windows.Forms.RadioButton()
        Me._optSaturation_2 = New System.Windows.Forms.RadioButton()
        Me.FrameSaturationImmobile = New System.Windows.Forms.GroupBox()
        Me.cboSatImmobile_U = New System.Windows.Forms.ComboBox()
        Me.txtSatImmobile = New System.Windows.Forms.TextBox()
        Me.txtInitProfils_Col = New System.Windows.Forms.NumericUpDown()
        Me._ckbInitValue_0 = New System.Windows.Forms.RadioButton()
        Me._ckbInitValue_1 = New System.Windows.Forms.RadioButton()
        Me.frameRowSelection = New System.Windows.Forms.GroupBox()
        Me.txtPoints_FirstRow = New System.Windows.Forms.NumericUpDown()
        Me.txtPoints_LastRow = New System.Windows.Forms.NumericUpDown()
        Me._lblRow_0 = New System.Windows.Forms.Label()
        Me.frameColumnSelection = New System.Windows.Forms.GroupBox()
        Me.txtPoints_Col_X = New System.Windows.Forms.NumericUpDown()
        Me.txtPoints_Col_Y = New System.Windows.Forms.NumericUpDown()
        Me.lblX = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.cmdLoadData = New System.Windows.Forms.Button()
        Me.frameUnits = New System.Windows.Forms.GroupBox()
        Me.btnHelpdateformat = New System.Windows.Forms.Button()
        Me.cboUnitY = New System.Windows.Forms.ComboBox()
        Me.cboUnitX = New System.Windows.Forms.ComboBox()
        Me.lblDateFormat = New System.Windows.Forms.Label()
        Me.lblY_2 = New System.Windows.Forms.Label()
        Me.lblX_2 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.flextable = New System.Windows.Forms.DataGridView()
        Me.Framereduction.SuspendLayout()
        CType(Me.TxtRemove_NbLoops, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameFilter.SuspendLayout()
        CType(Me.txtFilter_NbPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilter_Remove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameHome.SuspendLayout()
        Me.FrameElectricalData.SuspendLayout()
        Me.FrameSaturation.SuspendLayout()
        Me.FrameSaturationImmobile.SuspendLayout()
        CType(Me.txtInitProfils_Col, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameRowSelection.SuspendLayout()
        CType(Me.txtPoints_FirstRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPoints_LastRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameColumnSelection.SuspendLayout()
        CType(Me.txtPoints_Col_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPoints_Col_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameUnits.SuspendLayout()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        '
        'chkShowFilters
        '
        Me.chkShowFilters.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowFilters.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowFilters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowFilters.Location = New System.Drawing.Point(16, 384)
        Me.chkShowFilters.Name = "chkShowFilters"
        Me.chkShowFilters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowFilters.Size = New System.Drawing.Size(145, 17)
        Me.chkShowFilters.TabIndex = 33
        Me.chkShowFilters.Text = "Reduce number of points"
        Me.ToolTip1.SetToolTip(Me.chkShowFilters, "load data before filtering")
        Me.chkShowFilters.UseVisualStyleBackColor = False
        '
        'txtDateFormat
        '
        Me.txtDateFormat.AcceptsReturn = True
        Me.txtDateFormat.BackColor = System.Drawing.SystemColors.Window
        Me.txtDateFormat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDateFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDateFormat.Location = New System.Drawing.Point(12, 99)
        Me.txtDateFormat.MaxLength = 0
        Me.txtDateFormat.Name = "txtDateFormat"
        Me.txtDateFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateFormat.Size = New System.Drawing.Size(157, 20)
        Me.txtDateFormat.TabIndex = 19
        Me.txtDateFormat.Text = "dd/MM/yy hh:mm:ss"
        Me.ToolTip1.SetToolTip(Me.txtDateFormat, "e.i.: dd/mm/yy hh:mm:ss")
        Me.txtDateFormat.Visible = False
        '
        'CheckBoxTimePerBlockTime
        '
        Me.CheckBoxTimePerBlockTime.AutoSize = True
        Me.CheckBoxTimePerBlockTime.Location = New System.Drawing.Point(33, 57)
        Me.CheckBoxTimePerBlockTime.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxTimePerBlockTime.Name = "CheckBoxTimePerBlockTime"
        Me.CheckBoxTimePerBlockTime.Size = New System.Drawing.Size(136, 19)
        Me.CheckBoxTimePerBlockTime.TabIndex = 62
        Me.CheckBoxTimePerBlockTime.Text = "time per blocktimes"
        Me.ToolTip1.SetToolTip(Me.CheckBoxTimePerBlockTime, "Check if time is per block time.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "First point of the block ti" & _
        "me must be at t = 0 sec.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "BlockTimes must be entered to activate opt" & _
        "ion.")
        Me.CheckBoxTimePerBlockTime.UseVisualStyleBackColor = True
        '
        'Framereduction
        '
        Me.Framereduction.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Framereduction.Controls.Add(Me.cmdStop)
        Me.Framereduction.Controls.Add(Me.txtRemaining)
        Me.Framereduction.Controls.Add(Me.TxtRemove_NbLoops)
        Me.Framereduction.Controls.Add(Me.txtRemove_Interval)
        Me.Framereduction.Controls.Add(Me.cmdRemove)
        Me.Framereduction.Controls.Add(Me._lblFrameReduction_3)
        Me.Framereduction.Controls.Add(Me._lblFrameReduction_0)
        Me.Framereduction.Controls.Add(Me._lblFrameReduction_1)
        Me.Framereduction.Controls.Add(Me._lblFrameReduction_2)
        Me.Framereduction.Controls.Add(Me._lblFrameReduction_4)
        Me.Framereduction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Framereduction.Location = New System.Drawing.Point(4, 577)
        Me.Framereduction.Name = "Framereduction"
        Me.Framereduction.Padding = New System.Windows.Forms.Padding(0)
        Me.Framereduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Framereduction.Size = New System.Drawing.Size(185, 169)
        Me.Framereduction.TabIndex = 45
        Me.Framereduction.TabStop = False
        Me.Framereduction.Text = "file reduction"
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(112, 120)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(49, 25)
        Me.cmdStop.TabIndex = 55
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'txtRemaining
        '
        Me.txtRemaining.AcceptsReturn = True
        Me.txtRemaining.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemaining.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemaining.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemaining.Location = New System.Drawing.Point(120, 96)
        Me.txtRemaining.MaxLength = 0
        Me.txtRemaining.Name = "txtRemaining"
        Me.txtRemaining.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemaining.Size = New System.Drawing.Size(56, 20)
        Me.txtRemaining.TabIndex = 53
        '
        'TxtRemove_NbLoops
        '
        Me.TxtRemove_NbLoops.BackColor = System.Drawing.SystemColors.Window
        Me.TxtRemove_NbLoops.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtRemove_NbLoops.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRemove_NbLoops.Location = New System.Drawing.Point(120, 72)
        Me.TxtRemove_NbLoops.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TxtRemove_NbLoops.Name = "TxtRemove_NbLoops"
        Me.TxtRemove_NbLoops.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRemove_NbLoops.Size = New System.Drawing.Size(56, 20)
        Me.TxtRemove_NbLoops.TabIndex = 50
        '
        'txtRemove_Interval
        '
        Me.txtRemove_Interval.AcceptsReturn = True
        Me.txtRemove_Interval.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemove_Interval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemove_Interval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemove_Interval.Location = New System.Drawing.Point(120, 48)
        Me.txtRemove_Interval.MaxLength = 0
        Me.txtRemove_Interval.Name = "txtRemove_Interval"
        Me.txtRemove_Interval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemove_Interval.Size = New System.Drawing.Size(56, 20)
        Me.txtRemove_Interval.TabIndex = 48
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(16, 120)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(73, 25)
        Me.cmdRemove.TabIndex = 54
        Me.cmdRemove.Text = "remove "
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        '_lblFrameReduction_3
        '
        Me._lblFrameReduction_3.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameReduction_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameReduction_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameReduction_3.Location = New System.Drawing.Point(8, 96)
        Me._lblFrameReduction_3.Name = "_lblFrameReduction_3"
        Me._lblFrameReduction_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameReduction_3.Size = New System.Drawing.Size(89, 17)
        Me._lblFrameReduction_3.TabIndex = 52
        Me._lblFrameReduction_3.Text = "remaining points"
        '
        '_lblFrameReduction_0
        '
        Me._lblFrameReduction_0.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameReduction_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameReduction_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameReduction_0.Location = New System.Drawing.Point(8, 16)
        Me._lblFrameReduction_0.Name = "_lblFrameReduction_0"
        Me._lblFrameReduction_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameReduction_0.Size = New System.Drawing.Size(161, 33)
        Me._lblFrameReduction_0.TabIndex = 46
        Me._lblFrameReduction_0.Text = "at each loop, remove  2 adjacent values in the given interval"
        '
        '_lblFrameReduction_1
        '
        Me._lblFrameReduction_1.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameReduction_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameReduction_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameReduction_1.Location = New System.Drawing.Point(16, 48)
        Me._lblFrameReduction_1.Name = "_lblFrameReduction_1"
        Me._lblFrameReduction_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameReduction_1.Size = New System.Drawing.Size(105, 17)
        Me._lblFrameReduction_1.TabIndex = 47
        Me._lblFrameReduction_1.Text = "Y interval (in Y unit) "
        '
        '_lblFrameReduction_2
        '
        Me._lblFrameReduction_2.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameReduction_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameReduction_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameReduction_2.Location = New System.Drawing.Point(32, 72)
        Me._lblFrameReduction_2.Name = "_lblFrameReduction_2"
        Me._lblFrameReduction_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameReduction_2.Size = New System.Drawing.Size(65, 17)
        Me._lblFrameReduction_2.TabIndex = 49
        Me._lblFrameReduction_2.Text = "nb of loops"
        '
        '_lblFrameReduction_4
        '
        Me._lblFrameReduction_4.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameReduction_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameReduction_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameReduction_4.Location = New System.Drawing.Point(16, 152)
        Me._lblFrameReduction_4.Name = "_lblFrameReduction_4"
        Me._lblFrameReduction_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameReduction_4.Size = New System.Drawing.Size(161, 17)
        Me._lblFrameReduction_4.TabIndex = 56
        Me._lblFrameReduction_4.Text = "only the filtered data are saved"
        '
        'FrameFilter
        '
        Me.FrameFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameFilter.Controls.Add(Me.cmdfilter)
        Me.FrameFilter.Controls.Add(Me.txtFilter_NbPoints)
        Me.FrameFilter.Controls.Add(Me.txtFilter_Remove)
        Me.FrameFilter.Controls.Add(Me._lblFrameFilter_3)
        Me.FrameFilter.Controls.Add(Me._lblFrameFilter_1)
        Me.FrameFilter.Controls.Add(Me._lblFrameFilter_0)
        Me.FrameFilter.Controls.Add(Me._lblFrameFilter_2)
        Me.FrameFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameFilter.Location = New System.Drawing.Point(4, 427)
        Me.FrameFilter.Name = "FrameFilter"
        Me.FrameFilter.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFilter.Size = New System.Drawing.Size(185, 145)
        Me.FrameFilter.TabIndex = 35
        Me.FrameFilter.TabStop = False
        Me.FrameFilter.Text = "Noise filter"
        '
        'cmdfilter
        '
        Me.cmdfilter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdfilter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdfilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdfilter.Location = New System.Drawing.Point(48, 96)
        Me.cmdfilter.Name = "cmdfilter"
        Me.cmdfilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdfilter.Size = New System.Drawing.Size(97, 25)
        Me.cmdfilter.TabIndex = 43
        Me.cmdfilter.Text = "filter"
        Me.cmdfilter.UseVisualStyleBackColor = False
        '
        'txtFilter_NbPoints
        '
        Me.txtFilter_NbPoints.BackColor = System.Drawing.SystemColors.Window
        Me.txtFilter_NbPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFilter_NbPoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilter_NbPoints.Location = New System.Drawing.Point(120, 16)
        Me.txtFilter_NbPoints.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtFilter_NbPoints.Name = "txtFilter_NbPoints"
        Me.txtFilter_NbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilter_NbPoints.Size = New System.Drawing.Size(53, 20)
        Me.txtFilter_NbPoints.TabIndex = 37
        '
        'txtFilter_Remove
        '
        Me.txtFilter_Remove.BackColor = System.Drawing.SystemColors.Window
        Me.txtFilter_Remove.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFilter_Remove.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFilter_Remove.Location = New System.Drawing.Point(120, 40)
        Me.txtFilter_Remove.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtFilter_Remove.Name = "txtFilter_Remove"
        Me.txtFilter_Remove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFilter_Remove.Size = New System.Drawing.Size(53, 20)
        Me.txtFilter_Remove.TabIndex = 40
        '
        '_lblFrameFilter_3
        '
        Me._lblFrameFilter_3.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameFilter_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameFilter_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameFilter_3.Location = New System.Drawing.Point(18, 128)
        Me._lblFrameFilter_3.Name = "_lblFrameFilter_3"
        Me._lblFrameFilter_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameFilter_3.Size = New System.Drawing.Size(161, 17)
        Me._lblFrameFilter_3.TabIndex = 44
        Me._lblFrameFilter_3.Text = "only the filtered data are saved"
        '
        '_lblFrameFilter_1
        '
        Me._lblFrameFilter_1.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameFilter_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameFilter_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameFilter_1.Location = New System.Drawing.Point(8, 40)
        Me._lblFrameFilter_1.Name = "_lblFrameFilter_1"
        Me._lblFrameFilter_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameFilter_1.Size = New System.Drawing.Size(105, 17)
        Me._lblFrameFilter_1.TabIndex = 39
        Me._lblFrameFilter_1.Text = "nb points to remove"
        '
        '_lblFrameFilter_0
        '
        Me._lblFrameFilter_0.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameFilter_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameFilter_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameFilter_0.Location = New System.Drawing.Point(8, 16)
        Me._lblFrameFilter_0.Name = "_lblFrameFilter_0"
        Me._lblFrameFilter_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameFilter_0.Size = New System.Drawing.Size(105, 17)
        Me._lblFrameFilter_0.TabIndex = 36
        Me._lblFrameFilter_0.Text = "nb points to average"
        '
        '_lblFrameFilter_2
        '
        Me._lblFrameFilter_2.BackColor = System.Drawing.Color.Transparent
        Me._lblFrameFilter_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameFilter_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameFilter_2.Location = New System.Drawing.Point(16, 64)
        Me._lblFrameFilter_2.Name = "_lblFrameFilter_2"
        Me._lblFrameFilter_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameFilter_2.Size = New System.Drawing.Size(145, 33)
        Me._lblFrameFilter_2.TabIndex = 42
        Me._lblFrameFilter_2.Text = "average on the remaining points (no filter: nb = 1)"
        '
        'FrameHome
        '
        Me.FrameHome.BackColor = System.Drawing.SystemColors.Control
        Me.FrameHome.Controls.Add(Me.chkShowFilters)
        Me.FrameHome.Controls.Add(Me.FrameElectricalData)
        Me.FrameHome.Controls.Add(Me.FrameSaturation)
        Me.FrameHome.Controls.Add(Me.FrameSaturationImmobile)
        Me.FrameHome.Controls.Add(Me.frameRowSelection)
        Me.FrameHome.Controls.Add(Me.frameColumnSelection)
        Me.FrameHome.Controls.Add(Me.cmdLoadData)
        Me.FrameHome.Controls.Add(Me.frameUnits)
        Me.FrameHome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameHome.Location = New System.Drawing.Point(4, 9)
        Me.FrameHome.Name = "FrameHome"
        Me.FrameHome.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHome.Size = New System.Drawing.Size(185, 411)
        Me.FrameHome.TabIndex = 0
        Me.FrameHome.TabStop = False
        '
        'FrameElectricalData
        '
        Me.FrameElectricalData.BackColor = System.Drawing.SystemColors.Control
        Me.FrameElectricalData.Controls.Add(Me.cboElectricalDataType)
        Me.FrameElectricalData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameElectricalData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameElectricalData.Location = New System.Drawing.Point(183, 237)
        Me.FrameElectricalData.Name = "FrameElectricalData"
        Me.FrameElectricalData.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameElectricalData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameElectricalData.Size = New System.Drawing.Size(177, 49)
        Me.FrameElectricalData.TabIndex = 60
        Me.FrameElectricalData.TabStop = False
        Me.FrameElectricalData.Text = "Electrical data"
        Me.FrameElectricalData.Visible = False
        '
        'cboElectricalDataType
        '
        Me.cboElectricalDataType.BackColor = System.Drawing.SystemColors.Window
        Me.cboElectricalDataType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboElectricalDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboElectricalDataType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboElectricalDataType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboElectricalDataType.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboElectricalDataType.Location = New System.Drawing.Point(32, 20)
        Me.cboElectricalDataType.Name = "cboElectricalDataType"
        Me.cboElectricalDataType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboElectricalDataType.Size = New System.Drawing.Size(109, 24)
        Me.cboElectricalDataType.TabIndex = 60
        '
        'FrameSaturation
        '
        Me.FrameSaturation.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSaturation.Controls.Add(Me._optSaturation_0)
        Me.FrameSaturation.Controls.Add(Me._optSaturation_1)
        Me.FrameSaturation.Controls.Add(Me._optSaturation_2)
        Me.FrameSaturation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSaturation.Location = New System.Drawing.Point(4, 255)
        Me.FrameSaturation.Name = "FrameSaturation"
        Me.FrameSaturation.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSaturation.Size = New System.Drawing.Size(177, 41)
        Me.FrameSaturation.TabIndex = 21
        Me.FrameSaturation.TabStop = False
        Me.FrameSaturation.Text = "saturation"
        '
        '_optSaturation_0
        '
        Me._optSaturation_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSaturation_0.Checked = True
        Me._optSaturation_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSaturation_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSaturation_0.Location = New System.Drawing.Point(8, 16)
        Me._optSaturation_0.Name = "_optSaturation_0"
        Me._optSaturation_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSaturation_0.Size = New System.Drawing.Size(57, 17)
        Me._optSaturation_0.TabIndex = 22
        Me._optSaturation_0.TabStop = True
        Me._optSaturation_0.Text = "ref"
        Me._optSaturation_0.UseVisualStyleBackColor = False
        '
        '_optSaturation_1
        '
        Me._optSaturation_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSaturation_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSaturation_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSaturation_1.Location = New System.Drawing.Point(65, 16)
        Me._optSaturation_1.Name = "_optSaturation_1"
        Me._optSaturation_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSaturation_1.Size = New System.Drawing.Size(57, 17)
        Me._optSaturation_1.TabIndex = 23
        Me._optSaturation_1.TabStop = True
        Me._optSaturation_1.Text = "nonref "
        Me._optSaturation_1.UseVisualStyleBackColor = False
        '
        '_optSaturation_2
        '
        Me._optSaturation_2.BackColor = System.Drawing.SystemColors.Control
        Me._optSaturation_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSaturation_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSaturation_2.Location = New System.Drawing.Point(123, 16)
        Me._optSaturation_2.Name = "_optSaturation_2"
        Me._optSaturation_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSaturation_2.Size = New System.Drawing.Size(50, 17)
        Me._optSaturation_2.TabIndex = 24
        Me._optSaturation_2.TabStop = True
        Me._optSaturation_2.Text = "liquid"
        Me._optSaturation_2.UseVisualStyleBackColor = False
        '
        'FrameSaturationImmobile
        '
        Me.FrameSaturationImmobile.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSaturationImmobile.Controls.Add(Me.cboSatImmobile_U)
        Me.FrameSaturationImmobile.Controls.Add(Me.txtSatImmobile)
        Me.FrameSaturationImmobile.Controls.Add(Me.txtInitProfils_Col)
        Me.FrameSaturationImmobile.Controls.Add(Me._ckbInitValue_0)
        Me.FrameSaturationImmobile.Controls.Add(Me._ckbInitValue_1)
        Me.FrameSaturationImmobile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSaturationImmobile.Location = New System.Drawing.Point(4, 287)
        Me.FrameSaturationImmobile.Name = "FrameSaturationImmobile"
        Me.FrameSaturationImmobile.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSaturationImmobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSaturationImmobile.Size = New System.Drawing.Size(177, 71)
        Me.FrameSaturationImmobile.TabIndex = 25
        Me.FrameSaturationImmobile.TabStop = False
        Me.FrameSaturationImmobile.Text = "immobile saturation"
        '
        'cboSatImmobile_U
        '
        Me.cboSatImmobile_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboSatImmobile_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSatImmobile_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSatImmobile_U.Enabled = False
        Me.cboSatImmobile_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSatImmobile_U.Items.AddRange(New Object() {"0.00"})
        Me.cboSatImmobile_U.Location = New System.Drawing.Point(114, 20)
        Me.cboSatImmobile_U.Name = "cboSatImmobile_U"
        Me.cboSatImmobile_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSatImmobile_U.Size = New System.Drawing.Size(53, 21)
        Me.cboSatImmobile_U.TabIndex = 28
        '
        'txtSatImmobile
        '
        Me.txtSatImmobile.AcceptsReturn = True
        Me.txtSatImmobile.BackColor = System.Drawing.SystemColors.Window
        Me.txtSatImmobile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSatImmobile.Enabled = False
        Me.txtSatImmobile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSatImmobile.Location = New System.Drawing.Point(72, 20)
        Me.txtSatImmobile.MaxLength = 0
        Me.txtSatImmobile.Name = "txtSatImmobile"
        Me.txtSatImmobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSatImmobile.Size = New System.Drawing.Size(39, 20)
        Me.txtSatImmobile.TabIndex = 27
        Me.txtSatImmobile.Text = "0.000"
        '
        'txtInitProfils_Col
        '
        Me.txtInitProfils_Col.BackColor = System.Drawing.SystemColors.Window
        Me.txtInitProfils_Col.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtInitProfils_Col.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInitProfils_Col.Location = New System.Drawing.Point(72, 46)
        Me.txtInitProfils_Col.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtInitProfils_Col.Name = "txtInitProfils_Col"
        Me.txtInitProfils_Col.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInitProfils_Col.Size = New System.Drawing.Size(69, 20)
        Me.txtInitProfils_Col.TabIndex = 30
        '
        '_ckbInitValue_0
        '
        Me._ckbInitValue_0.BackColor = System.Drawing.SystemColors.Control
        Me._ckbInitValue_0.Checked = True
        Me._ckbInitValue_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckbInitValue_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckbInitValue_0.Location = New System.Drawing.Point(8, 21)
        Me._ckbInitValue_0.Name = "_ckbInitValue_0"
        Me._ckbInitValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckbInitValue_0.Size = New System.Drawing.Size(64, 17)
        Me._ckbInitValue_0.TabIndex = 26
        Me._ckbInitValue_0.TabStop = True
        Me._ckbInitValue_0.Text = "value:"
        Me._ckbInitValue_0.UseVisualStyleBackColor = False
        '
        '_ckbInitValue_1
        '
        Me._ckbInitValue_1.BackColor = System.Drawing.SystemColors.Control
        Me._ckbInitValue_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckbInitValue_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckbInitValue_1.Location = New System.Drawing.Point(8, 46)
        Me._ckbInitValue_1.Name = "_ckbInitValue_1"
        Me._ckbInitValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckbInitValue_1.Size = New System.Drawing.Size(64, 17)
        Me._ckbInitValue_1.TabIndex = 29
        Me._ckbInitValue_1.TabStop = True
        Me._ckbInitValue_1.Text = "column:"
        Me._ckbInitValue_1.UseVisualStyleBackColor = False
        '
        'frameRowSelection
        '
        Me.frameRowSelection.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameRowSelection.Controls.Add(Me.txtPoints_FirstRow)
        Me.frameRowSelection.Controls.Add(Me.txtPoints_LastRow)
        Me.frameRowSelection.Controls.Add(Me._lblRow_0)
        Me.frameRowSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameRowSelection.Location = New System.Drawing.Point(4, 12)
        Me.frameRowSelection.Name = "frameRowSelection"
        Me.frameRowSelection.Padding = New System.Windows.Forms.Padding(0)
        Me.frameRowSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameRowSelection.Size = New System.Drawing.Size(177, 49)
        Me.frameRowSelection.TabIndex = 1
        Me.frameRowSelection.TabStop = False
        Me.frameRowSelection.Text = "Row selection"
        '
        'txtPoints_FirstRow
        '
        Me.txtPoints_FirstRow.BackColor = System.Drawing.SystemColors.Window
        Me.txtPoints_FirstRow.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPoints_FirstRow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPoints_FirstRow.Location = New System.Drawing.Point(8, 24)
        Me.txtPoints_FirstRow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtPoints_FirstRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtPoints_FirstRow.Name = "txtPoints_FirstRow"
        Me.txtPoints_FirstRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPoints_FirstRow.Size = New System.Drawing.Size(64, 20)
        Me.txtPoints_FirstRow.TabIndex = 2
        Me.txtPoints_FirstRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtPoints_LastRow
        '
        Me.txtPoints_LastRow.BackColor = System.Drawing.SystemColors.Window
        Me.txtPoints_LastRow.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPoints_LastRow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPoints_LastRow.Location = New System.Drawing.Point(103, 24)
        Me.txtPoints_LastRow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtPoints_LastRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtPoints_LastRow.Name = "txtPoints_LastRow"
        Me.txtPoints_LastRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPoints_LastRow.Size = New System.Drawing.Size(64, 20)
        Me.txtPoints_LastRow.TabIndex = 5
        Me.txtPoints_LastRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_lblRow_0
        '
        Me._lblRow_0.BackColor = System.Drawing.Color.Transparent
        Me._lblRow_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRow_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRow_0.Location = New System.Drawing.Point(84, 24)
        Me._lblRow_0.Name = "_lblRow_0"
        Me._lblRow_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRow_0.Size = New System.Drawing.Size(17, 17)
        Me._lblRow_0.TabIndex = 4
        Me._lblRow_0.Text = "to"
        '
        'frameColumnSelection
        '
        Me.frameColumnSelection.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameColumnSelection.Controls.Add(Me.txtPoints_Col_X)
        Me.frameColumnSelection.Controls.Add(Me.txtPoints_Col_Y)
        Me.frameColumnSelection.Controls.Add(Me.lblX)
        Me.frameColumnSelection.Controls.Add(Me.lblY)
        Me.frameColumnSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameColumnSelection.Location = New System.Drawing.Point(4, 64)
        Me.frameColumnSelection.Name = "frameColumnSelection"
        Me.frameColumnSelection.Padding = New System.Windows.Forms.Padding(0)
        Me.frameColumnSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameColumnSelection.Size = New System.Drawing.Size(177, 65)
        Me.frameColumnSelection.TabIndex = 7
        Me.frameColumnSelection.TabStop = False
        Me.frameColumnSelection.Text = "Column selection"
        '
        'txtPoints_Col_X
        '
        Me.txtPoints_Col_X.BackColor = System.Drawing.SystemColors.Window
        Me.txtPoints_Col_X.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPoints_Col_X.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPoints_Col_X.Location = New System.Drawing.Point(11, 40)
        Me.txtPoints_Col_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtPoints_Col_X.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtPoints_Col_X.Name = "txtPoints_Col_X"
        Me.txtPoints_Col_X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPoints_Col_X.Size = New System.Drawing.Size(62, 20)
        Me.txtPoints_Col_X.TabIndex = 10
        Me.txtPoints_Col_X.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtPoints_Col_Y
        '
        Me.txtPoints_Col_Y.BackColor = System.Drawing.SystemColors.Window
        Me.txtPoints_Col_Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPoints_Col_Y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPoints_Col_Y.Location = New System.Drawing.Point(103, 40)
        Me.txtPoints_Col_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtPoints_Col_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtPoints_Col_Y.Name = "txtPoints_Col_Y"
        Me.txtPoints_Col_Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPoints_Col_Y.Size = New System.Drawing.Size(62, 20)
        Me.txtPoints_Col_Y.TabIndex = 13
        Me.txtPoints_Col_Y.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblX.Location = New System.Drawing.Point(10, 23)
        Me.lblX.Name = "lblX"
        Me.lblX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblX.Size = New System.Drawing.Size(13, 15)
        Me.lblX.TabIndex = 8
        Me.lblX.Text = "x"
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.BackColor = System.Drawing.Color.Transparent
        Me.lblY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblY.Location = New System.Drawing.Point(102, 22)
        Me.lblY.Name = "lblY"
        Me.lblY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblY.Size = New System.Drawing.Size(12, 15)
        Me.lblY.TabIndex = 9
        Me.lblY.Text = "y"
        '
        'cmdLoadData
        '
        Me.cmdLoadData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadData.Location = New System.Drawing.Point(44, 356)
        Me.cmdLoadData.Name = "cmdLoadData"
        Me.cmdLoadData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadData.Size = New System.Drawing.Size(97, 25)
        Me.cmdLoadData.TabIndex = 32
        Me.cmdLoadData.Text = "load raw data"
        Me.cmdLoadData.UseVisualStyleBackColor = False
        '
        'frameUnits
        '
        Me.frameUnits.BackColor = System.Drawing.SystemColors.Control
        Me.frameUnits.Controls.Add(Me.CheckBoxTimePerBlockTime)
        Me.frameUnits.Controls.Add(Me.btnHelpdateformat)
        Me.frameUnits.Controls.Add(Me.txtDateFormat)
        Me.frameUnits.Controls.Add(Me.cboUnitY)
        Me.frameUnits.Controls.Add(Me.cboUnitX)
        Me.frameUnits.Controls.Add(Me.lblDateFormat)
        Me.frameUnits.Controls.Add(Me.lblY_2)
        Me.frameUnits.Controls.Add(Me.lblX_2)
        Me.frameUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameUnits.Location = New System.Drawing.Point(4, 132)
        Me.frameUnits.Name = "frameUnits"
        Me.frameUnits.Padding = New System.Windows.Forms.Padding(0)
        Me.frameUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameUnits.Size = New System.Drawing.Size(177, 123)
        Me.frameUnits.TabIndex = 14
        Me.frameUnits.TabStop = False
        Me.frameUnits.Text = "units"
        '
        'btnHelpdateformat
        '
        Me.btnHelpdateformat.BackColor = System.Drawing.SystemColors.Info
        Me.btnHelpdateformat.Location = New System.Drawing.Point(92, 76)
        Me.btnHelpdateformat.Name = "btnHelpdateformat"
        Me.btnHelpdateformat.Size = New System.Drawing.Size(77, 22)
        Me.btnHelpdateformat.TabIndex = 61
        Me.btnHelpdateformat.Text = "help format"
        Me.btnHelpdateformat.UseVisualStyleBackColor = False
        '
        'cboUnitY
        '
        Me.cboUnitY.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitY.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnitY.Location = New System.Drawing.Point(92, 32)
        Me.cboUnitY.Name = "cboUnitY"
        Me.cboUnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitY.Size = New System.Drawing.Size(77, 21)
        Me.cboUnitY.TabIndex = 18
        '
        'cboUnitX
        '
        Me.cboUnitX.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitX.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitX.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitX.Location = New System.Drawing.Point(8, 32)
        Me.cboUnitX.Name = "cboUnitX"
        Me.cboUnitX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitX.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitX.TabIndex = 17
        '
        'lblDateFormat
        '
        Me.lblDateFormat.AutoSize = True
        Me.lblDateFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblDateFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateFormat.Location = New System.Drawing.Point(12, 80)
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateFormat.Size = New System.Drawing.Size(72, 15)
        Me.lblDateFormat.TabIndex = 20
        Me.lblDateFormat.Text = "date format:"
        Me.lblDateFormat.Visible = False
        '
        'lblY_2
        '
        Me.lblY_2.AutoSize = True
        Me.lblY_2.BackColor = System.Drawing.Color.Transparent
        Me.lblY_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblY_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblY_2.Location = New System.Drawing.Point(92, 15)
        Me.lblY_2.Name = "lblY_2"
        Me.lblY_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblY_2.Size = New System.Drawing.Size(14, 15)
        Me.lblY_2.TabIndex = 16
        Me.lblY_2.Text = "Y"
        '
        'lblX_2
        '
        Me.lblX_2.AutoSize = True
        Me.lblX_2.BackColor = System.Drawing.Color.Transparent
        Me.lblX_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblX_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblX_2.Location = New System.Drawing.Point(8, 16)
        Me.lblX_2.Name = "lblX_2"
        Me.lblX_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblX_2.Size = New System.Drawing.Size(15, 15)
        Me.lblX_2.TabIndex = 15
        Me.lblX_2.Text = "X"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(48, 144)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(81, 25)
        Me.cmdValidate.TabIndex = 34
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'flextable
        '
        Me.flextable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flextable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flextable.Location = New System.Drawing.Point(195, 8)
        Me.flextable.Name = "flextable"
        Me.flextable.RowHeadersWidth = 62
        Me.flextable.Size = New System.Drawing.Size(635, 516)
        Me.flextable.TabIndex = 59
        '
        'frmGEN_Ascii
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(832, 528)
        Me.Controls.Add(Me.flextable)
        Me.Controls.Add(Me.Framereduction)
        Me.Controls.Add(Me.FrameFilter)
        Me.Controls.Add(Me.FrameHome)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(399, 482)
        Me.Name = "frmGEN_Ascii"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "13"
        Me.Framereduction.ResumeLayout(False)
        Me.Framereduction.PerformLayout()
        CType(Me.TxtRemove_NbLoops, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameFilter.ResumeLayout(False)
        CType(Me.txtFilter_NbPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilter_Remove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameHome.ResumeLayout(False)
        Me.FrameElectricalData.ResumeLayout(False)
        Me.FrameSaturation.ResumeLayout(False)
        Me.FrameSaturationImmobile.ResumeLayout(False)
        Me.FrameSaturationImmobile.PerformLayout()
        CType(Me.txtInitProfils_Col, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameRowSelection.ResumeLayout(False)
        CType(Me.txtPoints_FirstRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPoints_LastRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameColumnSelection.ResumeLayout(False)
        Me.frameColumnSelection.PerformLayout()
        CType(Me.txtPoints_Col_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPoints_Col_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameUnits.ResumeLayout(False)
        Me.frameUnits.PerformLayout()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
