Partial Class frmTPF_DataPoints
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.frameCorrections = New System.Windows.Forms.GroupBox
		Me.cmdCor_QVol = New System.Windows.Forms.Button
		Me.cmdCor_Offsets = New System.Windows.Forms.Button
		Me.FrameFit_Edit = New System.Windows.Forms.GroupBox
		Me.cmdremove = New System.Windows.Forms.Button
		Me.cmdFit = New System.Windows.Forms.Button
		Me.cboFit_Type = New System.Windows.Forms.ComboBox
		Me.cmdEditPoints = New System.Windows.Forms.Button
		Me.cmdLoadData = New System.Windows.Forms.Button
		Me.cmdModifyPoints = New System.Windows.Forms.Button
		Me.framerawdata = New System.Windows.Forms.GroupBox
		Me.FrameElectrical = New System.Windows.Forms.GroupBox
		Me._OptionElectrical_2 = New System.Windows.Forms.RadioButton
		Me._OptionElectrical_1 = New System.Windows.Forms.RadioButton
		Me._OptionElectrical_0 = New System.Windows.Forms.RadioButton
		Me._OptionElectrical_3 = New System.Windows.Forms.RadioButton
		Me._OptionElectrical_4 = New System.Windows.Forms.RadioButton
		Me._OptionElectrical_5 = New System.Windows.Forms.RadioButton
		Me.frameEffluents_tubing = New System.Windows.Forms.GroupBox
		Me._OptionVolBalanceTubing_1 = New System.Windows.Forms.RadioButton
		Me._OptionVolBalanceTubing_0 = New System.Windows.Forms.RadioButton
		Me.optionOutlet_Vol_NonRef_tubing = New System.Windows.Forms.RadioButton
		Me.optionOutlet_Vol_Ref_tubing = New System.Windows.Forms.RadioButton
		Me.frameKPhi = New System.Windows.Forms.GroupBox
		Me.cboPcMulti = New System.Windows.Forms.ComboBox
		Me.OptionPcMulti = New System.Windows.Forms.RadioButton
		Me.OptionK = New System.Windows.Forms.RadioButton
		Me.OptionPhi = New System.Windows.Forms.RadioButton
		Me.FramePcCentri = New System.Windows.Forms.GroupBox
		Me.optionPcCentri_Speed_t = New System.Windows.Forms.RadioButton
		Me.optionPcCentri_Sat_Pc = New System.Windows.Forms.RadioButton
		Me.optionPcCentri_Sat_Speed = New System.Windows.Forms.RadioButton
		Me.frameKrpc = New System.Windows.Forms.GroupBox
		Me._OptionPcHysteresis_1 = New System.Windows.Forms.RadioButton
		Me._OptionPcHysteresis_0 = New System.Windows.Forms.RadioButton
		Me.OptionCapPressure = New System.Windows.Forms.RadioButton
		Me.optionKrRef = New System.Windows.Forms.RadioButton
		Me.optionKrNonRef = New System.Windows.Forms.RadioButton
		Me.lblHysteresis = New System.Windows.Forms.Label
		Me.FrameSaturation = New System.Windows.Forms.GroupBox
		Me.cmdSwFromVol = New System.Windows.Forms.Button
		Me.OptionSatMoy = New System.Windows.Forms.RadioButton
		Me.frameProfiles = New System.Windows.Forms.GroupBox
		Me.optionSatInit = New System.Windows.Forms.RadioButton
		Me.OptionPressureProfile_Ref = New System.Windows.Forms.RadioButton
		Me.OptionSatProfile = New System.Windows.Forms.RadioButton
		Me.OptionPressureProfile_NonRef = New System.Windows.Forms.RadioButton
		Me.lblProfile_NonRefFluid = New System.Windows.Forms.Label
		Me.framePressures = New System.Windows.Forms.GroupBox
		Me.OptionIn_Face = New System.Windows.Forms.RadioButton
		Me.optionDPressure = New System.Windows.Forms.RadioButton
		Me.OptionPressure_Inlet = New System.Windows.Forms.RadioButton
		Me.OptionPressure_outlet = New System.Windows.Forms.RadioButton
		Me.frameEffluents = New System.Windows.Forms.GroupBox
		Me._OptionVolBalance_1 = New System.Windows.Forms.RadioButton
		Me._OptionVolBalance_0 = New System.Windows.Forms.RadioButton
		Me.GroupBoxVolumeBalancesteadyState = New System.Windows.Forms.GroupBox
		Me.optionOutlet_GasRate_Pmoy = New System.Windows.Forms.RadioButton
		Me.optionOutlet_Vol_Ref = New System.Windows.Forms.RadioButton
		Me.optionOutlet_Vol_NonRef = New System.Windows.Forms.RadioButton
		Me.optionoutlet_flowrate_Ref = New System.Windows.Forms.RadioButton
		Me.optionOutlet_flowrate_NonRef = New System.Windows.Forms.RadioButton
		Me.FramePcPorousPlate = New System.Windows.Forms.GroupBox
		Me.optionTheoriticalPcPorousPlate = New System.Windows.Forms.RadioButton
		Me.optionIntermediatePcPorousPlate = New System.Windows.Forms.RadioButton
		Me.CheckBoxShowMoreLess = New System.Windows.Forms.CheckBox
		Me.frameCorrections.SuspendLayout()
		Me.FrameFit_Edit.SuspendLayout()
		Me.framerawdata.SuspendLayout()
		Me.FrameElectrical.SuspendLayout()
		Me.frameEffluents_tubing.SuspendLayout()
		Me.frameKPhi.SuspendLayout()
		Me.FramePcCentri.SuspendLayout()
		Me.frameKrpc.SuspendLayout()
		Me.FrameSaturation.SuspendLayout()
		Me.frameProfiles.SuspendLayout()
		Me.framePressures.SuspendLayout()
		Me.frameEffluents.SuspendLayout()
		Me.FramePcPorousPlate.SuspendLayout()
		Me.SuspendLayout()
		'
		'frameCorrections
		'
		Me.frameCorrections.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.frameCorrections.Controls.Add(Me.cmdCor_QVol)
		Me.frameCorrections.Controls.Add(Me.cmdCor_Offsets)
		Me.frameCorrections.ForeColor = System.Drawing.Color.Black
		Me.frameCorrections.Location = New System.Drawing.Point(7, 569)
		Me.frameCorrections.Name = "frameCorrections"
		Me.frameCorrections.Padding = New System.Windows.Forms.Padding(0)
		Me.frameCorrections.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameCorrections.Size = New System.Drawing.Size(246, 49)
		Me.frameCorrections.TabIndex = 1
		Me.frameCorrections.TabStop = False
		Me.frameCorrections.Text = "data corrections"
		'
		'cmdCor_QVol
		'
		Me.cmdCor_QVol.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCor_QVol.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCor_QVol.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCor_QVol.Location = New System.Drawing.Point(8, 22)
		Me.cmdCor_QVol.Name = "cmdCor_QVol"
		Me.cmdCor_QVol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCor_QVol.Size = New System.Drawing.Size(117, 21)
		Me.cmdCor_QVol.TabIndex = 0
		Me.cmdCor_QVol.Text = "volumes / flow rates"
		Me.cmdCor_QVol.UseVisualStyleBackColor = False
		'
		'cmdCor_Offsets
		'
		Me.cmdCor_Offsets.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCor_Offsets.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCor_Offsets.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCor_Offsets.Location = New System.Drawing.Point(152, 22)
		Me.cmdCor_Offsets.Name = "cmdCor_Offsets"
		Me.cmdCor_Offsets.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCor_Offsets.Size = New System.Drawing.Size(69, 21)
		Me.cmdCor_Offsets.TabIndex = 1
		Me.cmdCor_Offsets.Text = "offsets"
		Me.cmdCor_Offsets.UseVisualStyleBackColor = False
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
		Me.FrameFit_Edit.Location = New System.Drawing.Point(7, 638)
		Me.FrameFit_Edit.Name = "FrameFit_Edit"
		Me.FrameFit_Edit.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameFit_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameFit_Edit.Size = New System.Drawing.Size(246, 89)
		Me.FrameFit_Edit.TabIndex = 2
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
		Me.cmdremove.TabIndex = 2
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
		Me.cmdFit.TabIndex = 5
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
		Me.cboFit_Type.TabIndex = 4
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
		Me.cmdEditPoints.TabIndex = 3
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
		Me.cmdLoadData.TabIndex = 0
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
		Me.cmdModifyPoints.TabIndex = 1
		Me.cmdModifyPoints.Text = "view/modify"
		Me.cmdModifyPoints.UseVisualStyleBackColor = False
		'
		'framerawdata
		'
		Me.framerawdata.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.framerawdata.Controls.Add(Me.FrameElectrical)
		Me.framerawdata.Controls.Add(Me.frameEffluents_tubing)
		Me.framerawdata.Controls.Add(Me.frameKPhi)
		Me.framerawdata.Controls.Add(Me.FramePcCentri)
		Me.framerawdata.Controls.Add(Me.frameKrpc)
		Me.framerawdata.Controls.Add(Me.FrameSaturation)
		Me.framerawdata.Controls.Add(Me.frameProfiles)
		Me.framerawdata.Controls.Add(Me.framePressures)
		Me.framerawdata.Controls.Add(Me.frameEffluents)
		Me.framerawdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.framerawdata.ForeColor = System.Drawing.Color.Black
		Me.framerawdata.Location = New System.Drawing.Point(5, 1)
		Me.framerawdata.Name = "framerawdata"
		Me.framerawdata.Padding = New System.Windows.Forms.Padding(0)
		Me.framerawdata.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.framerawdata.Size = New System.Drawing.Size(249, 565)
		Me.framerawdata.TabIndex = 0
		Me.framerawdata.TabStop = False
		Me.framerawdata.Text = "raw data"
		'
		'FrameElectrical
		'
		Me.FrameElectrical.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.FrameElectrical.Controls.Add(Me._OptionElectrical_2)
		Me.FrameElectrical.Controls.Add(Me._OptionElectrical_1)
		Me.FrameElectrical.Controls.Add(Me._OptionElectrical_0)
		Me.FrameElectrical.Controls.Add(Me._OptionElectrical_3)
		Me.FrameElectrical.Controls.Add(Me._OptionElectrical_4)
		Me.FrameElectrical.Controls.Add(Me._OptionElectrical_5)
		Me.FrameElectrical.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.FrameElectrical.ForeColor = System.Drawing.Color.Black
		Me.FrameElectrical.Location = New System.Drawing.Point(8, 500)
		Me.FrameElectrical.Name = "FrameElectrical"
		Me.FrameElectrical.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameElectrical.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameElectrical.Size = New System.Drawing.Size(233, 56)
		Me.FrameElectrical.TabIndex = 9
		Me.FrameElectrical.TabStop = False
		Me.FrameElectrical.Text = "Electrical data"
		'
		'_OptionElectrical_2
		'
		Me._OptionElectrical_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionElectrical_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionElectrical_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptionElectrical_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionElectrical_2.Location = New System.Drawing.Point(162, 16)
		Me._OptionElectrical_2.Name = "_OptionElectrical_2"
		Me._OptionElectrical_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionElectrical_2.Size = New System.Drawing.Size(69, 17)
		Me._OptionElectrical_2.TabIndex = 2
		Me._OptionElectrical_2.TabStop = True
		Me._OptionElectrical_2.Tag = "158"
		Me._OptionElectrical_2.Text = "Rload"
		Me._OptionElectrical_2.UseVisualStyleBackColor = False
		'
		'_OptionElectrical_1
		'
		Me._OptionElectrical_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionElectrical_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionElectrical_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptionElectrical_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionElectrical_1.Location = New System.Drawing.Point(80, 16)
		Me._OptionElectrical_1.Name = "_OptionElectrical_1"
		Me._OptionElectrical_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionElectrical_1.Size = New System.Drawing.Size(81, 17)
		Me._OptionElectrical_1.TabIndex = 1
		Me._OptionElectrical_1.TabStop = True
		Me._OptionElectrical_1.Tag = "157"
		Me._OptionElectrical_1.Text = "saturated"
		Me._OptionElectrical_1.UseVisualStyleBackColor = False
		'
		'_OptionElectrical_0
		'
		Me._OptionElectrical_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionElectrical_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionElectrical_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptionElectrical_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionElectrical_0.Location = New System.Drawing.Point(12, 16)
		Me._OptionElectrical_0.Name = "_OptionElectrical_0"
		Me._OptionElectrical_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionElectrical_0.Size = New System.Drawing.Size(62, 17)
		Me._OptionElectrical_0.TabIndex = 0
		Me._OptionElectrical_0.TabStop = True
		Me._OptionElectrical_0.Tag = "161"
		Me._OptionElectrical_0.Text = "profiles"
		Me._OptionElectrical_0.UseVisualStyleBackColor = False
		'
		'_OptionElectrical_3
		'
		Me._OptionElectrical_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionElectrical_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionElectrical_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptionElectrical_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionElectrical_3.Location = New System.Drawing.Point(12, 32)
		Me._OptionElectrical_3.Name = "_OptionElectrical_3"
		Me._OptionElectrical_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionElectrical_3.Size = New System.Drawing.Size(62, 17)
		Me._OptionElectrical_3.TabIndex = 3
		Me._OptionElectrical_3.TabStop = True
		Me._OptionElectrical_3.Tag = "102"
		Me._OptionElectrical_3.Text = "T°"
		Me._OptionElectrical_3.UseVisualStyleBackColor = False
		'
		'_OptionElectrical_4
		'
		Me._OptionElectrical_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionElectrical_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionElectrical_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptionElectrical_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionElectrical_4.Location = New System.Drawing.Point(80, 32)
		Me._OptionElectrical_4.Name = "_OptionElectrical_4"
		Me._OptionElectrical_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionElectrical_4.Size = New System.Drawing.Size(82, 17)
		Me._OptionElectrical_4.TabIndex = 4
		Me._OptionElectrical_4.TabStop = True
		Me._OptionElectrical_4.Tag = "156"
		Me._OptionElectrical_4.Text = "Vpower"
		Me._OptionElectrical_4.UseVisualStyleBackColor = False
		'
		'_OptionElectrical_5
		'
		Me._OptionElectrical_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionElectrical_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionElectrical_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._OptionElectrical_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionElectrical_5.Location = New System.Drawing.Point(162, 32)
		Me._OptionElectrical_5.Name = "_OptionElectrical_5"
		Me._OptionElectrical_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionElectrical_5.Size = New System.Drawing.Size(69, 17)
		Me._OptionElectrical_5.TabIndex = 5
		Me._OptionElectrical_5.TabStop = True
		Me._OptionElectrical_5.Tag = "159"
		Me._OptionElectrical_5.Text = "current"
		Me._OptionElectrical_5.UseVisualStyleBackColor = False
		'
		'frameEffluents_tubing
		'
		Me.frameEffluents_tubing.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.frameEffluents_tubing.Controls.Add(Me._OptionVolBalanceTubing_1)
		Me.frameEffluents_tubing.Controls.Add(Me._OptionVolBalanceTubing_0)
		Me.frameEffluents_tubing.Controls.Add(Me.optionOutlet_Vol_NonRef_tubing)
		Me.frameEffluents_tubing.Controls.Add(Me.optionOutlet_Vol_Ref_tubing)
		Me.frameEffluents_tubing.ForeColor = System.Drawing.Color.Black
		Me.frameEffluents_tubing.Location = New System.Drawing.Point(8, 17)
		Me.frameEffluents_tubing.Name = "frameEffluents_tubing"
		Me.frameEffluents_tubing.Padding = New System.Windows.Forms.Padding(0)
		Me.frameEffluents_tubing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameEffluents_tubing.Size = New System.Drawing.Size(233, 53)
		Me.frameEffluents_tubing.TabIndex = 0
		Me.frameEffluents_tubing.TabStop = False
		Me.frameEffluents_tubing.Text = "tubing effluents (dead volume)"
		'
		'_OptionVolBalanceTubing_1
		'
		Me._OptionVolBalanceTubing_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionVolBalanceTubing_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionVolBalanceTubing_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionVolBalanceTubing_1.Location = New System.Drawing.Point(120, 32)
		Me._OptionVolBalanceTubing_1.Name = "_OptionVolBalanceTubing_1"
		Me._OptionVolBalanceTubing_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionVolBalanceTubing_1.Size = New System.Drawing.Size(108, 17)
		Me._OptionVolBalanceTubing_1.TabIndex = 3
		Me._OptionVolBalanceTubing_1.TabStop = True
		Me._OptionVolBalanceTubing_1.Tag = "108"
		Me._OptionVolBalanceTubing_1.Text = "bal vol nonref"
		Me._OptionVolBalanceTubing_1.UseVisualStyleBackColor = False
		'
		'_OptionVolBalanceTubing_0
		'
		Me._OptionVolBalanceTubing_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionVolBalanceTubing_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionVolBalanceTubing_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionVolBalanceTubing_0.Location = New System.Drawing.Point(8, 32)
		Me._OptionVolBalanceTubing_0.Name = "_OptionVolBalanceTubing_0"
		Me._OptionVolBalanceTubing_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionVolBalanceTubing_0.Size = New System.Drawing.Size(120, 17)
		Me._OptionVolBalanceTubing_0.TabIndex = 2
		Me._OptionVolBalanceTubing_0.TabStop = True
		Me._OptionVolBalanceTubing_0.Tag = "107"
		Me._OptionVolBalanceTubing_0.Text = "balance vol ref"
		Me._OptionVolBalanceTubing_0.UseVisualStyleBackColor = False
		'
		'optionOutlet_Vol_NonRef_tubing
		'
		Me.optionOutlet_Vol_NonRef_tubing.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionOutlet_Vol_NonRef_tubing.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_Vol_NonRef_tubing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_Vol_NonRef_tubing.Location = New System.Drawing.Point(120, 16)
		Me.optionOutlet_Vol_NonRef_tubing.Name = "optionOutlet_Vol_NonRef_tubing"
		Me.optionOutlet_Vol_NonRef_tubing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_Vol_NonRef_tubing.Size = New System.Drawing.Size(94, 17)
		Me.optionOutlet_Vol_NonRef_tubing.TabIndex = 1
		Me.optionOutlet_Vol_NonRef_tubing.TabStop = True
		Me.optionOutlet_Vol_NonRef_tubing.Tag = "105"
		Me.optionOutlet_Vol_NonRef_tubing.Text = "volume nonref"
		Me.optionOutlet_Vol_NonRef_tubing.UseVisualStyleBackColor = False
		'
		'optionOutlet_Vol_Ref_tubing
		'
		Me.optionOutlet_Vol_Ref_tubing.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionOutlet_Vol_Ref_tubing.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_Vol_Ref_tubing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_Vol_Ref_tubing.Location = New System.Drawing.Point(8, 16)
		Me.optionOutlet_Vol_Ref_tubing.Name = "optionOutlet_Vol_Ref_tubing"
		Me.optionOutlet_Vol_Ref_tubing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_Vol_Ref_tubing.Size = New System.Drawing.Size(97, 17)
		Me.optionOutlet_Vol_Ref_tubing.TabIndex = 0
		Me.optionOutlet_Vol_Ref_tubing.TabStop = True
		Me.optionOutlet_Vol_Ref_tubing.Tag = "104"
		Me.optionOutlet_Vol_Ref_tubing.Text = "volume ref"
		Me.optionOutlet_Vol_Ref_tubing.UseVisualStyleBackColor = False
		'
		'frameKPhi
		'
		Me.frameKPhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.frameKPhi.Controls.Add(Me.cboPcMulti)
		Me.frameKPhi.Controls.Add(Me.OptionPcMulti)
		Me.frameKPhi.Controls.Add(Me.OptionK)
		Me.frameKPhi.Controls.Add(Me.OptionPhi)
		Me.frameKPhi.ForeColor = System.Drawing.Color.Black
		Me.frameKPhi.Location = New System.Drawing.Point(8, 328)
		Me.frameKPhi.Name = "frameKPhi"
		Me.frameKPhi.Padding = New System.Windows.Forms.Padding(0)
		Me.frameKPhi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameKPhi.Size = New System.Drawing.Size(233, 65)
		Me.frameKPhi.TabIndex = 5
		Me.frameKPhi.TabStop = False
		Me.frameKPhi.Text = "K, Phi and Pc for composite"
		'
		'cboPcMulti
		'
		Me.cboPcMulti.FormattingEnabled = True
		Me.cboPcMulti.Location = New System.Drawing.Point(123, 38)
		Me.cboPcMulti.Name = "cboPcMulti"
		Me.cboPcMulti.Size = New System.Drawing.Size(52, 21)
		Me.cboPcMulti.TabIndex = 3
		'
		'OptionPcMulti
		'
		Me.OptionPcMulti.AutoSize = True
		Me.OptionPcMulti.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionPcMulti.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPcMulti.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPcMulti.Location = New System.Drawing.Point(12, 38)
		Me.OptionPcMulti.Name = "OptionPcMulti"
		Me.OptionPcMulti.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPcMulti.Size = New System.Drawing.Size(104, 17)
		Me.OptionPcMulti.TabIndex = 2
		Me.OptionPcMulti.TabStop = True
		Me.OptionPcMulti.Tag = "202"
		Me.OptionPcMulti.Text = "Pc for composite"
		Me.OptionPcMulti.UseVisualStyleBackColor = False
		'
		'OptionK
		'
		Me.OptionK.AutoSize = True
		Me.OptionK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionK.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionK.Location = New System.Drawing.Point(128, 16)
		Me.OptionK.Name = "OptionK"
		Me.OptionK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionK.Size = New System.Drawing.Size(81, 17)
		Me.OptionK.TabIndex = 1
		Me.OptionK.TabStop = True
		Me.OptionK.Tag = "97"
		Me.OptionK.Text = "Permeability"
		Me.OptionK.UseVisualStyleBackColor = False
		'
		'OptionPhi
		'
		Me.OptionPhi.AutoSize = True
		Me.OptionPhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionPhi.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPhi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPhi.Location = New System.Drawing.Point(13, 16)
		Me.OptionPhi.Name = "OptionPhi"
		Me.OptionPhi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPhi.Size = New System.Drawing.Size(62, 17)
		Me.OptionPhi.TabIndex = 0
		Me.OptionPhi.TabStop = True
		Me.OptionPhi.Tag = "96"
		Me.OptionPhi.Text = "Porosity"
		Me.OptionPhi.UseVisualStyleBackColor = False
		'
		'FramePcCentri
		'
		Me.FramePcCentri.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.FramePcCentri.Controls.Add(Me.optionPcCentri_Speed_t)
		Me.FramePcCentri.Controls.Add(Me.optionPcCentri_Sat_Pc)
		Me.FramePcCentri.Controls.Add(Me.optionPcCentri_Sat_Speed)
		Me.FramePcCentri.ForeColor = System.Drawing.Color.Black
		Me.FramePcCentri.Location = New System.Drawing.Point(8, 462)
		Me.FramePcCentri.Name = "FramePcCentri"
		Me.FramePcCentri.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePcCentri.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcCentri.Size = New System.Drawing.Size(233, 35)
		Me.FramePcCentri.TabIndex = 8
		Me.FramePcCentri.TabStop = False
		Me.FramePcCentri.Text = "Pc centri"
		'
		'optionPcCentri_Speed_t
		'
		Me.optionPcCentri_Speed_t.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionPcCentri_Speed_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionPcCentri_Speed_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionPcCentri_Speed_t.Location = New System.Drawing.Point(162, 14)
		Me.optionPcCentri_Speed_t.Name = "optionPcCentri_Speed_t"
		Me.optionPcCentri_Speed_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionPcCentri_Speed_t.Size = New System.Drawing.Size(65, 17)
		Me.optionPcCentri_Speed_t.TabIndex = 2
		Me.optionPcCentri_Speed_t.TabStop = True
		Me.optionPcCentri_Speed_t.Tag = "67"
		Me.optionPcCentri_Speed_t.Text = "speed(t)"
		Me.optionPcCentri_Speed_t.UseVisualStyleBackColor = False
		'
		'optionPcCentri_Sat_Pc
		'
		Me.optionPcCentri_Sat_Pc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionPcCentri_Sat_Pc.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionPcCentri_Sat_Pc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionPcCentri_Sat_Pc.Location = New System.Drawing.Point(13, 14)
		Me.optionPcCentri_Sat_Pc.Name = "optionPcCentri_Sat_Pc"
		Me.optionPcCentri_Sat_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionPcCentri_Sat_Pc.Size = New System.Drawing.Size(65, 17)
		Me.optionPcCentri_Sat_Pc.TabIndex = 0
		Me.optionPcCentri_Sat_Pc.TabStop = True
		Me.optionPcCentri_Sat_Pc.Tag = "28"
		Me.optionPcCentri_Sat_Pc.Text = "sat (Pc)"
		Me.optionPcCentri_Sat_Pc.UseVisualStyleBackColor = False
		'
		'optionPcCentri_Sat_Speed
		'
		Me.optionPcCentri_Sat_Speed.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionPcCentri_Sat_Speed.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionPcCentri_Sat_Speed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionPcCentri_Sat_Speed.Location = New System.Drawing.Point(80, 14)
		Me.optionPcCentri_Sat_Speed.Name = "optionPcCentri_Sat_Speed"
		Me.optionPcCentri_Sat_Speed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionPcCentri_Sat_Speed.Size = New System.Drawing.Size(74, 17)
		Me.optionPcCentri_Sat_Speed.TabIndex = 1
		Me.optionPcCentri_Sat_Speed.TabStop = True
		Me.optionPcCentri_Sat_Speed.Tag = "30"
		Me.optionPcCentri_Sat_Speed.Text = "sat(speed)"
		Me.optionPcCentri_Sat_Speed.UseVisualStyleBackColor = False
		'
		'frameKrpc
		'
		Me.frameKrpc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.frameKrpc.Controls.Add(Me._OptionPcHysteresis_1)
		Me.frameKrpc.Controls.Add(Me._OptionPcHysteresis_0)
		Me.frameKrpc.Controls.Add(Me.OptionCapPressure)
		Me.frameKrpc.Controls.Add(Me.optionKrRef)
		Me.frameKrpc.Controls.Add(Me.optionKrNonRef)
		Me.frameKrpc.Controls.Add(Me.lblHysteresis)
		Me.frameKrpc.ForeColor = System.Drawing.Color.Black
		Me.frameKrpc.Location = New System.Drawing.Point(8, 268)
		Me.frameKrpc.Name = "frameKrpc"
		Me.frameKrpc.Padding = New System.Windows.Forms.Padding(0)
		Me.frameKrpc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameKrpc.Size = New System.Drawing.Size(233, 57)
		Me.frameKrpc.TabIndex = 4
		Me.frameKrpc.TabStop = False
		Me.frameKrpc.Text = "Kr and Pc"
		'
		'_OptionPcHysteresis_1
		'
		Me._OptionPcHysteresis_1.AutoSize = True
		Me._OptionPcHysteresis_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionPcHysteresis_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionPcHysteresis_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionPcHysteresis_1.Location = New System.Drawing.Point(149, 36)
		Me._OptionPcHysteresis_1.Name = "_OptionPcHysteresis_1"
		Me._OptionPcHysteresis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionPcHysteresis_1.Size = New System.Drawing.Size(82, 17)
		Me._OptionPcHysteresis_1.TabIndex = 5
		Me._OptionPcHysteresis_1.TabStop = True
		Me._OptionPcHysteresis_1.Tag = "93"
		Me._OptionPcHysteresis_1.Text = "Pc drainage"
		Me._OptionPcHysteresis_1.UseVisualStyleBackColor = False
		'
		'_OptionPcHysteresis_0
		'
		Me._OptionPcHysteresis_0.AutoSize = True
		Me._OptionPcHysteresis_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionPcHysteresis_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionPcHysteresis_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionPcHysteresis_0.Location = New System.Drawing.Point(69, 35)
		Me._OptionPcHysteresis_0.Name = "_OptionPcHysteresis_0"
		Me._OptionPcHysteresis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionPcHysteresis_0.Size = New System.Drawing.Size(84, 17)
		Me._OptionPcHysteresis_0.TabIndex = 4
		Me._OptionPcHysteresis_0.TabStop = True
		Me._OptionPcHysteresis_0.Tag = "92"
		Me._OptionPcHysteresis_0.Text = "Pc imbibition"
		Me._OptionPcHysteresis_0.UseVisualStyleBackColor = False
		'
		'OptionCapPressure
		'
		Me.OptionCapPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionCapPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionCapPressure.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionCapPressure.Location = New System.Drawing.Point(190, 16)
		Me.OptionCapPressure.Name = "OptionCapPressure"
		Me.OptionCapPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionCapPressure.Size = New System.Drawing.Size(38, 17)
		Me.OptionCapPressure.TabIndex = 2
		Me.OptionCapPressure.TabStop = True
		Me.OptionCapPressure.Tag = "1"
		Me.OptionCapPressure.Text = "Pc"
		Me.OptionCapPressure.UseVisualStyleBackColor = False
		'
		'optionKrRef
		'
		Me.optionKrRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionKrRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionKrRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionKrRef.Location = New System.Drawing.Point(13, 16)
		Me.optionKrRef.Name = "optionKrRef"
		Me.optionKrRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionKrRef.Size = New System.Drawing.Size(81, 17)
		Me.optionKrRef.TabIndex = 0
		Me.optionKrRef.TabStop = True
		Me.optionKrRef.Tag = "2"
		Me.optionKrRef.Text = "Kr ref fluid"
		Me.optionKrRef.UseVisualStyleBackColor = False
		'
		'optionKrNonRef
		'
		Me.optionKrNonRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionKrNonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionKrNonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionKrNonRef.Location = New System.Drawing.Point(96, 16)
		Me.optionKrNonRef.Name = "optionKrNonRef"
		Me.optionKrNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionKrNonRef.Size = New System.Drawing.Size(97, 17)
		Me.optionKrNonRef.TabIndex = 1
		Me.optionKrNonRef.TabStop = True
		Me.optionKrNonRef.Tag = "3"
		Me.optionKrNonRef.Text = "Kr non ref fluid"
		Me.optionKrNonRef.UseVisualStyleBackColor = False
		'
		'lblHysteresis
		'
		Me.lblHysteresis.AutoSize = True
		Me.lblHysteresis.BackColor = System.Drawing.Color.Transparent
		Me.lblHysteresis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHysteresis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHysteresis.Location = New System.Drawing.Point(3, 37)
		Me.lblHysteresis.Name = "lblHysteresis"
		Me.lblHysteresis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHysteresis.Size = New System.Drawing.Size(56, 13)
		Me.lblHysteresis.TabIndex = 3
		Me.lblHysteresis.Text = "hysteresis:"
		'
		'FrameSaturation
		'
		Me.FrameSaturation.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.FrameSaturation.Controls.Add(Me.cmdSwFromVol)
		Me.FrameSaturation.Controls.Add(Me.OptionSatMoy)
		Me.FrameSaturation.ForeColor = System.Drawing.Color.Black
		Me.FrameSaturation.Location = New System.Drawing.Point(8, 182)
		Me.FrameSaturation.Name = "FrameSaturation"
		Me.FrameSaturation.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameSaturation.Size = New System.Drawing.Size(233, 41)
		Me.FrameSaturation.TabIndex = 2
		Me.FrameSaturation.TabStop = False
		Me.FrameSaturation.Text = "saturations"
		'
		'cmdSwFromVol
		'
		Me.cmdSwFromVol.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSwFromVol.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSwFromVol.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSwFromVol.Location = New System.Drawing.Point(12, 16)
		Me.cmdSwFromVol.Name = "cmdSwFromVol"
		Me.cmdSwFromVol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSwFromVol.Size = New System.Drawing.Size(85, 21)
		Me.cmdSwFromVol.TabIndex = 0
		Me.cmdSwFromVol.Text = "from effluents"
		Me.cmdSwFromVol.UseVisualStyleBackColor = False
		'
		'OptionSatMoy
		'
		Me.OptionSatMoy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionSatMoy.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionSatMoy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionSatMoy.Location = New System.Drawing.Point(114, 19)
		Me.OptionSatMoy.Name = "OptionSatMoy"
		Me.OptionSatMoy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionSatMoy.Size = New System.Drawing.Size(113, 17)
		Me.OptionSatMoy.TabIndex = 1
		Me.OptionSatMoy.TabStop = True
		Me.OptionSatMoy.Tag = "60"
		Me.OptionSatMoy.Text = "average saturation"
		Me.OptionSatMoy.UseVisualStyleBackColor = False
		'
		'frameProfiles
		'
		Me.frameProfiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.frameProfiles.Controls.Add(Me.optionSatInit)
		Me.frameProfiles.Controls.Add(Me.OptionPressureProfile_Ref)
		Me.frameProfiles.Controls.Add(Me.OptionSatProfile)
		Me.frameProfiles.Controls.Add(Me.OptionPressureProfile_NonRef)
		Me.frameProfiles.Controls.Add(Me.lblProfile_NonRefFluid)
		Me.frameProfiles.ForeColor = System.Drawing.Color.Black
		Me.frameProfiles.Location = New System.Drawing.Point(8, 401)
		Me.frameProfiles.Name = "frameProfiles"
		Me.frameProfiles.Padding = New System.Windows.Forms.Padding(0)
		Me.frameProfiles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameProfiles.Size = New System.Drawing.Size(233, 55)
		Me.frameProfiles.TabIndex = 6
		Me.frameProfiles.TabStop = False
		Me.frameProfiles.Text = "profiles"
		'
		'optionSatInit
		'
		Me.optionSatInit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionSatInit.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionSatInit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionSatInit.Location = New System.Drawing.Point(13, 16)
		Me.optionSatInit.Name = "optionSatInit"
		Me.optionSatInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionSatInit.Size = New System.Drawing.Size(113, 17)
		Me.optionSatInit.TabIndex = 0
		Me.optionSatInit.TabStop = True
		Me.optionSatInit.Tag = "39"
		Me.optionSatInit.Text = "initial saturation"
		Me.optionSatInit.UseVisualStyleBackColor = False
		'
		'OptionPressureProfile_Ref
		'
		Me.OptionPressureProfile_Ref.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionPressureProfile_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPressureProfile_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPressureProfile_Ref.Location = New System.Drawing.Point(13, 32)
		Me.OptionPressureProfile_Ref.Name = "OptionPressureProfile_Ref"
		Me.OptionPressureProfile_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPressureProfile_Ref.Size = New System.Drawing.Size(97, 17)
		Me.OptionPressureProfile_Ref.TabIndex = 2
		Me.OptionPressureProfile_Ref.TabStop = True
		Me.OptionPressureProfile_Ref.Tag = "33"
		Me.OptionPressureProfile_Ref.Text = "ref pressure"
		Me.OptionPressureProfile_Ref.UseVisualStyleBackColor = False
		'
		'OptionSatProfile
		'
		Me.OptionSatProfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionSatProfile.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionSatProfile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionSatProfile.Location = New System.Drawing.Point(128, 16)
		Me.OptionSatProfile.Name = "OptionSatProfile"
		Me.OptionSatProfile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionSatProfile.Size = New System.Drawing.Size(73, 17)
		Me.OptionSatProfile.TabIndex = 1
		Me.OptionSatProfile.TabStop = True
		Me.OptionSatProfile.Tag = "36"
		Me.OptionSatProfile.Text = "saturation"
		Me.OptionSatProfile.UseVisualStyleBackColor = False
		'
		'OptionPressureProfile_NonRef
		'
		Me.OptionPressureProfile_NonRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionPressureProfile_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPressureProfile_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPressureProfile_NonRef.Location = New System.Drawing.Point(128, 32)
		Me.OptionPressureProfile_NonRef.Name = "OptionPressureProfile_NonRef"
		Me.OptionPressureProfile_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPressureProfile_NonRef.Size = New System.Drawing.Size(102, 17)
		Me.OptionPressureProfile_NonRef.TabIndex = 3
		Me.OptionPressureProfile_NonRef.TabStop = True
		Me.OptionPressureProfile_NonRef.Tag = "34"
		Me.OptionPressureProfile_NonRef.Text = "nonref pressure"
		Me.OptionPressureProfile_NonRef.UseVisualStyleBackColor = False
		'
		'lblProfile_NonRefFluid
		'
		Me.lblProfile_NonRefFluid.BackColor = System.Drawing.Color.Transparent
		Me.lblProfile_NonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfile_NonRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblProfile_NonRefFluid.Location = New System.Drawing.Point(8, 52)
		Me.lblProfile_NonRefFluid.Name = "lblProfile_NonRefFluid"
		Me.lblProfile_NonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfile_NonRefFluid.Size = New System.Drawing.Size(73, 17)
		Me.lblProfile_NonRefFluid.TabIndex = 4
		'
		'framePressures
		'
		Me.framePressures.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.framePressures.Controls.Add(Me.OptionIn_Face)
		Me.framePressures.Controls.Add(Me.optionDPressure)
		Me.framePressures.Controls.Add(Me.OptionPressure_Inlet)
		Me.framePressures.Controls.Add(Me.OptionPressure_outlet)
		Me.framePressures.ForeColor = System.Drawing.Color.Black
		Me.framePressures.Location = New System.Drawing.Point(8, 224)
		Me.framePressures.Name = "framePressures"
		Me.framePressures.Padding = New System.Windows.Forms.Padding(0)
		Me.framePressures.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.framePressures.Size = New System.Drawing.Size(233, 43)
		Me.framePressures.TabIndex = 3
		Me.framePressures.TabStop = False
		Me.framePressures.Text = "pressures (in end pieces)"
		'
		'OptionIn_Face
		'
		Me.OptionIn_Face.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionIn_Face.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionIn_Face.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionIn_Face.Location = New System.Drawing.Point(154, 17)
		Me.OptionIn_Face.Name = "OptionIn_Face"
		Me.OptionIn_Face.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionIn_Face.Size = New System.Drawing.Size(73, 23)
		Me.OptionIn_Face.TabIndex = 3
		Me.OptionIn_Face.TabStop = True
		Me.OptionIn_Face.Tag = "22"
		Me.OptionIn_Face.Text = "In_Face"
		Me.OptionIn_Face.UseVisualStyleBackColor = False
		'
		'optionDPressure
		'
		Me.optionDPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionDPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionDPressure.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionDPressure.Location = New System.Drawing.Point(13, 16)
		Me.optionDPressure.Name = "optionDPressure"
		Me.optionDPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionDPressure.Size = New System.Drawing.Size(46, 23)
		Me.optionDPressure.TabIndex = 0
		Me.optionDPressure.TabStop = True
		Me.optionDPressure.Tag = "9"
		Me.optionDPressure.Text = "DP"
		Me.optionDPressure.UseVisualStyleBackColor = False
		'
		'OptionPressure_Inlet
		'
		Me.OptionPressure_Inlet.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionPressure_Inlet.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPressure_Inlet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPressure_Inlet.Location = New System.Drawing.Point(63, 16)
		Me.OptionPressure_Inlet.Name = "OptionPressure_Inlet"
		Me.OptionPressure_Inlet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPressure_Inlet.Size = New System.Drawing.Size(34, 23)
		Me.OptionPressure_Inlet.TabIndex = 1
		Me.OptionPressure_Inlet.TabStop = True
		Me.OptionPressure_Inlet.Tag = "65"
		Me.OptionPressure_Inlet.Text = "in"
		Me.OptionPressure_Inlet.UseVisualStyleBackColor = False
		'
		'OptionPressure_outlet
		'
		Me.OptionPressure_outlet.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.OptionPressure_outlet.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPressure_outlet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPressure_outlet.Location = New System.Drawing.Point(105, 17)
		Me.OptionPressure_outlet.Name = "OptionPressure_outlet"
		Me.OptionPressure_outlet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPressure_outlet.Size = New System.Drawing.Size(43, 23)
		Me.OptionPressure_outlet.TabIndex = 2
		Me.OptionPressure_outlet.TabStop = True
		Me.OptionPressure_outlet.Tag = "66"
		Me.OptionPressure_outlet.Text = "out"
		Me.OptionPressure_outlet.UseVisualStyleBackColor = False
		'
		'frameEffluents
		'
		Me.frameEffluents.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.frameEffluents.Controls.Add(Me._OptionVolBalance_1)
		Me.frameEffluents.Controls.Add(Me._OptionVolBalance_0)
		Me.frameEffluents.Controls.Add(Me.GroupBoxVolumeBalancesteadyState)
		Me.frameEffluents.Controls.Add(Me.optionOutlet_GasRate_Pmoy)
		Me.frameEffluents.Controls.Add(Me.optionOutlet_Vol_Ref)
		Me.frameEffluents.Controls.Add(Me.optionOutlet_Vol_NonRef)
		Me.frameEffluents.Controls.Add(Me.optionoutlet_flowrate_Ref)
		Me.frameEffluents.Controls.Add(Me.optionOutlet_flowrate_NonRef)
		Me.frameEffluents.ForeColor = System.Drawing.Color.Black
		Me.frameEffluents.Location = New System.Drawing.Point(8, 76)
		Me.frameEffluents.Name = "frameEffluents"
		Me.frameEffluents.Padding = New System.Windows.Forms.Padding(0)
		Me.frameEffluents.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameEffluents.Size = New System.Drawing.Size(233, 105)
		Me.frameEffluents.TabIndex = 1
		Me.frameEffluents.TabStop = False
		Me.frameEffluents.Text = "sample effluents"
		'
		'_OptionVolBalance_1
		'
		Me._OptionVolBalance_1.AutoSize = True
		Me._OptionVolBalance_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionVolBalance_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionVolBalance_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionVolBalance_1.Location = New System.Drawing.Point(136, 81)
		Me._OptionVolBalance_1.Name = "_OptionVolBalance_1"
		Me._OptionVolBalance_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionVolBalance_1.Size = New System.Drawing.Size(55, 17)
		Me._OptionVolBalance_1.TabIndex = 13
		Me._OptionVolBalance_1.TabStop = True
		Me._OptionVolBalance_1.Tag = "101"
		Me._OptionVolBalance_1.Text = "nonref"
		Me._OptionVolBalance_1.UseVisualStyleBackColor = False
		'
		'_OptionVolBalance_0
		'
		Me._OptionVolBalance_0.AutoSize = True
		Me._OptionVolBalance_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._OptionVolBalance_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._OptionVolBalance_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._OptionVolBalance_0.Location = New System.Drawing.Point(24, 81)
		Me._OptionVolBalance_0.Name = "_OptionVolBalance_0"
		Me._OptionVolBalance_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._OptionVolBalance_0.Size = New System.Drawing.Size(37, 17)
		Me._OptionVolBalance_0.TabIndex = 12
		Me._OptionVolBalance_0.TabStop = True
		Me._OptionVolBalance_0.Tag = "100"
		Me._OptionVolBalance_0.Text = "ref"
		Me._OptionVolBalance_0.UseVisualStyleBackColor = False
		'
		'GroupBoxVolumeBalancesteadyState
		'
		Me.GroupBoxVolumeBalancesteadyState.Location = New System.Drawing.Point(3, 68)
		Me.GroupBoxVolumeBalancesteadyState.Margin = New System.Windows.Forms.Padding(2)
		Me.GroupBoxVolumeBalancesteadyState.Name = "GroupBoxVolumeBalancesteadyState"
		Me.GroupBoxVolumeBalancesteadyState.Padding = New System.Windows.Forms.Padding(2)
		Me.GroupBoxVolumeBalancesteadyState.Size = New System.Drawing.Size(228, 34)
		Me.GroupBoxVolumeBalancesteadyState.TabIndex = 9
		Me.GroupBoxVolumeBalancesteadyState.TabStop = False
		Me.GroupBoxVolumeBalancesteadyState.Text = "volume balance (steady state)"
		'
		'optionOutlet_GasRate_Pmoy
		'
		Me.optionOutlet_GasRate_Pmoy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionOutlet_GasRate_Pmoy.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_GasRate_Pmoy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_GasRate_Pmoy.Location = New System.Drawing.Point(8, 48)
		Me.optionOutlet_GasRate_Pmoy.Name = "optionOutlet_GasRate_Pmoy"
		Me.optionOutlet_GasRate_Pmoy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_GasRate_Pmoy.Size = New System.Drawing.Size(173, 17)
		Me.optionOutlet_GasRate_Pmoy.TabIndex = 4
		Me.optionOutlet_GasRate_Pmoy.TabStop = True
		Me.optionOutlet_GasRate_Pmoy.Tag = "99"
		Me.optionOutlet_GasRate_Pmoy.Text = "gas rate at average pressure"
		Me.optionOutlet_GasRate_Pmoy.UseVisualStyleBackColor = False
		'
		'optionOutlet_Vol_Ref
		'
		Me.optionOutlet_Vol_Ref.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionOutlet_Vol_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_Vol_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_Vol_Ref.Location = New System.Drawing.Point(8, 16)
		Me.optionOutlet_Vol_Ref.Name = "optionOutlet_Vol_Ref"
		Me.optionOutlet_Vol_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_Vol_Ref.Size = New System.Drawing.Size(97, 17)
		Me.optionOutlet_Vol_Ref.TabIndex = 0
		Me.optionOutlet_Vol_Ref.TabStop = True
		Me.optionOutlet_Vol_Ref.Tag = "10"
		Me.optionOutlet_Vol_Ref.Text = "volume ref"
		Me.optionOutlet_Vol_Ref.UseVisualStyleBackColor = False
		'
		'optionOutlet_Vol_NonRef
		'
		Me.optionOutlet_Vol_NonRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionOutlet_Vol_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_Vol_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_Vol_NonRef.Location = New System.Drawing.Point(120, 16)
		Me.optionOutlet_Vol_NonRef.Name = "optionOutlet_Vol_NonRef"
		Me.optionOutlet_Vol_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_Vol_NonRef.Size = New System.Drawing.Size(94, 17)
		Me.optionOutlet_Vol_NonRef.TabIndex = 1
		Me.optionOutlet_Vol_NonRef.TabStop = True
		Me.optionOutlet_Vol_NonRef.Tag = "11"
		Me.optionOutlet_Vol_NonRef.Text = "volume nonref"
		Me.optionOutlet_Vol_NonRef.UseVisualStyleBackColor = False
		'
		'optionoutlet_flowrate_Ref
		'
		Me.optionoutlet_flowrate_Ref.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionoutlet_flowrate_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionoutlet_flowrate_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionoutlet_flowrate_Ref.Location = New System.Drawing.Point(8, 32)
		Me.optionoutlet_flowrate_Ref.Name = "optionoutlet_flowrate_Ref"
		Me.optionoutlet_flowrate_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionoutlet_flowrate_Ref.Size = New System.Drawing.Size(97, 17)
		Me.optionoutlet_flowrate_Ref.TabIndex = 2
		Me.optionoutlet_flowrate_Ref.TabStop = True
		Me.optionoutlet_flowrate_Ref.Tag = "25"
		Me.optionoutlet_flowrate_Ref.Text = "flow rate ref"
		Me.optionoutlet_flowrate_Ref.UseVisualStyleBackColor = False
		'
		'optionOutlet_flowrate_NonRef
		'
		Me.optionOutlet_flowrate_NonRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionOutlet_flowrate_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionOutlet_flowrate_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionOutlet_flowrate_NonRef.Location = New System.Drawing.Point(120, 32)
		Me.optionOutlet_flowrate_NonRef.Name = "optionOutlet_flowrate_NonRef"
		Me.optionOutlet_flowrate_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionOutlet_flowrate_NonRef.Size = New System.Drawing.Size(94, 17)
		Me.optionOutlet_flowrate_NonRef.TabIndex = 3
		Me.optionOutlet_flowrate_NonRef.TabStop = True
		Me.optionOutlet_flowrate_NonRef.Tag = "26"
		Me.optionOutlet_flowrate_NonRef.Text = "flow rate nonref"
		Me.optionOutlet_flowrate_NonRef.UseVisualStyleBackColor = False
		'
		'FramePcPorousPlate
		'
		Me.FramePcPorousPlate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.FramePcPorousPlate.Controls.Add(Me.optionTheoriticalPcPorousPlate)
		Me.FramePcPorousPlate.Controls.Add(Me.optionIntermediatePcPorousPlate)
		Me.FramePcPorousPlate.Enabled = False
		Me.FramePcPorousPlate.ForeColor = System.Drawing.Color.Black
		Me.FramePcPorousPlate.Location = New System.Drawing.Point(324, 361)
		Me.FramePcPorousPlate.Name = "FramePcPorousPlate"
		Me.FramePcPorousPlate.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePcPorousPlate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcPorousPlate.Size = New System.Drawing.Size(233, 37)
		Me.FramePcPorousPlate.TabIndex = 7
		Me.FramePcPorousPlate.TabStop = False
		Me.FramePcPorousPlate.Text = "Pc porous plate"
		'
		'optionTheoriticalPcPorousPlate
		'
		Me.optionTheoriticalPcPorousPlate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionTheoriticalPcPorousPlate.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionTheoriticalPcPorousPlate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionTheoriticalPcPorousPlate.Location = New System.Drawing.Point(13, 16)
		Me.optionTheoriticalPcPorousPlate.Name = "optionTheoriticalPcPorousPlate"
		Me.optionTheoriticalPcPorousPlate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionTheoriticalPcPorousPlate.Size = New System.Drawing.Size(97, 17)
		Me.optionTheoriticalPcPorousPlate.TabIndex = 0
		Me.optionTheoriticalPcPorousPlate.Tag = "94"
		Me.optionTheoriticalPcPorousPlate.Text = "extrapolated sat"
		Me.optionTheoriticalPcPorousPlate.UseVisualStyleBackColor = False
		'
		'optionIntermediatePcPorousPlate
		'
		Me.optionIntermediatePcPorousPlate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.optionIntermediatePcPorousPlate.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionIntermediatePcPorousPlate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optionIntermediatePcPorousPlate.Location = New System.Drawing.Point(128, 16)
		Me.optionIntermediatePcPorousPlate.Name = "optionIntermediatePcPorousPlate"
		Me.optionIntermediatePcPorousPlate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionIntermediatePcPorousPlate.Size = New System.Drawing.Size(85, 17)
		Me.optionIntermediatePcPorousPlate.TabIndex = 1
		Me.optionIntermediatePcPorousPlate.Tag = "95"
		Me.optionIntermediatePcPorousPlate.Text = "end step sat"
		Me.optionIntermediatePcPorousPlate.UseVisualStyleBackColor = False
		'
		'CheckBoxShowMoreLess
		'
		Me.CheckBoxShowMoreLess.AutoSize = True
		Me.CheckBoxShowMoreLess.Location = New System.Drawing.Point(124, 620)
		Me.CheckBoxShowMoreLess.Name = "CheckBoxShowMoreLess"
		Me.CheckBoxShowMoreLess.Size = New System.Drawing.Size(116, 17)
		Me.CheckBoxShowMoreLess.TabIndex = 3
		Me.CheckBoxShowMoreLess.Text = "Show more options"
		Me.CheckBoxShowMoreLess.UseVisualStyleBackColor = True
		'
		'frmTPF_DataPoints
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(515, 730)
		Me.Controls.Add(Me.CheckBoxShowMoreLess)
		Me.Controls.Add(Me.frameCorrections)
		Me.Controls.Add(Me.FrameFit_Edit)
		Me.Controls.Add(Me.FramePcPorousPlate)
		Me.Controls.Add(Me.framerawdata)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(339, 19)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTPF_DataPoints"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "6"
		Me.Text = "Load/Fit Data"
		Me.frameCorrections.ResumeLayout(False)
		Me.FrameFit_Edit.ResumeLayout(False)
		Me.framerawdata.ResumeLayout(False)
		Me.FrameElectrical.ResumeLayout(False)
		Me.frameEffluents_tubing.ResumeLayout(False)
		Me.frameKPhi.ResumeLayout(False)
		Me.frameKPhi.PerformLayout()
		Me.FramePcCentri.ResumeLayout(False)
		Me.frameKrpc.ResumeLayout(False)
		Me.frameKrpc.PerformLayout()
		Me.FrameSaturation.ResumeLayout(False)
		Me.frameProfiles.ResumeLayout(False)
		Me.framePressures.ResumeLayout(False)
		Me.frameEffluents.ResumeLayout(False)
		Me.frameEffluents.PerformLayout()
		Me.FramePcPorousPlate.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
