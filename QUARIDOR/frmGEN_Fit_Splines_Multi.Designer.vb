<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_Splines_Multi
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call.
		Me.MdiParent = frmGEN_Main
		Call frmGEN_Main.Show()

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
	Public WithEvents OptionGlobalSettings As System.Windows.Forms.RadioButton
	Public WithEvents OptionBlockSettings As System.Windows.Forms.RadioButton
	Public WithEvents frameSettings As System.Windows.Forms.GroupBox
	Public WithEvents checkTable_Knots As System.Windows.Forms.CheckBox
	Public WithEvents checkTable_Coeff As System.Windows.Forms.CheckBox
	Public WithEvents frameTables As System.Windows.Forms.GroupBox
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frameSettings = New System.Windows.Forms.GroupBox()
        Me.OptionGlobalSettings = New System.Windows.Forms.RadioButton()
        Me.OptionBlockSettings = New System.Windows.Forms.RadioButton()
        Me.frameTables = New System.Windows.Forms.GroupBox()
        Me.checkTable_Knots = New System.Windows.Forms.CheckBox()
        Me.checkTable_Coeff = New System.Windows.Forms.CheckBox()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.flextable = New System.Windows.Forms.DataGridView()
        Me.frameSettings.SuspendLayout()
        Me.frameTables.SuspendLayout()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frameSettings
        '
        Me.frameSettings.BackColor = System.Drawing.SystemColors.Control
        Me.frameSettings.Controls.Add(Me.OptionGlobalSettings)
        Me.frameSettings.Controls.Add(Me.OptionBlockSettings)
        Me.frameSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameSettings.Location = New System.Drawing.Point(6, 4)
        Me.frameSettings.Name = "frameSettings"
        Me.frameSettings.Padding = New System.Windows.Forms.Padding(0)
        Me.frameSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSettings.Size = New System.Drawing.Size(106, 65)
        Me.frameSettings.TabIndex = 0
        Me.frameSettings.TabStop = False
        Me.frameSettings.Text = "Settings"
        '
        'OptionGlobalSettings
        '
        Me.OptionGlobalSettings.BackColor = System.Drawing.SystemColors.Control
        Me.OptionGlobalSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionGlobalSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionGlobalSettings.Location = New System.Drawing.Point(8, 16)
        Me.OptionGlobalSettings.Name = "OptionGlobalSettings"
        Me.OptionGlobalSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionGlobalSettings.Size = New System.Drawing.Size(95, 18)
        Me.OptionGlobalSettings.TabIndex = 1
        Me.OptionGlobalSettings.TabStop = True
        Me.OptionGlobalSettings.Text = "all block times"
        Me.OptionGlobalSettings.UseVisualStyleBackColor = False
        '
        'OptionBlockSettings
        '
        Me.OptionBlockSettings.BackColor = System.Drawing.SystemColors.Control
        Me.OptionBlockSettings.Checked = True
        Me.OptionBlockSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionBlockSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionBlockSettings.Location = New System.Drawing.Point(8, 40)
        Me.OptionBlockSettings.Name = "OptionBlockSettings"
        Me.OptionBlockSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionBlockSettings.Size = New System.Drawing.Size(95, 19)
        Me.OptionBlockSettings.TabIndex = 2
        Me.OptionBlockSettings.TabStop = True
        Me.OptionBlockSettings.Text = "per block time"
        Me.OptionBlockSettings.UseVisualStyleBackColor = False
        '
        'frameTables
        '
        Me.frameTables.BackColor = System.Drawing.SystemColors.Control
        Me.frameTables.Controls.Add(Me.checkTable_Knots)
        Me.frameTables.Controls.Add(Me.checkTable_Coeff)
        Me.frameTables.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameTables.Location = New System.Drawing.Point(6, 69)
        Me.frameTables.Name = "frameTables"
        Me.frameTables.Padding = New System.Windows.Forms.Padding(0)
        Me.frameTables.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameTables.Size = New System.Drawing.Size(106, 73)
        Me.frameTables.TabIndex = 3
        Me.frameTables.TabStop = False
        Me.frameTables.Text = "tables"
        '
        'checkTable_Knots
        '
        Me.checkTable_Knots.BackColor = System.Drawing.SystemColors.Control
        Me.checkTable_Knots.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTable_Knots.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTable_Knots.Location = New System.Drawing.Point(8, 24)
        Me.checkTable_Knots.Name = "checkTable_Knots"
        Me.checkTable_Knots.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTable_Knots.Size = New System.Drawing.Size(65, 17)
        Me.checkTable_Knots.TabIndex = 4
        Me.checkTable_Knots.Text = "knots"
        Me.checkTable_Knots.UseVisualStyleBackColor = False
        '
        'checkTable_Coeff
        '
        Me.checkTable_Coeff.BackColor = System.Drawing.SystemColors.Control
        Me.checkTable_Coeff.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTable_Coeff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTable_Coeff.Location = New System.Drawing.Point(8, 48)
        Me.checkTable_Coeff.Name = "checkTable_Coeff"
        Me.checkTable_Coeff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTable_Coeff.Size = New System.Drawing.Size(81, 17)
        Me.checkTable_Coeff.TabIndex = 5
        Me.checkTable_Coeff.Text = "coefficients"
        Me.checkTable_Coeff.UseVisualStyleBackColor = False
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(19, 147)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(65, 25)
        Me.cmdCalculate.TabIndex = 7
        Me.cmdCalculate.Text = "Calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'flextable
        '
        Me.flextable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flextable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.flextable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.flextable.Location = New System.Drawing.Point(118, 11)
        Me.flextable.Name = "flextable"
        Me.flextable.Size = New System.Drawing.Size(139, 161)
        Me.flextable.TabIndex = 8
        '
        'frmGEN_Fit_Splines_Multi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(259, 176)
        Me.Controls.Add(Me.flextable)
        Me.Controls.Add(Me.frameSettings)
        Me.Controls.Add(Me.frameTables)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(250, 215)
        Me.Name = "frmGEN_Fit_Splines_Multi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "82"
        Me.Text = "Form1"
        Me.frameSettings.ResumeLayout(False)
        Me.frameTables.ResumeLayout(False)
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents flextable As System.Windows.Forms.DataGridView
#End Region
End Class
