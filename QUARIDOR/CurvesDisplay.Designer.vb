<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CurvesDisplay
	Inherits System.Windows.Forms.UserControl
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		UserControl_Initialize()
	End Sub
	'UserControl fait l'appel à la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents cmdValidate As System.Windows.Forms.Button
	Friend WithEvents _checkCurve_0 As System.Windows.Forms.CheckBox
	Friend WithEvents _checkCurve_2 As System.Windows.Forms.CheckBox
	Friend WithEvents _checkCurve_1 As System.Windows.Forms.CheckBox
	Friend WithEvents checkPoints As System.Windows.Forms.CheckBox
	Friend WithEvents checkLine As System.Windows.Forms.CheckBox
	Friend WithEvents FrameCurvesDisplay As System.Windows.Forms.GroupBox
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.FrameCurvesDisplay = New System.Windows.Forms.GroupBox()
        Me._checkCurve_0 = New System.Windows.Forms.CheckBox()
        Me._checkCurve_2 = New System.Windows.Forms.CheckBox()
        Me._checkCurve_1 = New System.Windows.Forms.CheckBox()
        Me.checkPoints = New System.Windows.Forms.CheckBox()
        Me.checkLine = New System.Windows.Forms.CheckBox()
        Me.FrameCurvesDisplay.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(240, 8)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(61, 17)
        Me.cmdValidate.TabIndex = 3
        Me.cmdValidate.Text = "Validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        Me.cmdValidate.Visible = False
        '
        'FrameCurvesDisplay
        '
        Me.FrameCurvesDisplay.AutoSize = True
        Me.FrameCurvesDisplay.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCurvesDisplay.Controls.Add(Me._checkCurve_0)
        Me.FrameCurvesDisplay.Controls.Add(Me._checkCurve_2)
        Me.FrameCurvesDisplay.Controls.Add(Me._checkCurve_1)
        Me.FrameCurvesDisplay.Controls.Add(Me.checkPoints)
        Me.FrameCurvesDisplay.Controls.Add(Me.checkLine)
        Me.FrameCurvesDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCurvesDisplay.Location = New System.Drawing.Point(0, 0)
        Me.FrameCurvesDisplay.Name = "FrameCurvesDisplay"
        Me.FrameCurvesDisplay.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCurvesDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCurvesDisplay.Size = New System.Drawing.Size(228, 45)
        Me.FrameCurvesDisplay.TabIndex = 0
        Me.FrameCurvesDisplay.TabStop = False
        Me.FrameCurvesDisplay.Text = "edited data points"
        '
        '_checkCurve_0
        '
        Me._checkCurve_0.BackColor = System.Drawing.SystemColors.Control
        Me._checkCurve_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkCurve_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._checkCurve_0.Location = New System.Drawing.Point(160, 16)
        Me._checkCurve_0.Name = "_checkCurve_0"
        Me._checkCurve_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkCurve_0.Size = New System.Drawing.Size(13, 13)
        Me._checkCurve_0.TabIndex = 6
        Me._checkCurve_0.Text = "Check4"
        Me._checkCurve_0.UseVisualStyleBackColor = False
        '
        '_checkCurve_2
        '
        Me._checkCurve_2.BackColor = System.Drawing.SystemColors.Control
        Me._checkCurve_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkCurve_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._checkCurve_2.Location = New System.Drawing.Point(136, 16)
        Me._checkCurve_2.Name = "_checkCurve_2"
        Me._checkCurve_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkCurve_2.Size = New System.Drawing.Size(13, 13)
        Me._checkCurve_2.TabIndex = 5
        Me._checkCurve_2.Text = "Check4"
        Me._checkCurve_2.UseVisualStyleBackColor = False
        '
        '_checkCurve_1
        '
        Me._checkCurve_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkCurve_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkCurve_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._checkCurve_1.Location = New System.Drawing.Point(112, 16)
        Me._checkCurve_1.Name = "_checkCurve_1"
        Me._checkCurve_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkCurve_1.Size = New System.Drawing.Size(13, 13)
        Me._checkCurve_1.TabIndex = 4
        Me._checkCurve_1.Text = "Check4"
        Me._checkCurve_1.UseVisualStyleBackColor = False
        '
        'checkPoints
        '
        Me.checkPoints.BackColor = System.Drawing.SystemColors.Control
        Me.checkPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkPoints.Location = New System.Drawing.Point(20, 16)
        Me.checkPoints.Name = "checkPoints"
        Me.checkPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkPoints.Size = New System.Drawing.Size(13, 13)
        Me.checkPoints.TabIndex = 2
        Me.checkPoints.Text = "Check4"
        Me.checkPoints.UseVisualStyleBackColor = False
        '
        'checkLine
        '
        Me.checkLine.BackColor = System.Drawing.SystemColors.Control
        Me.checkLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkLine.Location = New System.Drawing.Point(52, 16)
        Me.checkLine.Name = "checkLine"
        Me.checkLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkLine.Size = New System.Drawing.Size(13, 13)
        Me.checkLine.TabIndex = 1
        Me.checkLine.UseVisualStyleBackColor = False
        '
        'CurvesDisplay
        '
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.FrameCurvesDisplay)
        Me.Name = "CurvesDisplay"
        Me.Size = New System.Drawing.Size(228, 34)
        Me.FrameCurvesDisplay.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
