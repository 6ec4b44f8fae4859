<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDISP_Home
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
        Me.PictureLogo_Licenced_Client = New System.Windows.Forms.PictureBox()
        Me.FrameGeneral = New System.Windows.Forms.GroupBox()
        Me.cmdFluid = New System.Windows.Forms.Button()
        Me.cmdDataPoints = New System.Windows.Forms.Button()
        Me.cmdInfos = New System.Windows.Forms.Button()
        Me.cmdSample = New System.Windows.Forms.Button()
        Me.cmdCorrection = New System.Windows.Forms.Button()
        Me.FrameModels = New System.Windows.Forms.GroupBox()
        Me.cmdStratified = New System.Windows.Forms.Button()
        Me.cmdCoatsSmith = New System.Windows.Forms.Button()
        Me.cmdKoval = New System.Windows.Forms.Button()
        Me.cmdModelClassic = New System.Windows.Forms.Button()
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameGeneral.SuspendLayout()
        Me.FrameModels.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureLogo_Licenced_Client
        '
        Me.PictureLogo_Licenced_Client.BackColor = System.Drawing.SystemColors.Window
        Me.PictureLogo_Licenced_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureLogo_Licenced_Client.Location = New System.Drawing.Point(33, 25)
        Me.PictureLogo_Licenced_Client.Name = "PictureLogo_Licenced_Client"
        Me.PictureLogo_Licenced_Client.Size = New System.Drawing.Size(105, 57)
        Me.PictureLogo_Licenced_Client.TabIndex = 0
        Me.PictureLogo_Licenced_Client.TabStop = False
        '
        'FrameGeneral
        '
        Me.FrameGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameGeneral.Controls.Add(Me.cmdFluid)
        Me.FrameGeneral.Controls.Add(Me.cmdDataPoints)
        Me.FrameGeneral.Controls.Add(Me.cmdInfos)
        Me.FrameGeneral.Controls.Add(Me.cmdSample)
        Me.FrameGeneral.Controls.Add(Me.cmdCorrection)
        Me.FrameGeneral.ForeColor = System.Drawing.Color.White
        Me.FrameGeneral.Location = New System.Drawing.Point(2, 95)
        Me.FrameGeneral.Name = "FrameGeneral"
        Me.FrameGeneral.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameGeneral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameGeneral.Size = New System.Drawing.Size(165, 135)
        Me.FrameGeneral.TabIndex = 8
        Me.FrameGeneral.TabStop = False
        Me.FrameGeneral.Text = "Data - Experiment"
        '
        'cmdFluid
        '
        Me.cmdFluid.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFluid.Location = New System.Drawing.Point(84, 58)
        Me.cmdFluid.Name = "cmdFluid"
        Me.cmdFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFluid.Size = New System.Drawing.Size(76, 34)
        Me.cmdFluid.TabIndex = 16
        Me.cmdFluid.Text = "fluid"
        Me.cmdFluid.UseVisualStyleBackColor = False
        '
        'cmdDataPoints
        '
        Me.cmdDataPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDataPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDataPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDataPoints.Location = New System.Drawing.Point(6, 58)
        Me.cmdDataPoints.Name = "cmdDataPoints"
        Me.cmdDataPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDataPoints.Size = New System.Drawing.Size(76, 34)
        Me.cmdDataPoints.TabIndex = 14
        Me.cmdDataPoints.Text = "load " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fit Data"
        Me.cmdDataPoints.UseVisualStyleBackColor = False
        '
        'cmdInfos
        '
        Me.cmdInfos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInfos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfos.Location = New System.Drawing.Point(6, 20)
        Me.cmdInfos.Name = "cmdInfos"
        Me.cmdInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfos.Size = New System.Drawing.Size(76, 34)
        Me.cmdInfos.TabIndex = 8
        Me.cmdInfos.Text = "info"
        Me.cmdInfos.UseVisualStyleBackColor = False
        '
        'cmdSample
        '
        Me.cmdSample.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSample.Location = New System.Drawing.Point(84, 20)
        Me.cmdSample.Name = "cmdSample"
        Me.cmdSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSample.Size = New System.Drawing.Size(76, 34)
        Me.cmdSample.TabIndex = 9
        Me.cmdSample.Text = "sample" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "experiment"
        Me.cmdSample.UseVisualStyleBackColor = False
        '
        'cmdCorrection
        '
        Me.cmdCorrection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorrection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorrection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorrection.Location = New System.Drawing.Point(6, 96)
        Me.cmdCorrection.Name = "cmdCorrection"
        Me.cmdCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorrection.Size = New System.Drawing.Size(76, 35)
        Me.cmdCorrection.TabIndex = 15
        Me.cmdCorrection.Text = "corrections normalization"
        Me.cmdCorrection.UseVisualStyleBackColor = False
        '
        'FrameModels
        '
        Me.FrameModels.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameModels.Controls.Add(Me.cmdStratified)
        Me.FrameModels.Controls.Add(Me.cmdCoatsSmith)
        Me.FrameModels.Controls.Add(Me.cmdKoval)
        Me.FrameModels.Controls.Add(Me.cmdModelClassic)
        Me.FrameModels.ForeColor = System.Drawing.Color.White
        Me.FrameModels.Location = New System.Drawing.Point(2, 236)
        Me.FrameModels.Name = "FrameModels"
        Me.FrameModels.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameModels.Size = New System.Drawing.Size(165, 105)
        Me.FrameModels.TabIndex = 16
        Me.FrameModels.TabStop = False
        Me.FrameModels.Text = "Models"
        '
        'cmdStratified
        '
        Me.cmdStratified.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStratified.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStratified.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStratified.Location = New System.Drawing.Point(84, 62)
        Me.cmdStratified.Name = "cmdStratified"
        Me.cmdStratified.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStratified.Size = New System.Drawing.Size(76, 35)
        Me.cmdStratified.TabIndex = 19
        Me.cmdStratified.Text = "Stratified G(K)"
        Me.cmdStratified.UseVisualStyleBackColor = False
        '
        'cmdCoatsSmith
        '
        Me.cmdCoatsSmith.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCoatsSmith.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCoatsSmith.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCoatsSmith.Location = New System.Drawing.Point(6, 61)
        Me.cmdCoatsSmith.Name = "cmdCoatsSmith"
        Me.cmdCoatsSmith.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCoatsSmith.Size = New System.Drawing.Size(76, 35)
        Me.cmdCoatsSmith.TabIndex = 18
        Me.cmdCoatsSmith.Text = "Coats and Smith"
        Me.cmdCoatsSmith.UseVisualStyleBackColor = False
        '
        'cmdKoval
        '
        Me.cmdKoval.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKoval.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKoval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKoval.Location = New System.Drawing.Point(84, 16)
        Me.cmdKoval.Name = "cmdKoval"
        Me.cmdKoval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKoval.Size = New System.Drawing.Size(76, 35)
        Me.cmdKoval.TabIndex = 9
        Me.cmdKoval.Text = "Koval's model"
        Me.cmdKoval.UseVisualStyleBackColor = False
        '
        'cmdModelClassic
        '
        Me.cmdModelClassic.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModelClassic.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModelClassic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModelClassic.Location = New System.Drawing.Point(6, 16)
        Me.cmdModelClassic.Name = "cmdModelClassic"
        Me.cmdModelClassic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModelClassic.Size = New System.Drawing.Size(76, 35)
        Me.cmdModelClassic.TabIndex = 8
        Me.cmdModelClassic.Text = "classical model"
        Me.cmdModelClassic.UseVisualStyleBackColor = False
        '
        'frmDISP_Home
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(172, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.FrameModels)
        Me.Controls.Add(Me.FrameGeneral)
        Me.Controls.Add(Me.PictureLogo_Licenced_Client)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(16, 27)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDISP_Home"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "57"
        Me.Text = "Dispersion Main Window"
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameGeneral.ResumeLayout(False)
        Me.FrameModels.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PictureLogo_Licenced_Client As System.Windows.Forms.PictureBox
    Public WithEvents FrameGeneral As System.Windows.Forms.GroupBox
    Public WithEvents cmdInfos As System.Windows.Forms.Button
    Public WithEvents cmdSample As System.Windows.Forms.Button
    Public WithEvents cmdCorrection As System.Windows.Forms.Button
    Public WithEvents cmdDataPoints As System.Windows.Forms.Button
    Public WithEvents FrameModels As System.Windows.Forms.GroupBox
    Public WithEvents cmdModelClassic As System.Windows.Forms.Button
    Public WithEvents cmdFluid As System.Windows.Forms.Button
    Public WithEvents cmdKoval As System.Windows.Forms.Button
    Public WithEvents cmdCoatsSmith As System.Windows.Forms.Button
    Public WithEvents cmdStratified As Button
End Class
