<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicMgmt_Admin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicMgmt_Admin))
        Me.SetMasterPassButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.MaxNbComputersTextBox = New System.Windows.Forms.TextBox()
        Me.AdminPassTextBox = New System.Windows.Forms.TextBox()
        Me.VersionOfQuaridorComboBox = New System.Windows.Forms.ComboBox()
        Me.LicenseTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.ReadOnlyModeCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxOther = New System.Windows.Forms.TextBox()
        Me.RadioButtonOther = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GeneratePasswordButton = New System.Windows.Forms.Button()
        Me.CPUIdButton = New System.Windows.Forms.Button()
        Me.ButtonCreateUser = New System.Windows.Forms.Button()
        Me.ButtonGetModules = New System.Windows.Forms.Button()
        Me.GetComputerList = New System.Windows.Forms.Button()
        Me.SetComputerList = New System.Windows.Forms.Button()
        Me.ButtonSetModules = New System.Windows.Forms.Button()
        Me.CheckedListBoxComputers = New System.Windows.Forms.CheckedListBox()
        Me.CheckedListBoxModules = New System.Windows.Forms.CheckedListBox()
        Me.ButtonUpdatePassword = New System.Windows.Forms.Button()
        Me.ButtonDeleteUser = New System.Windows.Forms.Button()
        Me.CheckBoxOfflinePassword = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SetMasterPassButton
        '
        Me.SetMasterPassButton.Location = New System.Drawing.Point(238, 12)
        Me.SetMasterPassButton.Margin = New System.Windows.Forms.Padding(2)
        Me.SetMasterPassButton.Name = "SetMasterPassButton"
        Me.SetMasterPassButton.Size = New System.Drawing.Size(198, 40)
        Me.SetMasterPassButton.TabIndex = 0
        Me.SetMasterPassButton.Text = "Set Admin Password"
        Me.SetMasterPassButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Login or Email Address:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 106)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 208)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Max Number of Computers:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(138, 279)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Version of QUARIDOR:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(175, 322)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "License Type:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 495)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 17)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Admin Password:"
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Location = New System.Drawing.Point(38, 68)
        Me.UserNameTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.UserNameTextBox.Size = New System.Drawing.Size(356, 23)
        Me.UserNameTextBox.TabIndex = 8
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(39, 131)
        Me.PasswordTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(284, 23)
        Me.PasswordTextBox.TabIndex = 9
        '
        'MaxNbComputersTextBox
        '
        Me.MaxNbComputersTextBox.Location = New System.Drawing.Point(38, 229)
        Me.MaxNbComputersTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.MaxNbComputersTextBox.Name = "MaxNbComputersTextBox"
        Me.MaxNbComputersTextBox.Size = New System.Drawing.Size(356, 23)
        Me.MaxNbComputersTextBox.TabIndex = 10
        '
        'AdminPassTextBox
        '
        Me.AdminPassTextBox.Location = New System.Drawing.Point(38, 519)
        Me.AdminPassTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.AdminPassTextBox.Name = "AdminPassTextBox"
        Me.AdminPassTextBox.Size = New System.Drawing.Size(192, 23)
        Me.AdminPassTextBox.TabIndex = 11
        '
        'VersionOfQuaridorComboBox
        '
        Me.VersionOfQuaridorComboBox.FormattingEnabled = True
        Me.VersionOfQuaridorComboBox.Items.AddRange(New Object() {"2024", "2022", "2021", "2020", "2019", "2018", "2017", "2016", "2015", "2014", "2013"})
        Me.VersionOfQuaridorComboBox.Location = New System.Drawing.Point(295, 272)
        Me.VersionOfQuaridorComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.VersionOfQuaridorComboBox.Name = "VersionOfQuaridorComboBox"
        Me.VersionOfQuaridorComboBox.Size = New System.Drawing.Size(122, 24)
        Me.VersionOfQuaridorComboBox.TabIndex = 12
        '
        'LicenseTypeComboBox
        '
        Me.LicenseTypeComboBox.FormattingEnabled = True
        Me.LicenseTypeComboBox.Location = New System.Drawing.Point(295, 321)
        Me.LicenseTypeComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.LicenseTypeComboBox.Name = "LicenseTypeComboBox"
        Me.LicenseTypeComboBox.Size = New System.Drawing.Size(122, 24)
        Me.LicenseTypeComboBox.TabIndex = 13
        '
        'ReadOnlyModeCheckBox
        '
        Me.ReadOnlyModeCheckBox.AutoSize = True
        Me.ReadOnlyModeCheckBox.Location = New System.Drawing.Point(140, 365)
        Me.ReadOnlyModeCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnlyModeCheckBox.Name = "ReadOnlyModeCheckBox"
        Me.ReadOnlyModeCheckBox.Size = New System.Drawing.Size(136, 21)
        Me.ReadOnlyModeCheckBox.TabIndex = 14
        Me.ReadOnlyModeCheckBox.Text = "Read Only Mode"
        Me.ReadOnlyModeCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxOther)
        Me.GroupBox1.Controls.Add(Me.RadioButtonOther)
        Me.GroupBox1.Controls.Add(Me.RadioButton12)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 396)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(402, 96)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Length of License (in Month):"
        '
        'TextBoxOther
        '
        Me.TextBoxOther.Enabled = False
        Me.TextBoxOther.Location = New System.Drawing.Point(88, 55)
        Me.TextBoxOther.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxOther.Name = "TextBoxOther"
        Me.TextBoxOther.Size = New System.Drawing.Size(102, 23)
        Me.TextBoxOther.TabIndex = 4
        '
        'RadioButtonOther
        '
        Me.RadioButtonOther.AutoSize = True
        Me.RadioButtonOther.Location = New System.Drawing.Point(8, 54)
        Me.RadioButtonOther.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButtonOther.Name = "RadioButtonOther"
        Me.RadioButtonOther.Size = New System.Drawing.Size(66, 21)
        Me.RadioButtonOther.TabIndex = 3
        Me.RadioButtonOther.Text = "other:"
        Me.RadioButtonOther.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(288, 22)
        Me.RadioButton12.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(95, 21)
        Me.RadioButton12.TabIndex = 2
        Me.RadioButton12.Text = "12 months"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(150, 22)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(87, 21)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "2 months"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 22)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(2)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 21)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "1 month"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GeneratePasswordButton
        '
        Me.GeneratePasswordButton.Location = New System.Drawing.Point(329, 131)
        Me.GeneratePasswordButton.Margin = New System.Windows.Forms.Padding(2)
        Me.GeneratePasswordButton.Name = "GeneratePasswordButton"
        Me.GeneratePasswordButton.Size = New System.Drawing.Size(108, 29)
        Me.GeneratePasswordButton.TabIndex = 16
        Me.GeneratePasswordButton.Text = "Password"
        Me.GeneratePasswordButton.UseVisualStyleBackColor = True
        '
        'CPUIdButton
        '
        Me.CPUIdButton.AutoSize = True
        Me.CPUIdButton.Location = New System.Drawing.Point(278, 504)
        Me.CPUIdButton.Margin = New System.Windows.Forms.Padding(2)
        Me.CPUIdButton.Name = "CPUIdButton"
        Me.CPUIdButton.Size = New System.Drawing.Size(120, 29)
        Me.CPUIdButton.TabIndex = 17
        Me.CPUIdButton.Text = "Show CPU ID"
        Me.CPUIdButton.UseVisualStyleBackColor = True
        '
        'ButtonCreateUser
        '
        Me.ButtonCreateUser.Location = New System.Drawing.Point(18, 551)
        Me.ButtonCreateUser.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonCreateUser.Name = "ButtonCreateUser"
        Me.ButtonCreateUser.Size = New System.Drawing.Size(198, 40)
        Me.ButtonCreateUser.TabIndex = 18
        Me.ButtonCreateUser.Text = "Create User"
        Me.ButtonCreateUser.UseVisualStyleBackColor = True
        '
        'ButtonGetModules
        '
        Me.ButtonGetModules.Location = New System.Drawing.Point(18, 746)
        Me.ButtonGetModules.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonGetModules.Name = "ButtonGetModules"
        Me.ButtonGetModules.Size = New System.Drawing.Size(198, 40)
        Me.ButtonGetModules.TabIndex = 19
        Me.ButtonGetModules.Text = "Get Modules"
        Me.ButtonGetModules.UseVisualStyleBackColor = True
        '
        'GetComputerList
        '
        Me.GetComputerList.Location = New System.Drawing.Point(238, 746)
        Me.GetComputerList.Margin = New System.Windows.Forms.Padding(2)
        Me.GetComputerList.Name = "GetComputerList"
        Me.GetComputerList.Size = New System.Drawing.Size(198, 40)
        Me.GetComputerList.TabIndex = 20
        Me.GetComputerList.Text = "Get Computers"
        Me.GetComputerList.UseVisualStyleBackColor = True
        '
        'SetComputerList
        '
        Me.SetComputerList.Location = New System.Drawing.Point(238, 788)
        Me.SetComputerList.Margin = New System.Windows.Forms.Padding(2)
        Me.SetComputerList.Name = "SetComputerList"
        Me.SetComputerList.Size = New System.Drawing.Size(198, 40)
        Me.SetComputerList.TabIndex = 22
        Me.SetComputerList.Text = "Forget Computers"
        Me.SetComputerList.UseVisualStyleBackColor = True
        '
        'ButtonSetModules
        '
        Me.ButtonSetModules.Location = New System.Drawing.Point(18, 788)
        Me.ButtonSetModules.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonSetModules.Name = "ButtonSetModules"
        Me.ButtonSetModules.Size = New System.Drawing.Size(198, 40)
        Me.ButtonSetModules.TabIndex = 21
        Me.ButtonSetModules.Text = "Set Modules"
        Me.ButtonSetModules.UseVisualStyleBackColor = True
        '
        'CheckedListBoxComputers
        '
        Me.CheckedListBoxComputers.FormattingEnabled = True
        Me.CheckedListBoxComputers.HorizontalScrollbar = True
        Me.CheckedListBoxComputers.Location = New System.Drawing.Point(18, 598)
        Me.CheckedListBoxComputers.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.CheckedListBoxComputers.Name = "CheckedListBoxComputers"
        Me.CheckedListBoxComputers.Size = New System.Drawing.Size(416, 148)
        Me.CheckedListBoxComputers.TabIndex = 41
        '
        'CheckedListBoxModules
        '
        Me.CheckedListBoxModules.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckedListBoxModules.FormattingEnabled = True
        Me.CheckedListBoxModules.Location = New System.Drawing.Point(18, 596)
        Me.CheckedListBoxModules.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.CheckedListBoxModules.Name = "CheckedListBoxModules"
        Me.CheckedListBoxModules.Size = New System.Drawing.Size(414, 148)
        Me.CheckedListBoxModules.TabIndex = 42
        '
        'ButtonUpdatePassword
        '
        Me.ButtonUpdatePassword.AutoSize = True
        Me.ButtonUpdatePassword.Location = New System.Drawing.Point(278, 532)
        Me.ButtonUpdatePassword.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonUpdatePassword.Name = "ButtonUpdatePassword"
        Me.ButtonUpdatePassword.Size = New System.Drawing.Size(129, 29)
        Me.ButtonUpdatePassword.TabIndex = 43
        Me.ButtonUpdatePassword.Text = "Update Password"
        Me.ButtonUpdatePassword.UseVisualStyleBackColor = True
        Me.ButtonUpdatePassword.Visible = False
        '
        'ButtonDeleteUser
        '
        Me.ButtonDeleteUser.AutoSize = True
        Me.ButtonDeleteUser.Location = New System.Drawing.Point(278, 562)
        Me.ButtonDeleteUser.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonDeleteUser.Name = "ButtonDeleteUser"
        Me.ButtonDeleteUser.Size = New System.Drawing.Size(120, 29)
        Me.ButtonDeleteUser.TabIndex = 44
        Me.ButtonDeleteUser.Text = "Delete User"
        Me.ButtonDeleteUser.UseVisualStyleBackColor = True
        Me.ButtonDeleteUser.Visible = False
        '
        'CheckBoxOfflinePassword
        '
        Me.CheckBoxOfflinePassword.AutoSize = True
        Me.CheckBoxOfflinePassword.Location = New System.Drawing.Point(91, 170)
        Me.CheckBoxOfflinePassword.Name = "CheckBoxOfflinePassword"
        Me.CheckBoxOfflinePassword.Size = New System.Drawing.Size(190, 21)
        Me.CheckBoxOfflinePassword.TabIndex = 47
        Me.CheckBoxOfflinePassword.Text = "Click for Offline Password"
        Me.CheckBoxOfflinePassword.UseVisualStyleBackColor = True
        '
        'frmLicMgmt_Admin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(445, 832)
        Me.Controls.Add(Me.CheckBoxOfflinePassword)
        Me.Controls.Add(Me.ButtonDeleteUser)
        Me.Controls.Add(Me.ButtonUpdatePassword)
        Me.Controls.Add(Me.CheckedListBoxModules)
        Me.Controls.Add(Me.CheckedListBoxComputers)
        Me.Controls.Add(Me.SetComputerList)
        Me.Controls.Add(Me.ButtonSetModules)
        Me.Controls.Add(Me.GetComputerList)
        Me.Controls.Add(Me.ButtonGetModules)
        Me.Controls.Add(Me.ButtonCreateUser)
        Me.Controls.Add(Me.CPUIdButton)
        Me.Controls.Add(Me.GeneratePasswordButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ReadOnlyModeCheckBox)
        Me.Controls.Add(Me.LicenseTypeComboBox)
        Me.Controls.Add(Me.VersionOfQuaridorComboBox)
        Me.Controls.Add(Me.AdminPassTextBox)
        Me.Controls.Add(Me.MaxNbComputersTextBox)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.UserNameTextBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SetMasterPassButton)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.Name = "frmLicMgmt_Admin"
        Me.Text = "Admin License"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SetMasterPassButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents UserNameTextBox As TextBox
    Friend WithEvents PasswordTextBox As TextBox
    Friend WithEvents MaxNbComputersTextBox As TextBox
    Friend WithEvents AdminPassTextBox As TextBox
    Friend WithEvents VersionOfQuaridorComboBox As ComboBox
    Friend WithEvents LicenseTypeComboBox As ComboBox
    Friend WithEvents ReadOnlyModeCheckBox As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton12 As RadioButton
    Friend WithEvents RadioButtonOther As RadioButton
    Friend WithEvents TextBoxOther As TextBox
    Friend WithEvents GeneratePasswordButton As Button
    Friend WithEvents CPUIdButton As Button
    Friend WithEvents ButtonCreateUser As Button
    Friend WithEvents ButtonGetModules As Button
    Friend WithEvents GetComputerList As Button
    Friend WithEvents SetComputerList As Button
    Friend WithEvents ButtonSetModules As Button
    Friend WithEvents CheckedListBoxComputers As CheckedListBox
    Friend WithEvents CheckedListBoxModules As CheckedListBox
    Friend WithEvents ButtonUpdatePassword As Button
    Friend WithEvents ButtonDeleteUser As Button
    Friend WithEvents CheckBoxOfflinePassword As CheckBox
End Class
