<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_EditPoints
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
	Public WithEvents cmdresetMove As System.Windows.Forms.Button
	Public WithEvents cmdMove As System.Windows.Forms.Button
	Public WithEvents frameMovePoint As System.Windows.Forms.GroupBox
	Public WithEvents cboFit_Type As System.Windows.Forms.ComboBox
	Public WithEvents cmdFit As System.Windows.Forms.Button
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
	Public WithEvents _lblFrameExp_3 As System.Windows.Forms.Label
	Public WithEvents _lblFrameExp_2 As System.Windows.Forms.Label
	Public WithEvents _lblFrameExp_1 As System.Windows.Forms.Label
	Public WithEvents lblLastPoint As System.Windows.Forms.Label
	Public WithEvents lblFirstPoint As System.Windows.Forms.Label
	Public WithEvents _lblFrameExp_0 As System.Windows.Forms.Label
	Public WithEvents lblTotalNbPoints As System.Windows.Forms.Label
	Public WithEvents _frameExperimental_0 As System.Windows.Forms.GroupBox
	Public WithEvents cmdGomme As System.Windows.Forms.Button
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	Public WithEvents _LabelAddRem_1 As System.Windows.Forms.Label
	Public WithEvents _LabelAddRem_0 As System.Windows.Forms.Label
	Public WithEvents frameAddaPoint As System.Windows.Forms.GroupBox
	Public WithEvents optionLargerX_Calculated As System.Windows.Forms.RadioButton
	Public WithEvents optionLargerX_Value As System.Windows.Forms.RadioButton
	Public WithEvents txtLargerX_Value As System.Windows.Forms.TextBox
	Public WithEvents lblFrameLargerX As System.Windows.Forms.Label
	Public WithEvents FramelargerX As System.Windows.Forms.Panel
	Public WithEvents optionLargerY_Calculated As System.Windows.Forms.RadioButton
	Public WithEvents txtLargerY_value As System.Windows.Forms.TextBox
	Public WithEvents optionLargerY_Value As System.Windows.Forms.RadioButton
	Public WithEvents lblFrameLargerY As System.Windows.Forms.Label
	Public WithEvents framelargerY As System.Windows.Forms.Panel
	Public WithEvents lblFrameLarger As System.Windows.Forms.Label
	Public WithEvents frameLarger As System.Windows.Forms.GroupBox
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents optionLowerY_Value As System.Windows.Forms.RadioButton
	Public WithEvents txtLowerY_Value As System.Windows.Forms.TextBox
	Public WithEvents optionLowerY_Calculated As System.Windows.Forms.RadioButton
	Public WithEvents lblFrameLowerY As System.Windows.Forms.Label
	Public WithEvents FramelowerY As System.Windows.Forms.Panel
	Public WithEvents txtLowerX_Value As System.Windows.Forms.TextBox
	Public WithEvents optionLowerX_Value As System.Windows.Forms.RadioButton
	Public WithEvents optionLowerX_Calculated As System.Windows.Forms.RadioButton
	Public WithEvents lblFrameLowerX As System.Windows.Forms.Label
	Public WithEvents FrameLowerX As System.Windows.Forms.Panel
	Public WithEvents lblFrameLower As System.Windows.Forms.Label
	Public WithEvents frameLower As System.Windows.Forms.GroupBox
	Friend WithEvents txtLastPoint_Nb As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtFirstPoint_Nb As System.Windows.Forms.NumericUpDown
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdresetMove = New System.Windows.Forms.Button
		Me.cmdMove = New System.Windows.Forms.Button
		Me.cmdGomme = New System.Windows.Forms.Button
		Me.cmdReset = New System.Windows.Forms.Button
		Me.cmdAdd = New System.Windows.Forms.Button
		Me.cmdRemove = New System.Windows.Forms.Button
		Me.frameMovePoint = New System.Windows.Forms.GroupBox
		Me.cboFit_Type = New System.Windows.Forms.ComboBox
		Me.cmdFit = New System.Windows.Forms.Button
		Me.cmdvalidate = New System.Windows.Forms.Button
		Me._frameExperimental_0 = New System.Windows.Forms.GroupBox
		Me.txtLastPoint_Nb = New System.Windows.Forms.NumericUpDown
		Me.txtFirstPoint_Nb = New System.Windows.Forms.NumericUpDown
		Me._lblFrameExp_3 = New System.Windows.Forms.Label
		Me._lblFrameExp_2 = New System.Windows.Forms.Label
		Me._lblFrameExp_1 = New System.Windows.Forms.Label
		Me.lblLastPoint = New System.Windows.Forms.Label
		Me.lblFirstPoint = New System.Windows.Forms.Label
		Me._lblFrameExp_0 = New System.Windows.Forms.Label
		Me.lblTotalNbPoints = New System.Windows.Forms.Label
		Me.frameAddaPoint = New System.Windows.Forms.GroupBox
		Me._LabelAddRem_1 = New System.Windows.Forms.Label
		Me._LabelAddRem_0 = New System.Windows.Forms.Label
		Me.frameLarger = New System.Windows.Forms.GroupBox
		Me.FramelargerX = New System.Windows.Forms.Panel
		Me.optionLargerX_Calculated = New System.Windows.Forms.RadioButton
		Me.optionLargerX_Value = New System.Windows.Forms.RadioButton
		Me.txtLargerX_Value = New System.Windows.Forms.TextBox
		Me.lblFrameLargerX = New System.Windows.Forms.Label
		Me.framelargerY = New System.Windows.Forms.Panel
		Me.optionLargerY_Calculated = New System.Windows.Forms.RadioButton
		Me.txtLargerY_value = New System.Windows.Forms.TextBox
		Me.optionLargerY_Value = New System.Windows.Forms.RadioButton
		Me.lblFrameLargerY = New System.Windows.Forms.Label
		Me.lblFrameLarger = New System.Windows.Forms.Label
		Me.cmdCalculate = New System.Windows.Forms.Button
		Me.frameLower = New System.Windows.Forms.GroupBox
		Me.FramelowerY = New System.Windows.Forms.Panel
		Me.optionLowerY_Value = New System.Windows.Forms.RadioButton
		Me.txtLowerY_Value = New System.Windows.Forms.TextBox
		Me.optionLowerY_Calculated = New System.Windows.Forms.RadioButton
		Me.lblFrameLowerY = New System.Windows.Forms.Label
		Me.FrameLowerX = New System.Windows.Forms.Panel
		Me.txtLowerX_Value = New System.Windows.Forms.TextBox
		Me.optionLowerX_Value = New System.Windows.Forms.RadioButton
		Me.optionLowerX_Calculated = New System.Windows.Forms.RadioButton
		Me.lblFrameLowerX = New System.Windows.Forms.Label
		Me.lblFrameLower = New System.Windows.Forms.Label
		Me.frameMovePoint.SuspendLayout()
		Me._frameExperimental_0.SuspendLayout()
		CType(Me.txtLastPoint_Nb, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtFirstPoint_Nb, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frameAddaPoint.SuspendLayout()
		Me.frameLarger.SuspendLayout()
		Me.FramelargerX.SuspendLayout()
		Me.framelargerY.SuspendLayout()
		Me.frameLower.SuspendLayout()
		Me.FramelowerY.SuspendLayout()
		Me.FrameLowerX.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdresetMove.BackColor = System.Drawing.SystemColors.Control
		Me.cmdresetMove.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdresetMove.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdresetMove.Location = New System.Drawing.Point(96, 16)
		Me.cmdresetMove.Name = "cmdresetMove"
		Me.cmdresetMove.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdresetMove.Size = New System.Drawing.Size(65, 22)
		Me.cmdresetMove.TabIndex = 49
		Me.cmdresetMove.Text = "cancel"
		Me.ToolTip1.SetToolTip(Me.cmdresetMove, "reset only current moves and stop")
		Me.cmdresetMove.UseVisualStyleBackColor = False
		Me.cmdMove.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMove.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMove.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMove.Location = New System.Drawing.Point(24, 16)
		Me.cmdMove.Name = "cmdMove"
		Me.cmdMove.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMove.Size = New System.Drawing.Size(41, 22)
		Me.cmdMove.TabIndex = 48
		Me.cmdMove.Text = "move"
		Me.ToolTip1.SetToolTip(Me.cmdMove, "Select a corrected data point with the left-button")
		Me.cmdMove.UseVisualStyleBackColor = False
		Me.cmdGomme.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGomme.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGomme.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGomme.Location = New System.Drawing.Point(8, 32)
		Me.cmdGomme.Name = "cmdGomme"
		Me.cmdGomme.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGomme.Size = New System.Drawing.Size(65, 36)
		Me.cmdGomme.TabIndex = 44
		Me.cmdGomme.Text = "remove point(s)"
		Me.ToolTip1.SetToolTip(Me.cmdGomme, "Ctrl + Zone selection with left button " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or Shift and hover point(s) to delete")
		Me.cmdGomme.UseMnemonic = False
		Me.cmdGomme.UseVisualStyleBackColor = False
		Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReset.Location = New System.Drawing.Point(96, 71)
		Me.cmdReset.Name = "cmdReset"
		Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReset.Size = New System.Drawing.Size(65, 20)
		Me.cmdReset.TabIndex = 45
		Me.cmdReset.Text = "reset"
		Me.ToolTip1.SetToolTip(Me.cmdReset, "reset all Add/Remove/Move changes")
		Me.cmdReset.UseVisualStyleBackColor = False
		Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAdd.Location = New System.Drawing.Point(96, 32)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAdd.Size = New System.Drawing.Size(65, 36)
		Me.cmdAdd.TabIndex = 43
		Me.cmdAdd.Text = "Add point"
		Me.ToolTip1.SetToolTip(Me.cmdAdd, "Shift + Click background")
		Me.cmdAdd.UseVisualStyleBackColor = False
		Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemove.Location = New System.Drawing.Point(253, 272)
		Me.cmdRemove.Name = "cmdRemove"
		Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRemove.Size = New System.Drawing.Size(65, 36)
		Me.cmdRemove.TabIndex = 42
		Me.cmdRemove.Text = "remove point"
		Me.ToolTip1.SetToolTip(Me.cmdRemove, "Shift + Click a corrected data point")
		Me.cmdRemove.UseVisualStyleBackColor = False
		Me.cmdRemove.Visible = False
		Me.frameMovePoint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.frameMovePoint.Controls.Add(Me.cmdresetMove)
		Me.frameMovePoint.Controls.Add(Me.cmdMove)
		Me.frameMovePoint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameMovePoint.Location = New System.Drawing.Point(8, 549)
		Me.frameMovePoint.Name = "frameMovePoint"
		Me.frameMovePoint.Padding = New System.Windows.Forms.Padding(0)
		Me.frameMovePoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameMovePoint.Size = New System.Drawing.Size(169, 41)
		Me.frameMovePoint.TabIndex = 47
		Me.frameMovePoint.TabStop = False
		Me.frameMovePoint.Text = "move points"
		Me.cboFit_Type.BackColor = System.Drawing.SystemColors.Window
		Me.cboFit_Type.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFit_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFit_Type.Items.AddRange(New Object(){"linear", "splines", "power", "modified power", "bi-exponential", "parabola"})
		Me.cboFit_Type.Location = New System.Drawing.Point(16, 152)
		Me.cboFit_Type.Name = "cboFit_Type"
		Me.cboFit_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFit_Type.Size = New System.Drawing.Size(114, 21)
		Me.cboFit_Type.TabIndex = 14
		Me.cboFit_Type.Text = "linear"
		Me.cmdFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit.Location = New System.Drawing.Point(136, 152)
		Me.cmdFit.Name = "cmdFit"
		Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit.Size = New System.Drawing.Size(41, 22)
		Me.cmdFit.TabIndex = 15
		Me.cmdFit.Text = "fit"
		Me.cmdFit.UseVisualStyleBackColor = False
		Me.cmdvalidate.BackColor = System.Drawing.Color.Yellow
		Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdvalidate.Location = New System.Drawing.Point(208, 56)
		Me.cmdvalidate.Name = "cmdvalidate"
		Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdvalidate.Size = New System.Drawing.Size(81, 33)
		Me.cmdvalidate.TabIndex = 12
		Me.cmdvalidate.TabStop = False
		Me.cmdvalidate.Text = "validate "
		Me.cmdvalidate.UseVisualStyleBackColor = False
		Me._frameExperimental_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._frameExperimental_0.Controls.Add(Me.txtLastPoint_Nb)
		Me._frameExperimental_0.Controls.Add(Me.txtFirstPoint_Nb)
		Me._frameExperimental_0.Controls.Add(Me._lblFrameExp_3)
		Me._frameExperimental_0.Controls.Add(Me._lblFrameExp_2)
		Me._frameExperimental_0.Controls.Add(Me._lblFrameExp_1)
		Me._frameExperimental_0.Controls.Add(Me.lblLastPoint)
		Me._frameExperimental_0.Controls.Add(Me.lblFirstPoint)
		Me._frameExperimental_0.Controls.Add(Me._lblFrameExp_0)
		Me._frameExperimental_0.Controls.Add(Me.lblTotalNbPoints)
		Me._frameExperimental_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._frameExperimental_0.Location = New System.Drawing.Point(8, 8)
		Me._frameExperimental_0.Name = "_frameExperimental_0"
		Me._frameExperimental_0.Padding = New System.Windows.Forms.Padding(0)
		Me._frameExperimental_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frameExperimental_0.Size = New System.Drawing.Size(169, 105)
		Me._frameExperimental_0.TabIndex = 0
		Me._frameExperimental_0.TabStop = False
		Me._frameExperimental_0.Text = "experimental points"
		Me.txtLastPoint_Nb.Location = New System.Drawing.Point(104, 47)
		Me.txtLastPoint_Nb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.txtLastPoint_Nb.Name = "txtLastPoint_Nb"
		Me.txtLastPoint_Nb.Size = New System.Drawing.Size(57, 20)
		Me.txtLastPoint_Nb.TabIndex = 13
		Me.txtLastPoint_Nb.Value = New Decimal(New Integer() {2, 0, 0, 0})
		Me.txtFirstPoint_Nb.Location = New System.Drawing.Point(11, 47)
		Me.txtFirstPoint_Nb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.txtFirstPoint_Nb.Name = "txtFirstPoint_Nb"
		Me.txtFirstPoint_Nb.Size = New System.Drawing.Size(61, 20)
		Me.txtFirstPoint_Nb.TabIndex = 12
		Me.txtFirstPoint_Nb.Value = New Decimal(New Integer() {1, 0, 0, 0})
		Me._lblFrameExp_3.AutoSize = True
		Me._lblFrameExp_3.BackColor = System.Drawing.Color.Transparent
		Me._lblFrameExp_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFrameExp_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFrameExp_3.Location = New System.Drawing.Point(40, 88)
		Me._lblFrameExp_3.Name = "_lblFrameExp_3"
		Me._lblFrameExp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFrameExp_3.Size = New System.Drawing.Size(90, 13)
		Me._lblFrameExp_3.TabIndex = 11
		Me._lblFrameExp_3.Text = "in edit graph units"
		Me._lblFrameExp_2.BackColor = System.Drawing.Color.Transparent
		Me._lblFrameExp_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFrameExp_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFrameExp_2.Location = New System.Drawing.Point(104, 32)
		Me._lblFrameExp_2.Name = "_lblFrameExp_2"
		Me._lblFrameExp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFrameExp_2.Size = New System.Drawing.Size(57, 17)
		Me._lblFrameExp_2.TabIndex = 4
		Me._lblFrameExp_2.Text = "last point"
		Me._lblFrameExp_1.BackColor = System.Drawing.Color.Transparent
		Me._lblFrameExp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFrameExp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFrameExp_1.Location = New System.Drawing.Point(8, 32)
		Me._lblFrameExp_1.Name = "_lblFrameExp_1"
		Me._lblFrameExp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFrameExp_1.Size = New System.Drawing.Size(57, 17)
		Me._lblFrameExp_1.TabIndex = 3
		Me._lblFrameExp_1.Text = "first point"
		Me.lblLastPoint.BackColor = System.Drawing.Color.Transparent
		Me.lblLastPoint.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLastPoint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLastPoint.Location = New System.Drawing.Point(96, 72)
		Me.lblLastPoint.Name = "lblLastPoint"
		Me.lblLastPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLastPoint.Size = New System.Drawing.Size(65, 17)
		Me.lblLastPoint.TabIndex = 10
		Me.lblLastPoint.Text = "x =   "
		Me.lblFirstPoint.BackColor = System.Drawing.Color.Transparent
		Me.lblFirstPoint.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFirstPoint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFirstPoint.Location = New System.Drawing.Point(8, 72)
		Me.lblFirstPoint.Name = "lblFirstPoint"
		Me.lblFirstPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFirstPoint.Size = New System.Drawing.Size(65, 17)
		Me.lblFirstPoint.TabIndex = 9
		Me.lblFirstPoint.Text = "x =   "
		Me._lblFrameExp_0.BackColor = System.Drawing.Color.Transparent
		Me._lblFrameExp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFrameExp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFrameExp_0.Location = New System.Drawing.Point(9, 16)
		Me._lblFrameExp_0.Name = "_lblFrameExp_0"
		Me._lblFrameExp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFrameExp_0.Size = New System.Drawing.Size(88, 16)
		Me._lblFrameExp_0.TabIndex = 1
		Me._lblFrameExp_0.Text = "total nb of points"
		Me.lblTotalNbPoints.BackColor = System.Drawing.Color.Transparent
		Me.lblTotalNbPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalNbPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotalNbPoints.Location = New System.Drawing.Point(104, 16)
		Me.lblTotalNbPoints.Name = "lblTotalNbPoints"
		Me.lblTotalNbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalNbPoints.Size = New System.Drawing.Size(49, 17)
		Me.lblTotalNbPoints.TabIndex = 2
		Me.lblTotalNbPoints.Text = "nb"
		Me.frameAddaPoint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.frameAddaPoint.Controls.Add(Me.cmdGomme)
		Me.frameAddaPoint.Controls.Add(Me.cmdReset)
		Me.frameAddaPoint.Controls.Add(Me.cmdAdd)
		Me.frameAddaPoint.Controls.Add(Me._LabelAddRem_1)
		Me.frameAddaPoint.Controls.Add(Me._LabelAddRem_0)
		Me.frameAddaPoint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameAddaPoint.Location = New System.Drawing.Point(8, 408)
		Me.frameAddaPoint.Name = "frameAddaPoint"
		Me.frameAddaPoint.Padding = New System.Windows.Forms.Padding(0)
		Me.frameAddaPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameAddaPoint.Size = New System.Drawing.Size(169, 139)
		Me.frameAddaPoint.TabIndex = 40
		Me.frameAddaPoint.TabStop = False
		Me.frameAddaPoint.Text = "add/remove points "
		Me._LabelAddRem_1.BackColor = System.Drawing.Color.Transparent
		Me._LabelAddRem_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAddRem_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAddRem_1.Location = New System.Drawing.Point(12, 101)
		Me._LabelAddRem_1.Name = "_LabelAddRem_1"
		Me._LabelAddRem_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAddRem_1.Size = New System.Drawing.Size(141, 28)
		Me._LabelAddRem_1.TabIndex = 46
		Me._LabelAddRem_1.Text = "press ""calculate"" to record changes"
		Me._LabelAddRem_0.BackColor = System.Drawing.Color.Transparent
		Me._LabelAddRem_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAddRem_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAddRem_0.Location = New System.Drawing.Point(8, 16)
		Me._LabelAddRem_0.Name = "_LabelAddRem_0"
		Me._LabelAddRem_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAddRem_0.Size = New System.Drawing.Size(149, 17)
		Me._LabelAddRem_0.TabIndex = 41
		Me._LabelAddRem_0.Text = "(Add/Remove Point shift key)"
		Me.frameLarger.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.frameLarger.Controls.Add(Me.FramelargerX)
		Me.frameLarger.Controls.Add(Me.framelargerY)
		Me.frameLarger.Controls.Add(Me.lblFrameLarger)
		Me.frameLarger.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameLarger.Location = New System.Drawing.Point(8, 292)
		Me.frameLarger.Name = "frameLarger"
		Me.frameLarger.Padding = New System.Windows.Forms.Padding(0)
		Me.frameLarger.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameLarger.Size = New System.Drawing.Size(169, 113)
		Me.frameLarger.TabIndex = 28
		Me.frameLarger.TabStop = False
		Me.frameLarger.Text = "last point (max)"
		Me.FramelargerX.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.FramelargerX.Controls.Add(Me.optionLargerX_Calculated)
		Me.FramelargerX.Controls.Add(Me.optionLargerX_Value)
		Me.FramelargerX.Controls.Add(Me.txtLargerX_Value)
		Me.FramelargerX.Controls.Add(Me.lblFrameLargerX)
		Me.FramelargerX.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramelargerX.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramelargerX.Location = New System.Drawing.Point(8, 16)
		Me.FramelargerX.Name = "FramelargerX"
		Me.FramelargerX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramelargerX.Size = New System.Drawing.Size(153, 41)
		Me.FramelargerX.TabIndex = 29
		Me.FramelargerX.Text = "X"
		Me.optionLargerX_Calculated.BackColor = System.Drawing.Color.Transparent
		Me.optionLargerX_Calculated.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLargerX_Calculated.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionLargerX_Calculated.Location = New System.Drawing.Point(16, 0)
		Me.optionLargerX_Calculated.Name = "optionLargerX_Calculated"
		Me.optionLargerX_Calculated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLargerX_Calculated.Size = New System.Drawing.Size(72, 17)
		Me.optionLargerX_Calculated.TabIndex = 31
		Me.optionLargerX_Calculated.TabStop = True
		Me.optionLargerX_Calculated.Text = "exp. data"
		Me.optionLargerX_Calculated.UseVisualStyleBackColor = False
		Me.optionLargerX_Value.BackColor = System.Drawing.Color.Transparent
		Me.optionLargerX_Value.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLargerX_Value.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionLargerX_Value.Location = New System.Drawing.Point(16, 16)
		Me.optionLargerX_Value.Name = "optionLargerX_Value"
		Me.optionLargerX_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLargerX_Value.Size = New System.Drawing.Size(57, 17)
		Me.optionLargerX_Value.TabIndex = 32
		Me.optionLargerX_Value.TabStop = True
		Me.optionLargerX_Value.Text = " value"
		Me.optionLargerX_Value.UseVisualStyleBackColor = False
		Me.txtLargerX_Value.AcceptsReturn = True
		Me.txtLargerX_Value.BackColor = System.Drawing.SystemColors.Window
		Me.txtLargerX_Value.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLargerX_Value.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLargerX_Value.Location = New System.Drawing.Point(88, 8)
		Me.txtLargerX_Value.MaxLength = 0
		Me.txtLargerX_Value.Name = "txtLargerX_Value"
		Me.txtLargerX_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLargerX_Value.Size = New System.Drawing.Size(65, 20)
		Me.txtLargerX_Value.TabIndex = 33
		Me.lblFrameLargerX.BackColor = System.Drawing.Color.Transparent
		Me.lblFrameLargerX.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrameLargerX.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrameLargerX.Location = New System.Drawing.Point(0, 8)
		Me.lblFrameLargerX.Name = "lblFrameLargerX"
		Me.lblFrameLargerX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrameLargerX.Size = New System.Drawing.Size(13, 16)
		Me.lblFrameLargerX.TabIndex = 30
		Me.lblFrameLargerX.Text = "X"
		Me.framelargerY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.framelargerY.Controls.Add(Me.optionLargerY_Calculated)
		Me.framelargerY.Controls.Add(Me.txtLargerY_value)
		Me.framelargerY.Controls.Add(Me.optionLargerY_Value)
		Me.framelargerY.Controls.Add(Me.lblFrameLargerY)
		Me.framelargerY.Cursor = System.Windows.Forms.Cursors.Default
		Me.framelargerY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.framelargerY.Location = New System.Drawing.Point(8, 56)
		Me.framelargerY.Name = "framelargerY"
		Me.framelargerY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.framelargerY.Size = New System.Drawing.Size(153, 41)
		Me.framelargerY.TabIndex = 34
		Me.framelargerY.Text = "Y"
		Me.optionLargerY_Calculated.BackColor = System.Drawing.Color.Transparent
		Me.optionLargerY_Calculated.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLargerY_Calculated.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionLargerY_Calculated.Location = New System.Drawing.Point(16, 0)
		Me.optionLargerY_Calculated.Name = "optionLargerY_Calculated"
		Me.optionLargerY_Calculated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLargerY_Calculated.Size = New System.Drawing.Size(69, 17)
		Me.optionLargerY_Calculated.TabIndex = 36
		Me.optionLargerY_Calculated.TabStop = True
		Me.optionLargerY_Calculated.Text = "exp. data"
		Me.optionLargerY_Calculated.UseVisualStyleBackColor = False
		Me.txtLargerY_value.AcceptsReturn = True
		Me.txtLargerY_value.BackColor = System.Drawing.SystemColors.Window
		Me.txtLargerY_value.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLargerY_value.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLargerY_value.Location = New System.Drawing.Point(88, 8)
		Me.txtLargerY_value.MaxLength = 0
		Me.txtLargerY_value.Name = "txtLargerY_value"
		Me.txtLargerY_value.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLargerY_value.Size = New System.Drawing.Size(65, 20)
		Me.txtLargerY_value.TabIndex = 38
		Me.optionLargerY_Value.BackColor = System.Drawing.Color.Transparent
		Me.optionLargerY_Value.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLargerY_Value.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionLargerY_Value.Location = New System.Drawing.Point(16, 16)
		Me.optionLargerY_Value.Name = "optionLargerY_Value"
		Me.optionLargerY_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLargerY_Value.Size = New System.Drawing.Size(66, 21)
		Me.optionLargerY_Value.TabIndex = 37
		Me.optionLargerY_Value.TabStop = True
		Me.optionLargerY_Value.Text = "value"
		Me.optionLargerY_Value.UseVisualStyleBackColor = False
		Me.lblFrameLargerY.BackColor = System.Drawing.Color.Transparent
		Me.lblFrameLargerY.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrameLargerY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrameLargerY.Location = New System.Drawing.Point(0, 8)
		Me.lblFrameLargerY.Name = "lblFrameLargerY"
		Me.lblFrameLargerY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrameLargerY.Size = New System.Drawing.Size(13, 18)
		Me.lblFrameLargerY.TabIndex = 35
		Me.lblFrameLargerY.Text = "Y"
		Me.lblFrameLarger.BackColor = System.Drawing.Color.Transparent
		Me.lblFrameLarger.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrameLarger.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrameLarger.Location = New System.Drawing.Point(40, 96)
		Me.lblFrameLarger.Name = "lblFrameLarger"
		Me.lblFrameLarger.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrameLarger.Size = New System.Drawing.Size(81, 17)
		Me.lblFrameLarger.TabIndex = 39
		Me.lblFrameLarger.Text = "in graph units"
		Me.cmdCalculate.BackColor = System.Drawing.Color.Yellow
		Me.cmdCalculate.CausesValidation = False
		Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate.Location = New System.Drawing.Point(64, 120)
		Me.cmdCalculate.Name = "cmdCalculate"
		Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate.Size = New System.Drawing.Size(65, 25)
		Me.cmdCalculate.TabIndex = 13
		Me.cmdCalculate.Text = "calculate"
		Me.cmdCalculate.UseVisualStyleBackColor = False
		Me.frameLower.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.frameLower.Controls.Add(Me.FramelowerY)
		Me.frameLower.Controls.Add(Me.FrameLowerX)
		Me.frameLower.Controls.Add(Me.lblFrameLower)
		Me.frameLower.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameLower.Location = New System.Drawing.Point(8, 176)
		Me.frameLower.Name = "frameLower"
		Me.frameLower.Padding = New System.Windows.Forms.Padding(0)
		Me.frameLower.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameLower.Size = New System.Drawing.Size(169, 113)
		Me.frameLower.TabIndex = 16
		Me.frameLower.TabStop = False
		Me.frameLower.Text = "first point (min)"
		Me.FramelowerY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.FramelowerY.Controls.Add(Me.optionLowerY_Value)
		Me.FramelowerY.Controls.Add(Me.txtLowerY_Value)
		Me.FramelowerY.Controls.Add(Me.optionLowerY_Calculated)
		Me.FramelowerY.Controls.Add(Me.lblFrameLowerY)
		Me.FramelowerY.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramelowerY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramelowerY.Location = New System.Drawing.Point(8, 56)
		Me.FramelowerY.Name = "FramelowerY"
		Me.FramelowerY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramelowerY.Size = New System.Drawing.Size(153, 33)
		Me.FramelowerY.TabIndex = 22
		Me.FramelowerY.Text = "Y"
		Me.optionLowerY_Value.BackColor = System.Drawing.Color.Transparent
		Me.optionLowerY_Value.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLowerY_Value.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionLowerY_Value.Location = New System.Drawing.Point(16, 16)
		Me.optionLowerY_Value.Name = "optionLowerY_Value"
		Me.optionLowerY_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLowerY_Value.Size = New System.Drawing.Size(57, 17)
		Me.optionLowerY_Value.TabIndex = 25
		Me.optionLowerY_Value.TabStop = True
		Me.optionLowerY_Value.Text = "value"
		Me.optionLowerY_Value.UseVisualStyleBackColor = False
		Me.txtLowerY_Value.AcceptsReturn = True
		Me.txtLowerY_Value.BackColor = System.Drawing.SystemColors.Window
		Me.txtLowerY_Value.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLowerY_Value.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLowerY_Value.Location = New System.Drawing.Point(88, 8)
		Me.txtLowerY_Value.MaxLength = 0
		Me.txtLowerY_Value.Name = "txtLowerY_Value"
		Me.txtLowerY_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLowerY_Value.Size = New System.Drawing.Size(65, 20)
		Me.txtLowerY_Value.TabIndex = 26
		Me.optionLowerY_Calculated.BackColor = System.Drawing.Color.Transparent
		Me.optionLowerY_Calculated.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLowerY_Calculated.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionLowerY_Calculated.Location = New System.Drawing.Point(16, 0)
		Me.optionLowerY_Calculated.Name = "optionLowerY_Calculated"
		Me.optionLowerY_Calculated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLowerY_Calculated.Size = New System.Drawing.Size(113, 17)
		Me.optionLowerY_Calculated.TabIndex = 24
		Me.optionLowerY_Calculated.TabStop = True
		Me.optionLowerY_Calculated.Text = "exp. data"
		Me.optionLowerY_Calculated.UseVisualStyleBackColor = False
		Me.lblFrameLowerY.BackColor = System.Drawing.Color.Transparent
		Me.lblFrameLowerY.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrameLowerY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrameLowerY.Location = New System.Drawing.Point(0, 15)
		Me.lblFrameLowerY.Name = "lblFrameLowerY"
		Me.lblFrameLowerY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrameLowerY.Size = New System.Drawing.Size(15, 18)
		Me.lblFrameLowerY.TabIndex = 23
		Me.lblFrameLowerY.Text = "Y"
		Me.FrameLowerX.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.FrameLowerX.Controls.Add(Me.txtLowerX_Value)
		Me.FrameLowerX.Controls.Add(Me.optionLowerX_Value)
		Me.FrameLowerX.Controls.Add(Me.optionLowerX_Calculated)
		Me.FrameLowerX.Controls.Add(Me.lblFrameLowerX)
		Me.FrameLowerX.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameLowerX.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameLowerX.Location = New System.Drawing.Point(8, 16)
		Me.FrameLowerX.Name = "FrameLowerX"
		Me.FrameLowerX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameLowerX.Size = New System.Drawing.Size(153, 41)
		Me.FrameLowerX.TabIndex = 17
		Me.txtLowerX_Value.AcceptsReturn = True
		Me.txtLowerX_Value.BackColor = System.Drawing.SystemColors.Window
		Me.txtLowerX_Value.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLowerX_Value.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLowerX_Value.Location = New System.Drawing.Point(88, 8)
		Me.txtLowerX_Value.MaxLength = 0
		Me.txtLowerX_Value.Name = "txtLowerX_Value"
		Me.txtLowerX_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLowerX_Value.Size = New System.Drawing.Size(65, 20)
		Me.txtLowerX_Value.TabIndex = 21
		Me.optionLowerX_Value.BackColor = System.Drawing.Color.Transparent
		Me.optionLowerX_Value.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLowerX_Value.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionLowerX_Value.Location = New System.Drawing.Point(16, 16)
		Me.optionLowerX_Value.Name = "optionLowerX_Value"
		Me.optionLowerX_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLowerX_Value.Size = New System.Drawing.Size(57, 17)
		Me.optionLowerX_Value.TabIndex = 20
		Me.optionLowerX_Value.TabStop = True
		Me.optionLowerX_Value.Text = "value"
		Me.optionLowerX_Value.UseVisualStyleBackColor = False
		Me.optionLowerX_Calculated.BackColor = System.Drawing.Color.Transparent
		Me.optionLowerX_Calculated.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionLowerX_Calculated.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionLowerX_Calculated.Location = New System.Drawing.Point(16, 0)
		Me.optionLowerX_Calculated.Name = "optionLowerX_Calculated"
		Me.optionLowerX_Calculated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionLowerX_Calculated.Size = New System.Drawing.Size(73, 17)
		Me.optionLowerX_Calculated.TabIndex = 19
		Me.optionLowerX_Calculated.TabStop = True
		Me.optionLowerX_Calculated.Text = "exp. data"
		Me.optionLowerX_Calculated.UseVisualStyleBackColor = False
		Me.lblFrameLowerX.BackColor = System.Drawing.Color.Transparent
		Me.lblFrameLowerX.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrameLowerX.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrameLowerX.Location = New System.Drawing.Point(0, 7)
		Me.lblFrameLowerX.Name = "lblFrameLowerX"
		Me.lblFrameLowerX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrameLowerX.Size = New System.Drawing.Size(14, 18)
		Me.lblFrameLowerX.TabIndex = 18
		Me.lblFrameLowerX.Text = "X"
		Me.lblFrameLower.BackColor = System.Drawing.Color.Transparent
		Me.lblFrameLower.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFrameLower.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFrameLower.Location = New System.Drawing.Point(40, 96)
		Me.lblFrameLower.Name = "lblFrameLower"
		Me.lblFrameLower.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFrameLower.Size = New System.Drawing.Size(81, 17)
		Me.lblFrameLower.TabIndex = 27
		Me.lblFrameLower.Text = "in graph units"
		Me.AcceptButton = Me.cmdvalidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(183, 593)
		Me.Controls.Add(Me.frameMovePoint)
		Me.Controls.Add(Me.cboFit_Type)
		Me.Controls.Add(Me.cmdFit)
		Me.Controls.Add(Me.cmdRemove)
		Me.Controls.Add(Me.cmdvalidate)
		Me.Controls.Add(Me._frameExperimental_0)
		Me.Controls.Add(Me.frameAddaPoint)
		Me.Controls.Add(Me.frameLarger)
		Me.Controls.Add(Me.cmdCalculate)
		Me.Controls.Add(Me.frameLower)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGEN_EditPoints"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "18"
		Me.Text = "data points edition"
		Me.frameMovePoint.ResumeLayout(false)
		Me._frameExperimental_0.ResumeLayout(false)
		Me._frameExperimental_0.PerformLayout
		CType(Me.txtLastPoint_Nb, System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.txtFirstPoint_Nb, System.ComponentModel.ISupportInitialize).EndInit
		Me.frameAddaPoint.ResumeLayout(false)
		Me.frameLarger.ResumeLayout(false)
		Me.FramelargerX.ResumeLayout(false)
		Me.FramelargerX.PerformLayout
		Me.framelargerY.ResumeLayout(false)
		Me.framelargerY.PerformLayout
		Me.frameLower.ResumeLayout(false)
		Me.FramelowerY.ResumeLayout(false)
		Me.FramelowerY.PerformLayout
		Me.FrameLowerX.ResumeLayout(false)
		Me.FrameLowerX.PerformLayout
		Me.ResumeLayout(false)

End Sub
#End Region 
End Class
