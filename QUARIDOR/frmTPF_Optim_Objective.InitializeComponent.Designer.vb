Partial Class frmTPF_Optim_Objective
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._txtError_Data_10 = New System.Windows.Forms.TextBox
		Me._txtError_Data_9 = New System.Windows.Forms.TextBox
		Me._txtError_Data_8 = New System.Windows.Forms.TextBox
		Me._txtError_Data_7 = New System.Windows.Forms.TextBox
		Me._checkData_Points_10 = New System.Windows.Forms.CheckBox
		Me._checkData_Points_9 = New System.Windows.Forms.CheckBox
		Me._checkData_Points_8 = New System.Windows.Forms.CheckBox
		Me._checkData_Points_7 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_7 = New System.Windows.Forms.TextBox
		Me.FrameFitOnBT = New System.Windows.Forms.GroupBox
		Me._CheckFitOnBT_0 = New System.Windows.Forms.CheckBox
		Me.LabelFitOnBT = New System.Windows.Forms.Label
		Me.frameObjective = New System.Windows.Forms.GroupBox
		Me._txtWeight_Data_11 = New System.Windows.Forms.TextBox
		Me._check_Data_11 = New System.Windows.Forms.CheckBox
		Me._txtError_Data_11 = New System.Windows.Forms.TextBox
		Me._checkData_Points_11 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_12 = New System.Windows.Forms.TextBox
		Me._check_Data_12 = New System.Windows.Forms.CheckBox
		Me._txtError_Data_12 = New System.Windows.Forms.TextBox
		Me._checkData_Points_12 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_10 = New System.Windows.Forms.TextBox
		Me._txtWeight_Data_9 = New System.Windows.Forms.TextBox
		Me._txtWeight_Data_8 = New System.Windows.Forms.TextBox
		Me._check_Data_10 = New System.Windows.Forms.CheckBox
		Me._check_Data_9 = New System.Windows.Forms.CheckBox
		Me._check_Data_8 = New System.Windows.Forms.CheckBox
		Me._check_Data_7 = New System.Windows.Forms.CheckBox
		Me._check_Data_6 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_6 = New System.Windows.Forms.TextBox
		Me._checkData_Points_6 = New System.Windows.Forms.CheckBox
		Me._txtError_Data_6 = New System.Windows.Forms.TextBox
		Me._check_Data_4 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_5 = New System.Windows.Forms.TextBox
		Me._checkData_Points_5 = New System.Windows.Forms.CheckBox
		Me._txtError_Data_5 = New System.Windows.Forms.TextBox
		Me._check_Data_5 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_4 = New System.Windows.Forms.TextBox
		Me._checkData_Points_4 = New System.Windows.Forms.CheckBox
		Me._txtError_Data_4 = New System.Windows.Forms.TextBox
		Me._check_Data_3 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_3 = New System.Windows.Forms.TextBox
		Me._checkData_Points_3 = New System.Windows.Forms.CheckBox
		Me._txtError_Data_3 = New System.Windows.Forms.TextBox
		Me._check_Data_2 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_2 = New System.Windows.Forms.TextBox
		Me._checkData_Points_2 = New System.Windows.Forms.CheckBox
		Me._txtError_Data_2 = New System.Windows.Forms.TextBox
		Me._check_Data_1 = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_1 = New System.Windows.Forms.TextBox
		Me._checkData_Points_1 = New System.Windows.Forms.CheckBox
		Me._txtError_Data_1 = New System.Windows.Forms.TextBox
		Me.CheckFitOnAllBT = New System.Windows.Forms.CheckBox
		Me.ChecklogScale_reverse = New System.Windows.Forms.CheckBox
		Me.txtBase = New System.Windows.Forms.TextBox
		Me.checkLogScale = New System.Windows.Forms.CheckBox
		Me.txtError_NonRefSaturationProfils = New System.Windows.Forms.TextBox
		Me.txtWeight_NonRefSaturationProfils = New System.Windows.Forms.TextBox
		Me.checkNonRefSaturationProfils_Points = New System.Windows.Forms.CheckBox
		Me.checkNonRefSaturationProfils = New System.Windows.Forms.CheckBox
		Me.txtTemps_NbparBT = New System.Windows.Forms.TextBox
		Me.CheckFittingTimes = New System.Windows.Forms.CheckBox
		Me.txtError_NonRefPressureProfils = New System.Windows.Forms.TextBox
		Me.checkNonRefPressureProfils_Points = New System.Windows.Forms.CheckBox
		Me.txtWeight_NonRefPressureProfils = New System.Windows.Forms.TextBox
		Me.checkNonRefPressureProfils = New System.Windows.Forms.CheckBox
		Me.txtError_RefPressureProfils = New System.Windows.Forms.TextBox
		Me.txtError_RefSaturationProfils = New System.Windows.Forms.TextBox
		Me._txtError_Data_0 = New System.Windows.Forms.TextBox
		Me.txtError_Total = New System.Windows.Forms.TextBox
		Me.checkRefPressureProfils_Points = New System.Windows.Forms.CheckBox
		Me.checkRefSaturationProfils_Points = New System.Windows.Forms.CheckBox
		Me._checkData_Points_0 = New System.Windows.Forms.CheckBox
		Me.txtWeight_RefPressureProfils = New System.Windows.Forms.TextBox
		Me.checkRefPressureProfils = New System.Windows.Forms.CheckBox
		Me.txtWeight_RefSaturationProfils = New System.Windows.Forms.TextBox
		Me.checkRefSaturationProfils = New System.Windows.Forms.CheckBox
		Me._txtWeight_Data_0 = New System.Windows.Forms.TextBox
		Me._check_Data_0 = New System.Windows.Forms.CheckBox
		Me.lblBase = New System.Windows.Forms.Label
		Me.LabelNbPoints = New System.Windows.Forms.Label
		Me.lblTitleCError = New System.Windows.Forms.Label
		Me.lblErrorTot = New System.Windows.Forms.Label
		Me.lblTitleFitOnData = New System.Windows.Forms.Label
		Me.lblTitleWeight = New System.Windows.Forms.Label
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.FrameFitOnBT.SuspendLayout()
		Me.frameObjective.SuspendLayout()
		Me.SuspendLayout()
		'
		'_txtError_Data_10
		'
		Me._txtError_Data_10.AcceptsReturn = True
		Me._txtError_Data_10.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_10.Location = New System.Drawing.Point(427, 414)
		Me._txtError_Data_10.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_10.MaxLength = 0
		Me._txtError_Data_10.Name = "_txtError_Data_10"
		Me._txtError_Data_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_10.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_10.TabIndex = 77
		Me._txtError_Data_10.TabStop = False
		Me._txtError_Data_10.Text = "Text1"
		'
		'_txtError_Data_9
		'
		Me._txtError_Data_9.AcceptsReturn = True
		Me._txtError_Data_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_9.Location = New System.Drawing.Point(427, 389)
		Me._txtError_Data_9.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_9.MaxLength = 0
		Me._txtError_Data_9.Name = "_txtError_Data_9"
		Me._txtError_Data_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_9.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_9.TabIndex = 76
		Me._txtError_Data_9.TabStop = False
		Me._txtError_Data_9.Text = "Text1"
		'
		'_txtError_Data_8
		'
		Me._txtError_Data_8.AcceptsReturn = True
		Me._txtError_Data_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_8.Location = New System.Drawing.Point(427, 364)
		Me._txtError_Data_8.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_8.MaxLength = 0
		Me._txtError_Data_8.Name = "_txtError_Data_8"
		Me._txtError_Data_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_8.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_8.TabIndex = 75
		Me._txtError_Data_8.TabStop = False
		Me._txtError_Data_8.Text = "Text1"
		'
		'_txtError_Data_7
		'
		Me._txtError_Data_7.AcceptsReturn = True
		Me._txtError_Data_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_7.Location = New System.Drawing.Point(427, 340)
		Me._txtError_Data_7.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_7.MaxLength = 0
		Me._txtError_Data_7.Name = "_txtError_Data_7"
		Me._txtError_Data_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_7.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_7.TabIndex = 74
		Me._txtError_Data_7.TabStop = False
		Me._txtError_Data_7.Text = "Text1"
		'
		'_checkData_Points_10
		'
		Me._checkData_Points_10.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_10.Location = New System.Drawing.Point(373, 414)
		Me._checkData_Points_10.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_10.Name = "_checkData_Points_10"
		Me._checkData_Points_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_10.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_10.TabIndex = 73
		Me._checkData_Points_10.UseVisualStyleBackColor = False
		'
		'_checkData_Points_9
		'
		Me._checkData_Points_9.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_9.Location = New System.Drawing.Point(373, 389)
		Me._checkData_Points_9.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_9.Name = "_checkData_Points_9"
		Me._checkData_Points_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_9.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_9.TabIndex = 72
		Me._checkData_Points_9.UseVisualStyleBackColor = False
		'
		'_checkData_Points_8
		'
		Me._checkData_Points_8.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_8.Location = New System.Drawing.Point(373, 364)
		Me._checkData_Points_8.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_8.Name = "_checkData_Points_8"
		Me._checkData_Points_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_8.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_8.TabIndex = 71
		Me._checkData_Points_8.UseVisualStyleBackColor = False
		'
		'_checkData_Points_7
		'
		Me._checkData_Points_7.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_7.Location = New System.Drawing.Point(373, 340)
		Me._checkData_Points_7.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_7.Name = "_checkData_Points_7"
		Me._checkData_Points_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_7.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_7.TabIndex = 70
		Me._checkData_Points_7.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_7
		'
		Me._txtWeight_Data_7.AcceptsReturn = True
		Me._txtWeight_Data_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_7.Location = New System.Drawing.Point(267, 340)
		Me._txtWeight_Data_7.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_7.MaxLength = 0
		Me._txtWeight_Data_7.Name = "_txtWeight_Data_7"
		Me._txtWeight_Data_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_7.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_7.TabIndex = 66
		Me._txtWeight_Data_7.Text = "0.0"
		'
		'FrameFitOnBT
		'
		Me.FrameFitOnBT.BackColor = System.Drawing.SystemColors.Control
		Me.FrameFitOnBT.Controls.Add(Me._CheckFitOnBT_0)
		Me.FrameFitOnBT.Controls.Add(Me.LabelFitOnBT)
		Me.FrameFitOnBT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameFitOnBT.Location = New System.Drawing.Point(544, 0)
		Me.FrameFitOnBT.Margin = New System.Windows.Forms.Padding(4)
		Me.FrameFitOnBT.Name = "FrameFitOnBT"
		Me.FrameFitOnBT.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameFitOnBT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameFitOnBT.Size = New System.Drawing.Size(108, 610)
		Me.FrameFitOnBT.TabIndex = 59
		Me.FrameFitOnBT.TabStop = False
		Me.FrameFitOnBT.Visible = False
		'
		'_CheckFitOnBT_0
		'
		Me._CheckFitOnBT_0.AutoSize = True
		Me._CheckFitOnBT_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckFitOnBT_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckFitOnBT_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckFitOnBT_0.Location = New System.Drawing.Point(5, 39)
		Me._CheckFitOnBT_0.Margin = New System.Windows.Forms.Padding(4)
		Me._CheckFitOnBT_0.Name = "_CheckFitOnBT_0"
		Me._CheckFitOnBT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckFitOnBT_0.Size = New System.Drawing.Size(76, 21)
		Me._CheckFitOnBT_0.TabIndex = 61
		Me._CheckFitOnBT_0.Text = "Block 1"
		Me._CheckFitOnBT_0.UseVisualStyleBackColor = False
		'
		'LabelFitOnBT
		'
		Me.LabelFitOnBT.AutoSize = True
		Me.LabelFitOnBT.BackColor = System.Drawing.Color.Transparent
		Me.LabelFitOnBT.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelFitOnBT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelFitOnBT.Location = New System.Drawing.Point(11, 20)
		Me.LabelFitOnBT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LabelFitOnBT.Name = "LabelFitOnBT"
		Me.LabelFitOnBT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelFitOnBT.Size = New System.Drawing.Size(47, 17)
		Me.LabelFitOnBT.TabIndex = 60
		Me.LabelFitOnBT.Text = "Fit on:"
		'
		'frameObjective
		'
		Me.frameObjective.BackColor = System.Drawing.SystemColors.Control
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_11)
		Me.frameObjective.Controls.Add(Me._check_Data_11)
		Me.frameObjective.Controls.Add(Me._txtError_Data_11)
		Me.frameObjective.Controls.Add(Me._checkData_Points_11)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_12)
		Me.frameObjective.Controls.Add(Me._check_Data_12)
		Me.frameObjective.Controls.Add(Me._txtError_Data_12)
		Me.frameObjective.Controls.Add(Me._checkData_Points_12)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_10)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_9)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_8)
		Me.frameObjective.Controls.Add(Me._check_Data_10)
		Me.frameObjective.Controls.Add(Me._check_Data_9)
		Me.frameObjective.Controls.Add(Me._check_Data_8)
		Me.frameObjective.Controls.Add(Me._check_Data_7)
		Me.frameObjective.Controls.Add(Me._check_Data_6)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_6)
		Me.frameObjective.Controls.Add(Me._checkData_Points_6)
		Me.frameObjective.Controls.Add(Me._txtError_Data_6)
		Me.frameObjective.Controls.Add(Me._check_Data_4)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_5)
		Me.frameObjective.Controls.Add(Me._checkData_Points_5)
		Me.frameObjective.Controls.Add(Me._txtError_Data_5)
		Me.frameObjective.Controls.Add(Me._check_Data_5)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_4)
		Me.frameObjective.Controls.Add(Me._checkData_Points_4)
		Me.frameObjective.Controls.Add(Me._txtError_Data_4)
		Me.frameObjective.Controls.Add(Me._check_Data_3)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_3)
		Me.frameObjective.Controls.Add(Me._checkData_Points_3)
		Me.frameObjective.Controls.Add(Me._txtError_Data_3)
		Me.frameObjective.Controls.Add(Me._check_Data_2)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_2)
		Me.frameObjective.Controls.Add(Me._checkData_Points_2)
		Me.frameObjective.Controls.Add(Me._txtError_Data_2)
		Me.frameObjective.Controls.Add(Me._check_Data_1)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_1)
		Me.frameObjective.Controls.Add(Me._checkData_Points_1)
		Me.frameObjective.Controls.Add(Me._txtError_Data_1)
		Me.frameObjective.Controls.Add(Me.CheckFitOnAllBT)
		Me.frameObjective.Controls.Add(Me.ChecklogScale_reverse)
		Me.frameObjective.Controls.Add(Me.txtBase)
		Me.frameObjective.Controls.Add(Me.checkLogScale)
		Me.frameObjective.Controls.Add(Me.txtError_NonRefSaturationProfils)
		Me.frameObjective.Controls.Add(Me.txtWeight_NonRefSaturationProfils)
		Me.frameObjective.Controls.Add(Me.checkNonRefSaturationProfils_Points)
		Me.frameObjective.Controls.Add(Me.checkNonRefSaturationProfils)
		Me.frameObjective.Controls.Add(Me.txtTemps_NbparBT)
		Me.frameObjective.Controls.Add(Me.CheckFittingTimes)
		Me.frameObjective.Controls.Add(Me.txtError_NonRefPressureProfils)
		Me.frameObjective.Controls.Add(Me.checkNonRefPressureProfils_Points)
		Me.frameObjective.Controls.Add(Me.txtWeight_NonRefPressureProfils)
		Me.frameObjective.Controls.Add(Me.checkNonRefPressureProfils)
		Me.frameObjective.Controls.Add(Me.txtError_RefPressureProfils)
		Me.frameObjective.Controls.Add(Me.txtError_RefSaturationProfils)
		Me.frameObjective.Controls.Add(Me._txtError_Data_0)
		Me.frameObjective.Controls.Add(Me.txtError_Total)
		Me.frameObjective.Controls.Add(Me.checkRefPressureProfils_Points)
		Me.frameObjective.Controls.Add(Me.checkRefSaturationProfils_Points)
		Me.frameObjective.Controls.Add(Me._checkData_Points_0)
		Me.frameObjective.Controls.Add(Me.txtWeight_RefPressureProfils)
		Me.frameObjective.Controls.Add(Me.checkRefPressureProfils)
		Me.frameObjective.Controls.Add(Me.txtWeight_RefSaturationProfils)
		Me.frameObjective.Controls.Add(Me.checkRefSaturationProfils)
		Me.frameObjective.Controls.Add(Me._txtWeight_Data_0)
		Me.frameObjective.Controls.Add(Me._check_Data_0)
		Me.frameObjective.Controls.Add(Me.lblBase)
		Me.frameObjective.Controls.Add(Me.LabelNbPoints)
		Me.frameObjective.Controls.Add(Me.lblTitleCError)
		Me.frameObjective.Controls.Add(Me.lblErrorTot)
		Me.frameObjective.Controls.Add(Me.lblTitleFitOnData)
		Me.frameObjective.Controls.Add(Me.lblTitleWeight)
		Me.frameObjective.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameObjective.Location = New System.Drawing.Point(11, 0)
		Me.frameObjective.Margin = New System.Windows.Forms.Padding(4)
		Me.frameObjective.Name = "frameObjective"
		Me.frameObjective.Padding = New System.Windows.Forms.Padding(0)
		Me.frameObjective.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameObjective.Size = New System.Drawing.Size(524, 610)
		Me.frameObjective.TabIndex = 0
		Me.frameObjective.TabStop = False
		'
		'_txtWeight_Data_11
		'
		Me._txtWeight_Data_11.AcceptsReturn = True
		Me._txtWeight_Data_11.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_11.Location = New System.Drawing.Point(256, 452)
		Me._txtWeight_Data_11.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_11.MaxLength = 0
		Me._txtWeight_Data_11.Name = "_txtWeight_Data_11"
		Me._txtWeight_Data_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_11.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_11.TabIndex = 80
		Me._txtWeight_Data_11.Text = "0.0"
		'
		'_check_Data_11
		'
		Me._check_Data_11.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_11.Location = New System.Drawing.Point(11, 452)
		Me._check_Data_11.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_11.Name = "_check_Data_11"
		Me._check_Data_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_11.Size = New System.Drawing.Size(247, 21)
		Me._check_Data_11.TabIndex = 78
		Me._check_Data_11.Text = "14 - balance volume tubing ref"
		Me._check_Data_11.UseVisualStyleBackColor = False
		'
		'_txtError_Data_11
		'
		Me._txtError_Data_11.AcceptsReturn = True
		Me._txtError_Data_11.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_11.Location = New System.Drawing.Point(416, 452)
		Me._txtError_Data_11.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_11.MaxLength = 0
		Me._txtError_Data_11.Name = "_txtError_Data_11"
		Me._txtError_Data_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_11.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_11.TabIndex = 84
		Me._txtError_Data_11.TabStop = False
		Me._txtError_Data_11.Text = "Text1"
		'
		'_checkData_Points_11
		'
		Me._checkData_Points_11.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_11.Location = New System.Drawing.Point(363, 452)
		Me._checkData_Points_11.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_11.Name = "_checkData_Points_11"
		Me._checkData_Points_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_11.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_11.TabIndex = 82
		Me._checkData_Points_11.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_12
		'
		Me._txtWeight_Data_12.AcceptsReturn = True
		Me._txtWeight_Data_12.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_12.Location = New System.Drawing.Point(256, 476)
		Me._txtWeight_Data_12.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_12.MaxLength = 0
		Me._txtWeight_Data_12.Name = "_txtWeight_Data_12"
		Me._txtWeight_Data_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_12.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_12.TabIndex = 81
		Me._txtWeight_Data_12.Text = "0.0"
		'
		'_check_Data_12
		'
		Me._check_Data_12.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_12.Location = New System.Drawing.Point(11, 476)
		Me._check_Data_12.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_12.Name = "_check_Data_12"
		Me._check_Data_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_12.Size = New System.Drawing.Size(247, 21)
		Me._check_Data_12.TabIndex = 79
		Me._check_Data_12.Text = "15 - balance volume tubing nonref"
		Me._check_Data_12.UseVisualStyleBackColor = False
		'
		'_txtError_Data_12
		'
		Me._txtError_Data_12.AcceptsReturn = True
		Me._txtError_Data_12.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_12.Location = New System.Drawing.Point(416, 476)
		Me._txtError_Data_12.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_12.MaxLength = 0
		Me._txtError_Data_12.Name = "_txtError_Data_12"
		Me._txtError_Data_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_12.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_12.TabIndex = 85
		Me._txtError_Data_12.TabStop = False
		Me._txtError_Data_12.Text = "Text1"
		'
		'_checkData_Points_12
		'
		Me._checkData_Points_12.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_12.Location = New System.Drawing.Point(363, 476)
		Me._checkData_Points_12.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_12.Name = "_checkData_Points_12"
		Me._checkData_Points_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_12.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_12.TabIndex = 83
		Me._checkData_Points_12.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_10
		'
		Me._txtWeight_Data_10.AcceptsReturn = True
		Me._txtWeight_Data_10.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_10.Location = New System.Drawing.Point(256, 414)
		Me._txtWeight_Data_10.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_10.MaxLength = 0
		Me._txtWeight_Data_10.Name = "_txtWeight_Data_10"
		Me._txtWeight_Data_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_10.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_10.TabIndex = 69
		Me._txtWeight_Data_10.Text = "0.0"
		'
		'_txtWeight_Data_9
		'
		Me._txtWeight_Data_9.AcceptsReturn = True
		Me._txtWeight_Data_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_9.Location = New System.Drawing.Point(256, 389)
		Me._txtWeight_Data_9.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_9.MaxLength = 0
		Me._txtWeight_Data_9.Name = "_txtWeight_Data_9"
		Me._txtWeight_Data_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_9.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_9.TabIndex = 68
		Me._txtWeight_Data_9.Text = "0.0"
		'
		'_txtWeight_Data_8
		'
		Me._txtWeight_Data_8.AcceptsReturn = True
		Me._txtWeight_Data_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_8.Location = New System.Drawing.Point(256, 364)
		Me._txtWeight_Data_8.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_8.MaxLength = 0
		Me._txtWeight_Data_8.Name = "_txtWeight_Data_8"
		Me._txtWeight_Data_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_8.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_8.TabIndex = 67
		Me._txtWeight_Data_8.Text = "0.0"
		'
		'_check_Data_10
		'
		Me._check_Data_10.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_10.Location = New System.Drawing.Point(11, 414)
		Me._check_Data_10.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_10.Name = "_check_Data_10"
		Me._check_Data_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_10.Size = New System.Drawing.Size(247, 21)
		Me._check_Data_10.TabIndex = 65
		Me._check_Data_10.Text = "15 - balance volume tubing nonref"
		Me._check_Data_10.UseVisualStyleBackColor = False
		'
		'_check_Data_9
		'
		Me._check_Data_9.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_9.Location = New System.Drawing.Point(11, 389)
		Me._check_Data_9.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_9.Name = "_check_Data_9"
		Me._check_Data_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_9.Size = New System.Drawing.Size(247, 21)
		Me._check_Data_9.TabIndex = 64
		Me._check_Data_9.Text = "14 - balance volume tubing ref"
		Me._check_Data_9.UseVisualStyleBackColor = False
		'
		'_check_Data_8
		'
		Me._check_Data_8.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_8.Location = New System.Drawing.Point(11, 364)
		Me._check_Data_8.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_8.Name = "_check_Data_8"
		Me._check_Data_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_8.Size = New System.Drawing.Size(247, 21)
		Me._check_Data_8.TabIndex = 63
		Me._check_Data_8.Text = "13 - volume tubing nonref"
		Me._check_Data_8.UseVisualStyleBackColor = False
		'
		'_check_Data_7
		'
		Me._check_Data_7.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_7.Location = New System.Drawing.Point(11, 340)
		Me._check_Data_7.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_7.Name = "_check_Data_7"
		Me._check_Data_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_7.Size = New System.Drawing.Size(247, 21)
		Me._check_Data_7.TabIndex = 62
		Me._check_Data_7.Text = "12 - volume tubing ref"
		Me._check_Data_7.UseVisualStyleBackColor = False
		'
		'_check_Data_6
		'
		Me._check_Data_6.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_6.Location = New System.Drawing.Point(11, 197)
		Me._check_Data_6.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_6.Name = "_check_Data_6"
		Me._check_Data_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_6.Size = New System.Drawing.Size(237, 21)
		Me._check_Data_6.TabIndex = 29
		Me._check_Data_6.Text = "7 - balance volume nonref"
		Me._check_Data_6.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_6
		'
		Me._txtWeight_Data_6.AcceptsReturn = True
		Me._txtWeight_Data_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_6.Location = New System.Drawing.Point(256, 197)
		Me._txtWeight_Data_6.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_6.MaxLength = 0
		Me._txtWeight_Data_6.Name = "_txtWeight_Data_6"
		Me._txtWeight_Data_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_6.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_6.TabIndex = 30
		Me._txtWeight_Data_6.Text = "0.0"
		'
		'_checkData_Points_6
		'
		Me._checkData_Points_6.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_6.Location = New System.Drawing.Point(363, 197)
		Me._checkData_Points_6.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_6.Name = "_checkData_Points_6"
		Me._checkData_Points_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_6.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_6.TabIndex = 31
		Me._checkData_Points_6.UseVisualStyleBackColor = False
		'
		'_txtError_Data_6
		'
		Me._txtError_Data_6.AcceptsReturn = True
		Me._txtError_Data_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_6.Location = New System.Drawing.Point(416, 197)
		Me._txtError_Data_6.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_6.MaxLength = 0
		Me._txtError_Data_6.Name = "_txtError_Data_6"
		Me._txtError_Data_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_6.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_6.TabIndex = 32
		Me._txtError_Data_6.TabStop = False
		Me._txtError_Data_6.Text = "Text1"
		'
		'_check_Data_4
		'
		Me._check_Data_4.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_4.Location = New System.Drawing.Point(11, 148)
		Me._check_Data_4.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_4.Name = "_check_Data_4"
		Me._check_Data_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_4.Size = New System.Drawing.Size(237, 21)
		Me._check_Data_4.TabIndex = 21
		Me._check_Data_4.Text = "5 - gas rate at average pressure"
		Me._check_Data_4.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_5
		'
		Me._txtWeight_Data_5.AcceptsReturn = True
		Me._txtWeight_Data_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_5.Location = New System.Drawing.Point(256, 172)
		Me._txtWeight_Data_5.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_5.MaxLength = 0
		Me._txtWeight_Data_5.Name = "_txtWeight_Data_5"
		Me._txtWeight_Data_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_5.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_5.TabIndex = 26
		Me._txtWeight_Data_5.Text = "0.0"
		'
		'_checkData_Points_5
		'
		Me._checkData_Points_5.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_5.Location = New System.Drawing.Point(363, 172)
		Me._checkData_Points_5.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_5.Name = "_checkData_Points_5"
		Me._checkData_Points_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_5.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_5.TabIndex = 27
		Me._checkData_Points_5.UseVisualStyleBackColor = False
		'
		'_txtError_Data_5
		'
		Me._txtError_Data_5.AcceptsReturn = True
		Me._txtError_Data_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_5.Location = New System.Drawing.Point(416, 172)
		Me._txtError_Data_5.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_5.MaxLength = 0
		Me._txtError_Data_5.Name = "_txtError_Data_5"
		Me._txtError_Data_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_5.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_5.TabIndex = 28
		Me._txtError_Data_5.TabStop = False
		Me._txtError_Data_5.Text = "Text1"
		'
		'_check_Data_5
		'
		Me._check_Data_5.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_5.Location = New System.Drawing.Point(11, 172)
		Me._check_Data_5.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_5.Name = "_check_Data_5"
		Me._check_Data_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_5.Size = New System.Drawing.Size(247, 21)
		Me._check_Data_5.TabIndex = 25
		Me._check_Data_5.Text = "6 - balance volume ref"
		Me._check_Data_5.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_4
		'
		Me._txtWeight_Data_4.AcceptsReturn = True
		Me._txtWeight_Data_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_4.Location = New System.Drawing.Point(256, 148)
		Me._txtWeight_Data_4.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_4.MaxLength = 0
		Me._txtWeight_Data_4.Name = "_txtWeight_Data_4"
		Me._txtWeight_Data_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_4.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_4.TabIndex = 22
		Me._txtWeight_Data_4.Text = "0.0"
		'
		'_checkData_Points_4
		'
		Me._checkData_Points_4.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_4.Location = New System.Drawing.Point(363, 148)
		Me._checkData_Points_4.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_4.Name = "_checkData_Points_4"
		Me._checkData_Points_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_4.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_4.TabIndex = 23
		Me._checkData_Points_4.UseVisualStyleBackColor = False
		'
		'_txtError_Data_4
		'
		Me._txtError_Data_4.AcceptsReturn = True
		Me._txtError_Data_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_4.Location = New System.Drawing.Point(416, 148)
		Me._txtError_Data_4.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_4.MaxLength = 0
		Me._txtError_Data_4.Name = "_txtError_Data_4"
		Me._txtError_Data_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_4.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_4.TabIndex = 24
		Me._txtError_Data_4.TabStop = False
		Me._txtError_Data_4.Text = "Text1"
		'
		'_check_Data_3
		'
		Me._check_Data_3.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_3.Location = New System.Drawing.Point(11, 123)
		Me._check_Data_3.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_3.Name = "_check_Data_3"
		Me._check_Data_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_3.Size = New System.Drawing.Size(237, 21)
		Me._check_Data_3.TabIndex = 17
		Me._check_Data_3.Text = "4 - sat moy"
		Me._check_Data_3.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_3
		'
		Me._txtWeight_Data_3.AcceptsReturn = True
		Me._txtWeight_Data_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_3.Location = New System.Drawing.Point(256, 123)
		Me._txtWeight_Data_3.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_3.MaxLength = 0
		Me._txtWeight_Data_3.Name = "_txtWeight_Data_3"
		Me._txtWeight_Data_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_3.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_3.TabIndex = 18
		Me._txtWeight_Data_3.Text = "0.0"
		'
		'_checkData_Points_3
		'
		Me._checkData_Points_3.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_3.Location = New System.Drawing.Point(363, 123)
		Me._checkData_Points_3.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_3.Name = "_checkData_Points_3"
		Me._checkData_Points_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_3.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_3.TabIndex = 19
		Me._checkData_Points_3.UseVisualStyleBackColor = False
		'
		'_txtError_Data_3
		'
		Me._txtError_Data_3.AcceptsReturn = True
		Me._txtError_Data_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_3.Location = New System.Drawing.Point(416, 123)
		Me._txtError_Data_3.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_3.MaxLength = 0
		Me._txtError_Data_3.Name = "_txtError_Data_3"
		Me._txtError_Data_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_3.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_3.TabIndex = 20
		Me._txtError_Data_3.TabStop = False
		Me._txtError_Data_3.Text = "Text1"
		'
		'_check_Data_2
		'
		Me._check_Data_2.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_2.Location = New System.Drawing.Point(11, 98)
		Me._check_Data_2.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_2.Name = "_check_Data_2"
		Me._check_Data_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_2.Size = New System.Drawing.Size(236, 21)
		Me._check_Data_2.TabIndex = 13
		Me._check_Data_2.Text = "3 - effluent volume  non ref"
		Me._check_Data_2.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_2
		'
		Me._txtWeight_Data_2.AcceptsReturn = True
		Me._txtWeight_Data_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_2.Location = New System.Drawing.Point(256, 98)
		Me._txtWeight_Data_2.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_2.MaxLength = 0
		Me._txtWeight_Data_2.Name = "_txtWeight_Data_2"
		Me._txtWeight_Data_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_2.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_2.TabIndex = 14
		Me._txtWeight_Data_2.Text = "0.0"
		'
		'_checkData_Points_2
		'
		Me._checkData_Points_2.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_2.Location = New System.Drawing.Point(363, 98)
		Me._checkData_Points_2.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_2.Name = "_checkData_Points_2"
		Me._checkData_Points_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_2.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_2.TabIndex = 15
		Me._checkData_Points_2.UseVisualStyleBackColor = False
		'
		'_txtError_Data_2
		'
		Me._txtError_Data_2.AcceptsReturn = True
		Me._txtError_Data_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_2.Location = New System.Drawing.Point(416, 98)
		Me._txtError_Data_2.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_2.MaxLength = 0
		Me._txtError_Data_2.Name = "_txtError_Data_2"
		Me._txtError_Data_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_2.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_2.TabIndex = 16
		Me._txtError_Data_2.TabStop = False
		Me._txtError_Data_2.Text = "Text1"
		'
		'_check_Data_1
		'
		Me._check_Data_1.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_1.Location = New System.Drawing.Point(11, 74)
		Me._check_Data_1.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_1.Name = "_check_Data_1"
		Me._check_Data_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_1.Size = New System.Drawing.Size(236, 21)
		Me._check_Data_1.TabIndex = 9
		Me._check_Data_1.Text = "2 - effluent volume ref"
		Me._check_Data_1.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_1
		'
		Me._txtWeight_Data_1.AcceptsReturn = True
		Me._txtWeight_Data_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_1.Location = New System.Drawing.Point(256, 74)
		Me._txtWeight_Data_1.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_1.MaxLength = 0
		Me._txtWeight_Data_1.Name = "_txtWeight_Data_1"
		Me._txtWeight_Data_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_1.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_1.TabIndex = 10
		Me._txtWeight_Data_1.Text = "0.0"
		'
		'_checkData_Points_1
		'
		Me._checkData_Points_1.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_1.Location = New System.Drawing.Point(363, 74)
		Me._checkData_Points_1.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_1.Name = "_checkData_Points_1"
		Me._checkData_Points_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_1.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_1.TabIndex = 11
		Me._checkData_Points_1.UseVisualStyleBackColor = False
		'
		'_txtError_Data_1
		'
		Me._txtError_Data_1.AcceptsReturn = True
		Me._txtError_Data_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_1.Location = New System.Drawing.Point(416, 74)
		Me._txtError_Data_1.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_1.MaxLength = 0
		Me._txtError_Data_1.Name = "_txtError_Data_1"
		Me._txtError_Data_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_1.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_1.TabIndex = 12
		Me._txtError_Data_1.TabStop = False
		Me._txtError_Data_1.Text = "Text1"
		'
		'CheckFitOnAllBT
		'
		Me.CheckFitOnAllBT.BackColor = System.Drawing.SystemColors.Control
		Me.CheckFitOnAllBT.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckFitOnAllBT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckFitOnAllBT.Location = New System.Drawing.Point(11, 15)
		Me.CheckFitOnAllBT.Margin = New System.Windows.Forms.Padding(4)
		Me.CheckFitOnAllBT.Name = "CheckFitOnAllBT"
		Me.CheckFitOnAllBT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckFitOnAllBT.Size = New System.Drawing.Size(151, 21)
		Me.CheckFitOnAllBT.TabIndex = 1
		Me.CheckFitOnAllBT.Text = "Fit on all BT"
		Me.CheckFitOnAllBT.UseVisualStyleBackColor = False
		'
		'ChecklogScale_reverse
		'
		Me.ChecklogScale_reverse.BackColor = System.Drawing.SystemColors.Control
		Me.ChecklogScale_reverse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ChecklogScale_reverse.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChecklogScale_reverse.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChecklogScale_reverse.Location = New System.Drawing.Point(112, 575)
		Me.ChecklogScale_reverse.Margin = New System.Windows.Forms.Padding(4)
		Me.ChecklogScale_reverse.Name = "ChecklogScale_reverse"
		Me.ChecklogScale_reverse.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChecklogScale_reverse.Size = New System.Drawing.Size(88, 21)
		Me.ChecklogScale_reverse.TabIndex = 56
		Me.ChecklogScale_reverse.Text = "reverse"
		Me.ChecklogScale_reverse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ChecklogScale_reverse.UseVisualStyleBackColor = False
		'
		'txtBase
		'
		Me.txtBase.AcceptsReturn = True
		Me.txtBase.BackColor = System.Drawing.SystemColors.Window
		Me.txtBase.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBase.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBase.Location = New System.Drawing.Point(256, 575)
		Me.txtBase.Margin = New System.Windows.Forms.Padding(4)
		Me.txtBase.MaxLength = 0
		Me.txtBase.Name = "txtBase"
		Me.txtBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBase.Size = New System.Drawing.Size(64, 22)
		Me.txtBase.TabIndex = 54
		Me.txtBase.Text = "10"
		Me.txtBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'checkLogScale
		'
		Me.checkLogScale.BackColor = System.Drawing.SystemColors.Control
		Me.checkLogScale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkLogScale.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkLogScale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkLogScale.Location = New System.Drawing.Point(7, 575)
		Me.checkLogScale.Margin = New System.Windows.Forms.Padding(4)
		Me.checkLogScale.Name = "checkLogScale"
		Me.checkLogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkLogScale.Size = New System.Drawing.Size(99, 21)
		Me.checkLogScale.TabIndex = 55
		Me.checkLogScale.Text = "log scale"
		Me.checkLogScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkLogScale.UseVisualStyleBackColor = False
		'
		'txtError_NonRefSaturationProfils
		'
		Me.txtError_NonRefSaturationProfils.AcceptsReturn = True
		Me.txtError_NonRefSaturationProfils.BackColor = System.Drawing.SystemColors.Window
		Me.txtError_NonRefSaturationProfils.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtError_NonRefSaturationProfils.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtError_NonRefSaturationProfils.Location = New System.Drawing.Point(416, 256)
		Me.txtError_NonRefSaturationProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.txtError_NonRefSaturationProfils.MaxLength = 0
		Me.txtError_NonRefSaturationProfils.Name = "txtError_NonRefSaturationProfils"
		Me.txtError_NonRefSaturationProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtError_NonRefSaturationProfils.Size = New System.Drawing.Size(85, 22)
		Me.txtError_NonRefSaturationProfils.TabIndex = 40
		Me.txtError_NonRefSaturationProfils.TabStop = False
		Me.txtError_NonRefSaturationProfils.Text = "Text1"
		'
		'txtWeight_NonRefSaturationProfils
		'
		Me.txtWeight_NonRefSaturationProfils.AcceptsReturn = True
		Me.txtWeight_NonRefSaturationProfils.BackColor = System.Drawing.SystemColors.Window
		Me.txtWeight_NonRefSaturationProfils.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWeight_NonRefSaturationProfils.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWeight_NonRefSaturationProfils.Location = New System.Drawing.Point(256, 256)
		Me.txtWeight_NonRefSaturationProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.txtWeight_NonRefSaturationProfils.MaxLength = 0
		Me.txtWeight_NonRefSaturationProfils.Name = "txtWeight_NonRefSaturationProfils"
		Me.txtWeight_NonRefSaturationProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWeight_NonRefSaturationProfils.Size = New System.Drawing.Size(80, 22)
		Me.txtWeight_NonRefSaturationProfils.TabIndex = 38
		Me.txtWeight_NonRefSaturationProfils.Text = "0.0"
		'
		'checkNonRefSaturationProfils_Points
		'
		Me.checkNonRefSaturationProfils_Points.BackColor = System.Drawing.SystemColors.Control
		Me.checkNonRefSaturationProfils_Points.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkNonRefSaturationProfils_Points.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkNonRefSaturationProfils_Points.Location = New System.Drawing.Point(363, 256)
		Me.checkNonRefSaturationProfils_Points.Margin = New System.Windows.Forms.Padding(4)
		Me.checkNonRefSaturationProfils_Points.Name = "checkNonRefSaturationProfils_Points"
		Me.checkNonRefSaturationProfils_Points.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkNonRefSaturationProfils_Points.Size = New System.Drawing.Size(23, 21)
		Me.checkNonRefSaturationProfils_Points.TabIndex = 39
		Me.checkNonRefSaturationProfils_Points.UseVisualStyleBackColor = False
		'
		'checkNonRefSaturationProfils
		'
		Me.checkNonRefSaturationProfils.BackColor = System.Drawing.SystemColors.Control
		Me.checkNonRefSaturationProfils.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkNonRefSaturationProfils.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkNonRefSaturationProfils.Location = New System.Drawing.Point(11, 256)
		Me.checkNonRefSaturationProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.checkNonRefSaturationProfils.Name = "checkNonRefSaturationProfils"
		Me.checkNonRefSaturationProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkNonRefSaturationProfils.Size = New System.Drawing.Size(247, 21)
		Me.checkNonRefSaturationProfils.TabIndex = 37
		Me.checkNonRefSaturationProfils.Text = "9 -nonref  saturation profiles"
		Me.checkNonRefSaturationProfils.UseVisualStyleBackColor = False
		'
		'txtTemps_NbparBT
		'
		Me.txtTemps_NbparBT.AcceptsReturn = True
		Me.txtTemps_NbparBT.BackColor = System.Drawing.SystemColors.Window
		Me.txtTemps_NbparBT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTemps_NbparBT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTemps_NbparBT.Location = New System.Drawing.Point(256, 550)
		Me.txtTemps_NbparBT.Margin = New System.Windows.Forms.Padding(4)
		Me.txtTemps_NbparBT.MaxLength = 0
		Me.txtTemps_NbparBT.Name = "txtTemps_NbparBT"
		Me.txtTemps_NbparBT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTemps_NbparBT.Size = New System.Drawing.Size(64, 22)
		Me.txtTemps_NbparBT.TabIndex = 53
		Me.txtTemps_NbparBT.Text = "10"
		Me.txtTemps_NbparBT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'CheckFittingTimes
		'
		Me.CheckFittingTimes.BackColor = System.Drawing.SystemColors.Control
		Me.CheckFittingTimes.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckFittingTimes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckFittingTimes.Location = New System.Drawing.Point(363, 575)
		Me.CheckFittingTimes.Margin = New System.Windows.Forms.Padding(4)
		Me.CheckFittingTimes.Name = "CheckFittingTimes"
		Me.CheckFittingTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckFittingTimes.Size = New System.Drawing.Size(151, 21)
		Me.CheckFittingTimes.TabIndex = 57
		Me.CheckFittingTimes.Text = "show fitting times"
		Me.CheckFittingTimes.UseVisualStyleBackColor = False
		'
		'txtError_NonRefPressureProfils
		'
		Me.txtError_NonRefPressureProfils.AcceptsReturn = True
		Me.txtError_NonRefPressureProfils.BackColor = System.Drawing.SystemColors.Window
		Me.txtError_NonRefPressureProfils.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtError_NonRefPressureProfils.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtError_NonRefPressureProfils.Location = New System.Drawing.Point(416, 305)
		Me.txtError_NonRefPressureProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.txtError_NonRefPressureProfils.MaxLength = 0
		Me.txtError_NonRefPressureProfils.Name = "txtError_NonRefPressureProfils"
		Me.txtError_NonRefPressureProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtError_NonRefPressureProfils.Size = New System.Drawing.Size(85, 22)
		Me.txtError_NonRefPressureProfils.TabIndex = 48
		Me.txtError_NonRefPressureProfils.TabStop = False
		Me.txtError_NonRefPressureProfils.Text = "Text1"
		'
		'checkNonRefPressureProfils_Points
		'
		Me.checkNonRefPressureProfils_Points.BackColor = System.Drawing.SystemColors.Control
		Me.checkNonRefPressureProfils_Points.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkNonRefPressureProfils_Points.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkNonRefPressureProfils_Points.Location = New System.Drawing.Point(363, 305)
		Me.checkNonRefPressureProfils_Points.Margin = New System.Windows.Forms.Padding(4)
		Me.checkNonRefPressureProfils_Points.Name = "checkNonRefPressureProfils_Points"
		Me.checkNonRefPressureProfils_Points.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkNonRefPressureProfils_Points.Size = New System.Drawing.Size(23, 21)
		Me.checkNonRefPressureProfils_Points.TabIndex = 47
		Me.checkNonRefPressureProfils_Points.UseVisualStyleBackColor = False
		'
		'txtWeight_NonRefPressureProfils
		'
		Me.txtWeight_NonRefPressureProfils.AcceptsReturn = True
		Me.txtWeight_NonRefPressureProfils.BackColor = System.Drawing.SystemColors.Window
		Me.txtWeight_NonRefPressureProfils.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWeight_NonRefPressureProfils.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWeight_NonRefPressureProfils.Location = New System.Drawing.Point(256, 305)
		Me.txtWeight_NonRefPressureProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.txtWeight_NonRefPressureProfils.MaxLength = 0
		Me.txtWeight_NonRefPressureProfils.Name = "txtWeight_NonRefPressureProfils"
		Me.txtWeight_NonRefPressureProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWeight_NonRefPressureProfils.Size = New System.Drawing.Size(80, 22)
		Me.txtWeight_NonRefPressureProfils.TabIndex = 46
		Me.txtWeight_NonRefPressureProfils.Text = "0.0"
		'
		'checkNonRefPressureProfils
		'
		Me.checkNonRefPressureProfils.BackColor = System.Drawing.SystemColors.Control
		Me.checkNonRefPressureProfils.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkNonRefPressureProfils.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkNonRefPressureProfils.Location = New System.Drawing.Point(11, 305)
		Me.checkNonRefPressureProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.checkNonRefPressureProfils.Name = "checkNonRefPressureProfils"
		Me.checkNonRefPressureProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkNonRefPressureProfils.Size = New System.Drawing.Size(247, 21)
		Me.checkNonRefPressureProfils.TabIndex = 45
		Me.checkNonRefPressureProfils.Text = "11 - nonref pressure profiles"
		Me.checkNonRefPressureProfils.UseVisualStyleBackColor = False
		'
		'txtError_RefPressureProfils
		'
		Me.txtError_RefPressureProfils.AcceptsReturn = True
		Me.txtError_RefPressureProfils.BackColor = System.Drawing.SystemColors.Window
		Me.txtError_RefPressureProfils.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtError_RefPressureProfils.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtError_RefPressureProfils.Location = New System.Drawing.Point(416, 281)
		Me.txtError_RefPressureProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.txtError_RefPressureProfils.MaxLength = 0
		Me.txtError_RefPressureProfils.Name = "txtError_RefPressureProfils"
		Me.txtError_RefPressureProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtError_RefPressureProfils.Size = New System.Drawing.Size(85, 22)
		Me.txtError_RefPressureProfils.TabIndex = 44
		Me.txtError_RefPressureProfils.TabStop = False
		Me.txtError_RefPressureProfils.Text = "Text1"
		'
		'txtError_RefSaturationProfils
		'
		Me.txtError_RefSaturationProfils.AcceptsReturn = True
		Me.txtError_RefSaturationProfils.BackColor = System.Drawing.SystemColors.Window
		Me.txtError_RefSaturationProfils.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtError_RefSaturationProfils.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtError_RefSaturationProfils.Location = New System.Drawing.Point(416, 231)
		Me.txtError_RefSaturationProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.txtError_RefSaturationProfils.MaxLength = 0
		Me.txtError_RefSaturationProfils.Name = "txtError_RefSaturationProfils"
		Me.txtError_RefSaturationProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtError_RefSaturationProfils.Size = New System.Drawing.Size(85, 22)
		Me.txtError_RefSaturationProfils.TabIndex = 36
		Me.txtError_RefSaturationProfils.TabStop = False
		Me.txtError_RefSaturationProfils.Text = "Text1"
		'
		'_txtError_Data_0
		'
		Me._txtError_Data_0.AcceptsReturn = True
		Me._txtError_Data_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtError_Data_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtError_Data_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtError_Data_0.Location = New System.Drawing.Point(416, 49)
		Me._txtError_Data_0.Margin = New System.Windows.Forms.Padding(4)
		Me._txtError_Data_0.MaxLength = 0
		Me._txtError_Data_0.Name = "_txtError_Data_0"
		Me._txtError_Data_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtError_Data_0.Size = New System.Drawing.Size(85, 22)
		Me._txtError_Data_0.TabIndex = 8
		Me._txtError_Data_0.TabStop = False
		Me._txtError_Data_0.Text = "Text1"
		'
		'txtError_Total
		'
		Me.txtError_Total.AcceptsReturn = True
		Me.txtError_Total.BackColor = System.Drawing.SystemColors.Window
		Me.txtError_Total.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtError_Total.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtError_Total.Location = New System.Drawing.Point(416, 512)
		Me.txtError_Total.Margin = New System.Windows.Forms.Padding(4)
		Me.txtError_Total.MaxLength = 0
		Me.txtError_Total.Name = "txtError_Total"
		Me.txtError_Total.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtError_Total.Size = New System.Drawing.Size(85, 22)
		Me.txtError_Total.TabIndex = 50
		Me.txtError_Total.TabStop = False
		Me.txtError_Total.Text = "Text1"
		'
		'checkRefPressureProfils_Points
		'
		Me.checkRefPressureProfils_Points.BackColor = System.Drawing.SystemColors.Control
		Me.checkRefPressureProfils_Points.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRefPressureProfils_Points.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRefPressureProfils_Points.Location = New System.Drawing.Point(363, 281)
		Me.checkRefPressureProfils_Points.Margin = New System.Windows.Forms.Padding(4)
		Me.checkRefPressureProfils_Points.Name = "checkRefPressureProfils_Points"
		Me.checkRefPressureProfils_Points.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRefPressureProfils_Points.Size = New System.Drawing.Size(23, 21)
		Me.checkRefPressureProfils_Points.TabIndex = 43
		Me.checkRefPressureProfils_Points.UseVisualStyleBackColor = False
		'
		'checkRefSaturationProfils_Points
		'
		Me.checkRefSaturationProfils_Points.BackColor = System.Drawing.SystemColors.Control
		Me.checkRefSaturationProfils_Points.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRefSaturationProfils_Points.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRefSaturationProfils_Points.Location = New System.Drawing.Point(363, 231)
		Me.checkRefSaturationProfils_Points.Margin = New System.Windows.Forms.Padding(4)
		Me.checkRefSaturationProfils_Points.Name = "checkRefSaturationProfils_Points"
		Me.checkRefSaturationProfils_Points.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRefSaturationProfils_Points.Size = New System.Drawing.Size(23, 21)
		Me.checkRefSaturationProfils_Points.TabIndex = 35
		Me.checkRefSaturationProfils_Points.UseVisualStyleBackColor = False
		'
		'_checkData_Points_0
		'
		Me._checkData_Points_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkData_Points_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkData_Points_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkData_Points_0.Location = New System.Drawing.Point(363, 49)
		Me._checkData_Points_0.Margin = New System.Windows.Forms.Padding(4)
		Me._checkData_Points_0.Name = "_checkData_Points_0"
		Me._checkData_Points_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkData_Points_0.Size = New System.Drawing.Size(23, 21)
		Me._checkData_Points_0.TabIndex = 7
		Me._checkData_Points_0.UseVisualStyleBackColor = False
		'
		'txtWeight_RefPressureProfils
		'
		Me.txtWeight_RefPressureProfils.AcceptsReturn = True
		Me.txtWeight_RefPressureProfils.BackColor = System.Drawing.SystemColors.Window
		Me.txtWeight_RefPressureProfils.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWeight_RefPressureProfils.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWeight_RefPressureProfils.Location = New System.Drawing.Point(256, 281)
		Me.txtWeight_RefPressureProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.txtWeight_RefPressureProfils.MaxLength = 0
		Me.txtWeight_RefPressureProfils.Name = "txtWeight_RefPressureProfils"
		Me.txtWeight_RefPressureProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWeight_RefPressureProfils.Size = New System.Drawing.Size(80, 22)
		Me.txtWeight_RefPressureProfils.TabIndex = 42
		Me.txtWeight_RefPressureProfils.Text = "0.0"
		'
		'checkRefPressureProfils
		'
		Me.checkRefPressureProfils.BackColor = System.Drawing.SystemColors.Control
		Me.checkRefPressureProfils.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRefPressureProfils.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRefPressureProfils.Location = New System.Drawing.Point(11, 281)
		Me.checkRefPressureProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.checkRefPressureProfils.Name = "checkRefPressureProfils"
		Me.checkRefPressureProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRefPressureProfils.Size = New System.Drawing.Size(247, 21)
		Me.checkRefPressureProfils.TabIndex = 41
		Me.checkRefPressureProfils.Text = "10 - ref pressure profiles"
		Me.checkRefPressureProfils.UseVisualStyleBackColor = False
		'
		'txtWeight_RefSaturationProfils
		'
		Me.txtWeight_RefSaturationProfils.AcceptsReturn = True
		Me.txtWeight_RefSaturationProfils.BackColor = System.Drawing.SystemColors.Window
		Me.txtWeight_RefSaturationProfils.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWeight_RefSaturationProfils.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWeight_RefSaturationProfils.Location = New System.Drawing.Point(256, 231)
		Me.txtWeight_RefSaturationProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.txtWeight_RefSaturationProfils.MaxLength = 0
		Me.txtWeight_RefSaturationProfils.Name = "txtWeight_RefSaturationProfils"
		Me.txtWeight_RefSaturationProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWeight_RefSaturationProfils.Size = New System.Drawing.Size(80, 22)
		Me.txtWeight_RefSaturationProfils.TabIndex = 34
		Me.txtWeight_RefSaturationProfils.Text = "0.0"
		'
		'checkRefSaturationProfils
		'
		Me.checkRefSaturationProfils.BackColor = System.Drawing.SystemColors.Control
		Me.checkRefSaturationProfils.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRefSaturationProfils.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRefSaturationProfils.Location = New System.Drawing.Point(11, 231)
		Me.checkRefSaturationProfils.Margin = New System.Windows.Forms.Padding(4)
		Me.checkRefSaturationProfils.Name = "checkRefSaturationProfils"
		Me.checkRefSaturationProfils.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRefSaturationProfils.Size = New System.Drawing.Size(247, 21)
		Me.checkRefSaturationProfils.TabIndex = 33
		Me.checkRefSaturationProfils.Text = "8 - ref saturation profiles"
		Me.checkRefSaturationProfils.UseVisualStyleBackColor = False
		'
		'_txtWeight_Data_0
		'
		Me._txtWeight_Data_0.AcceptsReturn = True
		Me._txtWeight_Data_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtWeight_Data_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtWeight_Data_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtWeight_Data_0.Location = New System.Drawing.Point(256, 49)
		Me._txtWeight_Data_0.Margin = New System.Windows.Forms.Padding(4)
		Me._txtWeight_Data_0.MaxLength = 0
		Me._txtWeight_Data_0.Name = "_txtWeight_Data_0"
		Me._txtWeight_Data_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtWeight_Data_0.Size = New System.Drawing.Size(80, 22)
		Me._txtWeight_Data_0.TabIndex = 6
		Me._txtWeight_Data_0.Text = "0.0"
		'
		'_check_Data_0
		'
		Me._check_Data_0.BackColor = System.Drawing.SystemColors.Control
		Me._check_Data_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Data_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Data_0.Location = New System.Drawing.Point(11, 49)
		Me._check_Data_0.Margin = New System.Windows.Forms.Padding(4)
		Me._check_Data_0.Name = "_check_Data_0"
		Me._check_Data_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Data_0.Size = New System.Drawing.Size(247, 21)
		Me._check_Data_0.TabIndex = 5
		Me._check_Data_0.Text = "1 - delta Pressure"
		Me._check_Data_0.UseVisualStyleBackColor = False
		'
		'lblBase
		'
		Me.lblBase.BackColor = System.Drawing.Color.Transparent
		Me.lblBase.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBase.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBase.Location = New System.Drawing.Point(215, 575)
		Me.lblBase.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblBase.Name = "lblBase"
		Me.lblBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBase.Size = New System.Drawing.Size(45, 21)
		Me.lblBase.TabIndex = 52
		Me.lblBase.Text = "base"
		'
		'LabelNbPoints
		'
		Me.LabelNbPoints.BackColor = System.Drawing.Color.Transparent
		Me.LabelNbPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelNbPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelNbPoints.Location = New System.Drawing.Point(11, 550)
		Me.LabelNbPoints.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LabelNbPoints.Name = "LabelNbPoints"
		Me.LabelNbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelNbPoints.Size = New System.Drawing.Size(236, 21)
		Me.LabelNbPoints.TabIndex = 51
		Me.LabelNbPoints.Text = "nb of calculated points per block time"
		'
		'lblTitleCError
		'
		Me.lblTitleCError.BackColor = System.Drawing.Color.Transparent
		Me.lblTitleCError.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitleCError.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitleCError.Location = New System.Drawing.Point(443, 20)
		Me.lblTitleCError.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblTitleCError.Name = "lblTitleCError"
		Me.lblTitleCError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitleCError.Size = New System.Drawing.Size(60, 26)
		Me.lblTitleCError.TabIndex = 4
		Me.lblTitleCError.Text = "error"
		'
		'lblErrorTot
		'
		Me.lblErrorTot.BackColor = System.Drawing.Color.Transparent
		Me.lblErrorTot.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblErrorTot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblErrorTot.Location = New System.Drawing.Point(299, 513)
		Me.lblErrorTot.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblErrorTot.Name = "lblErrorTot"
		Me.lblErrorTot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblErrorTot.Size = New System.Drawing.Size(87, 21)
		Me.lblErrorTot.TabIndex = 49
		Me.lblErrorTot.Text = "total error"
		'
		'lblTitleFitOnData
		'
		Me.lblTitleFitOnData.BackColor = System.Drawing.Color.Transparent
		Me.lblTitleFitOnData.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitleFitOnData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitleFitOnData.Location = New System.Drawing.Point(316, 15)
		Me.lblTitleFitOnData.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblTitleFitOnData.Name = "lblTitleFitOnData"
		Me.lblTitleFitOnData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitleFitOnData.Size = New System.Drawing.Size(116, 46)
		Me.lblTitleFitOnData.TabIndex = 2
		Me.lblTitleFitOnData.Text = "fit on data  points"
		Me.lblTitleFitOnData.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblTitleWeight
		'
		Me.lblTitleWeight.BackColor = System.Drawing.Color.Transparent
		Me.lblTitleWeight.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitleWeight.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitleWeight.Location = New System.Drawing.Point(267, 25)
		Me.lblTitleWeight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblTitleWeight.Name = "lblTitleWeight"
		Me.lblTitleWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitleWeight.Size = New System.Drawing.Size(55, 21)
		Me.lblTitleWeight.TabIndex = 3
		Me.lblTitleWeight.Text = "weight"
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(96, 59)
		Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(97, 31)
		Me.cmdValidate.TabIndex = 58
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'frmTPF_Optim_Objective
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(663, 625)
		Me.Controls.Add(Me._txtError_Data_10)
		Me.Controls.Add(Me._txtError_Data_9)
		Me.Controls.Add(Me._txtError_Data_8)
		Me.Controls.Add(Me._txtError_Data_7)
		Me.Controls.Add(Me._checkData_Points_10)
		Me.Controls.Add(Me._checkData_Points_9)
		Me.Controls.Add(Me._checkData_Points_8)
		Me.Controls.Add(Me._checkData_Points_7)
		Me.Controls.Add(Me._txtWeight_Data_7)
		Me.Controls.Add(Me.FrameFitOnBT)
		Me.Controls.Add(Me.frameObjective)
		Me.Controls.Add(Me.cmdValidate)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTPF_Optim_Objective"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "22"
		Me.Text = "objective functions"
		Me.FrameFitOnBT.ResumeLayout(False)
		Me.FrameFitOnBT.PerformLayout()
		Me.frameObjective.ResumeLayout(False)
		Me.frameObjective.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
