<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Exper_Images_Spont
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

    Public WithEvents pict_D_T As System.Windows.Forms.PictureBox
    Public WithEvents pict_D_B As System.Windows.Forms.PictureBox
    Public WithEvents pict_I_T As System.Windows.Forms.PictureBox
    Public WithEvents pict_I_B As System.Windows.Forms.PictureBox
    Public WithEvents lblNonRefFluid As System.Windows.Forms.Label
    Public WithEvents pict_D_H As System.Windows.Forms.Panel
    Public WithEvents lblRefFluid As System.Windows.Forms.Label
    Public WithEvents pict_I_H As System.Windows.Forms.Panel
    Public WithEvents PictSpontaneous As System.Windows.Forms.PictureBox
    Public ToolTip1 As System.Windows.Forms.ToolTip

    '   NOTE: The following procedure is required by the Windows Form Designer
    '   It can be modified using the Windows Form Designer.
    '   Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Exper_Images_Spont))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pict_D_T = New System.Windows.Forms.PictureBox()
        Me.pict_D_B = New System.Windows.Forms.PictureBox()
        Me.pict_I_T = New System.Windows.Forms.PictureBox()
        Me.pict_I_B = New System.Windows.Forms.PictureBox()
        Me.pict_D_H = New System.Windows.Forms.Panel()
        Me.lblNonRefFluid = New System.Windows.Forms.Label()
        Me.pict_I_H = New System.Windows.Forms.Panel()
        Me.lblRefFluid = New System.Windows.Forms.Label()
        Me.PictSpontaneous = New System.Windows.Forms.PictureBox()
        Me.PictBlanc = New System.Windows.Forms.PictureBox()
        CType(Me.pict_D_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict_D_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict_I_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict_I_B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pict_D_H.SuspendLayout()
        Me.pict_I_H.SuspendLayout()
        CType(Me.PictSpontaneous, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pict_D_T
        '
        Me.pict_D_T.BackColor = System.Drawing.SystemColors.Window
        Me.pict_D_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict_D_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_D_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_D_T.Image = CType(resources.GetObject("pict_D_T.Image"), System.Drawing.Image)
        Me.pict_D_T.Location = New System.Drawing.Point(319, 407)
        Me.pict_D_T.Name = "pict_D_T"
        Me.pict_D_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_D_T.Size = New System.Drawing.Size(305, 153)
        Me.pict_D_T.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pict_D_T.TabIndex = 7
        Me.pict_D_T.TabStop = False
        '
        'pict_D_B
        '
        Me.pict_D_B.BackColor = System.Drawing.SystemColors.Window
        Me.pict_D_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict_D_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_D_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_D_B.Image = CType(resources.GetObject("pict_D_B.Image"), System.Drawing.Image)
        Me.pict_D_B.Location = New System.Drawing.Point(319, 296)
        Me.pict_D_B.Name = "pict_D_B"
        Me.pict_D_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_D_B.Size = New System.Drawing.Size(305, 153)
        Me.pict_D_B.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pict_D_B.TabIndex = 6
        Me.pict_D_B.TabStop = False
        '
        'pict_I_T
        '
        Me.pict_I_T.BackColor = System.Drawing.SystemColors.Window
        Me.pict_I_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict_I_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_I_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_I_T.Image = CType(resources.GetObject("pict_I_T.Image"), System.Drawing.Image)
        Me.pict_I_T.Location = New System.Drawing.Point(1, 407)
        Me.pict_I_T.Name = "pict_I_T"
        Me.pict_I_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_I_T.Size = New System.Drawing.Size(305, 153)
        Me.pict_I_T.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pict_I_T.TabIndex = 5
        Me.pict_I_T.TabStop = False
        '
        'pict_I_B
        '
        Me.pict_I_B.BackColor = System.Drawing.SystemColors.Window
        Me.pict_I_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict_I_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_I_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_I_B.Image = CType(resources.GetObject("pict_I_B.Image"), System.Drawing.Image)
        Me.pict_I_B.Location = New System.Drawing.Point(0, 296)
        Me.pict_I_B.Name = "pict_I_B"
        Me.pict_I_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_I_B.Size = New System.Drawing.Size(305, 153)
        Me.pict_I_B.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pict_I_B.TabIndex = 4
        Me.pict_I_B.TabStop = False
        '
        'pict_D_H
        '
        Me.pict_D_H.BackColor = System.Drawing.SystemColors.Window
        Me.pict_D_H.BackgroundImage = CType(resources.GetObject("pict_D_H.BackgroundImage"), System.Drawing.Image)
        Me.pict_D_H.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pict_D_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict_D_H.Controls.Add(Me.lblNonRefFluid)
        Me.pict_D_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict_D_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_D_H.Location = New System.Drawing.Point(320, 168)
        Me.pict_D_H.Name = "pict_D_H"
        Me.pict_D_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_D_H.Size = New System.Drawing.Size(305, 153)
        Me.pict_D_H.TabIndex = 3
        Me.pict_D_H.TabStop = True
        '
        'lblNonRefFluid
        '
        Me.lblNonRefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblNonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNonRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNonRefFluid.Location = New System.Drawing.Point(209, 19)
        Me.lblNonRefFluid.Name = "lblNonRefFluid"
        Me.lblNonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNonRefFluid.Size = New System.Drawing.Size(73, 17)
        Me.lblNonRefFluid.TabIndex = 9
        Me.lblNonRefFluid.Text = "nonref fluid"
        '
        'pict_I_H
        '
        Me.pict_I_H.BackColor = System.Drawing.SystemColors.Window
        Me.pict_I_H.BackgroundImage = CType(resources.GetObject("pict_I_H.BackgroundImage"), System.Drawing.Image)
        Me.pict_I_H.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pict_I_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict_I_H.Controls.Add(Me.lblRefFluid)
        Me.pict_I_H.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.pict_I_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pict_I_H.Location = New System.Drawing.Point(1, 168)
        Me.pict_I_H.Name = "pict_I_H"
        Me.pict_I_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict_I_H.Size = New System.Drawing.Size(305, 153)
        Me.pict_I_H.TabIndex = 2
        Me.pict_I_H.TabStop = True
        Me.pict_I_H.UseWaitCursor = True
        '
        'lblRefFluid
        '
        Me.lblRefFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblRefFluid.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lblRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRefFluid.Location = New System.Drawing.Point(209, 19)
        Me.lblRefFluid.Name = "lblRefFluid"
        Me.lblRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRefFluid.Size = New System.Drawing.Size(73, 17)
        Me.lblRefFluid.TabIndex = 8
        Me.lblRefFluid.Text = "ref fluid"
        Me.lblRefFluid.UseWaitCursor = True
        '
        'PictSpontaneous
        '
        Me.PictSpontaneous.BackColor = System.Drawing.SystemColors.Control
        Me.PictSpontaneous.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictSpontaneous.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictSpontaneous.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictSpontaneous.Location = New System.Drawing.Point(0, 0)
        Me.PictSpontaneous.Name = "PictSpontaneous"
        Me.PictSpontaneous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictSpontaneous.Size = New System.Drawing.Size(305, 153)
        Me.PictSpontaneous.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictSpontaneous.TabIndex = 0
        Me.PictSpontaneous.TabStop = False
        '
        'PictBlanc
        '
        Me.PictBlanc.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PictBlanc.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictBlanc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictBlanc.Image = CType(resources.GetObject("PictBlanc.Image"), System.Drawing.Image)
        Me.PictBlanc.Location = New System.Drawing.Point(319, 0)
        Me.PictBlanc.Name = "PictBlanc"
        Me.PictBlanc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictBlanc.Size = New System.Drawing.Size(305, 153)
        Me.PictBlanc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBlanc.TabIndex = 9
        Me.PictBlanc.TabStop = False
        '
        'frmTPF_Exper_Images_Spont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(810, 546)
        Me.Controls.Add(Me.PictBlanc)
        Me.Controls.Add(Me.pict_D_T)
        Me.Controls.Add(Me.pict_D_B)
        Me.Controls.Add(Me.pict_I_T)
        Me.Controls.Add(Me.pict_I_B)
        Me.Controls.Add(Me.pict_D_H)
        Me.Controls.Add(Me.pict_I_H)
        Me.Controls.Add(Me.PictSpontaneous)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTPF_Exper_Images_Spont"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "images"
        CType(Me.pict_D_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict_D_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict_I_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict_I_B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pict_D_H.ResumeLayout(False)
        Me.pict_I_H.ResumeLayout(False)
        CType(Me.PictSpontaneous, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PictBlanc As System.Windows.Forms.PictureBox
End Class
