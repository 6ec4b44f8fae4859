<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDISP_GraphTable_Selection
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
        Me.FrameExperimentalData = New System.Windows.Forms.GroupBox()
        Me.check_time_profiles = New System.Windows.Forms.CheckBox()
        Me.check_temperature = New System.Windows.Forms.CheckBox()
        Me.check_profiles = New System.Windows.Forms.CheckBox()
        Me.check_Effluent = New System.Windows.Forms.CheckBox()
        Me.check_profiles_normalized_Koval = New System.Windows.Forms.CheckBox()
        Me.check_effluent_normalized_Koval = New System.Windows.Forms.CheckBox()
        Me.check_profiles_normalized = New System.Windows.Forms.CheckBox()
        Me.check_effluent_normalized = New System.Windows.Forms.CheckBox()
        Me.check_collapsed_profiles = New System.Windows.Forms.CheckBox()
        Me.check_G_k = New System.Windows.Forms.CheckBox()
        Me.frameModelData = New System.Windows.Forms.GroupBox()
        Me.check_Effluent_Time_Derivatives = New System.Windows.Forms.CheckBox()
        Me.check_Effluent_All_Models = New System.Windows.Forms.CheckBox()
        Me.check_profiles_normalized_Coats = New System.Windows.Forms.CheckBox()
        Me.check_effluent_normalized_Coats = New System.Windows.Forms.CheckBox()
        Me.lblProfiles_check_boxes = New System.Windows.Forms.Label()
        Me.lblEffluent_check_boxes = New System.Windows.Forms.Label()
        Me.frameStratifiedModel = New System.Windows.Forms.GroupBox()
        Me.check_profiles_from_G_k = New System.Windows.Forms.CheckBox()
        Me.FrameAdditionalData = New System.Windows.Forms.GroupBox()
        Me.Check_Normalized_Rate = New System.Windows.Forms.CheckBox()
        Me.Check_Normalized_Profiles = New System.Windows.Forms.CheckBox()
        Me.Check_Normalized_Effluent = New System.Windows.Forms.CheckBox()
        Me.FrameExperimentalData.SuspendLayout()
        Me.frameModelData.SuspendLayout()
        Me.frameStratifiedModel.SuspendLayout()
        Me.FrameAdditionalData.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameExperimentalData
        '
        Me.FrameExperimentalData.Controls.Add(Me.check_time_profiles)
        Me.FrameExperimentalData.Controls.Add(Me.check_temperature)
        Me.FrameExperimentalData.Controls.Add(Me.check_profiles)
        Me.FrameExperimentalData.Controls.Add(Me.check_Effluent)
        Me.FrameExperimentalData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameExperimentalData.Location = New System.Drawing.Point(11, 15)
        Me.FrameExperimentalData.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameExperimentalData.Name = "FrameExperimentalData"
        Me.FrameExperimentalData.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameExperimentalData.Size = New System.Drawing.Size(168, 164)
        Me.FrameExperimentalData.TabIndex = 0
        Me.FrameExperimentalData.TabStop = False
        Me.FrameExperimentalData.Text = "Experimental data"
        '
        'check_time_profiles
        '
        Me.check_time_profiles.BackColor = System.Drawing.SystemColors.Control
        Me.check_time_profiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_time_profiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_time_profiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_time_profiles.Location = New System.Drawing.Point(8, 93)
        Me.check_time_profiles.Margin = New System.Windows.Forms.Padding(4)
        Me.check_time_profiles.Name = "check_time_profiles"
        Me.check_time_profiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_time_profiles.Size = New System.Drawing.Size(135, 31)
        Me.check_time_profiles.TabIndex = 4
        Me.check_time_profiles.Tag = "3"
        Me.check_time_profiles.Text = "times for profiles"
        Me.check_time_profiles.UseVisualStyleBackColor = False
        '
        'check_temperature
        '
        Me.check_temperature.BackColor = System.Drawing.SystemColors.Control
        Me.check_temperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_temperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_temperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_temperature.Location = New System.Drawing.Point(8, 127)
        Me.check_temperature.Margin = New System.Windows.Forms.Padding(4)
        Me.check_temperature.Name = "check_temperature"
        Me.check_temperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_temperature.Size = New System.Drawing.Size(135, 31)
        Me.check_temperature.TabIndex = 5
        Me.check_temperature.Tag = "4"
        Me.check_temperature.Text = "temperature"
        Me.check_temperature.UseVisualStyleBackColor = False
        '
        'check_profiles
        '
        Me.check_profiles.BackColor = System.Drawing.SystemColors.Control
        Me.check_profiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_profiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_profiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_profiles.Location = New System.Drawing.Point(8, 59)
        Me.check_profiles.Margin = New System.Windows.Forms.Padding(4)
        Me.check_profiles.Name = "check_profiles"
        Me.check_profiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_profiles.Size = New System.Drawing.Size(135, 31)
        Me.check_profiles.TabIndex = 3
        Me.check_profiles.Tag = "2"
        Me.check_profiles.Text = "profiles"
        Me.check_profiles.UseVisualStyleBackColor = False
        '
        'check_Effluent
        '
        Me.check_Effluent.BackColor = System.Drawing.SystemColors.Control
        Me.check_Effluent.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Effluent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_Effluent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Effluent.Location = New System.Drawing.Point(8, 25)
        Me.check_Effluent.Margin = New System.Windows.Forms.Padding(4)
        Me.check_Effluent.Name = "check_Effluent"
        Me.check_Effluent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_Effluent.Size = New System.Drawing.Size(135, 31)
        Me.check_Effluent.TabIndex = 0
        Me.check_Effluent.Tag = "1"
        Me.check_Effluent.Text = "effluent"
        Me.check_Effluent.UseVisualStyleBackColor = False
        '
        'check_profiles_normalized_Koval
        '
        Me.check_profiles_normalized_Koval.BackColor = System.Drawing.SystemColors.Control
        Me.check_profiles_normalized_Koval.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_profiles_normalized_Koval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_profiles_normalized_Koval.Location = New System.Drawing.Point(204, 74)
        Me.check_profiles_normalized_Koval.Margin = New System.Windows.Forms.Padding(4)
        Me.check_profiles_normalized_Koval.Name = "check_profiles_normalized_Koval"
        Me.check_profiles_normalized_Koval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_profiles_normalized_Koval.Size = New System.Drawing.Size(21, 25)
        Me.check_profiles_normalized_Koval.TabIndex = 5
        Me.check_profiles_normalized_Koval.Tag = "8"
        Me.check_profiles_normalized_Koval.UseVisualStyleBackColor = False
        '
        'check_effluent_normalized_Koval
        '
        Me.check_effluent_normalized_Koval.BackColor = System.Drawing.SystemColors.Control
        Me.check_effluent_normalized_Koval.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_effluent_normalized_Koval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_effluent_normalized_Koval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_effluent_normalized_Koval.Location = New System.Drawing.Point(29, 74)
        Me.check_effluent_normalized_Koval.Margin = New System.Windows.Forms.Padding(4)
        Me.check_effluent_normalized_Koval.Name = "check_effluent_normalized_Koval"
        Me.check_effluent_normalized_Koval.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_effluent_normalized_Koval.Size = New System.Drawing.Size(129, 25)
        Me.check_effluent_normalized_Koval.TabIndex = 4
        Me.check_effluent_normalized_Koval.Tag = "7"
        Me.check_effluent_normalized_Koval.Text = "Koval's model"
        Me.check_effluent_normalized_Koval.UseVisualStyleBackColor = False
        '
        'check_profiles_normalized
        '
        Me.check_profiles_normalized.BackColor = System.Drawing.SystemColors.Control
        Me.check_profiles_normalized.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_profiles_normalized.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_profiles_normalized.Location = New System.Drawing.Point(204, 42)
        Me.check_profiles_normalized.Margin = New System.Windows.Forms.Padding(4)
        Me.check_profiles_normalized.Name = "check_profiles_normalized"
        Me.check_profiles_normalized.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_profiles_normalized.Size = New System.Drawing.Size(21, 25)
        Me.check_profiles_normalized.TabIndex = 3
        Me.check_profiles_normalized.Tag = "6"
        Me.check_profiles_normalized.UseVisualStyleBackColor = False
        '
        'check_effluent_normalized
        '
        Me.check_effluent_normalized.BackColor = System.Drawing.SystemColors.Control
        Me.check_effluent_normalized.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_effluent_normalized.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_effluent_normalized.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_effluent_normalized.Location = New System.Drawing.Point(29, 42)
        Me.check_effluent_normalized.Margin = New System.Windows.Forms.Padding(4)
        Me.check_effluent_normalized.Name = "check_effluent_normalized"
        Me.check_effluent_normalized.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_effluent_normalized.Size = New System.Drawing.Size(129, 25)
        Me.check_effluent_normalized.TabIndex = 2
        Me.check_effluent_normalized.Tag = "5"
        Me.check_effluent_normalized.Text = "classical model"
        Me.check_effluent_normalized.UseVisualStyleBackColor = False
        '
        'check_collapsed_profiles
        '
        Me.check_collapsed_profiles.BackColor = System.Drawing.SystemColors.Control
        Me.check_collapsed_profiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_collapsed_profiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_collapsed_profiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_collapsed_profiles.Location = New System.Drawing.Point(9, 23)
        Me.check_collapsed_profiles.Margin = New System.Windows.Forms.Padding(4)
        Me.check_collapsed_profiles.Name = "check_collapsed_profiles"
        Me.check_collapsed_profiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_collapsed_profiles.Size = New System.Drawing.Size(143, 20)
        Me.check_collapsed_profiles.TabIndex = 0
        Me.check_collapsed_profiles.Tag = "11"
        Me.check_collapsed_profiles.Text = "collapsed profiles"
        Me.check_collapsed_profiles.UseVisualStyleBackColor = False
        '
        'check_G_k
        '
        Me.check_G_k.BackColor = System.Drawing.SystemColors.Control
        Me.check_G_k.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_G_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_G_k.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_G_k.Location = New System.Drawing.Point(9, 52)
        Me.check_G_k.Margin = New System.Windows.Forms.Padding(4)
        Me.check_G_k.Name = "check_G_k"
        Me.check_G_k.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_G_k.Size = New System.Drawing.Size(143, 20)
        Me.check_G_k.TabIndex = 1
        Me.check_G_k.Tag = "13"
        Me.check_G_k.Text = "G(K)"
        Me.check_G_k.UseVisualStyleBackColor = False
        '
        'frameModelData
        '
        Me.frameModelData.Controls.Add(Me.check_Effluent_Time_Derivatives)
        Me.frameModelData.Controls.Add(Me.check_Effluent_All_Models)
        Me.frameModelData.Controls.Add(Me.check_profiles_normalized_Coats)
        Me.frameModelData.Controls.Add(Me.check_effluent_normalized_Coats)
        Me.frameModelData.Controls.Add(Me.lblProfiles_check_boxes)
        Me.frameModelData.Controls.Add(Me.check_profiles_normalized_Koval)
        Me.frameModelData.Controls.Add(Me.check_effluent_normalized_Koval)
        Me.frameModelData.Controls.Add(Me.lblEffluent_check_boxes)
        Me.frameModelData.Controls.Add(Me.check_effluent_normalized)
        Me.frameModelData.Controls.Add(Me.check_profiles_normalized)
        Me.frameModelData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameModelData.Location = New System.Drawing.Point(184, 15)
        Me.frameModelData.Margin = New System.Windows.Forms.Padding(4)
        Me.frameModelData.Name = "frameModelData"
        Me.frameModelData.Padding = New System.Windows.Forms.Padding(4)
        Me.frameModelData.Size = New System.Drawing.Size(257, 196)
        Me.frameModelData.TabIndex = 1
        Me.frameModelData.TabStop = False
        Me.frameModelData.Text = "Models (Fit)"
        '
        'check_Effluent_Time_Derivatives
        '
        Me.check_Effluent_Time_Derivatives.BackColor = System.Drawing.SystemColors.Control
        Me.check_Effluent_Time_Derivatives.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Effluent_Time_Derivatives.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_Effluent_Time_Derivatives.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Effluent_Time_Derivatives.Location = New System.Drawing.Point(8, 165)
        Me.check_Effluent_Time_Derivatives.Margin = New System.Windows.Forms.Padding(4)
        Me.check_Effluent_Time_Derivatives.Name = "check_Effluent_Time_Derivatives"
        Me.check_Effluent_Time_Derivatives.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_Effluent_Time_Derivatives.Size = New System.Drawing.Size(151, 25)
        Me.check_Effluent_Time_Derivatives.TabIndex = 9
        Me.check_Effluent_Time_Derivatives.Tag = "17"
        Me.check_Effluent_Time_Derivatives.Text = "time derivatives"
        Me.check_Effluent_Time_Derivatives.UseVisualStyleBackColor = False
        '
        'check_Effluent_All_Models
        '
        Me.check_Effluent_All_Models.BackColor = System.Drawing.SystemColors.Control
        Me.check_Effluent_All_Models.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Effluent_All_Models.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_Effluent_All_Models.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_Effluent_All_Models.Location = New System.Drawing.Point(8, 135)
        Me.check_Effluent_All_Models.Margin = New System.Windows.Forms.Padding(4)
        Me.check_Effluent_All_Models.Name = "check_Effluent_All_Models"
        Me.check_Effluent_All_Models.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_Effluent_All_Models.Size = New System.Drawing.Size(151, 25)
        Me.check_Effluent_All_Models.TabIndex = 8
        Me.check_Effluent_All_Models.Tag = "15"
        Me.check_Effluent_All_Models.Text = "all models"
        Me.check_Effluent_All_Models.UseVisualStyleBackColor = False
        '
        'check_profiles_normalized_Coats
        '
        Me.check_profiles_normalized_Coats.BackColor = System.Drawing.SystemColors.Control
        Me.check_profiles_normalized_Coats.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_profiles_normalized_Coats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_profiles_normalized_Coats.Location = New System.Drawing.Point(204, 106)
        Me.check_profiles_normalized_Coats.Margin = New System.Windows.Forms.Padding(4)
        Me.check_profiles_normalized_Coats.Name = "check_profiles_normalized_Coats"
        Me.check_profiles_normalized_Coats.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_profiles_normalized_Coats.Size = New System.Drawing.Size(21, 25)
        Me.check_profiles_normalized_Coats.TabIndex = 7
        Me.check_profiles_normalized_Coats.Tag = "10"
        Me.check_profiles_normalized_Coats.UseVisualStyleBackColor = False
        '
        'check_effluent_normalized_Coats
        '
        Me.check_effluent_normalized_Coats.BackColor = System.Drawing.SystemColors.Control
        Me.check_effluent_normalized_Coats.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_effluent_normalized_Coats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_effluent_normalized_Coats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_effluent_normalized_Coats.Location = New System.Drawing.Point(8, 106)
        Me.check_effluent_normalized_Coats.Margin = New System.Windows.Forms.Padding(4)
        Me.check_effluent_normalized_Coats.Name = "check_effluent_normalized_Coats"
        Me.check_effluent_normalized_Coats.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.check_effluent_normalized_Coats.Size = New System.Drawing.Size(151, 25)
        Me.check_effluent_normalized_Coats.TabIndex = 6
        Me.check_effluent_normalized_Coats.Tag = "9"
        Me.check_effluent_normalized_Coats.Text = "Coats-Smith model"
        Me.check_effluent_normalized_Coats.UseVisualStyleBackColor = False
        '
        'lblProfiles_check_boxes
        '
        Me.lblProfiles_check_boxes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfiles_check_boxes.Location = New System.Drawing.Point(183, 18)
        Me.lblProfiles_check_boxes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProfiles_check_boxes.Name = "lblProfiles_check_boxes"
        Me.lblProfiles_check_boxes.Size = New System.Drawing.Size(67, 18)
        Me.lblProfiles_check_boxes.TabIndex = 1
        Me.lblProfiles_check_boxes.Text = "Profiles"
        '
        'lblEffluent_check_boxes
        '
        Me.lblEffluent_check_boxes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEffluent_check_boxes.Location = New System.Drawing.Point(115, 18)
        Me.lblEffluent_check_boxes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEffluent_check_boxes.Name = "lblEffluent_check_boxes"
        Me.lblEffluent_check_boxes.Size = New System.Drawing.Size(67, 18)
        Me.lblEffluent_check_boxes.TabIndex = 0
        Me.lblEffluent_check_boxes.Text = "effluents"
        '
        'frameStratifiedModel
        '
        Me.frameStratifiedModel.Controls.Add(Me.check_profiles_from_G_k)
        Me.frameStratifiedModel.Controls.Add(Me.check_collapsed_profiles)
        Me.frameStratifiedModel.Controls.Add(Me.check_G_k)
        Me.frameStratifiedModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameStratifiedModel.Location = New System.Drawing.Point(11, 186)
        Me.frameStratifiedModel.Margin = New System.Windows.Forms.Padding(4)
        Me.frameStratifiedModel.Name = "frameStratifiedModel"
        Me.frameStratifiedModel.Padding = New System.Windows.Forms.Padding(4)
        Me.frameStratifiedModel.Size = New System.Drawing.Size(168, 111)
        Me.frameStratifiedModel.TabIndex = 2
        Me.frameStratifiedModel.TabStop = False
        Me.frameStratifiedModel.Text = "Stratified model"
        '
        'check_profiles_from_G_k
        '
        Me.check_profiles_from_G_k.BackColor = System.Drawing.SystemColors.Control
        Me.check_profiles_from_G_k.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_profiles_from_G_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_profiles_from_G_k.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_profiles_from_G_k.Location = New System.Drawing.Point(9, 80)
        Me.check_profiles_from_G_k.Margin = New System.Windows.Forms.Padding(4)
        Me.check_profiles_from_G_k.Name = "check_profiles_from_G_k"
        Me.check_profiles_from_G_k.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_profiles_from_G_k.Size = New System.Drawing.Size(153, 21)
        Me.check_profiles_from_G_k.TabIndex = 2
        Me.check_profiles_from_G_k.Tag = "14"
        Me.check_profiles_from_G_k.Text = "calculated profiles"
        Me.check_profiles_from_G_k.UseVisualStyleBackColor = False
        '
        'FrameAdditionalData
        '
        Me.FrameAdditionalData.Controls.Add(Me.Check_Normalized_Rate)
        Me.FrameAdditionalData.Controls.Add(Me.Check_Normalized_Profiles)
        Me.FrameAdditionalData.Controls.Add(Me.Check_Normalized_Effluent)
        Me.FrameAdditionalData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAdditionalData.Location = New System.Drawing.Point(181, 216)
        Me.FrameAdditionalData.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAdditionalData.Name = "FrameAdditionalData"
        Me.FrameAdditionalData.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameAdditionalData.Size = New System.Drawing.Size(260, 104)
        Me.FrameAdditionalData.TabIndex = 49
        Me.FrameAdditionalData.TabStop = False
        Me.FrameAdditionalData.Text = "Additional Data"
        '
        'Check_Normalized_Rate
        '
        Me.Check_Normalized_Rate.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Normalized_Rate.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_Normalized_Rate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Normalized_Rate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_Normalized_Rate.Location = New System.Drawing.Point(20, 65)
        Me.Check_Normalized_Rate.Margin = New System.Windows.Forms.Padding(4)
        Me.Check_Normalized_Rate.Name = "Check_Normalized_Rate"
        Me.Check_Normalized_Rate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_Normalized_Rate.Size = New System.Drawing.Size(208, 31)
        Me.Check_Normalized_Rate.TabIndex = 6
        Me.Check_Normalized_Rate.Tag = "12"
        Me.Check_Normalized_Rate.Text = "normalized flow"
        Me.Check_Normalized_Rate.UseVisualStyleBackColor = False
        '
        'Check_Normalized_Profiles
        '
        Me.Check_Normalized_Profiles.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Normalized_Profiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_Normalized_Profiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Normalized_Profiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_Normalized_Profiles.Location = New System.Drawing.Point(20, 39)
        Me.Check_Normalized_Profiles.Margin = New System.Windows.Forms.Padding(4)
        Me.Check_Normalized_Profiles.Name = "Check_Normalized_Profiles"
        Me.Check_Normalized_Profiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_Normalized_Profiles.Size = New System.Drawing.Size(208, 31)
        Me.Check_Normalized_Profiles.TabIndex = 5
        Me.Check_Normalized_Profiles.Tag = "16"
        Me.Check_Normalized_Profiles.Text = "normalized profiles"
        Me.Check_Normalized_Profiles.UseVisualStyleBackColor = False
        '
        'Check_Normalized_Effluent
        '
        Me.Check_Normalized_Effluent.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Normalized_Effluent.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_Normalized_Effluent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Normalized_Effluent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_Normalized_Effluent.Location = New System.Drawing.Point(20, 15)
        Me.Check_Normalized_Effluent.Margin = New System.Windows.Forms.Padding(4)
        Me.Check_Normalized_Effluent.Name = "Check_Normalized_Effluent"
        Me.Check_Normalized_Effluent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_Normalized_Effluent.Size = New System.Drawing.Size(208, 31)
        Me.Check_Normalized_Effluent.TabIndex = 4
        Me.Check_Normalized_Effluent.Tag = "15"
        Me.Check_Normalized_Effluent.Text = "normalized effluent"
        Me.Check_Normalized_Effluent.UseVisualStyleBackColor = False
        '
        'frmDISP_GraphTable_Selection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 322)
        Me.Controls.Add(Me.FrameAdditionalData)
        Me.Controls.Add(Me.frameStratifiedModel)
        Me.Controls.Add(Me.frameModelData)
        Me.Controls.Add(Me.FrameExperimentalData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDISP_GraphTable_Selection"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "75"
        Me.Text = "Graphs"
        Me.FrameExperimentalData.ResumeLayout(False)
        Me.frameModelData.ResumeLayout(False)
        Me.frameStratifiedModel.ResumeLayout(False)
        Me.FrameAdditionalData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents FrameExperimentalData As GroupBox
    Public WithEvents check_temperature As CheckBox
    Public WithEvents check_profiles As CheckBox
    Public WithEvents check_Effluent As CheckBox
    Public WithEvents check_effluent_normalized As CheckBox
    Public WithEvents check_time_profiles As CheckBox
    Public WithEvents check_profiles_normalized As CheckBox
    Public WithEvents check_profiles_normalized_Koval As CheckBox
    Public WithEvents check_effluent_normalized_Koval As CheckBox
    Public WithEvents check_collapsed_profiles As CheckBox
    Public WithEvents check_G_k As CheckBox
    Private WithEvents frameModelData As GroupBox
    Private WithEvents lblProfiles_check_boxes As Label
    Private WithEvents lblEffluent_check_boxes As Label
    Public WithEvents check_profiles_normalized_Coats As CheckBox
    Public WithEvents check_effluent_normalized_Coats As CheckBox
    Private WithEvents frameStratifiedModel As GroupBox
    Public WithEvents check_Effluent_All_Models As CheckBox
    Public WithEvents check_profiles_from_G_k As CheckBox
    Public WithEvents check_Effluent_Time_Derivatives As CheckBox
    Private WithEvents FrameAdditionalData As GroupBox
    Public WithEvents Check_Normalized_Profiles As CheckBox
    Public WithEvents Check_Normalized_Effluent As CheckBox
    Public WithEvents Check_Normalized_Rate As CheckBox
End Class
