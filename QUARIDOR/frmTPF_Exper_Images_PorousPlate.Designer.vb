<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Exper_Images_PorousPlate
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        MdiParent = frmGEN_Main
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
	Public WithEvents PictPorousPlate As System.Windows.Forms.PictureBox
	Public WithEvents lblNonRefFluid_PorousPlate_D_B As System.Windows.Forms.Label
	Public WithEvents lblRefFluid_PorousPlate_D_B As System.Windows.Forms.Label
	Public WithEvents PictPorousPlate_D_B As System.Windows.Forms.Panel
	Public WithEvents lblNonRefFluid_PorousPlate_D_H As System.Windows.Forms.Label
	Public WithEvents lblRefFluid_PorousPlate_D_H As System.Windows.Forms.Label
	Public WithEvents pictPorousPlate_D_H As System.Windows.Forms.Panel
	Public WithEvents lblNonRefFluid_PorousPlate_D_T As System.Windows.Forms.Label
	Public WithEvents lblRefFluid_PorousPlate_D_T As System.Windows.Forms.Label
	Public WithEvents pictPorousPlate_D_T As System.Windows.Forms.Panel
	Public WithEvents lblRefFluid_PorousPlate_I_H As System.Windows.Forms.Label
    Public WithEvents lblNonRefFluid_PorousPlate_I_H As System.Windows.Forms.Label
    Public WithEvents pictPorousPlate_I_H As System.Windows.Forms.Panel
    Public WithEvents lblRefFluid_PorousPlate_I_B As System.Windows.Forms.Label
    Public WithEvents lblNonRefFluid_PorousPlate_I_B As System.Windows.Forms.Label
    Public WithEvents pictporousPlate_I_B As System.Windows.Forms.Panel
    Public WithEvents lblRefFluid_PorousPlate_I_T As System.Windows.Forms.Label
    Public WithEvents lblNonRefFluid_PorousPlate_I_T As System.Windows.Forms.Label
    Public WithEvents pictPorousPlate_I_T As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Exper_Images_PorousPlate))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictPorousPlate = New System.Windows.Forms.PictureBox()
        Me.PictPorousPlate_D_B = New System.Windows.Forms.Panel()
        Me.lblNonRefFluid_PorousPlate_D_B = New System.Windows.Forms.Label()
        Me.lblRefFluid_PorousPlate_D_B = New System.Windows.Forms.Label()
        Me.pictPorousPlate_D_H = New System.Windows.Forms.Panel()
        Me.lblNonRefFluid_PorousPlate_D_H = New System.Windows.Forms.Label()
        Me.lblRefFluid_PorousPlate_D_H = New System.Windows.Forms.Label()
        Me.pictPorousPlate_D_T = New System.Windows.Forms.Panel()
        Me.lblNonRefFluid_PorousPlate_D_T = New System.Windows.Forms.Label()
        Me.lblRefFluid_PorousPlate_D_T = New System.Windows.Forms.Label()
        Me.pictPorousPlate_I_H = New System.Windows.Forms.Panel()
        Me.lblRefFluid_PorousPlate_I_H = New System.Windows.Forms.Label()
        Me.lblNonRefFluid_PorousPlate_I_H = New System.Windows.Forms.Label()
        Me.pictporousPlate_I_B = New System.Windows.Forms.Panel()
        Me.lblRefFluid_PorousPlate_I_B = New System.Windows.Forms.Label()
        Me.lblNonRefFluid_PorousPlate_I_B = New System.Windows.Forms.Label()
        Me.pictPorousPlate_I_T = New System.Windows.Forms.Panel()
        Me.lblRefFluid_PorousPlate_I_T = New System.Windows.Forms.Label()
        Me.lblNonRefFluid_PorousPlate_I_T = New System.Windows.Forms.Label()
        Me.PictBlanc = New System.Windows.Forms.PictureBox()
        CType(Me.PictPorousPlate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PictPorousPlate_D_B.SuspendLayout()
        Me.pictPorousPlate_D_H.SuspendLayout()
        Me.pictPorousPlate_D_T.SuspendLayout()
        Me.pictPorousPlate_I_H.SuspendLayout()
        Me.pictporousPlate_I_B.SuspendLayout()
        Me.pictPorousPlate_I_T.SuspendLayout()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictPorousPlate
        '
        Me.PictPorousPlate.BackColor = System.Drawing.SystemColors.Control
        Me.PictPorousPlate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictPorousPlate.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictPorousPlate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictPorousPlate.Location = New System.Drawing.Point(8, 8)
        Me.PictPorousPlate.Name = "PictPorousPlate"
        Me.PictPorousPlate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictPorousPlate.Size = New System.Drawing.Size(305, 153)
        Me.PictPorousPlate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictPorousPlate.TabIndex = 7
        Me.PictPorousPlate.TabStop = False
        '
        'PictPorousPlate_D_B
        '
        Me.PictPorousPlate_D_B.BackColor = System.Drawing.SystemColors.Window
        Me.PictPorousPlate_D_B.BackgroundImage = CType(resources.GetObject("PictPorousPlate_D_B.BackgroundImage"), System.Drawing.Image)
        Me.PictPorousPlate_D_B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictPorousPlate_D_B.Controls.Add(Me.lblNonRefFluid_PorousPlate_D_B)
        Me.PictPorousPlate_D_B.Controls.Add(Me.lblRefFluid_PorousPlate_D_B)
        Me.PictPorousPlate_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictPorousPlate_D_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictPorousPlate_D_B.Location = New System.Drawing.Point(320, 176)
        Me.PictPorousPlate_D_B.Name = "PictPorousPlate_D_B"
        Me.PictPorousPlate_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictPorousPlate_D_B.Size = New System.Drawing.Size(305, 153)
        Me.PictPorousPlate_D_B.TabIndex = 5
        Me.PictPorousPlate_D_B.TabStop = True
        '
        'lblNonRefFluid_PorousPlate_D_B
        '
        Me.lblNonRefFluid_PorousPlate_D_B.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_PorousPlate_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_PorousPlate_D_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_PorousPlate_D_B.Location = New System.Drawing.Point(38, 35)
        Me.lblNonRefFluid_PorousPlate_D_B.Name = "lblNonRefFluid_PorousPlate_D_B"
        Me.lblNonRefFluid_PorousPlate_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_PorousPlate_D_B.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRefFluid_PorousPlate_D_B.TabIndex = 11
        Me.lblNonRefFluid_PorousPlate_D_B.Text = "nonref fluid"
        '
        'lblRefFluid_PorousPlate_D_B
        '
        Me.lblRefFluid_PorousPlate_D_B.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_PorousPlate_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_PorousPlate_D_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_PorousPlate_D_B.Location = New System.Drawing.Point(242, 78)
        Me.lblRefFluid_PorousPlate_D_B.Name = "lblRefFluid_PorousPlate_D_B"
        Me.lblRefFluid_PorousPlate_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_PorousPlate_D_B.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid_PorousPlate_D_B.TabIndex = 10
        Me.lblRefFluid_PorousPlate_D_B.Text = "ref fluid"
        '
        'pictPorousPlate_D_H
        '
        Me.pictPorousPlate_D_H.BackColor = System.Drawing.SystemColors.Window
        Me.pictPorousPlate_D_H.BackgroundImage = CType(resources.GetObject("pictPorousPlate_D_H.BackgroundImage"), System.Drawing.Image)
        Me.pictPorousPlate_D_H.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictPorousPlate_D_H.Controls.Add(Me.lblNonRefFluid_PorousPlate_D_H)
        Me.pictPorousPlate_D_H.Controls.Add(Me.lblRefFluid_PorousPlate_D_H)
        Me.pictPorousPlate_D_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictPorousPlate_D_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictPorousPlate_D_H.Location = New System.Drawing.Point(8, 176)
        Me.pictPorousPlate_D_H.Name = "pictPorousPlate_D_H"
        Me.pictPorousPlate_D_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictPorousPlate_D_H.Size = New System.Drawing.Size(305, 153)
        Me.pictPorousPlate_D_H.TabIndex = 4
        Me.pictPorousPlate_D_H.TabStop = True
        '
        'lblNonRefFluid_PorousPlate_D_H
        '
        Me.lblNonRefFluid_PorousPlate_D_H.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_PorousPlate_D_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_PorousPlate_D_H.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_PorousPlate_D_H.Location = New System.Drawing.Point(36, 35)
        Me.lblNonRefFluid_PorousPlate_D_H.Name = "lblNonRefFluid_PorousPlate_D_H"
        Me.lblNonRefFluid_PorousPlate_D_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_PorousPlate_D_H.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRefFluid_PorousPlate_D_H.TabIndex = 9
        Me.lblNonRefFluid_PorousPlate_D_H.Text = "nonref fluid"
        '
        'lblRefFluid_PorousPlate_D_H
        '
        Me.lblRefFluid_PorousPlate_D_H.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_PorousPlate_D_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_PorousPlate_D_H.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_PorousPlate_D_H.Location = New System.Drawing.Point(230, 70)
        Me.lblRefFluid_PorousPlate_D_H.Name = "lblRefFluid_PorousPlate_D_H"
        Me.lblRefFluid_PorousPlate_D_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_PorousPlate_D_H.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid_PorousPlate_D_H.TabIndex = 8
        Me.lblRefFluid_PorousPlate_D_H.Text = "ref fluid"
        '
        'pictPorousPlate_D_T
        '
        Me.pictPorousPlate_D_T.BackColor = System.Drawing.SystemColors.Window
        Me.pictPorousPlate_D_T.BackgroundImage = CType(resources.GetObject("pictPorousPlate_D_T.BackgroundImage"), System.Drawing.Image)
        Me.pictPorousPlate_D_T.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictPorousPlate_D_T.Controls.Add(Me.lblNonRefFluid_PorousPlate_D_T)
        Me.pictPorousPlate_D_T.Controls.Add(Me.lblRefFluid_PorousPlate_D_T)
        Me.pictPorousPlate_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictPorousPlate_D_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictPorousPlate_D_T.Location = New System.Drawing.Point(632, 176)
        Me.pictPorousPlate_D_T.Name = "pictPorousPlate_D_T"
        Me.pictPorousPlate_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictPorousPlate_D_T.Size = New System.Drawing.Size(305, 153)
        Me.pictPorousPlate_D_T.TabIndex = 3
        Me.pictPorousPlate_D_T.TabStop = True
        '
        'lblNonRefFluid_PorousPlate_D_T
        '
        Me.lblNonRefFluid_PorousPlate_D_T.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_PorousPlate_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_PorousPlate_D_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_PorousPlate_D_T.Location = New System.Drawing.Point(38, 37)
        Me.lblNonRefFluid_PorousPlate_D_T.Name = "lblNonRefFluid_PorousPlate_D_T"
        Me.lblNonRefFluid_PorousPlate_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_PorousPlate_D_T.Size = New System.Drawing.Size(65, 17)
        Me.lblNonRefFluid_PorousPlate_D_T.TabIndex = 13
        Me.lblNonRefFluid_PorousPlate_D_T.Text = "nonref fluid"
        '
        'lblRefFluid_PorousPlate_D_T
        '
        Me.lblRefFluid_PorousPlate_D_T.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_PorousPlate_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_PorousPlate_D_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_PorousPlate_D_T.Location = New System.Drawing.Point(241, 79)
        Me.lblRefFluid_PorousPlate_D_T.Name = "lblRefFluid_PorousPlate_D_T"
        Me.lblRefFluid_PorousPlate_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_PorousPlate_D_T.Size = New System.Drawing.Size(49, 17)
        Me.lblRefFluid_PorousPlate_D_T.TabIndex = 12
        Me.lblRefFluid_PorousPlate_D_T.Text = "ref fluid"
        '
        'pictPorousPlate_I_H
        '
        Me.pictPorousPlate_I_H.BackColor = System.Drawing.SystemColors.Window
        Me.pictPorousPlate_I_H.BackgroundImage = CType(resources.GetObject("pictPorousPlate_I_H.BackgroundImage"), System.Drawing.Image)
        Me.pictPorousPlate_I_H.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictPorousPlate_I_H.Controls.Add(Me.lblRefFluid_PorousPlate_I_H)
        Me.pictPorousPlate_I_H.Controls.Add(Me.lblNonRefFluid_PorousPlate_I_H)
        Me.pictPorousPlate_I_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictPorousPlate_I_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictPorousPlate_I_H.Location = New System.Drawing.Point(8, 336)
        Me.pictPorousPlate_I_H.Name = "pictPorousPlate_I_H"
        Me.pictPorousPlate_I_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictPorousPlate_I_H.Size = New System.Drawing.Size(305, 153)
        Me.pictPorousPlate_I_H.TabIndex = 2
        Me.pictPorousPlate_I_H.TabStop = True
        '
        'lblRefFluid_PorousPlate_I_H
        '
        Me.lblRefFluid_PorousPlate_I_H.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_PorousPlate_I_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_PorousPlate_I_H.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_PorousPlate_I_H.Location = New System.Drawing.Point(38, 34)
        Me.lblRefFluid_PorousPlate_I_H.Name = "lblRefFluid_PorousPlate_I_H"
        Me.lblRefFluid_PorousPlate_I_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_PorousPlate_I_H.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid_PorousPlate_I_H.TabIndex = 15
        Me.lblRefFluid_PorousPlate_I_H.Text = "ref fluid"
        '
        'lblNonRefFluid_PorousPlate_I_H
        '
        Me.lblNonRefFluid_PorousPlate_I_H.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_PorousPlate_I_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_PorousPlate_I_H.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_PorousPlate_I_H.Location = New System.Drawing.Point(213, 72)
        Me.lblNonRefFluid_PorousPlate_I_H.Name = "lblNonRefFluid_PorousPlate_I_H"
        Me.lblNonRefFluid_PorousPlate_I_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_PorousPlate_I_H.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRefFluid_PorousPlate_I_H.TabIndex = 14
        Me.lblNonRefFluid_PorousPlate_I_H.Text = "nonref fluid"
        '
        'pictporousPlate_I_B
        '
        Me.pictporousPlate_I_B.BackColor = System.Drawing.SystemColors.Window
        Me.pictporousPlate_I_B.BackgroundImage = CType(resources.GetObject("pictporousPlate_I_B.BackgroundImage"), System.Drawing.Image)
        Me.pictporousPlate_I_B.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictporousPlate_I_B.Controls.Add(Me.lblRefFluid_PorousPlate_I_B)
        Me.pictporousPlate_I_B.Controls.Add(Me.lblNonRefFluid_PorousPlate_I_B)
        Me.pictporousPlate_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictporousPlate_I_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictporousPlate_I_B.Location = New System.Drawing.Point(320, 336)
        Me.pictporousPlate_I_B.Name = "pictporousPlate_I_B"
        Me.pictporousPlate_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictporousPlate_I_B.Size = New System.Drawing.Size(305, 153)
        Me.pictporousPlate_I_B.TabIndex = 1
        Me.pictporousPlate_I_B.TabStop = True
        '
        'lblRefFluid_PorousPlate_I_B
        '
        Me.lblRefFluid_PorousPlate_I_B.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_PorousPlate_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_PorousPlate_I_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_PorousPlate_I_B.Location = New System.Drawing.Point(27, 50)
        Me.lblRefFluid_PorousPlate_I_B.Name = "lblRefFluid_PorousPlate_I_B"
        Me.lblRefFluid_PorousPlate_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_PorousPlate_I_B.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid_PorousPlate_I_B.TabIndex = 17
        Me.lblRefFluid_PorousPlate_I_B.Text = "ref fluid"
        '
        'lblNonRefFluid_PorousPlate_I_B
        '
        Me.lblNonRefFluid_PorousPlate_I_B.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_PorousPlate_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_PorousPlate_I_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_PorousPlate_I_B.Location = New System.Drawing.Point(234, 74)
        Me.lblNonRefFluid_PorousPlate_I_B.Name = "lblNonRefFluid_PorousPlate_I_B"
        Me.lblNonRefFluid_PorousPlate_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_PorousPlate_I_B.Size = New System.Drawing.Size(81, 17)
        Me.lblNonRefFluid_PorousPlate_I_B.TabIndex = 16
        Me.lblNonRefFluid_PorousPlate_I_B.Text = "nonref fluid"
        '
        'pictPorousPlate_I_T
        '
        Me.pictPorousPlate_I_T.BackColor = System.Drawing.SystemColors.Window
        Me.pictPorousPlate_I_T.BackgroundImage = CType(resources.GetObject("pictPorousPlate_I_T.BackgroundImage"), System.Drawing.Image)
        Me.pictPorousPlate_I_T.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictPorousPlate_I_T.Controls.Add(Me.lblRefFluid_PorousPlate_I_T)
        Me.pictPorousPlate_I_T.Controls.Add(Me.lblNonRefFluid_PorousPlate_I_T)
        Me.pictPorousPlate_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictPorousPlate_I_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictPorousPlate_I_T.Location = New System.Drawing.Point(632, 336)
        Me.pictPorousPlate_I_T.Name = "pictPorousPlate_I_T"
        Me.pictPorousPlate_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictPorousPlate_I_T.Size = New System.Drawing.Size(305, 153)
        Me.pictPorousPlate_I_T.TabIndex = 0
        Me.pictPorousPlate_I_T.TabStop = True
        '
        'lblRefFluid_PorousPlate_I_T
        '
        Me.lblRefFluid_PorousPlate_I_T.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_PorousPlate_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_PorousPlate_I_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_PorousPlate_I_T.Location = New System.Drawing.Point(39, 46)
        Me.lblRefFluid_PorousPlate_I_T.Name = "lblRefFluid_PorousPlate_I_T"
        Me.lblRefFluid_PorousPlate_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_PorousPlate_I_T.Size = New System.Drawing.Size(49, 17)
        Me.lblRefFluid_PorousPlate_I_T.TabIndex = 19
        Me.lblRefFluid_PorousPlate_I_T.Text = "ref fluid"
        '
        'lblNonRefFluid_PorousPlate_I_T
        '
        Me.lblNonRefFluid_PorousPlate_I_T.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_PorousPlate_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_PorousPlate_I_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_PorousPlate_I_T.Location = New System.Drawing.Point(238, 75)
        Me.lblNonRefFluid_PorousPlate_I_T.Name = "lblNonRefFluid_PorousPlate_I_T"
        Me.lblNonRefFluid_PorousPlate_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_PorousPlate_I_T.Size = New System.Drawing.Size(65, 17)
        Me.lblNonRefFluid_PorousPlate_I_T.TabIndex = 18
        Me.lblNonRefFluid_PorousPlate_I_T.Text = "nonref fluid"
        '
        'PictBlanc
        '
        Me.PictBlanc.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PictBlanc.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictBlanc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictBlanc.Image = CType(resources.GetObject("PictBlanc.Image"), System.Drawing.Image)
        Me.PictBlanc.Location = New System.Drawing.Point(319, 8)
        Me.PictBlanc.Name = "PictBlanc"
        Me.PictBlanc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictBlanc.Size = New System.Drawing.Size(305, 153)
        Me.PictBlanc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBlanc.TabIndex = 9
        Me.PictBlanc.TabStop = False
        '
        'frmTPF_Exper_Images_PorousPlate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(987, 495)
        Me.Controls.Add(Me.PictBlanc)
        Me.Controls.Add(Me.PictPorousPlate)
        Me.Controls.Add(Me.PictPorousPlate_D_B)
        Me.Controls.Add(Me.pictPorousPlate_D_H)
        Me.Controls.Add(Me.pictPorousPlate_D_T)
        Me.Controls.Add(Me.pictPorousPlate_I_H)
        Me.Controls.Add(Me.pictporousPlate_I_B)
        Me.Controls.Add(Me.pictPorousPlate_I_T)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTPF_Exper_Images_PorousPlate"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        CType(Me.PictPorousPlate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PictPorousPlate_D_B.ResumeLayout(False)
        Me.pictPorousPlate_D_H.ResumeLayout(False)
        Me.pictPorousPlate_D_T.ResumeLayout(False)
        Me.pictPorousPlate_I_H.ResumeLayout(False)
        Me.pictporousPlate_I_B.ResumeLayout(False)
        Me.pictPorousPlate_I_T.ResumeLayout(False)
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents PictBlanc As System.Windows.Forms.PictureBox
#End Region 
End Class
