<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Interpol_Optim
#Region "Windows Form Designer generated code "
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
	Public WithEvents txtEdit As System.Windows.Forms.TextBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents lblInfo As System.Windows.Forms.Label
    ' REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    ' Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    ' Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtEdit = New System.Windows.Forms.TextBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me._flextable_0 = New System.Windows.Forms.DataGridView()
        Me._flextable_1 = New System.Windows.Forms.DataGridView()
        CType(Me._flextable_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._flextable_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtEdit
        '
        Me.txtEdit.AcceptsReturn = True
        Me.txtEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEdit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEdit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEdit.Location = New System.Drawing.Point(128, 40)
        Me.txtEdit.MaxLength = 0
        Me.txtEdit.Multiline = True
        Me.txtEdit.Name = "txtEdit"
        Me.txtEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEdit.Size = New System.Drawing.Size(65, 25)
        Me.txtEdit.TabIndex = 2
        Me.txtEdit.TabStop = False
        Me.txtEdit.Text = "Text1"
        Me.txtEdit.Visible = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(312, 32)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 33)
        Me.cmdValidate.TabIndex = 0
        Me.cmdValidate.Text = "Validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        Me.cmdValidate.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(287, 13)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Edited data points must be displayed on the graph as points"
        '
        '_flextable_0
        '
        Me._flextable_0.AllowUserToAddRows = False
        Me._flextable_0.AllowUserToDeleteRows = False
        Me._flextable_0.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me._flextable_0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._flextable_0.Location = New System.Drawing.Point(6, 18)
        Me._flextable_0.Name = "_flextable_0"
        Me._flextable_0.Size = New System.Drawing.Size(267, 64)
        Me._flextable_0.TabIndex = 5
        '
        '_flextable_1
        '
        Me._flextable_1.AllowUserToAddRows = False
        Me._flextable_1.AllowUserToDeleteRows = False
        Me._flextable_1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me._flextable_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._flextable_1.Location = New System.Drawing.Point(279, 18)
        Me._flextable_1.Name = "_flextable_1"
        Me._flextable_1.Size = New System.Drawing.Size(259, 64)
        Me._flextable_1.TabIndex = 6
        '
        'frmTPF_Interpol_Optim
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(540, 90)
        Me.Controls.Add(Me._flextable_1)
        Me.Controls.Add(Me._flextable_0)
        Me.Controls.Add(Me.txtEdit)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.lblInfo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Interpol_Optim"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "12"
        Me.Text = "Form1"
        CType(Me._flextable_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._flextable_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _flextable_0 As System.Windows.Forms.DataGridView
    Friend WithEvents _flextable_1 As System.Windows.Forms.DataGridView
#End Region
End Class
