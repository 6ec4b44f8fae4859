<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_Power
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
         MdiParent = frmGEN_Main
		frmGEN_Main.Show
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
	Public WithEvents pictDirect As System.Windows.Forms.PictureBox
	Public WithEvents Picture5 As System.Windows.Forms.Panel
	Public WithEvents pictComplementary As System.Windows.Forms.PictureBox
	Public WithEvents pictX As System.Windows.Forms.PictureBox
	Public WithEvents cmdAccept As System.Windows.Forms.Button
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents Picture2 As System.Windows.Forms.PictureBox
	Public WithEvents optionComplementary As System.Windows.Forms.RadioButton
	Public WithEvents optionDirect As System.Windows.Forms.RadioButton
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents txtYMax_Final As System.Windows.Forms.TextBox
	Public WithEvents txtAlpha_Final As System.Windows.Forms.TextBox
   Public WithEvents txtYMax_Initial As System.Windows.Forms.TextBox
	Public WithEvents txtAlpha_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkYMax_Fit As System.Windows.Forms.CheckBox
	Public WithEvents checkAlpha_Fit As System.Windows.Forms.CheckBox
	Public WithEvents lblFrameHome As System.Windows.Forms.Label
	Public WithEvents FrameHome As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents lblUnit As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_Power))
      Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
      Me.Picture5 = New System.Windows.Forms.Panel()
      Me.pictDirect = New System.Windows.Forms.PictureBox()
      Me.pictComplementary = New System.Windows.Forms.PictureBox()
      Me.pictX = New System.Windows.Forms.PictureBox()
      Me.cmdAccept = New System.Windows.Forms.Button()
      Me.Picture1 = New System.Windows.Forms.PictureBox()
      Me.Picture2 = New System.Windows.Forms.PictureBox()
      Me.optionComplementary = New System.Windows.Forms.RadioButton()
      Me.optionDirect = New System.Windows.Forms.RadioButton()
      Me.cmdCalculate = New System.Windows.Forms.Button()
      Me.FrameHome = New System.Windows.Forms.GroupBox()
      Me.txtYMax_Final = New System.Windows.Forms.TextBox()
      Me.txtAlpha_Final = New System.Windows.Forms.TextBox()
      Me.txtYMax_Initial = New System.Windows.Forms.TextBox()
      Me.txtAlpha_Initial = New System.Windows.Forms.TextBox()
      Me.checkYMax_Fit = New System.Windows.Forms.CheckBox()
      Me.checkAlpha_Fit = New System.Windows.Forms.CheckBox()
      Me.lblFrameHome = New System.Windows.Forms.Label()
      Me.cmdValidate = New System.Windows.Forms.Button()
      Me.lblUnit = New System.Windows.Forms.Label()
      Me.lblTitle = New System.Windows.Forms.Label()
      Me.Picture5.SuspendLayout()
      CType(Me.pictDirect, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.pictComplementary, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.pictX, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.FrameHome.SuspendLayout()
      Me.SuspendLayout()
      '
      'Picture5
      '
      Me.Picture5.BackColor = System.Drawing.SystemColors.Control
      Me.Picture5.Controls.Add(Me.pictDirect)
      Me.Picture5.Cursor = System.Windows.Forms.Cursors.Default
      Me.Picture5.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Picture5.Location = New System.Drawing.Point(40, 144)
      Me.Picture5.Name = "Picture5"
      Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Picture5.Size = New System.Drawing.Size(57, 25)
      Me.Picture5.TabIndex = 4
      Me.Picture5.TabStop = True
      '
      'pictDirect
      '
      Me.pictDirect.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
      Me.pictDirect.Cursor = System.Windows.Forms.Cursors.Default
      Me.pictDirect.ForeColor = System.Drawing.SystemColors.WindowText
      Me.pictDirect.Image = CType(resources.GetObject("pictDirect.Image"), System.Drawing.Image)
      Me.pictDirect.Location = New System.Drawing.Point(0, 0)
      Me.pictDirect.Name = "pictDirect"
      Me.pictDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.pictDirect.Size = New System.Drawing.Size(57, 25)
      Me.pictDirect.TabIndex = 5
      Me.pictDirect.TabStop = False
      '
      'pictComplementary
      '
      Me.pictComplementary.BackColor = System.Drawing.SystemColors.ScrollBar
      Me.pictComplementary.Cursor = System.Windows.Forms.Cursors.Default
      Me.pictComplementary.ForeColor = System.Drawing.SystemColors.WindowText
      Me.pictComplementary.Image = CType(resources.GetObject("pictComplementary.Image"), System.Drawing.Image)
      Me.pictComplementary.Location = New System.Drawing.Point(128, 144)
      Me.pictComplementary.Name = "pictComplementary"
      Me.pictComplementary.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.pictComplementary.Size = New System.Drawing.Size(81, 25)
      Me.pictComplementary.TabIndex = 7
      Me.pictComplementary.TabStop = False
      '
      'pictX
      '
      Me.pictX.BackColor = System.Drawing.SystemColors.ScrollBar
      Me.pictX.Cursor = System.Windows.Forms.Cursors.Default
      Me.pictX.ForeColor = System.Drawing.SystemColors.WindowText
      Me.pictX.Image = CType(resources.GetObject("pictX.Image"), System.Drawing.Image)
      Me.pictX.Location = New System.Drawing.Point(16, 176)
      Me.pictX.Name = "pictX"
      Me.pictX.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.pictX.Size = New System.Drawing.Size(185, 25)
      Me.pictX.TabIndex = 8
      Me.pictX.TabStop = False
      '
      'cmdAccept
      '
      Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
      Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
      Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
      Me.cmdAccept.Location = New System.Drawing.Point(128, 328)
      Me.cmdAccept.Name = "cmdAccept"
      Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.cmdAccept.Size = New System.Drawing.Size(57, 25)
      Me.cmdAccept.TabIndex = 20
      Me.cmdAccept.Text = "accept"
      Me.cmdAccept.UseVisualStyleBackColor = False
      '
      'Picture1
      '
      Me.Picture1.BackColor = System.Drawing.SystemColors.Control
      Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
      Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
      Me.Picture1.Location = New System.Drawing.Point(112, 31)
      Me.Picture1.Name = "Picture1"
      Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Picture1.Size = New System.Drawing.Size(106, 99)
      Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.Picture1.TabIndex = 2
      Me.Picture1.TabStop = False
      '
      'Picture2
      '
      Me.Picture2.BackColor = System.Drawing.SystemColors.Control
      Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
      Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
      Me.Picture2.Location = New System.Drawing.Point(0, 30)
      Me.Picture2.Name = "Picture2"
      Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.Picture2.Size = New System.Drawing.Size(113, 99)
      Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.Picture2.TabIndex = 1
      Me.Picture2.TabStop = False
      '
      'optionComplementary
      '
      Me.optionComplementary.BackColor = System.Drawing.SystemColors.Control
      Me.optionComplementary.Cursor = System.Windows.Forms.Cursors.Default
      Me.optionComplementary.ForeColor = System.Drawing.SystemColors.ControlText
      Me.optionComplementary.Location = New System.Drawing.Point(112, 136)
      Me.optionComplementary.Name = "optionComplementary"
      Me.optionComplementary.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.optionComplementary.Size = New System.Drawing.Size(17, 41)
      Me.optionComplementary.TabIndex = 6
      Me.optionComplementary.TabStop = True
      Me.optionComplementary.UseVisualStyleBackColor = False
      '
      'optionDirect
      '
      Me.optionDirect.BackColor = System.Drawing.SystemColors.Control
      Me.optionDirect.Checked = True
      Me.optionDirect.Cursor = System.Windows.Forms.Cursors.Default
      Me.optionDirect.ForeColor = System.Drawing.SystemColors.ControlText
      Me.optionDirect.Location = New System.Drawing.Point(16, 144)
      Me.optionDirect.Name = "optionDirect"
      Me.optionDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.optionDirect.Size = New System.Drawing.Size(17, 25)
      Me.optionDirect.TabIndex = 3
      Me.optionDirect.TabStop = True
      Me.optionDirect.UseVisualStyleBackColor = False
      '
      'cmdCalculate
      '
      Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Info
      Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
      Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
      Me.cmdCalculate.Location = New System.Drawing.Point(24, 328)
      Me.cmdCalculate.Name = "cmdCalculate"
      Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.cmdCalculate.Size = New System.Drawing.Size(65, 25)
      Me.cmdCalculate.TabIndex = 19
      Me.cmdCalculate.Text = "calculate"
      Me.cmdCalculate.UseVisualStyleBackColor = False
      '
      'FrameHome
      '
      Me.FrameHome.BackColor = System.Drawing.SystemColors.Control
      Me.FrameHome.Controls.Add(Me.txtYMax_Final)
      Me.FrameHome.Controls.Add(Me.txtAlpha_Final)
      Me.FrameHome.Controls.Add(Me.txtYMax_Initial)
      Me.FrameHome.Controls.Add(Me.txtAlpha_Initial)
      Me.FrameHome.Controls.Add(Me.checkYMax_Fit)
      Me.FrameHome.Controls.Add(Me.checkAlpha_Fit)
      Me.FrameHome.Controls.Add(Me.lblFrameHome)
      Me.FrameHome.ForeColor = System.Drawing.SystemColors.ControlText
      Me.FrameHome.Location = New System.Drawing.Point(8, 224)
      Me.FrameHome.Name = "FrameHome"
      Me.FrameHome.Padding = New System.Windows.Forms.Padding(0)
      Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.FrameHome.Size = New System.Drawing.Size(201, 89)
      Me.FrameHome.TabIndex = 10
      Me.FrameHome.TabStop = False
      '
      'txtYMax_Final
      '
      Me.txtYMax_Final.AcceptsReturn = True
      Me.txtYMax_Final.BackColor = System.Drawing.SystemColors.Window
      Me.txtYMax_Final.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.txtYMax_Final.ForeColor = System.Drawing.SystemColors.WindowText
      Me.txtYMax_Final.Location = New System.Drawing.Point(128, 56)
      Me.txtYMax_Final.MaxLength = 0
      Me.txtYMax_Final.Name = "txtYMax_Final"
      Me.txtYMax_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.txtYMax_Final.Size = New System.Drawing.Size(65, 20)
      Me.txtYMax_Final.TabIndex = 17
      Me.txtYMax_Final.TabStop = False
      '
      'txtAlpha_Final
      '
      Me.txtAlpha_Final.AcceptsReturn = True
      Me.txtAlpha_Final.BackColor = System.Drawing.SystemColors.Window
      Me.txtAlpha_Final.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.txtAlpha_Final.ForeColor = System.Drawing.SystemColors.WindowText
      Me.txtAlpha_Final.Location = New System.Drawing.Point(128, 32)
      Me.txtAlpha_Final.MaxLength = 0
      Me.txtAlpha_Final.Name = "txtAlpha_Final"
      Me.txtAlpha_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.txtAlpha_Final.Size = New System.Drawing.Size(65, 20)
      Me.txtAlpha_Final.TabIndex = 14
      Me.txtAlpha_Final.TabStop = False
      '
      'txtYMax_Initial
      '
      Me.txtYMax_Initial.AcceptsReturn = True
      Me.txtYMax_Initial.BackColor = System.Drawing.SystemColors.Window
      Me.txtYMax_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.txtYMax_Initial.ForeColor = System.Drawing.SystemColors.WindowText
      Me.txtYMax_Initial.Location = New System.Drawing.Point(64, 56)
      Me.txtYMax_Initial.MaxLength = 0
      Me.txtYMax_Initial.Name = "txtYMax_Initial"
      Me.txtYMax_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.txtYMax_Initial.Size = New System.Drawing.Size(57, 20)
      Me.txtYMax_Initial.TabIndex = 16
      Me.txtYMax_Initial.Text = "1"
      '
      'txtAlpha_Initial
      '
      Me.txtAlpha_Initial.AcceptsReturn = True
      Me.txtAlpha_Initial.BackColor = System.Drawing.SystemColors.Window
      Me.txtAlpha_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
      Me.txtAlpha_Initial.ForeColor = System.Drawing.SystemColors.WindowText
      Me.txtAlpha_Initial.Location = New System.Drawing.Point(64, 32)
      Me.txtAlpha_Initial.MaxLength = 0
      Me.txtAlpha_Initial.Name = "txtAlpha_Initial"
      Me.txtAlpha_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.txtAlpha_Initial.Size = New System.Drawing.Size(57, 20)
      Me.txtAlpha_Initial.TabIndex = 13
      Me.txtAlpha_Initial.Text = "2"
      '
      'checkYMax_Fit
      '
      Me.checkYMax_Fit.BackColor = System.Drawing.SystemColors.Control
      Me.checkYMax_Fit.Checked = True
      Me.checkYMax_Fit.CheckState = System.Windows.Forms.CheckState.Checked
      Me.checkYMax_Fit.Cursor = System.Windows.Forms.Cursors.Default
      Me.checkYMax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
      Me.checkYMax_Fit.Location = New System.Drawing.Point(8, 56)
      Me.checkYMax_Fit.Name = "checkYMax_Fit"
      Me.checkYMax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.checkYMax_Fit.Size = New System.Drawing.Size(57, 17)
      Me.checkYMax_Fit.TabIndex = 15
      Me.checkYMax_Fit.Text = "a"
      Me.checkYMax_Fit.UseVisualStyleBackColor = False
      '
      'checkAlpha_Fit
      '
      Me.checkAlpha_Fit.BackColor = System.Drawing.SystemColors.Control
      Me.checkAlpha_Fit.Checked = True
      Me.checkAlpha_Fit.CheckState = System.Windows.Forms.CheckState.Checked
      Me.checkAlpha_Fit.Cursor = System.Windows.Forms.Cursors.Default
      Me.checkAlpha_Fit.ForeColor = System.Drawing.SystemColors.ControlText
      Me.checkAlpha_Fit.Location = New System.Drawing.Point(8, 32)
      Me.checkAlpha_Fit.Name = "checkAlpha_Fit"
      Me.checkAlpha_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.checkAlpha_Fit.Size = New System.Drawing.Size(57, 18)
      Me.checkAlpha_Fit.TabIndex = 12
      Me.checkAlpha_Fit.Text = "alpha"
      Me.checkAlpha_Fit.UseVisualStyleBackColor = False
      '
      'lblFrameHome
      '
      Me.lblFrameHome.BackColor = System.Drawing.Color.Transparent
      Me.lblFrameHome.Cursor = System.Windows.Forms.Cursors.Default
      Me.lblFrameHome.ForeColor = System.Drawing.SystemColors.ControlText
      Me.lblFrameHome.Location = New System.Drawing.Point(16, 16)
      Me.lblFrameHome.Name = "lblFrameHome"
      Me.lblFrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.lblFrameHome.Size = New System.Drawing.Size(169, 17)
      Me.lblFrameHome.TabIndex = 11
      Me.lblFrameHome.Text = "fit                  initial               result"
      '
      'cmdValidate
      '
      Me.cmdValidate.BackColor = System.Drawing.SystemColors.Info
      Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
      Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
      Me.cmdValidate.Location = New System.Drawing.Point(48, 264)
      Me.cmdValidate.Name = "cmdValidate"
      Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.cmdValidate.Size = New System.Drawing.Size(65, 25)
      Me.cmdValidate.TabIndex = 18
      Me.cmdValidate.TabStop = False
      Me.cmdValidate.Text = "validate"
      Me.cmdValidate.UseVisualStyleBackColor = False
      '
      'lblUnit
      '
      Me.lblUnit.BackColor = System.Drawing.Color.Transparent
      Me.lblUnit.Cursor = System.Windows.Forms.Cursors.Default
      Me.lblUnit.ForeColor = System.Drawing.SystemColors.ControlText
      Me.lblUnit.Location = New System.Drawing.Point(32, 208)
      Me.lblUnit.Name = "lblUnit"
      Me.lblUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.lblUnit.Size = New System.Drawing.Size(137, 17)
      Me.lblUnit.TabIndex = 9
      Me.lblUnit.Text = "values in graph (edit) units"
      '
      'lblTitle
      '
      Me.lblTitle.BackColor = System.Drawing.Color.Transparent
      Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
      Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
      Me.lblTitle.Location = New System.Drawing.Point(50, 4)
      Me.lblTitle.Name = "lblTitle"
      Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.lblTitle.Size = New System.Drawing.Size(121, 29)
      Me.lblTitle.TabIndex = 0
      Me.lblTitle.Text = "power law"
      '
      'frmGEN_Fit_Power
      '
      Me.AcceptButton = Me.cmdValidate
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.SystemColors.Window
      Me.ClientSize = New System.Drawing.Size(217, 364)
      Me.Controls.Add(Me.Picture5)
      Me.Controls.Add(Me.pictComplementary)
      Me.Controls.Add(Me.pictX)
      Me.Controls.Add(Me.cmdAccept)
      Me.Controls.Add(Me.Picture1)
      Me.Controls.Add(Me.Picture2)
      Me.Controls.Add(Me.optionComplementary)
      Me.Controls.Add(Me.optionDirect)
      Me.Controls.Add(Me.cmdCalculate)
      Me.Controls.Add(Me.FrameHome)
      Me.Controls.Add(Me.cmdValidate)
      Me.Controls.Add(Me.lblUnit)
      Me.Controls.Add(Me.lblTitle)
      Me.Cursor = System.Windows.Forms.Cursors.Default
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
      Me.Location = New System.Drawing.Point(3, 22)
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "frmGEN_Fit_Power"
      Me.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.ShowIcon = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
      Me.Tag = "15"
      Me.Text = "curve fitting"
      Me.Picture5.ResumeLayout(False)
      CType(Me.pictDirect, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.pictComplementary, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.pictX, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
      Me.FrameHome.ResumeLayout(False)
      Me.FrameHome.PerformLayout()
      Me.ResumeLayout(False)

   End Sub
#End Region
End Class
