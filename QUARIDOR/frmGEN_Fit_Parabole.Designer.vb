<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGEN_Fit_Parabole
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
	Public WithEvents cmdAccept As System.Windows.Forms.Button
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents PictureEquation As System.Windows.Forms.PictureBox
	Public WithEvents checkb0_Fit As System.Windows.Forms.CheckBox
	Public WithEvents checkb1_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtb0_Initial As System.Windows.Forms.TextBox
	Public WithEvents txtb1_Initial As System.Windows.Forms.TextBox
	Public WithEvents txtb0_Final As System.Windows.Forms.TextBox
	Public WithEvents txtb1_Final As System.Windows.Forms.TextBox
	Public WithEvents txtb2_Final As System.Windows.Forms.TextBox
	Public WithEvents txtb2_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkb2_Fit As System.Windows.Forms.CheckBox
	Public WithEvents LabelTitreParameters As System.Windows.Forms.Label
	Public WithEvents FrameHome As System.Windows.Forms.GroupBox
	Public WithEvents PictureGraph As System.Windows.Forms.PictureBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents LabelXInReal As System.Windows.Forms.Label
	Public WithEvents LabelValueInGraphUnit As System.Windows.Forms.Label
	Public WithEvents LabelTitre As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_Parabole))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdAccept = New System.Windows.Forms.Button
		Me.cmdCalculate = New System.Windows.Forms.Button
		Me.PictureEquation = New System.Windows.Forms.PictureBox
		Me.FrameHome = New System.Windows.Forms.GroupBox
		Me.checkb0_Fit = New System.Windows.Forms.CheckBox
		Me.checkb1_Fit = New System.Windows.Forms.CheckBox
		Me.txtb0_Initial = New System.Windows.Forms.TextBox
		Me.txtb1_Initial = New System.Windows.Forms.TextBox
		Me.txtb0_Final = New System.Windows.Forms.TextBox
		Me.txtb1_Final = New System.Windows.Forms.TextBox
		Me.txtb2_Final = New System.Windows.Forms.TextBox
		Me.txtb2_Initial = New System.Windows.Forms.TextBox
		Me.checkb2_Fit = New System.Windows.Forms.CheckBox
		Me.LabelTitreParameters = New System.Windows.Forms.Label
		Me.PictureGraph = New System.Windows.Forms.PictureBox
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.LabelXInReal = New System.Windows.Forms.Label
		Me.LabelValueInGraphUnit = New System.Windows.Forms.Label
		Me.LabelTitre = New System.Windows.Forms.Label
		CType(Me.PictureEquation, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FrameHome.SuspendLayout()
		CType(Me.PictureGraph, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdAccept.BackColor = System.Drawing.SystemColors.Info
		Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAccept.Location = New System.Drawing.Point(120, 432)
		Me.cmdAccept.Name = "cmdAccept"
		Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAccept.Size = New System.Drawing.Size(65, 25)
		Me.cmdAccept.TabIndex = 18
		Me.cmdAccept.Text = "accept"
		Me.cmdAccept.UseVisualStyleBackColor = False
		Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Info
		Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate.Location = New System.Drawing.Point(24, 432)
		Me.cmdCalculate.Name = "cmdCalculate"
		Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate.Size = New System.Drawing.Size(65, 25)
		Me.cmdCalculate.TabIndex = 17
		Me.cmdCalculate.Text = "calculate"
		Me.cmdCalculate.UseVisualStyleBackColor = False
		Me.PictureEquation.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.PictureEquation.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureEquation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PictureEquation.Image = CType(resources.GetObject("PictureEquation.Image"), System.Drawing.Image)
		Me.PictureEquation.Location = New System.Drawing.Point(16, 224)
		Me.PictureEquation.Name = "PictureEquation"
		Me.PictureEquation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureEquation.Size = New System.Drawing.Size(169, 33)
		Me.PictureEquation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureEquation.TabIndex = 3
		Me.PictureEquation.TabStop = False
		Me.FrameHome.BackColor = System.Drawing.SystemColors.Control
		Me.FrameHome.Controls.Add(Me.checkb0_Fit)
		Me.FrameHome.Controls.Add(Me.checkb1_Fit)
		Me.FrameHome.Controls.Add(Me.txtb0_Initial)
		Me.FrameHome.Controls.Add(Me.txtb1_Initial)
		Me.FrameHome.Controls.Add(Me.txtb0_Final)
		Me.FrameHome.Controls.Add(Me.txtb1_Final)
		Me.FrameHome.Controls.Add(Me.txtb2_Final)
		Me.FrameHome.Controls.Add(Me.txtb2_Initial)
		Me.FrameHome.Controls.Add(Me.checkb2_Fit)
		Me.FrameHome.Controls.Add(Me.LabelTitreParameters)
		Me.FrameHome.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameHome.Location = New System.Drawing.Point(8, 304)
		Me.FrameHome.Name = "FrameHome"
		Me.FrameHome.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameHome.Size = New System.Drawing.Size(201, 113)
		Me.FrameHome.TabIndex = 6
		Me.FrameHome.TabStop = False
		Me.checkb0_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkb0_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkb0_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkb0_Fit.Location = New System.Drawing.Point(8, 40)
		Me.checkb0_Fit.Name = "checkb0_Fit"
		Me.checkb0_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkb0_Fit.Size = New System.Drawing.Size(41, 17)
		Me.checkb0_Fit.TabIndex = 8
		Me.checkb0_Fit.Text = "b0"
		Me.checkb0_Fit.UseVisualStyleBackColor = False
		Me.checkb1_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkb1_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkb1_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkb1_Fit.Location = New System.Drawing.Point(8, 64)
		Me.checkb1_Fit.Name = "checkb1_Fit"
		Me.checkb1_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkb1_Fit.Size = New System.Drawing.Size(41, 17)
		Me.checkb1_Fit.TabIndex = 11
		Me.checkb1_Fit.Text = "b1"
		Me.checkb1_Fit.UseVisualStyleBackColor = False
		Me.txtb0_Initial.AcceptsReturn = True
		Me.txtb0_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtb0_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb0_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb0_Initial.Location = New System.Drawing.Point(56, 40)
		Me.txtb0_Initial.MaxLength = 0
		Me.txtb0_Initial.Name = "txtb0_Initial"
		Me.txtb0_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb0_Initial.Size = New System.Drawing.Size(65, 20)
		Me.txtb0_Initial.TabIndex = 9
		Me.txtb0_Initial.Text = "2"
		Me.txtb1_Initial.AcceptsReturn = True
		Me.txtb1_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtb1_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb1_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb1_Initial.Location = New System.Drawing.Point(56, 64)
		Me.txtb1_Initial.MaxLength = 0
		Me.txtb1_Initial.Name = "txtb1_Initial"
		Me.txtb1_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb1_Initial.Size = New System.Drawing.Size(65, 20)
		Me.txtb1_Initial.TabIndex = 12
		Me.txtb1_Initial.Text = "1"
		Me.txtb0_Final.AcceptsReturn = True
		Me.txtb0_Final.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtb0_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb0_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb0_Final.Location = New System.Drawing.Point(128, 40)
		Me.txtb0_Final.MaxLength = 0
		Me.txtb0_Final.Name = "txtb0_Final"
		Me.txtb0_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb0_Final.Size = New System.Drawing.Size(65, 20)
		Me.txtb0_Final.TabIndex = 10
		Me.txtb0_Final.TabStop = False
		Me.txtb1_Final.AcceptsReturn = True
		Me.txtb1_Final.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtb1_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb1_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb1_Final.Location = New System.Drawing.Point(128, 64)
		Me.txtb1_Final.MaxLength = 0
		Me.txtb1_Final.Name = "txtb1_Final"
		Me.txtb1_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb1_Final.Size = New System.Drawing.Size(65, 20)
		Me.txtb1_Final.TabIndex = 13
		Me.txtb1_Final.TabStop = False
		Me.txtb2_Final.AcceptsReturn = True
		Me.txtb2_Final.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtb2_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb2_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb2_Final.Location = New System.Drawing.Point(128, 88)
		Me.txtb2_Final.MaxLength = 0
		Me.txtb2_Final.Name = "txtb2_Final"
		Me.txtb2_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb2_Final.Size = New System.Drawing.Size(65, 20)
		Me.txtb2_Final.TabIndex = 16
		Me.txtb2_Final.TabStop = False
		Me.txtb2_Initial.AcceptsReturn = True
		Me.txtb2_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtb2_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtb2_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtb2_Initial.Location = New System.Drawing.Point(56, 88)
		Me.txtb2_Initial.MaxLength = 0
		Me.txtb2_Initial.Name = "txtb2_Initial"
		Me.txtb2_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtb2_Initial.Size = New System.Drawing.Size(65, 20)
		Me.txtb2_Initial.TabIndex = 15
		Me.txtb2_Initial.Text = "1"
		Me.checkb2_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkb2_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkb2_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkb2_Fit.Location = New System.Drawing.Point(8, 88)
		Me.checkb2_Fit.Name = "checkb2_Fit"
		Me.checkb2_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkb2_Fit.Size = New System.Drawing.Size(81, 17)
		Me.checkb2_Fit.TabIndex = 14
		Me.checkb2_Fit.Text = "b2"
		Me.checkb2_Fit.UseVisualStyleBackColor = False
		Me.LabelTitreParameters.BackColor = System.Drawing.Color.Transparent
		Me.LabelTitreParameters.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelTitreParameters.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelTitreParameters.Location = New System.Drawing.Point(16, 16)
		Me.LabelTitreParameters.Name = "LabelTitreParameters"
		Me.LabelTitreParameters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelTitreParameters.Size = New System.Drawing.Size(169, 17)
		Me.LabelTitreParameters.TabIndex = 7
		Me.LabelTitreParameters.Text = "fit                  initial               result"
		Me.PictureGraph.BackColor = System.Drawing.SystemColors.HighlightText
		Me.PictureGraph.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureGraph.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureGraph.Image = CType(resources.GetObject("PictureGraph.Image"), System.Drawing.Image)
		Me.PictureGraph.Location = New System.Drawing.Point(16, 44)
		Me.PictureGraph.Name = "PictureGraph"
		Me.PictureGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureGraph.Size = New System.Drawing.Size(177, 173)
		Me.PictureGraph.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureGraph.TabIndex = 1
		Me.PictureGraph.TabStop = False
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.CausesValidation = False
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(80, 112)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(65, 25)
		Me.cmdValidate.TabIndex = 2
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "Validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		Me.LabelXInReal.BackColor = System.Drawing.Color.Transparent
		Me.LabelXInReal.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelXInReal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelXInReal.Location = New System.Drawing.Point(16, 280)
		Me.LabelXInReal.Name = "LabelXInReal"
		Me.LabelXInReal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelXInReal.Size = New System.Drawing.Size(177, 17)
		Me.LabelXInReal.TabIndex = 5
		Me.LabelXInReal.Text = "- x is not in dimensionless form"
		Me.LabelValueInGraphUnit.BackColor = System.Drawing.Color.Transparent
		Me.LabelValueInGraphUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelValueInGraphUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelValueInGraphUnit.Location = New System.Drawing.Point(16, 264)
		Me.LabelValueInGraphUnit.Name = "LabelValueInGraphUnit"
		Me.LabelValueInGraphUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelValueInGraphUnit.Size = New System.Drawing.Size(153, 17)
		Me.LabelValueInGraphUnit.TabIndex = 4
		Me.LabelValueInGraphUnit.Text = "- values in graph (edit) units"
		Me.LabelTitre.BackColor = System.Drawing.Color.Transparent
		Me.LabelTitre.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelTitre.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelTitre.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelTitre.Location = New System.Drawing.Point(40, 8)
		Me.LabelTitre.Name = "LabelTitre"
		Me.LabelTitre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelTitre.Size = New System.Drawing.Size(145, 33)
		Me.LabelTitre.TabIndex = 0
		Me.LabelTitre.Text = "parabolic fit"
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(216, 467)
		Me.Controls.Add(Me.cmdAccept)
		Me.Controls.Add(Me.cmdCalculate)
		Me.Controls.Add(Me.PictureEquation)
		Me.Controls.Add(Me.FrameHome)
		Me.Controls.Add(Me.PictureGraph)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.LabelXInReal)
		Me.Controls.Add(Me.LabelValueInGraphUnit)
		Me.Controls.Add(Me.LabelTitre)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGEN_Fit_Parabole"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "34"
		Me.Text = "curve fitting"
		CType(Me.PictureEquation, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FrameHome.ResumeLayout(False)
		Me.FrameHome.PerformLayout()
		CType(Me.PictureGraph, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
