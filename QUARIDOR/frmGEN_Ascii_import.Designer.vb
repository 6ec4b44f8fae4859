<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Ascii_import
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
	Public WithEvents _cmdLoadData_1 As System.Windows.Forms.Button
	Public WithEvents ProgressBarLoadData As System.Windows.Forms.ProgressBar
    Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents _lblRowSelect_2 As System.Windows.Forms.Label
	Public WithEvents _lblRowSelect_1 As System.Windows.Forms.Label
	Public WithEvents _lblRowSelect_0 As System.Windows.Forms.Label
	Public WithEvents frameRowSelection As System.Windows.Forms.GroupBox
	Public WithEvents lblColSel_Anot As System.Windows.Forms.Label
	Public WithEvents Frame_ColAnot As System.Windows.Forms.Panel
	Public WithEvents txtYColSelNb As System.Windows.Forms.TextBox
	Public WithEvents lblColSel_Y As System.Windows.Forms.Label
	Public WithEvents lblCol_Sel_X As System.Windows.Forms.Label
	Public WithEvents frameColumnSelection As System.Windows.Forms.GroupBox
	Public WithEvents _cmdLoadData_0 As System.Windows.Forms.Button
	Public WithEvents txtDateFormat As System.Windows.Forms.TextBox
	Public WithEvents cboUnitX As System.Windows.Forms.ComboBox
	Public WithEvents lblDateFormat As System.Windows.Forms.Label
	Public WithEvents lblUnit_Y As System.Windows.Forms.Label
	Public WithEvents lblUnit_X As System.Windows.Forms.Label
	Public WithEvents frameUnits As System.Windows.Forms.GroupBox
	Public WithEvents FrameHome As System.Windows.Forms.GroupBox
	Public WithEvents txtEdit As System.Windows.Forms.TextBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtYColSelNb = New System.Windows.Forms.TextBox
		Me.txtDateFormat = New System.Windows.Forms.TextBox
		Me.FrameHome = New System.Windows.Forms.GroupBox
		Me._cmdLoadData_1 = New System.Windows.Forms.Button
		Me.ProgressBarLoadData = New System.Windows.Forms.ProgressBar
		Me.cmdStop = New System.Windows.Forms.Button
		Me.frameRowSelection = New System.Windows.Forms.GroupBox
		Me.txtPoints_LastRow = New System.Windows.Forms.NumericUpDown
		Me.txtPoints_FirstRow = New System.Windows.Forms.NumericUpDown
		Me.txtRowName = New System.Windows.Forms.NumericUpDown
		Me._lblRowSelect_2 = New System.Windows.Forms.Label
		Me._lblRowSelect_1 = New System.Windows.Forms.Label
		Me._lblRowSelect_0 = New System.Windows.Forms.Label
		Me.frameColumnSelection = New System.Windows.Forms.GroupBox
		Me.txtPoints_Col_X = New System.Windows.Forms.NumericUpDown
		Me.Frame_ColAnot = New System.Windows.Forms.Panel
		Me.txtColAnot = New System.Windows.Forms.NumericUpDown
		Me.lblColSel_Anot = New System.Windows.Forms.Label
		Me.lblColSel_Y = New System.Windows.Forms.Label
		Me.lblCol_Sel_X = New System.Windows.Forms.Label
		Me._cmdLoadData_0 = New System.Windows.Forms.Button
		Me.frameUnits = New System.Windows.Forms.GroupBox
		Me.txtRowUnit = New System.Windows.Forms.NumericUpDown
		Me.cboUnitX = New System.Windows.Forms.ComboBox
		Me.lblDateFormat = New System.Windows.Forms.Label
		Me.lblUnit_Y = New System.Windows.Forms.Label
		Me.lblUnit_X = New System.Windows.Forms.Label
		Me.txtEdit = New System.Windows.Forms.TextBox
		Me.cmdValidate = New System.Windows.Forms.Button
        Me.flextable = New System.Windows.Forms.DataGridView
        Me.FrameHome.SuspendLayout()
        Me.frameRowSelection.SuspendLayout()
        CType(Me.txtPoints_LastRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPoints_FirstRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRowName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameColumnSelection.SuspendLayout()
        CType(Me.txtPoints_Col_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame_ColAnot.SuspendLayout()
        CType(Me.txtColAnot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameUnits.SuspendLayout()
        CType(Me.txtRowUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtYColSelNb
        '
        Me.txtYColSelNb.AcceptsReturn = True
        Me.txtYColSelNb.BackColor = System.Drawing.SystemColors.Window
        Me.txtYColSelNb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYColSelNb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYColSelNb.Location = New System.Drawing.Point(28, 40)
        Me.txtYColSelNb.MaxLength = 0
        Me.txtYColSelNb.Name = "txtYColSelNb"
        Me.txtYColSelNb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYColSelNb.Size = New System.Drawing.Size(133, 20)
        Me.txtYColSelNb.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txtYColSelNb, "e.i.: range 2-6 or 2;5;8")
        '
        'txtDateFormat
        '
        Me.txtDateFormat.AcceptsReturn = True
        Me.txtDateFormat.BackColor = System.Drawing.SystemColors.Window
        Me.txtDateFormat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDateFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDateFormat.Location = New System.Drawing.Point(88, 40)
        Me.txtDateFormat.MaxLength = 0
        Me.txtDateFormat.Name = "txtDateFormat"
        Me.txtDateFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateFormat.Size = New System.Drawing.Size(85, 20)
        Me.txtDateFormat.TabIndex = 25
        Me.txtDateFormat.Text = "d/m/yyyy hh:nn"
        Me.ToolTip1.SetToolTip(Me.txtDateFormat, "e.i.: dd/mm/yy hh:nn:ss")
        Me.txtDateFormat.Visible = False
        '
        'FrameHome
        '
        Me.FrameHome.BackColor = System.Drawing.SystemColors.Control
        Me.FrameHome.Controls.Add(Me._cmdLoadData_1)
        Me.FrameHome.Controls.Add(Me.ProgressBarLoadData)
        Me.FrameHome.Controls.Add(Me.cmdStop)
        Me.FrameHome.Controls.Add(Me.frameRowSelection)
        Me.FrameHome.Controls.Add(Me.frameColumnSelection)
        Me.FrameHome.Controls.Add(Me._cmdLoadData_0)
        Me.FrameHome.Controls.Add(Me.frameUnits)
        Me.FrameHome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameHome.Location = New System.Drawing.Point(0, 4)
        Me.FrameHome.Name = "FrameHome"
        Me.FrameHome.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHome.Size = New System.Drawing.Size(193, 445)
        Me.FrameHome.TabIndex = 0
        Me.FrameHome.TabStop = False
        '
        '_cmdLoadData_1
        '
        Me._cmdLoadData_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdLoadData_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdLoadData_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdLoadData_1.Location = New System.Drawing.Point(28, 348)
        Me._cmdLoadData_1.Name = "_cmdLoadData_1"
        Me._cmdLoadData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdLoadData_1.Size = New System.Drawing.Size(129, 25)
        Me._cmdLoadData_1.TabIndex = 30
        Me._cmdLoadData_1.Text = "erase and load data"
        Me._cmdLoadData_1.UseVisualStyleBackColor = False
        '
        'ProgressBarLoadData
        '
        Me.ProgressBarLoadData.Location = New System.Drawing.Point(12, 420)
        Me.ProgressBarLoadData.Name = "ProgressBarLoadData"
        Me.ProgressBarLoadData.Size = New System.Drawing.Size(169, 17)
        Me.ProgressBarLoadData.TabIndex = 32
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(70, 384)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(45, 25)
        Me.cmdStop.TabIndex = 31
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'frameRowSelection
        '
        Me.frameRowSelection.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameRowSelection.Controls.Add(Me.txtPoints_LastRow)
        Me.frameRowSelection.Controls.Add(Me.txtPoints_FirstRow)
        Me.frameRowSelection.Controls.Add(Me.txtRowName)
        Me.frameRowSelection.Controls.Add(Me._lblRowSelect_2)
        Me.frameRowSelection.Controls.Add(Me._lblRowSelect_1)
        Me.frameRowSelection.Controls.Add(Me._lblRowSelect_0)
        Me.frameRowSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameRowSelection.Location = New System.Drawing.Point(8, 16)
        Me.frameRowSelection.Name = "frameRowSelection"
        Me.frameRowSelection.Padding = New System.Windows.Forms.Padding(0)
        Me.frameRowSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameRowSelection.Size = New System.Drawing.Size(177, 89)
        Me.frameRowSelection.TabIndex = 1
        Me.frameRowSelection.TabStop = False
        Me.frameRowSelection.Text = "Row selection"
        '
        'txtPoints_LastRow
        '
        Me.txtPoints_LastRow.Location = New System.Drawing.Point(105, 57)
        Me.txtPoints_LastRow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtPoints_LastRow.Name = "txtPoints_LastRow"
        Me.txtPoints_LastRow.Size = New System.Drawing.Size(64, 20)
        Me.txtPoints_LastRow.TabIndex = 13
        Me.txtPoints_LastRow.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtPoints_FirstRow
        '
        Me.txtPoints_FirstRow.Location = New System.Drawing.Point(8, 57)
        Me.txtPoints_FirstRow.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.txtPoints_FirstRow.Name = "txtPoints_FirstRow"
        Me.txtPoints_FirstRow.Size = New System.Drawing.Size(59, 20)
        Me.txtPoints_FirstRow.TabIndex = 12
        Me.txtPoints_FirstRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtRowName
        '
        Me.txtRowName.Location = New System.Drawing.Point(104, 13)
        Me.txtRowName.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtRowName.Name = "txtRowName"
        Me.txtRowName.Size = New System.Drawing.Size(65, 20)
        Me.txtRowName.TabIndex = 11
        '
        '_lblRowSelect_2
        '
        Me._lblRowSelect_2.BackColor = System.Drawing.Color.Transparent
        Me._lblRowSelect_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRowSelect_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRowSelect_2.Location = New System.Drawing.Point(8, 40)
        Me._lblRowSelect_2.Name = "_lblRowSelect_2"
        Me._lblRowSelect_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRowSelect_2.Size = New System.Drawing.Size(157, 17)
        Me._lblRowSelect_2.TabIndex = 6
        Me._lblRowSelect_2.Text = "data row selection"
        '
        '_lblRowSelect_1
        '
        Me._lblRowSelect_1.BackColor = System.Drawing.Color.Transparent
        Me._lblRowSelect_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRowSelect_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRowSelect_1.Location = New System.Drawing.Point(8, 16)
        Me._lblRowSelect_1.Name = "_lblRowSelect_1"
        Me._lblRowSelect_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRowSelect_1.Size = New System.Drawing.Size(105, 17)
        Me._lblRowSelect_1.TabIndex = 5
        Me._lblRowSelect_1.Text = "row with y names"
        '
        '_lblRowSelect_0
        '
        Me._lblRowSelect_0.BackColor = System.Drawing.Color.Transparent
        Me._lblRowSelect_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblRowSelect_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblRowSelect_0.Location = New System.Drawing.Point(80, 60)
        Me._lblRowSelect_0.Name = "_lblRowSelect_0"
        Me._lblRowSelect_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblRowSelect_0.Size = New System.Drawing.Size(17, 17)
        Me._lblRowSelect_0.TabIndex = 4
        Me._lblRowSelect_0.Text = "to"
        '
        'frameColumnSelection
        '
        Me.frameColumnSelection.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameColumnSelection.Controls.Add(Me.txtPoints_Col_X)
        Me.frameColumnSelection.Controls.Add(Me.Frame_ColAnot)
        Me.frameColumnSelection.Controls.Add(Me.txtYColSelNb)
        Me.frameColumnSelection.Controls.Add(Me.lblColSel_Y)
        Me.frameColumnSelection.Controls.Add(Me.lblCol_Sel_X)
        Me.frameColumnSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameColumnSelection.Location = New System.Drawing.Point(8, 112)
        Me.frameColumnSelection.Name = "frameColumnSelection"
        Me.frameColumnSelection.Padding = New System.Windows.Forms.Padding(0)
        Me.frameColumnSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameColumnSelection.Size = New System.Drawing.Size(177, 97)
        Me.frameColumnSelection.TabIndex = 11
        Me.frameColumnSelection.TabStop = False
        Me.frameColumnSelection.Text = "Column selection"
        '
        'txtPoints_Col_X
        '
        Me.txtPoints_Col_X.Location = New System.Drawing.Point(95, 16)
        Me.txtPoints_Col_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtPoints_Col_X.Name = "txtPoints_Col_X"
        Me.txtPoints_Col_X.Size = New System.Drawing.Size(66, 20)
        Me.txtPoints_Col_X.TabIndex = 18
        Me.txtPoints_Col_X.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Frame_ColAnot
        '
        Me.Frame_ColAnot.BackColor = System.Drawing.SystemColors.Control
        Me.Frame_ColAnot.Controls.Add(Me.txtColAnot)
        Me.Frame_ColAnot.Controls.Add(Me.lblColSel_Anot)
        Me.Frame_ColAnot.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame_ColAnot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame_ColAnot.Location = New System.Drawing.Point(8, 60)
        Me.Frame_ColAnot.Name = "Frame_ColAnot"
        Me.Frame_ColAnot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame_ColAnot.Size = New System.Drawing.Size(157, 33)
        Me.Frame_ColAnot.TabIndex = 17
        Me.Frame_ColAnot.Visible = False
        '
        'txtColAnot
        '
        Me.txtColAnot.Location = New System.Drawing.Point(87, 6)
        Me.txtColAnot.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtColAnot.Name = "txtColAnot"
        Me.txtColAnot.Size = New System.Drawing.Size(65, 20)
        Me.txtColAnot.TabIndex = 19
        '
        'lblColSel_Anot
        '
        Me.lblColSel_Anot.BackColor = System.Drawing.Color.Transparent
        Me.lblColSel_Anot.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColSel_Anot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColSel_Anot.Location = New System.Drawing.Point(0, 8)
        Me.lblColSel_Anot.Name = "lblColSel_Anot"
        Me.lblColSel_Anot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColSel_Anot.Size = New System.Drawing.Size(81, 17)
        Me.lblColSel_Anot.TabIndex = 18
        Me.lblColSel_Anot.Text = "comment"
        '
        'lblColSel_Y
        '
        Me.lblColSel_Y.BackColor = System.Drawing.Color.Transparent
        Me.lblColSel_Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColSel_Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColSel_Y.Location = New System.Drawing.Point(8, 40)
        Me.lblColSel_Y.Name = "lblColSel_Y"
        Me.lblColSel_Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColSel_Y.Size = New System.Drawing.Size(17, 17)
        Me.lblColSel_Y.TabIndex = 15
        Me.lblColSel_Y.Text = "y"
        '
        'lblCol_Sel_X
        '
        Me.lblCol_Sel_X.BackColor = System.Drawing.Color.Transparent
        Me.lblCol_Sel_X.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCol_Sel_X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCol_Sel_X.Location = New System.Drawing.Point(8, 16)
        Me.lblCol_Sel_X.Name = "lblCol_Sel_X"
        Me.lblCol_Sel_X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCol_Sel_X.Size = New System.Drawing.Size(81, 17)
        Me.lblCol_Sel_X.TabIndex = 12
        Me.lblCol_Sel_X.Text = "x"
        '
        '_cmdLoadData_0
        '
        Me._cmdLoadData_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdLoadData_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdLoadData_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdLoadData_0.Location = New System.Drawing.Point(28, 312)
        Me._cmdLoadData_0.Name = "_cmdLoadData_0"
        Me._cmdLoadData_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdLoadData_0.Size = New System.Drawing.Size(129, 25)
        Me._cmdLoadData_0.TabIndex = 29
        Me._cmdLoadData_0.Text = "load and add data"
        Me._cmdLoadData_0.UseVisualStyleBackColor = False
        '
        'frameUnits
        '
        Me.frameUnits.BackColor = System.Drawing.SystemColors.Control
        Me.frameUnits.Controls.Add(Me.txtRowUnit)
        Me.frameUnits.Controls.Add(Me.txtDateFormat)
        Me.frameUnits.Controls.Add(Me.cboUnitX)
        Me.frameUnits.Controls.Add(Me.lblDateFormat)
        Me.frameUnits.Controls.Add(Me.lblUnit_Y)
        Me.frameUnits.Controls.Add(Me.lblUnit_X)
        Me.frameUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameUnits.Location = New System.Drawing.Point(8, 212)
        Me.frameUnits.Name = "frameUnits"
        Me.frameUnits.Padding = New System.Windows.Forms.Padding(0)
        Me.frameUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameUnits.Size = New System.Drawing.Size(177, 85)
        Me.frameUnits.TabIndex = 21
        Me.frameUnits.TabStop = False
        Me.frameUnits.Text = "units"
        '
        'txtRowUnit
        '
        Me.txtRowUnit.Location = New System.Drawing.Point(95, 62)
        Me.txtRowUnit.Name = "txtRowUnit"
        Me.txtRowUnit.Size = New System.Drawing.Size(66, 20)
        Me.txtRowUnit.TabIndex = 27
        Me.txtRowUnit.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboUnitX
        '
        Me.cboUnitX.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitX.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitX.Location = New System.Drawing.Point(108, 14)
        Me.cboUnitX.Name = "cboUnitX"
        Me.cboUnitX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitX.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitX.TabIndex = 23
        '
        'lblDateFormat
        '
        Me.lblDateFormat.BackColor = System.Drawing.Color.Transparent
        Me.lblDateFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateFormat.Location = New System.Drawing.Point(4, 40)
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateFormat.Size = New System.Drawing.Size(65, 17)
        Me.lblDateFormat.TabIndex = 24
        Me.lblDateFormat.Text = "date format"
        Me.lblDateFormat.Visible = False
        '
        'lblUnit_Y
        '
        Me.lblUnit_Y.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit_Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit_Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnit_Y.Location = New System.Drawing.Point(4, 64)
        Me.lblUnit_Y.Name = "lblUnit_Y"
        Me.lblUnit_Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnit_Y.Size = New System.Drawing.Size(93, 17)
        Me.lblUnit_Y.TabIndex = 26
        Me.lblUnit_Y.Text = "row with y units"
        '
        'lblUnit_X
        '
        Me.lblUnit_X.BackColor = System.Drawing.Color.Transparent
        Me.lblUnit_X.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit_X.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnit_X.Location = New System.Drawing.Point(8, 16)
        Me.lblUnit_X.Name = "lblUnit_X"
        Me.lblUnit_X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnit_X.Size = New System.Drawing.Size(45, 17)
        Me.lblUnit_X.TabIndex = 22
        Me.lblUnit_X.Text = "x - time"
        '
        'txtEdit
        '
        Me.txtEdit.AcceptsReturn = True
        Me.txtEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEdit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEdit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEdit.Location = New System.Drawing.Point(224, 56)
        Me.txtEdit.MaxLength = 0
        Me.txtEdit.Name = "txtEdit"
        Me.txtEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEdit.Size = New System.Drawing.Size(129, 13)
        Me.txtEdit.TabIndex = 34
        Me.txtEdit.TabStop = False
        Me.txtEdit.Text = "Text1"
        Me.txtEdit.Visible = False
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
        Me.cmdValidate.TabIndex = 35
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'flextable
        '
        Me.flextable.AllowUserToAddRows = False
        Me.flextable.AllowUserToDeleteRows = False
        Me.flextable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flextable.Location = New System.Drawing.Point(201, 4)
        Me.flextable.Name = "flextable"
        Me.flextable.ReadOnly = True
        Me.flextable.Size = New System.Drawing.Size(151, 104)
        Me.flextable.TabIndex = 36
        '
        'frmGEN_Ascii_import
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(688, 641)
        Me.Controls.Add(Me.flextable)
        Me.Controls.Add(Me.FrameHome)
        Me.Controls.Add(Me.txtEdit)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Ascii_import"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "93"
        Me.FrameHome.ResumeLayout(False)
        Me.frameRowSelection.ResumeLayout(False)
        CType(Me.txtPoints_LastRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPoints_FirstRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRowName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameColumnSelection.ResumeLayout(False)
        Me.frameColumnSelection.PerformLayout()
        CType(Me.txtPoints_Col_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame_ColAnot.ResumeLayout(False)
        CType(Me.txtColAnot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameUnits.ResumeLayout(False)
        Me.frameUnits.PerformLayout()
        CType(Me.txtRowUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

  End Sub
	Friend WithEvents flextable As System.Windows.Forms.DataGridView
    Friend WithEvents txtPoints_LastRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPoints_FirstRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRowName As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPoints_Col_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtColAnot As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtRowUnit As System.Windows.Forms.NumericUpDown
#End Region 
End Class
