<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERM_Tubing_Correction_USS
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
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents _cboUnit_Frittes_2 As System.Windows.Forms.ComboBox
	Public WithEvents _txtFrittes_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtFrittes_3 As System.Windows.Forms.TextBox
	Public WithEvents LabelButtonCalcul As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _Label_Frittes_2 As System.Windows.Forms.Label
	Public WithEvents _Label_Frittes_3 As System.Windows.Forms.Label
	Public WithEvents FrameCorrectionFritte As System.Windows.Forms.GroupBox
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
	Public WithEvents _cboUnit_Frittes_1 As System.Windows.Forms.ComboBox
	Public WithEvents _txtFrittes_1 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_Frittes_0 As System.Windows.Forms.ComboBox
	Public WithEvents _txtFrittes_0 As System.Windows.Forms.TextBox
	Public WithEvents _Label_Frittes_1 As System.Windows.Forms.Label
	Public WithEvents _Label_Frittes_0 As System.Windows.Forms.Label
	Public WithEvents FrameFrittes As System.Windows.Forms.GroupBox
	Public WithEvents _txtTubing_Length_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Diameter_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Diameter_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Length_2 As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Tubing_Diameter As System.Windows.Forms.ComboBox
	Public WithEvents cboUnit_Tubing_Length As System.Windows.Forms.ComboBox
	Public WithEvents _Label_Tubing_2 As System.Windows.Forms.Label
	Public WithEvents _Label_Tubing_1 As System.Windows.Forms.Label
	Public WithEvents Label_Tubing_Diameter As System.Windows.Forms.Label
	Public WithEvents Label_Tubing_Length As System.Windows.Forms.Label
	Public WithEvents frameTubing As System.Windows.Forms.GroupBox
    Public Label_Frittes() As System.Windows.Forms.Label
    Public Label_Tubing() As System.Windows.Forms.Label
    Public cboUnit_Frittes() As System.Windows.Forms.ComboBox
    Public txtFrittes() As System.Windows.Forms.TextBox
    Public txtTubing_Diameter() As System.Windows.Forms.TextBox
    Public txtTubing_Length() As System.Windows.Forms.TextBox
    'Note : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.FrameCorrectionFritte = New System.Windows.Forms.GroupBox
        Me.cmdCalculate = New System.Windows.Forms.Button
        Me._cboUnit_Frittes_2 = New System.Windows.Forms.ComboBox
        Me._txtFrittes_2 = New System.Windows.Forms.TextBox
        Me._txtFrittes_3 = New System.Windows.Forms.TextBox
        Me.LabelButtonCalcul = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._Label_Frittes_2 = New System.Windows.Forms.Label
        Me._Label_Frittes_3 = New System.Windows.Forms.Label
        Me.cmdvalidate = New System.Windows.Forms.Button
        Me.FrameFrittes = New System.Windows.Forms.GroupBox
        Me._cboUnit_Frittes_1 = New System.Windows.Forms.ComboBox
        Me._txtFrittes_1 = New System.Windows.Forms.TextBox
        Me._cboUnit_Frittes_0 = New System.Windows.Forms.ComboBox
        Me._txtFrittes_0 = New System.Windows.Forms.TextBox
        Me._Label_Frittes_1 = New System.Windows.Forms.Label
        Me._Label_Frittes_0 = New System.Windows.Forms.Label
        Me.frameTubing = New System.Windows.Forms.GroupBox
        Me._txtTubing_Length_1 = New System.Windows.Forms.TextBox
        Me._txtTubing_Diameter_1 = New System.Windows.Forms.TextBox
        Me._txtTubing_Diameter_2 = New System.Windows.Forms.TextBox
        Me._txtTubing_Length_2 = New System.Windows.Forms.TextBox
        Me.cboUnit_Tubing_Diameter = New System.Windows.Forms.ComboBox
        Me.cboUnit_Tubing_Length = New System.Windows.Forms.ComboBox
        Me._Label_Tubing_2 = New System.Windows.Forms.Label
        Me._Label_Tubing_1 = New System.Windows.Forms.Label
        Me.Label_Tubing_Diameter = New System.Windows.Forms.Label
        Me.Label_Tubing_Length = New System.Windows.Forms.Label
        Me.FrameCorrectionFritte.SuspendLayout()
        Me.FrameFrittes.SuspendLayout()
        Me.frameTubing.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameCorrectionFritte
        '
        Me.FrameCorrectionFritte.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCorrectionFritte.Controls.Add(Me.cmdCalculate)
        Me.FrameCorrectionFritte.Controls.Add(Me._cboUnit_Frittes_2)
        Me.FrameCorrectionFritte.Controls.Add(Me._txtFrittes_2)
        Me.FrameCorrectionFritte.Controls.Add(Me._txtFrittes_3)
        Me.FrameCorrectionFritte.Controls.Add(Me.LabelButtonCalcul)
        Me.FrameCorrectionFritte.Controls.Add(Me.Label1)
        Me.FrameCorrectionFritte.Controls.Add(Me._Label_Frittes_2)
        Me.FrameCorrectionFritte.Controls.Add(Me._Label_Frittes_3)
        Me.FrameCorrectionFritte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCorrectionFritte.Location = New System.Drawing.Point(0, 176)
        Me.FrameCorrectionFritte.Name = "FrameCorrectionFritte"
        Me.FrameCorrectionFritte.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCorrectionFritte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCorrectionFritte.Size = New System.Drawing.Size(297, 101)
        Me.FrameCorrectionFritte.TabIndex = 18
        Me.FrameCorrectionFritte.TabStop = False
        Me.FrameCorrectionFritte.Text = "Sintered disks permeability correction"
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(192, 68)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(61, 25)
        Me.cmdCalculate.TabIndex = 26
        Me.cmdCalculate.Text = "calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        '_cboUnit_Frittes_2
        '
        Me._cboUnit_Frittes_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Frittes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Frittes_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Frittes_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Frittes_2.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me._cboUnit_Frittes_2.Location = New System.Drawing.Point(220, 36)
        Me._cboUnit_Frittes_2.Name = "_cboUnit_Frittes_2"
        Me._cboUnit_Frittes_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Frittes_2.Size = New System.Drawing.Size(69, 21)
        Me._cboUnit_Frittes_2.TabIndex = 24
        '
        '_txtFrittes_2
        '
        Me._txtFrittes_2.AcceptsReturn = True
        Me._txtFrittes_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFrittes_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFrittes_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFrittes_2.Location = New System.Drawing.Point(80, 36)
        Me._txtFrittes_2.MaxLength = 0
        Me._txtFrittes_2.Name = "_txtFrittes_2"
        Me._txtFrittes_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFrittes_2.Size = New System.Drawing.Size(61, 20)
        Me._txtFrittes_2.TabIndex = 22
        Me._txtFrittes_2.Text = "0"
        '
        '_txtFrittes_3
        '
        Me._txtFrittes_3.AcceptsReturn = True
        Me._txtFrittes_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtFrittes_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFrittes_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFrittes_3.Location = New System.Drawing.Point(152, 36)
        Me._txtFrittes_3.MaxLength = 0
        Me._txtFrittes_3.Name = "_txtFrittes_3"
        Me._txtFrittes_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFrittes_3.Size = New System.Drawing.Size(61, 20)
        Me._txtFrittes_3.TabIndex = 23
        Me._txtFrittes_3.Text = "0"
        '
        'LabelButtonCalcul
        '
        Me.LabelButtonCalcul.BackColor = System.Drawing.SystemColors.Control
        Me.LabelButtonCalcul.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelButtonCalcul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelButtonCalcul.Location = New System.Drawing.Point(8, 72)
        Me.LabelButtonCalcul.Name = "LabelButtonCalcul"
        Me.LabelButtonCalcul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelButtonCalcul.Size = New System.Drawing.Size(173, 17)
        Me.LabelButtonCalcul.TabIndex = 25
        Me.LabelButtonCalcul.Text = "tubing correction of the measured K"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "permeability"
        '
        '_Label_Frittes_2
        '
        Me._Label_Frittes_2.BackColor = System.Drawing.Color.Transparent
        Me._Label_Frittes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Frittes_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Frittes_2.Location = New System.Drawing.Point(80, 20)
        Me._Label_Frittes_2.Name = "_Label_Frittes_2"
        Me._Label_Frittes_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Frittes_2.Size = New System.Drawing.Size(61, 17)
        Me._Label_Frittes_2.TabIndex = 19
        Me._Label_Frittes_2.Text = "measured"
        Me._Label_Frittes_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label_Frittes_3
        '
        Me._Label_Frittes_3.BackColor = System.Drawing.Color.Transparent
        Me._Label_Frittes_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Frittes_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Frittes_3.Location = New System.Drawing.Point(152, 20)
        Me._Label_Frittes_3.Name = "_Label_Frittes_3"
        Me._Label_Frittes_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Frittes_3.Size = New System.Drawing.Size(61, 17)
        Me._Label_Frittes_3.TabIndex = 20
        Me._Label_Frittes_3.Text = "corrected "
        Me._Label_Frittes_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(96, 400)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(89, 33)
        Me.cmdvalidate.TabIndex = 27
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'FrameFrittes
        '
        Me.FrameFrittes.BackColor = System.Drawing.SystemColors.Control
        Me.FrameFrittes.Controls.Add(Me._cboUnit_Frittes_1)
        Me.FrameFrittes.Controls.Add(Me._txtFrittes_1)
        Me.FrameFrittes.Controls.Add(Me._cboUnit_Frittes_0)
        Me.FrameFrittes.Controls.Add(Me._txtFrittes_0)
        Me.FrameFrittes.Controls.Add(Me._Label_Frittes_1)
        Me.FrameFrittes.Controls.Add(Me._Label_Frittes_0)
        Me.FrameFrittes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameFrittes.Location = New System.Drawing.Point(0, 100)
        Me.FrameFrittes.Name = "FrameFrittes"
        Me.FrameFrittes.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFrittes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFrittes.Size = New System.Drawing.Size(297, 73)
        Me.FrameFrittes.TabIndex = 11
        Me.FrameFrittes.TabStop = False
        Me.FrameFrittes.Text = "Sintered disks"
        '
        '_cboUnit_Frittes_1
        '
        Me._cboUnit_Frittes_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Frittes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Frittes_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Frittes_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Frittes_1.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me._cboUnit_Frittes_1.Location = New System.Drawing.Point(136, 48)
        Me._cboUnit_Frittes_1.Name = "_cboUnit_Frittes_1"
        Me._cboUnit_Frittes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Frittes_1.Size = New System.Drawing.Size(69, 21)
        Me._cboUnit_Frittes_1.TabIndex = 17
        '
        '_txtFrittes_1
        '
        Me._txtFrittes_1.AcceptsReturn = True
        Me._txtFrittes_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtFrittes_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFrittes_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFrittes_1.Location = New System.Drawing.Point(68, 49)
        Me._txtFrittes_1.MaxLength = 0
        Me._txtFrittes_1.Name = "_txtFrittes_1"
        Me._txtFrittes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFrittes_1.Size = New System.Drawing.Size(61, 20)
        Me._txtFrittes_1.TabIndex = 16
        Me._txtFrittes_1.Text = "0"
        '
        '_cboUnit_Frittes_0
        '
        Me._cboUnit_Frittes_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Frittes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Frittes_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Frittes_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Frittes_0.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me._cboUnit_Frittes_0.Location = New System.Drawing.Point(136, 26)
        Me._cboUnit_Frittes_0.Name = "_cboUnit_Frittes_0"
        Me._cboUnit_Frittes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Frittes_0.Size = New System.Drawing.Size(69, 21)
        Me._cboUnit_Frittes_0.TabIndex = 14
        '
        '_txtFrittes_0
        '
        Me._txtFrittes_0.AcceptsReturn = True
        Me._txtFrittes_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtFrittes_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFrittes_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFrittes_0.Location = New System.Drawing.Point(68, 28)
        Me._txtFrittes_0.MaxLength = 0
        Me._txtFrittes_0.Name = "_txtFrittes_0"
        Me._txtFrittes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFrittes_0.Size = New System.Drawing.Size(61, 20)
        Me._txtFrittes_0.TabIndex = 13
        Me._txtFrittes_0.Text = "0"
        '
        '_Label_Frittes_1
        '
        Me._Label_Frittes_1.BackColor = System.Drawing.Color.Transparent
        Me._Label_Frittes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Frittes_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Frittes_1.Location = New System.Drawing.Point(8, 50)
        Me._Label_Frittes_1.Name = "_Label_Frittes_1"
        Me._Label_Frittes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Frittes_1.Size = New System.Drawing.Size(45, 17)
        Me._Label_Frittes_1.TabIndex = 15
        Me._Label_Frittes_1.Text = "length"
        '
        '_Label_Frittes_0
        '
        Me._Label_Frittes_0.BackColor = System.Drawing.Color.Transparent
        Me._Label_Frittes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Frittes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Frittes_0.Location = New System.Drawing.Point(8, 28)
        Me._Label_Frittes_0.Name = "_Label_Frittes_0"
        Me._Label_Frittes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Frittes_0.Size = New System.Drawing.Size(45, 17)
        Me._Label_Frittes_0.TabIndex = 12
        Me._Label_Frittes_0.Text = "diameter"
        '
        'frameTubing
        '
        Me.frameTubing.BackColor = System.Drawing.SystemColors.Control
        Me.frameTubing.Controls.Add(Me._txtTubing_Length_1)
        Me.frameTubing.Controls.Add(Me._txtTubing_Diameter_1)
        Me.frameTubing.Controls.Add(Me._txtTubing_Diameter_2)
        Me.frameTubing.Controls.Add(Me._txtTubing_Length_2)
        Me.frameTubing.Controls.Add(Me.cboUnit_Tubing_Diameter)
        Me.frameTubing.Controls.Add(Me.cboUnit_Tubing_Length)
        Me.frameTubing.Controls.Add(Me._Label_Tubing_2)
        Me.frameTubing.Controls.Add(Me._Label_Tubing_1)
        Me.frameTubing.Controls.Add(Me.Label_Tubing_Diameter)
        Me.frameTubing.Controls.Add(Me.Label_Tubing_Length)
        Me.frameTubing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameTubing.Location = New System.Drawing.Point(0, 0)
        Me.frameTubing.Name = "frameTubing"
        Me.frameTubing.Padding = New System.Windows.Forms.Padding(0)
        Me.frameTubing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameTubing.Size = New System.Drawing.Size(297, 97)
        Me.frameTubing.TabIndex = 0
        Me.frameTubing.TabStop = False
        Me.frameTubing.Text = "Tubings"
        '
        '_txtTubing_Length_1
        '
        Me._txtTubing_Length_1.AcceptsReturn = True
        Me._txtTubing_Length_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Length_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Length_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Length_1.Location = New System.Drawing.Point(56, 63)
        Me._txtTubing_Length_1.MaxLength = 0
        Me._txtTubing_Length_1.Name = "_txtTubing_Length_1"
        Me._txtTubing_Length_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Length_1.Size = New System.Drawing.Size(65, 20)
        Me._txtTubing_Length_1.TabIndex = 7
        Me._txtTubing_Length_1.Text = "0"
        '
        '_txtTubing_Diameter_1
        '
        Me._txtTubing_Diameter_1.AcceptsReturn = True
        Me._txtTubing_Diameter_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Diameter_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Diameter_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Diameter_1.Location = New System.Drawing.Point(56, 39)
        Me._txtTubing_Diameter_1.MaxLength = 0
        Me._txtTubing_Diameter_1.Name = "_txtTubing_Diameter_1"
        Me._txtTubing_Diameter_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Diameter_1.Size = New System.Drawing.Size(65, 20)
        Me._txtTubing_Diameter_1.TabIndex = 3
        Me._txtTubing_Diameter_1.Text = "0"
        '
        '_txtTubing_Diameter_2
        '
        Me._txtTubing_Diameter_2.AcceptsReturn = True
        Me._txtTubing_Diameter_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Diameter_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Diameter_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Diameter_2.Location = New System.Drawing.Point(128, 39)
        Me._txtTubing_Diameter_2.MaxLength = 0
        Me._txtTubing_Diameter_2.Name = "_txtTubing_Diameter_2"
        Me._txtTubing_Diameter_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Diameter_2.Size = New System.Drawing.Size(65, 20)
        Me._txtTubing_Diameter_2.TabIndex = 5
        Me._txtTubing_Diameter_2.Text = "0"
        '
        '_txtTubing_Length_2
        '
        Me._txtTubing_Length_2.AcceptsReturn = True
        Me._txtTubing_Length_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Length_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Length_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Length_2.Location = New System.Drawing.Point(128, 63)
        Me._txtTubing_Length_2.MaxLength = 0
        Me._txtTubing_Length_2.Name = "_txtTubing_Length_2"
        Me._txtTubing_Length_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Length_2.Size = New System.Drawing.Size(65, 20)
        Me._txtTubing_Length_2.TabIndex = 9
        Me._txtTubing_Length_2.Text = "0"
        '
        'cboUnit_Tubing_Diameter
        '
        Me.cboUnit_Tubing_Diameter.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Tubing_Diameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Tubing_Diameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Tubing_Diameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Tubing_Diameter.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Tubing_Diameter.Location = New System.Drawing.Point(196, 38)
        Me.cboUnit_Tubing_Diameter.Name = "cboUnit_Tubing_Diameter"
        Me.cboUnit_Tubing_Diameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Tubing_Diameter.Size = New System.Drawing.Size(89, 21)
        Me.cboUnit_Tubing_Diameter.TabIndex = 6
        '
        'cboUnit_Tubing_Length
        '
        Me.cboUnit_Tubing_Length.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Tubing_Length.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Tubing_Length.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Tubing_Length.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Tubing_Length.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Tubing_Length.Location = New System.Drawing.Point(196, 62)
        Me.cboUnit_Tubing_Length.Name = "cboUnit_Tubing_Length"
        Me.cboUnit_Tubing_Length.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Tubing_Length.Size = New System.Drawing.Size(89, 21)
        Me.cboUnit_Tubing_Length.TabIndex = 10
        '
        '_Label_Tubing_2
        '
        Me._Label_Tubing_2.BackColor = System.Drawing.Color.Transparent
        Me._Label_Tubing_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Tubing_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Tubing_2.Location = New System.Drawing.Point(128, 20)
        Me._Label_Tubing_2.Name = "_Label_Tubing_2"
        Me._Label_Tubing_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Tubing_2.Size = New System.Drawing.Size(65, 17)
        Me._Label_Tubing_2.TabIndex = 2
        Me._Label_Tubing_2.Text = "2"
        Me._Label_Tubing_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label_Tubing_1
        '
        Me._Label_Tubing_1.BackColor = System.Drawing.Color.Transparent
        Me._Label_Tubing_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Tubing_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Tubing_1.Location = New System.Drawing.Point(56, 20)
        Me._Label_Tubing_1.Name = "_Label_Tubing_1"
        Me._Label_Tubing_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Tubing_1.Size = New System.Drawing.Size(65, 17)
        Me._Label_Tubing_1.TabIndex = 1
        Me._Label_Tubing_1.Text = "1"
        Me._Label_Tubing_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_Tubing_Diameter
        '
        Me.Label_Tubing_Diameter.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Tubing_Diameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Tubing_Diameter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Tubing_Diameter.Location = New System.Drawing.Point(8, 40)
        Me.Label_Tubing_Diameter.Name = "Label_Tubing_Diameter"
        Me.Label_Tubing_Diameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Tubing_Diameter.Size = New System.Drawing.Size(49, 17)
        Me.Label_Tubing_Diameter.TabIndex = 4
        Me.Label_Tubing_Diameter.Text = "diameter "
        '
        'Label_Tubing_Length
        '
        Me.Label_Tubing_Length.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Tubing_Length.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Tubing_Length.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Tubing_Length.Location = New System.Drawing.Point(8, 64)
        Me.Label_Tubing_Length.Name = "Label_Tubing_Length"
        Me.Label_Tubing_Length.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Tubing_Length.Size = New System.Drawing.Size(57, 17)
        Me.Label_Tubing_Length.TabIndex = 8
        Me.Label_Tubing_Length.Text = "length"
        '
        'frmPERM_Tubing_Correction_USS
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(297, 277)
        Me.Controls.Add(Me.FrameCorrectionFritte)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.FrameFrittes)
        Me.Controls.Add(Me.frameTubing)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_Tubing_Correction_USS"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "98"
        Me.Text = "tubing and sintered metals corrections"
        Me.FrameCorrectionFritte.ResumeLayout(False)
        Me.FrameCorrectionFritte.PerformLayout()
        Me.FrameFrittes.ResumeLayout(False)
        Me.FrameFrittes.PerformLayout()
        Me.frameTubing.ResumeLayout(False)
        Me.frameTubing.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
