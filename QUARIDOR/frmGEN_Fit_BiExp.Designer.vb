<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_BiExp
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
    Public WithEvents cmdReset As System.Windows.Forms.Button
    Public WithEvents cmddefault As System.Windows.Forms.Button
    Public WithEvents checkAlpha_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtAlpha_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtAlpha_Final As System.Windows.Forms.TextBox
    Public WithEvents txtYinf_Final As System.Windows.Forms.TextBox
    Public WithEvents txtYo_Final As System.Windows.Forms.TextBox
    Public WithEvents txtYinf_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtYo_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkYinf_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkYo_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtTau1_Final As System.Windows.Forms.TextBox
    Public WithEvents txtTau1_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkTau1_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtTau2_Final As System.Windows.Forms.TextBox
    Public WithEvents txtTau2_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkTau2_Fit As System.Windows.Forms.CheckBox
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents Picture3 As System.Windows.Forms.PictureBox
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents lbl_Info As System.Windows.Forms.Label
    Public WithEvents lbl_Info_Units As System.Windows.Forms.Label
    Public WithEvents lbl_colonne As System.Windows.Forms.Label
    Public WithEvents lbl_Title As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_BiExp))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdReset = New System.Windows.Forms.Button
        Me.cmddefault = New System.Windows.Forms.Button
        Me.checkAlpha_Fit = New System.Windows.Forms.CheckBox
        Me.txtAlpha_Initial = New System.Windows.Forms.TextBox
        Me.txtAlpha_Final = New System.Windows.Forms.TextBox
        Me.txtYinf_Final = New System.Windows.Forms.TextBox
        Me.txtYo_Final = New System.Windows.Forms.TextBox
        Me.txtYinf_Initial = New System.Windows.Forms.TextBox
        Me.txtYo_Initial = New System.Windows.Forms.TextBox
        Me.checkYinf_Fit = New System.Windows.Forms.CheckBox
        Me.checkYo_Fit = New System.Windows.Forms.CheckBox
        Me.txtTau1_Final = New System.Windows.Forms.TextBox
        Me.txtTau1_Initial = New System.Windows.Forms.TextBox
        Me.checkTau1_Fit = New System.Windows.Forms.CheckBox
        Me.txtTau2_Final = New System.Windows.Forms.TextBox
        Me.txtTau2_Initial = New System.Windows.Forms.TextBox
        Me.checkTau2_Fit = New System.Windows.Forms.CheckBox
        Me.cmdCalculate = New System.Windows.Forms.Button
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.Picture3 = New System.Windows.Forms.PictureBox
        Me.Picture2 = New System.Windows.Forms.PictureBox
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.lbl_Info = New System.Windows.Forms.Label
        Me.lbl_Info_Units = New System.Windows.Forms.Label
        Me.lbl_colonne = New System.Windows.Forms.Label
        Me.lbl_Title = New System.Windows.Forms.Label
        Me.CheckAll = New System.Windows.Forms.CheckBox
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(216, 451)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(49, 25)
        Me.cmdReset.TabIndex = 26
        Me.cmdReset.Text = "reset"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'cmddefault
        '
        Me.cmddefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmddefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmddefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmddefault.Location = New System.Drawing.Point(92, 451)
        Me.cmddefault.Name = "cmddefault"
        Me.cmddefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmddefault.Size = New System.Drawing.Size(53, 25)
        Me.cmddefault.TabIndex = 24
        Me.cmddefault.Text = "default"
        Me.cmddefault.UseVisualStyleBackColor = False
        '
        'checkAlpha_Fit
        '
        Me.checkAlpha_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkAlpha_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkAlpha_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkAlpha_Fit.Location = New System.Drawing.Point(27, 347)
        Me.checkAlpha_Fit.Name = "checkAlpha_Fit"
        Me.checkAlpha_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkAlpha_Fit.Size = New System.Drawing.Size(55, 18)
        Me.checkAlpha_Fit.TabIndex = 13
        Me.checkAlpha_Fit.Text = "alpha"
        Me.checkAlpha_Fit.UseVisualStyleBackColor = False
        '
        'txtAlpha_Initial
        '
        Me.txtAlpha_Initial.AcceptsReturn = True
        Me.txtAlpha_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlpha_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlpha_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlpha_Initial.Location = New System.Drawing.Point(88, 347)
        Me.txtAlpha_Initial.MaxLength = 0
        Me.txtAlpha_Initial.Name = "txtAlpha_Initial"
        Me.txtAlpha_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlpha_Initial.Size = New System.Drawing.Size(81, 20)
        Me.txtAlpha_Initial.TabIndex = 14
        Me.txtAlpha_Initial.Text = "1"
        '
        'txtAlpha_Final
        '
        Me.txtAlpha_Final.AcceptsReturn = True
        Me.txtAlpha_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlpha_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlpha_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlpha_Final.Location = New System.Drawing.Point(176, 347)
        Me.txtAlpha_Final.MaxLength = 0
        Me.txtAlpha_Final.Name = "txtAlpha_Final"
        Me.txtAlpha_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlpha_Final.Size = New System.Drawing.Size(81, 20)
        Me.txtAlpha_Final.TabIndex = 15
        Me.txtAlpha_Final.TabStop = False
        '
        'txtYinf_Final
        '
        Me.txtYinf_Final.AcceptsReturn = True
        Me.txtYinf_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtYinf_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYinf_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYinf_Final.Location = New System.Drawing.Point(176, 319)
        Me.txtYinf_Final.MaxLength = 0
        Me.txtYinf_Final.Name = "txtYinf_Final"
        Me.txtYinf_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYinf_Final.Size = New System.Drawing.Size(81, 20)
        Me.txtYinf_Final.TabIndex = 12
        Me.txtYinf_Final.TabStop = False
        '
        'txtYo_Final
        '
        Me.txtYo_Final.AcceptsReturn = True
        Me.txtYo_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtYo_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYo_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYo_Final.Location = New System.Drawing.Point(176, 291)
        Me.txtYo_Final.MaxLength = 0
        Me.txtYo_Final.Name = "txtYo_Final"
        Me.txtYo_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYo_Final.Size = New System.Drawing.Size(81, 20)
        Me.txtYo_Final.TabIndex = 9
        Me.txtYo_Final.TabStop = False
        '
        'txtYinf_Initial
        '
        Me.txtYinf_Initial.AcceptsReturn = True
        Me.txtYinf_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtYinf_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYinf_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYinf_Initial.Location = New System.Drawing.Point(88, 319)
        Me.txtYinf_Initial.MaxLength = 0
        Me.txtYinf_Initial.Name = "txtYinf_Initial"
        Me.txtYinf_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYinf_Initial.Size = New System.Drawing.Size(81, 20)
        Me.txtYinf_Initial.TabIndex = 11
        Me.txtYinf_Initial.Text = "1"
        '
        'txtYo_Initial
        '
        Me.txtYo_Initial.AcceptsReturn = True
        Me.txtYo_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtYo_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYo_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYo_Initial.Location = New System.Drawing.Point(88, 291)
        Me.txtYo_Initial.MaxLength = 0
        Me.txtYo_Initial.Name = "txtYo_Initial"
        Me.txtYo_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYo_Initial.Size = New System.Drawing.Size(81, 20)
        Me.txtYo_Initial.TabIndex = 8
        Me.txtYo_Initial.Text = "0"
        '
        'checkYinf_Fit
        '
        Me.checkYinf_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkYinf_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkYinf_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkYinf_Fit.Location = New System.Drawing.Point(27, 319)
        Me.checkYinf_Fit.Name = "checkYinf_Fit"
        Me.checkYinf_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkYinf_Fit.Size = New System.Drawing.Size(55, 18)
        Me.checkYinf_Fit.TabIndex = 10
        Me.checkYinf_Fit.Text = "Yinf"
        Me.checkYinf_Fit.UseVisualStyleBackColor = False
        '
        'checkYo_Fit
        '
        Me.checkYo_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkYo_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkYo_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkYo_Fit.Location = New System.Drawing.Point(27, 291)
        Me.checkYo_Fit.Name = "checkYo_Fit"
        Me.checkYo_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkYo_Fit.Size = New System.Drawing.Size(55, 18)
        Me.checkYo_Fit.TabIndex = 7
        Me.checkYo_Fit.Text = "Yo"
        Me.checkYo_Fit.UseVisualStyleBackColor = False
        '
        'txtTau1_Final
        '
        Me.txtTau1_Final.AcceptsReturn = True
        Me.txtTau1_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtTau1_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTau1_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTau1_Final.Location = New System.Drawing.Point(176, 375)
        Me.txtTau1_Final.MaxLength = 0
        Me.txtTau1_Final.Name = "txtTau1_Final"
        Me.txtTau1_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTau1_Final.Size = New System.Drawing.Size(81, 20)
        Me.txtTau1_Final.TabIndex = 18
        Me.txtTau1_Final.TabStop = False
        '
        'txtTau1_Initial
        '
        Me.txtTau1_Initial.AcceptsReturn = True
        Me.txtTau1_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtTau1_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTau1_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTau1_Initial.Location = New System.Drawing.Point(88, 375)
        Me.txtTau1_Initial.MaxLength = 0
        Me.txtTau1_Initial.Name = "txtTau1_Initial"
        Me.txtTau1_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTau1_Initial.Size = New System.Drawing.Size(81, 20)
        Me.txtTau1_Initial.TabIndex = 17
        Me.txtTau1_Initial.Text = "2"
        '
        'checkTau1_Fit
        '
        Me.checkTau1_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkTau1_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTau1_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTau1_Fit.Location = New System.Drawing.Point(27, 375)
        Me.checkTau1_Fit.Name = "checkTau1_Fit"
        Me.checkTau1_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTau1_Fit.Size = New System.Drawing.Size(55, 18)
        Me.checkTau1_Fit.TabIndex = 16
        Me.checkTau1_Fit.Text = "tau1"
        Me.checkTau1_Fit.UseVisualStyleBackColor = False
        '
        'txtTau2_Final
        '
        Me.txtTau2_Final.AcceptsReturn = True
        Me.txtTau2_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtTau2_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTau2_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTau2_Final.Location = New System.Drawing.Point(176, 403)
        Me.txtTau2_Final.MaxLength = 0
        Me.txtTau2_Final.Name = "txtTau2_Final"
        Me.txtTau2_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTau2_Final.Size = New System.Drawing.Size(81, 20)
        Me.txtTau2_Final.TabIndex = 21
        Me.txtTau2_Final.TabStop = False
        '
        'txtTau2_Initial
        '
        Me.txtTau2_Initial.AcceptsReturn = True
        Me.txtTau2_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtTau2_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTau2_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTau2_Initial.Location = New System.Drawing.Point(88, 403)
        Me.txtTau2_Initial.MaxLength = 0
        Me.txtTau2_Initial.Name = "txtTau2_Initial"
        Me.txtTau2_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTau2_Initial.Size = New System.Drawing.Size(81, 20)
        Me.txtTau2_Initial.TabIndex = 20
        Me.txtTau2_Initial.Text = "2"
        '
        'checkTau2_Fit
        '
        Me.checkTau2_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkTau2_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTau2_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTau2_Fit.Location = New System.Drawing.Point(27, 403)
        Me.checkTau2_Fit.Name = "checkTau2_Fit"
        Me.checkTau2_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTau2_Fit.Size = New System.Drawing.Size(55, 18)
        Me.checkTau2_Fit.TabIndex = 19
        Me.checkTau2_Fit.Text = "tau2"
        Me.checkTau2_Fit.UseVisualStyleBackColor = False
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Info
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(4, 451)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(65, 25)
        Me.cmdCalculate.TabIndex = 23
        Me.cmdCalculate.Text = "calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Info
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(148, 451)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(65, 25)
        Me.cmdAccept.TabIndex = 25
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.SystemColors.Control
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture3.Image = CType(resources.GetObject("Picture3.Image"), System.Drawing.Image)
        Me.Picture3.Location = New System.Drawing.Point(128, 27)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(129, 138)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 2
        Me.Picture3.TabStop = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(1, 27)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(129, 138)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 1
        Me.Picture2.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.Transparent
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(1, 160)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(264, 78)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Picture1.TabIndex = 4
        Me.Picture1.TabStop = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(344, 80)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(57, 25)
        Me.cmdValidate.TabIndex = 3
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'lbl_Info
        '
        Me.lbl_Info.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Info.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Info.Location = New System.Drawing.Point(32, 238)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Info.Size = New System.Drawing.Size(209, 13)
        Me.lbl_Info.TabIndex = 5
        Me.lbl_Info.Text = "Start fit with one exponential: alpha = 1 or 0."
        '
        'lbl_Info_Units
        '
        Me.lbl_Info_Units.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info_Units.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Info_Units.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Info_Units.Location = New System.Drawing.Point(64, 432)
        Me.lbl_Info_Units.Name = "lbl_Info_Units"
        Me.lbl_Info_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Info_Units.Size = New System.Drawing.Size(153, 17)
        Me.lbl_Info_Units.TabIndex = 22
        Me.lbl_Info_Units.Text = "all values in graph units (edit)"
        '
        'lbl_colonne
        '
        Me.lbl_colonne.BackColor = System.Drawing.Color.Transparent
        Me.lbl_colonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_colonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_colonne.Location = New System.Drawing.Point(28, 272)
        Me.lbl_colonne.Name = "lbl_colonne"
        Me.lbl_colonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_colonne.Size = New System.Drawing.Size(217, 17)
        Me.lbl_colonne.TabIndex = 6
        Me.lbl_colonne.Text = "fit                  initial                     result"
        '
        'lbl_Title
        '
        Me.lbl_Title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Title.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Title.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Title.Location = New System.Drawing.Point(43, 2)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Title.Size = New System.Drawing.Size(202, 33)
        Me.lbl_Title.TabIndex = 0
        Me.lbl_Title.Text = "bi-exponential fit"
        '
        'CheckAll
        '
        Me.CheckAll.BackColor = System.Drawing.SystemColors.Control
        Me.CheckAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAll.Location = New System.Drawing.Point(4, 256)
        Me.CheckAll.Name = "CheckAll"
        Me.CheckAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckAll.Size = New System.Drawing.Size(117, 17)
        Me.CheckAll.TabIndex = 27
        Me.CheckAll.Text = "Select/Unselect all"
        Me.CheckAll.UseVisualStyleBackColor = False
        '
        'frmGEN_Fit_BiExp
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(272, 481)
        Me.Controls.Add(Me.CheckAll)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.cmddefault)
        Me.Controls.Add(Me.checkAlpha_Fit)
        Me.Controls.Add(Me.txtAlpha_Initial)
        Me.Controls.Add(Me.txtAlpha_Final)
        Me.Controls.Add(Me.txtYinf_Final)
        Me.Controls.Add(Me.txtYo_Final)
        Me.Controls.Add(Me.txtYinf_Initial)
        Me.Controls.Add(Me.txtYo_Initial)
        Me.Controls.Add(Me.checkYinf_Fit)
        Me.Controls.Add(Me.checkYo_Fit)
        Me.Controls.Add(Me.txtTau1_Final)
        Me.Controls.Add(Me.txtTau1_Initial)
        Me.Controls.Add(Me.checkTau1_Fit)
        Me.Controls.Add(Me.txtTau2_Final)
        Me.Controls.Add(Me.txtTau2_Initial)
        Me.Controls.Add(Me.checkTau2_Fit)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.Picture3)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.lbl_Info)
        Me.Controls.Add(Me.lbl_Info_Units)
        Me.Controls.Add(Me.lbl_colonne)
        Me.Controls.Add(Me.lbl_Title)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Fit_BiExp"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "26"
        Me.Text = "frmindex "
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CheckAll As System.Windows.Forms.CheckBox
#End Region
End Class
