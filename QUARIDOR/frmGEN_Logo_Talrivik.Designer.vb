<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Logo_Talrivik
	Inherits System.Windows.Forms.Form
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
	Public WithEvents Picture_Blanc As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Logo_Talrivik))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Picture_Blanc = New System.Windows.Forms.PictureBox()
		CType(Me.Picture_Blanc, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture_Blanc
		'
		Me.Picture_Blanc.BackColor = System.Drawing.Color.White
		Me.Picture_Blanc.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture_Blanc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture_Blanc.Image = CType(resources.GetObject("Picture_Blanc.Image"), System.Drawing.Image)
		Me.Picture_Blanc.Location = New System.Drawing.Point(0, 0)
		Me.Picture_Blanc.Name = "Picture_Blanc"
		Me.Picture_Blanc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture_Blanc.Size = New System.Drawing.Size(65, 49)
		Me.Picture_Blanc.TabIndex = 0
		Me.Picture_Blanc.TabStop = False
		'
		'frmGEN_Logo_Talrivik
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(75, 54)
		Me.Controls.Add(Me.Picture_Blanc)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Enabled = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "frmGEN_Logo_Talrivik"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Form1"
		CType(Me.Picture_Blanc, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
