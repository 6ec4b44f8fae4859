<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyLog_Calculate_Volume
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
	Public WithEvents cmdPressure As System.Windows.Forms.Button
	Public WithEvents cboUnit_Time As System.Windows.Forms.ComboBox
	Public WithEvents txtFinalT As System.Windows.Forms.TextBox
	Public WithEvents txtInitialT As System.Windows.Forms.TextBox
	Public WithEvents checkAuto_Interval As System.Windows.Forms.CheckBox
	Public WithEvents txtAuto_DP As System.Windows.Forms.TextBox
	Public WithEvents cboAuto_DP As System.Windows.Forms.ComboBox
	Public WithEvents txtP_Comp As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_P_Comp As System.Windows.Forms.ComboBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents framePressure_Calculation As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents cmdVolume As System.Windows.Forms.Button
	Public WithEvents cboUnit_Patm As System.Windows.Forms.ComboBox
	Public WithEvents txtPatm As System.Windows.Forms.TextBox
	Public WithEvents cmdDissCorrection As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents frameVolume As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.framePressure_Calculation = New System.Windows.Forms.GroupBox()
        Me.cmdPressure = New System.Windows.Forms.Button()
        Me.cboUnit_Time = New System.Windows.Forms.ComboBox()
        Me.txtFinalT = New System.Windows.Forms.TextBox()
        Me.txtInitialT = New System.Windows.Forms.TextBox()
        Me.checkAuto_Interval = New System.Windows.Forms.CheckBox()
        Me.txtAuto_DP = New System.Windows.Forms.TextBox()
        Me.cboAuto_DP = New System.Windows.Forms.ComboBox()
        Me.txtP_Comp = New System.Windows.Forms.TextBox()
        Me.cboUnit_P_Comp = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.frameVolume = New System.Windows.Forms.GroupBox()
        Me.cmdVolume = New System.Windows.Forms.Button()
        Me.cboUnit_Patm = New System.Windows.Forms.ComboBox()
        Me.txtPatm = New System.Windows.Forms.TextBox()
        Me.cmdDissCorrection = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.framePressure_Calculation.SuspendLayout()
        Me.frameVolume.SuspendLayout()
        Me.SuspendLayout()
        '
        'framePressure_Calculation
        '
        Me.framePressure_Calculation.BackColor = System.Drawing.SystemColors.Control
        Me.framePressure_Calculation.Controls.Add(Me.cmdPressure)
        Me.framePressure_Calculation.Controls.Add(Me.cboUnit_Time)
        Me.framePressure_Calculation.Controls.Add(Me.txtFinalT)
        Me.framePressure_Calculation.Controls.Add(Me.txtInitialT)
        Me.framePressure_Calculation.Controls.Add(Me.checkAuto_Interval)
        Me.framePressure_Calculation.Controls.Add(Me.txtAuto_DP)
        Me.framePressure_Calculation.Controls.Add(Me.cboAuto_DP)
        Me.framePressure_Calculation.Controls.Add(Me.txtP_Comp)
        Me.framePressure_Calculation.Controls.Add(Me.cboUnit_P_Comp)
        Me.framePressure_Calculation.Controls.Add(Me.Label8)
        Me.framePressure_Calculation.Controls.Add(Me.Label7)
        Me.framePressure_Calculation.Controls.Add(Me.Label9)
        Me.framePressure_Calculation.Controls.Add(Me.Label5)
        Me.framePressure_Calculation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePressure_Calculation.Location = New System.Drawing.Point(8, 8)
        Me.framePressure_Calculation.Name = "framePressure_Calculation"
        Me.framePressure_Calculation.Padding = New System.Windows.Forms.Padding(0)
        Me.framePressure_Calculation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePressure_Calculation.Size = New System.Drawing.Size(233, 177)
        Me.framePressure_Calculation.TabIndex = 0
        Me.framePressure_Calculation.TabStop = False
        Me.framePressure_Calculation.Text = "pressure calculation"
        '
        'cmdPressure
        '
        Me.cmdPressure.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPressure.Location = New System.Drawing.Point(56, 96)
        Me.cmdPressure.Name = "cmdPressure"
        Me.cmdPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPressure.Size = New System.Drawing.Size(121, 25)
        Me.cmdPressure.TabIndex = 9
        Me.cmdPressure.Text = "calculate pressure"
        Me.cmdPressure.UseVisualStyleBackColor = False
        '
        'cboUnit_Time
        '
        Me.cboUnit_Time.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Time.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Time.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Time.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Time.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnit_Time.Location = New System.Drawing.Point(152, 64)
        Me.cboUnit_Time.Name = "cboUnit_Time"
        Me.cboUnit_Time.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Time.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Time.TabIndex = 8
        '
        'txtFinalT
        '
        Me.txtFinalT.AcceptsReturn = True
        Me.txtFinalT.BackColor = System.Drawing.SystemColors.Window
        Me.txtFinalT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFinalT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFinalT.Location = New System.Drawing.Point(80, 64)
        Me.txtFinalT.MaxLength = 0
        Me.txtFinalT.Name = "txtFinalT"
        Me.txtFinalT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFinalT.Size = New System.Drawing.Size(65, 20)
        Me.txtFinalT.TabIndex = 7
        Me.txtFinalT.Text = "Text1"
        '
        'txtInitialT
        '
        Me.txtInitialT.AcceptsReturn = True
        Me.txtInitialT.BackColor = System.Drawing.SystemColors.Window
        Me.txtInitialT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInitialT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInitialT.Location = New System.Drawing.Point(8, 64)
        Me.txtInitialT.MaxLength = 0
        Me.txtInitialT.Name = "txtInitialT"
        Me.txtInitialT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInitialT.Size = New System.Drawing.Size(65, 20)
        Me.txtInitialT.TabIndex = 6
        Me.txtInitialT.Text = "Text1"
        '
        'checkAuto_Interval
        '
        Me.checkAuto_Interval.BackColor = System.Drawing.SystemColors.Control
        Me.checkAuto_Interval.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkAuto_Interval.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkAuto_Interval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkAuto_Interval.Location = New System.Drawing.Point(8, 23)
        Me.checkAuto_Interval.Name = "checkAuto_Interval"
        Me.checkAuto_Interval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkAuto_Interval.Size = New System.Drawing.Size(58, 25)
        Me.checkAuto_Interval.TabIndex = 0
        Me.checkAuto_Interval.Text = "auto"
        Me.checkAuto_Interval.UseVisualStyleBackColor = False
        '
        'txtAuto_DP
        '
        Me.txtAuto_DP.AcceptsReturn = True
        Me.txtAuto_DP.BackColor = System.Drawing.SystemColors.Window
        Me.txtAuto_DP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAuto_DP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAuto_DP.Location = New System.Drawing.Point(104, 26)
        Me.txtAuto_DP.MaxLength = 0
        Me.txtAuto_DP.Name = "txtAuto_DP"
        Me.txtAuto_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAuto_DP.Size = New System.Drawing.Size(41, 20)
        Me.txtAuto_DP.TabIndex = 2
        Me.txtAuto_DP.Text = "Text1"
        '
        'cboAuto_DP
        '
        Me.cboAuto_DP.BackColor = System.Drawing.SystemColors.Window
        Me.cboAuto_DP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAuto_DP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuto_DP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAuto_DP.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboAuto_DP.Location = New System.Drawing.Point(152, 26)
        Me.cboAuto_DP.Name = "cboAuto_DP"
        Me.cboAuto_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAuto_DP.Size = New System.Drawing.Size(65, 21)
        Me.cboAuto_DP.TabIndex = 3
        '
        'txtP_Comp
        '
        Me.txtP_Comp.AcceptsReturn = True
        Me.txtP_Comp.BackColor = System.Drawing.SystemColors.Window
        Me.txtP_Comp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP_Comp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP_Comp.Location = New System.Drawing.Point(88, 144)
        Me.txtP_Comp.MaxLength = 0
        Me.txtP_Comp.Name = "txtP_Comp"
        Me.txtP_Comp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP_Comp.Size = New System.Drawing.Size(65, 20)
        Me.txtP_Comp.TabIndex = 11
        '
        'cboUnit_P_Comp
        '
        Me.cboUnit_P_Comp.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_P_Comp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_P_Comp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_P_Comp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_P_Comp.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnit_P_Comp.Location = New System.Drawing.Point(160, 144)
        Me.cboUnit_P_Comp.Name = "cboUnit_P_Comp"
        Me.cboUnit_P_Comp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_P_Comp.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_P_Comp.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(88, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(65, 17)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "final time"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "initial time"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(73, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(25, 17)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "DP"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 33)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "initial pressure (rel.)"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(448, 72)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(81, 33)
        Me.cmdValidate.TabIndex = 1
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frameVolume
        '
        Me.frameVolume.BackColor = System.Drawing.SystemColors.Control
        Me.frameVolume.Controls.Add(Me.cmdVolume)
        Me.frameVolume.Controls.Add(Me.cboUnit_Patm)
        Me.frameVolume.Controls.Add(Me.txtPatm)
        Me.frameVolume.Controls.Add(Me.cmdDissCorrection)
        Me.frameVolume.Controls.Add(Me.Label1)
        Me.frameVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameVolume.Location = New System.Drawing.Point(8, 192)
        Me.frameVolume.Name = "frameVolume"
        Me.frameVolume.Padding = New System.Windows.Forms.Padding(0)
        Me.frameVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameVolume.Size = New System.Drawing.Size(233, 105)
        Me.frameVolume.TabIndex = 2
        Me.frameVolume.TabStop = False
        Me.frameVolume.Text = "volume calculation"
        '
        'cmdVolume
        '
        Me.cmdVolume.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVolume.Location = New System.Drawing.Point(96, 72)
        Me.cmdVolume.Name = "cmdVolume"
        Me.cmdVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVolume.Size = New System.Drawing.Size(121, 25)
        Me.cmdVolume.TabIndex = 4
        Me.cmdVolume.Text = "calculate volume"
        Me.cmdVolume.UseVisualStyleBackColor = False
        '
        'cboUnit_Patm
        '
        Me.cboUnit_Patm.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Patm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Patm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Patm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Patm.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnit_Patm.Location = New System.Drawing.Point(160, 32)
        Me.cboUnit_Patm.Name = "cboUnit_Patm"
        Me.cboUnit_Patm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Patm.Size = New System.Drawing.Size(57, 21)
        Me.cboUnit_Patm.TabIndex = 2
        '
        'txtPatm
        '
        Me.txtPatm.AcceptsReturn = True
        Me.txtPatm.BackColor = System.Drawing.SystemColors.Window
        Me.txtPatm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPatm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPatm.Location = New System.Drawing.Point(88, 32)
        Me.txtPatm.MaxLength = 0
        Me.txtPatm.Name = "txtPatm"
        Me.txtPatm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPatm.Size = New System.Drawing.Size(65, 20)
        Me.txtPatm.TabIndex = 1
        '
        'cmdDissCorrection
        '
        Me.cmdDissCorrection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDissCorrection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDissCorrection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDissCorrection.Location = New System.Drawing.Point(8, 64)
        Me.cmdDissCorrection.Name = "cmdDissCorrection"
        Me.cmdDissCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDissCorrection.Size = New System.Drawing.Size(81, 34)
        Me.cmdDissCorrection.TabIndex = 3
        Me.cmdDissCorrection.Text = "dissolution correction"
        Me.cmdDissCorrection.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Patm (abs)"
        '
        'frmCUT_Calculate_Volume
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(246, 302)
        Me.Controls.Add(Me.framePressure_Calculation)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.frameVolume)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCUT_Calculate_Volume"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "48"
        Me.Text = "Calculate Volume"
        Me.framePressure_Calculation.ResumeLayout(False)
        Me.framePressure_Calculation.PerformLayout()
        Me.frameVolume.ResumeLayout(False)
        Me.frameVolume.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
