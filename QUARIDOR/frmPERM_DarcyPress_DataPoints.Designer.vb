<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPERM_DarcyPress_DataPoints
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
	Public WithEvents cmdModifyPoints As System.Windows.Forms.Button
	Public WithEvents cmdLoadData As System.Windows.Forms.Button
	Public WithEvents cmdEditPoints As System.Windows.Forms.Button
	Public WithEvents cboFit_Type As System.Windows.Forms.ComboBox
	Public WithEvents cmdFit As System.Windows.Forms.Button
	Public WithEvents cmdremove As System.Windows.Forms.Button
	Public WithEvents FrameFit_Edit As System.Windows.Forms.GroupBox
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
	Public WithEvents _optionPressures_6 As System.Windows.Forms.RadioButton
	Public WithEvents _cboRawData_Channel_0 As System.Windows.Forms.ComboBox
	Public WithEvents _cboRawData_Channel_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cboRawData_Channel_1 As System.Windows.Forms.ComboBox
	Public WithEvents _optionPressures_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optionPressures_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optionPressures_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optionPressures_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optionPressures_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optionPressures_0 As System.Windows.Forms.RadioButton
	Public WithEvents LabelCorrectedPressures As System.Windows.Forms.Label
	Public WithEvents LabelRawData As System.Windows.Forms.Label
	Public WithEvents FramePressures As System.Windows.Forms.GroupBox
	Public WithEvents LabelSampleName As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.FrameFit_Edit = New System.Windows.Forms.GroupBox
        Me.cmdModifyPoints = New System.Windows.Forms.Button
        Me.cmdLoadData = New System.Windows.Forms.Button
        Me.cmdEditPoints = New System.Windows.Forms.Button
        Me.cboFit_Type = New System.Windows.Forms.ComboBox
        Me.cmdFit = New System.Windows.Forms.Button
        Me.cmdremove = New System.Windows.Forms.Button
        Me.cmdvalidate = New System.Windows.Forms.Button
        Me.FramePressures = New System.Windows.Forms.GroupBox
        Me._optionPressures_6 = New System.Windows.Forms.RadioButton
        Me._cboRawData_Channel_0 = New System.Windows.Forms.ComboBox
        Me._cboRawData_Channel_2 = New System.Windows.Forms.ComboBox
        Me._cboRawData_Channel_1 = New System.Windows.Forms.ComboBox
        Me._optionPressures_3 = New System.Windows.Forms.RadioButton
        Me._optionPressures_4 = New System.Windows.Forms.RadioButton
        Me._optionPressures_5 = New System.Windows.Forms.RadioButton
        Me._optionPressures_2 = New System.Windows.Forms.RadioButton
        Me._optionPressures_1 = New System.Windows.Forms.RadioButton
        Me._optionPressures_0 = New System.Windows.Forms.RadioButton
        Me.LabelCorrectedPressures = New System.Windows.Forms.Label
        Me.LabelRawData = New System.Windows.Forms.Label
        Me.LabelSampleName = New System.Windows.Forms.Label
        Me.FrameFit_Edit.SuspendLayout()
        Me.FramePressures.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameFit_Edit
        '
        Me.FrameFit_Edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FrameFit_Edit.Controls.Add(Me.cmdModifyPoints)
        Me.FrameFit_Edit.Controls.Add(Me.cmdLoadData)
        Me.FrameFit_Edit.Controls.Add(Me.cmdEditPoints)
        Me.FrameFit_Edit.Controls.Add(Me.cboFit_Type)
        Me.FrameFit_Edit.Controls.Add(Me.cmdFit)
        Me.FrameFit_Edit.Controls.Add(Me.cmdremove)
        Me.FrameFit_Edit.ForeColor = System.Drawing.Color.Black
        Me.FrameFit_Edit.Location = New System.Drawing.Point(8, 208)
        Me.FrameFit_Edit.Name = "FrameFit_Edit"
        Me.FrameFit_Edit.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFit_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFit_Edit.Size = New System.Drawing.Size(245, 89)
        Me.FrameFit_Edit.TabIndex = 15
        Me.FrameFit_Edit.TabStop = False
        Me.FrameFit_Edit.Text = "Fit/Edit"
        '
        'cmdModifyPoints
        '
        Me.cmdModifyPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModifyPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModifyPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifyPoints.Location = New System.Drawing.Point(104, 24)
        Me.cmdModifyPoints.Name = "cmdModifyPoints"
        Me.cmdModifyPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModifyPoints.Size = New System.Drawing.Size(73, 25)
        Me.cmdModifyPoints.TabIndex = 17
        Me.cmdModifyPoints.Text = "view/modify"
        Me.cmdModifyPoints.UseVisualStyleBackColor = False
        '
        'cmdLoadData
        '
        Me.cmdLoadData.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdLoadData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadData.Location = New System.Drawing.Point(8, 24)
        Me.cmdLoadData.Name = "cmdLoadData"
        Me.cmdLoadData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadData.Size = New System.Drawing.Size(90, 25)
        Me.cmdLoadData.TabIndex = 16
        Me.cmdLoadData.Text = "load data points"
        Me.cmdLoadData.UseVisualStyleBackColor = False
        '
        'cmdEditPoints
        '
        Me.cmdEditPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEditPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditPoints.Location = New System.Drawing.Point(16, 56)
        Me.cmdEditPoints.Name = "cmdEditPoints"
        Me.cmdEditPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditPoints.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditPoints.TabIndex = 19
        Me.cmdEditPoints.Text = "Edit"
        Me.cmdEditPoints.UseVisualStyleBackColor = False
        '
        'cboFit_Type
        '
        Me.cboFit_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboFit_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFit_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFit_Type.Items.AddRange(New Object() {"linear", "splines", "power", "modified power", "bi-exponential", "parabola"})
        Me.cboFit_Type.Location = New System.Drawing.Point(72, 56)
        Me.cboFit_Type.Name = "cboFit_Type"
        Me.cboFit_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFit_Type.Size = New System.Drawing.Size(105, 21)
        Me.cboFit_Type.TabIndex = 20
        Me.cboFit_Type.Text = "linear"
        '
        'cmdFit
        '
        Me.cmdFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFit.Location = New System.Drawing.Point(192, 56)
        Me.cmdFit.Name = "cmdFit"
        Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFit.Size = New System.Drawing.Size(41, 25)
        Me.cmdFit.TabIndex = 21
        Me.cmdFit.Text = "fit"
        Me.cmdFit.UseVisualStyleBackColor = False
        '
        'cmdremove
        '
        Me.cmdremove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdremove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdremove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdremove.Location = New System.Drawing.Point(183, 24)
        Me.cmdremove.Name = "cmdremove"
        Me.cmdremove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdremove.Size = New System.Drawing.Size(58, 25)
        Me.cmdremove.TabIndex = 18
        Me.cmdremove.Text = "remove"
        Me.cmdremove.UseVisualStyleBackColor = False
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(288, 88)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(89, 33)
        Me.cmdvalidate.TabIndex = 14
        Me.cmdvalidate.TabStop = False
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'FramePressures
        '
        Me.FramePressures.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FramePressures.Controls.Add(Me._optionPressures_6)
        Me.FramePressures.Controls.Add(Me._cboRawData_Channel_0)
        Me.FramePressures.Controls.Add(Me._cboRawData_Channel_2)
        Me.FramePressures.Controls.Add(Me._cboRawData_Channel_1)
        Me.FramePressures.Controls.Add(Me._optionPressures_3)
        Me.FramePressures.Controls.Add(Me._optionPressures_4)
        Me.FramePressures.Controls.Add(Me._optionPressures_5)
        Me.FramePressures.Controls.Add(Me._optionPressures_2)
        Me.FramePressures.Controls.Add(Me._optionPressures_1)
        Me.FramePressures.Controls.Add(Me._optionPressures_0)
        Me.FramePressures.Controls.Add(Me.LabelCorrectedPressures)
        Me.FramePressures.Controls.Add(Me.LabelRawData)
        Me.FramePressures.ForeColor = System.Drawing.Color.Black
        Me.FramePressures.Location = New System.Drawing.Point(8, 44)
        Me.FramePressures.Name = "FramePressures"
        Me.FramePressures.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePressures.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePressures.Size = New System.Drawing.Size(245, 163)
        Me.FramePressures.TabIndex = 1
        Me.FramePressures.TabStop = False
        Me.FramePressures.Text = "Experimental data"
        '
        '_optionPressures_6
        '
        Me._optionPressures_6.AutoSize = True
        Me._optionPressures_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionPressures_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPressures_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionPressures_6.Location = New System.Drawing.Point(16, 136)
        Me._optionPressures_6.Name = "_optionPressures_6"
        Me._optionPressures_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPressures_6.Size = New System.Drawing.Size(87, 17)
        Me._optionPressures_6.TabIndex = 10
        Me._optionPressures_6.Tag = "15"
        Me._optionPressures_6.Text = "P corrections"
        Me._optionPressures_6.UseVisualStyleBackColor = False
        '
        '_cboRawData_Channel_0
        '
        Me._cboRawData_Channel_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboRawData_Channel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRawData_Channel_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRawData_Channel_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRawData_Channel_0.Location = New System.Drawing.Point(130, 135)
        Me._cboRawData_Channel_0.Name = "_cboRawData_Channel_0"
        Me._cboRawData_Channel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRawData_Channel_0.Size = New System.Drawing.Size(110, 21)
        Me._cboRawData_Channel_0.TabIndex = 13
        Me._cboRawData_Channel_0.Tag = "15"
        '
        '_cboRawData_Channel_2
        '
        Me._cboRawData_Channel_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboRawData_Channel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRawData_Channel_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRawData_Channel_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRawData_Channel_2.Location = New System.Drawing.Point(130, 87)
        Me._cboRawData_Channel_2.Name = "_cboRawData_Channel_2"
        Me._cboRawData_Channel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRawData_Channel_2.Size = New System.Drawing.Size(110, 21)
        Me._cboRawData_Channel_2.TabIndex = 11
        Me._cboRawData_Channel_2.Tag = "18"
        '
        '_cboRawData_Channel_1
        '
        Me._cboRawData_Channel_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboRawData_Channel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRawData_Channel_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRawData_Channel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRawData_Channel_1.Location = New System.Drawing.Point(130, 111)
        Me._cboRawData_Channel_1.Name = "_cboRawData_Channel_1"
        Me._cboRawData_Channel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRawData_Channel_1.Size = New System.Drawing.Size(110, 21)
        Me._cboRawData_Channel_1.TabIndex = 12
        Me._cboRawData_Channel_1.Tag = "17"
        '
        '_optionPressures_3
        '
        Me._optionPressures_3.AutoSize = True
        Me._optionPressures_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionPressures_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPressures_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionPressures_3.Location = New System.Drawing.Point(16, 112)
        Me._optionPressures_3.Name = "_optionPressures_3"
        Me._optionPressures_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPressures_3.Size = New System.Drawing.Size(61, 17)
        Me._optionPressures_3.TabIndex = 8
        Me._optionPressures_3.Tag = "17"
        Me._optionPressures_3.Text = "P down"
        Me._optionPressures_3.UseVisualStyleBackColor = False
        '
        '_optionPressures_4
        '
        Me._optionPressures_4.AutoSize = True
        Me._optionPressures_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionPressures_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPressures_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionPressures_4.Location = New System.Drawing.Point(16, 88)
        Me._optionPressures_4.Name = "_optionPressures_4"
        Me._optionPressures_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPressures_4.Size = New System.Drawing.Size(47, 17)
        Me._optionPressures_4.TabIndex = 7
        Me._optionPressures_4.Tag = "18"
        Me._optionPressures_4.Text = "P up"
        Me._optionPressures_4.UseVisualStyleBackColor = False
        '
        '_optionPressures_5
        '
        Me._optionPressures_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionPressures_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPressures_5.Enabled = False
        Me._optionPressures_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionPressures_5.Location = New System.Drawing.Point(208, 76)
        Me._optionPressures_5.Name = "_optionPressures_5"
        Me._optionPressures_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPressures_5.Size = New System.Drawing.Size(41, 17)
        Me._optionPressures_5.TabIndex = 9
        Me._optionPressures_5.Tag = "27"
        Me._optionPressures_5.Text = "DP"
        Me._optionPressures_5.UseVisualStyleBackColor = False
        Me._optionPressures_5.Visible = False
        '
        '_optionPressures_2
        '
        Me._optionPressures_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionPressures_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPressures_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionPressures_2.Location = New System.Drawing.Point(120, 40)
        Me._optionPressures_2.Name = "_optionPressures_2"
        Me._optionPressures_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPressures_2.Size = New System.Drawing.Size(89, 17)
        Me._optionPressures_2.TabIndex = 5
        Me._optionPressures_2.Tag = "8"
        Me._optionPressures_2.Text = "P up"
        Me._optionPressures_2.UseVisualStyleBackColor = False
        '
        '_optionPressures_1
        '
        Me._optionPressures_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionPressures_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPressures_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionPressures_1.Location = New System.Drawing.Point(16, 40)
        Me._optionPressures_1.Name = "_optionPressures_1"
        Me._optionPressures_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPressures_1.Size = New System.Drawing.Size(81, 17)
        Me._optionPressures_1.TabIndex = 4
        Me._optionPressures_1.Tag = "7"
        Me._optionPressures_1.Text = "P down"
        Me._optionPressures_1.UseVisualStyleBackColor = False
        '
        '_optionPressures_0
        '
        Me._optionPressures_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionPressures_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionPressures_0.Enabled = False
        Me._optionPressures_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionPressures_0.Location = New System.Drawing.Point(212, 0)
        Me._optionPressures_0.Name = "_optionPressures_0"
        Me._optionPressures_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionPressures_0.Size = New System.Drawing.Size(41, 17)
        Me._optionPressures_0.TabIndex = 2
        Me._optionPressures_0.Tag = "14"
        Me._optionPressures_0.Text = "DP"
        Me._optionPressures_0.UseVisualStyleBackColor = False
        Me._optionPressures_0.Visible = False
        '
        'LabelCorrectedPressures
        '
        Me.LabelCorrectedPressures.BackColor = System.Drawing.Color.Transparent
        Me.LabelCorrectedPressures.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCorrectedPressures.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelCorrectedPressures.Location = New System.Drawing.Point(4, 20)
        Me.LabelCorrectedPressures.Name = "LabelCorrectedPressures"
        Me.LabelCorrectedPressures.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCorrectedPressures.Size = New System.Drawing.Size(169, 17)
        Me.LabelCorrectedPressures.TabIndex = 3
        Me.LabelCorrectedPressures.Text = "Corrected pressures (relative)"
        '
        'LabelRawData
        '
        Me.LabelRawData.BackColor = System.Drawing.Color.Transparent
        Me.LabelRawData.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelRawData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRawData.Location = New System.Drawing.Point(4, 72)
        Me.LabelRawData.Name = "LabelRawData"
        Me.LabelRawData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelRawData.Size = New System.Drawing.Size(169, 17)
        Me.LabelRawData.TabIndex = 6
        Me.LabelRawData.Text = "Raw data (relative)"
        '
        'LabelSampleName
        '
        Me.LabelSampleName.AutoSize = True
        Me.LabelSampleName.BackColor = System.Drawing.Color.Transparent
        Me.LabelSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSampleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSampleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSampleName.Location = New System.Drawing.Point(4, 14)
        Me.LabelSampleName.Name = "LabelSampleName"
        Me.LabelSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSampleName.Size = New System.Drawing.Size(106, 16)
        Me.LabelSampleName.TabIndex = 0
        Me.LabelSampleName.Text = "Sample Name"
        Me.LabelSampleName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmPERM_DarcyPress_DataPoints
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(260, 302)
        Me.Controls.Add(Me.FrameFit_Edit)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.FramePressures)
        Me.Controls.Add(Me.LabelSampleName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_DarcyPress_DataPoints"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "96"
        Me.Text = "DarcyPress Data points"
        Me.FrameFit_Edit.ResumeLayout(False)
        Me.FramePressures.ResumeLayout(False)
        Me.FramePressures.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
