<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTPF_Exper_Images_SDM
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
    Public WithEvents pictVanne As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_Neg_Gas As System.Windows.Forms.PictureBox
    Public WithEvents pictcell_T As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_Neg_Heavy As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_Neg_Light As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_Pos_Gas As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_Pos_Light As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_Pos_Heavy As System.Windows.Forms.PictureBox
    Public WithEvents PictCell As System.Windows.Forms.PictureBox
    Public WithEvents PictOut As System.Windows.Forms.PictureBox
    Public WithEvents PictIn As System.Windows.Forms.PictureBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents PictSDM As System.Windows.Forms.Panel
    Public WithEvents pictIn_Neg As System.Windows.Forms.PictureBox
    Public WithEvents pictIn_Pos As System.Windows.Forms.PictureBox
    Public WithEvents pictcell_B As System.Windows.Forms.PictureBox
    Public WithEvents pictcell_H As System.Windows.Forms.PictureBox
    Public WithEvents pictIn_Pos_Gas As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Exper_Images_SDM))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pictVanne = New System.Windows.Forms.PictureBox
        Me.pictOut_Neg_Gas = New System.Windows.Forms.PictureBox
        Me.pictcell_T = New System.Windows.Forms.PictureBox
        Me.pictOut_Neg_Heavy = New System.Windows.Forms.PictureBox
        Me.pictOut_Neg_Light = New System.Windows.Forms.PictureBox
        Me.pictOut_Pos_Gas = New System.Windows.Forms.PictureBox
        Me.pictOut_Pos_Light = New System.Windows.Forms.PictureBox
        Me.pictOut_Pos_Heavy = New System.Windows.Forms.PictureBox
        Me.PictSDM = New System.Windows.Forms.Panel
        Me.PictCell = New System.Windows.Forms.PictureBox
        Me.PictOut = New System.Windows.Forms.PictureBox
        Me.PictIn = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pictIn_Neg = New System.Windows.Forms.PictureBox
        Me.pictIn_Pos = New System.Windows.Forms.PictureBox
        Me.pictcell_B = New System.Windows.Forms.PictureBox
        Me.pictcell_H = New System.Windows.Forms.PictureBox
        Me.pictIn_Pos_Gas = New System.Windows.Forms.PictureBox
        Me.PictBlanc = New System.Windows.Forms.PictureBox
        Me.PictBoxSDM = New System.Windows.Forms.PictureBox
        CType(Me.pictVanne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_Neg_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcell_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_Neg_Heavy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_Neg_Light, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_Pos_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_Pos_Light, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_Pos_Heavy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PictSDM.SuspendLayout()
        CType(Me.PictCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictIn_Neg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictIn_Pos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcell_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcell_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictIn_Pos_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBoxSDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictVanne
        '
        Me.pictVanne.BackColor = System.Drawing.SystemColors.Window
        Me.pictVanne.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictVanne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictVanne.Image = CType(resources.GetObject("pictVanne.Image"), System.Drawing.Image)
        Me.pictVanne.Location = New System.Drawing.Point(12, 82)
        Me.pictVanne.Name = "pictVanne"
        Me.pictVanne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictVanne.Size = New System.Drawing.Size(9, 9)
        Me.pictVanne.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVanne.TabIndex = 18
        Me.pictVanne.TabStop = False
        '
        'pictOut_Neg_Gas
        '
        Me.pictOut_Neg_Gas.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_Neg_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_Neg_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_Neg_Gas.Image = CType(resources.GetObject("pictOut_Neg_Gas.Image"), System.Drawing.Image)
        Me.pictOut_Neg_Gas.Location = New System.Drawing.Point(248, 368)
        Me.pictOut_Neg_Gas.Name = "pictOut_Neg_Gas"
        Me.pictOut_Neg_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_Neg_Gas.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_Neg_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_Neg_Gas.TabIndex = 15
        Me.pictOut_Neg_Gas.TabStop = False
        '
        'pictcell_T
        '
        Me.pictcell_T.BackColor = System.Drawing.SystemColors.Window
        Me.pictcell_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictcell_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictcell_T.Image = CType(resources.GetObject("pictcell_T.Image"), System.Drawing.Image)
        Me.pictcell_T.Location = New System.Drawing.Point(334, 184)
        Me.pictcell_T.Name = "pictcell_T"
        Me.pictcell_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictcell_T.Size = New System.Drawing.Size(102, 153)
        Me.pictcell_T.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictcell_T.TabIndex = 13
        Me.pictcell_T.TabStop = False
        '
        'pictOut_Neg_Heavy
        '
        Me.pictOut_Neg_Heavy.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_Neg_Heavy.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_Neg_Heavy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_Neg_Heavy.Image = CType(resources.GetObject("pictOut_Neg_Heavy.Image"), System.Drawing.Image)
        Me.pictOut_Neg_Heavy.Location = New System.Drawing.Point(32, 368)
        Me.pictOut_Neg_Heavy.Name = "pictOut_Neg_Heavy"
        Me.pictOut_Neg_Heavy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_Neg_Heavy.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_Neg_Heavy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_Neg_Heavy.TabIndex = 12
        Me.pictOut_Neg_Heavy.TabStop = False
        '
        'pictOut_Neg_Light
        '
        Me.pictOut_Neg_Light.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_Neg_Light.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_Neg_Light.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_Neg_Light.Image = CType(resources.GetObject("pictOut_Neg_Light.Image"), System.Drawing.Image)
        Me.pictOut_Neg_Light.Location = New System.Drawing.Point(136, 368)
        Me.pictOut_Neg_Light.Name = "pictOut_Neg_Light"
        Me.pictOut_Neg_Light.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_Neg_Light.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_Neg_Light.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_Neg_Light.TabIndex = 11
        Me.pictOut_Neg_Light.TabStop = False
        '
        'pictOut_Pos_Gas
        '
        Me.pictOut_Pos_Gas.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_Pos_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_Pos_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_Pos_Gas.Image = CType(resources.GetObject("pictOut_Pos_Gas.Image"), System.Drawing.Image)
        Me.pictOut_Pos_Gas.Location = New System.Drawing.Point(424, 360)
        Me.pictOut_Pos_Gas.Name = "pictOut_Pos_Gas"
        Me.pictOut_Pos_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_Pos_Gas.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_Pos_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_Pos_Gas.TabIndex = 10
        Me.pictOut_Pos_Gas.TabStop = False
        '
        'pictOut_Pos_Light
        '
        Me.pictOut_Pos_Light.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_Pos_Light.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_Pos_Light.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_Pos_Light.Image = CType(resources.GetObject("pictOut_Pos_Light.Image"), System.Drawing.Image)
        Me.pictOut_Pos_Light.Location = New System.Drawing.Point(491, 8)
        Me.pictOut_Pos_Light.Name = "pictOut_Pos_Light"
        Me.pictOut_Pos_Light.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_Pos_Light.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_Pos_Light.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_Pos_Light.TabIndex = 9
        Me.pictOut_Pos_Light.TabStop = False
        '
        'pictOut_Pos_Heavy
        '
        Me.pictOut_Pos_Heavy.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_Pos_Heavy.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_Pos_Heavy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_Pos_Heavy.Image = CType(resources.GetObject("pictOut_Pos_Heavy.Image"), System.Drawing.Image)
        Me.pictOut_Pos_Heavy.Location = New System.Drawing.Point(361, 8)
        Me.pictOut_Pos_Heavy.Name = "pictOut_Pos_Heavy"
        Me.pictOut_Pos_Heavy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_Pos_Heavy.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_Pos_Heavy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_Pos_Heavy.TabIndex = 8
        Me.pictOut_Pos_Heavy.TabStop = False
        '
        'PictSDM
        '
        Me.PictSDM.BackColor = System.Drawing.SystemColors.HotTrack
        Me.PictSDM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictSDM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictSDM.Controls.Add(Me.PictCell)
        Me.PictSDM.Controls.Add(Me.PictOut)
        Me.PictSDM.Controls.Add(Me.PictIn)
        Me.PictSDM.Controls.Add(Me.Label1)
        Me.PictSDM.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictSDM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictSDM.Location = New System.Drawing.Point(32, 8)
        Me.PictSDM.Name = "PictSDM"
        Me.PictSDM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictSDM.Size = New System.Drawing.Size(305, 153)
        Me.PictSDM.TabIndex = 6
        Me.PictSDM.TabStop = True
        '
        'PictCell
        '
        Me.PictCell.BackColor = System.Drawing.SystemColors.Window
        Me.PictCell.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictCell.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictCell.Image = CType(resources.GetObject("PictCell.Image"), System.Drawing.Image)
        Me.PictCell.Location = New System.Drawing.Point(101, -1)
        Me.PictCell.Name = "PictCell"
        Me.PictCell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictCell.Size = New System.Drawing.Size(102, 153)
        Me.PictCell.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictCell.TabIndex = 17
        Me.PictCell.TabStop = False
        '
        'PictOut
        '
        Me.PictOut.BackColor = System.Drawing.SystemColors.Window
        Me.PictOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictOut.Image = CType(resources.GetObject("PictOut.Image"), System.Drawing.Image)
        Me.PictOut.Location = New System.Drawing.Point(202, -1)
        Me.PictOut.Name = "PictOut"
        Me.PictOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictOut.Size = New System.Drawing.Size(102, 153)
        Me.PictOut.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictOut.TabIndex = 16
        Me.PictOut.TabStop = False
        '
        'PictIn
        '
        Me.PictIn.BackColor = System.Drawing.SystemColors.Window
        Me.PictIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictIn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictIn.Image = CType(resources.GetObject("PictIn.Image"), System.Drawing.Image)
        Me.PictIn.Location = New System.Drawing.Point(-1, -1)
        Me.PictIn.Name = "PictIn"
        Me.PictIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictIn.Size = New System.Drawing.Size(102, 153)
        Me.PictIn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictIn.TabIndex = 7
        Me.PictIn.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Label1"
        '
        'pictIn_Neg
        '
        Me.pictIn_Neg.BackColor = System.Drawing.SystemColors.Window
        Me.pictIn_Neg.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictIn_Neg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictIn_Neg.Image = CType(resources.GetObject("pictIn_Neg.Image"), System.Drawing.Image)
        Me.pictIn_Neg.Location = New System.Drawing.Point(0, 184)
        Me.pictIn_Neg.Name = "pictIn_Neg"
        Me.pictIn_Neg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictIn_Neg.Size = New System.Drawing.Size(102, 153)
        Me.pictIn_Neg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictIn_Neg.TabIndex = 4
        Me.pictIn_Neg.TabStop = False
        '
        'pictIn_Pos
        '
        Me.pictIn_Pos.BackColor = System.Drawing.SystemColors.Window
        Me.pictIn_Pos.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictIn_Pos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictIn_Pos.Image = CType(resources.GetObject("pictIn_Pos.Image"), System.Drawing.Image)
        Me.pictIn_Pos.Location = New System.Drawing.Point(72, 184)
        Me.pictIn_Pos.Name = "pictIn_Pos"
        Me.pictIn_Pos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictIn_Pos.Size = New System.Drawing.Size(102, 153)
        Me.pictIn_Pos.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictIn_Pos.TabIndex = 3
        Me.pictIn_Pos.TabStop = False
        '
        'pictcell_B
        '
        Me.pictcell_B.BackColor = System.Drawing.SystemColors.Window
        Me.pictcell_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictcell_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictcell_B.Image = CType(resources.GetObject("pictcell_B.Image"), System.Drawing.Image)
        Me.pictcell_B.Location = New System.Drawing.Point(424, 184)
        Me.pictcell_B.Name = "pictcell_B"
        Me.pictcell_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictcell_B.Size = New System.Drawing.Size(102, 153)
        Me.pictcell_B.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictcell_B.TabIndex = 2
        Me.pictcell_B.TabStop = False
        '
        'pictcell_H
        '
        Me.pictcell_H.BackColor = System.Drawing.SystemColors.Window
        Me.pictcell_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictcell_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictcell_H.Image = CType(resources.GetObject("pictcell_H.Image"), System.Drawing.Image)
        Me.pictcell_H.Location = New System.Drawing.Point(256, 184)
        Me.pictcell_H.Name = "pictcell_H"
        Me.pictcell_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictcell_H.Size = New System.Drawing.Size(102, 153)
        Me.pictcell_H.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictcell_H.TabIndex = 1
        Me.pictcell_H.TabStop = False
        '
        'pictIn_Pos_Gas
        '
        Me.pictIn_Pos_Gas.BackColor = System.Drawing.SystemColors.Window
        Me.pictIn_Pos_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictIn_Pos_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictIn_Pos_Gas.Image = CType(resources.GetObject("pictIn_Pos_Gas.Image"), System.Drawing.Image)
        Me.pictIn_Pos_Gas.Location = New System.Drawing.Point(152, 184)
        Me.pictIn_Pos_Gas.Name = "pictIn_Pos_Gas"
        Me.pictIn_Pos_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictIn_Pos_Gas.Size = New System.Drawing.Size(102, 153)
        Me.pictIn_Pos_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictIn_Pos_Gas.TabIndex = 0
        Me.pictIn_Pos_Gas.TabStop = False
        '
        'PictBlanc
        '
        Me.PictBlanc.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PictBlanc.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictBlanc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictBlanc.Image = CType(resources.GetObject("PictBlanc.Image"), System.Drawing.Image)
        Me.PictBlanc.Location = New System.Drawing.Point(544, 360)
        Me.PictBlanc.Name = "PictBlanc"
        Me.PictBlanc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictBlanc.Size = New System.Drawing.Size(306, 153)
        Me.PictBlanc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBlanc.TabIndex = 19
        Me.PictBlanc.TabStop = False
        '
        'PictBoxSDM
        '
        Me.PictBoxSDM.BackColor = System.Drawing.SystemColors.Control
        Me.PictBoxSDM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictBoxSDM.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictBoxSDM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictBoxSDM.Location = New System.Drawing.Point(544, 184)
        Me.PictBoxSDM.Name = "PictBoxSDM"
        Me.PictBoxSDM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictBoxSDM.Size = New System.Drawing.Size(306, 153)
        Me.PictBoxSDM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBoxSDM.TabIndex = 24
        Me.PictBoxSDM.TabStop = False
        '
        'frmTPF_Exper_Images_SDM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(996, 643)
        Me.Controls.Add(Me.PictBoxSDM)
        Me.Controls.Add(Me.PictBlanc)
        Me.Controls.Add(Me.pictVanne)
        Me.Controls.Add(Me.pictOut_Neg_Gas)
        Me.Controls.Add(Me.pictOut_Pos_Heavy)
        Me.Controls.Add(Me.pictcell_T)
        Me.Controls.Add(Me.pictOut_Neg_Heavy)
        Me.Controls.Add(Me.pictOut_Neg_Light)
        Me.Controls.Add(Me.pictOut_Pos_Gas)
        Me.Controls.Add(Me.pictOut_Pos_Light)
        Me.Controls.Add(Me.PictSDM)
        Me.Controls.Add(Me.pictIn_Neg)
        Me.Controls.Add(Me.pictIn_Pos)
        Me.Controls.Add(Me.pictcell_B)
        Me.Controls.Add(Me.pictcell_H)
        Me.Controls.Add(Me.pictIn_Pos_Gas)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTPF_Exper_Images_SDM"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        CType(Me.pictVanne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_Neg_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcell_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_Neg_Heavy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_Neg_Light, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_Pos_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_Pos_Light, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_Pos_Heavy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PictSDM.ResumeLayout(False)
        CType(Me.PictCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictIn_Neg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictIn_Pos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcell_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcell_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictIn_Pos_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBoxSDM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PictBlanc As System.Windows.Forms.PictureBox
    Public WithEvents PictBoxSDM As System.Windows.Forms.PictureBox
#End Region
End Class
