<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyCap_DataPoints
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MDIParent = frmGEN_Main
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
	Public WithEvents _optionExpData_6 As System.Windows.Forms.RadioButton
	Public WithEvents _cboRawData_Channel_0 As System.Windows.Forms.ComboBox
	Public WithEvents _cboRawData_Channel_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cboRawData_Channel_1 As System.Windows.Forms.ComboBox
	Public WithEvents _optionExpData_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optionExpData_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optionExpData_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optionExpData_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optionExpData_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optionExpData_0 As System.Windows.Forms.RadioButton
	Public WithEvents LabelRawData As System.Windows.Forms.Label
	Public WithEvents FramePressures As System.Windows.Forms.GroupBox
	Public WithEvents LabelSampleName As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameFit_Edit = New System.Windows.Forms.GroupBox()
        Me.cmdModifyPoints = New System.Windows.Forms.Button()
        Me.cmdLoadData = New System.Windows.Forms.Button()
        Me.cmdEditPoints = New System.Windows.Forms.Button()
        Me.cboFit_Type = New System.Windows.Forms.ComboBox()
        Me.cmdFit = New System.Windows.Forms.Button()
        Me.cmdremove = New System.Windows.Forms.Button()
        Me.cmdvalidate = New System.Windows.Forms.Button()
        Me.FramePressures = New System.Windows.Forms.GroupBox()
        Me._cboRawData_Channel_3 = New System.Windows.Forms.ComboBox()
        Me._optionExpData_6 = New System.Windows.Forms.RadioButton()
        Me._cboRawData_Channel_0 = New System.Windows.Forms.ComboBox()
        Me._cboRawData_Channel_2 = New System.Windows.Forms.ComboBox()
        Me._cboRawData_Channel_1 = New System.Windows.Forms.ComboBox()
        Me._optionExpData_5 = New System.Windows.Forms.RadioButton()
        Me._optionExpData_4 = New System.Windows.Forms.RadioButton()
        Me._optionExpData_3 = New System.Windows.Forms.RadioButton()
        Me._optionExpData_2 = New System.Windows.Forms.RadioButton()
        Me._optionExpData_1 = New System.Windows.Forms.RadioButton()
        Me._optionExpData_0 = New System.Windows.Forms.RadioButton()
        Me.LabelRawData = New System.Windows.Forms.Label()
        Me.LabelSampleName = New System.Windows.Forms.Label()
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
        Me.FrameFit_Edit.Location = New System.Drawing.Point(8, 246)
        Me.FrameFit_Edit.Name = "FrameFit_Edit"
        Me.FrameFit_Edit.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFit_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFit_Edit.Size = New System.Drawing.Size(307, 89)
        Me.FrameFit_Edit.TabIndex = 15
        Me.FrameFit_Edit.TabStop = False
        Me.FrameFit_Edit.Text = " "
        '
        'cmdModifyPoints
        '
        Me.cmdModifyPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModifyPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModifyPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifyPoints.Location = New System.Drawing.Point(135, 24)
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
        Me.cmdLoadData.Location = New System.Drawing.Point(35, 24)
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
        Me.cmdEditPoints.Location = New System.Drawing.Point(35, 56)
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
        Me.cboFit_Type.Location = New System.Drawing.Point(103, 56)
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
        Me.cmdFit.Location = New System.Drawing.Point(243, 56)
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
        Me.cmdremove.Location = New System.Drawing.Point(226, 24)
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
        Me.cmdvalidate.Location = New System.Drawing.Point(391, 130)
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
        Me.FramePressures.Controls.Add(Me._cboRawData_Channel_3)
        Me.FramePressures.Controls.Add(Me._optionExpData_6)
        Me.FramePressures.Controls.Add(Me._cboRawData_Channel_0)
        Me.FramePressures.Controls.Add(Me._cboRawData_Channel_2)
        Me.FramePressures.Controls.Add(Me._cboRawData_Channel_1)
        Me.FramePressures.Controls.Add(Me._optionExpData_5)
        Me.FramePressures.Controls.Add(Me._optionExpData_4)
        Me.FramePressures.Controls.Add(Me._optionExpData_3)
        Me.FramePressures.Controls.Add(Me._optionExpData_2)
        Me.FramePressures.Controls.Add(Me._optionExpData_1)
        Me.FramePressures.Controls.Add(Me._optionExpData_0)
        Me.FramePressures.Controls.Add(Me.LabelRawData)
        Me.FramePressures.ForeColor = System.Drawing.Color.Black
        Me.FramePressures.Location = New System.Drawing.Point(8, 24)
        Me.FramePressures.Name = "FramePressures"
        Me.FramePressures.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePressures.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePressures.Size = New System.Drawing.Size(307, 216)
        Me.FramePressures.TabIndex = 1
        Me.FramePressures.TabStop = False
        Me.FramePressures.Text = "Experimental data"
        '
        '_cboRawData_Channel_3
        '
        Me._cboRawData_Channel_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboRawData_Channel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRawData_Channel_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRawData_Channel_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRawData_Channel_3.Location = New System.Drawing.Point(203, 110)
        Me._cboRawData_Channel_3.Name = "_cboRawData_Channel_3"
        Me._cboRawData_Channel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRawData_Channel_3.Size = New System.Drawing.Size(99, 21)
        Me._cboRawData_Channel_3.TabIndex = 14
        Me._cboRawData_Channel_3.Tag = "18"
        '
        '_optionExpData_6
        '
        Me._optionExpData_6.AutoSize = True
        Me._optionExpData_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionExpData_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExpData_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionExpData_6.Location = New System.Drawing.Point(15, 184)
        Me._optionExpData_6.Name = "_optionExpData_6"
        Me._optionExpData_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExpData_6.Size = New System.Drawing.Size(113, 17)
        Me._optionExpData_6.TabIndex = 10
        Me._optionExpData_6.Tag = "9"
        Me._optionExpData_6.Text = "corrected pressure"
        Me._optionExpData_6.UseVisualStyleBackColor = False
        '
        '_cboRawData_Channel_0
        '
        Me._cboRawData_Channel_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboRawData_Channel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRawData_Channel_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRawData_Channel_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRawData_Channel_0.Location = New System.Drawing.Point(203, 182)
        Me._cboRawData_Channel_0.Name = "_cboRawData_Channel_0"
        Me._cboRawData_Channel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRawData_Channel_0.Size = New System.Drawing.Size(99, 21)
        Me._cboRawData_Channel_0.TabIndex = 13
        Me._cboRawData_Channel_0.Tag = "15"
        '
        '_cboRawData_Channel_2
        '
        Me._cboRawData_Channel_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboRawData_Channel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRawData_Channel_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRawData_Channel_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRawData_Channel_2.Location = New System.Drawing.Point(203, 134)
        Me._cboRawData_Channel_2.Name = "_cboRawData_Channel_2"
        Me._cboRawData_Channel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRawData_Channel_2.Size = New System.Drawing.Size(99, 21)
        Me._cboRawData_Channel_2.TabIndex = 11
        Me._cboRawData_Channel_2.Tag = "18"
        '
        '_cboRawData_Channel_1
        '
        Me._cboRawData_Channel_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboRawData_Channel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboRawData_Channel_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboRawData_Channel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboRawData_Channel_1.Location = New System.Drawing.Point(203, 158)
        Me._cboRawData_Channel_1.Name = "_cboRawData_Channel_1"
        Me._cboRawData_Channel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboRawData_Channel_1.Size = New System.Drawing.Size(99, 21)
        Me._cboRawData_Channel_1.TabIndex = 12
        Me._cboRawData_Channel_1.Tag = "17"
        '
        '_optionExpData_5
        '
        Me._optionExpData_5.AutoSize = True
        Me._optionExpData_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionExpData_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExpData_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionExpData_5.Location = New System.Drawing.Point(15, 160)
        Me._optionExpData_5.Name = "_optionExpData_5"
        Me._optionExpData_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExpData_5.Size = New System.Drawing.Size(85, 17)
        Me._optionExpData_5.TabIndex = 8
        Me._optionExpData_5.Tag = "35"
        Me._optionExpData_5.Text = "raw pressure"
        Me._optionExpData_5.UseVisualStyleBackColor = False
        '
        '_optionExpData_4
        '
        Me._optionExpData_4.AutoSize = True
        Me._optionExpData_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionExpData_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExpData_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionExpData_4.Location = New System.Drawing.Point(15, 137)
        Me._optionExpData_4.Name = "_optionExpData_4"
        Me._optionExpData_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExpData_4.Size = New System.Drawing.Size(171, 17)
        Me._optionExpData_4.TabIndex = 7
        Me._optionExpData_4.Tag = "33"
        Me._optionExpData_4.Text = "corrected mass for temperature"
        Me._optionExpData_4.UseVisualStyleBackColor = False
        '
        '_optionExpData_3
        '
        Me._optionExpData_3.AutoSize = True
        Me._optionExpData_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionExpData_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExpData_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionExpData_3.Location = New System.Drawing.Point(16, 114)
        Me._optionExpData_3.Name = "_optionExpData_3"
        Me._optionExpData_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExpData_3.Size = New System.Drawing.Size(81, 17)
        Me._optionExpData_3.TabIndex = 9
        Me._optionExpData_3.Tag = "35"
        Me._optionExpData_3.Text = "raw mass (t)"
        Me._optionExpData_3.UseVisualStyleBackColor = False
        '
        '_optionExpData_2
        '
        Me._optionExpData_2.AutoSize = True
        Me._optionExpData_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionExpData_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExpData_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionExpData_2.Location = New System.Drawing.Point(16, 63)
        Me._optionExpData_2.Name = "_optionExpData_2"
        Me._optionExpData_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExpData_2.Size = New System.Drawing.Size(109, 17)
        Me._optionExpData_2.TabIndex = 5
        Me._optionExpData_2.Tag = "102"
        Me._optionExpData_2.Text = "temperature (time)"
        Me._optionExpData_2.UseVisualStyleBackColor = False
        '
        '_optionExpData_1
        '
        Me._optionExpData_1.AutoSize = True
        Me._optionExpData_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionExpData_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExpData_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionExpData_1.Location = New System.Drawing.Point(16, 40)
        Me._optionExpData_1.Name = "_optionExpData_1"
        Me._optionExpData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExpData_1.Size = New System.Drawing.Size(99, 17)
        Me._optionExpData_1.TabIndex = 4
        Me._optionExpData_1.Tag = "34"
        Me._optionExpData_1.Text = "saturation (time)"
        Me._optionExpData_1.UseVisualStyleBackColor = False
        '
        '_optionExpData_0
        '
        Me._optionExpData_0.AutoSize = True
        Me._optionExpData_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._optionExpData_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExpData_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optionExpData_0.Location = New System.Drawing.Point(16, 16)
        Me._optionExpData_0.Name = "_optionExpData_0"
        Me._optionExpData_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExpData_0.Size = New System.Drawing.Size(93, 17)
        Me._optionExpData_0.TabIndex = 2
        Me._optionExpData_0.Tag = "9"
        Me._optionExpData_0.Text = "pressure (time)"
        Me._optionExpData_0.UseVisualStyleBackColor = False
        '
        'LabelRawData
        '
        Me.LabelRawData.AutoSize = True
        Me.LabelRawData.BackColor = System.Drawing.Color.Transparent
        Me.LabelRawData.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelRawData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRawData.Location = New System.Drawing.Point(3, 98)
        Me.LabelRawData.Name = "LabelRawData"
        Me.LabelRawData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelRawData.Size = New System.Drawing.Size(53, 13)
        Me.LabelRawData.TabIndex = 6
        Me.LabelRawData.Text = "Raw data"
        '
        'LabelSampleName
        '
        Me.LabelSampleName.BackColor = System.Drawing.Color.Transparent
        Me.LabelSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSampleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSampleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSampleName.Location = New System.Drawing.Point(39, 8)
        Me.LabelSampleName.Name = "LabelSampleName"
        Me.LabelSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSampleName.Size = New System.Drawing.Size(253, 13)
        Me.LabelSampleName.TabIndex = 0
        Me.LabelSampleName.Text = "Sample Name"
        Me.LabelSampleName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmDarcyCap_DataPoints
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(322, 343)
        Me.Controls.Add(Me.FrameFit_Edit)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.FramePressures)
        Me.Controls.Add(Me.LabelSampleName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDarcyCap_DataPoints"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "109"
        Me.Text = "DarcyCap Data points"
        Me.FrameFit_Edit.ResumeLayout(False)
        Me.FramePressures.ResumeLayout(False)
        Me.FramePressures.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents _cboRawData_Channel_3 As System.Windows.Forms.ComboBox
#End Region
End Class
