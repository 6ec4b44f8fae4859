<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Exper_images_Kr
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents pictVanne As System.Windows.Forms.PictureBox
    Public WithEvents pictIn_rn_Gas As System.Windows.Forms.PictureBox
    Public WithEvents pictIn_n_Gas As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_light As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_heavy As System.Windows.Forms.PictureBox
    Public WithEvents pictOut_Gas As System.Windows.Forms.PictureBox
    Public WithEvents pictcell_T As System.Windows.Forms.PictureBox
    Public WithEvents pictcell_H As System.Windows.Forms.PictureBox
    Public WithEvents pictcell_B As System.Windows.Forms.PictureBox
    Public WithEvents pictIn_n As System.Windows.Forms.PictureBox
    Public WithEvents pictIn_r As System.Windows.Forms.PictureBox
    Public WithEvents pictIn_rn As System.Windows.Forms.PictureBox
    Public WithEvents pictOut As System.Windows.Forms.PictureBox
    Public WithEvents pictCell As System.Windows.Forms.PictureBox
    Public WithEvents PictIn As System.Windows.Forms.PictureBox
    Public WithEvents PictKr As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Exper_images_Kr))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pictVanne = New System.Windows.Forms.PictureBox()
        Me.pictIn_rn_Gas = New System.Windows.Forms.PictureBox()
        Me.pictIn_n_Gas = New System.Windows.Forms.PictureBox()
        Me.pictOut_light = New System.Windows.Forms.PictureBox()
        Me.pictOut_heavy = New System.Windows.Forms.PictureBox()
        Me.pictOut_Gas = New System.Windows.Forms.PictureBox()
        Me.pictcell_T = New System.Windows.Forms.PictureBox()
        Me.pictcell_H = New System.Windows.Forms.PictureBox()
        Me.pictcell_B = New System.Windows.Forms.PictureBox()
        Me.pictIn_n = New System.Windows.Forms.PictureBox()
        Me.pictIn_r = New System.Windows.Forms.PictureBox()
        Me.pictIn_rn = New System.Windows.Forms.PictureBox()
        Me.PictKr = New System.Windows.Forms.Panel()
        Me.pictOut = New System.Windows.Forms.PictureBox()
        Me.PictIn = New System.Windows.Forms.PictureBox()
        Me.pictCell = New System.Windows.Forms.PictureBox()
        Me.PictBlanc = New System.Windows.Forms.PictureBox()
        Me.PictBoxKr = New System.Windows.Forms.PictureBox()
        CType(Me.pictVanne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictIn_rn_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictIn_n_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_light, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_heavy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictOut_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcell_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcell_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictcell_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictIn_n, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictIn_r, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictIn_rn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PictKr.SuspendLayout()
        CType(Me.pictOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictBoxKr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictVanne
        '
        Me.pictVanne.BackColor = System.Drawing.SystemColors.Window
        Me.pictVanne.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictVanne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictVanne.Image = CType(resources.GetObject("pictVanne.Image"), System.Drawing.Image)
        Me.pictVanne.Location = New System.Drawing.Point(921, 262)
        Me.pictVanne.Name = "pictVanne"
        Me.pictVanne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictVanne.Size = New System.Drawing.Size(100, 100)
        Me.pictVanne.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVanne.TabIndex = 16
        Me.pictVanne.TabStop = False
        '
        'pictIn_rn_Gas
        '
        Me.pictIn_rn_Gas.BackColor = System.Drawing.SystemColors.Window
        Me.pictIn_rn_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictIn_rn_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictIn_rn_Gas.Image = CType(resources.GetObject("pictIn_rn_Gas.Image"), System.Drawing.Image)
        Me.pictIn_rn_Gas.Location = New System.Drawing.Point(768, 184)
        Me.pictIn_rn_Gas.Name = "pictIn_rn_Gas"
        Me.pictIn_rn_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictIn_rn_Gas.Size = New System.Drawing.Size(102, 153)
        Me.pictIn_rn_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictIn_rn_Gas.TabIndex = 15
        Me.pictIn_rn_Gas.TabStop = False
        '
        'pictIn_n_Gas
        '
        Me.pictIn_n_Gas.BackColor = System.Drawing.SystemColors.Window
        Me.pictIn_n_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictIn_n_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictIn_n_Gas.Image = CType(resources.GetObject("pictIn_n_Gas.Image"), System.Drawing.Image)
        Me.pictIn_n_Gas.Location = New System.Drawing.Point(768, 16)
        Me.pictIn_n_Gas.Name = "pictIn_n_Gas"
        Me.pictIn_n_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictIn_n_Gas.Size = New System.Drawing.Size(102, 153)
        Me.pictIn_n_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictIn_n_Gas.TabIndex = 14
        Me.pictIn_n_Gas.TabStop = False
        '
        'pictOut_light
        '
        Me.pictOut_light.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_light.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_light.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_light.Image = CType(resources.GetObject("pictOut_light.Image"), System.Drawing.Image)
        Me.pictOut_light.Location = New System.Drawing.Point(520, 16)
        Me.pictOut_light.Name = "pictOut_light"
        Me.pictOut_light.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_light.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_light.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_light.TabIndex = 10
        Me.pictOut_light.TabStop = False
        '
        'pictOut_heavy
        '
        Me.pictOut_heavy.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_heavy.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_heavy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_heavy.Image = CType(resources.GetObject("pictOut_heavy.Image"), System.Drawing.Image)
        Me.pictOut_heavy.Location = New System.Drawing.Point(412, 17)
        Me.pictOut_heavy.Name = "pictOut_heavy"
        Me.pictOut_heavy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_heavy.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_heavy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_heavy.TabIndex = 9
        Me.pictOut_heavy.TabStop = False
        '
        'pictOut_Gas
        '
        Me.pictOut_Gas.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut_Gas.Image = CType(resources.GetObject("pictOut_Gas.Image"), System.Drawing.Image)
        Me.pictOut_Gas.Location = New System.Drawing.Point(632, 16)
        Me.pictOut_Gas.Name = "pictOut_Gas"
        Me.pictOut_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut_Gas.Size = New System.Drawing.Size(102, 153)
        Me.pictOut_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut_Gas.TabIndex = 8
        Me.pictOut_Gas.TabStop = False
        '
        'pictcell_T
        '
        Me.pictcell_T.BackColor = System.Drawing.SystemColors.Window
        Me.pictcell_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictcell_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictcell_T.Image = CType(resources.GetObject("pictcell_T.Image"), System.Drawing.Image)
        Me.pictcell_T.Location = New System.Drawing.Point(145, 371)
        Me.pictcell_T.Name = "pictcell_T"
        Me.pictcell_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictcell_T.Size = New System.Drawing.Size(102, 153)
        Me.pictcell_T.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictcell_T.TabIndex = 7
        Me.pictcell_T.TabStop = False
        '
        'pictcell_H
        '
        Me.pictcell_H.BackColor = System.Drawing.SystemColors.Window
        Me.pictcell_H.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictcell_H.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictcell_H.Image = CType(resources.GetObject("pictcell_H.Image"), System.Drawing.Image)
        Me.pictcell_H.Location = New System.Drawing.Point(40, 371)
        Me.pictcell_H.Name = "pictcell_H"
        Me.pictcell_H.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictcell_H.Size = New System.Drawing.Size(102, 153)
        Me.pictcell_H.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictcell_H.TabIndex = 6
        Me.pictcell_H.TabStop = False
        '
        'pictcell_B
        '
        Me.pictcell_B.BackColor = System.Drawing.SystemColors.Window
        Me.pictcell_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictcell_B.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictcell_B.Image = CType(resources.GetObject("pictcell_B.Image"), System.Drawing.Image)
        Me.pictcell_B.Location = New System.Drawing.Point(253, 371)
        Me.pictcell_B.Name = "pictcell_B"
        Me.pictcell_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictcell_B.Size = New System.Drawing.Size(102, 153)
        Me.pictcell_B.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictcell_B.TabIndex = 5
        Me.pictcell_B.TabStop = False
        '
        'pictIn_n
        '
        Me.pictIn_n.BackColor = System.Drawing.SystemColors.Window
        Me.pictIn_n.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictIn_n.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictIn_n.Image = CType(resources.GetObject("pictIn_n.Image"), System.Drawing.Image)
        Me.pictIn_n.Location = New System.Drawing.Point(145, 184)
        Me.pictIn_n.Name = "pictIn_n"
        Me.pictIn_n.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictIn_n.Size = New System.Drawing.Size(102, 153)
        Me.pictIn_n.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictIn_n.TabIndex = 4
        Me.pictIn_n.TabStop = False
        '
        'pictIn_r
        '
        Me.pictIn_r.BackColor = System.Drawing.SystemColors.Window
        Me.pictIn_r.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictIn_r.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictIn_r.Image = CType(resources.GetObject("pictIn_r.Image"), System.Drawing.Image)
        Me.pictIn_r.Location = New System.Drawing.Point(40, 184)
        Me.pictIn_r.Name = "pictIn_r"
        Me.pictIn_r.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictIn_r.Size = New System.Drawing.Size(102, 153)
        Me.pictIn_r.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictIn_r.TabIndex = 3
        Me.pictIn_r.TabStop = False
        '
        'pictIn_rn
        '
        Me.pictIn_rn.BackColor = System.Drawing.SystemColors.Window
        Me.pictIn_rn.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictIn_rn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictIn_rn.Image = CType(resources.GetObject("pictIn_rn.Image"), System.Drawing.Image)
        Me.pictIn_rn.Location = New System.Drawing.Point(253, 184)
        Me.pictIn_rn.Name = "pictIn_rn"
        Me.pictIn_rn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictIn_rn.Size = New System.Drawing.Size(105, 153)
        Me.pictIn_rn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictIn_rn.TabIndex = 2
        Me.pictIn_rn.TabStop = False
        '
        'PictKr
        '
        Me.PictKr.BackColor = System.Drawing.SystemColors.Window
        Me.PictKr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictKr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictKr.Controls.Add(Me.pictOut)
        Me.PictKr.Controls.Add(Me.PictIn)
        Me.PictKr.Controls.Add(Me.pictCell)
        Me.PictKr.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictKr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictKr.Location = New System.Drawing.Point(48, 8)
        Me.PictKr.Name = "PictKr"
        Me.PictKr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictKr.Size = New System.Drawing.Size(306, 153)
        Me.PictKr.TabIndex = 0
        Me.PictKr.TabStop = True
        '
        'pictOut
        '
        Me.pictOut.BackColor = System.Drawing.SystemColors.Window
        Me.pictOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictOut.Image = CType(resources.GetObject("pictOut.Image"), System.Drawing.Image)
        Me.pictOut.Location = New System.Drawing.Point(207, 3)
        Me.pictOut.Name = "pictOut"
        Me.pictOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictOut.Size = New System.Drawing.Size(102, 153)
        Me.pictOut.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictOut.TabIndex = 13
        Me.pictOut.TabStop = False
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
        Me.PictIn.TabIndex = 11
        Me.PictIn.TabStop = False
        '
        'pictCell
        '
        Me.pictCell.BackColor = System.Drawing.SystemColors.Window
        Me.pictCell.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictCell.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictCell.Image = CType(resources.GetObject("pictCell.Image"), System.Drawing.Image)
        Me.pictCell.Location = New System.Drawing.Point(101, -1)
        Me.pictCell.Name = "pictCell"
        Me.pictCell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictCell.Size = New System.Drawing.Size(102, 153)
        Me.pictCell.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictCell.TabIndex = 12
        Me.pictCell.TabStop = False
        '
        'PictBlanc
        '
        Me.PictBlanc.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PictBlanc.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictBlanc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictBlanc.Image = CType(resources.GetObject("PictBlanc.Image"), System.Drawing.Image)
        Me.PictBlanc.Location = New System.Drawing.Point(412, 371)
        Me.PictBlanc.Name = "PictBlanc"
        Me.PictBlanc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictBlanc.Size = New System.Drawing.Size(305, 153)
        Me.PictBlanc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBlanc.TabIndex = 20
        Me.PictBlanc.TabStop = False
        '
        'PictBoxKr
        '
        Me.PictBoxKr.BackColor = System.Drawing.SystemColors.Control
        Me.PictBoxKr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictBoxKr.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictBoxKr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictBoxKr.Location = New System.Drawing.Point(412, 184)
        Me.PictBoxKr.Name = "PictBoxKr"
        Me.PictBoxKr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictBoxKr.Size = New System.Drawing.Size(305, 153)
        Me.PictBoxKr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictBoxKr.TabIndex = 23
        Me.PictBoxKr.TabStop = False
        '
        'frmTPF_Exper_images_Kr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1134, 627)
        Me.Controls.Add(Me.PictBoxKr)
        Me.Controls.Add(Me.PictBlanc)
        Me.Controls.Add(Me.pictVanne)
        Me.Controls.Add(Me.pictIn_rn_Gas)
        Me.Controls.Add(Me.pictIn_n_Gas)
        Me.Controls.Add(Me.pictOut_light)
        Me.Controls.Add(Me.pictOut_heavy)
        Me.Controls.Add(Me.pictOut_Gas)
        Me.Controls.Add(Me.pictcell_T)
        Me.Controls.Add(Me.pictcell_H)
        Me.Controls.Add(Me.pictcell_B)
        Me.Controls.Add(Me.pictIn_n)
        Me.Controls.Add(Me.pictIn_r)
        Me.Controls.Add(Me.pictIn_rn)
        Me.Controls.Add(Me.PictKr)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(0, -7)
        Me.Name = "frmTPF_Exper_images_Kr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "images  Kr"
        CType(Me.pictVanne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictIn_rn_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictIn_n_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_light, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_heavy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictOut_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcell_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcell_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictcell_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictIn_n, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictIn_r, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictIn_rn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PictKr.ResumeLayout(False)
        CType(Me.pictOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBlanc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBoxKr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents PictBlanc As System.Windows.Forms.PictureBox
    Public WithEvents PictBoxKr As System.Windows.Forms.PictureBox
End Class
