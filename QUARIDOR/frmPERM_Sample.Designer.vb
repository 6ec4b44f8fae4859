<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPERM_Sample
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = QUARIDOR.frmGEN_Main
		QUARIDOR.frmGEN_Main.Show()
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
	Public WithEvents checkCorrection_T As System.Windows.Forms.CheckBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents _txtSampleGeometry_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtSampleGeometry_1 As System.Windows.Forms.TextBox
    Public WithEvents txtSamplePorosity As System.Windows.Forms.TextBox

    Public WithEvents _txtSampleGeometry_0 As System.Windows.Forms.TextBox
    Public WithEvents txtSampleLength As System.Windows.Forms.TextBox

    Public WithEvents _cboUnitSampleGeometry_0 As System.Windows.Forms.ComboBox
    Public WithEvents cboUnitLength As System.Windows.Forms.ComboBox
	Public WithEvents cboUnitPorosity As System.Windows.Forms.ComboBox
	Public WithEvents _cboUnitSampleGeometry_1 As System.Windows.Forms.ComboBox
	Public WithEvents _OptionSampleGeometry_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionSampleGeometry_0 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionSampleGeometry_2 As System.Windows.Forms.RadioButton
	Public WithEvents _cboUnitSampleGeometry_2 As System.Windows.Forms.ComboBox
	Public WithEvents _lblPorosity_1 As System.Windows.Forms.Label
	Public WithEvents _lblPorosity_0 As System.Windows.Forms.Label
	Public WithEvents lblLength As System.Windows.Forms.Label
	Public WithEvents lblSampleName As System.Windows.Forms.Label
	Public WithEvents frameSample As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.checkCorrection_T = New System.Windows.Forms.CheckBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.frameSample = New System.Windows.Forms.GroupBox()
        Me._txtSampleGeometry_2 = New System.Windows.Forms.TextBox()
        Me._txtSampleGeometry_1 = New System.Windows.Forms.TextBox()
        Me.txtSamplePorosity = New System.Windows.Forms.TextBox()
        Me._txtSampleGeometry_0 = New System.Windows.Forms.TextBox()
        Me.txtSampleLength = New System.Windows.Forms.TextBox()
        Me._cboUnitSampleGeometry_0 = New System.Windows.Forms.ComboBox()
        Me.cboUnitLength = New System.Windows.Forms.ComboBox()
        Me.cboUnitPorosity = New System.Windows.Forms.ComboBox()
        Me._cboUnitSampleGeometry_1 = New System.Windows.Forms.ComboBox()
        Me._OptionSampleGeometry_1 = New System.Windows.Forms.RadioButton()
        Me._OptionSampleGeometry_0 = New System.Windows.Forms.RadioButton()
        Me._OptionSampleGeometry_2 = New System.Windows.Forms.RadioButton()
        Me._cboUnitSampleGeometry_2 = New System.Windows.Forms.ComboBox()
        Me._lblPorosity_1 = New System.Windows.Forms.Label()
        Me._lblPorosity_0 = New System.Windows.Forms.Label()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.lblSampleName = New System.Windows.Forms.Label()
        Me.frameSample.SuspendLayout()
        Me.SuspendLayout()
        '
        'checkCorrection_T
        '
        Me.checkCorrection_T.BackColor = System.Drawing.SystemColors.Control
        Me.checkCorrection_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkCorrection_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkCorrection_T.Location = New System.Drawing.Point(296, 64)
        Me.checkCorrection_T.Name = "checkCorrection_T"
        Me.checkCorrection_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkCorrection_T.Size = New System.Drawing.Size(161, 25)
        Me.checkCorrection_T.TabIndex = 19
        Me.checkCorrection_T.TabStop = False
        Me.checkCorrection_T.Text = "temperature correction"
        Me.checkCorrection_T.UseVisualStyleBackColor = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(288, 16)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidate.TabIndex = 18
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frameSample
        '
        Me.frameSample.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameSample.Controls.Add(Me._txtSampleGeometry_2)
        Me.frameSample.Controls.Add(Me._txtSampleGeometry_1)
        Me.frameSample.Controls.Add(Me.txtSamplePorosity)
        Me.frameSample.Controls.Add(Me._txtSampleGeometry_0)
        Me.frameSample.Controls.Add(Me.txtSampleLength)
        Me.frameSample.Controls.Add(Me._cboUnitSampleGeometry_0)
        Me.frameSample.Controls.Add(Me.cboUnitLength)
        Me.frameSample.Controls.Add(Me.cboUnitPorosity)
        Me.frameSample.Controls.Add(Me._cboUnitSampleGeometry_1)
        Me.frameSample.Controls.Add(Me._OptionSampleGeometry_1)
        Me.frameSample.Controls.Add(Me._OptionSampleGeometry_0)
        Me.frameSample.Controls.Add(Me._OptionSampleGeometry_2)
        Me.frameSample.Controls.Add(Me._cboUnitSampleGeometry_2)
        Me.frameSample.Controls.Add(Me._lblPorosity_1)
        Me.frameSample.Controls.Add(Me._lblPorosity_0)
        Me.frameSample.Controls.Add(Me.lblLength)
        Me.frameSample.Controls.Add(Me.lblSampleName)
        Me.frameSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameSample.Location = New System.Drawing.Point(8, 0)
        Me.frameSample.Name = "frameSample"
        Me.frameSample.Padding = New System.Windows.Forms.Padding(0)
        Me.frameSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSample.Size = New System.Drawing.Size(249, 222)
        Me.frameSample.TabIndex = 0
        Me.frameSample.TabStop = False
        Me.frameSample.Text = "sample"
        '
        '_txtSampleGeometry_2
        '
        Me._txtSampleGeometry_2.AcceptsReturn = True
        Me._txtSampleGeometry_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSampleGeometry_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSampleGeometry_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSampleGeometry_2.Location = New System.Drawing.Point(104, 136)
        Me._txtSampleGeometry_2.MaxLength = 0
        Me._txtSampleGeometry_2.Name = "_txtSampleGeometry_2"
        Me._txtSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSampleGeometry_2.Size = New System.Drawing.Size(65, 22)
        Me._txtSampleGeometry_2.TabIndex = 12
        '
        '_txtSampleGeometry_1
        '
        Me._txtSampleGeometry_1.AcceptsReturn = True
        Me._txtSampleGeometry_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSampleGeometry_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSampleGeometry_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSampleGeometry_1.Location = New System.Drawing.Point(104, 112)
        Me._txtSampleGeometry_1.MaxLength = 0
        Me._txtSampleGeometry_1.Name = "_txtSampleGeometry_1"
        Me._txtSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSampleGeometry_1.Size = New System.Drawing.Size(65, 22)
        Me._txtSampleGeometry_1.TabIndex = 9
        '
        'txtSamplePorosity
        '
        Me.txtSamplePorosity.AcceptsReturn = True
        Me.txtSamplePorosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtSamplePorosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSamplePorosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSamplePorosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSamplePorosity.Location = New System.Drawing.Point(104, 168)
        Me.txtSamplePorosity.MaxLength = 0
        Me.txtSamplePorosity.Name = "txtSamplePorosity"
        Me.txtSamplePorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSamplePorosity.Size = New System.Drawing.Size(65, 22)
        Me.txtSamplePorosity.TabIndex = 15
        '
        '_txtSampleGeometry_0
        '
        Me._txtSampleGeometry_0.AcceptsReturn = True
        Me._txtSampleGeometry_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSampleGeometry_0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSampleGeometry_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSampleGeometry_0.Location = New System.Drawing.Point(104, 88)
        Me._txtSampleGeometry_0.MaxLength = 0
        Me._txtSampleGeometry_0.Name = "_txtSampleGeometry_0"
        Me._txtSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSampleGeometry_0.Size = New System.Drawing.Size(65, 22)
        Me._txtSampleGeometry_0.TabIndex = 6
        '
        'txtSampleLength
        '
        Me.txtSampleLength.AcceptsReturn = True
        Me.txtSampleLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleLength.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleLength.Location = New System.Drawing.Point(104, 56)
        Me.txtSampleLength.MaxLength = 0
        Me.txtSampleLength.Name = "txtSampleLength"
        Me.txtSampleLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleLength.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleLength.TabIndex = 3
        '
        '_cboUnitSampleGeometry_0
        '
        Me._cboUnitSampleGeometry_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitSampleGeometry_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitSampleGeometry_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitSampleGeometry_0.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me._cboUnitSampleGeometry_0.Location = New System.Drawing.Point(176, 88)
        Me._cboUnitSampleGeometry_0.Name = "_cboUnitSampleGeometry_0"
        Me._cboUnitSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitSampleGeometry_0.Size = New System.Drawing.Size(65, 21)
        Me._cboUnitSampleGeometry_0.TabIndex = 7
        '
        'cboUnitLength
        '
        Me.cboUnitLength.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitLength.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitLength.Location = New System.Drawing.Point(176, 56)
        Me.cboUnitLength.Name = "cboUnitLength"
        Me.cboUnitLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitLength.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitLength.TabIndex = 4
        '
        'cboUnitPorosity
        '
        Me.cboUnitPorosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitPorosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitPorosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitPorosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitPorosity.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitPorosity.Location = New System.Drawing.Point(176, 168)
        Me.cboUnitPorosity.Name = "cboUnitPorosity"
        Me.cboUnitPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitPorosity.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitPorosity.TabIndex = 16
        '
        '_cboUnitSampleGeometry_1
        '
        Me._cboUnitSampleGeometry_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitSampleGeometry_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitSampleGeometry_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitSampleGeometry_1.Items.AddRange(New Object() {"cm2", "m2", "inch2", "foot2"})
        Me._cboUnitSampleGeometry_1.Location = New System.Drawing.Point(176, 112)
        Me._cboUnitSampleGeometry_1.Name = "_cboUnitSampleGeometry_1"
        Me._cboUnitSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitSampleGeometry_1.Size = New System.Drawing.Size(65, 21)
        Me._cboUnitSampleGeometry_1.TabIndex = 10
        '
        '_OptionSampleGeometry_1
        '
        Me._OptionSampleGeometry_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSampleGeometry_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSampleGeometry_1.Location = New System.Drawing.Point(8, 112)
        Me._OptionSampleGeometry_1.Name = "_OptionSampleGeometry_1"
        Me._OptionSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSampleGeometry_1.Size = New System.Drawing.Size(73, 25)
        Me._OptionSampleGeometry_1.TabIndex = 8
        Me._OptionSampleGeometry_1.TabStop = True
        Me._OptionSampleGeometry_1.Text = "Section"
        Me._OptionSampleGeometry_1.UseVisualStyleBackColor = False
        '
        '_OptionSampleGeometry_0
        '
        Me._OptionSampleGeometry_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSampleGeometry_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSampleGeometry_0.Location = New System.Drawing.Point(8, 88)
        Me._OptionSampleGeometry_0.Name = "_OptionSampleGeometry_0"
        Me._OptionSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSampleGeometry_0.Size = New System.Drawing.Size(73, 25)
        Me._OptionSampleGeometry_0.TabIndex = 5
        Me._OptionSampleGeometry_0.TabStop = True
        Me._OptionSampleGeometry_0.Text = "diameter"
        Me._OptionSampleGeometry_0.UseVisualStyleBackColor = False
        '
        '_OptionSampleGeometry_2
        '
        Me._OptionSampleGeometry_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSampleGeometry_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSampleGeometry_2.Location = New System.Drawing.Point(8, 136)
        Me._OptionSampleGeometry_2.Name = "_OptionSampleGeometry_2"
        Me._OptionSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSampleGeometry_2.Size = New System.Drawing.Size(73, 25)
        Me._OptionSampleGeometry_2.TabIndex = 11
        Me._OptionSampleGeometry_2.TabStop = True
        Me._OptionSampleGeometry_2.Text = "PoreVol"
        Me._OptionSampleGeometry_2.UseVisualStyleBackColor = False
        '
        '_cboUnitSampleGeometry_2
        '
        Me._cboUnitSampleGeometry_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitSampleGeometry_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitSampleGeometry_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitSampleGeometry_2.Items.AddRange(New Object() {"cm3", "m3", "inch3", "foot3"})
        Me._cboUnitSampleGeometry_2.Location = New System.Drawing.Point(176, 136)
        Me._cboUnitSampleGeometry_2.Name = "_cboUnitSampleGeometry_2"
        Me._cboUnitSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitSampleGeometry_2.Size = New System.Drawing.Size(65, 21)
        Me._cboUnitSampleGeometry_2.TabIndex = 13
        '
        '_lblPorosity_1
        '
        Me._lblPorosity_1.BackColor = System.Drawing.Color.Transparent
        Me._lblPorosity_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPorosity_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPorosity_1.Location = New System.Drawing.Point(33, 192)
        Me._lblPorosity_1.Name = "_lblPorosity_1"
        Me._lblPorosity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPorosity_1.Size = New System.Drawing.Size(193, 17)
        Me._lblPorosity_1.TabIndex = 17
        Me._lblPorosity_1.Text = "porosity may be overwritten if optimized"
        Me._lblPorosity_1.Visible = False
        '
        '_lblPorosity_0
        '
        Me._lblPorosity_0.BackColor = System.Drawing.Color.Transparent
        Me._lblPorosity_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPorosity_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPorosity_0.Location = New System.Drawing.Point(20, 168)
        Me._lblPorosity_0.Name = "_lblPorosity_0"
        Me._lblPorosity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPorosity_0.Size = New System.Drawing.Size(81, 16)
        Me._lblPorosity_0.TabIndex = 14
        Me._lblPorosity_0.Text = "porosity (opt)"
        '
        'lblLength
        '
        Me.lblLength.BackColor = System.Drawing.Color.Transparent
        Me.lblLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLength.Location = New System.Drawing.Point(30, 56)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLength.Size = New System.Drawing.Size(37, 17)
        Me.lblLength.TabIndex = 2
        Me.lblLength.Text = "length"
        '
        'lblSampleName
        '
        Me.lblSampleName.BackColor = System.Drawing.Color.Transparent
        Me.lblSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSampleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSampleName.Location = New System.Drawing.Point(8, 26)
        Me.lblSampleName.Name = "lblSampleName"
        Me.lblSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSampleName.Size = New System.Drawing.Size(217, 17)
        Me.lblSampleName.TabIndex = 1
        Me.lblSampleName.Text = "name"
        '
        'frmPERM_Sample
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(564, 233)
        Me.Controls.Add(Me.checkCorrection_T)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.frameSample)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_Sample"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "53"
        Me.Text = "Sample"
        Me.frameSample.ResumeLayout(False)
        Me.frameSample.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
