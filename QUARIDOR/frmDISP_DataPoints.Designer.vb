<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDISP_DataPoints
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
        Me.frameRawData = New System.Windows.Forms.GroupBox()
        Me.cmdCor_Offsets = New System.Windows.Forms.Button()
        Me.optionTemperature = New System.Windows.Forms.RadioButton()
        Me.optionProfiles = New System.Windows.Forms.RadioButton()
        Me.optionEffluent = New System.Windows.Forms.RadioButton()
        Me.FrameFit_Edit = New System.Windows.Forms.GroupBox()
        Me.cmdremove = New System.Windows.Forms.Button()
        Me.cmdFit = New System.Windows.Forms.Button()
        Me.cboFit_Type = New System.Windows.Forms.ComboBox()
        Me.cmdEditPoints = New System.Windows.Forms.Button()
        Me.cmdLoadData = New System.Windows.Forms.Button()
        Me.cmdModifyPoints = New System.Windows.Forms.Button()
        Me.FrameNormalizedData = New System.Windows.Forms.GroupBox()
        Me.optionProfilesNormalized = New System.Windows.Forms.RadioButton()
        Me.optionEffluentNormalized = New System.Windows.Forms.RadioButton()
        Me.cmdCorrection = New System.Windows.Forms.Button()
        Me.frameRawData.SuspendLayout()
        Me.FrameFit_Edit.SuspendLayout()
        Me.FrameNormalizedData.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameRawData
        '
        Me.frameRawData.Controls.Add(Me.cmdCorrection)
        Me.frameRawData.Controls.Add(Me.cmdCor_Offsets)
        Me.frameRawData.Controls.Add(Me.optionTemperature)
        Me.frameRawData.Controls.Add(Me.optionProfiles)
        Me.frameRawData.Controls.Add(Me.optionEffluent)
        Me.frameRawData.Location = New System.Drawing.Point(12, 12)
        Me.frameRawData.Name = "frameRawData"
        Me.frameRawData.Size = New System.Drawing.Size(249, 121)
        Me.frameRawData.TabIndex = 0
        Me.frameRawData.TabStop = False
        Me.frameRawData.Text = "raw data"
        '
        'cmdCor_Offsets
        '
        Me.cmdCor_Offsets.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCor_Offsets.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCor_Offsets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCor_Offsets.Location = New System.Drawing.Point(136, 19)
        Me.cmdCor_Offsets.Name = "cmdCor_Offsets"
        Me.cmdCor_Offsets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCor_Offsets.Size = New System.Drawing.Size(79, 35)
        Me.cmdCor_Offsets.TabIndex = 46
        Me.cmdCor_Offsets.Text = "offsets"
        Me.cmdCor_Offsets.UseVisualStyleBackColor = False
        '
        'optionTemperature
        '
        Me.optionTemperature.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionTemperature.Location = New System.Drawing.Point(6, 55)
        Me.optionTemperature.Name = "optionTemperature"
        Me.optionTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionTemperature.Size = New System.Drawing.Size(97, 17)
        Me.optionTemperature.TabIndex = 5
        Me.optionTemperature.TabStop = True
        Me.optionTemperature.Tag = "4"
        Me.optionTemperature.Text = "temperature"
        Me.optionTemperature.UseVisualStyleBackColor = False
        '
        'optionProfiles
        '
        Me.optionProfiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionProfiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionProfiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionProfiles.Location = New System.Drawing.Point(6, 92)
        Me.optionProfiles.Name = "optionProfiles"
        Me.optionProfiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionProfiles.Size = New System.Drawing.Size(97, 17)
        Me.optionProfiles.TabIndex = 4
        Me.optionProfiles.TabStop = True
        Me.optionProfiles.Tag = "2"
        Me.optionProfiles.Text = "profiles"
        Me.optionProfiles.UseVisualStyleBackColor = False
        '
        'optionEffluent
        '
        Me.optionEffluent.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionEffluent.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionEffluent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionEffluent.Location = New System.Drawing.Point(6, 19)
        Me.optionEffluent.Name = "optionEffluent"
        Me.optionEffluent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionEffluent.Size = New System.Drawing.Size(97, 17)
        Me.optionEffluent.TabIndex = 3
        Me.optionEffluent.TabStop = True
        Me.optionEffluent.Tag = "1"
        Me.optionEffluent.Text = "effluent"
        Me.optionEffluent.UseVisualStyleBackColor = False
        '
        'FrameFit_Edit
        '
        Me.FrameFit_Edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FrameFit_Edit.Controls.Add(Me.cmdremove)
        Me.FrameFit_Edit.Controls.Add(Me.cmdFit)
        Me.FrameFit_Edit.Controls.Add(Me.cboFit_Type)
        Me.FrameFit_Edit.Controls.Add(Me.cmdEditPoints)
        Me.FrameFit_Edit.Controls.Add(Me.cmdLoadData)
        Me.FrameFit_Edit.Controls.Add(Me.cmdModifyPoints)
        Me.FrameFit_Edit.ForeColor = System.Drawing.Color.Black
        Me.FrameFit_Edit.Location = New System.Drawing.Point(12, 200)
        Me.FrameFit_Edit.Name = "FrameFit_Edit"
        Me.FrameFit_Edit.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFit_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFit_Edit.Size = New System.Drawing.Size(249, 89)
        Me.FrameFit_Edit.TabIndex = 47
        Me.FrameFit_Edit.TabStop = False
        Me.FrameFit_Edit.Text = "fit/edit"
        '
        'cmdremove
        '
        Me.cmdremove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdremove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdremove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdremove.Location = New System.Drawing.Point(183, 24)
        Me.cmdremove.Name = "cmdremove"
        Me.cmdremove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdremove.Size = New System.Drawing.Size(58, 25)
        Me.cmdremove.TabIndex = 49
        Me.cmdremove.Text = "remove"
        Me.cmdremove.UseVisualStyleBackColor = False
        '
        'cmdFit
        '
        Me.cmdFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFit.Location = New System.Drawing.Point(208, 56)
        Me.cmdFit.Name = "cmdFit"
        Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFit.Size = New System.Drawing.Size(33, 25)
        Me.cmdFit.TabIndex = 52
        Me.cmdFit.Text = "fit"
        Me.cmdFit.UseVisualStyleBackColor = False
        '
        'cboFit_Type
        '
        Me.cboFit_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboFit_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFit_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFit_Type.Items.AddRange(New Object() {"linear", "splines", "power", "modified power", "bi-exponential", "parabola"})
        Me.cboFit_Type.Location = New System.Drawing.Point(48, 56)
        Me.cboFit_Type.Name = "cboFit_Type"
        Me.cboFit_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFit_Type.Size = New System.Drawing.Size(153, 21)
        Me.cboFit_Type.TabIndex = 51
        Me.cboFit_Type.Text = "linear"
        '
        'cmdEditPoints
        '
        Me.cmdEditPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEditPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditPoints.Location = New System.Drawing.Point(8, 56)
        Me.cmdEditPoints.Name = "cmdEditPoints"
        Me.cmdEditPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditPoints.Size = New System.Drawing.Size(33, 25)
        Me.cmdEditPoints.TabIndex = 50
        Me.cmdEditPoints.Text = "edit"
        Me.cmdEditPoints.UseVisualStyleBackColor = False
        '
        'cmdLoadData
        '
        Me.cmdLoadData.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdLoadData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadData.Location = New System.Drawing.Point(8, 24)
        Me.cmdLoadData.Name = "cmdLoadData"
        Me.cmdLoadData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadData.Size = New System.Drawing.Size(89, 25)
        Me.cmdLoadData.TabIndex = 47
        Me.cmdLoadData.Text = "load data points"
        Me.cmdLoadData.UseVisualStyleBackColor = False
        '
        'cmdModifyPoints
        '
        Me.cmdModifyPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModifyPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModifyPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifyPoints.Location = New System.Drawing.Point(104, 24)
        Me.cmdModifyPoints.Name = "cmdModifyPoints"
        Me.cmdModifyPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModifyPoints.Size = New System.Drawing.Size(73, 25)
        Me.cmdModifyPoints.TabIndex = 48
        Me.cmdModifyPoints.Text = "view/modify"
        Me.cmdModifyPoints.UseVisualStyleBackColor = False
        '
        'FrameNormalizedData
        '
        Me.FrameNormalizedData.Controls.Add(Me.optionProfilesNormalized)
        Me.FrameNormalizedData.Controls.Add(Me.optionEffluentNormalized)
        Me.FrameNormalizedData.Location = New System.Drawing.Point(12, 139)
        Me.FrameNormalizedData.Name = "FrameNormalizedData"
        Me.FrameNormalizedData.Size = New System.Drawing.Size(249, 46)
        Me.FrameNormalizedData.TabIndex = 48
        Me.FrameNormalizedData.TabStop = False
        Me.FrameNormalizedData.Text = "normalized corrected data"
        '
        'optionProfilesNormalized
        '
        Me.optionProfilesNormalized.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionProfilesNormalized.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionProfilesNormalized.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionProfilesNormalized.Location = New System.Drawing.Point(133, 19)
        Me.optionProfilesNormalized.Name = "optionProfilesNormalized"
        Me.optionProfilesNormalized.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionProfilesNormalized.Size = New System.Drawing.Size(97, 17)
        Me.optionProfilesNormalized.TabIndex = 4
        Me.optionProfilesNormalized.TabStop = True
        Me.optionProfilesNormalized.Tag = "16"
        Me.optionProfilesNormalized.Text = "profiles"
        Me.optionProfilesNormalized.UseVisualStyleBackColor = False
        '
        'optionEffluentNormalized
        '
        Me.optionEffluentNormalized.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optionEffluentNormalized.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionEffluentNormalized.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionEffluentNormalized.Location = New System.Drawing.Point(6, 19)
        Me.optionEffluentNormalized.Name = "optionEffluentNormalized"
        Me.optionEffluentNormalized.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionEffluentNormalized.Size = New System.Drawing.Size(97, 17)
        Me.optionEffluentNormalized.TabIndex = 3
        Me.optionEffluentNormalized.TabStop = True
        Me.optionEffluentNormalized.Tag = "15"
        Me.optionEffluentNormalized.Text = "effluent"
        Me.optionEffluentNormalized.UseVisualStyleBackColor = False
        '
        'cmdCorrection
        '
        Me.cmdCorrection.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorrection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorrection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorrection.Location = New System.Drawing.Point(136, 74)
        Me.cmdCorrection.Name = "cmdCorrection"
        Me.cmdCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorrection.Size = New System.Drawing.Size(79, 35)
        Me.cmdCorrection.TabIndex = 47
        Me.cmdCorrection.Text = "corrections normalization"
        Me.cmdCorrection.UseVisualStyleBackColor = False
        '
        'frmDISP_DataPoints
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 296)
        Me.Controls.Add(Me.FrameNormalizedData)
        Me.Controls.Add(Me.FrameFit_Edit)
        Me.Controls.Add(Me.frameRawData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDISP_DataPoints"
        Me.ShowIcon = False
        Me.Tag = "74"
        Me.Text = "Load/Fit Data"
        Me.frameRawData.ResumeLayout(False)
        Me.FrameFit_Edit.ResumeLayout(False)
        Me.FrameNormalizedData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents frameRawData As System.Windows.Forms.GroupBox
    Public WithEvents optionTemperature As System.Windows.Forms.RadioButton
    Public WithEvents optionProfiles As System.Windows.Forms.RadioButton
    Public WithEvents optionEffluent As System.Windows.Forms.RadioButton

    Public WithEvents FrameFit_Edit As System.Windows.Forms.GroupBox
    Public WithEvents cmdremove As System.Windows.Forms.Button
    Public WithEvents cmdFit As System.Windows.Forms.Button
    Public WithEvents cboFit_Type As System.Windows.Forms.ComboBox
    Public WithEvents cmdEditPoints As System.Windows.Forms.Button
    Public WithEvents cmdLoadData As System.Windows.Forms.Button
    Public WithEvents cmdModifyPoints As System.Windows.Forms.Button
    Public WithEvents cmdCor_Offsets As System.Windows.Forms.Button
    Private WithEvents FrameNormalizedData As System.Windows.Forms.GroupBox
    Public WithEvents optionProfilesNormalized As System.Windows.Forms.RadioButton
    Public WithEvents optionEffluentNormalized As System.Windows.Forms.RadioButton
    Public WithEvents cmdCorrection As System.Windows.Forms.Button
End Class
