<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Ascii_Profils
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
            MdiParent = frmGEN_Main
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
    Public WithEvents txtDateFormat As System.Windows.Forms.TextBox
    Public WithEvents optionTimes_Column As System.Windows.Forms.RadioButton
    Public WithEvents OptionTimes_Top As System.Windows.Forms.RadioButton
    Public WithEvents cboUnitTime As System.Windows.Forms.ComboBox
	Public WithEvents cmdloadTimes As System.Windows.Forms.Button
	Public WithEvents lblDateFormat As System.Windows.Forms.Label
	Public WithEvents _lblTimes_0 As System.Windows.Forms.Label
	Public WithEvents _lblTimes_1 As System.Windows.Forms.Label
	Public WithEvents _lblTimes_2 As System.Windows.Forms.Label
	Public WithEvents lblTimesUnit As System.Windows.Forms.Label
	Public WithEvents lblNumber_Times As System.Windows.Forms.Label
	Public WithEvents frameTimes As System.Windows.Forms.GroupBox
    Public WithEvents _ckbInitValue_1 As System.Windows.Forms.RadioButton
    Public WithEvents _ckbInitValue_0 As System.Windows.Forms.RadioButton
	Public WithEvents txtSatImmobile As System.Windows.Forms.TextBox
	Public WithEvents cboSatImmobile_U As System.Windows.Forms.ComboBox
	Public WithEvents FrameSaturationImmobile As System.Windows.Forms.GroupBox
	Public WithEvents _optSaturation_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optSaturation_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSaturation_0 As System.Windows.Forms.RadioButton
	Public WithEvents FrameSaturation As System.Windows.Forms.GroupBox
	Public WithEvents cboUnitX As System.Windows.Forms.ComboBox
	Public WithEvents cboUnitY As System.Windows.Forms.ComboBox
	Public WithEvents lblX_2 As System.Windows.Forms.Label
	Public WithEvents lblY_2 As System.Windows.Forms.Label
	Public WithEvents frameUnits As System.Windows.Forms.GroupBox
	Public WithEvents cmdLoadProfils As System.Windows.Forms.Button
	Public WithEvents _lblCol_1 As System.Windows.Forms.Label
	Public WithEvents _lblCol_0 As System.Windows.Forms.Label
	Public WithEvents lblY As System.Windows.Forms.Label
	Public WithEvents lblX As System.Windows.Forms.Label
	Public WithEvents frameColumnSelection As System.Windows.Forms.GroupBox
	Public WithEvents _lblRow_1 As System.Windows.Forms.Label
	Public WithEvents _lblRow_0 As System.Windows.Forms.Label
	Public WithEvents frameRowSelection As System.Windows.Forms.GroupBox
	Public WithEvents lblNumber_profils As System.Windows.Forms.Label
	Public WithEvents FrameProfils As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
    Friend WithEvents flextable As System.Windows.Forms.DataGridView
    Friend WithEvents txtTimesCol_lastRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTimesCol_FirstRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTimesCol_Col As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTimesTop_Row As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtInitProfils_Col As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtProfils_LastCol_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtProfils_FirstCol_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtProfils_Col_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtprofils_LastRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtProfils_FirstRow As System.Windows.Forms.NumericUpDown
	Public WithEvents FrameElectricalData As System.Windows.Forms.GroupBox
	Friend WithEvents _txtElectrical_0 As System.Windows.Forms.NumericUpDown
	Public WithEvents cboElectricalDataType As System.Windows.Forms.ComboBox
	Public WithEvents _CheckElectrical_0 As System.Windows.Forms.CheckBox
	Public WithEvents _cboUnit_Electrical_0 As System.Windows.Forms.ComboBox
	Public WithEvents _lblElectrical_0 As System.Windows.Forms.Label
	Public WithEvents _lblElectrical_1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtDateFormat = New System.Windows.Forms.TextBox()
        Me.frameTimes = New System.Windows.Forms.GroupBox()
        Me.txtTimesCol_lastRow = New System.Windows.Forms.NumericUpDown()
        Me.txtTimesCol_FirstRow = New System.Windows.Forms.NumericUpDown()
        Me.txtTimesCol_Col = New System.Windows.Forms.NumericUpDown()
        Me.txtTimesTop_Row = New System.Windows.Forms.NumericUpDown()
        Me.optionTimes_Column = New System.Windows.Forms.RadioButton()
        Me.OptionTimes_Top = New System.Windows.Forms.RadioButton()
        Me.cboUnitTime = New System.Windows.Forms.ComboBox()
        Me.cmdloadTimes = New System.Windows.Forms.Button()
        Me.lblDateFormat = New System.Windows.Forms.Label()
        Me._lblTimes_0 = New System.Windows.Forms.Label()
        Me._lblTimes_1 = New System.Windows.Forms.Label()
        Me._lblTimes_2 = New System.Windows.Forms.Label()
        Me.lblTimesUnit = New System.Windows.Forms.Label()
        Me.lblNumber_Times = New System.Windows.Forms.Label()
        Me.FrameProfils = New System.Windows.Forms.GroupBox()
        Me.FrameSaturationImmobile = New System.Windows.Forms.GroupBox()
        Me.txtInitProfils_Col = New System.Windows.Forms.NumericUpDown()
        Me._ckbInitValue_1 = New System.Windows.Forms.RadioButton()
        Me._ckbInitValue_0 = New System.Windows.Forms.RadioButton()
        Me.txtSatImmobile = New System.Windows.Forms.TextBox()
        Me.cboSatImmobile_U = New System.Windows.Forms.ComboBox()
        Me.FrameSaturation = New System.Windows.Forms.GroupBox()
        Me._optSaturation_2 = New System.Windows.Forms.RadioButton()
        Me._optSaturation_1 = New System.Windows.Forms.RadioButton()
        Me._optSaturation_0 = New System.Windows.Forms.RadioButton()
        Me.frameUnits = New System.Windows.Forms.GroupBox()
        Me.cboUnitX = New System.Windows.Forms.ComboBox()
        Me.cboUnitY = New System.Windows.Forms.ComboBox()
        Me.lblX_2 = New System.Windows.Forms.Label()
        Me.lblY_2 = New System.Windows.Forms.Label()
        Me.cmdLoadProfils = New System.Windows.Forms.Button()
        Me.frameColumnSelection = New System.Windows.Forms.GroupBox()
        Me.txtProfils_LastCol_Y = New System.Windows.Forms.NumericUpDown()
        Me.txtProfils_FirstCol_Y = New System.Windows.Forms.NumericUpDown()
        Me.txtProfils_Col_X = New System.Windows.Forms.NumericUpDown()
        Me._lblCol_1 = New System.Windows.Forms.Label()
        Me._lblCol_0 = New System.Windows.Forms.Label()
        Me.lblY = New System.Windows.Forms.Label()
        Me.lblX = New System.Windows.Forms.Label()
        Me.frameRowSelection = New System.Windows.Forms.GroupBox()
        Me.txtprofils_LastRow = New System.Windows.Forms.NumericUpDown()
        Me.txtProfils_FirstRow = New System.Windows.Forms.NumericUpDown()
        Me._lblRow_1 = New System.Windows.Forms.Label()
        Me._lblRow_0 = New System.Windows.Forms.Label()
        Me.lblNumber_profils = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.flextable = New System.Windows.Forms.DataGridView()
        Me.FrameElectricalData = New System.Windows.Forms.GroupBox()
        Me._txtElectrical_0 = New System.Windows.Forms.NumericUpDown()
        Me.cboElectricalDataType = New System.Windows.Forms.ComboBox()
        Me._CheckElectrical_0 = New System.Windows.Forms.CheckBox()
        Me._cboUnit_Electrical_0 = New System.Windows.Forms.ComboBox()
        Me._lblElectrical_0 = New System.Windows.Forms.Label()
        Me._lblElectrical_1 = New System.Windows.Forms.Label()
        Me.frameTimes.SuspendLayout()
        CType(Me.txtTimesCol_lastRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTimesCol_FirstRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTimesCol_Col, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTimesTop_Row, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameProfils.SuspendLayout()
        Me.FrameSaturationImmobile.SuspendLayout()
        CType(Me.txtInitProfils_Col, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameSaturation.SuspendLayout()
        Me.frameUnits.SuspendLayout()
        Me.frameColumnSelection.SuspendLayout()
        CType(Me.txtProfils_LastCol_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProfils_FirstCol_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProfils_Col_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameRowSelection.SuspendLayout()
        CType(Me.txtprofils_LastRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProfils_FirstRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameElectricalData.SuspendLayout()
        CType(Me._txtElectrical_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDateFormat
        '
        Me.txtDateFormat.AcceptsReturn = True
        Me.txtDateFormat.BackColor = System.Drawing.SystemColors.Window
        Me.txtDateFormat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDateFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDateFormat.Location = New System.Drawing.Point(10, 246)
        Me.txtDateFormat.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDateFormat.MaxLength = 0
        Me.txtDateFormat.Name = "txtDateFormat"
        Me.txtDateFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateFormat.Size = New System.Drawing.Size(252, 26)
        Me.txtDateFormat.TabIndex = 12
        Me.txtDateFormat.Text = "dd/MM/yy hh:mm:ss"
        Me.ToolTip1.SetToolTip(Me.txtDateFormat, "e.i.: dd/mm/yy hh:mm:ss")
        Me.txtDateFormat.Visible = False
        '
        'frameTimes
        '
        Me.frameTimes.BackColor = System.Drawing.SystemColors.Control
        Me.frameTimes.Controls.Add(Me.txtTimesCol_lastRow)
        Me.frameTimes.Controls.Add(Me.txtTimesCol_FirstRow)
        Me.frameTimes.Controls.Add(Me.txtTimesCol_Col)
        Me.frameTimes.Controls.Add(Me.txtTimesTop_Row)
        Me.frameTimes.Controls.Add(Me.txtDateFormat)
        Me.frameTimes.Controls.Add(Me.optionTimes_Column)
        Me.frameTimes.Controls.Add(Me.OptionTimes_Top)
        Me.frameTimes.Controls.Add(Me.cboUnitTime)
        Me.frameTimes.Controls.Add(Me.cmdloadTimes)
        Me.frameTimes.Controls.Add(Me.lblDateFormat)
        Me.frameTimes.Controls.Add(Me._lblTimes_0)
        Me.frameTimes.Controls.Add(Me._lblTimes_1)
        Me.frameTimes.Controls.Add(Me._lblTimes_2)
        Me.frameTimes.Controls.Add(Me.lblTimesUnit)
        Me.frameTimes.Controls.Add(Me.lblNumber_Times)
        Me.frameTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameTimes.Location = New System.Drawing.Point(12, 689)
        Me.frameTimes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.frameTimes.Name = "frameTimes"
        Me.frameTimes.Padding = New System.Windows.Forms.Padding(0)
        Me.frameTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameTimes.Size = New System.Drawing.Size(278, 371)
        Me.frameTimes.TabIndex = 3
        Me.frameTimes.TabStop = False
        Me.frameTimes.Text = "times"
        '
        'txtTimesCol_lastRow
        '
        Me.txtTimesCol_lastRow.Location = New System.Drawing.Point(192, 140)
        Me.txtTimesCol_lastRow.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTimesCol_lastRow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtTimesCol_lastRow.Name = "txtTimesCol_lastRow"
        Me.txtTimesCol_lastRow.Size = New System.Drawing.Size(72, 26)
        Me.txtTimesCol_lastRow.TabIndex = 8
        '
        'txtTimesCol_FirstRow
        '
        Me.txtTimesCol_FirstRow.Location = New System.Drawing.Point(82, 140)
        Me.txtTimesCol_FirstRow.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTimesCol_FirstRow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtTimesCol_FirstRow.Name = "txtTimesCol_FirstRow"
        Me.txtTimesCol_FirstRow.Size = New System.Drawing.Size(74, 26)
        Me.txtTimesCol_FirstRow.TabIndex = 6
        '
        'txtTimesCol_Col
        '
        Me.txtTimesCol_Col.Location = New System.Drawing.Point(192, 91)
        Me.txtTimesCol_Col.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTimesCol_Col.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtTimesCol_Col.Name = "txtTimesCol_Col"
        Me.txtTimesCol_Col.Size = New System.Drawing.Size(72, 26)
        Me.txtTimesCol_Col.TabIndex = 4
        '
        'txtTimesTop_Row
        '
        Me.txtTimesTop_Row.Location = New System.Drawing.Point(192, 49)
        Me.txtTimesTop_Row.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTimesTop_Row.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtTimesTop_Row.Name = "txtTimesTop_Row"
        Me.txtTimesTop_Row.Size = New System.Drawing.Size(72, 26)
        Me.txtTimesTop_Row.TabIndex = 2
        '
        'optionTimes_Column
        '
        Me.optionTimes_Column.BackColor = System.Drawing.SystemColors.Control
        Me.optionTimes_Column.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionTimes_Column.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionTimes_Column.Location = New System.Drawing.Point(12, 86)
        Me.optionTimes_Column.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optionTimes_Column.Name = "optionTimes_Column"
        Me.optionTimes_Column.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionTimes_Column.Size = New System.Drawing.Size(134, 38)
        Me.optionTimes_Column.TabIndex = 3
        Me.optionTimes_Column.TabStop = True
        Me.optionTimes_Column.Text = "in a column"
        Me.optionTimes_Column.UseVisualStyleBackColor = False
        '
        'OptionTimes_Top
        '
        Me.OptionTimes_Top.BackColor = System.Drawing.SystemColors.Control
        Me.OptionTimes_Top.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTimes_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionTimes_Top.Location = New System.Drawing.Point(12, 31)
        Me.OptionTimes_Top.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OptionTimes_Top.Name = "OptionTimes_Top"
        Me.OptionTimes_Top.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTimes_Top.Size = New System.Drawing.Size(146, 51)
        Me.OptionTimes_Top.TabIndex = 1
        Me.OptionTimes_Top.TabStop = True
        Me.OptionTimes_Top.Text = "on top of profile columns"
        Me.OptionTimes_Top.UseVisualStyleBackColor = False
        '
        'cboUnitTime
        '
        Me.cboUnitTime.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitTime.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitTime.Location = New System.Drawing.Point(150, 192)
        Me.cboUnitTime.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboUnitTime.Name = "cboUnitTime"
        Me.cboUnitTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitTime.Size = New System.Drawing.Size(112, 28)
        Me.cboUnitTime.TabIndex = 10
        '
        'cmdloadTimes
        '
        Me.cmdloadTimes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdloadTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdloadTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdloadTimes.Location = New System.Drawing.Point(72, 283)
        Me.cmdloadTimes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdloadTimes.Name = "cmdloadTimes"
        Me.cmdloadTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdloadTimes.Size = New System.Drawing.Size(122, 38)
        Me.cmdloadTimes.TabIndex = 13
        Me.cmdloadTimes.Text = "load times"
        Me.cmdloadTimes.UseVisualStyleBackColor = False
        '
        'lblDateFormat
        '
        Me.lblDateFormat.AutoSize = True
        Me.lblDateFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblDateFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateFormat.Location = New System.Drawing.Point(6, 223)
        Me.lblDateFormat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateFormat.Size = New System.Drawing.Size(95, 20)
        Me.lblDateFormat.TabIndex = 11
        Me.lblDateFormat.Text = "date format:"
        Me.lblDateFormat.Visible = False
        '
        '_lblTimes_0
        '
        Me._lblTimes_0.BackColor = System.Drawing.Color.Transparent
        Me._lblTimes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTimes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTimes_0.Location = New System.Drawing.Point(204, 18)
        Me._lblTimes_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblTimes_0.Name = "_lblTimes_0"
        Me._lblTimes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTimes_0.Size = New System.Drawing.Size(50, 26)
        Me._lblTimes_0.TabIndex = 0
        Me._lblTimes_0.Text = "row"
        '
        '_lblTimes_1
        '
        Me._lblTimes_1.BackColor = System.Drawing.Color.Transparent
        Me._lblTimes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTimes_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTimes_1.Location = New System.Drawing.Point(24, 129)
        Me._lblTimes_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblTimes_1.Name = "_lblTimes_1"
        Me._lblTimes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTimes_1.Size = New System.Drawing.Size(74, 51)
        Me._lblTimes_1.TabIndex = 5
        Me._lblTimes_1.Text = "rows from"
        '
        '_lblTimes_2
        '
        Me._lblTimes_2.BackColor = System.Drawing.Color.Transparent
        Me._lblTimes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTimes_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTimes_2.Location = New System.Drawing.Point(162, 145)
        Me._lblTimes_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblTimes_2.Name = "_lblTimes_2"
        Me._lblTimes_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTimes_2.Size = New System.Drawing.Size(26, 26)
        Me._lblTimes_2.TabIndex = 7
        Me._lblTimes_2.Text = "to"
        '
        'lblTimesUnit
        '
        Me.lblTimesUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblTimesUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimesUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimesUnit.Location = New System.Drawing.Point(54, 194)
        Me.lblTimesUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTimesUnit.Name = "lblTimesUnit"
        Me.lblTimesUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimesUnit.Size = New System.Drawing.Size(74, 26)
        Me.lblTimesUnit.TabIndex = 9
        Me.lblTimesUnit.Text = "time unit"
        '
        'lblNumber_Times
        '
        Me.lblNumber_Times.BackColor = System.Drawing.Color.Transparent
        Me.lblNumber_Times.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumber_Times.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumber_Times.Location = New System.Drawing.Point(12, 332)
        Me.lblNumber_Times.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumber_Times.Name = "lblNumber_Times"
        Me.lblNumber_Times.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumber_Times.Size = New System.Drawing.Size(218, 26)
        Me.lblNumber_Times.TabIndex = 14
        Me.lblNumber_Times.Text = "number of times"
        '
        'FrameProfils
        '
        Me.FrameProfils.BackColor = System.Drawing.SystemColors.Control
        Me.FrameProfils.Controls.Add(Me.FrameSaturationImmobile)
        Me.FrameProfils.Controls.Add(Me.FrameSaturation)
        Me.FrameProfils.Controls.Add(Me.frameUnits)
        Me.FrameProfils.Controls.Add(Me.cmdLoadProfils)
        Me.FrameProfils.Controls.Add(Me.frameColumnSelection)
        Me.FrameProfils.Controls.Add(Me.frameRowSelection)
        Me.FrameProfils.Controls.Add(Me.lblNumber_profils)
        Me.FrameProfils.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameProfils.Location = New System.Drawing.Point(6, 0)
        Me.FrameProfils.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameProfils.Name = "FrameProfils"
        Me.FrameProfils.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameProfils.Size = New System.Drawing.Size(278, 629)
        Me.FrameProfils.TabIndex = 0
        Me.FrameProfils.TabStop = False
        Me.FrameProfils.Text = "profiles"
        '
        'FrameSaturationImmobile
        '
        Me.FrameSaturationImmobile.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSaturationImmobile.Controls.Add(Me.txtInitProfils_Col)
        Me.FrameSaturationImmobile.Controls.Add(Me._ckbInitValue_1)
        Me.FrameSaturationImmobile.Controls.Add(Me._ckbInitValue_0)
        Me.FrameSaturationImmobile.Controls.Add(Me.txtSatImmobile)
        Me.FrameSaturationImmobile.Controls.Add(Me.cboSatImmobile_U)
        Me.FrameSaturationImmobile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSaturationImmobile.Location = New System.Drawing.Point(6, 442)
        Me.FrameSaturationImmobile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameSaturationImmobile.Name = "FrameSaturationImmobile"
        Me.FrameSaturationImmobile.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSaturationImmobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSaturationImmobile.Size = New System.Drawing.Size(266, 109)
        Me.FrameSaturationImmobile.TabIndex = 4
        Me.FrameSaturationImmobile.TabStop = False
        Me.FrameSaturationImmobile.Text = "immobile saturation"
        '
        'txtInitProfils_Col
        '
        Me.txtInitProfils_Col.Location = New System.Drawing.Point(170, 68)
        Me.txtInitProfils_Col.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtInitProfils_Col.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtInitProfils_Col.Name = "txtInitProfils_Col"
        Me.txtInitProfils_Col.Size = New System.Drawing.Size(81, 26)
        Me.txtInitProfils_Col.TabIndex = 4
        '
        '_ckbInitValue_1
        '
        Me._ckbInitValue_1.BackColor = System.Drawing.SystemColors.Control
        Me._ckbInitValue_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckbInitValue_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckbInitValue_1.Location = New System.Drawing.Point(12, 72)
        Me._ckbInitValue_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._ckbInitValue_1.Name = "_ckbInitValue_1"
        Me._ckbInitValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckbInitValue_1.Size = New System.Drawing.Size(96, 26)
        Me._ckbInitValue_1.TabIndex = 3
        Me._ckbInitValue_1.TabStop = True
        Me._ckbInitValue_1.Text = "column:"
        Me._ckbInitValue_1.UseVisualStyleBackColor = False
        '
        '_ckbInitValue_0
        '
        Me._ckbInitValue_0.BackColor = System.Drawing.SystemColors.Control
        Me._ckbInitValue_0.Checked = True
        Me._ckbInitValue_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ckbInitValue_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ckbInitValue_0.Location = New System.Drawing.Point(12, 37)
        Me._ckbInitValue_0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._ckbInitValue_0.Name = "_ckbInitValue_0"
        Me._ckbInitValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ckbInitValue_0.Size = New System.Drawing.Size(96, 26)
        Me._ckbInitValue_0.TabIndex = 0
        Me._ckbInitValue_0.TabStop = True
        Me._ckbInitValue_0.Text = "value:"
        Me._ckbInitValue_0.UseVisualStyleBackColor = False
        '
        'txtSatImmobile
        '
        Me.txtSatImmobile.AcceptsReturn = True
        Me.txtSatImmobile.BackColor = System.Drawing.SystemColors.Window
        Me.txtSatImmobile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSatImmobile.Enabled = False
        Me.txtSatImmobile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSatImmobile.Location = New System.Drawing.Point(108, 31)
        Me.txtSatImmobile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSatImmobile.MaxLength = 0
        Me.txtSatImmobile.Name = "txtSatImmobile"
        Me.txtSatImmobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSatImmobile.Size = New System.Drawing.Size(56, 26)
        Me.txtSatImmobile.TabIndex = 1
        Me.txtSatImmobile.Text = "0.000"
        '
        'cboSatImmobile_U
        '
        Me.cboSatImmobile_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboSatImmobile_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSatImmobile_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSatImmobile_U.Enabled = False
        Me.cboSatImmobile_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSatImmobile_U.Items.AddRange(New Object() {"0.00"})
        Me.cboSatImmobile_U.Location = New System.Drawing.Point(171, 31)
        Me.cboSatImmobile_U.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboSatImmobile_U.Name = "cboSatImmobile_U"
        Me.cboSatImmobile_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSatImmobile_U.Size = New System.Drawing.Size(78, 28)
        Me.cboSatImmobile_U.TabIndex = 2
        '
        'FrameSaturation
        '
        Me.FrameSaturation.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSaturation.Controls.Add(Me._optSaturation_2)
        Me.FrameSaturation.Controls.Add(Me._optSaturation_1)
        Me.FrameSaturation.Controls.Add(Me._optSaturation_0)
        Me.FrameSaturation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSaturation.Location = New System.Drawing.Point(6, 380)
        Me.FrameSaturation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameSaturation.Name = "FrameSaturation"
        Me.FrameSaturation.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSaturation.Size = New System.Drawing.Size(266, 63)
        Me.FrameSaturation.TabIndex = 3
        Me.FrameSaturation.TabStop = False
        Me.FrameSaturation.Text = "saturation"
        '
        '_optSaturation_2
        '
        Me._optSaturation_2.BackColor = System.Drawing.SystemColors.Control
        Me._optSaturation_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSaturation_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSaturation_2.Location = New System.Drawing.Point(180, 25)
        Me._optSaturation_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._optSaturation_2.Name = "_optSaturation_2"
        Me._optSaturation_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSaturation_2.Size = New System.Drawing.Size(74, 26)
        Me._optSaturation_2.TabIndex = 2
        Me._optSaturation_2.TabStop = True
        Me._optSaturation_2.Text = "liquid"
        Me._optSaturation_2.UseVisualStyleBackColor = False
        '
        '_optSaturation_1
        '
        Me._optSaturation_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSaturation_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSaturation_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSaturation_1.Location = New System.Drawing.Point(96, 25)
        Me._optSaturation_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._optSaturation_1.Name = "_optSaturation_1"
        Me._optSaturation_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSaturation_1.Size = New System.Drawing.Size(98, 26)
        Me._optSaturation_1.TabIndex = 1
        Me._optSaturation_1.TabStop = True
        Me._optSaturation_1.Text = "nonref "
        Me._optSaturation_1.UseVisualStyleBackColor = False
        '
        '_optSaturation_0
        '
        Me._optSaturation_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSaturation_0.Checked = True
        Me._optSaturation_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSaturation_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optSaturation_0.Location = New System.Drawing.Point(12, 25)
        Me._optSaturation_0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._optSaturation_0.Name = "_optSaturation_0"
        Me._optSaturation_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSaturation_0.Size = New System.Drawing.Size(110, 26)
        Me._optSaturation_0.TabIndex = 0
        Me._optSaturation_0.TabStop = True
        Me._optSaturation_0.Text = "ref"
        Me._optSaturation_0.UseVisualStyleBackColor = False
        '
        'frameUnits
        '
        Me.frameUnits.BackColor = System.Drawing.SystemColors.Control
        Me.frameUnits.Controls.Add(Me.cboUnitX)
        Me.frameUnits.Controls.Add(Me.cboUnitY)
        Me.frameUnits.Controls.Add(Me.lblX_2)
        Me.frameUnits.Controls.Add(Me.lblY_2)
        Me.frameUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameUnits.Location = New System.Drawing.Point(6, 280)
        Me.frameUnits.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.frameUnits.Name = "frameUnits"
        Me.frameUnits.Padding = New System.Windows.Forms.Padding(0)
        Me.frameUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameUnits.Size = New System.Drawing.Size(266, 100)
        Me.frameUnits.TabIndex = 2
        Me.frameUnits.TabStop = False
        Me.frameUnits.Text = "units"
        '
        'cboUnitX
        '
        Me.cboUnitX.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitX.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitX.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitX.Location = New System.Drawing.Point(12, 49)
        Me.cboUnitX.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboUnitX.Name = "cboUnitX"
        Me.cboUnitX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitX.Size = New System.Drawing.Size(96, 28)
        Me.cboUnitX.TabIndex = 2
        '
        'cboUnitY
        '
        Me.cboUnitY.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitY.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitY.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnitY.Location = New System.Drawing.Point(132, 49)
        Me.cboUnitY.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboUnitY.Name = "cboUnitY"
        Me.cboUnitY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitY.Size = New System.Drawing.Size(114, 28)
        Me.cboUnitY.TabIndex = 3
        '
        'lblX_2
        '
        Me.lblX_2.BackColor = System.Drawing.Color.Transparent
        Me.lblX_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblX_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblX_2.Location = New System.Drawing.Point(12, 25)
        Me.lblX_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblX_2.Name = "lblX_2"
        Me.lblX_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblX_2.Size = New System.Drawing.Size(110, 26)
        Me.lblX_2.TabIndex = 0
        Me.lblX_2.Text = "X"
        '
        'lblY_2
        '
        Me.lblY_2.BackColor = System.Drawing.Color.Transparent
        Me.lblY_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblY_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblY_2.Location = New System.Drawing.Point(132, 25)
        Me.lblY_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblY_2.Name = "lblY_2"
        Me.lblY_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblY_2.Size = New System.Drawing.Size(110, 26)
        Me.lblY_2.TabIndex = 1
        Me.lblY_2.Text = "Y"
        '
        'cmdLoadProfils
        '
        Me.cmdLoadProfils.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadProfils.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadProfils.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadProfils.Location = New System.Drawing.Point(72, 554)
        Me.cmdLoadProfils.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdLoadProfils.Name = "cmdLoadProfils"
        Me.cmdLoadProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadProfils.Size = New System.Drawing.Size(122, 38)
        Me.cmdLoadProfils.TabIndex = 5
        Me.cmdLoadProfils.Text = "load profiles"
        Me.cmdLoadProfils.UseVisualStyleBackColor = False
        '
        'frameColumnSelection
        '
        Me.frameColumnSelection.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameColumnSelection.Controls.Add(Me.txtProfils_LastCol_Y)
        Me.frameColumnSelection.Controls.Add(Me.txtProfils_FirstCol_Y)
        Me.frameColumnSelection.Controls.Add(Me.txtProfils_Col_X)
        Me.frameColumnSelection.Controls.Add(Me._lblCol_1)
        Me.frameColumnSelection.Controls.Add(Me._lblCol_0)
        Me.frameColumnSelection.Controls.Add(Me.lblY)
        Me.frameColumnSelection.Controls.Add(Me.lblX)
        Me.frameColumnSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameColumnSelection.Location = New System.Drawing.Point(6, 120)
        Me.frameColumnSelection.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.frameColumnSelection.Name = "frameColumnSelection"
        Me.frameColumnSelection.Padding = New System.Windows.Forms.Padding(0)
        Me.frameColumnSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameColumnSelection.Size = New System.Drawing.Size(266, 162)
        Me.frameColumnSelection.TabIndex = 1
        Me.frameColumnSelection.TabStop = False
        Me.frameColumnSelection.Text = "column selection"
        '
        'txtProfils_LastCol_Y
        '
        Me.txtProfils_LastCol_Y.Location = New System.Drawing.Point(170, 105)
        Me.txtProfils_LastCol_Y.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtProfils_LastCol_Y.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtProfils_LastCol_Y.Name = "txtProfils_LastCol_Y"
        Me.txtProfils_LastCol_Y.Size = New System.Drawing.Size(81, 26)
        Me.txtProfils_LastCol_Y.TabIndex = 4
        Me.txtProfils_LastCol_Y.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtProfils_FirstCol_Y
        '
        Me.txtProfils_FirstCol_Y.Location = New System.Drawing.Point(60, 105)
        Me.txtProfils_FirstCol_Y.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtProfils_FirstCol_Y.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtProfils_FirstCol_Y.Name = "txtProfils_FirstCol_Y"
        Me.txtProfils_FirstCol_Y.Size = New System.Drawing.Size(74, 26)
        Me.txtProfils_FirstCol_Y.TabIndex = 3
        Me.txtProfils_FirstCol_Y.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtProfils_Col_X
        '
        Me.txtProfils_Col_X.Location = New System.Drawing.Point(156, 32)
        Me.txtProfils_Col_X.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtProfils_Col_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.txtProfils_Col_X.Name = "txtProfils_Col_X"
        Me.txtProfils_Col_X.Size = New System.Drawing.Size(98, 26)
        Me.txtProfils_Col_X.TabIndex = 0
        Me.txtProfils_Col_X.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_lblCol_1
        '
        Me._lblCol_1.BackColor = System.Drawing.Color.Transparent
        Me._lblCol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCol_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCol_1.Location = New System.Drawing.Point(141, 111)
        Me._lblCol_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblCol_1.Name = "_lblCol_1"
        Me._lblCol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCol_1.Size = New System.Drawing.Size(26, 26)
        Me._lblCol_1.TabIndex = 6
        Me._lblCol_1.Text = "to"
        '
        '_lblCol_0
        '
        Me._lblCol_0.BackColor = System.Drawing.Color.Transparent
        Me._lblCol_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCol_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCol_0.Location = New System.Drawing.Point(12, 111)
        Me._lblCol_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblCol_0.Name = "_lblCol_0"
        Me._lblCol_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCol_0.Size = New System.Drawing.Size(74, 26)
        Me._lblCol_0.TabIndex = 5
        Me._lblCol_0.Text = "from"
        '
        'lblY
        '
        Me.lblY.BackColor = System.Drawing.Color.Transparent
        Me.lblY.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblY.Location = New System.Drawing.Point(24, 74)
        Me.lblY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblY.Name = "lblY"
        Me.lblY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblY.Size = New System.Drawing.Size(134, 26)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "y"
        '
        'lblX
        '
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblX.Location = New System.Drawing.Point(24, 37)
        Me.lblX.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblX.Name = "lblX"
        Me.lblX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblX.Size = New System.Drawing.Size(134, 26)
        Me.lblX.TabIndex = 1
        Me.lblX.Text = "x"
        '
        'frameRowSelection
        '
        Me.frameRowSelection.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameRowSelection.Controls.Add(Me.txtprofils_LastRow)
        Me.frameRowSelection.Controls.Add(Me.txtProfils_FirstRow)
        Me.frameRowSelection.Controls.Add(Me._lblRow_1)
        Me.frameRowSelection.Controls.Add(Me._lblRow_0)
        Me.frameRowSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameRowSelection.Location = New System.Drawing.Point(6, 29)
        Me.frameRowSelection.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.frameRowSelection.Name = "frameRowSelection"
        Me.frameRowSelection.Padding = New System.Windows.Forms.Padding(0)
        Me.frameRowSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameRowSelection.Size = New System.Drawing.Size(266, 88)
        Me.frameRowSelection.TabIndex = 0
        Me.frameRowSelection.TabStop = False
        Me.frameRowSelection.Text = "row selection"
        '
        'txtprofils_LastRow
        '
        Me.txtprofils_LastRow.Location = New System.Drawing.Point(171, 34)
        Me.txtprofils_LastRow.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtprofils_LastRow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtprofils_LastRow.Name = "txtprofils_LastRow"
        Me.txtprofils_LastRow.Size = New System.Drawing.Size(82, 26)
        Me.txtprofils_LastRow.TabIndex = 2
        '
        'txtProfils_FirstRow
        '
        Me.txtProfils_FirstRow.Location = New System.Drawing.Point(58, 32)
        Me.txtProfils_FirstRow.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtProfils_FirstRow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtProfils_FirstRow.Name = "txtProfils_FirstRow"
        Me.txtProfils_FirstRow.Size = New System.Drawing.Size(75, 26)
        Me.txtProfils_FirstRow.TabIndex = 0
        '
        '_lblRow_1
        '
        Me._lblRow_1.BackColor = System.Drawing.Color.Transparent
        Me._lblRow_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRow_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRow_1.Location = New System.Drawing.Point(144, 37)
        Me._lblRow_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblRow_1.Name = "_lblRow_1"
        Me._lblRow_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRow_1.Size = New System.Drawing.Size(51, 26)
        Me._lblRow_1.TabIndex = 3
        Me._lblRow_1.Text = "to"
        '
        '_lblRow_0
        '
        Me._lblRow_0.BackColor = System.Drawing.Color.Transparent
        Me._lblRow_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRow_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRow_0.Location = New System.Drawing.Point(12, 37)
        Me._lblRow_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblRow_0.Name = "_lblRow_0"
        Me._lblRow_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRow_0.Size = New System.Drawing.Size(74, 26)
        Me._lblRow_0.TabIndex = 1
        Me._lblRow_0.Text = "from"
        '
        'lblNumber_profils
        '
        Me.lblNumber_profils.BackColor = System.Drawing.Color.Transparent
        Me.lblNumber_profils.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumber_profils.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumber_profils.Location = New System.Drawing.Point(24, 595)
        Me.lblNumber_profils.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumber_profils.Name = "lblNumber_profils"
        Me.lblNumber_profils.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumber_profils.Size = New System.Drawing.Size(218, 26)
        Me.lblNumber_profils.TabIndex = 6
        Me.lblNumber_profils.Text = "number of profiles"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(72, 640)
        Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(122, 38)
        Me.cmdValidate.TabIndex = 1
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        Me.cmdValidate.Visible = False
        '
        'flextable
        '
        Me.flextable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flextable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flextable.Location = New System.Drawing.Point(303, 14)
        Me.flextable.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.flextable.Name = "flextable"
        Me.flextable.RowHeadersWidth = 62
        Me.flextable.Size = New System.Drawing.Size(363, 180)
        Me.flextable.TabIndex = 4
        '
        'FrameElectricalData
        '
        Me.FrameElectricalData.BackColor = System.Drawing.SystemColors.Control
        Me.FrameElectricalData.Controls.Add(Me._txtElectrical_0)
        Me.FrameElectricalData.Controls.Add(Me.cboElectricalDataType)
        Me.FrameElectricalData.Controls.Add(Me._CheckElectrical_0)
        Me.FrameElectricalData.Controls.Add(Me._cboUnit_Electrical_0)
        Me.FrameElectricalData.Controls.Add(Me._lblElectrical_0)
        Me.FrameElectricalData.Controls.Add(Me._lblElectrical_1)
        Me.FrameElectricalData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameElectricalData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameElectricalData.Location = New System.Drawing.Point(340, 595)
        Me.FrameElectricalData.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FrameElectricalData.Name = "FrameElectricalData"
        Me.FrameElectricalData.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameElectricalData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameElectricalData.Size = New System.Drawing.Size(278, 137)
        Me.FrameElectricalData.TabIndex = 2
        Me.FrameElectricalData.TabStop = False
        Me.FrameElectricalData.Text = "Electrical data"
        Me.FrameElectricalData.Visible = False
        '
        '_txtElectrical_0
        '
        Me._txtElectrical_0.Location = New System.Drawing.Point(110, 98)
        Me._txtElectrical_0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._txtElectrical_0.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me._txtElectrical_0.Name = "_txtElectrical_0"
        Me._txtElectrical_0.Size = New System.Drawing.Size(75, 26)
        Me._txtElectrical_0.TabIndex = 4
        '
        'cboElectricalDataType
        '
        Me.cboElectricalDataType.BackColor = System.Drawing.SystemColors.Window
        Me.cboElectricalDataType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboElectricalDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboElectricalDataType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboElectricalDataType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboElectricalDataType.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboElectricalDataType.Location = New System.Drawing.Point(54, 31)
        Me.cboElectricalDataType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboElectricalDataType.Name = "cboElectricalDataType"
        Me.cboElectricalDataType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboElectricalDataType.Size = New System.Drawing.Size(162, 26)
        Me.cboElectricalDataType.TabIndex = 0
        '
        '_CheckElectrical_0
        '
        Me._CheckElectrical_0.BackColor = System.Drawing.SystemColors.Control
        Me._CheckElectrical_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CheckElectrical_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CheckElectrical_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CheckElectrical_0.Location = New System.Drawing.Point(6, 105)
        Me._CheckElectrical_0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._CheckElectrical_0.Name = "_CheckElectrical_0"
        Me._CheckElectrical_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CheckElectrical_0.Size = New System.Drawing.Size(112, 26)
        Me._CheckElectrical_0.TabIndex = 3
        Me._CheckElectrical_0.Text = "saturated"
        Me._CheckElectrical_0.UseVisualStyleBackColor = False
        '
        '_cboUnit_Electrical_0
        '
        Me._cboUnit_Electrical_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Electrical_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Electrical_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Electrical_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboUnit_Electrical_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Electrical_0.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Electrical_0.Location = New System.Drawing.Point(194, 98)
        Me._cboUnit_Electrical_0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._cboUnit_Electrical_0.Name = "_cboUnit_Electrical_0"
        Me._cboUnit_Electrical_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Electrical_0.Size = New System.Drawing.Size(78, 26)
        Me._cboUnit_Electrical_0.TabIndex = 5
        '
        '_lblElectrical_0
        '
        Me._lblElectrical_0.BackColor = System.Drawing.Color.Transparent
        Me._lblElectrical_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblElectrical_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblElectrical_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblElectrical_0.Location = New System.Drawing.Point(120, 68)
        Me._lblElectrical_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblElectrical_0.Name = "_lblElectrical_0"
        Me._lblElectrical_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblElectrical_0.Size = New System.Drawing.Size(56, 20)
        Me._lblElectrical_0.TabIndex = 1
        Me._lblElectrical_0.Text = "col. sel."
        '
        '_lblElectrical_1
        '
        Me._lblElectrical_1.BackColor = System.Drawing.Color.Transparent
        Me._lblElectrical_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblElectrical_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblElectrical_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblElectrical_1.Location = New System.Drawing.Point(212, 68)
        Me._lblElectrical_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblElectrical_1.Name = "_lblElectrical_1"
        Me._lblElectrical_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblElectrical_1.Size = New System.Drawing.Size(38, 20)
        Me._lblElectrical_1.TabIndex = 2
        Me._lblElectrical_1.Text = "units"
        '
        'frmGEN_Ascii_Profils
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(680, 1117)
        Me.Controls.Add(Me.FrameElectricalData)
        Me.Controls.Add(Me.flextable)
        Me.Controls.Add(Me.frameTimes)
        Me.Controls.Add(Me.FrameProfils)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Ascii_Profils"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "39"
        Me.Text = "Ascii Profils"
        Me.frameTimes.ResumeLayout(False)
        Me.frameTimes.PerformLayout()
        CType(Me.txtTimesCol_lastRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTimesCol_FirstRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTimesCol_Col, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTimesTop_Row, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameProfils.ResumeLayout(False)
        Me.FrameSaturationImmobile.ResumeLayout(False)
        Me.FrameSaturationImmobile.PerformLayout()
        CType(Me.txtInitProfils_Col, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameSaturation.ResumeLayout(False)
        Me.frameUnits.ResumeLayout(False)
        Me.frameColumnSelection.ResumeLayout(False)
        CType(Me.txtProfils_LastCol_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProfils_FirstCol_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProfils_Col_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameRowSelection.ResumeLayout(False)
        CType(Me.txtprofils_LastRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProfils_FirstRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameElectricalData.ResumeLayout(False)
        CType(Me._txtElectrical_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
