<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Preferences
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
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents cmdOpenFolder As System.Windows.Forms.Button
    Public WithEvents Check_AutoSaveKeepFile As System.Windows.Forms.CheckBox
    Public WithEvents Text_AutoSaveDir As System.Windows.Forms.TextBox
    Public WithEvents Check_AutoSave As System.Windows.Forms.CheckBox
    Public WithEvents cboUnit_AutoSave As System.Windows.Forms.ComboBox
    Public WithEvents lbl_AutoSaveDirectory As System.Windows.Forms.Label
    Public WithEvents Frame_AutoSave As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSaveOpenedProjectWhileSaveAs = New System.Windows.Forms.CheckBox()
        Me.chkShowRedundantFrames = New System.Windows.Forms.CheckBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.Frame_AutoSave = New System.Windows.Forms.GroupBox()
        Me.text_AutoSave = New System.Windows.Forms.NumericUpDown()
        Me.cmdOpenFolder = New System.Windows.Forms.Button()
        Me.Check_AutoSaveKeepFile = New System.Windows.Forms.CheckBox()
        Me.Text_AutoSaveDir = New System.Windows.Forms.TextBox()
        Me.Check_AutoSave = New System.Windows.Forms.CheckBox()
        Me.cboUnit_AutoSave = New System.Windows.Forms.ComboBox()
        Me.lbl_AutoSaveDirectory = New System.Windows.Forms.Label()
        Me.chkCheckForNewVersion = New System.Windows.Forms.CheckBox()
        Me.chkShowToolBar = New System.Windows.Forms.CheckBox()
        Me.chkShowStatusBar = New System.Windows.Forms.CheckBox()
        Me.chkDisableCheckUpdates = New System.Windows.Forms.CheckBox()
        Me.lblRestoreWarnings = New System.Windows.Forms.Label()
        Me.btnRestoreWarnings = New System.Windows.Forms.Button()
        Me.LabelAppearance = New System.Windows.Forms.Label()
        Me.CheckBoxLight = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDark = New System.Windows.Forms.CheckBox()
        Me.Frame_AutoSave.SuspendLayout()
        CType(Me.text_AutoSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSaveOpenedProjectWhileSaveAs
        '
        Me.chkSaveOpenedProjectWhileSaveAs.AutoSize = True
        Me.chkSaveOpenedProjectWhileSaveAs.Location = New System.Drawing.Point(15, 130)
        Me.chkSaveOpenedProjectWhileSaveAs.Name = "chkSaveOpenedProjectWhileSaveAs"
        Me.chkSaveOpenedProjectWhileSaveAs.Size = New System.Drawing.Size(344, 20)
        Me.chkSaveOpenedProjectWhileSaveAs.TabIndex = 18
        Me.chkSaveOpenedProjectWhileSaveAs.Text = "Ask to save project under old name when ""saving as"""
        Me.ToolTip1.SetToolTip(Me.chkSaveOpenedProjectWhileSaveAs, "to save the open project with its old name before opening the window to save as")
        Me.chkSaveOpenedProjectWhileSaveAs.UseVisualStyleBackColor = True
        '
        'chkShowRedundantFrames
        '
        Me.chkShowRedundantFrames.AutoSize = True
        Me.chkShowRedundantFrames.Location = New System.Drawing.Point(15, 156)
        Me.chkShowRedundantFrames.Name = "chkShowRedundantFrames"
        Me.chkShowRedundantFrames.Size = New System.Drawing.Size(181, 20)
        Me.chkShowRedundantFrames.TabIndex = 19
        Me.chkShowRedundantFrames.Text = "Show redundant shortcuts"
        Me.ToolTip1.SetToolTip(Me.chkShowRedundantFrames, "will show/hide frames in some windows offering shortcuts to load data, fit, edit, e" &
        "tc...")
        Me.chkShowRedundantFrames.UseVisualStyleBackColor = True
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(642, 335)
        Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(108, 31)
        Me.cmdValidate.TabIndex = 8
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'Frame_AutoSave
        '
        Me.Frame_AutoSave.BackColor = System.Drawing.SystemColors.Control
        Me.Frame_AutoSave.Controls.Add(Me.text_AutoSave)
        Me.Frame_AutoSave.Controls.Add(Me.cmdOpenFolder)
        Me.Frame_AutoSave.Controls.Add(Me.Check_AutoSaveKeepFile)
        Me.Frame_AutoSave.Controls.Add(Me.Text_AutoSaveDir)
        Me.Frame_AutoSave.Controls.Add(Me.Check_AutoSave)
        Me.Frame_AutoSave.Controls.Add(Me.cboUnit_AutoSave)
        Me.Frame_AutoSave.Controls.Add(Me.lbl_AutoSaveDirectory)
        Me.Frame_AutoSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame_AutoSave.Location = New System.Drawing.Point(13, 217)
        Me.Frame_AutoSave.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame_AutoSave.Name = "Frame_AutoSave"
        Me.Frame_AutoSave.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame_AutoSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame_AutoSave.Size = New System.Drawing.Size(588, 174)
        Me.Frame_AutoSave.TabIndex = 0
        Me.Frame_AutoSave.TabStop = False
        Me.Frame_AutoSave.Text = "Autosave settings"
        '
        'text_AutoSave
        '
        Me.text_AutoSave.Location = New System.Drawing.Point(93, 49)
        Me.text_AutoSave.Margin = New System.Windows.Forms.Padding(4)
        Me.text_AutoSave.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.text_AutoSave.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.text_AutoSave.Name = "text_AutoSave"
        Me.text_AutoSave.Size = New System.Drawing.Size(69, 22)
        Me.text_AutoSave.TabIndex = 10
        Me.text_AutoSave.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdOpenFolder
        '
        Me.cmdOpenFolder.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpenFolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpenFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpenFolder.Location = New System.Drawing.Point(491, 138)
        Me.cmdOpenFolder.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOpenFolder.Name = "cmdOpenFolder"
        Me.cmdOpenFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpenFolder.Size = New System.Drawing.Size(76, 26)
        Me.cmdOpenFolder.TabIndex = 9
        Me.cmdOpenFolder.Text = "Open"
        Me.cmdOpenFolder.UseVisualStyleBackColor = False
        '
        'Check_AutoSaveKeepFile
        '
        Me.Check_AutoSaveKeepFile.AutoSize = True
        Me.Check_AutoSaveKeepFile.BackColor = System.Drawing.SystemColors.Control
        Me.Check_AutoSaveKeepFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_AutoSaveKeepFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_AutoSaveKeepFile.Location = New System.Drawing.Point(11, 89)
        Me.Check_AutoSaveKeepFile.Margin = New System.Windows.Forms.Padding(4)
        Me.Check_AutoSaveKeepFile.Name = "Check_AutoSaveKeepFile"
        Me.Check_AutoSaveKeepFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_AutoSaveKeepFile.Size = New System.Drawing.Size(255, 20)
        Me.Check_AutoSaveKeepFile.TabIndex = 5
        Me.Check_AutoSaveKeepFile.Text = "keep auto-saved project when closing"
        Me.Check_AutoSaveKeepFile.UseVisualStyleBackColor = False
        '
        'Text_AutoSaveDir
        '
        Me.Text_AutoSaveDir.AcceptsReturn = True
        Me.Text_AutoSaveDir.BackColor = System.Drawing.SystemColors.Window
        Me.Text_AutoSaveDir.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_AutoSaveDir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_AutoSaveDir.Location = New System.Drawing.Point(11, 138)
        Me.Text_AutoSaveDir.Margin = New System.Windows.Forms.Padding(4)
        Me.Text_AutoSaveDir.MaxLength = 0
        Me.Text_AutoSaveDir.Name = "Text_AutoSaveDir"
        Me.Text_AutoSaveDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text_AutoSaveDir.Size = New System.Drawing.Size(459, 22)
        Me.Text_AutoSaveDir.TabIndex = 7
        Me.Text_AutoSaveDir.TabStop = False
        Me.Text_AutoSaveDir.Text = "Windows ""Temp"" folder"
        '
        'Check_AutoSave
        '
        Me.Check_AutoSave.BackColor = System.Drawing.SystemColors.Control
        Me.Check_AutoSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_AutoSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_AutoSave.Location = New System.Drawing.Point(11, 25)
        Me.Check_AutoSave.Margin = New System.Windows.Forms.Padding(4)
        Me.Check_AutoSave.Name = "Check_AutoSave"
        Me.Check_AutoSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_AutoSave.Size = New System.Drawing.Size(241, 21)
        Me.Check_AutoSave.TabIndex = 1
        Me.Check_AutoSave.Text = "save project automatically every :"
        Me.Check_AutoSave.UseVisualStyleBackColor = False
        '
        'cboUnit_AutoSave
        '
        Me.cboUnit_AutoSave.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_AutoSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_AutoSave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_AutoSave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_AutoSave.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_AutoSave.Location = New System.Drawing.Point(192, 49)
        Me.cboUnit_AutoSave.Margin = New System.Windows.Forms.Padding(4)
        Me.cboUnit_AutoSave.Name = "cboUnit_AutoSave"
        Me.cboUnit_AutoSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_AutoSave.Size = New System.Drawing.Size(85, 24)
        Me.cboUnit_AutoSave.TabIndex = 4
        '
        'lbl_AutoSaveDirectory
        '
        Me.lbl_AutoSaveDirectory.BackColor = System.Drawing.Color.Transparent
        Me.lbl_AutoSaveDirectory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_AutoSaveDirectory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_AutoSaveDirectory.Location = New System.Drawing.Point(11, 118)
        Me.lbl_AutoSaveDirectory.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AutoSaveDirectory.Name = "lbl_AutoSaveDirectory"
        Me.lbl_AutoSaveDirectory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_AutoSaveDirectory.Size = New System.Drawing.Size(268, 21)
        Me.lbl_AutoSaveDirectory.TabIndex = 6
        Me.lbl_AutoSaveDirectory.Text = "AutoSave folder (read only):"
        '
        'chkCheckForNewVersion
        '
        Me.chkCheckForNewVersion.AutoSize = True
        Me.chkCheckForNewVersion.Location = New System.Drawing.Point(45, 28)
        Me.chkCheckForNewVersion.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCheckForNewVersion.Name = "chkCheckForNewVersion"
        Me.chkCheckForNewVersion.Size = New System.Drawing.Size(374, 20)
        Me.chkCheckForNewVersion.TabIndex = 9
        Me.chkCheckForNewVersion.Text = "Check for new version once a week when opening QUARIDOR"
        Me.chkCheckForNewVersion.UseVisualStyleBackColor = True
        '
        'chkShowToolBar
        '
        Me.chkShowToolBar.AutoSize = True
        Me.chkShowToolBar.Location = New System.Drawing.Point(15, 52)
        Me.chkShowToolBar.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowToolBar.Name = "chkShowToolBar"
        Me.chkShowToolBar.Size = New System.Drawing.Size(117, 20)
        Me.chkShowToolBar.TabIndex = 10
        Me.chkShowToolBar.Text = "Show Tool Bar"
        Me.chkShowToolBar.UseVisualStyleBackColor = True
        '
        'chkShowStatusBar
        '
        Me.chkShowStatusBar.AutoSize = True
        Me.chkShowStatusBar.Location = New System.Drawing.Point(15, 76)
        Me.chkShowStatusBar.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowStatusBar.Name = "chkShowStatusBar"
        Me.chkShowStatusBar.Size = New System.Drawing.Size(126, 20)
        Me.chkShowStatusBar.TabIndex = 11
        Me.chkShowStatusBar.Text = "Show Status Bar"
        Me.chkShowStatusBar.UseVisualStyleBackColor = True
        '
        'chkDisableCheckUpdates
        '
        Me.chkDisableCheckUpdates.AutoSize = True
        Me.chkDisableCheckUpdates.Location = New System.Drawing.Point(15, 5)
        Me.chkDisableCheckUpdates.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDisableCheckUpdates.Name = "chkDisableCheckUpdates"
        Me.chkDisableCheckUpdates.Size = New System.Drawing.Size(185, 20)
        Me.chkDisableCheckUpdates.TabIndex = 12
        Me.chkDisableCheckUpdates.Text = "Disable check for updates"
        Me.chkDisableCheckUpdates.UseVisualStyleBackColor = True
        '
        'lblRestoreWarnings
        '
        Me.lblRestoreWarnings.AutoSize = True
        Me.lblRestoreWarnings.Location = New System.Drawing.Point(36, 190)
        Me.lblRestoreWarnings.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRestoreWarnings.Name = "lblRestoreWarnings"
        Me.lblRestoreWarnings.Size = New System.Drawing.Size(131, 16)
        Me.lblRestoreWarnings.TabIndex = 13
        Me.lblRestoreWarnings.Text = "Restore all warnings:"
        '
        'btnRestoreWarnings
        '
        Me.btnRestoreWarnings.AutoSize = True
        Me.btnRestoreWarnings.Location = New System.Drawing.Point(183, 186)
        Me.btnRestoreWarnings.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRestoreWarnings.Name = "btnRestoreWarnings"
        Me.btnRestoreWarnings.Size = New System.Drawing.Size(120, 28)
        Me.btnRestoreWarnings.TabIndex = 14
        Me.btnRestoreWarnings.Text = "Reset warnings"
        Me.btnRestoreWarnings.UseVisualStyleBackColor = True
        '
        'LabelAppearance
        '
        Me.LabelAppearance.AutoSize = True
        Me.LabelAppearance.Location = New System.Drawing.Point(19, 104)
        Me.LabelAppearance.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAppearance.Name = "LabelAppearance"
        Me.LabelAppearance.Size = New System.Drawing.Size(85, 16)
        Me.LabelAppearance.TabIndex = 15
        Me.LabelAppearance.Text = "Appearance:"
        '
        'CheckBoxLight
        '
        Me.CheckBoxLight.AutoSize = True
        Me.CheckBoxLight.Checked = True
        Me.CheckBoxLight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxLight.Location = New System.Drawing.Point(131, 104)
        Me.CheckBoxLight.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxLight.Name = "CheckBoxLight"
        Me.CheckBoxLight.Size = New System.Drawing.Size(57, 20)
        Me.CheckBoxLight.TabIndex = 16
        Me.CheckBoxLight.Text = "Light"
        Me.CheckBoxLight.UseVisualStyleBackColor = True
        '
        'CheckBoxDark
        '
        Me.CheckBoxDark.AutoSize = True
        Me.CheckBoxDark.Location = New System.Drawing.Point(205, 104)
        Me.CheckBoxDark.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxDark.Name = "CheckBoxDark"
        Me.CheckBoxDark.Size = New System.Drawing.Size(58, 20)
        Me.CheckBoxDark.TabIndex = 17
        Me.CheckBoxDark.Text = "Dark"
        Me.CheckBoxDark.UseVisualStyleBackColor = True
        '
        'frmGEN_Preferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(606, 394)
        Me.Controls.Add(Me.chkShowRedundantFrames)
        Me.Controls.Add(Me.chkSaveOpenedProjectWhileSaveAs)
        Me.Controls.Add(Me.CheckBoxDark)
        Me.Controls.Add(Me.CheckBoxLight)
        Me.Controls.Add(Me.LabelAppearance)
        Me.Controls.Add(Me.btnRestoreWarnings)
        Me.Controls.Add(Me.lblRestoreWarnings)
        Me.Controls.Add(Me.chkDisableCheckUpdates)
        Me.Controls.Add(Me.chkShowStatusBar)
        Me.Controls.Add(Me.chkShowToolBar)
        Me.Controls.Add(Me.chkCheckForNewVersion)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.Frame_AutoSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Preferences"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Preferences"
        Me.Frame_AutoSave.ResumeLayout(False)
        Me.Frame_AutoSave.PerformLayout()
        CType(Me.text_AutoSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents text_AutoSave As NumericUpDown
    WithEvents chkCheckForNewVersion As CheckBox
    WithEvents chkShowToolBar As CheckBox
    WithEvents chkShowStatusBar As CheckBox
    WithEvents chkDisableCheckUpdates As CheckBox
    Friend WithEvents lblRestoreWarnings As Label
    Friend WithEvents btnRestoreWarnings As Button
    Friend WithEvents LabelAppearance As Label
    Friend WithEvents CheckBoxLight As CheckBox
    Friend WithEvents CheckBoxDark As CheckBox
    Friend WithEvents chkSaveOpenedProjectWhileSaveAs As CheckBox
    Friend WithEvents chkShowRedundantFrames As CheckBox
End Class
