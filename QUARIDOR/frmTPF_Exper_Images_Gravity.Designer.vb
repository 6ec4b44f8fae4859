<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Exper_Images_Gravity
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MDIParent = frmGEN_Main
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
	Public WithEvents PictGravity As System.Windows.Forms.PictureBox
    Public WithEvents lblRefFluid_Gravity_D_B As System.Windows.Forms.Label
    Public WithEvents lblNonRefFluid_Gravity_D_B As System.Windows.Forms.Label
    Public WithEvents pictGravity_D_B As System.Windows.Forms.Panel
    Public WithEvents lblRefFluid_Gravity_D_T As System.Windows.Forms.Label
    Public WithEvents lblNonRefFluid_Gravity_D_T As System.Windows.Forms.Label
    Public WithEvents pictGravity_D_T As System.Windows.Forms.Panel
    Public WithEvents lblRefFluid_Gravity_I_T As System.Windows.Forms.Label
    Public WithEvents lblNonRefFluid_Gravity_I_T As System.Windows.Forms.Label
    Public WithEvents pictGravity_I_T As System.Windows.Forms.Panel
    Public WithEvents lblNonRefFluid_Gravity_I_B As System.Windows.Forms.Label
    Public WithEvents lblRefFluid_Gravity_I_B As System.Windows.Forms.Label
    Public WithEvents pictGravity_I_B As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Exper_Images_Gravity))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictGravity = New System.Windows.Forms.PictureBox()
        Me.pictGravity_D_B = New System.Windows.Forms.Panel()
        Me.lblRefFluid_Gravity_D_B = New System.Windows.Forms.Label()
        Me.lblNonRefFluid_Gravity_D_B = New System.Windows.Forms.Label()
        Me.pictGravity_D_T = New System.Windows.Forms.Panel()
        Me.lblRefFluid_Gravity_D_T = New System.Windows.Forms.Label()
        Me.lblNonRefFluid_Gravity_D_T = New System.Windows.Forms.Label()
        Me.pictGravity_I_T = New System.Windows.Forms.Panel()
        Me.lblRefFluid_Gravity_I_T = New System.Windows.Forms.Label()
        Me.lblNonRefFluid_Gravity_I_T = New System.Windows.Forms.Label()
        Me.pictGravity_I_B = New System.Windows.Forms.Panel()
        Me.lblNonRefFluid_Gravity_I_B = New System.Windows.Forms.Label()
        Me.lblRefFluid_Gravity_I_B = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictBlanc = New System.Windows.Forms.PictureBox()
        CType(Me.PictGravity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pictGravity_D_B.SuspendLayout()
        Me.pictGravity_D_T.SuspendLayout()
        Me.pictGravity_I_T.SuspendLayout()
        Me.pictGravity_I_B.SuspendLayout()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictGravity
        '
        Me.PictGravity.BackColor = System.Drawing.SystemColors.Control
        Me.PictGravity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictGravity.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictGravity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictGravity.Location = New System.Drawing.Point(8, 8)
        Me.PictGravity.Name = "PictGravity"
        Me.PictGravity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictGravity.Size = New System.Drawing.Size(305, 153)
        Me.PictGravity.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictGravity.TabIndex = 5
        Me.PictGravity.TabStop = False
        '
        'pictGravity_D_B
        '
        Me.pictGravity_D_B.BackColor = System.Drawing.SystemColors.Window
        Me.pictGravity_D_B.BackgroundImage = CType(resources.GetObject("pictGravity_D_B.BackgroundImage"), System.Drawing.Image)
        Me.pictGravity_D_B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictGravity_D_B.Controls.Add(Me.lblRefFluid_Gravity_D_B)
        Me.pictGravity_D_B.Controls.Add(Me.lblNonRefFluid_Gravity_D_B)
        Me.pictGravity_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictGravity_D_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictGravity_D_B.Location = New System.Drawing.Point(8, 200)
        Me.pictGravity_D_B.Name = "pictGravity_D_B"
        Me.pictGravity_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictGravity_D_B.Size = New System.Drawing.Size(305, 153)
        Me.pictGravity_D_B.TabIndex = 3
        Me.pictGravity_D_B.TabStop = True
        '
        'lblRefFluid_Gravity_D_B
        '
        Me.lblRefFluid_Gravity_D_B.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_Gravity_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_Gravity_D_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_Gravity_D_B.Location = New System.Drawing.Point(48, 25)
        Me.lblRefFluid_Gravity_D_B.Name = "lblRefFluid_Gravity_D_B"
        Me.lblRefFluid_Gravity_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_Gravity_D_B.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid_Gravity_D_B.TabIndex = 11
        Me.lblRefFluid_Gravity_D_B.Text = "ref fluid"
        '
        'lblNonRefFluid_Gravity_D_B
        '
        Me.lblNonRefFluid_Gravity_D_B.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_Gravity_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_Gravity_D_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_Gravity_D_B.Location = New System.Drawing.Point(38, 129)
        Me.lblNonRefFluid_Gravity_D_B.Name = "lblNonRefFluid_Gravity_D_B"
        Me.lblNonRefFluid_Gravity_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_Gravity_D_B.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRefFluid_Gravity_D_B.TabIndex = 10
        Me.lblNonRefFluid_Gravity_D_B.Text = "nonref fluid"
        '
        'pictGravity_D_T
        '
        Me.pictGravity_D_T.BackColor = System.Drawing.SystemColors.Window
        Me.pictGravity_D_T.BackgroundImage = CType(resources.GetObject("pictGravity_D_T.BackgroundImage"), System.Drawing.Image)
        Me.pictGravity_D_T.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictGravity_D_T.Controls.Add(Me.lblRefFluid_Gravity_D_T)
        Me.pictGravity_D_T.Controls.Add(Me.lblNonRefFluid_Gravity_D_T)
        Me.pictGravity_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictGravity_D_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictGravity_D_T.Location = New System.Drawing.Point(336, 360)
        Me.pictGravity_D_T.Name = "pictGravity_D_T"
        Me.pictGravity_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictGravity_D_T.Size = New System.Drawing.Size(305, 153)
        Me.pictGravity_D_T.TabIndex = 2
        Me.pictGravity_D_T.TabStop = True
        '
        'lblRefFluid_Gravity_D_T
        '
        Me.lblRefFluid_Gravity_D_T.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_Gravity_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_Gravity_D_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_Gravity_D_T.Location = New System.Drawing.Point(41, 129)
        Me.lblRefFluid_Gravity_D_T.Name = "lblRefFluid_Gravity_D_T"
        Me.lblRefFluid_Gravity_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_Gravity_D_T.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid_Gravity_D_T.TabIndex = 9
        Me.lblRefFluid_Gravity_D_T.Text = "ref fluid"
        '
        'lblNonRefFluid_Gravity_D_T
        '
        Me.lblNonRefFluid_Gravity_D_T.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_Gravity_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_Gravity_D_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_Gravity_D_T.Location = New System.Drawing.Point(35, 26)
        Me.lblNonRefFluid_Gravity_D_T.Name = "lblNonRefFluid_Gravity_D_T"
        Me.lblNonRefFluid_Gravity_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_Gravity_D_T.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRefFluid_Gravity_D_T.TabIndex = 8
        Me.lblNonRefFluid_Gravity_D_T.Text = "nonref fluid"
        '
        'pictGravity_I_T
        '
        Me.pictGravity_I_T.BackColor = System.Drawing.SystemColors.Window
        Me.pictGravity_I_T.BackgroundImage = CType(resources.GetObject("pictGravity_I_T.BackgroundImage"), System.Drawing.Image)
        Me.pictGravity_I_T.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictGravity_I_T.Controls.Add(Me.lblRefFluid_Gravity_I_T)
        Me.pictGravity_I_T.Controls.Add(Me.lblNonRefFluid_Gravity_I_T)
        Me.pictGravity_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictGravity_I_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictGravity_I_T.Location = New System.Drawing.Point(336, 201)
        Me.pictGravity_I_T.Name = "pictGravity_I_T"
        Me.pictGravity_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictGravity_I_T.Size = New System.Drawing.Size(305, 153)
        Me.pictGravity_I_T.TabIndex = 1
        Me.pictGravity_I_T.TabStop = True
        '
        'lblRefFluid_Gravity_I_T
        '
        Me.lblRefFluid_Gravity_I_T.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_Gravity_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_Gravity_I_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_Gravity_I_T.Location = New System.Drawing.Point(40, 32)
        Me.lblRefFluid_Gravity_I_T.Name = "lblRefFluid_Gravity_I_T"
        Me.lblRefFluid_Gravity_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_Gravity_I_T.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid_Gravity_I_T.TabIndex = 13
        Me.lblRefFluid_Gravity_I_T.Text = "ref fluid"
        '
        'lblNonRefFluid_Gravity_I_T
        '
        Me.lblNonRefFluid_Gravity_I_T.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_Gravity_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_Gravity_I_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_Gravity_I_T.Location = New System.Drawing.Point(45, 130)
        Me.lblNonRefFluid_Gravity_I_T.Name = "lblNonRefFluid_Gravity_I_T"
        Me.lblNonRefFluid_Gravity_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_Gravity_I_T.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRefFluid_Gravity_I_T.TabIndex = 12
        Me.lblNonRefFluid_Gravity_I_T.Text = "nonref fluid"
        '
        'pictGravity_I_B
        '
        Me.pictGravity_I_B.BackColor = System.Drawing.SystemColors.Window
        Me.pictGravity_I_B.BackgroundImage = CType(resources.GetObject("pictGravity_I_B.BackgroundImage"), System.Drawing.Image)
        Me.pictGravity_I_B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictGravity_I_B.Controls.Add(Me.lblNonRefFluid_Gravity_I_B)
        Me.pictGravity_I_B.Controls.Add(Me.lblRefFluid_Gravity_I_B)
        Me.pictGravity_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictGravity_I_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictGravity_I_B.Location = New System.Drawing.Point(8, 360)
        Me.pictGravity_I_B.Name = "pictGravity_I_B"
        Me.pictGravity_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictGravity_I_B.Size = New System.Drawing.Size(305, 153)
        Me.pictGravity_I_B.TabIndex = 0
        Me.pictGravity_I_B.TabStop = True
        '
        'lblNonRefFluid_Gravity_I_B
        '
        Me.lblNonRefFluid_Gravity_I_B.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_Gravity_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_Gravity_I_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_Gravity_I_B.Location = New System.Drawing.Point(51, 33)
        Me.lblNonRefFluid_Gravity_I_B.Name = "lblNonRefFluid_Gravity_I_B"
        Me.lblNonRefFluid_Gravity_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_Gravity_I_B.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRefFluid_Gravity_I_B.TabIndex = 15
        Me.lblNonRefFluid_Gravity_I_B.Text = "nonref fluid"
        '
        'lblRefFluid_Gravity_I_B
        '
        Me.lblRefFluid_Gravity_I_B.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_Gravity_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_Gravity_I_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_Gravity_I_B.Location = New System.Drawing.Point(44, 134)
        Me.lblRefFluid_Gravity_I_B.Name = "lblRefFluid_Gravity_I_B"
        Me.lblRefFluid_Gravity_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_Gravity_I_B.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid_Gravity_I_B.TabIndex = 14
        Me.lblRefFluid_Gravity_I_B.Text = "ref fluid"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(440, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 25)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "top"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(136, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 25)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "bottom"
        Me.Label2.Visible = False
        '
        'PictBlanc
        '
        Me.PictBlanc.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PictBlanc.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictBlanc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictBlanc.Image = CType(resources.GetObject("PictBlanc.Image"), System.Drawing.Image)
        Me.PictBlanc.Location = New System.Drawing.Point(336, 12)
        Me.PictBlanc.Name = "PictBlanc"
        Me.PictBlanc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictBlanc.Size = New System.Drawing.Size(305, 153)
        Me.PictBlanc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBlanc.TabIndex = 8
        Me.PictBlanc.TabStop = False
        '
        'frmTPF_Exper_Images_Gravity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(856, 540)
        Me.Controls.Add(Me.PictBlanc)
        Me.Controls.Add(Me.PictGravity)
        Me.Controls.Add(Me.pictGravity_D_B)
        Me.Controls.Add(Me.pictGravity_D_T)
        Me.Controls.Add(Me.pictGravity_I_T)
        Me.Controls.Add(Me.pictGravity_I_B)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(0, -7)
        Me.Name = "frmTPF_Exper_Images_Gravity"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        CType(Me.PictGravity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pictGravity_D_B.ResumeLayout(False)
        Me.pictGravity_D_T.ResumeLayout(False)
        Me.pictGravity_I_T.ResumeLayout(False)
        Me.pictGravity_I_B.ResumeLayout(False)
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
	Public WithEvents PictBlanc As System.Windows.Forms.PictureBox
End Class
