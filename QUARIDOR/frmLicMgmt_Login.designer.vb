<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicMgmt_Login
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicMgmt_Login))
        Me.AdminTile = New System.Windows.Forms.Button()
        Me.QuitTile = New System.Windows.Forms.Button()
        Me.LoginTile = New System.Windows.Forms.Button()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxRememberPassword = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'AdminTile
        '
        Me.AdminTile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdminTile.Location = New System.Drawing.Point(282, 76)
        Me.AdminTile.Name = "AdminTile"
        Me.AdminTile.Size = New System.Drawing.Size(154, 45)
        Me.AdminTile.TabIndex = 5
        Me.AdminTile.TabStop = False
        Me.AdminTile.Text = "Admin"
        Me.AdminTile.UseVisualStyleBackColor = True
        Me.AdminTile.Visible = False
        '
        'QuitTile
        '
        Me.QuitTile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuitTile.Location = New System.Drawing.Point(20, 194)
        Me.QuitTile.Name = "QuitTile"
        Me.QuitTile.Size = New System.Drawing.Size(100, 46)
        Me.QuitTile.TabIndex = 4
        Me.QuitTile.Text = "Exit"
        Me.QuitTile.UseVisualStyleBackColor = True
        '
        'LoginTile
        '
        Me.LoginTile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginTile.Location = New System.Drawing.Point(148, 194)
        Me.LoginTile.Name = "LoginTile"
        Me.LoginTile.Size = New System.Drawing.Size(288, 46)
        Me.LoginTile.TabIndex = 3
        Me.LoginTile.Text = "Activate License"
        Me.LoginTile.UseVisualStyleBackColor = True
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameTextBox.Location = New System.Drawing.Point(20, 42)
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.UserNameTextBox.Size = New System.Drawing.Size(415, 30)
        Me.UserNameTextBox.TabIndex = 1
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordTextBox.Location = New System.Drawing.Point(20, 122)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(415, 28)
        Me.PasswordTextBox.TabIndex = 2
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.AutoSize = True
        Me.lblEmailAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailAddress.Location = New System.Drawing.Point(15, 16)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(59, 22)
        Me.lblEmailAddress.TabIndex = 5
        Me.lblEmailAddress.Text = "Login:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 22)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Password:"
        '
        'CheckBoxRememberPassword
        '
        Me.CheckBoxRememberPassword.AutoSize = True
        Me.CheckBoxRememberPassword.Checked = True
        Me.CheckBoxRememberPassword.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRememberPassword.Location = New System.Drawing.Point(20, 159)
        Me.CheckBoxRememberPassword.Name = "CheckBoxRememberPassword"
        Me.CheckBoxRememberPassword.Size = New System.Drawing.Size(205, 26)
        Me.CheckBoxRememberPassword.TabIndex = 7
        Me.CheckBoxRememberPassword.Text = "Remember password"
        Me.CheckBoxRememberPassword.UseVisualStyleBackColor = True
        '
        'frmLicMgmt_Login
        '
        Me.AcceptButton = Me.LoginTile
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(452, 249)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBoxRememberPassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblEmailAddress)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.UserNameTextBox)
        Me.Controls.Add(Me.LoginTile)
        Me.Controls.Add(Me.QuitTile)
        Me.Controls.Add(Me.AdminTile)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicMgmt_Login"
        Me.Padding = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "QUARIDOR activation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AdminTile As System.Windows.Forms.Button
    Friend WithEvents QuitTile As System.Windows.Forms.Button
    Friend WithEvents LoginTile As System.Windows.Forms.Button
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBoxRememberPassword As System.Windows.Forms.CheckBox
End Class
