<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlBiExpMulti
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Friend WithEvents TxtTime As System.Windows.Forms.TextBox
	Friend WithEvents CheckAll As System.Windows.Forms.CheckBox
	Friend WithEvents CheckTau2 As System.Windows.Forms.CheckBox
	Friend WithEvents TxtTau2 As System.Windows.Forms.TextBox
	Friend WithEvents CheckTau1 As System.Windows.Forms.CheckBox
	Friend WithEvents TxtTau1 As System.Windows.Forms.TextBox
	Friend WithEvents CheckAlpha As System.Windows.Forms.CheckBox
	Friend WithEvents TxtAlpha As System.Windows.Forms.TextBox
	Friend WithEvents CheckYinf As System.Windows.Forms.CheckBox
	Friend WithEvents TxtYinf As System.Windows.Forms.TextBox
	Friend WithEvents TxtYo As System.Windows.Forms.TextBox
	Friend WithEvents CheckYo As System.Windows.Forms.CheckBox
	Friend WithEvents cmdValidate As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.TxtTime = New System.Windows.Forms.TextBox()
		Me.CheckAll = New System.Windows.Forms.CheckBox()
		Me.CheckTau2 = New System.Windows.Forms.CheckBox()
		Me.TxtTau2 = New System.Windows.Forms.TextBox()
		Me.CheckTau1 = New System.Windows.Forms.CheckBox()
		Me.TxtTau1 = New System.Windows.Forms.TextBox()
		Me.CheckAlpha = New System.Windows.Forms.CheckBox()
		Me.TxtAlpha = New System.Windows.Forms.TextBox()
		Me.CheckYinf = New System.Windows.Forms.CheckBox()
		Me.TxtYinf = New System.Windows.Forms.TextBox()
		Me.TxtYo = New System.Windows.Forms.TextBox()
		Me.CheckYo = New System.Windows.Forms.CheckBox()
		Me.cmdValidate = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'TxtTime
		'
		Me.TxtTime.AcceptsReturn = True
		Me.TxtTime.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTime.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtTime.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTime.Location = New System.Drawing.Point(56, 0)
		Me.TxtTime.MaxLength = 0
		Me.TxtTime.Name = "TxtTime"
		Me.TxtTime.ReadOnly = True
		Me.TxtTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTime.Size = New System.Drawing.Size(49, 20)
		Me.TxtTime.TabIndex = 2
		Me.TxtTime.Text = "Time"
		'
		'CheckAll
		'
		Me.CheckAll.BackColor = System.Drawing.SystemColors.Control
		Me.CheckAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckAll.Location = New System.Drawing.Point(16, 3)
		Me.CheckAll.Name = "CheckAll"
		Me.CheckAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckAll.Size = New System.Drawing.Size(14, 13)
		Me.CheckAll.TabIndex = 1
		Me.CheckAll.UseVisualStyleBackColor = False
		'
		'CheckTau2
		'
		Me.CheckTau2.BackColor = System.Drawing.SystemColors.Control
		Me.CheckTau2.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckTau2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckTau2.Location = New System.Drawing.Point(401, 3)
		Me.CheckTau2.Name = "CheckTau2"
		Me.CheckTau2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckTau2.Size = New System.Drawing.Size(14, 13)
		Me.CheckTau2.TabIndex = 14
		Me.CheckTau2.UseVisualStyleBackColor = False
		'
		'TxtTau2
		'
		Me.TxtTau2.AcceptsReturn = True
		Me.TxtTau2.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTau2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtTau2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTau2.Location = New System.Drawing.Point(416, 0)
		Me.TxtTau2.MaxLength = 0
		Me.TxtTau2.Name = "TxtTau2"
		Me.TxtTau2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTau2.Size = New System.Drawing.Size(49, 20)
		Me.TxtTau2.TabIndex = 12
		Me.TxtTau2.Text = "Tau2"
		'
		'CheckTau1
		'
		Me.CheckTau1.BackColor = System.Drawing.SystemColors.Control
		Me.CheckTau1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckTau1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckTau1.Location = New System.Drawing.Point(330, 3)
		Me.CheckTau1.Name = "CheckTau1"
		Me.CheckTau1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckTau1.Size = New System.Drawing.Size(14, 13)
		Me.CheckTau1.TabIndex = 9
		Me.CheckTau1.UseVisualStyleBackColor = False
		'
		'TxtTau1
		'
		Me.TxtTau1.AcceptsReturn = True
		Me.TxtTau1.BackColor = System.Drawing.SystemColors.Window
		Me.TxtTau1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtTau1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtTau1.Location = New System.Drawing.Point(344, 0)
		Me.TxtTau1.MaxLength = 0
		Me.TxtTau1.Name = "TxtTau1"
		Me.TxtTau1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtTau1.Size = New System.Drawing.Size(49, 20)
		Me.TxtTau1.TabIndex = 10
		Me.TxtTau1.Text = "Tau1"
		'
		'CheckAlpha
		'
		Me.CheckAlpha.BackColor = System.Drawing.SystemColors.Control
		Me.CheckAlpha.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckAlpha.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckAlpha.Location = New System.Drawing.Point(257, 3)
		Me.CheckAlpha.Name = "CheckAlpha"
		Me.CheckAlpha.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckAlpha.Size = New System.Drawing.Size(14, 13)
		Me.CheckAlpha.TabIndex = 7
		Me.CheckAlpha.UseVisualStyleBackColor = False
		'
		'TxtAlpha
		'
		Me.TxtAlpha.AcceptsReturn = True
		Me.TxtAlpha.BackColor = System.Drawing.SystemColors.Window
		Me.TxtAlpha.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtAlpha.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtAlpha.Location = New System.Drawing.Point(272, 0)
		Me.TxtAlpha.MaxLength = 0
		Me.TxtAlpha.Name = "TxtAlpha"
		Me.TxtAlpha.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtAlpha.Size = New System.Drawing.Size(49, 20)
		Me.TxtAlpha.TabIndex = 8
		Me.TxtAlpha.Text = "Alpha"
		'
		'CheckYinf
		'
		Me.CheckYinf.BackColor = System.Drawing.SystemColors.Control
		Me.CheckYinf.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckYinf.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckYinf.Location = New System.Drawing.Point(184, 3)
		Me.CheckYinf.Name = "CheckYinf"
		Me.CheckYinf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckYinf.Size = New System.Drawing.Size(14, 13)
		Me.CheckYinf.TabIndex = 5
		Me.CheckYinf.UseVisualStyleBackColor = False
		'
		'TxtYinf
		'
		Me.TxtYinf.AcceptsReturn = True
		Me.TxtYinf.BackColor = System.Drawing.SystemColors.Window
		Me.TxtYinf.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtYinf.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtYinf.Location = New System.Drawing.Point(200, 0)
		Me.TxtYinf.MaxLength = 0
		Me.TxtYinf.Name = "TxtYinf"
		Me.TxtYinf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtYinf.Size = New System.Drawing.Size(49, 20)
		Me.TxtYinf.TabIndex = 6
		Me.TxtYinf.Text = "Yinf"
		'
		'TxtYo
		'
		Me.TxtYo.AcceptsReturn = True
		Me.TxtYo.BackColor = System.Drawing.SystemColors.Window
		Me.TxtYo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtYo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtYo.Location = New System.Drawing.Point(128, 0)
		Me.TxtYo.MaxLength = 0
		Me.TxtYo.Name = "TxtYo"
		Me.TxtYo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtYo.Size = New System.Drawing.Size(49, 20)
		Me.TxtYo.TabIndex = 4
		Me.TxtYo.Text = "Yo"
		'
		'CheckYo
		'
		Me.CheckYo.BackColor = System.Drawing.SystemColors.Control
		Me.CheckYo.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckYo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckYo.Location = New System.Drawing.Point(112, 3)
		Me.CheckYo.Name = "CheckYo"
		Me.CheckYo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckYo.Size = New System.Drawing.Size(14, 13)
		Me.CheckYo.TabIndex = 3
		Me.CheckYo.UseVisualStyleBackColor = False
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(8, 0)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(98, 31)
		Me.cmdValidate.TabIndex = 0
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "Validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		Me.cmdValidate.Visible = False
		'
		'ControlBiExpMulti
		'
		Me.Controls.Add(Me.TxtTime)
		Me.Controls.Add(Me.CheckAll)
		Me.Controls.Add(Me.CheckTau2)
		Me.Controls.Add(Me.TxtTau2)
		Me.Controls.Add(Me.CheckTau1)
		Me.Controls.Add(Me.TxtTau1)
		Me.Controls.Add(Me.CheckAlpha)
		Me.Controls.Add(Me.TxtAlpha)
		Me.Controls.Add(Me.CheckYinf)
		Me.Controls.Add(Me.TxtYinf)
		Me.Controls.Add(Me.TxtYo)
		Me.Controls.Add(Me.CheckYo)
		Me.Controls.Add(Me.cmdValidate)
		Me.Name = "ControlBiExpMulti"
		Me.Size = New System.Drawing.Size(472, 20)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
