<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicMgmt_MasterPass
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicMgmt_MasterPass))
        Me.LabelChangeUser = New System.Windows.Forms.Label()
        Me.LabelAdmin = New System.Windows.Forms.Label()
        Me.UserPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.AdminOldPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.AdminNewPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.ChangeUserPasswordButton = New System.Windows.Forms.Button()
        Me.ChangeAdminPasswordButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelChangeUser
        '
        Me.LabelChangeUser.AutoSize = True
        Me.LabelChangeUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChangeUser.Location = New System.Drawing.Point(22, 25)
        Me.LabelChangeUser.Name = "LabelChangeUser"
        Me.LabelChangeUser.Size = New System.Drawing.Size(178, 17)
        Me.LabelChangeUser.TabIndex = 0
        Me.LabelChangeUser.Text = "Change user password:"
        '
        'LabelAdmin
        '
        Me.LabelAdmin.AutoSize = True
        Me.LabelAdmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAdmin.Location = New System.Drawing.Point(22, 168)
        Me.LabelAdmin.Name = "LabelAdmin"
        Me.LabelAdmin.Size = New System.Drawing.Size(190, 17)
        Me.LabelAdmin.TabIndex = 1
        Me.LabelAdmin.Text = "Change Admin password:"
        '
        'UserPasswordTextBox
        '
        Me.UserPasswordTextBox.Location = New System.Drawing.Point(26, 52)
        Me.UserPasswordTextBox.Name = "UserPasswordTextBox"
        Me.UserPasswordTextBox.Size = New System.Drawing.Size(390, 23)
        Me.UserPasswordTextBox.TabIndex = 2
        '
        'AdminOldPasswordTextBox
        '
        Me.AdminOldPasswordTextBox.Location = New System.Drawing.Point(26, 195)
        Me.AdminOldPasswordTextBox.Name = "AdminOldPasswordTextBox"
        Me.AdminOldPasswordTextBox.Size = New System.Drawing.Size(390, 23)
        Me.AdminOldPasswordTextBox.TabIndex = 3
        Me.AdminOldPasswordTextBox.Text = "Old admin password"
        '
        'AdminNewPasswordTextBox
        '
        Me.AdminNewPasswordTextBox.Location = New System.Drawing.Point(26, 237)
        Me.AdminNewPasswordTextBox.Name = "AdminNewPasswordTextBox"
        Me.AdminNewPasswordTextBox.Size = New System.Drawing.Size(390, 23)
        Me.AdminNewPasswordTextBox.TabIndex = 4
        Me.AdminNewPasswordTextBox.Text = "New admin password"
        '
        'ChangeUserPasswordButton
        '
        Me.ChangeUserPasswordButton.Location = New System.Drawing.Point(26, 88)
        Me.ChangeUserPasswordButton.Name = "ChangeUserPasswordButton"
        Me.ChangeUserPasswordButton.Size = New System.Drawing.Size(390, 35)
        Me.ChangeUserPasswordButton.TabIndex = 5
        Me.ChangeUserPasswordButton.Text = "Change user main password"
        Me.ChangeUserPasswordButton.UseVisualStyleBackColor = True
        '
        'ChangeAdminPasswordButton
        '
        Me.ChangeAdminPasswordButton.Location = New System.Drawing.Point(26, 281)
        Me.ChangeAdminPasswordButton.Name = "ChangeAdminPasswordButton"
        Me.ChangeAdminPasswordButton.Size = New System.Drawing.Size(390, 35)
        Me.ChangeAdminPasswordButton.TabIndex = 6
        Me.ChangeAdminPasswordButton.Text = "Change admin password"
        Me.ChangeAdminPasswordButton.UseVisualStyleBackColor = True
        '
        'frmLicMgmt_MasterPass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(436, 329)
        Me.Controls.Add(Me.ChangeAdminPasswordButton)
        Me.Controls.Add(Me.ChangeUserPasswordButton)
        Me.Controls.Add(Me.AdminNewPasswordTextBox)
        Me.Controls.Add(Me.AdminOldPasswordTextBox)
        Me.Controls.Add(Me.UserPasswordTextBox)
        Me.Controls.Add(Me.LabelAdmin)
        Me.Controls.Add(Me.LabelChangeUser)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmLicMgmt_MasterPass"
        Me.Text = "frmLicMgmt_MasterPass_new"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelChangeUser As Label
    Friend WithEvents LabelAdmin As Label
    Friend WithEvents UserPasswordTextBox As TextBox
    Friend WithEvents AdminOldPasswordTextBox As TextBox
    Friend WithEvents AdminNewPasswordTextBox As TextBox
    Friend WithEvents ChangeUserPasswordButton As Button
    Friend WithEvents ChangeAdminPasswordButton As Button
End Class
