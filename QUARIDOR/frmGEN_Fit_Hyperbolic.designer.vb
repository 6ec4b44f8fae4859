<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_Hyperbolic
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
    Public WithEvents cmdFirstGuess As System.Windows.Forms.Button
    Public WithEvents CheckAll As System.Windows.Forms.CheckBox
    Public WithEvents CheckHyper_alpha_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtHyper_alpha_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtHyper_alpha_Final As System.Windows.Forms.TextBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents PictureGraph As System.Windows.Forms.PictureBox
    Public WithEvents PictureEquation As System.Windows.Forms.PictureBox
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents checkHyper_a_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkHyper_b_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtHyper_a_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtHyper_b_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtHyper_a_Final As System.Windows.Forms.TextBox
    Public WithEvents txtHyper_b_Final As System.Windows.Forms.TextBox
    Public WithEvents txtHyper_c_Final As System.Windows.Forms.TextBox
    Public WithEvents txtHyper_c_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkHyper_c_Fit As System.Windows.Forms.CheckBox
    Public WithEvents LblTitre As System.Windows.Forms.Label
    Public WithEvents LblParameters As System.Windows.Forms.Label
    Public WithEvents LblMessageUnit As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_Hyperbolic))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdFirstGuess = New System.Windows.Forms.Button()
		Me.CheckAll = New System.Windows.Forms.CheckBox()
		Me.CheckHyper_alpha_Fit = New System.Windows.Forms.CheckBox()
		Me.txtHyper_alpha_Initial = New System.Windows.Forms.TextBox()
		Me.txtHyper_alpha_Final = New System.Windows.Forms.TextBox()
		Me.cmdValidate = New System.Windows.Forms.Button()
		Me.PictureGraph = New System.Windows.Forms.PictureBox()
		Me.PictureEquation = New System.Windows.Forms.PictureBox()
		Me.cmdAccept = New System.Windows.Forms.Button()
		Me.cmdCalculate = New System.Windows.Forms.Button()
		Me.checkHyper_a_Fit = New System.Windows.Forms.CheckBox()
		Me.checkHyper_b_Fit = New System.Windows.Forms.CheckBox()
		Me.txtHyper_a_Initial = New System.Windows.Forms.TextBox()
		Me.txtHyper_b_Initial = New System.Windows.Forms.TextBox()
		Me.txtHyper_a_Final = New System.Windows.Forms.TextBox()
		Me.txtHyper_b_Final = New System.Windows.Forms.TextBox()
		Me.txtHyper_c_Final = New System.Windows.Forms.TextBox()
		Me.txtHyper_c_Initial = New System.Windows.Forms.TextBox()
		Me.checkHyper_c_Fit = New System.Windows.Forms.CheckBox()
		Me.LblTitre = New System.Windows.Forms.Label()
		Me.LblParameters = New System.Windows.Forms.Label()
		Me.LblMessageUnit = New System.Windows.Forms.Label()
		CType(Me.PictureGraph, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureEquation, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdFirstGuess
		'
		Me.cmdFirstGuess.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFirstGuess.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFirstGuess.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFirstGuess.Location = New System.Drawing.Point(4, 432)
		Me.cmdFirstGuess.Name = "cmdFirstGuess"
		Me.cmdFirstGuess.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFirstGuess.Size = New System.Drawing.Size(101, 25)
		Me.cmdFirstGuess.TabIndex = 19
		Me.cmdFirstGuess.Text = "1st guess alpha=1"
		Me.cmdFirstGuess.UseVisualStyleBackColor = False
		'
		'CheckAll
		'
		Me.CheckAll.BackColor = System.Drawing.SystemColors.Control
		Me.CheckAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckAll.Location = New System.Drawing.Point(20, 260)
		Me.CheckAll.Name = "CheckAll"
		Me.CheckAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckAll.Size = New System.Drawing.Size(117, 17)
		Me.CheckAll.TabIndex = 4
		Me.CheckAll.Text = "Select/Unselect all"
		Me.CheckAll.UseVisualStyleBackColor = False
		'
		'CheckHyper_alpha_Fit
		'
		Me.CheckHyper_alpha_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.CheckHyper_alpha_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckHyper_alpha_Fit.Font = New System.Drawing.Font("Symbol", 11.25!)
		Me.CheckHyper_alpha_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckHyper_alpha_Fit.ImageAlign = System.Drawing.ContentAlignment.TopLeft
		Me.CheckHyper_alpha_Fit.Location = New System.Drawing.Point(16, 384)
		Me.CheckHyper_alpha_Fit.Name = "CheckHyper_alpha_Fit"
		Me.CheckHyper_alpha_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckHyper_alpha_Fit.Size = New System.Drawing.Size(65, 21)
		Me.CheckHyper_alpha_Fit.TabIndex = 15
		Me.CheckHyper_alpha_Fit.Text = "a"
		Me.CheckHyper_alpha_Fit.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.CheckHyper_alpha_Fit.UseVisualStyleBackColor = False
		'
		'txtHyper_alpha_Initial
		'
		Me.txtHyper_alpha_Initial.AcceptsReturn = True
		Me.txtHyper_alpha_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtHyper_alpha_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHyper_alpha_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHyper_alpha_Initial.Location = New System.Drawing.Point(88, 384)
		Me.txtHyper_alpha_Initial.MaxLength = 0
		Me.txtHyper_alpha_Initial.Name = "txtHyper_alpha_Initial"
		Me.txtHyper_alpha_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHyper_alpha_Initial.Size = New System.Drawing.Size(81, 20)
		Me.txtHyper_alpha_Initial.TabIndex = 16
		Me.txtHyper_alpha_Initial.Text = "1"
		'
		'txtHyper_alpha_Final
		'
		Me.txtHyper_alpha_Final.AcceptsReturn = True
		Me.txtHyper_alpha_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtHyper_alpha_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHyper_alpha_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHyper_alpha_Final.Location = New System.Drawing.Point(176, 384)
		Me.txtHyper_alpha_Final.MaxLength = 0
		Me.txtHyper_alpha_Final.Name = "txtHyper_alpha_Final"
		Me.txtHyper_alpha_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHyper_alpha_Final.Size = New System.Drawing.Size(81, 20)
		Me.txtHyper_alpha_Final.TabIndex = 17
		Me.txtHyper_alpha_Final.TabStop = False
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(352, 56)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(57, 25)
		Me.cmdValidate.TabIndex = 2
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'PictureGraph
		'
		Me.PictureGraph.BackColor = System.Drawing.SystemColors.Control
		Me.PictureGraph.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureGraph.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureGraph.Image = CType(resources.GetObject("PictureGraph.Image"), System.Drawing.Image)
		Me.PictureGraph.Location = New System.Drawing.Point(58, 40)
		Me.PictureGraph.Name = "PictureGraph"
		Me.PictureGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureGraph.Size = New System.Drawing.Size(153, 161)
		Me.PictureGraph.TabIndex = 1
		Me.PictureGraph.TabStop = False
		'
		'PictureEquation
		'
		Me.PictureEquation.BackColor = System.Drawing.SystemColors.Control
		Me.PictureEquation.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureEquation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureEquation.Image = CType(resources.GetObject("PictureEquation.Image"), System.Drawing.Image)
		Me.PictureEquation.Location = New System.Drawing.Point(44, 208)
		Me.PictureEquation.Name = "PictureEquation"
		Me.PictureEquation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureEquation.Size = New System.Drawing.Size(189, 33)
		Me.PictureEquation.TabIndex = 3
		Me.PictureEquation.TabStop = False
		'
		'cmdAccept
		'
		Me.cmdAccept.BackColor = System.Drawing.SystemColors.Info
		Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAccept.Location = New System.Drawing.Point(196, 432)
		Me.cmdAccept.Name = "cmdAccept"
		Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAccept.Size = New System.Drawing.Size(65, 25)
		Me.cmdAccept.TabIndex = 21
		Me.cmdAccept.Text = "accept"
		Me.cmdAccept.UseVisualStyleBackColor = False
		'
		'cmdCalculate
		'
		Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Info
		Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate.Location = New System.Drawing.Point(120, 432)
		Me.cmdCalculate.Name = "cmdCalculate"
		Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate.Size = New System.Drawing.Size(65, 25)
		Me.cmdCalculate.TabIndex = 20
		Me.cmdCalculate.Text = "calculate"
		Me.cmdCalculate.UseVisualStyleBackColor = False
		'
		'checkHyper_a_Fit
		'
		Me.checkHyper_a_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkHyper_a_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkHyper_a_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkHyper_a_Fit.Location = New System.Drawing.Point(16, 312)
		Me.checkHyper_a_Fit.Name = "checkHyper_a_Fit"
		Me.checkHyper_a_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkHyper_a_Fit.Size = New System.Drawing.Size(41, 17)
		Me.checkHyper_a_Fit.TabIndex = 6
		Me.checkHyper_a_Fit.Text = "a"
		Me.checkHyper_a_Fit.UseVisualStyleBackColor = False
		'
		'checkHyper_b_Fit
		'
		Me.checkHyper_b_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkHyper_b_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkHyper_b_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkHyper_b_Fit.Location = New System.Drawing.Point(16, 336)
		Me.checkHyper_b_Fit.Name = "checkHyper_b_Fit"
		Me.checkHyper_b_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkHyper_b_Fit.Size = New System.Drawing.Size(65, 17)
		Me.checkHyper_b_Fit.TabIndex = 9
		Me.checkHyper_b_Fit.Text = "b"
		Me.checkHyper_b_Fit.UseVisualStyleBackColor = False
		'
		'txtHyper_a_Initial
		'
		Me.txtHyper_a_Initial.AcceptsReturn = True
		Me.txtHyper_a_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtHyper_a_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHyper_a_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHyper_a_Initial.Location = New System.Drawing.Point(88, 312)
		Me.txtHyper_a_Initial.MaxLength = 0
		Me.txtHyper_a_Initial.Name = "txtHyper_a_Initial"
		Me.txtHyper_a_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHyper_a_Initial.Size = New System.Drawing.Size(81, 20)
		Me.txtHyper_a_Initial.TabIndex = 7
		Me.txtHyper_a_Initial.Text = "2"
		'
		'txtHyper_b_Initial
		'
		Me.txtHyper_b_Initial.AcceptsReturn = True
		Me.txtHyper_b_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtHyper_b_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHyper_b_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHyper_b_Initial.Location = New System.Drawing.Point(88, 336)
		Me.txtHyper_b_Initial.MaxLength = 0
		Me.txtHyper_b_Initial.Name = "txtHyper_b_Initial"
		Me.txtHyper_b_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHyper_b_Initial.Size = New System.Drawing.Size(81, 20)
		Me.txtHyper_b_Initial.TabIndex = 10
		Me.txtHyper_b_Initial.Text = "1"
		'
		'txtHyper_a_Final
		'
		Me.txtHyper_a_Final.AcceptsReturn = True
		Me.txtHyper_a_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtHyper_a_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHyper_a_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHyper_a_Final.Location = New System.Drawing.Point(176, 312)
		Me.txtHyper_a_Final.MaxLength = 0
		Me.txtHyper_a_Final.Name = "txtHyper_a_Final"
		Me.txtHyper_a_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHyper_a_Final.Size = New System.Drawing.Size(81, 20)
		Me.txtHyper_a_Final.TabIndex = 8
		Me.txtHyper_a_Final.TabStop = False
		'
		'txtHyper_b_Final
		'
		Me.txtHyper_b_Final.AcceptsReturn = True
		Me.txtHyper_b_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtHyper_b_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHyper_b_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHyper_b_Final.Location = New System.Drawing.Point(176, 336)
		Me.txtHyper_b_Final.MaxLength = 0
		Me.txtHyper_b_Final.Name = "txtHyper_b_Final"
		Me.txtHyper_b_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHyper_b_Final.Size = New System.Drawing.Size(81, 20)
		Me.txtHyper_b_Final.TabIndex = 11
		Me.txtHyper_b_Final.TabStop = False
		'
		'txtHyper_c_Final
		'
		Me.txtHyper_c_Final.AcceptsReturn = True
		Me.txtHyper_c_Final.BackColor = System.Drawing.SystemColors.Window
		Me.txtHyper_c_Final.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHyper_c_Final.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHyper_c_Final.Location = New System.Drawing.Point(176, 360)
		Me.txtHyper_c_Final.MaxLength = 0
		Me.txtHyper_c_Final.Name = "txtHyper_c_Final"
		Me.txtHyper_c_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHyper_c_Final.Size = New System.Drawing.Size(81, 20)
		Me.txtHyper_c_Final.TabIndex = 14
		Me.txtHyper_c_Final.TabStop = False
		'
		'txtHyper_c_Initial
		'
		Me.txtHyper_c_Initial.AcceptsReturn = True
		Me.txtHyper_c_Initial.BackColor = System.Drawing.SystemColors.Window
		Me.txtHyper_c_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHyper_c_Initial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHyper_c_Initial.Location = New System.Drawing.Point(88, 360)
		Me.txtHyper_c_Initial.MaxLength = 0
		Me.txtHyper_c_Initial.Name = "txtHyper_c_Initial"
		Me.txtHyper_c_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHyper_c_Initial.Size = New System.Drawing.Size(81, 20)
		Me.txtHyper_c_Initial.TabIndex = 13
		Me.txtHyper_c_Initial.Text = "1"
		'
		'checkHyper_c_Fit
		'
		Me.checkHyper_c_Fit.BackColor = System.Drawing.SystemColors.Control
		Me.checkHyper_c_Fit.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkHyper_c_Fit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkHyper_c_Fit.Location = New System.Drawing.Point(16, 360)
		Me.checkHyper_c_Fit.Name = "checkHyper_c_Fit"
		Me.checkHyper_c_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkHyper_c_Fit.Size = New System.Drawing.Size(65, 17)
		Me.checkHyper_c_Fit.TabIndex = 12
		Me.checkHyper_c_Fit.Text = "c"
		Me.checkHyper_c_Fit.UseVisualStyleBackColor = False
		'
		'LblTitre
		'
		Me.LblTitre.BackColor = System.Drawing.Color.Transparent
		Me.LblTitre.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblTitre.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblTitre.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblTitre.Location = New System.Drawing.Point(26, 8)
		Me.LblTitre.Name = "LblTitre"
		Me.LblTitre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblTitre.Size = New System.Drawing.Size(231, 33)
		Me.LblTitre.TabIndex = 0
		Me.LblTitre.Text = "Modified Hyperbolic  fit"
		'
		'LblParameters
		'
		Me.LblParameters.BackColor = System.Drawing.Color.Transparent
		Me.LblParameters.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblParameters.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblParameters.Location = New System.Drawing.Point(24, 288)
		Me.LblParameters.Name = "LblParameters"
		Me.LblParameters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblParameters.Size = New System.Drawing.Size(217, 17)
		Me.LblParameters.TabIndex = 5
		Me.LblParameters.Text = "fit                                initial               result"
		'
		'LblMessageUnit
		'
		Me.LblMessageUnit.BackColor = System.Drawing.Color.Transparent
		Me.LblMessageUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblMessageUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblMessageUnit.Location = New System.Drawing.Point(80, 408)
		Me.LblMessageUnit.Name = "LblMessageUnit"
		Me.LblMessageUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblMessageUnit.Size = New System.Drawing.Size(153, 17)
		Me.LblMessageUnit.TabIndex = 18
		Me.LblMessageUnit.Text = "all values in graph units (edit)"
		'
		'frmGEN_Fit_Hyperbolic
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(272, 464)
		Me.Controls.Add(Me.cmdFirstGuess)
		Me.Controls.Add(Me.CheckAll)
		Me.Controls.Add(Me.CheckHyper_alpha_Fit)
		Me.Controls.Add(Me.txtHyper_alpha_Initial)
		Me.Controls.Add(Me.txtHyper_alpha_Final)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.PictureGraph)
		Me.Controls.Add(Me.PictureEquation)
		Me.Controls.Add(Me.cmdAccept)
		Me.Controls.Add(Me.cmdCalculate)
		Me.Controls.Add(Me.checkHyper_a_Fit)
		Me.Controls.Add(Me.checkHyper_b_Fit)
		Me.Controls.Add(Me.txtHyper_a_Initial)
		Me.Controls.Add(Me.txtHyper_b_Initial)
		Me.Controls.Add(Me.txtHyper_a_Final)
		Me.Controls.Add(Me.txtHyper_b_Final)
		Me.Controls.Add(Me.txtHyper_c_Final)
		Me.Controls.Add(Me.txtHyper_c_Initial)
		Me.Controls.Add(Me.checkHyper_c_Fit)
		Me.Controls.Add(Me.LblTitre)
		Me.Controls.Add(Me.LblParameters)
		Me.Controls.Add(Me.LblMessageUnit)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGEN_Fit_Hyperbolic"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "86"
		Me.Text = "Hyperbolic fit"
		CType(Me.PictureGraph, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureEquation, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
