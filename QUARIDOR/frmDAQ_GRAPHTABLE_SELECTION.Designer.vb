<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDAQ_GraphTable_Selection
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
	Public WithEvents _checkChannel_1 As System.Windows.Forms.CheckBox
	Public WithEvents _checkChannel_LED_1 As System.Windows.Forms.CheckBox
	Public WithEvents _lblChannel_1 As System.Windows.Forms.Label
	Public WithEvents lblDisplayColonne As System.Windows.Forms.Label
	Public WithEvents lblLEDColonne As System.Windows.Forms.Label
	Public WithEvents lblRecordColonne As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._checkChannel_1 = New System.Windows.Forms.CheckBox()
        Me._checkChannel_LED_1 = New System.Windows.Forms.CheckBox()
        Me._lblChannel_1 = New System.Windows.Forms.Label()
        Me.lblDisplayColonne = New System.Windows.Forms.Label()
        Me.lblLEDColonne = New System.Windows.Forms.Label()
        Me.lblRecordColonne = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_checkChannel_1
        '
        Me._checkChannel_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._checkChannel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_1.Location = New System.Drawing.Point(24, 57)
        Me._checkChannel_1.Name = "_checkChannel_1"
        Me._checkChannel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_1.Size = New System.Drawing.Size(85, 17)
        Me._checkChannel_1.TabIndex = 2
        Me._checkChannel_1.Text = "channel A"
        Me._checkChannel_1.UseVisualStyleBackColor = False
        '
        '_checkChannel_LED_1
        '
        Me._checkChannel_LED_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_LED_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_LED_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_LED_1.Location = New System.Drawing.Point(212, 57)
        Me._checkChannel_LED_1.Name = "_checkChannel_LED_1"
        Me._checkChannel_LED_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_LED_1.Size = New System.Drawing.Size(13, 15)
        Me._checkChannel_LED_1.TabIndex = 1
        Me._checkChannel_LED_1.Text = "channel A"
        Me._checkChannel_LED_1.UseVisualStyleBackColor = False
        '
        '_lblChannel_1
        '
        Me._lblChannel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblChannel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblChannel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblChannel_1.Location = New System.Drawing.Point(8, 57)
        Me._lblChannel_1.Name = "_lblChannel_1"
        Me._lblChannel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblChannel_1.Size = New System.Drawing.Size(17, 17)
        Me._lblChannel_1.TabIndex = 6
        Me._lblChannel_1.Text = "A"
        '
        'lblDisplayColonne
        '
        Me.lblDisplayColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblDisplayColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplayColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplayColonne.Location = New System.Drawing.Point(84, 37)
        Me.lblDisplayColonne.Name = "lblDisplayColonne"
        Me.lblDisplayColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisplayColonne.Size = New System.Drawing.Size(42, 19)
        Me.lblDisplayColonne.TabIndex = 5
        Me.lblDisplayColonne.Text = "display"
        '
        'lblLEDColonne
        '
        Me.lblLEDColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblLEDColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLEDColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLEDColonne.Location = New System.Drawing.Point(204, 37)
        Me.lblLEDColonne.Name = "lblLEDColonne"
        Me.lblLEDColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLEDColonne.Size = New System.Drawing.Size(31, 17)
        Me.lblLEDColonne.TabIndex = 4
        Me.lblLEDColonne.Text = "LED"
        '
        'lblRecordColonne
        '
        Me.lblRecordColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblRecordColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecordColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecordColonne.Location = New System.Drawing.Point(140, 37)
        Me.lblRecordColonne.Name = "lblRecordColonne"
        Me.lblRecordColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecordColonne.Size = New System.Drawing.Size(37, 13)
        Me.lblRecordColonne.TabIndex = 3
        Me.lblRecordColonne.Text = "record"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(51, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(145, 20)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Graph and LED selection"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmDAQ_GraphTable_Selection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(257, 349)
        Me.Controls.Add(Me._checkChannel_1)
        Me.Controls.Add(Me._checkChannel_LED_1)
        Me.Controls.Add(Me._lblChannel_1)
        Me.Controls.Add(Me.lblDisplayColonne)
        Me.Controls.Add(Me.lblLEDColonne)
        Me.Controls.Add(Me.lblRecordColonne)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 28)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDAQ_GraphTable_Selection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "62"
        Me.Text = "DAQ"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
