<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERM_Pressure_Edit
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
	Public WithEvents Check_Calcul_DP As System.Windows.Forms.CheckBox
	Public WithEvents LabelWarning As System.Windows.Forms.Label
	Public WithEvents Frame_DP As System.Windows.Forms.GroupBox
	Public WithEvents Txt_Coeff_Atm As System.Windows.Forms.TextBox
	Public WithEvents Check_Atm_Correction As System.Windows.Forms.CheckBox
	Public WithEvents Label_coeff_atm As System.Windows.Forms.Label
	Public WithEvents frame_correction_Atm As System.Windows.Forms.GroupBox
	Public WithEvents _checkP_OffSet_0 As System.Windows.Forms.CheckBox
	Public WithEvents _txtP_OffSet_0 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_P_OffSet_0 As System.Windows.Forms.ComboBox
	Public WithEvents _txtP_OffSet_1 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_P_OffSet_1 As System.Windows.Forms.ComboBox
	Public WithEvents _lblP_OffSet_0 As System.Windows.Forms.Label
	Public WithEvents _lblP_OffSet_1 As System.Windows.Forms.Label
	Public WithEvents frame_pressure_offsets As System.Windows.Forms.GroupBox
	Public WithEvents cmdPressure As System.Windows.Forms.Button
	Public WithEvents _txtP_Moy_1 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_P_Moy_1 As System.Windows.Forms.ComboBox
	Public WithEvents _txtP_Moy_0 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_P_Moy_0 As System.Windows.Forms.ComboBox
	Public WithEvents _lblP_PMoy_1 As System.Windows.Forms.Label
	Public WithEvents _lblP_PMoy_0 As System.Windows.Forms.Label
	Public WithEvents frame_results As System.Windows.Forms.GroupBox
	Public WithEvents _OptionP_Auto_DP_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionP_Auto_DP_0 As System.Windows.Forms.RadioButton
	Public WithEvents txtTime_Shift As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Time_Shift As System.Windows.Forms.ComboBox
	Public WithEvents cboUnit_Time As System.Windows.Forms.ComboBox
	Public WithEvents txtFinalT As System.Windows.Forms.TextBox
	Public WithEvents txtInitialT As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Auto_DP As System.Windows.Forms.ComboBox
	Public WithEvents txtAuto_DP As System.Windows.Forms.TextBox
	Public WithEvents checkAuto_Interval As System.Windows.Forms.CheckBox
	Public WithEvents cmdFinalTFromData As System.Windows.Forms.Button
	Public WithEvents lblTimeShift As System.Windows.Forms.Label
	Public WithEvents LabelFinalTFromRecord As System.Windows.Forms.Label
	Public WithEvents lblFinalTime As System.Windows.Forms.Label
	Public WithEvents lblInitTime As System.Windows.Forms.Label
	Public WithEvents lbl_AutoDP As System.Windows.Forms.Label
	Public WithEvents FrameTime As System.Windows.Forms.GroupBox
	Public WithEvents txt_NbPtsMoy As System.Windows.Forms.TextBox
	Public WithEvents _txtAverage_Tps_0 As System.Windows.Forms.TextBox
	Public WithEvents _LabelAverage_Tps_0 As System.Windows.Forms.Label
	Public WithEvents _Label_Inf_t_Sup_0 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_0 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_Tps_1 As System.Windows.Forms.TextBox
	Public WithEvents _Label_Inf_t_Sup_1 As System.Windows.Forms.Label
	Public WithEvents _LabelAverage_Tps_1 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_1 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_Tps_2 As System.Windows.Forms.TextBox
	Public WithEvents _LabelAverage_Tps_2 As System.Windows.Forms.Label
	Public WithEvents _Label_Inf_t_Sup_2 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_2 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_nb_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtAverage_nb_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtAverage_nb_4 As System.Windows.Forms.TextBox
	Public WithEvents checkAverage As System.Windows.Forms.CheckBox
	Public WithEvents _txtAverage_nb_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtAverage_nb_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtAverage_Tps_3 As System.Windows.Forms.TextBox
	Public WithEvents _LabelAverage_Tps_3 As System.Windows.Forms.Label
	Public WithEvents _Label_Inf_t_Sup_3 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_3 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_Tps_4 As System.Windows.Forms.TextBox
	Public WithEvents _Label_Inf_t_Sup_4 As System.Windows.Forms.Label
	Public WithEvents _LabelAverage_Tps_4 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_4 As System.Windows.Forms.GroupBox
	Public WithEvents cboUnit_Average_Tps As System.Windows.Forms.ComboBox
	Public WithEvents LabelPaverage As System.Windows.Forms.Label
	Public WithEvents lbl_NbPtsMoy As System.Windows.Forms.Label
	Public WithEvents FrameDataAveraging As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents lblWarning As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtInitialT = New System.Windows.Forms.TextBox
		Me.checkAuto_Interval = New System.Windows.Forms.CheckBox
		Me.Frame_DP = New System.Windows.Forms.GroupBox
		Me.Check_Calcul_DP = New System.Windows.Forms.CheckBox
		Me.LabelWarning = New System.Windows.Forms.Label
		Me.frame_correction_Atm = New System.Windows.Forms.GroupBox
		Me.Txt_Coeff_Atm = New System.Windows.Forms.TextBox
		Me.Check_Atm_Correction = New System.Windows.Forms.CheckBox
		Me.Label_coeff_atm = New System.Windows.Forms.Label
		Me.frame_pressure_offsets = New System.Windows.Forms.GroupBox
		Me._checkP_OffSet_0 = New System.Windows.Forms.CheckBox
		Me._txtP_OffSet_0 = New System.Windows.Forms.TextBox
		Me._cboUnit_P_OffSet_0 = New System.Windows.Forms.ComboBox
		Me._txtP_OffSet_1 = New System.Windows.Forms.TextBox
		Me._cboUnit_P_OffSet_1 = New System.Windows.Forms.ComboBox
		Me._lblP_OffSet_0 = New System.Windows.Forms.Label
		Me._lblP_OffSet_1 = New System.Windows.Forms.Label
		Me.frame_results = New System.Windows.Forms.GroupBox
		Me.cmdPressure = New System.Windows.Forms.Button
		Me._txtP_Moy_1 = New System.Windows.Forms.TextBox
		Me._cboUnit_P_Moy_1 = New System.Windows.Forms.ComboBox
		Me._txtP_Moy_0 = New System.Windows.Forms.TextBox
		Me._cboUnit_P_Moy_0 = New System.Windows.Forms.ComboBox
		Me._lblP_PMoy_1 = New System.Windows.Forms.Label
		Me._lblP_PMoy_0 = New System.Windows.Forms.Label
		Me.FrameTime = New System.Windows.Forms.GroupBox
		Me._OptionP_Auto_DP_1 = New System.Windows.Forms.RadioButton
		Me._OptionP_Auto_DP_0 = New System.Windows.Forms.RadioButton
		Me.txtTime_Shift = New System.Windows.Forms.TextBox
		Me.cboUnit_Time_Shift = New System.Windows.Forms.ComboBox
		Me.cboUnit_Time = New System.Windows.Forms.ComboBox
		Me.txtFinalT = New System.Windows.Forms.TextBox
		Me.cboUnit_Auto_DP = New System.Windows.Forms.ComboBox
		Me.txtAuto_DP = New System.Windows.Forms.TextBox
		Me.cmdFinalTFromData = New System.Windows.Forms.Button
		Me.lblTimeShift = New System.Windows.Forms.Label
		Me.LabelFinalTFromRecord = New System.Windows.Forms.Label
		Me.lblFinalTime = New System.Windows.Forms.Label
		Me.lblInitTime = New System.Windows.Forms.Label
		Me.lbl_AutoDP = New System.Windows.Forms.Label
		Me.FrameDataAveraging = New System.Windows.Forms.GroupBox
		Me.txt_NbPtsMoy = New System.Windows.Forms.TextBox
		Me._FrameAverage_Tps_0 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_0 = New System.Windows.Forms.TextBox
		Me._LabelAverage_Tps_0 = New System.Windows.Forms.Label
		Me._Label_Inf_t_Sup_0 = New System.Windows.Forms.Label
		Me._FrameAverage_Tps_1 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_1 = New System.Windows.Forms.TextBox
		Me._Label_Inf_t_Sup_1 = New System.Windows.Forms.Label
		Me._LabelAverage_Tps_1 = New System.Windows.Forms.Label
		Me._FrameAverage_Tps_2 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_2 = New System.Windows.Forms.TextBox
		Me._LabelAverage_Tps_2 = New System.Windows.Forms.Label
		Me._Label_Inf_t_Sup_2 = New System.Windows.Forms.Label
		Me._txtAverage_nb_1 = New System.Windows.Forms.TextBox
		Me._txtAverage_nb_3 = New System.Windows.Forms.TextBox
		Me._txtAverage_nb_4 = New System.Windows.Forms.TextBox
		Me.checkAverage = New System.Windows.Forms.CheckBox
		Me._txtAverage_nb_2 = New System.Windows.Forms.TextBox
		Me._txtAverage_nb_0 = New System.Windows.Forms.TextBox
		Me._FrameAverage_Tps_3 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_3 = New System.Windows.Forms.TextBox
		Me._LabelAverage_Tps_3 = New System.Windows.Forms.Label
		Me._Label_Inf_t_Sup_3 = New System.Windows.Forms.Label
		Me._FrameAverage_Tps_4 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_4 = New System.Windows.Forms.TextBox
		Me._Label_Inf_t_Sup_4 = New System.Windows.Forms.Label
		Me._LabelAverage_Tps_4 = New System.Windows.Forms.Label
		Me.cboUnit_Average_Tps = New System.Windows.Forms.ComboBox
		Me.LabelPaverage = New System.Windows.Forms.Label
		Me.lbl_NbPtsMoy = New System.Windows.Forms.Label
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.lblWarning = New System.Windows.Forms.Label
		Me.Frame_DP.SuspendLayout()
		Me.frame_correction_Atm.SuspendLayout()
		Me.frame_pressure_offsets.SuspendLayout()
		Me.frame_results.SuspendLayout()
		Me.FrameTime.SuspendLayout()
		Me.FrameDataAveraging.SuspendLayout()
		Me._FrameAverage_Tps_0.SuspendLayout()
		Me._FrameAverage_Tps_1.SuspendLayout()
		Me._FrameAverage_Tps_2.SuspendLayout()
		Me._FrameAverage_Tps_3.SuspendLayout()
		Me._FrameAverage_Tps_4.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtInitialT
		'
		Me.txtInitialT.AcceptsReturn = True
		Me.txtInitialT.BackColor = System.Drawing.SystemColors.Window
		Me.txtInitialT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInitialT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInitialT.Location = New System.Drawing.Point(4, 112)
		Me.txtInitialT.MaxLength = 0
		Me.txtInitialT.Name = "txtInitialT"
		Me.txtInitialT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInitialT.Size = New System.Drawing.Size(65, 20)
		Me.txtInitialT.TabIndex = 21
		Me.txtInitialT.Text = "0"
		Me.ToolTip1.SetToolTip(Me.txtInitialT, "take the closest data point as initial time")
		'
		'checkAuto_Interval
		'
		Me.checkAuto_Interval.BackColor = System.Drawing.SystemColors.Control
		Me.checkAuto_Interval.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkAuto_Interval.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkAuto_Interval.Location = New System.Drawing.Point(32, 24)
		Me.checkAuto_Interval.Name = "checkAuto_Interval"
		Me.checkAuto_Interval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkAuto_Interval.Size = New System.Drawing.Size(173, 17)
		Me.checkAuto_Interval.TabIndex = 13
		Me.checkAuto_Interval.Text = "initial time from a pressure step"
		Me.ToolTip1.SetToolTip(Me.checkAuto_Interval, "first point before step")
		Me.checkAuto_Interval.UseVisualStyleBackColor = False
		'
		'Frame_DP
		'
		Me.Frame_DP.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_DP.Controls.Add(Me.Check_Calcul_DP)
		Me.Frame_DP.Controls.Add(Me.LabelWarning)
		Me.Frame_DP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_DP.Location = New System.Drawing.Point(248, 328)
		Me.Frame_DP.Name = "Frame_DP"
		Me.Frame_DP.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_DP.Size = New System.Drawing.Size(225, 57)
		Me.Frame_DP.TabIndex = 68
		Me.Frame_DP.TabStop = False
		'
		'Check_Calcul_DP
		'
		Me.Check_Calcul_DP.BackColor = System.Drawing.SystemColors.Control
		Me.Check_Calcul_DP.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_Calcul_DP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_Calcul_DP.Location = New System.Drawing.Point(16, 8)
		Me.Check_Calcul_DP.Name = "Check_Calcul_DP"
		Me.Check_Calcul_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_Calcul_DP.Size = New System.Drawing.Size(197, 21)
		Me.Check_Calcul_DP.TabIndex = 69
		Me.Check_Calcul_DP.Text = "DP from raw P1 and P2"
		Me.Check_Calcul_DP.UseVisualStyleBackColor = False
		'
		'LabelWarning
		'
		Me.LabelWarning.BackColor = System.Drawing.Color.Transparent
		Me.LabelWarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelWarning.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelWarning.Location = New System.Drawing.Point(8, 32)
		Me.LabelWarning.Name = "LabelWarning"
		Me.LabelWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelWarning.Size = New System.Drawing.Size(205, 17)
		Me.LabelWarning.TabIndex = 70
		Me.LabelWarning.Text = "This action will erease existing raw data."
		'
		'frame_correction_Atm
		'
		Me.frame_correction_Atm.BackColor = System.Drawing.SystemColors.Control
		Me.frame_correction_Atm.Controls.Add(Me.Txt_Coeff_Atm)
		Me.frame_correction_Atm.Controls.Add(Me.Check_Atm_Correction)
		Me.frame_correction_Atm.Controls.Add(Me.Label_coeff_atm)
		Me.frame_correction_Atm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frame_correction_Atm.Location = New System.Drawing.Point(4, 108)
		Me.frame_correction_Atm.Name = "frame_correction_Atm"
		Me.frame_correction_Atm.Padding = New System.Windows.Forms.Padding(0)
		Me.frame_correction_Atm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frame_correction_Atm.Size = New System.Drawing.Size(240, 73)
		Me.frame_correction_Atm.TabIndex = 8
		Me.frame_correction_Atm.TabStop = False
		'
		'Txt_Coeff_Atm
		'
		Me.Txt_Coeff_Atm.AcceptsReturn = True
		Me.Txt_Coeff_Atm.BackColor = System.Drawing.SystemColors.Window
		Me.Txt_Coeff_Atm.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Txt_Coeff_Atm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Txt_Coeff_Atm.Location = New System.Drawing.Point(144, 32)
		Me.Txt_Coeff_Atm.MaxLength = 0
		Me.Txt_Coeff_Atm.Name = "Txt_Coeff_Atm"
		Me.Txt_Coeff_Atm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Txt_Coeff_Atm.Size = New System.Drawing.Size(65, 20)
		Me.Txt_Coeff_Atm.TabIndex = 11
		Me.Txt_Coeff_Atm.Text = "0"
		'
		'Check_Atm_Correction
		'
		Me.Check_Atm_Correction.BackColor = System.Drawing.SystemColors.Control
		Me.Check_Atm_Correction.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_Atm_Correction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_Atm_Correction.Location = New System.Drawing.Point(8, 8)
		Me.Check_Atm_Correction.Name = "Check_Atm_Correction"
		Me.Check_Atm_Correction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_Atm_Correction.Size = New System.Drawing.Size(193, 25)
		Me.Check_Atm_Correction.TabIndex = 9
		Me.Check_Atm_Correction.Text = "pressure correction"
		Me.Check_Atm_Correction.UseVisualStyleBackColor = False
		'
		'Label_coeff_atm
		'
		Me.Label_coeff_atm.BackColor = System.Drawing.SystemColors.Control
		Me.Label_coeff_atm.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_coeff_atm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_coeff_atm.Location = New System.Drawing.Point(16, 32)
		Me.Label_coeff_atm.Name = "Label_coeff_atm"
		Me.Label_coeff_atm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_coeff_atm.Size = New System.Drawing.Size(125, 33)
		Me.Label_coeff_atm.TabIndex = 10
		Me.Label_coeff_atm.Text = "coefficient for pressure correction"
		'
		'frame_pressure_offsets
		'
		Me.frame_pressure_offsets.BackColor = System.Drawing.SystemColors.Control
		Me.frame_pressure_offsets.Controls.Add(Me._checkP_OffSet_0)
		Me.frame_pressure_offsets.Controls.Add(Me._txtP_OffSet_0)
		Me.frame_pressure_offsets.Controls.Add(Me._cboUnit_P_OffSet_0)
		Me.frame_pressure_offsets.Controls.Add(Me._txtP_OffSet_1)
		Me.frame_pressure_offsets.Controls.Add(Me._cboUnit_P_OffSet_1)
		Me.frame_pressure_offsets.Controls.Add(Me._lblP_OffSet_0)
		Me.frame_pressure_offsets.Controls.Add(Me._lblP_OffSet_1)
		Me.frame_pressure_offsets.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frame_pressure_offsets.Location = New System.Drawing.Point(4, 28)
		Me.frame_pressure_offsets.Name = "frame_pressure_offsets"
		Me.frame_pressure_offsets.Padding = New System.Windows.Forms.Padding(0)
		Me.frame_pressure_offsets.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frame_pressure_offsets.Size = New System.Drawing.Size(240, 73)
		Me.frame_pressure_offsets.TabIndex = 0
		Me.frame_pressure_offsets.TabStop = False
		Me.frame_pressure_offsets.Text = "Offsets"
		'
		'_checkP_OffSet_0
		'
		Me._checkP_OffSet_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkP_OffSet_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkP_OffSet_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkP_OffSet_0.Location = New System.Drawing.Point(189, 16)
		Me._checkP_OffSet_0.Name = "_checkP_OffSet_0"
		Me._checkP_OffSet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkP_OffSet_0.Size = New System.Drawing.Size(50, 19)
		Me._checkP_OffSet_0.TabIndex = 5
		Me._checkP_OffSet_0.Text = "auto"
		Me._checkP_OffSet_0.UseVisualStyleBackColor = False
		'
		'_txtP_OffSet_0
		'
		Me._txtP_OffSet_0.AcceptsReturn = True
		Me._txtP_OffSet_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtP_OffSet_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtP_OffSet_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtP_OffSet_0.Location = New System.Drawing.Point(51, 16)
		Me._txtP_OffSet_0.MaxLength = 0
		Me._txtP_OffSet_0.Name = "_txtP_OffSet_0"
		Me._txtP_OffSet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtP_OffSet_0.Size = New System.Drawing.Size(65, 20)
		Me._txtP_OffSet_0.TabIndex = 1
		'
		'_cboUnit_P_OffSet_0
		'
		Me._cboUnit_P_OffSet_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_P_OffSet_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_P_OffSet_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_P_OffSet_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_P_OffSet_0.Items.AddRange(New Object() {"0.00", "%"})
		Me._cboUnit_P_OffSet_0.Location = New System.Drawing.Point(119, 16)
		Me._cboUnit_P_OffSet_0.Name = "_cboUnit_P_OffSet_0"
		Me._cboUnit_P_OffSet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_P_OffSet_0.Size = New System.Drawing.Size(65, 21)
		Me._cboUnit_P_OffSet_0.TabIndex = 3
		'
		'_txtP_OffSet_1
		'
		Me._txtP_OffSet_1.AcceptsReturn = True
		Me._txtP_OffSet_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtP_OffSet_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtP_OffSet_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtP_OffSet_1.Location = New System.Drawing.Point(51, 41)
		Me._txtP_OffSet_1.MaxLength = 0
		Me._txtP_OffSet_1.Name = "_txtP_OffSet_1"
		Me._txtP_OffSet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtP_OffSet_1.Size = New System.Drawing.Size(65, 20)
		Me._txtP_OffSet_1.TabIndex = 2
		'
		'_cboUnit_P_OffSet_1
		'
		Me._cboUnit_P_OffSet_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_P_OffSet_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_P_OffSet_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_P_OffSet_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_P_OffSet_1.Items.AddRange(New Object() {"0.00", "%"})
		Me._cboUnit_P_OffSet_1.Location = New System.Drawing.Point(119, 40)
		Me._cboUnit_P_OffSet_1.Name = "_cboUnit_P_OffSet_1"
		Me._cboUnit_P_OffSet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_P_OffSet_1.Size = New System.Drawing.Size(65, 21)
		Me._cboUnit_P_OffSet_1.TabIndex = 4
		'
		'_lblP_OffSet_0
		'
		Me._lblP_OffSet_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblP_OffSet_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblP_OffSet_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblP_OffSet_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblP_OffSet_0.Location = New System.Drawing.Point(8, 18)
		Me._lblP_OffSet_0.Name = "_lblP_OffSet_0"
		Me._lblP_OffSet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblP_OffSet_0.Size = New System.Drawing.Size(49, 17)
		Me._lblP_OffSet_0.TabIndex = 6
		Me._lblP_OffSet_0.Text = "P1 offset"
		'
		'_lblP_OffSet_1
		'
		Me._lblP_OffSet_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblP_OffSet_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblP_OffSet_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblP_OffSet_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblP_OffSet_1.Location = New System.Drawing.Point(8, 42)
		Me._lblP_OffSet_1.Name = "_lblP_OffSet_1"
		Me._lblP_OffSet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblP_OffSet_1.Size = New System.Drawing.Size(49, 17)
		Me._lblP_OffSet_1.TabIndex = 7
		Me._lblP_OffSet_1.Text = "P2 offset"
		'
		'frame_results
		'
		Me.frame_results.BackColor = System.Drawing.SystemColors.Control
		Me.frame_results.Controls.Add(Me.cmdPressure)
		Me.frame_results.Controls.Add(Me._txtP_Moy_1)
		Me.frame_results.Controls.Add(Me._cboUnit_P_Moy_1)
		Me.frame_results.Controls.Add(Me._txtP_Moy_0)
		Me.frame_results.Controls.Add(Me._cboUnit_P_Moy_0)
		Me.frame_results.Controls.Add(Me._lblP_PMoy_1)
		Me.frame_results.Controls.Add(Me._lblP_PMoy_0)
		Me.frame_results.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frame_results.Location = New System.Drawing.Point(248, 216)
		Me.frame_results.Name = "frame_results"
		Me.frame_results.Padding = New System.Windows.Forms.Padding(0)
		Me.frame_results.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frame_results.Size = New System.Drawing.Size(225, 105)
		Me.frame_results.TabIndex = 60
		Me.frame_results.TabStop = False
		Me.frame_results.Text = "Results"
		'
		'cmdPressure
		'
		Me.cmdPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPressure.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPressure.Location = New System.Drawing.Point(56, 72)
		Me.cmdPressure.Name = "cmdPressure"
		Me.cmdPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPressure.Size = New System.Drawing.Size(121, 25)
		Me.cmdPressure.TabIndex = 67
		Me.cmdPressure.Text = "calculate"
		Me.cmdPressure.UseVisualStyleBackColor = False
		'
		'_txtP_Moy_1
		'
		Me._txtP_Moy_1.AcceptsReturn = True
		Me._txtP_Moy_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtP_Moy_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtP_Moy_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtP_Moy_1.Location = New System.Drawing.Point(92, 38)
		Me._txtP_Moy_1.MaxLength = 0
		Me._txtP_Moy_1.Name = "_txtP_Moy_1"
		Me._txtP_Moy_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtP_Moy_1.Size = New System.Drawing.Size(61, 20)
		Me._txtP_Moy_1.TabIndex = 64
		'
		'_cboUnit_P_Moy_1
		'
		Me._cboUnit_P_Moy_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_P_Moy_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_P_Moy_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_P_Moy_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_P_Moy_1.Items.AddRange(New Object() {"0.00", "%"})
		Me._cboUnit_P_Moy_1.Location = New System.Drawing.Point(156, 37)
		Me._cboUnit_P_Moy_1.Name = "_cboUnit_P_Moy_1"
		Me._cboUnit_P_Moy_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_P_Moy_1.Size = New System.Drawing.Size(61, 21)
		Me._cboUnit_P_Moy_1.TabIndex = 66
		'
		'_txtP_Moy_0
		'
		Me._txtP_Moy_0.AcceptsReturn = True
		Me._txtP_Moy_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtP_Moy_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtP_Moy_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtP_Moy_0.Location = New System.Drawing.Point(92, 17)
		Me._txtP_Moy_0.MaxLength = 0
		Me._txtP_Moy_0.Name = "_txtP_Moy_0"
		Me._txtP_Moy_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtP_Moy_0.Size = New System.Drawing.Size(61, 20)
		Me._txtP_Moy_0.TabIndex = 63
		'
		'_cboUnit_P_Moy_0
		'
		Me._cboUnit_P_Moy_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_P_Moy_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_P_Moy_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_P_Moy_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._cboUnit_P_Moy_0.Items.AddRange(New Object() {"0.00", "%"})
		Me._cboUnit_P_Moy_0.Location = New System.Drawing.Point(156, 16)
		Me._cboUnit_P_Moy_0.Name = "_cboUnit_P_Moy_0"
		Me._cboUnit_P_Moy_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_P_Moy_0.Size = New System.Drawing.Size(61, 21)
		Me._cboUnit_P_Moy_0.TabIndex = 65
		'
		'_lblP_PMoy_1
		'
		Me._lblP_PMoy_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblP_PMoy_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblP_PMoy_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblP_PMoy_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblP_PMoy_1.Location = New System.Drawing.Point(8, 41)
		Me._lblP_PMoy_1.Name = "_lblP_PMoy_1"
		Me._lblP_PMoy_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblP_PMoy_1.Size = New System.Drawing.Size(85, 17)
		Me._lblP_PMoy_1.TabIndex = 62
		Me._lblP_PMoy_1.Text = "P2 - offset"
		'
		'_lblP_PMoy_0
		'
		Me._lblP_PMoy_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblP_PMoy_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblP_PMoy_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblP_PMoy_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblP_PMoy_0.Location = New System.Drawing.Point(8, 21)
		Me._lblP_PMoy_0.Name = "_lblP_PMoy_0"
		Me._lblP_PMoy_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblP_PMoy_0.Size = New System.Drawing.Size(85, 17)
		Me._lblP_PMoy_0.TabIndex = 61
		Me._lblP_PMoy_0.Text = "P down - offset"
		'
		'FrameTime
		'
		Me.FrameTime.BackColor = System.Drawing.SystemColors.Control
		Me.FrameTime.Controls.Add(Me._OptionP_Auto_DP_1)
		Me.FrameTime.Controls.Add(Me._OptionP_Auto_DP_0)
		Me.FrameTime.Controls.Add(Me.txtTime_Shift)
		Me.FrameTime.Controls.Add(Me.cboUnit_Time_Shift)
		Me.FrameTime.Controls.Add(Me.cboUnit_Time)
		Me.FrameTime.Controls.Add(Me.txtFinalT)
		Me.FrameTime.Controls.Add(Me.txtInitialT)
		Me.FrameTime.Controls.Add(Me.cboUnit_Auto_DP)
		Me.FrameTime.Controls.Add(Me.txtAuto_DP)
		Me.FrameTime.Controls.Add(Me.checkAuto_Interval)
		Me.FrameTime.Controls.Add(Me.cmdFinalTFromData)
		Me.FrameTime.Controls.Add(Me.lblTimeShift)
		Me.FrameTime.Controls.Add(Me.LabelFinalTFromRecord)
		Me.FrameTime.Controls.Add(Me.lblFinalTime)
		Me.FrameTime.Controls.Add(Me.lblInitTime)
		Me.FrameTime.Controls.Add(Me.lbl_AutoDP)
		Me.FrameTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameTime.Location = New System.Drawing.Point(4, 192)
		Me.FrameTime.Name = "FrameTime"
		Me.FrameTime.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameTime.Size = New System.Drawing.Size(240, 193)
		Me.FrameTime.TabIndex = 12
		Me.FrameTime.TabStop = False
		Me.FrameTime.Text = "time interval"
		'
		'_OptionP_Auto_DP_1
		'
		Me._OptionP_Auto_DP_1.BackColor = System.Drawing.SystemColors.Control
		Me._OptionP_Auto_DP_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionP_Auto_DP_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionP_Auto_DP_1.Location = New System.Drawing.Point(96, 72)
		Me._OptionP_Auto_DP_1.Name = "_OptionP_Auto_DP_1"
		Me._OptionP_Auto_DP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionP_Auto_DP_1.Size = New System.Drawing.Size(61, 17)
		Me._OptionP_Auto_DP_1.TabIndex = 18
		Me._OptionP_Auto_DP_1.TabStop = True
		Me._OptionP_Auto_DP_1.Text = "P up"
		Me._OptionP_Auto_DP_1.UseVisualStyleBackColor = False
		'
		'_OptionP_Auto_DP_0
		'
		Me._OptionP_Auto_DP_0.BackColor = System.Drawing.SystemColors.Control
		Me._OptionP_Auto_DP_0.Checked = True
		Me._OptionP_Auto_DP_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionP_Auto_DP_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionP_Auto_DP_0.Location = New System.Drawing.Point(28, 72)
		Me._OptionP_Auto_DP_0.Name = "_OptionP_Auto_DP_0"
		Me._OptionP_Auto_DP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionP_Auto_DP_0.Size = New System.Drawing.Size(61, 17)
		Me._OptionP_Auto_DP_0.TabIndex = 17
		Me._OptionP_Auto_DP_0.TabStop = True
		Me._OptionP_Auto_DP_0.Text = "P down"
		Me._OptionP_Auto_DP_0.UseVisualStyleBackColor = False
		'
		'txtTime_Shift
		'
		Me.txtTime_Shift.AcceptsReturn = True
		Me.txtTime_Shift.BackColor = System.Drawing.SystemColors.Window
		Me.txtTime_Shift.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTime_Shift.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTime_Shift.Location = New System.Drawing.Point(76, 160)
		Me.txtTime_Shift.MaxLength = 0
		Me.txtTime_Shift.Name = "txtTime_Shift"
		Me.txtTime_Shift.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTime_Shift.Size = New System.Drawing.Size(65, 20)
		Me.txtTime_Shift.TabIndex = 27
		Me.txtTime_Shift.Text = "Text1"
		'
		'cboUnit_Time_Shift
		'
		Me.cboUnit_Time_Shift.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Time_Shift.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Time_Shift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Time_Shift.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Time_Shift.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_Time_Shift.Location = New System.Drawing.Point(144, 160)
		Me.cboUnit_Time_Shift.Name = "cboUnit_Time_Shift"
		Me.cboUnit_Time_Shift.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Time_Shift.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Time_Shift.TabIndex = 28
		'
		'cboUnit_Time
		'
		Me.cboUnit_Time.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Time.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Time.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Time.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Time.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_Time.Location = New System.Drawing.Point(148, 112)
		Me.cboUnit_Time.Name = "cboUnit_Time"
		Me.cboUnit_Time.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Time.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Time.TabIndex = 23
		'
		'txtFinalT
		'
		Me.txtFinalT.AcceptsReturn = True
		Me.txtFinalT.BackColor = System.Drawing.SystemColors.Window
		Me.txtFinalT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFinalT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFinalT.Location = New System.Drawing.Point(76, 112)
		Me.txtFinalT.MaxLength = 0
		Me.txtFinalT.Name = "txtFinalT"
		Me.txtFinalT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFinalT.Size = New System.Drawing.Size(65, 20)
		Me.txtFinalT.TabIndex = 22
		Me.txtFinalT.Text = "Text1"
		'
		'cboUnit_Auto_DP
		'
		Me.cboUnit_Auto_DP.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Auto_DP.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Auto_DP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Auto_DP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Auto_DP.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_Auto_DP.Location = New System.Drawing.Point(96, 48)
		Me.cboUnit_Auto_DP.Name = "cboUnit_Auto_DP"
		Me.cboUnit_Auto_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Auto_DP.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Auto_DP.TabIndex = 16
		'
		'txtAuto_DP
		'
		Me.txtAuto_DP.AcceptsReturn = True
		Me.txtAuto_DP.BackColor = System.Drawing.SystemColors.Window
		Me.txtAuto_DP.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAuto_DP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAuto_DP.Location = New System.Drawing.Point(48, 48)
		Me.txtAuto_DP.MaxLength = 0
		Me.txtAuto_DP.Name = "txtAuto_DP"
		Me.txtAuto_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAuto_DP.Size = New System.Drawing.Size(41, 20)
		Me.txtAuto_DP.TabIndex = 15
		Me.txtAuto_DP.Text = "Text1"
		'
		'cmdFinalTFromData
		'
		Me.cmdFinalTFromData.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFinalTFromData.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFinalTFromData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFinalTFromData.Location = New System.Drawing.Point(80, 136)
		Me.cmdFinalTFromData.Name = "cmdFinalTFromData"
		Me.cmdFinalTFromData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFinalTFromData.Size = New System.Drawing.Size(17, 13)
		Me.cmdFinalTFromData.TabIndex = 24
		Me.cmdFinalTFromData.UseVisualStyleBackColor = False
		'
		'lblTimeShift
		'
		Me.lblTimeShift.BackColor = System.Drawing.SystemColors.Control
		Me.lblTimeShift.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTimeShift.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTimeShift.Location = New System.Drawing.Point(16, 160)
		Me.lblTimeShift.Name = "lblTimeShift"
		Me.lblTimeShift.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTimeShift.Size = New System.Drawing.Size(57, 17)
		Me.lblTimeShift.TabIndex = 26
		Me.lblTimeShift.Text = "time shift"
		'
		'LabelFinalTFromRecord
		'
		Me.LabelFinalTFromRecord.BackColor = System.Drawing.SystemColors.Control
		Me.LabelFinalTFromRecord.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelFinalTFromRecord.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelFinalTFromRecord.Location = New System.Drawing.Point(108, 136)
		Me.LabelFinalTFromRecord.Name = "LabelFinalTFromRecord"
		Me.LabelFinalTFromRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelFinalTFromRecord.Size = New System.Drawing.Size(105, 17)
		Me.LabelFinalTFromRecord.TabIndex = 25
		Me.LabelFinalTFromRecord.Text = "final time from record"
		'
		'lblFinalTime
		'
		Me.lblFinalTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblFinalTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFinalTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFinalTime.Location = New System.Drawing.Point(88, 96)
		Me.lblFinalTime.Name = "lblFinalTime"
		Me.lblFinalTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFinalTime.Size = New System.Drawing.Size(45, 17)
		Me.lblFinalTime.TabIndex = 20
		Me.lblFinalTime.Text = "final time"
		'
		'lblInitTime
		'
		Me.lblInitTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblInitTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInitTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInitTime.Location = New System.Drawing.Point(12, 96)
		Me.lblInitTime.Name = "lblInitTime"
		Me.lblInitTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInitTime.Size = New System.Drawing.Size(49, 17)
		Me.lblInitTime.TabIndex = 19
		Me.lblInitTime.Text = "initial time"
		'
		'lbl_AutoDP
		'
		Me.lbl_AutoDP.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_AutoDP.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_AutoDP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_AutoDP.Location = New System.Drawing.Point(16, 48)
		Me.lbl_AutoDP.Name = "lbl_AutoDP"
		Me.lbl_AutoDP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_AutoDP.Size = New System.Drawing.Size(26, 14)
		Me.lbl_AutoDP.TabIndex = 14
		Me.lbl_AutoDP.Text = "DP"
		'
		'FrameDataAveraging
		'
		Me.FrameDataAveraging.BackColor = System.Drawing.SystemColors.Control
		Me.FrameDataAveraging.Controls.Add(Me.txt_NbPtsMoy)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_0)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_1)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_2)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_1)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_3)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_4)
		Me.FrameDataAveraging.Controls.Add(Me.checkAverage)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_2)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_0)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_3)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_4)
		Me.FrameDataAveraging.Controls.Add(Me.cboUnit_Average_Tps)
		Me.FrameDataAveraging.Controls.Add(Me.LabelPaverage)
		Me.FrameDataAveraging.Controls.Add(Me.lbl_NbPtsMoy)
		Me.FrameDataAveraging.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameDataAveraging.Location = New System.Drawing.Point(248, 0)
		Me.FrameDataAveraging.Name = "FrameDataAveraging"
		Me.FrameDataAveraging.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameDataAveraging.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameDataAveraging.Size = New System.Drawing.Size(225, 213)
		Me.FrameDataAveraging.TabIndex = 29
		Me.FrameDataAveraging.TabStop = False
		Me.FrameDataAveraging.Text = "data averaging"
		'
		'txt_NbPtsMoy
		'
		Me.txt_NbPtsMoy.AcceptsReturn = True
		Me.txt_NbPtsMoy.BackColor = System.Drawing.SystemColors.Window
		Me.txt_NbPtsMoy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_NbPtsMoy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_NbPtsMoy.Location = New System.Drawing.Point(184, 188)
		Me.txt_NbPtsMoy.MaxLength = 0
		Me.txt_NbPtsMoy.Name = "txt_NbPtsMoy"
		Me.txt_NbPtsMoy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_NbPtsMoy.Size = New System.Drawing.Size(33, 20)
		Me.txt_NbPtsMoy.TabIndex = 59
		Me.txt_NbPtsMoy.Text = "0"
		'
		'_FrameAverage_Tps_0
		'
		Me._FrameAverage_Tps_0.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_0.Controls.Add(Me._txtAverage_Tps_0)
		Me._FrameAverage_Tps_0.Controls.Add(Me._LabelAverage_Tps_0)
		Me._FrameAverage_Tps_0.Controls.Add(Me._Label_Inf_t_Sup_0)
		Me._FrameAverage_Tps_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_0.Location = New System.Drawing.Point(20, 44)
		Me._FrameAverage_Tps_0.Name = "_FrameAverage_Tps_0"
		Me._FrameAverage_Tps_0.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_0.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_0.TabIndex = 32
		Me._FrameAverage_Tps_0.TabStop = False
		'
		'_txtAverage_Tps_0
		'
		Me._txtAverage_Tps_0.AcceptsReturn = True
		Me._txtAverage_Tps_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_0.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_0.MaxLength = 0
		Me._txtAverage_Tps_0.Name = "_txtAverage_Tps_0"
		Me._txtAverage_Tps_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_0.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_0.TabIndex = 35
		Me._txtAverage_Tps_0.Text = "Text1"
		'
		'_LabelAverage_Tps_0
		'
		Me._LabelAverage_Tps_0.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_0.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_0.Name = "_LabelAverage_Tps_0"
		Me._LabelAverage_Tps_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_0.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_0.TabIndex = 33
		Me._LabelAverage_Tps_0.Text = "0"
		Me._LabelAverage_Tps_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label_Inf_t_Sup_0
		'
		Me._Label_Inf_t_Sup_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_0.Location = New System.Drawing.Point(51, 9)
		Me._Label_Inf_t_Sup_0.Name = "_Label_Inf_t_Sup_0"
		Me._Label_Inf_t_Sup_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_0.Size = New System.Drawing.Size(28, 17)
		Me._Label_Inf_t_Sup_0.TabIndex = 34
		Me._Label_Inf_t_Sup_0.Text = "< t <"
		'
		'_FrameAverage_Tps_1
		'
		Me._FrameAverage_Tps_1.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_1.Controls.Add(Me._txtAverage_Tps_1)
		Me._FrameAverage_Tps_1.Controls.Add(Me._Label_Inf_t_Sup_1)
		Me._FrameAverage_Tps_1.Controls.Add(Me._LabelAverage_Tps_1)
		Me._FrameAverage_Tps_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_1.Location = New System.Drawing.Point(20, 68)
		Me._FrameAverage_Tps_1.Name = "_FrameAverage_Tps_1"
		Me._FrameAverage_Tps_1.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_1.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_1.TabIndex = 37
		Me._FrameAverage_Tps_1.TabStop = False
		'
		'_txtAverage_Tps_1
		'
		Me._txtAverage_Tps_1.AcceptsReturn = True
		Me._txtAverage_Tps_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_1.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_1.MaxLength = 0
		Me._txtAverage_Tps_1.Name = "_txtAverage_Tps_1"
		Me._txtAverage_Tps_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_1.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_1.TabIndex = 40
		Me._txtAverage_Tps_1.Text = "Text1"
		'
		'_Label_Inf_t_Sup_1
		'
		Me._Label_Inf_t_Sup_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_1.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_1.Name = "_Label_Inf_t_Sup_1"
		Me._Label_Inf_t_Sup_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_1.Size = New System.Drawing.Size(28, 17)
		Me._Label_Inf_t_Sup_1.TabIndex = 38
		Me._Label_Inf_t_Sup_1.Text = "< t <"
		'
		'_LabelAverage_Tps_1
		'
		Me._LabelAverage_Tps_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_1.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_1.Name = "_LabelAverage_Tps_1"
		Me._LabelAverage_Tps_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_1.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_1.TabIndex = 39
		Me._LabelAverage_Tps_1.Text = "0"
		Me._LabelAverage_Tps_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_FrameAverage_Tps_2
		'
		Me._FrameAverage_Tps_2.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_2.Controls.Add(Me._txtAverage_Tps_2)
		Me._FrameAverage_Tps_2.Controls.Add(Me._LabelAverage_Tps_2)
		Me._FrameAverage_Tps_2.Controls.Add(Me._Label_Inf_t_Sup_2)
		Me._FrameAverage_Tps_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_2.Location = New System.Drawing.Point(20, 92)
		Me._FrameAverage_Tps_2.Name = "_FrameAverage_Tps_2"
		Me._FrameAverage_Tps_2.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_2.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_2.TabIndex = 42
		Me._FrameAverage_Tps_2.TabStop = False
		'
		'_txtAverage_Tps_2
		'
		Me._txtAverage_Tps_2.AcceptsReturn = True
		Me._txtAverage_Tps_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_2.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_2.MaxLength = 0
		Me._txtAverage_Tps_2.Name = "_txtAverage_Tps_2"
		Me._txtAverage_Tps_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_2.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_2.TabIndex = 45
		Me._txtAverage_Tps_2.Text = "Text1"
		'
		'_LabelAverage_Tps_2
		'
		Me._LabelAverage_Tps_2.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_2.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_2.Name = "_LabelAverage_Tps_2"
		Me._LabelAverage_Tps_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_2.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_2.TabIndex = 43
		Me._LabelAverage_Tps_2.Text = "0"
		Me._LabelAverage_Tps_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label_Inf_t_Sup_2
		'
		Me._Label_Inf_t_Sup_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_2.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_2.Name = "_Label_Inf_t_Sup_2"
		Me._Label_Inf_t_Sup_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_2.Size = New System.Drawing.Size(28, 17)
		Me._Label_Inf_t_Sup_2.TabIndex = 44
		Me._Label_Inf_t_Sup_2.Text = "< t <"
		'
		'_txtAverage_nb_1
		'
		Me._txtAverage_nb_1.AcceptsReturn = True
		Me._txtAverage_nb_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_1.Location = New System.Drawing.Point(176, 72)
		Me._txtAverage_nb_1.MaxLength = 0
		Me._txtAverage_nb_1.Name = "_txtAverage_nb_1"
		Me._txtAverage_nb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_1.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_1.TabIndex = 41
		Me._txtAverage_nb_1.Text = "Text1"
		'
		'_txtAverage_nb_3
		'
		Me._txtAverage_nb_3.AcceptsReturn = True
		Me._txtAverage_nb_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_3.Location = New System.Drawing.Point(176, 120)
		Me._txtAverage_nb_3.MaxLength = 0
		Me._txtAverage_nb_3.Name = "_txtAverage_nb_3"
		Me._txtAverage_nb_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_3.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_3.TabIndex = 51
		Me._txtAverage_nb_3.Text = "Text1"
		'
		'_txtAverage_nb_4
		'
		Me._txtAverage_nb_4.AcceptsReturn = True
		Me._txtAverage_nb_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_4.Location = New System.Drawing.Point(176, 144)
		Me._txtAverage_nb_4.MaxLength = 0
		Me._txtAverage_nb_4.Name = "_txtAverage_nb_4"
		Me._txtAverage_nb_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_4.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_4.TabIndex = 56
		Me._txtAverage_nb_4.Text = "Text1"
		'
		'checkAverage
		'
		Me.checkAverage.BackColor = System.Drawing.SystemColors.Control
		Me.checkAverage.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkAverage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkAverage.Location = New System.Drawing.Point(20, 20)
		Me.checkAverage.Name = "checkAverage"
		Me.checkAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkAverage.Size = New System.Drawing.Size(125, 17)
		Me.checkAverage.TabIndex = 30
		Me.checkAverage.Text = "average over n data"
		Me.checkAverage.UseVisualStyleBackColor = False
		'
		'_txtAverage_nb_2
		'
		Me._txtAverage_nb_2.AcceptsReturn = True
		Me._txtAverage_nb_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_2.Location = New System.Drawing.Point(176, 96)
		Me._txtAverage_nb_2.MaxLength = 0
		Me._txtAverage_nb_2.Name = "_txtAverage_nb_2"
		Me._txtAverage_nb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_2.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_2.TabIndex = 46
		Me._txtAverage_nb_2.Text = "Text1"
		'
		'_txtAverage_nb_0
		'
		Me._txtAverage_nb_0.AcceptsReturn = True
		Me._txtAverage_nb_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_0.Location = New System.Drawing.Point(176, 48)
		Me._txtAverage_nb_0.MaxLength = 0
		Me._txtAverage_nb_0.Name = "_txtAverage_nb_0"
		Me._txtAverage_nb_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_0.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_0.TabIndex = 36
		Me._txtAverage_nb_0.Text = "Text1"
		'
		'_FrameAverage_Tps_3
		'
		Me._FrameAverage_Tps_3.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_3.Controls.Add(Me._txtAverage_Tps_3)
		Me._FrameAverage_Tps_3.Controls.Add(Me._LabelAverage_Tps_3)
		Me._FrameAverage_Tps_3.Controls.Add(Me._Label_Inf_t_Sup_3)
		Me._FrameAverage_Tps_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_3.Location = New System.Drawing.Point(20, 112)
		Me._FrameAverage_Tps_3.Name = "_FrameAverage_Tps_3"
		Me._FrameAverage_Tps_3.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_3.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_3.TabIndex = 47
		Me._FrameAverage_Tps_3.TabStop = False
		'
		'_txtAverage_Tps_3
		'
		Me._txtAverage_Tps_3.AcceptsReturn = True
		Me._txtAverage_Tps_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_3.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_3.MaxLength = 0
		Me._txtAverage_Tps_3.Name = "_txtAverage_Tps_3"
		Me._txtAverage_Tps_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_3.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_3.TabIndex = 50
		Me._txtAverage_Tps_3.Text = "Text1"
		'
		'_LabelAverage_Tps_3
		'
		Me._LabelAverage_Tps_3.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_3.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_3.Name = "_LabelAverage_Tps_3"
		Me._LabelAverage_Tps_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_3.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_3.TabIndex = 48
		Me._LabelAverage_Tps_3.Text = "0"
		Me._LabelAverage_Tps_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label_Inf_t_Sup_3
		'
		Me._Label_Inf_t_Sup_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_3.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_3.Name = "_Label_Inf_t_Sup_3"
		Me._Label_Inf_t_Sup_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_3.Size = New System.Drawing.Size(28, 17)
		Me._Label_Inf_t_Sup_3.TabIndex = 49
		Me._Label_Inf_t_Sup_3.Text = "< t <"
		'
		'_FrameAverage_Tps_4
		'
		Me._FrameAverage_Tps_4.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_4.Controls.Add(Me._txtAverage_Tps_4)
		Me._FrameAverage_Tps_4.Controls.Add(Me._Label_Inf_t_Sup_4)
		Me._FrameAverage_Tps_4.Controls.Add(Me._LabelAverage_Tps_4)
		Me._FrameAverage_Tps_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_4.Location = New System.Drawing.Point(20, 136)
		Me._FrameAverage_Tps_4.Name = "_FrameAverage_Tps_4"
		Me._FrameAverage_Tps_4.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_4.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_4.TabIndex = 52
		Me._FrameAverage_Tps_4.TabStop = False
		'
		'_txtAverage_Tps_4
		'
		Me._txtAverage_Tps_4.AcceptsReturn = True
		Me._txtAverage_Tps_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_4.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_4.MaxLength = 0
		Me._txtAverage_Tps_4.Name = "_txtAverage_Tps_4"
		Me._txtAverage_Tps_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_4.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_4.TabIndex = 55
		Me._txtAverage_Tps_4.Text = "Text1"
		'
		'_Label_Inf_t_Sup_4
		'
		Me._Label_Inf_t_Sup_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_4.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_4.Name = "_Label_Inf_t_Sup_4"
		Me._Label_Inf_t_Sup_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_4.Size = New System.Drawing.Size(28, 17)
		Me._Label_Inf_t_Sup_4.TabIndex = 53
		Me._Label_Inf_t_Sup_4.Text = "< t <"
		'
		'_LabelAverage_Tps_4
		'
		Me._LabelAverage_Tps_4.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_4.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_4.Name = "_LabelAverage_Tps_4"
		Me._LabelAverage_Tps_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_4.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_4.TabIndex = 54
		Me._LabelAverage_Tps_4.Text = "0"
		Me._LabelAverage_Tps_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cboUnit_Average_Tps
		'
		Me.cboUnit_Average_Tps.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Average_Tps.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Average_Tps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Average_Tps.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Average_Tps.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_Average_Tps.Location = New System.Drawing.Point(152, 16)
		Me.cboUnit_Average_Tps.Name = "cboUnit_Average_Tps"
		Me.cboUnit_Average_Tps.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Average_Tps.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Average_Tps.TabIndex = 31
		'
		'LabelPaverage
		'
		Me.LabelPaverage.BackColor = System.Drawing.SystemColors.Control
		Me.LabelPaverage.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelPaverage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelPaverage.Location = New System.Drawing.Point(4, 172)
		Me.LabelPaverage.Name = "LabelPaverage"
		Me.LabelPaverage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelPaverage.Size = New System.Drawing.Size(213, 17)
		Me.LabelPaverage.TabIndex = 57
		Me.LabelPaverage.Text = "data average values before initial time."
		'
		'lbl_NbPtsMoy
		'
		Me.lbl_NbPtsMoy.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_NbPtsMoy.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_NbPtsMoy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_NbPtsMoy.Location = New System.Drawing.Point(4, 188)
		Me.lbl_NbPtsMoy.Name = "lbl_NbPtsMoy"
		Me.lbl_NbPtsMoy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_NbPtsMoy.Size = New System.Drawing.Size(173, 17)
		Me.lbl_NbPtsMoy.TabIndex = 58
		Me.lbl_NbPtsMoy.Text = "averaging over n points"
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(520, 32)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(81, 33)
		Me.cmdValidate.TabIndex = 71
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'lblWarning
		'
		Me.lblWarning.BackColor = System.Drawing.Color.Transparent
		Me.lblWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblWarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblWarning.Location = New System.Drawing.Point(80, 8)
		Me.lblWarning.Name = "lblWarning"
		Me.lblWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning.Size = New System.Drawing.Size(85, 19)
		Me.lblWarning.TabIndex = 72
		Me.lblWarning.Text = "No raw data"
		Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmPERM_Pressure_Edit
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(480, 392)
		Me.Controls.Add(Me.Frame_DP)
		Me.Controls.Add(Me.frame_correction_Atm)
		Me.Controls.Add(Me.frame_pressure_offsets)
		Me.Controls.Add(Me.frame_results)
		Me.Controls.Add(Me.FrameTime)
		Me.Controls.Add(Me.FrameDataAveraging)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.lblWarning)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPERM_Pressure_Edit"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "92"
		Me.Text = "data editing"
		Me.Frame_DP.ResumeLayout(False)
		Me.frame_correction_Atm.ResumeLayout(False)
		Me.frame_correction_Atm.PerformLayout()
		Me.frame_pressure_offsets.ResumeLayout(False)
		Me.frame_pressure_offsets.PerformLayout()
		Me.frame_results.ResumeLayout(False)
		Me.frame_results.PerformLayout()
		Me.FrameTime.ResumeLayout(False)
		Me.FrameTime.PerformLayout()
		Me.FrameDataAveraging.ResumeLayout(False)
		Me.FrameDataAveraging.PerformLayout()
		Me._FrameAverage_Tps_0.ResumeLayout(False)
		Me._FrameAverage_Tps_0.PerformLayout()
		Me._FrameAverage_Tps_1.ResumeLayout(False)
		Me._FrameAverage_Tps_1.PerformLayout()
		Me._FrameAverage_Tps_2.ResumeLayout(False)
		Me._FrameAverage_Tps_2.PerformLayout()
		Me._FrameAverage_Tps_3.ResumeLayout(False)
		Me._FrameAverage_Tps_3.PerformLayout()
		Me._FrameAverage_Tps_4.ResumeLayout(False)
		Me._FrameAverage_Tps_4.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
