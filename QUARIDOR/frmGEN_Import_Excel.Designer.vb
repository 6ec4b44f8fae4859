Partial Class frmGEN_Import_Excel
    Inherits System.Windows.Forms.Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboSelectModule = New System.Windows.Forms.ComboBox()
        Me.cboSelectExpType = New System.Windows.Forms.ComboBox()
        Me.cboSelectFlowType = New System.Windows.Forms.ComboBox()
        Me.lblSelectModule = New System.Windows.Forms.Label()
        Me.lblSelectExpType = New System.Windows.Forms.Label()
        Me.lblSelectFlowType = New System.Windows.Forms.Label()
        Me.lblSelectExcelFileToImport = New System.Windows.Forms.Label()
        Me.btnBrowseExcel = New System.Windows.Forms.Button()
        Me.txtExcelFilePath = New System.Windows.Forms.TextBox()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.chkShowExcelSheetData = New System.Windows.Forms.CheckBox()
        Me.chkShowTemplateFile = New System.Windows.Forms.CheckBox()
        Me.TextBoxProcessLog = New System.Windows.Forms.TextBox()
        Me.chkSaveQUARIDORFile = New System.Windows.Forms.CheckBox()
        Me.chkSaveLogFile = New System.Windows.Forms.CheckBox()
        Me.ToolTip_ImportExcel = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSelectExperimentTypeManually = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCoreLabCentri = New System.Windows.Forms.CheckBox()
        Me.txtTemplateFilePath = New System.Windows.Forms.TextBox()
        Me.btnBrowseTemplate = New System.Windows.Forms.Button()
        Me.lblSelectTemplateFile = New System.Windows.Forms.Label()
        Me.chkShowExcelSheetComments = New System.Windows.Forms.CheckBox()
        Me.chkShowExcelSheetProfiles = New System.Windows.Forms.CheckBox()
        Me.chkOpenQUARIDORFile = New System.Windows.Forms.CheckBox()
        Me.ComboBoxRefFluidType = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNonRefFluidType = New System.Windows.Forms.ComboBox()
        Me.lblFluidNames = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboSelectModule
        '
        Me.cboSelectModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectModule.FormattingEnabled = True
        Me.cboSelectModule.Location = New System.Drawing.Point(28, 226)
        Me.cboSelectModule.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboSelectModule.Name = "cboSelectModule"
        Me.cboSelectModule.Size = New System.Drawing.Size(302, 28)
        Me.cboSelectModule.TabIndex = 0
        '
        'cboSelectExpType
        '
        Me.cboSelectExpType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectExpType.FormattingEnabled = True
        Me.cboSelectExpType.Location = New System.Drawing.Point(404, 226)
        Me.cboSelectExpType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboSelectExpType.Name = "cboSelectExpType"
        Me.cboSelectExpType.Size = New System.Drawing.Size(302, 28)
        Me.cboSelectExpType.TabIndex = 1
        '
        'cboSelectFlowType
        '
        Me.cboSelectFlowType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelectFlowType.FormattingEnabled = True
        Me.cboSelectFlowType.Location = New System.Drawing.Point(775, 226)
        Me.cboSelectFlowType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboSelectFlowType.Name = "cboSelectFlowType"
        Me.cboSelectFlowType.Size = New System.Drawing.Size(238, 28)
        Me.cboSelectFlowType.TabIndex = 2
        '
        'lblSelectModule
        '
        Me.lblSelectModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectModule.Location = New System.Drawing.Point(26, 191)
        Me.lblSelectModule.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSelectModule.Name = "lblSelectModule"
        Me.lblSelectModule.Size = New System.Drawing.Size(307, 31)
        Me.lblSelectModule.TabIndex = 3
        Me.lblSelectModule.Text = "Select Module:"
        '
        'lblSelectExpType
        '
        Me.lblSelectExpType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectExpType.Location = New System.Drawing.Point(399, 191)
        Me.lblSelectExpType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSelectExpType.Name = "lblSelectExpType"
        Me.lblSelectExpType.Size = New System.Drawing.Size(307, 31)
        Me.lblSelectExpType.TabIndex = 4
        Me.lblSelectExpType.Text = "Select Experiment type:"
        '
        'lblSelectFlowType
        '
        Me.lblSelectFlowType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectFlowType.Location = New System.Drawing.Point(771, 191)
        Me.lblSelectFlowType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSelectFlowType.Name = "lblSelectFlowType"
        Me.lblSelectFlowType.Size = New System.Drawing.Size(244, 31)
        Me.lblSelectFlowType.TabIndex = 5
        Me.lblSelectFlowType.Text = "Imbibition or drainage:"
        '
        'lblSelectExcelFileToImport
        '
        Me.lblSelectExcelFileToImport.AutoSize = True
        Me.lblSelectExcelFileToImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectExcelFileToImport.Location = New System.Drawing.Point(24, 15)
        Me.lblSelectExcelFileToImport.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSelectExcelFileToImport.Name = "lblSelectExcelFileToImport"
        Me.lblSelectExcelFileToImport.Size = New System.Drawing.Size(244, 22)
        Me.lblSelectExcelFileToImport.TabIndex = 6
        Me.lblSelectExcelFileToImport.Text = "Select Excel file to import:"
        '
        'btnBrowseExcel
        '
        Me.btnBrowseExcel.Location = New System.Drawing.Point(775, 42)
        Me.btnBrowseExcel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBrowseExcel.Name = "btnBrowseExcel"
        Me.btnBrowseExcel.Size = New System.Drawing.Size(240, 31)
        Me.btnBrowseExcel.TabIndex = 7
        Me.btnBrowseExcel.Text = "Browse Excel File"
        Me.btnBrowseExcel.UseVisualStyleBackColor = True
        '
        'txtExcelFilePath
        '
        Me.txtExcelFilePath.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.txtExcelFilePath.Location = New System.Drawing.Point(30, 42)
        Me.txtExcelFilePath.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExcelFilePath.Name = "txtExcelFilePath"
        Me.txtExcelFilePath.ReadOnly = True
        Me.txtExcelFilePath.Size = New System.Drawing.Size(678, 26)
        Me.txtExcelFilePath.TabIndex = 8
        Me.txtExcelFilePath.Text = "No Excel file selected..."
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(775, 309)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(240, 58)
        Me.btnImport.TabIndex = 9
        Me.btnImport.Text = "Import and Save"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(-8, 559)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.Size = New System.Drawing.Size(1480, 349)
        Me.DataGridView1.TabIndex = 10
        '
        'chkShowExcelSheetData
        '
        Me.chkShowExcelSheetData.AutoSize = True
        Me.chkShowExcelSheetData.Location = New System.Drawing.Point(28, 488)
        Me.chkShowExcelSheetData.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkShowExcelSheetData.Name = "chkShowExcelSheetData"
        Me.chkShowExcelSheetData.Size = New System.Drawing.Size(214, 24)
        Me.chkShowExcelSheetData.TabIndex = 11
        Me.chkShowExcelSheetData.Text = "Display Excel Sheet Data"
        Me.chkShowExcelSheetData.UseVisualStyleBackColor = True
        '
        'chkShowTemplateFile
        '
        Me.chkShowTemplateFile.AutoSize = True
        Me.chkShowTemplateFile.Location = New System.Drawing.Point(28, 522)
        Me.chkShowTemplateFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkShowTemplateFile.Name = "chkShowTemplateFile"
        Me.chkShowTemplateFile.Size = New System.Drawing.Size(185, 24)
        Me.chkShowTemplateFile.TabIndex = 12
        Me.chkShowTemplateFile.Text = "Display Template File"
        Me.chkShowTemplateFile.UseVisualStyleBackColor = True
        '
        'TextBoxProcessLog
        '
        Me.TextBoxProcessLog.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.TextBoxProcessLog.Location = New System.Drawing.Point(30, 342)
        Me.TextBoxProcessLog.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBoxProcessLog.Multiline = True
        Me.TextBoxProcessLog.Name = "TextBoxProcessLog"
        Me.TextBoxProcessLog.ReadOnly = True
        Me.TextBoxProcessLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxProcessLog.Size = New System.Drawing.Size(678, 116)
        Me.TextBoxProcessLog.TabIndex = 13
        Me.TextBoxProcessLog.Text = "processLog"
        '
        'chkSaveQUARIDORFile
        '
        Me.chkSaveQUARIDORFile.AutoSize = True
        Me.chkSaveQUARIDORFile.Checked = True
        Me.chkSaveQUARIDORFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveQUARIDORFile.Location = New System.Drawing.Point(774, 522)
        Me.chkSaveQUARIDORFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSaveQUARIDORFile.Name = "chkSaveQUARIDORFile"
        Me.chkSaveQUARIDORFile.Size = New System.Drawing.Size(161, 24)
        Me.chkSaveQUARIDORFile.TabIndex = 14
        Me.chkSaveQUARIDORFile.Text = "Save QUARIDOR File"
        Me.ToolTip_ImportExcel.SetToolTip(Me.chkSaveQUARIDORFile, "existing file will be overwritten")
        Me.chkSaveQUARIDORFile.UseVisualStyleBackColor = True
        '
        'chkSaveLogFile
        '
        Me.chkSaveLogFile.AutoSize = True
        Me.chkSaveLogFile.Checked = True
        Me.chkSaveLogFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveLogFile.Location = New System.Drawing.Point(777, 391)
        Me.chkSaveLogFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSaveLogFile.Name = "chkSaveLogFile"
        Me.chkSaveLogFile.Size = New System.Drawing.Size(131, 24)
        Me.chkSaveLogFile.TabIndex = 15
        Me.chkSaveLogFile.Text = "Save Log File"
        Me.ToolTip_ImportExcel.SetToolTip(Me.chkSaveLogFile, "existing file will be overwritten")
        Me.chkSaveLogFile.UseVisualStyleBackColor = True
        '
        'chkSelectExperimentTypeManually
        '
        Me.chkSelectExperimentTypeManually.AutoSize = True
        Me.chkSelectExperimentTypeManually.Checked = True
        Me.chkSelectExperimentTypeManually.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelectExperimentTypeManually.Location = New System.Drawing.Point(28, 160)
        Me.chkSelectExperimentTypeManually.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSelectExperimentTypeManually.Name = "chkSelectExperimentTypeManually"
        Me.chkSelectExperimentTypeManually.Size = New System.Drawing.Size(262, 24)
        Me.chkSelectExperimentTypeManually.TabIndex = 16
        Me.chkSelectExperimentTypeManually.Text = "Select experiment type manually"
        Me.ToolTip_ImportExcel.SetToolTip(Me.chkSelectExperimentTypeManually, "Select experiment type manually or from Template")
        Me.chkSelectExperimentTypeManually.UseVisualStyleBackColor = True
        '
        'CheckBoxCoreLabCentri
        '
        Me.CheckBoxCoreLabCentri.AutoSize = True
        Me.CheckBoxCoreLabCentri.Location = New System.Drawing.Point(404, 158)
        Me.CheckBoxCoreLabCentri.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CheckBoxCoreLabCentri.Name = "CheckBoxCoreLabCentri"
        Me.CheckBoxCoreLabCentri.Size = New System.Drawing.Size(165, 24)
        Me.CheckBoxCoreLabCentri.TabIndex = 26
        Me.CheckBoxCoreLabCentri.Text = "Corelab centrifuge"
        Me.ToolTip_ImportExcel.SetToolTip(Me.CheckBoxCoreLabCentri, "Select experiment type manually or from Template")
        Me.CheckBoxCoreLabCentri.UseVisualStyleBackColor = True
        '
        'txtTemplateFilePath
        '
        Me.txtTemplateFilePath.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.txtTemplateFilePath.Location = New System.Drawing.Point(28, 120)
        Me.txtTemplateFilePath.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTemplateFilePath.Name = "txtTemplateFilePath"
        Me.txtTemplateFilePath.ReadOnly = True
        Me.txtTemplateFilePath.Size = New System.Drawing.Size(678, 26)
        Me.txtTemplateFilePath.TabIndex = 19
        Me.txtTemplateFilePath.Text = "No Template file selected..."
        '
        'btnBrowseTemplate
        '
        Me.btnBrowseTemplate.Location = New System.Drawing.Point(774, 120)
        Me.btnBrowseTemplate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBrowseTemplate.Name = "btnBrowseTemplate"
        Me.btnBrowseTemplate.Size = New System.Drawing.Size(240, 31)
        Me.btnBrowseTemplate.TabIndex = 18
        Me.btnBrowseTemplate.Text = "Browse Template File"
        Me.btnBrowseTemplate.UseVisualStyleBackColor = True
        '
        'lblSelectTemplateFile
        '
        Me.lblSelectTemplateFile.AutoSize = True
        Me.lblSelectTemplateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectTemplateFile.Location = New System.Drawing.Point(22, 92)
        Me.lblSelectTemplateFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSelectTemplateFile.Name = "lblSelectTemplateFile"
        Me.lblSelectTemplateFile.Size = New System.Drawing.Size(194, 22)
        Me.lblSelectTemplateFile.TabIndex = 17
        Me.lblSelectTemplateFile.Text = "Select Template file:"
        '
        'chkShowExcelSheetComments
        '
        Me.chkShowExcelSheetComments.AutoSize = True
        Me.chkShowExcelSheetComments.Location = New System.Drawing.Point(377, 488)
        Me.chkShowExcelSheetComments.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkShowExcelSheetComments.Name = "chkShowExcelSheetComments"
        Me.chkShowExcelSheetComments.Size = New System.Drawing.Size(256, 24)
        Me.chkShowExcelSheetComments.TabIndex = 20
        Me.chkShowExcelSheetComments.Text = "Display Excel Sheet Comments"
        Me.chkShowExcelSheetComments.UseVisualStyleBackColor = True
        Me.chkShowExcelSheetComments.Visible = False
        '
        'chkShowExcelSheetProfiles
        '
        Me.chkShowExcelSheetProfiles.AutoSize = True
        Me.chkShowExcelSheetProfiles.Location = New System.Drawing.Point(375, 522)
        Me.chkShowExcelSheetProfiles.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkShowExcelSheetProfiles.Name = "chkShowExcelSheetProfiles"
        Me.chkShowExcelSheetProfiles.Size = New System.Drawing.Size(231, 24)
        Me.chkShowExcelSheetProfiles.TabIndex = 21
        Me.chkShowExcelSheetProfiles.Text = "Display Excel Sheet Profiles"
        Me.chkShowExcelSheetProfiles.UseVisualStyleBackColor = True
        Me.chkShowExcelSheetProfiles.Visible = False
        '
        'chkOpenQUARIDORFile
        '
        Me.chkOpenQUARIDORFile.AutoSize = True
        Me.chkOpenQUARIDORFile.Checked = True
        Me.chkOpenQUARIDORFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpenQUARIDORFile.Location = New System.Drawing.Point(777, 420)
        Me.chkOpenQUARIDORFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOpenQUARIDORFile.Name = "chkOpenQUARIDORFile"
        Me.chkOpenQUARIDORFile.Size = New System.Drawing.Size(253, 24)
        Me.chkOpenQUARIDORFile.TabIndex = 22
        Me.chkOpenQUARIDORFile.Text = "Open QUARIDOR File After Import"
        Me.chkOpenQUARIDORFile.UseVisualStyleBackColor = True
        '
        'ComboBoxRefFluidType
        '
        Me.ComboBoxRefFluidType.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxRefFluidType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRefFluidType.FormattingEnabled = True
        Me.ComboBoxRefFluidType.Location = New System.Drawing.Point(152, 286)
        Me.ComboBoxRefFluidType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComboBoxRefFluidType.Name = "ComboBoxRefFluidType"
        Me.ComboBoxRefFluidType.Size = New System.Drawing.Size(180, 28)
        Me.ComboBoxRefFluidType.TabIndex = 23
        '
        'ComboBoxNonRefFluidType
        '
        Me.ComboBoxNonRefFluidType.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxNonRefFluidType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNonRefFluidType.FormattingEnabled = True
        Me.ComboBoxNonRefFluidType.Location = New System.Drawing.Point(403, 286)
        Me.ComboBoxNonRefFluidType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComboBoxNonRefFluidType.Name = "ComboBoxNonRefFluidType"
        Me.ComboBoxNonRefFluidType.Size = New System.Drawing.Size(180, 28)
        Me.ComboBoxNonRefFluidType.TabIndex = 24
        '
        'lblFluidNames
        '
        Me.lblFluidNames.AutoSize = True
        Me.lblFluidNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFluidNames.Location = New System.Drawing.Point(30, 292)
        Me.lblFluidNames.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFluidNames.Name = "lblFluidNames"
        Me.lblFluidNames.Size = New System.Drawing.Size(120, 20)
        Me.lblFluidNames.TabIndex = 25
        Me.lblFluidNames.Text = "Fluid Names:"
        '
        'frmGEN_Import_Excel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1036, 474)
        Me.Controls.Add(Me.CheckBoxCoreLabCentri)
        Me.Controls.Add(Me.ComboBoxNonRefFluidType)
        Me.Controls.Add(Me.ComboBoxRefFluidType)
        Me.Controls.Add(Me.chkOpenQUARIDORFile)
        Me.Controls.Add(Me.chkShowExcelSheetProfiles)
        Me.Controls.Add(Me.chkShowExcelSheetComments)
        Me.Controls.Add(Me.txtTemplateFilePath)
        Me.Controls.Add(Me.btnBrowseTemplate)
        Me.Controls.Add(Me.lblSelectTemplateFile)
        Me.Controls.Add(Me.chkSelectExperimentTypeManually)
        Me.Controls.Add(Me.chkSaveLogFile)
        Me.Controls.Add(Me.chkSaveQUARIDORFile)
        Me.Controls.Add(Me.TextBoxProcessLog)
        Me.Controls.Add(Me.chkShowTemplateFile)
        Me.Controls.Add(Me.chkShowExcelSheetData)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.txtExcelFilePath)
        Me.Controls.Add(Me.btnBrowseExcel)
        Me.Controls.Add(Me.lblSelectExcelFileToImport)
        Me.Controls.Add(Me.lblSelectFlowType)
        Me.Controls.Add(Me.lblSelectExpType)
        Me.Controls.Add(Me.lblSelectModule)
        Me.Controls.Add(Me.cboSelectFlowType)
        Me.Controls.Add(Me.cboSelectExpType)
        Me.Controls.Add(Me.cboSelectModule)
        Me.Controls.Add(Me.lblFluidNames)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(471, 434)
        Me.Name = "frmGEN_Import_Excel"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importing Excel file"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cboSelectModule As System.Windows.Forms.ComboBox
    Private WithEvents cboSelectExpType As System.Windows.Forms.ComboBox
    Private WithEvents cboSelectFlowType As System.Windows.Forms.ComboBox
    Private WithEvents lblSelectModule As System.Windows.Forms.Label
    Private WithEvents lblSelectExpType As System.Windows.Forms.Label
    Private WithEvents lblSelectFlowType As System.Windows.Forms.Label
    Private WithEvents lblSelectExcelFileToImport As System.Windows.Forms.Label
    Private WithEvents btnBrowseExcel As System.Windows.Forms.Button
    Private WithEvents txtExcelFilePath As System.Windows.Forms.TextBox
    Private WithEvents btnImport As System.Windows.Forms.Button
    Private WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Private WithEvents chkShowExcelSheetData As System.Windows.Forms.CheckBox
    Private WithEvents chkShowTemplateFile As System.Windows.Forms.CheckBox
    Private WithEvents TextBoxProcessLog As System.Windows.Forms.TextBox
    Private WithEvents chkSaveQUARIDORFile As System.Windows.Forms.CheckBox
    Private WithEvents chkSaveLogFile As System.Windows.Forms.CheckBox
    Private WithEvents ToolTip_ImportExcel As System.Windows.Forms.ToolTip
    Private WithEvents chkSelectExperimentTypeManually As System.Windows.Forms.CheckBox
    Private WithEvents txtTemplateFilePath As System.Windows.Forms.TextBox
End Class
