<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Home_Image
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Home_Image))
        Me.PictHome_Logo = New System.Windows.Forms.PictureBox()
        Me.PictHome_PUR = New System.Windows.Forms.PictureBox()
        Me.PictHome_PERM = New System.Windows.Forms.PictureBox()
        Me.PictHome_DISP = New System.Windows.Forms.PictureBox()
        Me.PictHome_TPF_1fl = New System.Windows.Forms.PictureBox()
        Me.PictHome_TPF_2fl = New System.Windows.Forms.PictureBox()
        Me.PictHome_TPF_centri = New System.Windows.Forms.PictureBox()
        Me.PictHome_DarcyPress = New System.Windows.Forms.PictureBox()
        Me.PictHome_TPF = New System.Windows.Forms.PictureBox()
        Me.PictHome_DarcyLog = New System.Windows.Forms.PictureBox()
        Me.PictHome_PDOS = New System.Windows.Forms.PictureBox()
        Me.PictHome_TPF_EOR = New System.Windows.Forms.PictureBox()
        CType(Me.PictHome_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_PUR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_PERM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_DISP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_TPF_1fl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_TPF_2fl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_TPF_centri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_DarcyPress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_TPF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_DarcyLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_PDOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictHome_TPF_EOR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictHome_Logo
        '
        Me.PictHome_Logo.Image = CType(resources.GetObject("PictHome_Logo.Image"), System.Drawing.Image)
        Me.PictHome_Logo.Location = New System.Drawing.Point(12, 3)
        Me.PictHome_Logo.Name = "PictHome_Logo"
        Me.PictHome_Logo.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_Logo.TabIndex = 0
        Me.PictHome_Logo.TabStop = False
        '
        'PictHome_PUR
        '
        Me.PictHome_PUR.Image = CType(resources.GetObject("PictHome_PUR.Image"), System.Drawing.Image)
        Me.PictHome_PUR.Location = New System.Drawing.Point(351, 2)
        Me.PictHome_PUR.Name = "PictHome_PUR"
        Me.PictHome_PUR.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_PUR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_PUR.TabIndex = 1
        Me.PictHome_PUR.TabStop = False
        '
        'PictHome_PERM
        '
        Me.PictHome_PERM.Image = CType(resources.GetObject("PictHome_PERM.Image"), System.Drawing.Image)
        Me.PictHome_PERM.Location = New System.Drawing.Point(657, 2)
        Me.PictHome_PERM.Name = "PictHome_PERM"
        Me.PictHome_PERM.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_PERM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_PERM.TabIndex = 2
        Me.PictHome_PERM.TabStop = False
        '
        'PictHome_DISP
        '
        Me.PictHome_DISP.Image = CType(resources.GetObject("PictHome_DISP.Image"), System.Drawing.Image)
        Me.PictHome_DISP.Location = New System.Drawing.Point(12, 309)
        Me.PictHome_DISP.Name = "PictHome_DISP"
        Me.PictHome_DISP.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_DISP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_DISP.TabIndex = 3
        Me.PictHome_DISP.TabStop = False
        '
        'PictHome_TPF_1fl
        '
        Me.PictHome_TPF_1fl.Image = CType(resources.GetObject("PictHome_TPF_1fl.Image"), System.Drawing.Image)
        Me.PictHome_TPF_1fl.Location = New System.Drawing.Point(351, 308)
        Me.PictHome_TPF_1fl.Name = "PictHome_TPF_1fl"
        Me.PictHome_TPF_1fl.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_TPF_1fl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_TPF_1fl.TabIndex = 4
        Me.PictHome_TPF_1fl.TabStop = False
        '
        'PictHome_TPF_2fl
        '
        Me.PictHome_TPF_2fl.Image = CType(resources.GetObject("PictHome_TPF_2fl.Image"), System.Drawing.Image)
        Me.PictHome_TPF_2fl.Location = New System.Drawing.Point(657, 309)
        Me.PictHome_TPF_2fl.Name = "PictHome_TPF_2fl"
        Me.PictHome_TPF_2fl.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_TPF_2fl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_TPF_2fl.TabIndex = 5
        Me.PictHome_TPF_2fl.TabStop = False
        '
        'PictHome_TPF_centri
        '
        Me.PictHome_TPF_centri.Image = CType(resources.GetObject("PictHome_TPF_centri.Image"), System.Drawing.Image)
        Me.PictHome_TPF_centri.Location = New System.Drawing.Point(12, 615)
        Me.PictHome_TPF_centri.Name = "PictHome_TPF_centri"
        Me.PictHome_TPF_centri.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_TPF_centri.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_TPF_centri.TabIndex = 6
        Me.PictHome_TPF_centri.TabStop = False
        '
        'PictHome_DarcyPress
        '
        Me.PictHome_DarcyPress.Image = CType(resources.GetObject("PictHome_DarcyPress.Image"), System.Drawing.Image)
        Me.PictHome_DarcyPress.Location = New System.Drawing.Point(1069, 624)
        Me.PictHome_DarcyPress.Name = "PictHome_DarcyPress"
        Me.PictHome_DarcyPress.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_DarcyPress.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_DarcyPress.TabIndex = 7
        Me.PictHome_DarcyPress.TabStop = False
        '
        'PictHome_TPF
        '
        Me.PictHome_TPF.Image = CType(resources.GetObject("PictHome_TPF.Image"), System.Drawing.Image)
        Me.PictHome_TPF.Location = New System.Drawing.Point(351, 615)
        Me.PictHome_TPF.Name = "PictHome_TPF"
        Me.PictHome_TPF.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_TPF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_TPF.TabIndex = 8
        Me.PictHome_TPF.TabStop = False
        '
        'PictHome_DarcyLog
        '
        Me.PictHome_DarcyLog.Image = CType(resources.GetObject("PictHome_DarcyLog.Image"), System.Drawing.Image)
        Me.PictHome_DarcyLog.Location = New System.Drawing.Point(1069, 12)
        Me.PictHome_DarcyLog.Name = "PictHome_DarcyLog"
        Me.PictHome_DarcyLog.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_DarcyLog.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_DarcyLog.TabIndex = 9
        Me.PictHome_DarcyLog.TabStop = False
        '
        'PictHome_PDOS
        '
        Me.PictHome_PDOS.Image = CType(resources.GetObject("PictHome_PDOS.Image"), System.Drawing.Image)
        Me.PictHome_PDOS.Location = New System.Drawing.Point(1069, 318)
        Me.PictHome_PDOS.Name = "PictHome_PDOS"
        Me.PictHome_PDOS.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_PDOS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_PDOS.TabIndex = 10
        Me.PictHome_PDOS.TabStop = False
        '
        'PictHome_TPF_EOR
        '
        Me.PictHome_TPF_EOR.Image = CType(resources.GetObject("PictHome_TPF_EOR.Image"), System.Drawing.Image)
        Me.PictHome_TPF_EOR.Location = New System.Drawing.Point(657, 615)
        Me.PictHome_TPF_EOR.Name = "PictHome_TPF_EOR"
        Me.PictHome_TPF_EOR.Size = New System.Drawing.Size(300, 300)
        Me.PictHome_TPF_EOR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictHome_TPF_EOR.TabIndex = 11
        Me.PictHome_TPF_EOR.TabStop = False
        '
        'frmGEN_Home_Image
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1468, 1084)
        Me.Controls.Add(Me.PictHome_TPF_EOR)
        Me.Controls.Add(Me.PictHome_PDOS)
        Me.Controls.Add(Me.PictHome_DarcyLog)
        Me.Controls.Add(Me.PictHome_TPF)
        Me.Controls.Add(Me.PictHome_DarcyPress)
        Me.Controls.Add(Me.PictHome_TPF_centri)
        Me.Controls.Add(Me.PictHome_TPF_2fl)
        Me.Controls.Add(Me.PictHome_TPF_1fl)
        Me.Controls.Add(Me.PictHome_DISP)
        Me.Controls.Add(Me.PictHome_PERM)
        Me.Controls.Add(Me.PictHome_PUR)
        Me.Controls.Add(Me.PictHome_Logo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmGEN_Home_Image"
        Me.Text = "frmGEN_Home_Image"
        CType(Me.PictHome_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_PUR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_PERM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_DISP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_TPF_1fl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_TPF_2fl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_TPF_centri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_DarcyPress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_TPF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_DarcyLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_PDOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictHome_TPF_EOR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PictHome_Logo As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_PUR As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_PERM As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_DISP As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_TPF_1fl As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_TPF_2fl As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_TPF_centri As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_DarcyPress As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_TPF As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_DarcyLog As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_PDOS As System.Windows.Forms.PictureBox
    Public WithEvents PictHome_TPF_EOR As System.Windows.Forms.PictureBox
End Class
