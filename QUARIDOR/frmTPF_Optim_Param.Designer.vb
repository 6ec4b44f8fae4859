<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Optim_Param
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = My.Forms.frmGEN_Main
        My.Forms.frmGEN_Main.Show()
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
    Public WithEvents cboSolverType As System.Windows.Forms.ComboBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents checkDefault As System.Windows.Forms.CheckBox
    Public WithEvents txtMaxIter As System.Windows.Forms.TextBox
	Public WithEvents txtMaxFunction As System.Windows.Forms.TextBox
	Public WithEvents txtAccuracy As System.Windows.Forms.TextBox
	Public WithEvents txtScaleFactor As System.Windows.Forms.TextBox
	Public WithEvents txtgradient As System.Windows.Forms.TextBox
	Public WithEvents txtCT_NbPoints As System.Windows.Forms.TextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _Label4_0 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public Label4() As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cboSolverType = New System.Windows.Forms.ComboBox()
        Me.checkDefault = New System.Windows.Forms.CheckBox()
        Me.txtMaxIter = New System.Windows.Forms.TextBox()
        Me.txtMaxFunction = New System.Windows.Forms.TextBox()
        Me.txtAccuracy = New System.Windows.Forms.TextBox()
        Me.txtScaleFactor = New System.Windows.Forms.TextBox()
        Me.txtgradient = New System.Windows.Forms.TextBox()
        Me.txtCT_NbPoints = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Label4_0 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Frame1)
        Me.Frame3.Controls.Add(Me.checkDefault)
        Me.Frame3.Controls.Add(Me.txtMaxIter)
        Me.Frame3.Controls.Add(Me.txtMaxFunction)
        Me.Frame3.Controls.Add(Me.txtAccuracy)
        Me.Frame3.Controls.Add(Me.txtScaleFactor)
        Me.Frame3.Controls.Add(Me.txtgradient)
        Me.Frame3.Controls.Add(Me.txtCT_NbPoints)
        Me.Frame3.Controls.Add(Me.Label16)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label17)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me._Label4_0)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(0, 0)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(217, 313)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "parameters  for automatic fit"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cboSolverType)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(4, 256)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(209, 45)
        Me.Frame1.TabIndex = 15
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Solver"
        '
        'cboSolverType
        '
        Me.cboSolverType.BackColor = System.Drawing.SystemColors.Window
        Me.cboSolverType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSolverType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSolverType.Location = New System.Drawing.Point(4, 16)
        Me.cboSolverType.Name = "cboSolverType"
        Me.cboSolverType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSolverType.Size = New System.Drawing.Size(201, 21)
        Me.cboSolverType.TabIndex = 16
        Me.cboSolverType.Text = "Optim_Solver"
        '
        'checkDefault
        '
        Me.checkDefault.BackColor = System.Drawing.SystemColors.Control
        Me.checkDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDefault.Location = New System.Drawing.Point(72, 16)
        Me.checkDefault.Name = "checkDefault"
        Me.checkDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDefault.Size = New System.Drawing.Size(65, 25)
        Me.checkDefault.TabIndex = 8
        Me.checkDefault.Text = "default"
        Me.checkDefault.UseVisualStyleBackColor = False
        '
        'txtMaxIter
        '
        Me.txtMaxIter.AcceptsReturn = True
        Me.txtMaxIter.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxIter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxIter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxIter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxIter.Location = New System.Drawing.Point(152, 48)
        Me.txtMaxIter.MaxLength = 0
        Me.txtMaxIter.Name = "txtMaxIter"
        Me.txtMaxIter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxIter.Size = New System.Drawing.Size(57, 22)
        Me.txtMaxIter.TabIndex = 7
        Me.txtMaxIter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMaxFunction
        '
        Me.txtMaxFunction.AcceptsReturn = True
        Me.txtMaxFunction.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxFunction.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxFunction.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxFunction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxFunction.Location = New System.Drawing.Point(152, 72)
        Me.txtMaxFunction.MaxLength = 0
        Me.txtMaxFunction.Name = "txtMaxFunction"
        Me.txtMaxFunction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxFunction.Size = New System.Drawing.Size(57, 22)
        Me.txtMaxFunction.TabIndex = 6
        Me.txtMaxFunction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAccuracy
        '
        Me.txtAccuracy.AcceptsReturn = True
        Me.txtAccuracy.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccuracy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccuracy.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccuracy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccuracy.Location = New System.Drawing.Point(136, 104)
        Me.txtAccuracy.MaxLength = 0
        Me.txtAccuracy.Name = "txtAccuracy"
        Me.txtAccuracy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccuracy.Size = New System.Drawing.Size(73, 22)
        Me.txtAccuracy.TabIndex = 5
        Me.txtAccuracy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScaleFactor
        '
        Me.txtScaleFactor.AcceptsReturn = True
        Me.txtScaleFactor.BackColor = System.Drawing.SystemColors.Window
        Me.txtScaleFactor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtScaleFactor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtScaleFactor.Location = New System.Drawing.Point(136, 152)
        Me.txtScaleFactor.MaxLength = 0
        Me.txtScaleFactor.Name = "txtScaleFactor"
        Me.txtScaleFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtScaleFactor.Size = New System.Drawing.Size(73, 20)
        Me.txtScaleFactor.TabIndex = 4
        Me.txtScaleFactor.Text = "10"
        Me.txtScaleFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtgradient
        '
        Me.txtgradient.AcceptsReturn = True
        Me.txtgradient.BackColor = System.Drawing.SystemColors.Window
        Me.txtgradient.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtgradient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtgradient.Location = New System.Drawing.Point(136, 176)
        Me.txtgradient.MaxLength = 0
        Me.txtgradient.Name = "txtgradient"
        Me.txtgradient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtgradient.Size = New System.Drawing.Size(73, 20)
        Me.txtgradient.TabIndex = 3
        Me.txtgradient.Text = "10"
        Me.txtgradient.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCT_NbPoints
        '
        Me.txtCT_NbPoints.AcceptsReturn = True
        Me.txtCT_NbPoints.BackColor = System.Drawing.SystemColors.Window
        Me.txtCT_NbPoints.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCT_NbPoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCT_NbPoints.Location = New System.Drawing.Point(160, 200)
        Me.txtCT_NbPoints.MaxLength = 0
        Me.txtCT_NbPoints.Name = "txtCT_NbPoints"
        Me.txtCT_NbPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCT_NbPoints.Size = New System.Drawing.Size(49, 20)
        Me.txtCT_NbPoints.TabIndex = 2
        Me.txtCT_NbPoints.Text = "100"
        Me.txtCT_NbPoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 72)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(153, 22)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "max nb of function calculation "
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(121, 17)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "max number of iteration"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "accuracy"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(89, 17)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "scale factor "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "gradients"
        '
        '_Label4_0
        '
        Me._Label4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_0.Location = New System.Drawing.Point(8, 200)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(137, 17)
        Me._Label4_0.TabIndex = 9
        Me._Label4_0.Text = "nb of points for constraints"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(56, 104)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(73, 25)
        Me.cmdValidate.TabIndex = 0
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frmTPF_Optim_Param
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(219, 315)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Optim_Param"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "27"
        Me.Text = "Optimization"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
