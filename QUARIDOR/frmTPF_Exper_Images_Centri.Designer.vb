<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Exper_Images_Centri
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblNonRefFluid_centri_I_T As System.Windows.Forms.Label
    Public WithEvents lblRefFluid_centri_I_T As System.Windows.Forms.Label
    Public WithEvents PictCentri_I_T As System.Windows.Forms.Panel
    Public WithEvents PictBlanc As System.Windows.Forms.PictureBox
    Public WithEvents PictCentri As System.Windows.Forms.PictureBox
    Public WithEvents lblNonRefFluid_centri_D_B As System.Windows.Forms.Label
    Public WithEvents lblRefFluid_centri_D_B As System.Windows.Forms.Label
    Public WithEvents PictCentri_D_B As System.Windows.Forms.Panel
    Public WithEvents lblRefFluid_Centri_D_T As System.Windows.Forms.Label
    Public WithEvents lblNonRefFluid_Centri_D_T As System.Windows.Forms.Label
    Public WithEvents PictCentri_D_T As System.Windows.Forms.Panel
    Public WithEvents lblNonRefFluid_Centri_I_B As System.Windows.Forms.Label
    Public WithEvents lblRefFluid_Centri_I_B As System.Windows.Forms.Label
    Public WithEvents PictCentri_I_B As System.Windows.Forms.Panel
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Exper_Images_Centri))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictCentri_I_T = New System.Windows.Forms.Panel()
        Me.lblNonRefFluid_centri_I_T = New System.Windows.Forms.Label()
        Me.lblRefFluid_centri_I_T = New System.Windows.Forms.Label()
        Me.PictBlanc = New System.Windows.Forms.PictureBox()
        Me.PictCentri = New System.Windows.Forms.PictureBox()
        Me.PictCentri_D_B = New System.Windows.Forms.Panel()
        Me.lblNonRefFluid_centri_D_B = New System.Windows.Forms.Label()
        Me.lblRefFluid_centri_D_B = New System.Windows.Forms.Label()
        Me.PictCentri_D_T = New System.Windows.Forms.Panel()
        Me.lblRefFluid_Centri_D_T = New System.Windows.Forms.Label()
        Me.lblNonRefFluid_Centri_D_T = New System.Windows.Forms.Label()
        Me.PictCentri_I_B = New System.Windows.Forms.Panel()
        Me.lblNonRefFluid_Centri_I_B = New System.Windows.Forms.Label()
        Me.lblRefFluid_Centri_I_B = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictCentri_I_T.SuspendLayout()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictCentri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PictCentri_D_B.SuspendLayout()
        Me.PictCentri_D_T.SuspendLayout()
        Me.PictCentri_I_B.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictCentri_I_T
        '
        Me.PictCentri_I_T.BackColor = System.Drawing.SystemColors.Window
        Me.PictCentri_I_T.BackgroundImage = CType(resources.GetObject("PictCentri_I_T.BackgroundImage"), System.Drawing.Image)
        Me.PictCentri_I_T.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictCentri_I_T.Controls.Add(Me.lblNonRefFluid_centri_I_T)
        Me.PictCentri_I_T.Controls.Add(Me.lblRefFluid_centri_I_T)
        Me.PictCentri_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictCentri_I_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictCentri_I_T.Location = New System.Drawing.Point(368, 48)
        Me.PictCentri_I_T.Name = "PictCentri_I_T"
        Me.PictCentri_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictCentri_I_T.Size = New System.Drawing.Size(305, 153)
        Me.PictCentri_I_T.TabIndex = 13
        Me.PictCentri_I_T.TabStop = True
        '
        'lblNonRefFluid_centri_I_T
        '
        Me.lblNonRefFluid_centri_I_T.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_centri_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_centri_I_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_centri_I_T.Location = New System.Drawing.Point(238, 132)
        Me.lblNonRefFluid_centri_I_T.Name = "lblNonRefFluid_centri_I_T"
        Me.lblNonRefFluid_centri_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_centri_I_T.Size = New System.Drawing.Size(65, 17)
        Me.lblNonRefFluid_centri_I_T.TabIndex = 15
        Me.lblNonRefFluid_centri_I_T.Text = "nonref fluid"
        Me.lblNonRefFluid_centri_I_T.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRefFluid_centri_I_T
        '
        Me.lblRefFluid_centri_I_T.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_centri_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_centri_I_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_centri_I_T.Location = New System.Drawing.Point(257, 13)
        Me.lblRefFluid_centri_I_T.Name = "lblRefFluid_centri_I_T"
        Me.lblRefFluid_centri_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_centri_I_T.Size = New System.Drawing.Size(49, 17)
        Me.lblRefFluid_centri_I_T.TabIndex = 14
        Me.lblRefFluid_centri_I_T.Text = "ref fluid"
        Me.lblRefFluid_centri_I_T.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictBlanc
        '
        Me.PictBlanc.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PictBlanc.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictBlanc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictBlanc.Image = CType(resources.GetObject("PictBlanc.Image"), System.Drawing.Image)
        Me.PictBlanc.Location = New System.Drawing.Point(368, 384)
        Me.PictBlanc.Name = "PictBlanc"
        Me.PictBlanc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictBlanc.Size = New System.Drawing.Size(305, 153)
        Me.PictBlanc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBlanc.TabIndex = 6
        Me.PictBlanc.TabStop = False
        '
        'PictCentri
        '
        Me.PictCentri.BackColor = System.Drawing.SystemColors.Control
        Me.PictCentri.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictCentri.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictCentri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictCentri.Location = New System.Drawing.Point(8, 8)
        Me.PictCentri.Name = "PictCentri"
        Me.PictCentri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictCentri.Size = New System.Drawing.Size(305, 153)
        Me.PictCentri.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictCentri.TabIndex = 3
        Me.PictCentri.TabStop = False
        '
        'PictCentri_D_B
        '
        Me.PictCentri_D_B.BackColor = System.Drawing.SystemColors.Window
        Me.PictCentri_D_B.BackgroundImage = CType(resources.GetObject("PictCentri_D_B.BackgroundImage"), System.Drawing.Image)
        Me.PictCentri_D_B.Controls.Add(Me.lblNonRefFluid_centri_D_B)
        Me.PictCentri_D_B.Controls.Add(Me.lblRefFluid_centri_D_B)
        Me.PictCentri_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictCentri_D_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictCentri_D_B.Location = New System.Drawing.Point(8, 192)
        Me.PictCentri_D_B.Name = "PictCentri_D_B"
        Me.PictCentri_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictCentri_D_B.Size = New System.Drawing.Size(305, 153)
        Me.PictCentri_D_B.TabIndex = 2
        Me.PictCentri_D_B.TabStop = True
        '
        'lblNonRefFluid_centri_D_B
        '
        Me.lblNonRefFluid_centri_D_B.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_centri_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_centri_D_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_centri_D_B.Location = New System.Drawing.Point(10, 135)
        Me.lblNonRefFluid_centri_D_B.Name = "lblNonRefFluid_centri_D_B"
        Me.lblNonRefFluid_centri_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_centri_D_B.Size = New System.Drawing.Size(73, 17)
        Me.lblNonRefFluid_centri_D_B.TabIndex = 12
        Me.lblNonRefFluid_centri_D_B.Text = "nonref fluid"
        '
        'lblRefFluid_centri_D_B
        '
        Me.lblRefFluid_centri_D_B.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_centri_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_centri_D_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_centri_D_B.Location = New System.Drawing.Point(144, 36)
        Me.lblRefFluid_centri_D_B.Name = "lblRefFluid_centri_D_B"
        Me.lblRefFluid_centri_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_centri_D_B.Size = New System.Drawing.Size(49, 17)
        Me.lblRefFluid_centri_D_B.TabIndex = 11
        Me.lblRefFluid_centri_D_B.Text = "ref fluid"
        Me.lblRefFluid_centri_D_B.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictCentri_D_T
        '
        Me.PictCentri_D_T.BackColor = System.Drawing.SystemColors.Window
        Me.PictCentri_D_T.BackgroundImage = CType(resources.GetObject("PictCentri_D_T.BackgroundImage"), System.Drawing.Image)
        Me.PictCentri_D_T.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictCentri_D_T.Controls.Add(Me.lblRefFluid_Centri_D_T)
        Me.PictCentri_D_T.Controls.Add(Me.lblNonRefFluid_Centri_D_T)
        Me.PictCentri_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictCentri_D_T.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictCentri_D_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictCentri_D_T.Location = New System.Drawing.Point(368, 216)
        Me.PictCentri_D_T.Name = "PictCentri_D_T"
        Me.PictCentri_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictCentri_D_T.Size = New System.Drawing.Size(305, 153)
        Me.PictCentri_D_T.TabIndex = 1
        Me.PictCentri_D_T.TabStop = True
        '
        'lblRefFluid_Centri_D_T
        '
        Me.lblRefFluid_Centri_D_T.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_Centri_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_Centri_D_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_Centri_D_T.Location = New System.Drawing.Point(258, 114)
        Me.lblRefFluid_Centri_D_T.Name = "lblRefFluid_Centri_D_T"
        Me.lblRefFluid_Centri_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_Centri_D_T.Size = New System.Drawing.Size(41, 17)
        Me.lblRefFluid_Centri_D_T.TabIndex = 8
        Me.lblRefFluid_Centri_D_T.Text = "ref fluid"
        Me.lblRefFluid_Centri_D_T.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNonRefFluid_Centri_D_T
        '
        Me.lblNonRefFluid_Centri_D_T.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_Centri_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_Centri_D_T.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_Centri_D_T.Location = New System.Drawing.Point(264, 13)
        Me.lblNonRefFluid_Centri_D_T.Name = "lblNonRefFluid_Centri_D_T"
        Me.lblNonRefFluid_Centri_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_Centri_D_T.Size = New System.Drawing.Size(42, 16)
        Me.lblNonRefFluid_Centri_D_T.TabIndex = 7
        Me.lblNonRefFluid_Centri_D_T.Text = "nonref fluid"
        Me.lblNonRefFluid_Centri_D_T.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictCentri_I_B
        '
        Me.PictCentri_I_B.BackColor = System.Drawing.SystemColors.Window
        Me.PictCentri_I_B.BackgroundImage = CType(resources.GetObject("PictCentri_I_B.BackgroundImage"), System.Drawing.Image)
        Me.PictCentri_I_B.Controls.Add(Me.lblNonRefFluid_Centri_I_B)
        Me.PictCentri_I_B.Controls.Add(Me.lblRefFluid_Centri_I_B)
        Me.PictCentri_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictCentri_I_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictCentri_I_B.Location = New System.Drawing.Point(8, 360)
        Me.PictCentri_I_B.Name = "PictCentri_I_B"
        Me.PictCentri_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictCentri_I_B.Size = New System.Drawing.Size(305, 153)
        Me.PictCentri_I_B.TabIndex = 0
        Me.PictCentri_I_B.TabStop = True
        '
        'lblNonRefFluid_Centri_I_B
        '
        Me.lblNonRefFluid_Centri_I_B.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid_Centri_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid_Centri_I_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid_Centri_I_B.Location = New System.Drawing.Point(146, 38)
        Me.lblNonRefFluid_Centri_I_B.Name = "lblNonRefFluid_Centri_I_B"
        Me.lblNonRefFluid_Centri_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid_Centri_I_B.Size = New System.Drawing.Size(65, 17)
        Me.lblNonRefFluid_Centri_I_B.TabIndex = 10
        Me.lblNonRefFluid_Centri_I_B.Text = "nonref fluid"
        Me.lblNonRefFluid_Centri_I_B.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRefFluid_Centri_I_B
        '
        Me.lblRefFluid_Centri_I_B.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid_Centri_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRefFluid_Centri_I_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid_Centri_I_B.Location = New System.Drawing.Point(17, 131)
        Me.lblRefFluid_Centri_I_B.Name = "lblRefFluid_Centri_I_B"
        Me.lblRefFluid_Centri_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid_Centri_I_B.Size = New System.Drawing.Size(65, 17)
        Me.lblRefFluid_Centri_I_B.TabIndex = 9
        Me.lblRefFluid_Centri_I_B.Text = "ref fluid"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(728, 360)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(49, 17)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "R max"
        Me.Label14.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(728, 328)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(49, 17)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "R min"
        Me.Label12.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(728, 304)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(49, 17)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "R min"
        Me.Label11.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(720, 504)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(81, 17)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "R fluid level"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(720, 544)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 17)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "R fluid level"
        Me.Label9.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(712, 440)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(81, 17)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "R fluid level"
        Me.Label8.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(728, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(89, 25)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Drainage"
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(728, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 25)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Drainage"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(720, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 25)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Drainage"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(112, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 25)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "bottom"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(480, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "top"
        Me.Label1.Visible = False
        '
        'frmTPF_Exper_Images_Centri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(850, 598)
        Me.Controls.Add(Me.PictCentri_I_T)
        Me.Controls.Add(Me.PictBlanc)
        Me.Controls.Add(Me.PictCentri)
        Me.Controls.Add(Me.PictCentri_D_B)
        Me.Controls.Add(Me.PictCentri_D_T)
        Me.Controls.Add(Me.PictCentri_I_B)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(0, -7)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Exper_Images_Centri"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "pictures centri"
        Me.PictCentri_I_T.ResumeLayout(False)
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictCentri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PictCentri_D_B.ResumeLayout(False)
        Me.PictCentri_D_T.ResumeLayout(False)
        Me.PictCentri_I_B.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
