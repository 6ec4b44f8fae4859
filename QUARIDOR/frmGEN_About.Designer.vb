<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_About
#Region "Code généré par le Concepteur Windows Form "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
        'Ajoutez tout code d'initialisation après l'appel InitializeComponent
        Dim Line1_Controls As Object()
        Dim _Line1_Index As Object() = Nothing
        Line1_Controls = GEN_Fonctions.InitArray(Me, "_Line1_", _Line1_Index)
        ReDim Line1(Line1_Controls.Length - 1)
        Array.Copy(Line1_Controls, Line1, Line1.Length)
        Me.MdiParent = QUARIDOR.frmGEN_Main
        QUARIDOR.frmGEN_Main.Show()
    End Sub
    'Form écrase la méthode Dispose pour nettoyer la liste des composants.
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
    Public WithEvents LogoTalrivikPictBox As System.Windows.Forms.PictureBox
    Public WithEvents CmdGo As System.Windows.Forms.Button
    Public WithEvents Txt_Password As System.Windows.Forms.TextBox
    Public WithEvents Txt_login As System.Windows.Forms.TextBox
    Public WithEvents cmdCustomize As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdSysInfo As System.Windows.Forms.Button
    Public WithEvents Label_password As System.Windows.Forms.Label
    Public WithEvents Label_Login As System.Windows.Forms.Label
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_About))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me._Line1_1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me._Line1_0 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LogoTalrivikPictBox = New System.Windows.Forms.PictureBox()
        Me.CmdGo = New System.Windows.Forms.Button()
        Me.Txt_Password = New System.Windows.Forms.TextBox()
        Me.Txt_login = New System.Windows.Forms.TextBox()
        Me.cmdCustomize = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdSysInfo = New System.Windows.Forms.Button()
        Me.Label_password = New System.Windows.Forms.Label()
        Me.Label_Login = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblDisclaimer = New System.Windows.Forms.Label()
        Me.chkLoginWithEmail = New System.Windows.Forms.CheckBox()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.LinkLabelWebsite = New System.Windows.Forms.LinkLabel()
        Me.ButtonUpdateLicense = New System.Windows.Forms.Button()
        CType(Me.LogoTalrivikPictBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Line1_1, Me._Line1_0})
        Me.ShapeContainer1.Size = New System.Drawing.Size(411, 301)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        '_Line1_1
        '
        Me._Line1_1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Line1_1.Name = "_Line1_1"
        Me._Line1_1.X1 = 16
        Me._Line1_1.X2 = 400
        Me._Line1_1.Y1 = 162
        Me._Line1_1.Y2 = 162
        '
        '_Line1_0
        '
        Me._Line1_0.BorderColor = System.Drawing.Color.White
        Me._Line1_0.BorderWidth = 2
        Me._Line1_0.Name = "_Line1_0"
        Me._Line1_0.X1 = 16
        Me._Line1_0.X2 = 400
        Me._Line1_0.Y1 = 162
        Me._Line1_0.Y2 = 162
        '
        'LogoTalrivikPictBox
        '
        Me.LogoTalrivikPictBox.BackColor = System.Drawing.SystemColors.Control
        Me.LogoTalrivikPictBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LogoTalrivikPictBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LogoTalrivikPictBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LogoTalrivikPictBox.Image = CType(resources.GetObject("LogoTalrivikPictBox.Image"), System.Drawing.Image)
        Me.LogoTalrivikPictBox.Location = New System.Drawing.Point(14, 17)
        Me.LogoTalrivikPictBox.Name = "LogoTalrivikPictBox"
        Me.LogoTalrivikPictBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LogoTalrivikPictBox.Size = New System.Drawing.Size(73, 73)
        Me.LogoTalrivikPictBox.TabIndex = 7
        Me.LogoTalrivikPictBox.TabStop = False
        '
        'CmdGo
        '
        Me.CmdGo.BackColor = System.Drawing.SystemColors.Control
        Me.CmdGo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdGo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdGo.Location = New System.Drawing.Point(360, 248)
        Me.CmdGo.Name = "CmdGo"
        Me.CmdGo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdGo.Size = New System.Drawing.Size(41, 33)
        Me.CmdGo.TabIndex = 14
        Me.CmdGo.Text = "go"
        Me.CmdGo.UseVisualStyleBackColor = False
        '
        'Txt_Password
        '
        Me.Txt_Password.AcceptsReturn = True
        Me.Txt_Password.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_Password.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_Password.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_Password.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt_Password.Location = New System.Drawing.Point(216, 272)
        Me.Txt_Password.MaxLength = 0
        Me.Txt_Password.Name = "Txt_Password"
        Me.Txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_Password.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_Password.Size = New System.Drawing.Size(121, 20)
        Me.Txt_Password.TabIndex = 13
        Me.Txt_Password.Text = "Text1"
        '
        'Txt_login
        '
        Me.Txt_login.AcceptsReturn = True
        Me.Txt_login.BackColor = System.Drawing.SystemColors.Window
        Me.Txt_login.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Txt_login.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Txt_login.Location = New System.Drawing.Point(216, 240)
        Me.Txt_login.MaxLength = 0
        Me.Txt_login.Name = "Txt_login"
        Me.Txt_login.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Txt_login.Size = New System.Drawing.Size(121, 20)
        Me.Txt_login.TabIndex = 12
        Me.Txt_login.Text = "Text1"
        '
        'cmdCustomize
        '
        Me.cmdCustomize.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCustomize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCustomize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCustomize.Location = New System.Drawing.Point(8, 248)
        Me.cmdCustomize.Name = "cmdCustomize"
        Me.cmdCustomize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCustomize.Size = New System.Drawing.Size(97, 33)
        Me.cmdCustomize.TabIndex = 11
        Me.cmdCustomize.Text = "update login"
        Me.cmdCustomize.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(304, 134)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(98, 23)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Tag = "OK"
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdSysInfo
        '
        Me.cmdSysInfo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSysInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSysInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSysInfo.Location = New System.Drawing.Point(304, 105)
        Me.cmdSysInfo.Name = "cmdSysInfo"
        Me.cmdSysInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSysInfo.Size = New System.Drawing.Size(97, 23)
        Me.cmdSysInfo.TabIndex = 5
        Me.cmdSysInfo.Tag = "Infos &système..."
        Me.cmdSysInfo.Text = "system info"
        Me.cmdSysInfo.UseVisualStyleBackColor = False
        '
        'Label_password
        '
        Me.Label_password.BackColor = System.Drawing.SystemColors.Control
        Me.Label_password.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_password.ForeColor = System.Drawing.Color.Black
        Me.Label_password.Location = New System.Drawing.Point(128, 272)
        Me.Label_password.Name = "Label_password"
        Me.Label_password.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_password.Size = New System.Drawing.Size(73, 19)
        Me.Label_password.TabIndex = 15
        Me.Label_password.Tag = "Description de l'application"
        Me.Label_password.Text = "password"
        '
        'Label_Login
        '
        Me.Label_Login.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Login.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Login.ForeColor = System.Drawing.Color.Black
        Me.Label_Login.Location = New System.Drawing.Point(128, 240)
        Me.Label_Login.Name = "Label_Login"
        Me.Label_Login.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Login.Size = New System.Drawing.Size(73, 19)
        Me.Label_Login.TabIndex = 10
        Me.Label_Login.Tag = "Description de l'application"
        Me.Label_Login.Text = "login"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial Black", 16.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(94, 10)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(225, 32)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Tag = "Titre de l'application"
        Me.lblTitle.Text = "QUARIDOR"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(97, 42)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(63, 13)
        Me.lblVersion.TabIndex = 3
        Me.lblVersion.Tag = "Version"
        Me.lblVersion.Text = "Version 0.9 "
        '
        'lblDisclaimer
        '
        Me.lblDisclaimer.AutoSize = True
        Me.lblDisclaimer.BackColor = System.Drawing.SystemColors.Control
        Me.lblDisclaimer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisclaimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisclaimer.ForeColor = System.Drawing.Color.Black
        Me.lblDisclaimer.Location = New System.Drawing.Point(17, 176)
        Me.lblDisclaimer.Name = "lblDisclaimer"
        Me.lblDisclaimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisclaimer.Size = New System.Drawing.Size(80, 15)
        Me.lblDisclaimer.TabIndex = 7
        Me.lblDisclaimer.Tag = "Avertissement: ..."
        Me.lblDisclaimer.Text = "Warning: ..."
        '
        'chkLoginWithEmail
        '
        Me.chkLoginWithEmail.AutoSize = True
        Me.chkLoginWithEmail.Location = New System.Drawing.Point(264, 217)
        Me.chkLoginWithEmail.Name = "chkLoginWithEmail"
        Me.chkLoginWithEmail.Size = New System.Drawing.Size(137, 17)
        Me.chkLoginWithEmail.TabIndex = 9
        Me.chkLoginWithEmail.Text = "login with email address"
        Me.chkLoginWithEmail.UseVisualStyleBackColor = True
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Location = New System.Drawing.Point(13, 110)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(50, 13)
        Me.lblCopyright.TabIndex = 4
        Me.lblCopyright.Text = "copyright"
        '
        'LinkLabelWebsite
        '
        Me.LinkLabelWebsite.AutoSize = True
        Me.LinkLabelWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelWebsite.Location = New System.Drawing.Point(301, 23)
        Me.LinkLabelWebsite.Name = "LinkLabelWebsite"
        Me.LinkLabelWebsite.Size = New System.Drawing.Size(96, 16)
        Me.LinkLabelWebsite.TabIndex = 2
        Me.LinkLabelWebsite.TabStop = True
        Me.LinkLabelWebsite.Text = "www.northwind.example"
        '
        'ButtonUpdateLicense
        '
        Me.ButtonUpdateLicense.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUpdateLicense.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonUpdateLicense.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonUpdateLicense.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonUpdateLicense.Location = New System.Drawing.Point(304, 168)
        Me.ButtonUpdateLicense.Name = "ButtonUpdateLicense"
        Me.ButtonUpdateLicense.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonUpdateLicense.Size = New System.Drawing.Size(98, 23)
        Me.ButtonUpdateLicense.TabIndex = 8
        Me.ButtonUpdateLicense.Tag = "OK"
        Me.ButtonUpdateLicense.Text = "Update license"
        Me.ButtonUpdateLicense.UseVisualStyleBackColor = False
        '
        'frmGEN_About
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(411, 301)
        Me.Controls.Add(Me.ButtonUpdateLicense)
        Me.Controls.Add(Me.LinkLabelWebsite)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.chkLoginWithEmail)
        Me.Controls.Add(Me.LogoTalrivikPictBox)
        Me.Controls.Add(Me.CmdGo)
        Me.Controls.Add(Me.Txt_Password)
        Me.Controls.Add(Me.Txt_login)
        Me.Controls.Add(Me.cmdCustomize)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdSysInfo)
        Me.Controls.Add(Me.Label_password)
        Me.Controls.Add(Me.Label_Login)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblDisclaimer)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_About"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "73"
        Me.Text = "About"
        CType(Me.LogoTalrivikPictBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents chkLoginWithEmail As System.Windows.Forms.CheckBox
    Private WithEvents lblCopyright As System.Windows.Forms.Label
    Private WithEvents LinkLabelWebsite As System.Windows.Forms.LinkLabel
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblDisclaimer As System.Windows.Forms.Label
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public Line1() As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents _Line1_1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents _Line1_0 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents ButtonUpdateLicense As Button
#End Region
End Class
