<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_LED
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
	Public WithEvents cboValue_Unit As System.Windows.Forms.ComboBox
	Public WithEvents txtDisplay As System.Windows.Forms.TextBox
	Public WithEvents lblCaption As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboValue_Unit = New System.Windows.Forms.ComboBox()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'cboValue_Unit
        '
        Me.cboValue_Unit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboValue_Unit.BackColor = System.Drawing.SystemColors.Window
        Me.cboValue_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboValue_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboValue_Unit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboValue_Unit.Location = New System.Drawing.Point(170, 12)
        Me.cboValue_Unit.Name = "cboValue_Unit"
        Me.cboValue_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboValue_Unit.Size = New System.Drawing.Size(56, 21)
        Me.cboValue_Unit.TabIndex = 1
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.Black
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDisplay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisplay.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtDisplay.Font = New System.Drawing.Font("Arial", 20!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtDisplay.ForeColor = System.Drawing.Color.Red
        Me.txtDisplay.Location = New System.Drawing.Point(0, 48)
        Me.txtDisplay.MaxLength = 0
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = true
        Me.txtDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisplay.Size = New System.Drawing.Size(228, 38)
        Me.txtDisplay.TabIndex = 2
        Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCaption
        '
        Me.lblCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblCaption.AutoSize = true
        Me.lblCaption.BackColor = System.Drawing.SystemColors.Control
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCaption.Location = New System.Drawing.Point(59, 11)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCaption.Size = New System.Drawing.Size(58, 19)
        Me.lblCaption.TabIndex = 0
        Me.lblCaption.Text = "label 1"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmGEN_LED
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(228, 86)
        Me.Controls.Add(Me.cboValue_Unit)
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.lblCaption)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = true
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmGEN_LED"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "66"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
#End Region 
End Class
