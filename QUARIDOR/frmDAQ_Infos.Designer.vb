<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDAQ_Infos
	Inherits System.Windows.Forms.Form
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
	Public WithEvents txtComments As System.Windows.Forms.TextBox
	Public WithEvents txtExperimentator As System.Windows.Forms.TextBox
	Public WithEvents txtDate_Experiment As System.Windows.Forms.TextBox
	Public WithEvents txtClient As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.txtExperimentator = New System.Windows.Forms.TextBox()
        Me.txtDate_Experiment = New System.Windows.Forms.TextBox()
        Me.txtClient = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(11, 132)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.Size = New System.Drawing.Size(285, 236)
        Me.txtComments.TabIndex = 6
        '
        'txtExperimentator
        '
        Me.txtExperimentator.AcceptsReturn = True
        Me.txtExperimentator.BackColor = System.Drawing.SystemColors.Window
        Me.txtExperimentator.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExperimentator.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExperimentator.Location = New System.Drawing.Point(151, 40)
        Me.txtExperimentator.MaxLength = 0
        Me.txtExperimentator.Name = "txtExperimentator"
        Me.txtExperimentator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExperimentator.Size = New System.Drawing.Size(145, 20)
        Me.txtExperimentator.TabIndex = 2
        Me.txtExperimentator.Text = "Text1"
        '
        'txtDate_Experiment
        '
        Me.txtDate_Experiment.AcceptsReturn = True
        Me.txtDate_Experiment.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate_Experiment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDate_Experiment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDate_Experiment.Location = New System.Drawing.Point(151, 73)
        Me.txtDate_Experiment.MaxLength = 0
        Me.txtDate_Experiment.Name = "txtDate_Experiment"
        Me.txtDate_Experiment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDate_Experiment.Size = New System.Drawing.Size(145, 20)
        Me.txtDate_Experiment.TabIndex = 1
        Me.txtDate_Experiment.Text = "Text1"
        '
        'txtClient
        '
        Me.txtClient.AcceptsReturn = True
        Me.txtClient.BackColor = System.Drawing.SystemColors.Window
        Me.txtClient.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClient.Location = New System.Drawing.Point(151, 8)
        Me.txtClient.MaxLength = 0
        Me.txtClient.Name = "txtClient"
        Me.txtClient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClient.Size = New System.Drawing.Size(145, 20)
        Me.txtClient.TabIndex = 0
        Me.txtClient.Text = "Text1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "comments"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(160, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "operator"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(145, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "date  xx/xx/2016"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(120, 23)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "company name"
        '
        'frmDAQ_Infos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(304, 377)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.txtExperimentator)
        Me.Controls.Add(Me.txtDate_Experiment)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDAQ_Infos"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "40"
        Me.Text = "Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
