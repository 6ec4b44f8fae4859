Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDISP_Correction_Normalization
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.frameTemperature = New System.Windows.Forms.GroupBox()
        Me.lbl_equation = New System.Windows.Forms.Label()
        Me.lbl_ab_unit = New System.Windows.Forms.Label()
        Me.cboUnitTemperature = New System.Windows.Forms.ComboBox()
        Me.lbl_b = New System.Windows.Forms.Label()
        Me.txt_b = New System.Windows.Forms.TextBox()
        Me.lbl_a = New System.Windows.Forms.Label()
        Me.txt_a = New System.Windows.Forms.TextBox()
        Me.lbl_To = New System.Windows.Forms.Label()
        Me.txt_To = New System.Windows.Forms.TextBox()
        Me.cmdCalculation = New System.Windows.Forms.Button()
        Me.frameNromalization = New System.Windows.Forms.GroupBox()
        Me.lbl_equation_normalization = New System.Windows.Forms.Label()
        Me.lbl_unit_Ymax = New System.Windows.Forms.Label()
        Me.lbl_unit_Ymin = New System.Windows.Forms.Label()
        Me.lbl_Ymax = New System.Windows.Forms.Label()
        Me.lbl_Ymin = New System.Windows.Forms.Label()
        Me.txt_Ymax = New System.Windows.Forms.TextBox()
        Me.txt_Ymin = New System.Windows.Forms.TextBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.check_Normalization = New System.Windows.Forms.CheckBox()
        Me.check_T_correction = New System.Windows.Forms.CheckBox()
        Me.cmdResetCalculation = New System.Windows.Forms.Button()
        Me.check_normalization_Prof = New System.Windows.Forms.CheckBox()
        Me.frameNromalization_Prof = New System.Windows.Forms.GroupBox()
        Me.lbl_equation_normalization_Prof = New System.Windows.Forms.Label()
        Me.lbl_unit_Ymax_Prof = New System.Windows.Forms.Label()
        Me.lbl_unit_Ymin_Prof = New System.Windows.Forms.Label()
        Me.lbl_Ymax_Prof = New System.Windows.Forms.Label()
        Me.lbl_Ymin_Prof = New System.Windows.Forms.Label()
        Me.txt_Ymax_Prof = New System.Windows.Forms.TextBox()
        Me.txt_Ymin_Prof = New System.Windows.Forms.TextBox()
        Me.check_Measure_Duration = New System.Windows.Forms.CheckBox()
        Me.frameTimeCorrectionProfiles = New System.Windows.Forms.GroupBox()
        Me.option_Duration_last = New System.Windows.Forms.RadioButton()
        Me.option_Duration_first = New System.Windows.Forms.RadioButton()
        Me.option_Duration_half = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_Time_Prof = New System.Windows.Forms.Label()
        Me.cboUnitMeasureDuration = New System.Windows.Forms.ComboBox()
        Me.lbl_Measure_Duration = New System.Windows.Forms.Label()
        Me.txt_Measure_Duration = New System.Windows.Forms.TextBox()
        Me.frameTemperature.SuspendLayout()
        Me.frameNromalization.SuspendLayout()
        Me.frameNromalization_Prof.SuspendLayout()
        Me.frameTimeCorrectionProfiles.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameTemperature
        '
        Me.frameTemperature.BackColor = System.Drawing.Color.Transparent
        Me.frameTemperature.Controls.Add(Me.lbl_equation)
        Me.frameTemperature.Controls.Add(Me.lbl_ab_unit)
        Me.frameTemperature.Controls.Add(Me.cboUnitTemperature)
        Me.frameTemperature.Controls.Add(Me.lbl_b)
        Me.frameTemperature.Controls.Add(Me.txt_b)
        Me.frameTemperature.Controls.Add(Me.lbl_a)
        Me.frameTemperature.Controls.Add(Me.txt_a)
        Me.frameTemperature.Controls.Add(Me.lbl_To)
        Me.frameTemperature.Controls.Add(Me.txt_To)
        Me.frameTemperature.Location = New System.Drawing.Point(12, 29)
        Me.frameTemperature.Name = "frameTemperature"
        Me.frameTemperature.Size = New System.Drawing.Size(216, 137)
        Me.frameTemperature.TabIndex = 3
        Me.frameTemperature.TabStop = False
        '
        'lbl_equation
        '
        Me.lbl_equation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_equation.Location = New System.Drawing.Point(3, 21)
        Me.lbl_equation.Name = "lbl_equation"
        Me.lbl_equation.Size = New System.Drawing.Size(209, 15)
        Me.lbl_equation.TabIndex = 0
        Me.lbl_equation.Text = "Ycor = Yexp - (a(T-To)^2 + b(T-To))"
        '
        'lbl_ab_unit
        '
        Me.lbl_ab_unit.Location = New System.Drawing.Point(136, 77)
        Me.lbl_ab_unit.Name = "lbl_ab_unit"
        Me.lbl_ab_unit.Size = New System.Drawing.Size(63, 45)
        Me.lbl_ab_unit.TabIndex = 8
        Me.lbl_ab_unit.Text = "(according to Yo and To units)"
        '
        'cboUnitTemperature
        '
        Me.cboUnitTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitTemperature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitTemperature.Items.AddRange(New Object() {"Celsius", "Farenheit", "Kelvin", "Rankine"})
        Me.cboUnitTemperature.Location = New System.Drawing.Point(136, 47)
        Me.cboUnitTemperature.Name = "cboUnitTemperature"
        Me.cboUnitTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitTemperature.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitTemperature.TabIndex = 3
        '
        'lbl_b
        '
        Me.lbl_b.BackColor = System.Drawing.Color.Transparent
        Me.lbl_b.Location = New System.Drawing.Point(12, 102)
        Me.lbl_b.Name = "lbl_b"
        Me.lbl_b.Size = New System.Drawing.Size(35, 16)
        Me.lbl_b.TabIndex = 6
        Me.lbl_b.Text = "b"
        '
        'txt_b
        '
        Me.txt_b.Location = New System.Drawing.Point(53, 100)
        Me.txt_b.Name = "txt_b"
        Me.txt_b.Size = New System.Drawing.Size(72, 20)
        Me.txt_b.TabIndex = 7
        '
        'lbl_a
        '
        Me.lbl_a.BackColor = System.Drawing.Color.Transparent
        Me.lbl_a.Location = New System.Drawing.Point(12, 76)
        Me.lbl_a.Name = "lbl_a"
        Me.lbl_a.Size = New System.Drawing.Size(35, 16)
        Me.lbl_a.TabIndex = 4
        Me.lbl_a.Text = "a"
        '
        'txt_a
        '
        Me.txt_a.Location = New System.Drawing.Point(53, 74)
        Me.txt_a.Name = "txt_a"
        Me.txt_a.Size = New System.Drawing.Size(72, 20)
        Me.txt_a.TabIndex = 5
        '
        'lbl_To
        '
        Me.lbl_To.BackColor = System.Drawing.Color.Transparent
        Me.lbl_To.Location = New System.Drawing.Point(12, 49)
        Me.lbl_To.Name = "lbl_To"
        Me.lbl_To.Size = New System.Drawing.Size(35, 16)
        Me.lbl_To.TabIndex = 1
        Me.lbl_To.Text = "To"
        '
        'txt_To
        '
        Me.txt_To.Location = New System.Drawing.Point(53, 47)
        Me.txt_To.Name = "txt_To"
        Me.txt_To.Size = New System.Drawing.Size(72, 20)
        Me.txt_To.TabIndex = 2
        '
        'cmdCalculation
        '
        Me.cmdCalculation.Location = New System.Drawing.Point(12, 432)
        Me.cmdCalculation.Name = "cmdCalculation"
        Me.cmdCalculation.Size = New System.Drawing.Size(74, 26)
        Me.cmdCalculation.TabIndex = 9
        Me.cmdCalculation.Text = "calculation"
        Me.cmdCalculation.UseVisualStyleBackColor = True
        '
        'frameNromalization
        '
        Me.frameNromalization.BackColor = System.Drawing.Color.Transparent
        Me.frameNromalization.Controls.Add(Me.lbl_equation_normalization)
        Me.frameNromalization.Controls.Add(Me.lbl_unit_Ymax)
        Me.frameNromalization.Controls.Add(Me.lbl_unit_Ymin)
        Me.frameNromalization.Controls.Add(Me.lbl_Ymax)
        Me.frameNromalization.Controls.Add(Me.lbl_Ymin)
        Me.frameNromalization.Controls.Add(Me.txt_Ymax)
        Me.frameNromalization.Controls.Add(Me.txt_Ymin)
        Me.frameNromalization.Location = New System.Drawing.Point(12, 189)
        Me.frameNromalization.Name = "frameNromalization"
        Me.frameNromalization.Size = New System.Drawing.Size(212, 110)
        Me.frameNromalization.TabIndex = 6
        Me.frameNromalization.TabStop = False
        '
        'lbl_equation_normalization
        '
        Me.lbl_equation_normalization.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_equation_normalization.Location = New System.Drawing.Point(10, 22)
        Me.lbl_equation_normalization.Name = "lbl_equation_normalization"
        Me.lbl_equation_normalization.Size = New System.Drawing.Size(181, 17)
        Me.lbl_equation_normalization.TabIndex = 0
        Me.lbl_equation_normalization.Text = "Y* = (Y - Ymin) / (Ymax - Ymin)"
        '
        'lbl_unit_Ymax
        '
        Me.lbl_unit_Ymax.Location = New System.Drawing.Point(136, 83)
        Me.lbl_unit_Ymax.Name = "lbl_unit_Ymax"
        Me.lbl_unit_Ymax.Size = New System.Drawing.Size(65, 16)
        Me.lbl_unit_Ymax.TabIndex = 6
        Me.lbl_unit_Ymax.Text = "(data unit)"
        '
        'lbl_unit_Ymin
        '
        Me.lbl_unit_Ymin.Location = New System.Drawing.Point(136, 52)
        Me.lbl_unit_Ymin.Name = "lbl_unit_Ymin"
        Me.lbl_unit_Ymin.Size = New System.Drawing.Size(65, 16)
        Me.lbl_unit_Ymin.TabIndex = 3
        Me.lbl_unit_Ymin.Text = "(data unit)"
        '
        'lbl_Ymax
        '
        Me.lbl_Ymax.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Ymax.Location = New System.Drawing.Point(11, 83)
        Me.lbl_Ymax.Name = "lbl_Ymax"
        Me.lbl_Ymax.Size = New System.Drawing.Size(36, 16)
        Me.lbl_Ymax.TabIndex = 4
        Me.lbl_Ymax.Text = "Y max"
        '
        'lbl_Ymin
        '
        Me.lbl_Ymin.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Ymin.Location = New System.Drawing.Point(11, 52)
        Me.lbl_Ymin.Name = "lbl_Ymin"
        Me.lbl_Ymin.Size = New System.Drawing.Size(35, 16)
        Me.lbl_Ymin.TabIndex = 1
        Me.lbl_Ymin.Text = "Y min"
        '
        'txt_Ymax
        '
        Me.txt_Ymax.Location = New System.Drawing.Point(53, 81)
        Me.txt_Ymax.Name = "txt_Ymax"
        Me.txt_Ymax.Size = New System.Drawing.Size(72, 20)
        Me.txt_Ymax.TabIndex = 5
        '
        'txt_Ymin
        '
        Me.txt_Ymin.Location = New System.Drawing.Point(53, 50)
        Me.txt_Ymin.Name = "txt_Ymin"
        Me.txt_Ymin.Size = New System.Drawing.Size(72, 20)
        Me.txt_Ymin.TabIndex = 2
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(491, 16)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidate.TabIndex = 2
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'check_Normalization
        '
        Me.check_Normalization.AutoSize = True
        Me.check_Normalization.BackColor = System.Drawing.Color.Transparent
        Me.check_Normalization.Location = New System.Drawing.Point(12, 178)
        Me.check_Normalization.Name = "check_Normalization"
        Me.check_Normalization.Size = New System.Drawing.Size(128, 17)
        Me.check_Normalization.TabIndex = 4
        Me.check_Normalization.Text = "normalization: effluent"
        Me.check_Normalization.UseVisualStyleBackColor = False
        '
        'check_T_correction
        '
        Me.check_T_correction.AutoSize = True
        Me.check_T_correction.BackColor = System.Drawing.Color.Transparent
        Me.check_T_correction.Location = New System.Drawing.Point(12, 16)
        Me.check_T_correction.Name = "check_T_correction"
        Me.check_T_correction.Size = New System.Drawing.Size(132, 17)
        Me.check_T_correction.TabIndex = 0
        Me.check_T_correction.Text = "temperature correction"
        Me.check_T_correction.UseVisualStyleBackColor = False
        '
        'cmdResetCalculation
        '
        Me.cmdResetCalculation.Location = New System.Drawing.Point(129, 432)
        Me.cmdResetCalculation.Name = "cmdResetCalculation"
        Me.cmdResetCalculation.Size = New System.Drawing.Size(74, 26)
        Me.cmdResetCalculation.TabIndex = 10
        Me.cmdResetCalculation.Text = "reset"
        Me.cmdResetCalculation.UseVisualStyleBackColor = True
        '
        'check_normalization_Prof
        '
        Me.check_normalization_Prof.AutoSize = True
        Me.check_normalization_Prof.BackColor = System.Drawing.Color.Transparent
        Me.check_normalization_Prof.Location = New System.Drawing.Point(12, 305)
        Me.check_normalization_Prof.Name = "check_normalization_Prof"
        Me.check_normalization_Prof.Size = New System.Drawing.Size(127, 17)
        Me.check_normalization_Prof.TabIndex = 7
        Me.check_normalization_Prof.Text = "normalization: Profiles"
        Me.check_normalization_Prof.UseVisualStyleBackColor = False
        '
        'frameNromalization_Prof
        '
        Me.frameNromalization_Prof.BackColor = System.Drawing.Color.Transparent
        Me.frameNromalization_Prof.Controls.Add(Me.lbl_equation_normalization_Prof)
        Me.frameNromalization_Prof.Controls.Add(Me.lbl_unit_Ymax_Prof)
        Me.frameNromalization_Prof.Controls.Add(Me.lbl_unit_Ymin_Prof)
        Me.frameNromalization_Prof.Controls.Add(Me.lbl_Ymax_Prof)
        Me.frameNromalization_Prof.Controls.Add(Me.lbl_Ymin_Prof)
        Me.frameNromalization_Prof.Controls.Add(Me.txt_Ymax_Prof)
        Me.frameNromalization_Prof.Controls.Add(Me.txt_Ymin_Prof)
        Me.frameNromalization_Prof.Location = New System.Drawing.Point(12, 316)
        Me.frameNromalization_Prof.Name = "frameNromalization_Prof"
        Me.frameNromalization_Prof.Size = New System.Drawing.Size(212, 110)
        Me.frameNromalization_Prof.TabIndex = 8
        Me.frameNromalization_Prof.TabStop = False
        '
        'lbl_equation_normalization_Prof
        '
        Me.lbl_equation_normalization_Prof.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_equation_normalization_Prof.Location = New System.Drawing.Point(10, 22)
        Me.lbl_equation_normalization_Prof.Name = "lbl_equation_normalization_Prof"
        Me.lbl_equation_normalization_Prof.Size = New System.Drawing.Size(181, 17)
        Me.lbl_equation_normalization_Prof.TabIndex = 0
        Me.lbl_equation_normalization_Prof.Text = "Y* = (Y - Ymin) / (Ymax - Ymin)"
        '
        'lbl_unit_Ymax_Prof
        '
        Me.lbl_unit_Ymax_Prof.Location = New System.Drawing.Point(136, 83)
        Me.lbl_unit_Ymax_Prof.Name = "lbl_unit_Ymax_Prof"
        Me.lbl_unit_Ymax_Prof.Size = New System.Drawing.Size(65, 16)
        Me.lbl_unit_Ymax_Prof.TabIndex = 6
        Me.lbl_unit_Ymax_Prof.Text = "(data unit)"
        '
        'lbl_unit_Ymin_Prof
        '
        Me.lbl_unit_Ymin_Prof.Location = New System.Drawing.Point(136, 52)
        Me.lbl_unit_Ymin_Prof.Name = "lbl_unit_Ymin_Prof"
        Me.lbl_unit_Ymin_Prof.Size = New System.Drawing.Size(65, 16)
        Me.lbl_unit_Ymin_Prof.TabIndex = 3
        Me.lbl_unit_Ymin_Prof.Text = "(data unit)"
        '
        'lbl_Ymax_Prof
        '
        Me.lbl_Ymax_Prof.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Ymax_Prof.Location = New System.Drawing.Point(11, 83)
        Me.lbl_Ymax_Prof.Name = "lbl_Ymax_Prof"
        Me.lbl_Ymax_Prof.Size = New System.Drawing.Size(36, 16)
        Me.lbl_Ymax_Prof.TabIndex = 4
        Me.lbl_Ymax_Prof.Text = "Y max"
        '
        'lbl_Ymin_Prof
        '
        Me.lbl_Ymin_Prof.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Ymin_Prof.Location = New System.Drawing.Point(11, 52)
        Me.lbl_Ymin_Prof.Name = "lbl_Ymin_Prof"
        Me.lbl_Ymin_Prof.Size = New System.Drawing.Size(35, 16)
        Me.lbl_Ymin_Prof.TabIndex = 1
        Me.lbl_Ymin_Prof.Text = "Y min"
        '
        'txt_Ymax_Prof
        '
        Me.txt_Ymax_Prof.Location = New System.Drawing.Point(53, 81)
        Me.txt_Ymax_Prof.Name = "txt_Ymax_Prof"
        Me.txt_Ymax_Prof.Size = New System.Drawing.Size(72, 20)
        Me.txt_Ymax_Prof.TabIndex = 5
        '
        'txt_Ymin_Prof
        '
        Me.txt_Ymin_Prof.Location = New System.Drawing.Point(53, 50)
        Me.txt_Ymin_Prof.Name = "txt_Ymin_Prof"
        Me.txt_Ymin_Prof.Size = New System.Drawing.Size(72, 20)
        Me.txt_Ymin_Prof.TabIndex = 2
        '
        'check_Measure_Duration
        '
        Me.check_Measure_Duration.AutoSize = True
        Me.check_Measure_Duration.BackColor = System.Drawing.Color.Transparent
        Me.check_Measure_Duration.Location = New System.Drawing.Point(248, 16)
        Me.check_Measure_Duration.Name = "check_Measure_Duration"
        Me.check_Measure_Duration.Size = New System.Drawing.Size(146, 17)
        Me.check_Measure_Duration.TabIndex = 1
        Me.check_Measure_Duration.Text = "time correction for profiles"
        Me.check_Measure_Duration.UseVisualStyleBackColor = False
        '
        'frameTimeCorrectionProfiles
        '
        Me.frameTimeCorrectionProfiles.BackColor = System.Drawing.Color.Transparent
        Me.frameTimeCorrectionProfiles.Controls.Add(Me.option_Duration_last)
        Me.frameTimeCorrectionProfiles.Controls.Add(Me.option_Duration_first)
        Me.frameTimeCorrectionProfiles.Controls.Add(Me.option_Duration_half)
        Me.frameTimeCorrectionProfiles.Controls.Add(Me.Label1)
        Me.frameTimeCorrectionProfiles.Controls.Add(Me.lbl_Time_Prof)
        Me.frameTimeCorrectionProfiles.Controls.Add(Me.cboUnitMeasureDuration)
        Me.frameTimeCorrectionProfiles.Controls.Add(Me.lbl_Measure_Duration)
        Me.frameTimeCorrectionProfiles.Controls.Add(Me.txt_Measure_Duration)
        Me.frameTimeCorrectionProfiles.Location = New System.Drawing.Point(248, 29)
        Me.frameTimeCorrectionProfiles.Name = "frameTimeCorrectionProfiles"
        Me.frameTimeCorrectionProfiles.Size = New System.Drawing.Size(216, 166)
        Me.frameTimeCorrectionProfiles.TabIndex = 5
        Me.frameTimeCorrectionProfiles.TabStop = False
        '
        'option_Duration_last
        '
        Me.option_Duration_last.AutoSize = True
        Me.option_Duration_last.Location = New System.Drawing.Point(26, 143)
        Me.option_Duration_last.Name = "option_Duration_last"
        Me.option_Duration_last.Size = New System.Drawing.Size(136, 17)
        Me.option_Duration_last.TabIndex = 7
        Me.option_Duration_last.TabStop = True
        Me.option_Duration_last.Tag = "last"
        Me.option_Duration_last.Text = "times of the last records"
        Me.option_Duration_last.UseVisualStyleBackColor = True
        '
        'option_Duration_first
        '
        Me.option_Duration_first.AutoSize = True
        Me.option_Duration_first.Location = New System.Drawing.Point(26, 97)
        Me.option_Duration_first.Name = "option_Duration_first"
        Me.option_Duration_first.Size = New System.Drawing.Size(136, 17)
        Me.option_Duration_first.TabIndex = 5
        Me.option_Duration_first.TabStop = True
        Me.option_Duration_first.Tag = "first"
        Me.option_Duration_first.Text = "times of the first records"
        Me.option_Duration_first.UseVisualStyleBackColor = True
        '
        'option_Duration_half
        '
        Me.option_Duration_half.AutoSize = True
        Me.option_Duration_half.Location = New System.Drawing.Point(26, 120)
        Me.option_Duration_half.Name = "option_Duration_half"
        Me.option_Duration_half.Size = New System.Drawing.Size(164, 17)
        Me.option_Duration_half.TabIndex = 6
        Me.option_Duration_half.TabStop = True
        Me.option_Duration_half.Tag = "half"
        Me.option_Duration_half.Text = "at half the measuring duration"
        Me.option_Duration_half.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "experimental profiles times are:"
        '
        'lbl_Time_Prof
        '
        Me.lbl_Time_Prof.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Time_Prof.Location = New System.Drawing.Point(3, 21)
        Me.lbl_Time_Prof.Name = "lbl_Time_Prof"
        Me.lbl_Time_Prof.Size = New System.Drawing.Size(209, 15)
        Me.lbl_Time_Prof.TabIndex = 0
        Me.lbl_Time_Prof.Text = "measuring duration:"
        '
        'cboUnitMeasureDuration
        '
        Me.cboUnitMeasureDuration.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitMeasureDuration.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitMeasureDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitMeasureDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitMeasureDuration.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitMeasureDuration.Location = New System.Drawing.Point(125, 47)
        Me.cboUnitMeasureDuration.Name = "cboUnitMeasureDuration"
        Me.cboUnitMeasureDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitMeasureDuration.Size = New System.Drawing.Size(79, 21)
        Me.cboUnitMeasureDuration.TabIndex = 3
        '
        'lbl_Measure_Duration
        '
        Me.lbl_Measure_Duration.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Measure_Duration.Location = New System.Drawing.Point(8, 49)
        Me.lbl_Measure_Duration.Name = "lbl_Measure_Duration"
        Me.lbl_Measure_Duration.Size = New System.Drawing.Size(35, 16)
        Me.lbl_Measure_Duration.TabIndex = 1
        Me.lbl_Measure_Duration.Text = "Delta"
        '
        'txt_Measure_Duration
        '
        Me.txt_Measure_Duration.Location = New System.Drawing.Point(44, 47)
        Me.txt_Measure_Duration.Name = "txt_Measure_Duration"
        Me.txt_Measure_Duration.Size = New System.Drawing.Size(72, 20)
        Me.txt_Measure_Duration.TabIndex = 2
        '
        'frmDISP_Correction_Normalization
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(473, 464)
        Me.Controls.Add(Me.check_Measure_Duration)
        Me.Controls.Add(Me.frameTimeCorrectionProfiles)
        Me.Controls.Add(Me.check_normalization_Prof)
        Me.Controls.Add(Me.frameNromalization_Prof)
        Me.Controls.Add(Me.cmdResetCalculation)
        Me.Controls.Add(Me.cmdCalculation)
        Me.Controls.Add(Me.check_T_correction)
        Me.Controls.Add(Me.check_Normalization)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.frameNromalization)
        Me.Controls.Add(Me.frameTemperature)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDISP_Correction_Normalization"
        Me.ShowIcon = False
        Me.Tag = "76"
        Me.Text = "temperature correction and normalization"
        Me.frameTemperature.ResumeLayout(False)
        Me.frameTemperature.PerformLayout()
        Me.frameNromalization.ResumeLayout(False)
        Me.frameNromalization.PerformLayout()
        Me.frameNromalization_Prof.ResumeLayout(False)
        Me.frameNromalization_Prof.PerformLayout()
        Me.frameTimeCorrectionProfiles.ResumeLayout(False)
        Me.frameTimeCorrectionProfiles.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents frameTemperature As System.Windows.Forms.GroupBox
    Private WithEvents lbl_b As System.Windows.Forms.Label
    Friend WithEvents txt_b As System.Windows.Forms.TextBox
    Private WithEvents lbl_a As System.Windows.Forms.Label
    Friend WithEvents txt_a As System.Windows.Forms.TextBox
    Private WithEvents lbl_To As System.Windows.Forms.Label
    Friend WithEvents txt_To As System.Windows.Forms.TextBox
    Friend WithEvents frameNromalization As System.Windows.Forms.GroupBox
    Private WithEvents lbl_Ymax As System.Windows.Forms.Label
    Private WithEvents lbl_Ymin As System.Windows.Forms.Label
    Friend WithEvents txt_Ymax As System.Windows.Forms.TextBox
    Friend WithEvents txt_Ymin As System.Windows.Forms.TextBox
    Private WithEvents cmdCalculation As System.Windows.Forms.Button
    Private WithEvents lbl_equation As System.Windows.Forms.Label
    Private WithEvents lbl_ab_unit As System.Windows.Forms.Label
    Public WithEvents cboUnitTemperature As System.Windows.Forms.ComboBox
    Private WithEvents lbl_equation_normalization As System.Windows.Forms.Label
    Private WithEvents lbl_unit_Ymax As System.Windows.Forms.Label
    Private WithEvents lbl_unit_Ymin As System.Windows.Forms.Label
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Private WithEvents check_Normalization As System.Windows.Forms.CheckBox
    Private WithEvents check_T_correction As System.Windows.Forms.CheckBox
    Private WithEvents cmdResetCalculation As System.Windows.Forms.Button
    Private WithEvents check_normalization_Prof As System.Windows.Forms.CheckBox
    Friend WithEvents frameNromalization_Prof As System.Windows.Forms.GroupBox
    Private WithEvents lbl_equation_normalization_Prof As System.Windows.Forms.Label
    Private WithEvents lbl_unit_Ymax_Prof As System.Windows.Forms.Label
    Private WithEvents lbl_unit_Ymin_Prof As System.Windows.Forms.Label
    Private WithEvents lbl_Ymax_Prof As System.Windows.Forms.Label
    Private WithEvents lbl_Ymin_Prof As System.Windows.Forms.Label
    Friend WithEvents txt_Ymax_Prof As System.Windows.Forms.TextBox
    Friend WithEvents txt_Ymin_Prof As System.Windows.Forms.TextBox
    Private WithEvents check_Measure_Duration As System.Windows.Forms.CheckBox
    Friend WithEvents frameTimeCorrectionProfiles As System.Windows.Forms.GroupBox
    Private WithEvents lbl_Time_Prof As System.Windows.Forms.Label
    Public WithEvents cboUnitMeasureDuration As System.Windows.Forms.ComboBox
    Private WithEvents lbl_Measure_Duration As System.Windows.Forms.Label
    Friend WithEvents txt_Measure_Duration As System.Windows.Forms.TextBox
    Friend WithEvents option_Duration_first As System.Windows.Forms.RadioButton
    Friend WithEvents option_Duration_half As System.Windows.Forms.RadioButton
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents option_Duration_last As System.Windows.Forms.RadioButton
End Class
