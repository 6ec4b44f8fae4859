<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Login
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
	Public WithEvents txtLogin As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents lblEnterLogin As System.Windows.Forms.Label
	Public WithEvents _lblLabels_0 As System.Windows.Forms.Label
	Public WithEvents _lblLabels_1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Login))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtLogin = New System.Windows.Forms.TextBox()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdExit = New System.Windows.Forms.Button()
		Me.txtPassword = New System.Windows.Forms.TextBox()
		Me.lblEnterLogin = New System.Windows.Forms.Label()
		Me._lblLabels_0 = New System.Windows.Forms.Label()
		Me._lblLabels_1 = New System.Windows.Forms.Label()
		Me.chkLoginWithEmail = New System.Windows.Forms.CheckBox()
		Me.SuspendLayout()
		'
		'txtLogin
		'
		Me.txtLogin.AcceptsReturn = True
		Me.txtLogin.BackColor = System.Drawing.SystemColors.Window
		Me.txtLogin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLogin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLogin.Location = New System.Drawing.Point(115, 50)
		Me.txtLogin.Margin = New System.Windows.Forms.Padding(4)
		Me.txtLogin.MaxLength = 0
		Me.txtLogin.Name = "txtLogin"
		Me.txtLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLogin.Size = New System.Drawing.Size(228, 22)
		Me.txtLogin.TabIndex = 1
		Me.txtLogin.Text = "Evaluation"
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(63, 150)
		Me.cmdOK.Margin = New System.Windows.Forms.Padding(4)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(101, 32)
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdExit
		'
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(205, 150)
		Me.cmdExit.Margin = New System.Windows.Forms.Padding(4)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(101, 32)
		Me.cmdExit.TabIndex = 5
		Me.cmdExit.Text = "Exit"
		Me.cmdExit.UseVisualStyleBackColor = False
		'
		'txtPassword
		'
		Me.txtPassword.AcceptsReturn = True
		Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPassword.Location = New System.Drawing.Point(115, 82)
		Me.txtPassword.Margin = New System.Windows.Forms.Padding(4)
		Me.txtPassword.MaxLength = 0
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPassword.Size = New System.Drawing.Size(228, 22)
		Me.txtPassword.TabIndex = 3
		'
		'lblEnterLogin
		'
		Me.lblEnterLogin.BackColor = System.Drawing.SystemColors.Control
		Me.lblEnterLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEnterLogin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEnterLogin.Location = New System.Drawing.Point(11, 10)
		Me.lblEnterLogin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblEnterLogin.Name = "lblEnterLogin"
		Me.lblEnterLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEnterLogin.Size = New System.Drawing.Size(311, 31)
		Me.lblEnterLogin.TabIndex = 6
		Me.lblEnterLogin.Text = "txt here"
		'
		'_lblLabels_0
		'
		Me._lblLabels_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabels_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabels_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabels_0.Location = New System.Drawing.Point(9, 52)
		Me._lblLabels_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._lblLabels_0.Name = "_lblLabels_0"
		Me._lblLabels_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabels_0.Size = New System.Drawing.Size(96, 22)
		Me._lblLabels_0.TabIndex = 0
		Me._lblLabels_0.Text = "&Login:"
		'
		'_lblLabels_1
		'
		Me._lblLabels_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabels_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabels_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabels_1.Location = New System.Drawing.Point(9, 84)
		Me._lblLabels_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._lblLabels_1.Name = "_lblLabels_1"
		Me._lblLabels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabels_1.Size = New System.Drawing.Size(96, 22)
		Me._lblLabels_1.TabIndex = 2
		Me._lblLabels_1.Text = "&Password:"
		'
		'chkLoginWithEmail
		'
		Me.chkLoginWithEmail.AutoSize = True
		Me.chkLoginWithEmail.Location = New System.Drawing.Point(63, 122)
		Me.chkLoginWithEmail.Margin = New System.Windows.Forms.Padding(4)
		Me.chkLoginWithEmail.Name = "chkLoginWithEmail"
		Me.chkLoginWithEmail.Size = New System.Drawing.Size(180, 21)
		Me.chkLoginWithEmail.TabIndex = 7
		Me.chkLoginWithEmail.Text = "login with email address"
		Me.chkLoginWithEmail.UseVisualStyleBackColor = True
		'
		'frmGEN_Login
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdExit
		Me.ClientSize = New System.Drawing.Size(375, 197)
		Me.ControlBox = False
		Me.Controls.Add(Me.chkLoginWithEmail)
		Me.Controls.Add(Me.txtLogin)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdExit)
		Me.Controls.Add(Me.txtPassword)
		Me.Controls.Add(Me.lblEnterLogin)
		Me.Controls.Add(Me._lblLabels_0)
		Me.Controls.Add(Me._lblLabels_1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(189, 224)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGEN_Login"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Login"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public lblLabels() As System.Windows.Forms.Label
	Private WithEvents chkLoginWithEmail As System.Windows.Forms.CheckBox
#End Region 
End Class
