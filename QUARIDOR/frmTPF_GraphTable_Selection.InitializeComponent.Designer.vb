Partial Class frmTPF_GraphTable_Selection
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.FramePsensors = New System.Windows.Forms.GroupBox()
		Me.CheckPsensor_x = New System.Windows.Forms.CheckBox()
		Me._CheckPsensor_NonRef_0 = New System.Windows.Forms.CheckBox()
		Me._CheckPsensor_Ref_0 = New System.Windows.Forms.CheckBox()
		Me.FrameOutlet_Tubing = New System.Windows.Forms.GroupBox()
		Me._CheckVolBalTubing_1 = New System.Windows.Forms.CheckBox()
		Me._CheckVolBalTubing_0 = New System.Windows.Forms.CheckBox()
		Me.checkVol_Out_Total_Tubing = New System.Windows.Forms.CheckBox()
		Me.checkVol_Out_Ref_Tubing = New System.Windows.Forms.CheckBox()
		Me.checkVol_Out_NonRef_Tubing = New System.Windows.Forms.CheckBox()
		Me.FrameVolBalance = New System.Windows.Forms.GroupBox()
		Me._CheckVolBal_0 = New System.Windows.Forms.CheckBox()
		Me._CheckVolBal_1 = New System.Windows.Forms.CheckBox()
		Me.FramePressures = New System.Windows.Forms.GroupBox()
		Me.CheckPin_Pout = New System.Windows.Forms.CheckBox()
		Me.checkPressureExt_In_Ref = New System.Windows.Forms.CheckBox()
		Me.checkPressureExt_Out_Ref = New System.Windows.Forms.CheckBox()
		Me.FrameKr = New System.Windows.Forms.GroupBox()
		Me.checkKr_S_Liquid = New System.Windows.Forms.CheckBox()
		Me.checkWelgeProd = New System.Windows.Forms.CheckBox()
		Me.checkKref_Knonref_Gaz = New System.Windows.Forms.CheckBox()
		Me.checkKnonref_Kref_Gaz = New System.Windows.Forms.CheckBox()
		Me.checkFracFlow_Gaz = New System.Windows.Forms.CheckBox()
		Me.checkKr_S_Gaz = New System.Windows.Forms.CheckBox()
		Me.checkFracFlow = New System.Windows.Forms.CheckBox()
		Me.checkKr_S = New System.Windows.Forms.CheckBox()
		Me.checkSat_t = New System.Windows.Forms.CheckBox()
		Me.checkKnonref_Kref = New System.Windows.Forms.CheckBox()
		Me.checkKref_Knonref = New System.Windows.Forms.CheckBox()
		Me.checkKnonref_t = New System.Windows.Forms.CheckBox()
		Me.checkKref_t = New System.Windows.Forms.CheckBox()
		Me.checkReticule = New System.Windows.Forms.CheckBox()
		Me._lblCol_Nb_2 = New System.Windows.Forms.Label()
		Me.FramePc = New System.Windows.Forms.GroupBox()
		Me.checkPc_Liquid = New System.Windows.Forms.CheckBox()
		Me._checkPcHysteresis_1 = New System.Windows.Forms.CheckBox()
		Me._checkPcHysteresis_0 = New System.Windows.Forms.CheckBox()
		Me.checkPcPorousPlate = New System.Windows.Forms.CheckBox()
		Me.checkRotationSpeed = New System.Windows.Forms.CheckBox()
		Me.checkPc_Gaz = New System.Windows.Forms.CheckBox()
		Me.checkPcCentri_Gaz = New System.Windows.Forms.CheckBox()
		Me.checkPc = New System.Windows.Forms.CheckBox()
		Me.checkPcCentri = New System.Windows.Forms.CheckBox()
		Me.lblPcHysteresis = New System.Windows.Forms.Label()
		Me._lblCol_Nb_1 = New System.Windows.Forms.Label()
		Me.FrameMisc = New System.Windows.Forms.GroupBox()
		Me.CheckSatMoy_Liquid = New System.Windows.Forms.CheckBox()
		Me.CheckSatMoy_NonRef = New System.Windows.Forms.CheckBox()
		Me.CheckLagTime_Out = New System.Windows.Forms.CheckBox()
		Me.CheckSatMoy_Ref = New System.Windows.Forms.CheckBox()
		Me.CheckOptim_Times = New System.Windows.Forms.CheckBox()
		Me.checkOptimization = New System.Windows.Forms.CheckBox()
		Me.FrameInlet = New System.Windows.Forms.GroupBox()
		Me.checkPressures_In_Pc = New System.Windows.Forms.CheckBox()
		Me.checkVol_In_Total = New System.Windows.Forms.CheckBox()
		Me.checkRates_In_Total = New System.Windows.Forms.CheckBox()
		Me.checkPressures_In_NonRef = New System.Windows.Forms.CheckBox()
		Me.checkRates_In_NonRef = New System.Windows.Forms.CheckBox()
		Me.checkVol_In_NonRef = New System.Windows.Forms.CheckBox()
		Me.checkPressures_In_Ref = New System.Windows.Forms.CheckBox()
		Me.checkVol_In_Ref = New System.Windows.Forms.CheckBox()
		Me.checkRates_In_Ref = New System.Windows.Forms.CheckBox()
		Me.FrameOutlet = New System.Windows.Forms.GroupBox()
		Me.CheckRate_Out_Gaz_Pmoy = New System.Windows.Forms.CheckBox()
		Me.checkPressures_Out_Pc = New System.Windows.Forms.CheckBox()
		Me.checkVol_Out_Total = New System.Windows.Forms.CheckBox()
		Me.checkRates_Out_Total = New System.Windows.Forms.CheckBox()
		Me.checkPressures_Out_NonRef = New System.Windows.Forms.CheckBox()
		Me.checkRates_Out_NonRef = New System.Windows.Forms.CheckBox()
		Me.checkVol_Out_NonRef = New System.Windows.Forms.CheckBox()
		Me.checkPressures_Out_Ref = New System.Windows.Forms.CheckBox()
		Me.checkVol_Out_Ref = New System.Windows.Forms.CheckBox()
		Me.checkRates_Out_Ref = New System.Windows.Forms.CheckBox()
		Me.FrameProfiles = New System.Windows.Forms.GroupBox()
		Me.checkSatProf_Liq = New System.Windows.Forms.CheckBox()
		Me.check_SatNonRefInit = New System.Windows.Forms.CheckBox()
		Me.check_SatRefInit = New System.Windows.Forms.CheckBox()
		Me.CheckPermeability = New System.Windows.Forms.CheckBox()
		Me.ChecKPhi = New System.Windows.Forms.CheckBox()
		Me.checknonrefPressureProfiles_Times = New System.Windows.Forms.CheckBox()
		Me.checknonRefSatProfiles_Times = New System.Windows.Forms.CheckBox()
		Me.checkrefPressureProfiles_Times = New System.Windows.Forms.CheckBox()
		Me.checkSatProf_NonRef = New System.Windows.Forms.CheckBox()
		Me.checkPressProf_Pc = New System.Windows.Forms.CheckBox()
		Me.checkPressProf_NonRef = New System.Windows.Forms.CheckBox()
		Me.checkPressProf_Ref = New System.Windows.Forms.CheckBox()
		Me.checkSatProf_Ref = New System.Windows.Forms.CheckBox()
		Me.checkRefSatProfiles_Times = New System.Windows.Forms.CheckBox()
		Me.lblRefFluid_Psensor = New System.Windows.Forms.Label()
		Me.lblNonRefFluid_Psensor = New System.Windows.Forms.Label()
		Me._lblCol_Nb_3 = New System.Windows.Forms.Label()
		Me.lblLiquidFluid_Sat = New System.Windows.Forms.Label()
		Me.lblNonRefFluid_Sat = New System.Windows.Forms.Label()
		Me.lblRefFluid_Sat = New System.Windows.Forms.Label()
		Me.lblTotalFluid = New System.Windows.Forms.Label()
		Me._lblCol_Nb_0 = New System.Windows.Forms.Label()
		Me.lblNonRefFluid = New System.Windows.Forms.Label()
		Me.lblRefFluid = New System.Windows.Forms.Label()
		Me.FrameElectrodes = New System.Windows.Forms.GroupBox()
		Me.CheckElectrodes_x = New System.Windows.Forms.CheckBox()
		Me._CheckElectrodes_0 = New System.Windows.Forms.CheckBox()
		Me.CheckElectrodes_S = New System.Windows.Forms.CheckBox()
		Me.FrameEOR = New System.Windows.Forms.GroupBox()
		Me._check_Nc_profiles_EOR = New System.Windows.Forms.CheckBox()
		Me._check_Pc_EOR_LS_HS = New System.Windows.Forms.CheckBox()
		Me._check_Kr_EOR_LS_HS = New System.Windows.Forms.CheckBox()
		Me.lbl_EOR_Name_6 = New System.Windows.Forms.Label()
		Me.lbl_EOR_Name_5 = New System.Windows.Forms.Label()
		Me.lbl_EOR_Name_4 = New System.Windows.Forms.Label()
		Me.lbl_EOR_Name_3 = New System.Windows.Forms.Label()
		Me.lbl_EOR_Name_2 = New System.Windows.Forms.Label()
		Me.lbl_EOR_Name_1 = New System.Windows.Forms.Label()
		Me.lbl_EOR_C_Outlet = New System.Windows.Forms.Label()
		Me.lbl_EOR_C_Inlet = New System.Windows.Forms.Label()
		Me.lbl_EOR_C_profiles = New System.Windows.Forms.Label()
		Me.lbl_EOR_times_profiles = New System.Windows.Forms.Label()
		Me._checkC_EOR_0 = New System.Windows.Forms.CheckBox()
		Me.lbl_EOR_Chemicals_Names_1 = New System.Windows.Forms.Label()
		Me.lbl_EOR_Chemicals_Names_2 = New System.Windows.Forms.Label()
		Me.PanelPcComposite = New System.Windows.Forms.Panel()
		Me.FramePcComposite = New System.Windows.Forms.GroupBox()
		Me._CheckPcMulti_0 = New System.Windows.Forms.CheckBox()
		Me.FramePsensors.SuspendLayout()
		Me.FrameOutlet_Tubing.SuspendLayout()
		Me.FrameVolBalance.SuspendLayout()
		Me.FramePressures.SuspendLayout()
		Me.FrameKr.SuspendLayout()
		Me.FramePc.SuspendLayout()
		Me.FrameMisc.SuspendLayout()
		Me.FrameInlet.SuspendLayout()
		Me.FrameOutlet.SuspendLayout()
		Me.FrameProfiles.SuspendLayout()
		Me.FrameElectrodes.SuspendLayout()
		Me.FrameEOR.SuspendLayout()
		Me.PanelPcComposite.SuspendLayout()
		Me.FramePcComposite.SuspendLayout()
		Me.SuspendLayout()
		'
		'FramePsensors
		'
		Me.FramePsensors.BackColor = System.Drawing.SystemColors.Control
		Me.FramePsensors.Controls.Add(Me.CheckPsensor_x)
		Me.FramePsensors.Controls.Add(Me._CheckPsensor_NonRef_0)
		Me.FramePsensors.Controls.Add(Me._CheckPsensor_Ref_0)
		Me.FramePsensors.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePsensors.Location = New System.Drawing.Point(549, 81)
		Me.FramePsensors.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FramePsensors.Name = "FramePsensors"
		Me.FramePsensors.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePsensors.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePsensors.Size = New System.Drawing.Size(183, 612)
		Me.FramePsensors.TabIndex = 94
		Me.FramePsensors.TabStop = False
		Me.FramePsensors.Text = "Pressure sensors"
		'
		'CheckPsensor_x
		'
		Me.CheckPsensor_x.BackColor = System.Drawing.SystemColors.Control
		Me.CheckPsensor_x.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckPsensor_x.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPsensor_x.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckPsensor_x.Location = New System.Drawing.Point(11, 20)
		Me.CheckPsensor_x.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckPsensor_x.Name = "CheckPsensor_x"
		Me.CheckPsensor_x.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPsensor_x.Size = New System.Drawing.Size(108, 21)
		Me.CheckPsensor_x.TabIndex = 95
		Me.CheckPsensor_x.Tag = "114"
		Me.CheckPsensor_x.Text = "abscissas"
		Me.CheckPsensor_x.UseVisualStyleBackColor = False
		'
		'_CheckPsensor_NonRef_0
		'
		Me._CheckPsensor_NonRef_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckPsensor_NonRef_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckPsensor_NonRef_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckPsensor_NonRef_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckPsensor_NonRef_0.Location = New System.Drawing.Point(123, 44)
		Me._CheckPsensor_NonRef_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._CheckPsensor_NonRef_0.Name = "_CheckPsensor_NonRef_0"
		Me._CheckPsensor_NonRef_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckPsensor_NonRef_0.Size = New System.Drawing.Size(23, 21)
		Me._CheckPsensor_NonRef_0.TabIndex = 97
		Me._CheckPsensor_NonRef_0.Tag = "135"
		Me._CheckPsensor_NonRef_0.Text = "effluent volumes"
		Me._CheckPsensor_NonRef_0.UseVisualStyleBackColor = False
		'
		'_CheckPsensor_Ref_0
		'
		Me._CheckPsensor_Ref_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckPsensor_Ref_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckPsensor_Ref_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckPsensor_Ref_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckPsensor_Ref_0.Location = New System.Drawing.Point(11, 44)
		Me._CheckPsensor_Ref_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._CheckPsensor_Ref_0.Name = "_CheckPsensor_Ref_0"
		Me._CheckPsensor_Ref_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckPsensor_Ref_0.Size = New System.Drawing.Size(108, 21)
		Me._CheckPsensor_Ref_0.TabIndex = 96
		Me._CheckPsensor_Ref_0.Tag = "115"
		Me._CheckPsensor_Ref_0.Text = "1"
		Me._CheckPsensor_Ref_0.UseVisualStyleBackColor = False
		'
		'FrameOutlet_Tubing
		'
		Me.FrameOutlet_Tubing.BackColor = System.Drawing.SystemColors.Control
		Me.FrameOutlet_Tubing.Controls.Add(Me._CheckVolBalTubing_1)
		Me.FrameOutlet_Tubing.Controls.Add(Me._CheckVolBalTubing_0)
		Me.FrameOutlet_Tubing.Controls.Add(Me.checkVol_Out_Total_Tubing)
		Me.FrameOutlet_Tubing.Controls.Add(Me.checkVol_Out_Ref_Tubing)
		Me.FrameOutlet_Tubing.Controls.Add(Me.checkVol_Out_NonRef_Tubing)
		Me.FrameOutlet_Tubing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameOutlet_Tubing.Location = New System.Drawing.Point(277, 357)
		Me.FrameOutlet_Tubing.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameOutlet_Tubing.Name = "FrameOutlet_Tubing"
		Me.FrameOutlet_Tubing.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameOutlet_Tubing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameOutlet_Tubing.Size = New System.Drawing.Size(257, 63)
		Me.FrameOutlet_Tubing.TabIndex = 69
		Me.FrameOutlet_Tubing.TabStop = False
		Me.FrameOutlet_Tubing.Text = "outlet tubing"
		'
		'_CheckVolBalTubing_1
		'
		Me._CheckVolBalTubing_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckVolBalTubing_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckVolBalTubing_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckVolBalTubing_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckVolBalTubing_1.Location = New System.Drawing.Point(192, 38)
		Me._CheckVolBalTubing_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._CheckVolBalTubing_1.Name = "_CheckVolBalTubing_1"
		Me._CheckVolBalTubing_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckVolBalTubing_1.Size = New System.Drawing.Size(23, 21)
		Me._CheckVolBalTubing_1.TabIndex = 74
		Me._CheckVolBalTubing_1.Tag = "108"
		Me._CheckVolBalTubing_1.UseVisualStyleBackColor = False
		'
		'_CheckVolBalTubing_0
		'
		Me._CheckVolBalTubing_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckVolBalTubing_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckVolBalTubing_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckVolBalTubing_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckVolBalTubing_0.Location = New System.Drawing.Point(11, 38)
		Me._CheckVolBalTubing_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._CheckVolBalTubing_0.Name = "_CheckVolBalTubing_0"
		Me._CheckVolBalTubing_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckVolBalTubing_0.Size = New System.Drawing.Size(172, 21)
		Me._CheckVolBalTubing_0.TabIndex = 73
		Me._CheckVolBalTubing_0.Tag = "107"
		Me._CheckVolBalTubing_0.Text = "volume balance"
		Me._CheckVolBalTubing_0.UseVisualStyleBackColor = False
		'
		'checkVol_Out_Total_Tubing
		'
		Me.checkVol_Out_Total_Tubing.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_Out_Total_Tubing.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_Out_Total_Tubing.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_Out_Total_Tubing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_Out_Total_Tubing.Location = New System.Drawing.Point(224, 20)
		Me.checkVol_Out_Total_Tubing.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_Out_Total_Tubing.Name = "checkVol_Out_Total_Tubing"
		Me.checkVol_Out_Total_Tubing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_Out_Total_Tubing.Size = New System.Drawing.Size(23, 21)
		Me.checkVol_Out_Total_Tubing.TabIndex = 72
		Me.checkVol_Out_Total_Tubing.Tag = "106"
		Me.checkVol_Out_Total_Tubing.UseVisualStyleBackColor = False
		'
		'checkVol_Out_Ref_Tubing
		'
		Me.checkVol_Out_Ref_Tubing.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_Out_Ref_Tubing.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_Out_Ref_Tubing.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_Out_Ref_Tubing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_Out_Ref_Tubing.Location = New System.Drawing.Point(11, 20)
		Me.checkVol_Out_Ref_Tubing.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_Out_Ref_Tubing.Name = "checkVol_Out_Ref_Tubing"
		Me.checkVol_Out_Ref_Tubing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_Out_Ref_Tubing.Size = New System.Drawing.Size(172, 21)
		Me.checkVol_Out_Ref_Tubing.TabIndex = 70
		Me.checkVol_Out_Ref_Tubing.Tag = "104"
		Me.checkVol_Out_Ref_Tubing.Text = "volumes"
		Me.checkVol_Out_Ref_Tubing.UseVisualStyleBackColor = False
		'
		'checkVol_Out_NonRef_Tubing
		'
		Me.checkVol_Out_NonRef_Tubing.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_Out_NonRef_Tubing.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_Out_NonRef_Tubing.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_Out_NonRef_Tubing.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_Out_NonRef_Tubing.Location = New System.Drawing.Point(192, 20)
		Me.checkVol_Out_NonRef_Tubing.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_Out_NonRef_Tubing.Name = "checkVol_Out_NonRef_Tubing"
		Me.checkVol_Out_NonRef_Tubing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_Out_NonRef_Tubing.Size = New System.Drawing.Size(23, 21)
		Me.checkVol_Out_NonRef_Tubing.TabIndex = 71
		Me.checkVol_Out_NonRef_Tubing.Tag = "105"
		Me.checkVol_Out_NonRef_Tubing.UseVisualStyleBackColor = False
		'
		'FrameVolBalance
		'
		Me.FrameVolBalance.BackColor = System.Drawing.SystemColors.Control
		Me.FrameVolBalance.Controls.Add(Me._CheckVolBal_0)
		Me.FrameVolBalance.Controls.Add(Me._CheckVolBal_1)
		Me.FrameVolBalance.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameVolBalance.Location = New System.Drawing.Point(277, 308)
		Me.FrameVolBalance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameVolBalance.Name = "FrameVolBalance"
		Me.FrameVolBalance.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameVolBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameVolBalance.Size = New System.Drawing.Size(257, 50)
		Me.FrameVolBalance.TabIndex = 66
		Me.FrameVolBalance.TabStop = False
		Me.FrameVolBalance.Text = "volume balance"
		'
		'_CheckVolBal_0
		'
		Me._CheckVolBal_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckVolBal_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckVolBal_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckVolBal_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckVolBal_0.Location = New System.Drawing.Point(11, 22)
		Me._CheckVolBal_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._CheckVolBal_0.Name = "_CheckVolBal_0"
		Me._CheckVolBal_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckVolBal_0.Size = New System.Drawing.Size(172, 21)
		Me._CheckVolBal_0.TabIndex = 67
		Me._CheckVolBal_0.Tag = "100"
		Me._CheckVolBal_0.Text = "volumes"
		Me._CheckVolBal_0.UseVisualStyleBackColor = False
		'
		'_CheckVolBal_1
		'
		Me._CheckVolBal_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckVolBal_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckVolBal_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckVolBal_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckVolBal_1.Location = New System.Drawing.Point(192, 22)
		Me._CheckVolBal_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._CheckVolBal_1.Name = "_CheckVolBal_1"
		Me._CheckVolBal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckVolBal_1.Size = New System.Drawing.Size(23, 21)
		Me._CheckVolBal_1.TabIndex = 68
		Me._CheckVolBal_1.Tag = "101"
		Me._CheckVolBal_1.Text = "effluent volumes"
		Me._CheckVolBal_1.UseVisualStyleBackColor = False
		'
		'FramePressures
		'
		Me.FramePressures.BackColor = System.Drawing.SystemColors.Control
		Me.FramePressures.Controls.Add(Me.CheckPin_Pout)
		Me.FramePressures.Controls.Add(Me.checkPressureExt_In_Ref)
		Me.FramePressures.Controls.Add(Me.checkPressureExt_Out_Ref)
		Me.FramePressures.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePressures.Location = New System.Drawing.Point(277, 603)
		Me.FramePressures.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FramePressures.Name = "FramePressures"
		Me.FramePressures.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePressures.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePressures.Size = New System.Drawing.Size(257, 90)
		Me.FramePressures.TabIndex = 90
		Me.FramePressures.TabStop = False
		Me.FramePressures.Text = "pressures"
		'
		'CheckPin_Pout
		'
		Me.CheckPin_Pout.BackColor = System.Drawing.SystemColors.Control
		Me.CheckPin_Pout.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckPin_Pout.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPin_Pout.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckPin_Pout.Location = New System.Drawing.Point(21, 64)
		Me.CheckPin_Pout.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckPin_Pout.Name = "CheckPin_Pout"
		Me.CheckPin_Pout.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPin_Pout.Size = New System.Drawing.Size(215, 21)
		Me.CheckPin_Pout.TabIndex = 93
		Me.CheckPin_Pout.Tag = "9"
		Me.CheckPin_Pout.Text = "P_In - P_Out"
		Me.CheckPin_Pout.UseVisualStyleBackColor = False
		'
		'checkPressureExt_In_Ref
		'
		Me.checkPressureExt_In_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressureExt_In_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressureExt_In_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressureExt_In_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressureExt_In_Ref.Location = New System.Drawing.Point(21, 20)
		Me.checkPressureExt_In_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressureExt_In_Ref.Name = "checkPressureExt_In_Ref"
		Me.checkPressureExt_In_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressureExt_In_Ref.Size = New System.Drawing.Size(215, 21)
		Me.checkPressureExt_In_Ref.TabIndex = 91
		Me.checkPressureExt_In_Ref.Tag = "65"
		Me.checkPressureExt_In_Ref.Text = "inlet external pressure"
		Me.checkPressureExt_In_Ref.UseVisualStyleBackColor = False
		'
		'checkPressureExt_Out_Ref
		'
		Me.checkPressureExt_Out_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressureExt_Out_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressureExt_Out_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressureExt_Out_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressureExt_Out_Ref.Location = New System.Drawing.Point(21, 42)
		Me.checkPressureExt_Out_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressureExt_Out_Ref.Name = "checkPressureExt_Out_Ref"
		Me.checkPressureExt_Out_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressureExt_Out_Ref.Size = New System.Drawing.Size(215, 21)
		Me.checkPressureExt_Out_Ref.TabIndex = 92
		Me.checkPressureExt_Out_Ref.Tag = "66"
		Me.checkPressureExt_Out_Ref.Text = "outlet external pressure"
		Me.checkPressureExt_Out_Ref.UseVisualStyleBackColor = False
		'
		'FrameKr
		'
		Me.FrameKr.BackColor = System.Drawing.SystemColors.Control
		Me.FrameKr.Controls.Add(Me.checkKr_S_Liquid)
		Me.FrameKr.Controls.Add(Me.checkWelgeProd)
		Me.FrameKr.Controls.Add(Me.checkKref_Knonref_Gaz)
		Me.FrameKr.Controls.Add(Me.checkKnonref_Kref_Gaz)
		Me.FrameKr.Controls.Add(Me.checkFracFlow_Gaz)
		Me.FrameKr.Controls.Add(Me.checkKr_S_Gaz)
		Me.FrameKr.Controls.Add(Me.checkFracFlow)
		Me.FrameKr.Controls.Add(Me.checkKr_S)
		Me.FrameKr.Controls.Add(Me.checkSat_t)
		Me.FrameKr.Controls.Add(Me.checkKnonref_Kref)
		Me.FrameKr.Controls.Add(Me.checkKref_Knonref)
		Me.FrameKr.Controls.Add(Me.checkKnonref_t)
		Me.FrameKr.Controls.Add(Me.checkKref_t)
		Me.FrameKr.Controls.Add(Me.checkReticule)
		Me.FrameKr.Controls.Add(Me._lblCol_Nb_2)
		Me.FrameKr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameKr.Location = New System.Drawing.Point(11, 267)
		Me.FrameKr.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameKr.Name = "FrameKr"
		Me.FrameKr.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameKr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameKr.Size = New System.Drawing.Size(257, 272)
		Me.FrameKr.TabIndex = 22
		Me.FrameKr.TabStop = False
		Me.FrameKr.Text = "relative permeability"
		'
		'checkKr_S_Liquid
		'
		Me.checkKr_S_Liquid.BackColor = System.Drawing.SystemColors.Control
		Me.checkKr_S_Liquid.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKr_S_Liquid.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKr_S_Liquid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKr_S_Liquid.Location = New System.Drawing.Point(227, 39)
		Me.checkKr_S_Liquid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKr_S_Liquid.Name = "checkKr_S_Liquid"
		Me.checkKr_S_Liquid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKr_S_Liquid.Size = New System.Drawing.Size(23, 21)
		Me.checkKr_S_Liquid.TabIndex = 26
		Me.checkKr_S_Liquid.Tag = "110"
		Me.checkKr_S_Liquid.UseVisualStyleBackColor = False
		'
		'checkWelgeProd
		'
		Me.checkWelgeProd.BackColor = System.Drawing.SystemColors.Control
		Me.checkWelgeProd.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkWelgeProd.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkWelgeProd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkWelgeProd.Location = New System.Drawing.Point(11, 222)
		Me.checkWelgeProd.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkWelgeProd.Name = "checkWelgeProd"
		Me.checkWelgeProd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkWelgeProd.Size = New System.Drawing.Size(172, 21)
		Me.checkWelgeProd.TabIndex = 36
		Me.checkWelgeProd.Tag = "98"
		Me.checkWelgeProd.Text = "welge production"
		Me.checkWelgeProd.UseVisualStyleBackColor = False
		'
		'checkKref_Knonref_Gaz
		'
		Me.checkKref_Knonref_Gaz.BackColor = System.Drawing.SystemColors.Control
		Me.checkKref_Knonref_Gaz.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKref_Knonref_Gaz.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKref_Knonref_Gaz.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKref_Knonref_Gaz.Location = New System.Drawing.Point(197, 148)
		Me.checkKref_Knonref_Gaz.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKref_Knonref_Gaz.Name = "checkKref_Knonref_Gaz"
		Me.checkKref_Knonref_Gaz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKref_Knonref_Gaz.Size = New System.Drawing.Size(23, 21)
		Me.checkKref_Knonref_Gaz.TabIndex = 31
		Me.checkKref_Knonref_Gaz.Tag = "57"
		Me.checkKref_Knonref_Gaz.Text = "effluent volumes"
		Me.checkKref_Knonref_Gaz.UseVisualStyleBackColor = False
		'
		'checkKnonref_Kref_Gaz
		'
		Me.checkKnonref_Kref_Gaz.BackColor = System.Drawing.SystemColors.Control
		Me.checkKnonref_Kref_Gaz.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKnonref_Kref_Gaz.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKnonref_Kref_Gaz.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKnonref_Kref_Gaz.Location = New System.Drawing.Point(197, 174)
		Me.checkKnonref_Kref_Gaz.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKnonref_Kref_Gaz.Name = "checkKnonref_Kref_Gaz"
		Me.checkKnonref_Kref_Gaz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKnonref_Kref_Gaz.Size = New System.Drawing.Size(23, 21)
		Me.checkKnonref_Kref_Gaz.TabIndex = 33
		Me.checkKnonref_Kref_Gaz.Tag = "58"
		Me.checkKnonref_Kref_Gaz.Text = "effluent volumes"
		Me.checkKnonref_Kref_Gaz.UseVisualStyleBackColor = False
		'
		'checkFracFlow_Gaz
		'
		Me.checkFracFlow_Gaz.BackColor = System.Drawing.SystemColors.Control
		Me.checkFracFlow_Gaz.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkFracFlow_Gaz.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkFracFlow_Gaz.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkFracFlow_Gaz.Location = New System.Drawing.Point(197, 201)
		Me.checkFracFlow_Gaz.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkFracFlow_Gaz.Name = "checkFracFlow_Gaz"
		Me.checkFracFlow_Gaz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkFracFlow_Gaz.Size = New System.Drawing.Size(23, 21)
		Me.checkFracFlow_Gaz.TabIndex = 35
		Me.checkFracFlow_Gaz.Tag = "56"
		Me.checkFracFlow_Gaz.Text = "effluent volumes"
		Me.checkFracFlow_Gaz.UseVisualStyleBackColor = False
		'
		'checkKr_S_Gaz
		'
		Me.checkKr_S_Gaz.BackColor = System.Drawing.SystemColors.Control
		Me.checkKr_S_Gaz.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKr_S_Gaz.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKr_S_Gaz.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKr_S_Gaz.Location = New System.Drawing.Point(197, 39)
		Me.checkKr_S_Gaz.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKr_S_Gaz.Name = "checkKr_S_Gaz"
		Me.checkKr_S_Gaz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKr_S_Gaz.Size = New System.Drawing.Size(23, 21)
		Me.checkKr_S_Gaz.TabIndex = 25
		Me.checkKr_S_Gaz.Tag = "54"
		Me.checkKr_S_Gaz.Text = "effluent volumes"
		Me.checkKr_S_Gaz.UseVisualStyleBackColor = False
		'
		'checkFracFlow
		'
		Me.checkFracFlow.BackColor = System.Drawing.SystemColors.Control
		Me.checkFracFlow.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkFracFlow.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkFracFlow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkFracFlow.Location = New System.Drawing.Point(11, 199)
		Me.checkFracFlow.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkFracFlow.Name = "checkFracFlow"
		Me.checkFracFlow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkFracFlow.Size = New System.Drawing.Size(172, 21)
		Me.checkFracFlow.TabIndex = 34
		Me.checkFracFlow.Tag = "6"
		Me.checkFracFlow.Text = "fractional flow"
		Me.checkFracFlow.UseVisualStyleBackColor = False
		'
		'checkKr_S
		'
		Me.checkKr_S.BackColor = System.Drawing.SystemColors.Control
		Me.checkKr_S.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKr_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKr_S.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKr_S.Location = New System.Drawing.Point(11, 39)
		Me.checkKr_S.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKr_S.Name = "checkKr_S"
		Me.checkKr_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKr_S.Size = New System.Drawing.Size(172, 21)
		Me.checkKr_S.TabIndex = 24
		Me.checkKr_S.Tag = "4"
		Me.checkKr_S.Text = "Kr(S)"
		Me.checkKr_S.UseVisualStyleBackColor = False
		'
		'checkSat_t
		'
		Me.checkSat_t.BackColor = System.Drawing.SystemColors.Control
		Me.checkSat_t.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkSat_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkSat_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkSat_t.Location = New System.Drawing.Point(11, 69)
		Me.checkSat_t.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkSat_t.Name = "checkSat_t"
		Me.checkSat_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkSat_t.Size = New System.Drawing.Size(172, 21)
		Me.checkSat_t.TabIndex = 27
		Me.checkSat_t.Tag = "42"
		Me.checkSat_t.Text = "JBN  sat(t)"
		Me.checkSat_t.UseVisualStyleBackColor = False
		'
		'checkKnonref_Kref
		'
		Me.checkKnonref_Kref.BackColor = System.Drawing.SystemColors.Control
		Me.checkKnonref_Kref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKnonref_Kref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKnonref_Kref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKnonref_Kref.Location = New System.Drawing.Point(11, 172)
		Me.checkKnonref_Kref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKnonref_Kref.Name = "checkKnonref_Kref"
		Me.checkKnonref_Kref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKnonref_Kref.Size = New System.Drawing.Size(172, 21)
		Me.checkKnonref_Kref.TabIndex = 32
		Me.checkKnonref_Kref.Tag = "48"
		Me.checkKnonref_Kref.Text = "Kr_nonref/Kr_ref (S)"
		Me.checkKnonref_Kref.UseVisualStyleBackColor = False
		'
		'checkKref_Knonref
		'
		Me.checkKref_Knonref.BackColor = System.Drawing.SystemColors.Control
		Me.checkKref_Knonref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKref_Knonref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKref_Knonref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKref_Knonref.Location = New System.Drawing.Point(11, 148)
		Me.checkKref_Knonref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKref_Knonref.Name = "checkKref_Knonref"
		Me.checkKref_Knonref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKref_Knonref.Size = New System.Drawing.Size(172, 21)
		Me.checkKref_Knonref.TabIndex = 30
		Me.checkKref_Knonref.Tag = "47"
		Me.checkKref_Knonref.Text = "Kr_ref/Kr_nonref (S)"
		Me.checkKref_Knonref.UseVisualStyleBackColor = False
		'
		'checkKnonref_t
		'
		Me.checkKnonref_t.BackColor = System.Drawing.SystemColors.Control
		Me.checkKnonref_t.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKnonref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKnonref_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKnonref_t.Location = New System.Drawing.Point(11, 118)
		Me.checkKnonref_t.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKnonref_t.Name = "checkKnonref_t"
		Me.checkKnonref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKnonref_t.Size = New System.Drawing.Size(172, 21)
		Me.checkKnonref_t.TabIndex = 29
		Me.checkKnonref_t.Tag = "44"
		Me.checkKnonref_t.Text = "JBN  Kr_nonref(t)"
		Me.checkKnonref_t.UseVisualStyleBackColor = False
		'
		'checkKref_t
		'
		Me.checkKref_t.BackColor = System.Drawing.SystemColors.Control
		Me.checkKref_t.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkKref_t.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkKref_t.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkKref_t.Location = New System.Drawing.Point(11, 94)
		Me.checkKref_t.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkKref_t.Name = "checkKref_t"
		Me.checkKref_t.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkKref_t.Size = New System.Drawing.Size(172, 21)
		Me.checkKref_t.TabIndex = 28
		Me.checkKref_t.Tag = "43"
		Me.checkKref_t.Text = "JBN  Kr_ref(t)"
		Me.checkKref_t.UseVisualStyleBackColor = False
		'
		'checkReticule
		'
		Me.checkReticule.BackColor = System.Drawing.SystemColors.Control
		Me.checkReticule.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkReticule.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkReticule.Location = New System.Drawing.Point(11, 246)
		Me.checkReticule.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkReticule.Name = "checkReticule"
		Me.checkReticule.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkReticule.Size = New System.Drawing.Size(172, 21)
		Me.checkReticule.TabIndex = 37
		Me.checkReticule.Text = "show reticles (Kr-JBN)"
		Me.checkReticule.UseVisualStyleBackColor = False
		'
		'_lblCol_Nb_2
		'
		Me._lblCol_Nb_2.BackColor = System.Drawing.Color.Transparent
		Me._lblCol_Nb_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCol_Nb_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCol_Nb_2.Location = New System.Drawing.Point(164, 23)
		Me._lblCol_Nb_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._lblCol_Nb_2.Name = "_lblCol_Nb_2"
		Me._lblCol_Nb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCol_Nb_2.Size = New System.Drawing.Size(89, 25)
		Me._lblCol_Nb_2.TabIndex = 23
		Me._lblCol_Nb_2.Text = "1       2      3"
		'
		'FramePc
		'
		Me.FramePc.BackColor = System.Drawing.SystemColors.Control
		Me.FramePc.Controls.Add(Me.checkPc_Liquid)
		Me.FramePc.Controls.Add(Me._checkPcHysteresis_1)
		Me.FramePc.Controls.Add(Me._checkPcHysteresis_0)
		Me.FramePc.Controls.Add(Me.checkPcPorousPlate)
		Me.FramePc.Controls.Add(Me.checkRotationSpeed)
		Me.FramePc.Controls.Add(Me.checkPc_Gaz)
		Me.FramePc.Controls.Add(Me.checkPcCentri_Gaz)
		Me.FramePc.Controls.Add(Me.checkPc)
		Me.FramePc.Controls.Add(Me.checkPcCentri)
		Me.FramePc.Controls.Add(Me.lblPcHysteresis)
		Me.FramePc.Controls.Add(Me._lblCol_Nb_1)
		Me.FramePc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePc.Location = New System.Drawing.Point(11, 81)
		Me.FramePc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FramePc.Name = "FramePc"
		Me.FramePc.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePc.Size = New System.Drawing.Size(257, 183)
		Me.FramePc.TabIndex = 10
		Me.FramePc.TabStop = False
		Me.FramePc.Text = "capillary pressure"
		'
		'checkPc_Liquid
		'
		Me.checkPc_Liquid.BackColor = System.Drawing.SystemColors.Control
		Me.checkPc_Liquid.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPc_Liquid.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPc_Liquid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPc_Liquid.Location = New System.Drawing.Point(224, 34)
		Me.checkPc_Liquid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPc_Liquid.Name = "checkPc_Liquid"
		Me.checkPc_Liquid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPc_Liquid.Size = New System.Drawing.Size(23, 21)
		Me.checkPc_Liquid.TabIndex = 14
		Me.checkPc_Liquid.Tag = "109"
		Me.checkPc_Liquid.UseVisualStyleBackColor = False
		'
		'_checkPcHysteresis_1
		'
		Me._checkPcHysteresis_1.BackColor = System.Drawing.SystemColors.Control
		Me._checkPcHysteresis_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._checkPcHysteresis_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkPcHysteresis_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkPcHysteresis_1.Location = New System.Drawing.Point(195, 148)
		Me._checkPcHysteresis_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._checkPcHysteresis_1.Name = "_checkPcHysteresis_1"
		Me._checkPcHysteresis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkPcHysteresis_1.Size = New System.Drawing.Size(20, 21)
		Me._checkPcHysteresis_1.TabIndex = 21
		Me._checkPcHysteresis_1.Tag = "93"
		Me._checkPcHysteresis_1.UseVisualStyleBackColor = False
		'
		'_checkPcHysteresis_0
		'
		Me._checkPcHysteresis_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkPcHysteresis_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._checkPcHysteresis_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkPcHysteresis_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkPcHysteresis_0.Location = New System.Drawing.Point(131, 148)
		Me._checkPcHysteresis_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._checkPcHysteresis_0.Name = "_checkPcHysteresis_0"
		Me._checkPcHysteresis_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkPcHysteresis_0.Size = New System.Drawing.Size(52, 21)
		Me._checkPcHysteresis_0.TabIndex = 20
		Me._checkPcHysteresis_0.Tag = "92"
		Me._checkPcHysteresis_0.Text = "Pc"
		Me._checkPcHysteresis_0.UseVisualStyleBackColor = False
		'
		'checkPcPorousPlate
		'
		Me.checkPcPorousPlate.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcPorousPlate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPcPorousPlate.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcPorousPlate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcPorousPlate.Location = New System.Drawing.Point(21, 78)
		Me.checkPcPorousPlate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPcPorousPlate.Name = "checkPcPorousPlate"
		Me.checkPcPorousPlate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcPorousPlate.Size = New System.Drawing.Size(179, 21)
		Me.checkPcPorousPlate.TabIndex = 17
		Me.checkPcPorousPlate.Tag = "94"
		Me.checkPcPorousPlate.Text = "Pc porous plate"
		Me.checkPcPorousPlate.UseVisualStyleBackColor = False
		'
		'checkRotationSpeed
		'
		Me.checkRotationSpeed.BackColor = System.Drawing.SystemColors.Control
		Me.checkRotationSpeed.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkRotationSpeed.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRotationSpeed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRotationSpeed.Location = New System.Drawing.Point(21, 98)
		Me.checkRotationSpeed.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkRotationSpeed.Name = "checkRotationSpeed"
		Me.checkRotationSpeed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRotationSpeed.Size = New System.Drawing.Size(179, 21)
		Me.checkRotationSpeed.TabIndex = 18
		Me.checkRotationSpeed.Tag = "67"
		Me.checkRotationSpeed.Text = "centri rotation speed"
		Me.checkRotationSpeed.UseVisualStyleBackColor = False
		'
		'checkPc_Gaz
		'
		Me.checkPc_Gaz.BackColor = System.Drawing.SystemColors.Control
		Me.checkPc_Gaz.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPc_Gaz.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPc_Gaz.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPc_Gaz.Location = New System.Drawing.Point(192, 34)
		Me.checkPc_Gaz.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPc_Gaz.Name = "checkPc_Gaz"
		Me.checkPc_Gaz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPc_Gaz.Size = New System.Drawing.Size(23, 21)
		Me.checkPc_Gaz.TabIndex = 13
		Me.checkPc_Gaz.Tag = "51"
		Me.checkPc_Gaz.Text = "effluent volumes"
		Me.checkPc_Gaz.UseVisualStyleBackColor = False
		'
		'checkPcCentri_Gaz
		'
		Me.checkPcCentri_Gaz.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcCentri_Gaz.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPcCentri_Gaz.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcCentri_Gaz.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcCentri_Gaz.Location = New System.Drawing.Point(192, 57)
		Me.checkPcCentri_Gaz.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPcCentri_Gaz.Name = "checkPcCentri_Gaz"
		Me.checkPcCentri_Gaz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcCentri_Gaz.Size = New System.Drawing.Size(23, 21)
		Me.checkPcCentri_Gaz.TabIndex = 16
		Me.checkPcCentri_Gaz.Tag = "59"
		Me.checkPcCentri_Gaz.Text = "effluent volumes"
		Me.checkPcCentri_Gaz.UseVisualStyleBackColor = False
		'
		'checkPc
		'
		Me.checkPc.BackColor = System.Drawing.SystemColors.Control
		Me.checkPc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPc.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPc.Location = New System.Drawing.Point(21, 34)
		Me.checkPc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPc.Name = "checkPc"
		Me.checkPc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPc.Size = New System.Drawing.Size(161, 21)
		Me.checkPc.TabIndex = 12
		Me.checkPc.Tag = "1"
		Me.checkPc.Text = "Pc"
		Me.checkPc.UseVisualStyleBackColor = False
		'
		'checkPcCentri
		'
		Me.checkPcCentri.BackColor = System.Drawing.SystemColors.Control
		Me.checkPcCentri.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPcCentri.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPcCentri.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPcCentri.Location = New System.Drawing.Point(21, 57)
		Me.checkPcCentri.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPcCentri.Name = "checkPcCentri"
		Me.checkPcCentri.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPcCentri.Size = New System.Drawing.Size(161, 21)
		Me.checkPcCentri.TabIndex = 15
		Me.checkPcCentri.Tag = "29"
		Me.checkPcCentri.Text = "Pc centri"
		Me.checkPcCentri.UseVisualStyleBackColor = False
		'
		'lblPcHysteresis
		'
		Me.lblPcHysteresis.BackColor = System.Drawing.Color.Transparent
		Me.lblPcHysteresis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPcHysteresis.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPcHysteresis.Location = New System.Drawing.Point(11, 128)
		Me.lblPcHysteresis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblPcHysteresis.Name = "lblPcHysteresis"
		Me.lblPcHysteresis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPcHysteresis.Size = New System.Drawing.Size(113, 21)
		Me.lblPcHysteresis.TabIndex = 19
		Me.lblPcHysteresis.Text = "Hysteresis Pc:"
		'
		'_lblCol_Nb_1
		'
		Me._lblCol_Nb_1.BackColor = System.Drawing.Color.Transparent
		Me._lblCol_Nb_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCol_Nb_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCol_Nb_1.Location = New System.Drawing.Point(165, 20)
		Me._lblCol_Nb_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._lblCol_Nb_1.Name = "_lblCol_Nb_1"
		Me._lblCol_Nb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCol_Nb_1.Size = New System.Drawing.Size(81, 21)
		Me._lblCol_Nb_1.TabIndex = 11
		Me._lblCol_Nb_1.Text = "1      2      3"
		'
		'FrameMisc
		'
		Me.FrameMisc.BackColor = System.Drawing.SystemColors.Control
		Me.FrameMisc.Controls.Add(Me.CheckSatMoy_Liquid)
		Me.FrameMisc.Controls.Add(Me.CheckSatMoy_NonRef)
		Me.FrameMisc.Controls.Add(Me.CheckLagTime_Out)
		Me.FrameMisc.Controls.Add(Me.CheckSatMoy_Ref)
		Me.FrameMisc.Controls.Add(Me.CheckOptim_Times)
		Me.FrameMisc.Controls.Add(Me.checkOptimization)
		Me.FrameMisc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameMisc.Location = New System.Drawing.Point(11, 539)
		Me.FrameMisc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameMisc.Name = "FrameMisc"
		Me.FrameMisc.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameMisc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameMisc.Size = New System.Drawing.Size(257, 154)
		Me.FrameMisc.TabIndex = 38
		Me.FrameMisc.TabStop = False
		Me.FrameMisc.Text = "misc."
		'
		'CheckSatMoy_Liquid
		'
		Me.CheckSatMoy_Liquid.BackColor = System.Drawing.SystemColors.Control
		Me.CheckSatMoy_Liquid.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckSatMoy_Liquid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckSatMoy_Liquid.Location = New System.Drawing.Point(227, 30)
		Me.CheckSatMoy_Liquid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckSatMoy_Liquid.Name = "CheckSatMoy_Liquid"
		Me.CheckSatMoy_Liquid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckSatMoy_Liquid.Size = New System.Drawing.Size(23, 21)
		Me.CheckSatMoy_Liquid.TabIndex = 41
		Me.CheckSatMoy_Liquid.Tag = "112"
		Me.CheckSatMoy_Liquid.UseVisualStyleBackColor = False
		'
		'CheckSatMoy_NonRef
		'
		Me.CheckSatMoy_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.CheckSatMoy_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckSatMoy_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckSatMoy_NonRef.Location = New System.Drawing.Point(197, 30)
		Me.CheckSatMoy_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckSatMoy_NonRef.Name = "CheckSatMoy_NonRef"
		Me.CheckSatMoy_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckSatMoy_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.CheckSatMoy_NonRef.TabIndex = 40
		Me.CheckSatMoy_NonRef.Tag = "113"
		Me.CheckSatMoy_NonRef.UseVisualStyleBackColor = False
		'
		'CheckLagTime_Out
		'
		Me.CheckLagTime_Out.BackColor = System.Drawing.SystemColors.Control
		Me.CheckLagTime_Out.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckLagTime_Out.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckLagTime_Out.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckLagTime_Out.Location = New System.Drawing.Point(21, 126)
		Me.CheckLagTime_Out.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckLagTime_Out.Name = "CheckLagTime_Out"
		Me.CheckLagTime_Out.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckLagTime_Out.Size = New System.Drawing.Size(223, 21)
		Me.CheckLagTime_Out.TabIndex = 44
		Me.CheckLagTime_Out.Tag = "61"
		Me.CheckLagTime_Out.Text = "outlet lag time"
		Me.CheckLagTime_Out.UseVisualStyleBackColor = False
		'
		'CheckSatMoy_Ref
		'
		Me.CheckSatMoy_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.CheckSatMoy_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckSatMoy_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckSatMoy_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckSatMoy_Ref.Location = New System.Drawing.Point(21, 30)
		Me.CheckSatMoy_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckSatMoy_Ref.Name = "CheckSatMoy_Ref"
		Me.CheckSatMoy_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckSatMoy_Ref.Size = New System.Drawing.Size(161, 21)
		Me.CheckSatMoy_Ref.TabIndex = 39
		Me.CheckSatMoy_Ref.Tag = "60"
		Me.CheckSatMoy_Ref.Text = "average saturation"
		Me.CheckSatMoy_Ref.UseVisualStyleBackColor = False
		'
		'CheckOptim_Times
		'
		Me.CheckOptim_Times.BackColor = System.Drawing.SystemColors.Control
		Me.CheckOptim_Times.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckOptim_Times.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckOptim_Times.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckOptim_Times.Location = New System.Drawing.Point(21, 94)
		Me.CheckOptim_Times.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckOptim_Times.Name = "CheckOptim_Times"
		Me.CheckOptim_Times.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckOptim_Times.Size = New System.Drawing.Size(223, 21)
		Me.CheckOptim_Times.TabIndex = 43
		Me.CheckOptim_Times.Tag = "55"
		Me.CheckOptim_Times.Text = "times for optimization"
		Me.CheckOptim_Times.UseVisualStyleBackColor = False
		'
		'checkOptimization
		'
		Me.checkOptimization.BackColor = System.Drawing.SystemColors.Control
		Me.checkOptimization.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkOptimization.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkOptimization.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkOptimization.Location = New System.Drawing.Point(21, 62)
		Me.checkOptimization.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkOptimization.Name = "checkOptimization"
		Me.checkOptimization.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkOptimization.Size = New System.Drawing.Size(223, 21)
		Me.checkOptimization.TabIndex = 42
		Me.checkOptimization.Tag = "5"
		Me.checkOptimization.Text = "optimization"
		Me.checkOptimization.UseVisualStyleBackColor = False
		'
		'FrameInlet
		'
		Me.FrameInlet.BackColor = System.Drawing.SystemColors.Control
		Me.FrameInlet.Controls.Add(Me.checkPressures_In_Pc)
		Me.FrameInlet.Controls.Add(Me.checkVol_In_Total)
		Me.FrameInlet.Controls.Add(Me.checkRates_In_Total)
		Me.FrameInlet.Controls.Add(Me.checkPressures_In_NonRef)
		Me.FrameInlet.Controls.Add(Me.checkRates_In_NonRef)
		Me.FrameInlet.Controls.Add(Me.checkVol_In_NonRef)
		Me.FrameInlet.Controls.Add(Me.checkPressures_In_Ref)
		Me.FrameInlet.Controls.Add(Me.checkVol_In_Ref)
		Me.FrameInlet.Controls.Add(Me.checkRates_In_Ref)
		Me.FrameInlet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameInlet.Location = New System.Drawing.Point(277, 81)
		Me.FrameInlet.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameInlet.Name = "FrameInlet"
		Me.FrameInlet.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameInlet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameInlet.Size = New System.Drawing.Size(257, 95)
		Me.FrameInlet.TabIndex = 45
		Me.FrameInlet.TabStop = False
		Me.FrameInlet.Text = "inlet sample"
		'
		'checkPressures_In_Pc
		'
		Me.checkPressures_In_Pc.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressures_In_Pc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressures_In_Pc.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressures_In_Pc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressures_In_Pc.Location = New System.Drawing.Point(224, 66)
		Me.checkPressures_In_Pc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressures_In_Pc.Name = "checkPressures_In_Pc"
		Me.checkPressures_In_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressures_In_Pc.Size = New System.Drawing.Size(23, 21)
		Me.checkPressures_In_Pc.TabIndex = 54
		Me.checkPressures_In_Pc.Tag = "24"
		Me.checkPressures_In_Pc.Text = "effluent volumes"
		Me.checkPressures_In_Pc.UseVisualStyleBackColor = False
		'
		'checkVol_In_Total
		'
		Me.checkVol_In_Total.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_In_Total.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_In_Total.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_In_Total.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_In_Total.Location = New System.Drawing.Point(224, 42)
		Me.checkVol_In_Total.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_In_Total.Name = "checkVol_In_Total"
		Me.checkVol_In_Total.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_In_Total.Size = New System.Drawing.Size(23, 21)
		Me.checkVol_In_Total.TabIndex = 51
		Me.checkVol_In_Total.Tag = "15"
		Me.checkVol_In_Total.UseVisualStyleBackColor = False
		'
		'checkRates_In_Total
		'
		Me.checkRates_In_Total.BackColor = System.Drawing.SystemColors.Control
		Me.checkRates_In_Total.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkRates_In_Total.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRates_In_Total.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRates_In_Total.Location = New System.Drawing.Point(224, 17)
		Me.checkRates_In_Total.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkRates_In_Total.Name = "checkRates_In_Total"
		Me.checkRates_In_Total.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRates_In_Total.Size = New System.Drawing.Size(23, 21)
		Me.checkRates_In_Total.TabIndex = 48
		Me.checkRates_In_Total.Tag = "18"
		Me.checkRates_In_Total.UseVisualStyleBackColor = False
		'
		'checkPressures_In_NonRef
		'
		Me.checkPressures_In_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressures_In_NonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressures_In_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressures_In_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressures_In_NonRef.Location = New System.Drawing.Point(192, 66)
		Me.checkPressures_In_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressures_In_NonRef.Name = "checkPressures_In_NonRef"
		Me.checkPressures_In_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressures_In_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.checkPressures_In_NonRef.TabIndex = 53
		Me.checkPressures_In_NonRef.Tag = "23"
		Me.checkPressures_In_NonRef.Text = "effluent volumes"
		Me.checkPressures_In_NonRef.UseVisualStyleBackColor = False
		'
		'checkRates_In_NonRef
		'
		Me.checkRates_In_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.checkRates_In_NonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkRates_In_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRates_In_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRates_In_NonRef.Location = New System.Drawing.Point(192, 17)
		Me.checkRates_In_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkRates_In_NonRef.Name = "checkRates_In_NonRef"
		Me.checkRates_In_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRates_In_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.checkRates_In_NonRef.TabIndex = 47
		Me.checkRates_In_NonRef.Tag = "17"
		Me.checkRates_In_NonRef.Text = "effluent volumes"
		Me.checkRates_In_NonRef.UseVisualStyleBackColor = False
		'
		'checkVol_In_NonRef
		'
		Me.checkVol_In_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_In_NonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_In_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_In_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_In_NonRef.Location = New System.Drawing.Point(192, 42)
		Me.checkVol_In_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_In_NonRef.Name = "checkVol_In_NonRef"
		Me.checkVol_In_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_In_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.checkVol_In_NonRef.TabIndex = 50
		Me.checkVol_In_NonRef.Tag = "14"
		Me.checkVol_In_NonRef.Text = "effluent volumes"
		Me.checkVol_In_NonRef.UseVisualStyleBackColor = False
		'
		'checkPressures_In_Ref
		'
		Me.checkPressures_In_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressures_In_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressures_In_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressures_In_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressures_In_Ref.Location = New System.Drawing.Point(4, 66)
		Me.checkPressures_In_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressures_In_Ref.Name = "checkPressures_In_Ref"
		Me.checkPressures_In_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressures_In_Ref.Size = New System.Drawing.Size(183, 21)
		Me.checkPressures_In_Ref.TabIndex = 52
		Me.checkPressures_In_Ref.Tag = "22"
		Me.checkPressures_In_Ref.Text = "pressure (sample face)"
		Me.checkPressures_In_Ref.UseVisualStyleBackColor = False
		'
		'checkVol_In_Ref
		'
		Me.checkVol_In_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_In_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_In_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_In_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_In_Ref.Location = New System.Drawing.Point(15, 42)
		Me.checkVol_In_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_In_Ref.Name = "checkVol_In_Ref"
		Me.checkVol_In_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_In_Ref.Size = New System.Drawing.Size(172, 21)
		Me.checkVol_In_Ref.TabIndex = 49
		Me.checkVol_In_Ref.Tag = "13"
		Me.checkVol_In_Ref.Text = "volumes"
		Me.checkVol_In_Ref.UseVisualStyleBackColor = False
		'
		'checkRates_In_Ref
		'
		Me.checkRates_In_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkRates_In_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkRates_In_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRates_In_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRates_In_Ref.Location = New System.Drawing.Point(15, 17)
		Me.checkRates_In_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkRates_In_Ref.Name = "checkRates_In_Ref"
		Me.checkRates_In_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRates_In_Ref.Size = New System.Drawing.Size(172, 21)
		Me.checkRates_In_Ref.TabIndex = 46
		Me.checkRates_In_Ref.Tag = "16"
		Me.checkRates_In_Ref.Text = "flow rates"
		Me.checkRates_In_Ref.UseVisualStyleBackColor = False
		'
		'FrameOutlet
		'
		Me.FrameOutlet.BackColor = System.Drawing.SystemColors.Control
		Me.FrameOutlet.Controls.Add(Me.CheckRate_Out_Gaz_Pmoy)
		Me.FrameOutlet.Controls.Add(Me.checkPressures_Out_Pc)
		Me.FrameOutlet.Controls.Add(Me.checkVol_Out_Total)
		Me.FrameOutlet.Controls.Add(Me.checkRates_Out_Total)
		Me.FrameOutlet.Controls.Add(Me.checkPressures_Out_NonRef)
		Me.FrameOutlet.Controls.Add(Me.checkRates_Out_NonRef)
		Me.FrameOutlet.Controls.Add(Me.checkVol_Out_NonRef)
		Me.FrameOutlet.Controls.Add(Me.checkPressures_Out_Ref)
		Me.FrameOutlet.Controls.Add(Me.checkVol_Out_Ref)
		Me.FrameOutlet.Controls.Add(Me.checkRates_Out_Ref)
		Me.FrameOutlet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameOutlet.Location = New System.Drawing.Point(277, 180)
		Me.FrameOutlet.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameOutlet.Name = "FrameOutlet"
		Me.FrameOutlet.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameOutlet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameOutlet.Size = New System.Drawing.Size(257, 124)
		Me.FrameOutlet.TabIndex = 55
		Me.FrameOutlet.TabStop = False
		Me.FrameOutlet.Text = "outlet sample"
		'
		'CheckRate_Out_Gaz_Pmoy
		'
		Me.CheckRate_Out_Gaz_Pmoy.BackColor = System.Drawing.SystemColors.Control
		Me.CheckRate_Out_Gaz_Pmoy.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckRate_Out_Gaz_Pmoy.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckRate_Out_Gaz_Pmoy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckRate_Out_Gaz_Pmoy.Location = New System.Drawing.Point(11, 94)
		Me.CheckRate_Out_Gaz_Pmoy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckRate_Out_Gaz_Pmoy.Name = "CheckRate_Out_Gaz_Pmoy"
		Me.CheckRate_Out_Gaz_Pmoy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckRate_Out_Gaz_Pmoy.Size = New System.Drawing.Size(236, 21)
		Me.CheckRate_Out_Gaz_Pmoy.TabIndex = 65
		Me.CheckRate_Out_Gaz_Pmoy.Tag = "99"
		Me.CheckRate_Out_Gaz_Pmoy.Text = "gaz rate at average pressure"
		Me.CheckRate_Out_Gaz_Pmoy.UseVisualStyleBackColor = False
		'
		'checkPressures_Out_Pc
		'
		Me.checkPressures_Out_Pc.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressures_Out_Pc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressures_Out_Pc.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressures_Out_Pc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressures_Out_Pc.Location = New System.Drawing.Point(224, 69)
		Me.checkPressures_Out_Pc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressures_Out_Pc.Name = "checkPressures_Out_Pc"
		Me.checkPressures_Out_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressures_Out_Pc.Size = New System.Drawing.Size(23, 21)
		Me.checkPressures_Out_Pc.TabIndex = 64
		Me.checkPressures_Out_Pc.Tag = "21"
		Me.checkPressures_Out_Pc.Text = "effluent volumes"
		Me.checkPressures_Out_Pc.UseVisualStyleBackColor = False
		'
		'checkVol_Out_Total
		'
		Me.checkVol_Out_Total.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_Out_Total.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_Out_Total.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_Out_Total.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_Out_Total.Location = New System.Drawing.Point(224, 44)
		Me.checkVol_Out_Total.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_Out_Total.Name = "checkVol_Out_Total"
		Me.checkVol_Out_Total.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_Out_Total.Size = New System.Drawing.Size(23, 21)
		Me.checkVol_Out_Total.TabIndex = 61
		Me.checkVol_Out_Total.Tag = "12"
		Me.checkVol_Out_Total.UseVisualStyleBackColor = False
		'
		'checkRates_Out_Total
		'
		Me.checkRates_Out_Total.BackColor = System.Drawing.SystemColors.Control
		Me.checkRates_Out_Total.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkRates_Out_Total.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRates_Out_Total.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRates_Out_Total.Location = New System.Drawing.Point(224, 20)
		Me.checkRates_Out_Total.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkRates_Out_Total.Name = "checkRates_Out_Total"
		Me.checkRates_Out_Total.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRates_Out_Total.Size = New System.Drawing.Size(23, 21)
		Me.checkRates_Out_Total.TabIndex = 58
		Me.checkRates_Out_Total.Tag = "27"
		Me.checkRates_Out_Total.UseVisualStyleBackColor = False
		'
		'checkPressures_Out_NonRef
		'
		Me.checkPressures_Out_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressures_Out_NonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressures_Out_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressures_Out_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressures_Out_NonRef.Location = New System.Drawing.Point(192, 69)
		Me.checkPressures_Out_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressures_Out_NonRef.Name = "checkPressures_Out_NonRef"
		Me.checkPressures_Out_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressures_Out_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.checkPressures_Out_NonRef.TabIndex = 63
		Me.checkPressures_Out_NonRef.Tag = "20"
		Me.checkPressures_Out_NonRef.Text = "effluent volumes"
		Me.checkPressures_Out_NonRef.UseVisualStyleBackColor = False
		'
		'checkRates_Out_NonRef
		'
		Me.checkRates_Out_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.checkRates_Out_NonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkRates_Out_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRates_Out_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRates_Out_NonRef.Location = New System.Drawing.Point(192, 20)
		Me.checkRates_Out_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkRates_Out_NonRef.Name = "checkRates_Out_NonRef"
		Me.checkRates_Out_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRates_Out_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.checkRates_Out_NonRef.TabIndex = 57
		Me.checkRates_Out_NonRef.Tag = "26"
		Me.checkRates_Out_NonRef.UseVisualStyleBackColor = False
		'
		'checkVol_Out_NonRef
		'
		Me.checkVol_Out_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_Out_NonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_Out_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_Out_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_Out_NonRef.Location = New System.Drawing.Point(192, 44)
		Me.checkVol_Out_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_Out_NonRef.Name = "checkVol_Out_NonRef"
		Me.checkVol_Out_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_Out_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.checkVol_Out_NonRef.TabIndex = 60
		Me.checkVol_Out_NonRef.Tag = "11"
		Me.checkVol_Out_NonRef.UseVisualStyleBackColor = False
		'
		'checkPressures_Out_Ref
		'
		Me.checkPressures_Out_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressures_Out_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressures_Out_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressures_Out_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressures_Out_Ref.Location = New System.Drawing.Point(7, 69)
		Me.checkPressures_Out_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressures_Out_Ref.Name = "checkPressures_Out_Ref"
		Me.checkPressures_Out_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressures_Out_Ref.Size = New System.Drawing.Size(179, 21)
		Me.checkPressures_Out_Ref.TabIndex = 62
		Me.checkPressures_Out_Ref.Tag = "19"
		Me.checkPressures_Out_Ref.Text = "pressure (sample face)"
		Me.checkPressures_Out_Ref.UseVisualStyleBackColor = False
		'
		'checkVol_Out_Ref
		'
		Me.checkVol_Out_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkVol_Out_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkVol_Out_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkVol_Out_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkVol_Out_Ref.Location = New System.Drawing.Point(13, 44)
		Me.checkVol_Out_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkVol_Out_Ref.Name = "checkVol_Out_Ref"
		Me.checkVol_Out_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkVol_Out_Ref.Size = New System.Drawing.Size(172, 21)
		Me.checkVol_Out_Ref.TabIndex = 59
		Me.checkVol_Out_Ref.Tag = "10"
		Me.checkVol_Out_Ref.Text = "volumes"
		Me.checkVol_Out_Ref.UseVisualStyleBackColor = False
		'
		'checkRates_Out_Ref
		'
		Me.checkRates_Out_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkRates_Out_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkRates_Out_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRates_Out_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRates_Out_Ref.Location = New System.Drawing.Point(13, 20)
		Me.checkRates_Out_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkRates_Out_Ref.Name = "checkRates_Out_Ref"
		Me.checkRates_Out_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRates_Out_Ref.Size = New System.Drawing.Size(172, 21)
		Me.checkRates_Out_Ref.TabIndex = 56
		Me.checkRates_Out_Ref.Tag = "25"
		Me.checkRates_Out_Ref.Text = "flow rates"
		Me.checkRates_Out_Ref.UseVisualStyleBackColor = False
		'
		'FrameProfiles
		'
		Me.FrameProfiles.BackColor = System.Drawing.SystemColors.Control
		Me.FrameProfiles.Controls.Add(Me.checkSatProf_Liq)
		Me.FrameProfiles.Controls.Add(Me.check_SatNonRefInit)
		Me.FrameProfiles.Controls.Add(Me.check_SatRefInit)
		Me.FrameProfiles.Controls.Add(Me.CheckPermeability)
		Me.FrameProfiles.Controls.Add(Me.ChecKPhi)
		Me.FrameProfiles.Controls.Add(Me.checknonrefPressureProfiles_Times)
		Me.FrameProfiles.Controls.Add(Me.checknonRefSatProfiles_Times)
		Me.FrameProfiles.Controls.Add(Me.checkrefPressureProfiles_Times)
		Me.FrameProfiles.Controls.Add(Me.checkSatProf_NonRef)
		Me.FrameProfiles.Controls.Add(Me.checkPressProf_Pc)
		Me.FrameProfiles.Controls.Add(Me.checkPressProf_NonRef)
		Me.FrameProfiles.Controls.Add(Me.checkPressProf_Ref)
		Me.FrameProfiles.Controls.Add(Me.checkSatProf_Ref)
		Me.FrameProfiles.Controls.Add(Me.checkRefSatProfiles_Times)
		Me.FrameProfiles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameProfiles.Location = New System.Drawing.Point(277, 423)
		Me.FrameProfiles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameProfiles.Name = "FrameProfiles"
		Me.FrameProfiles.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameProfiles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameProfiles.Size = New System.Drawing.Size(257, 181)
		Me.FrameProfiles.TabIndex = 75
		Me.FrameProfiles.TabStop = False
		Me.FrameProfiles.Text = "profiles"
		'
		'checkSatProf_Liq
		'
		Me.checkSatProf_Liq.BackColor = System.Drawing.SystemColors.Control
		Me.checkSatProf_Liq.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkSatProf_Liq.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkSatProf_Liq.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkSatProf_Liq.Location = New System.Drawing.Point(224, 20)
		Me.checkSatProf_Liq.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkSatProf_Liq.Name = "checkSatProf_Liq"
		Me.checkSatProf_Liq.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkSatProf_Liq.Size = New System.Drawing.Size(23, 21)
		Me.checkSatProf_Liq.TabIndex = 78
		Me.checkSatProf_Liq.Tag = "111"
		Me.checkSatProf_Liq.UseVisualStyleBackColor = False
		'
		'check_SatNonRefInit
		'
		Me.check_SatNonRefInit.BackColor = System.Drawing.SystemColors.Control
		Me.check_SatNonRefInit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.check_SatNonRefInit.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_SatNonRefInit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.check_SatNonRefInit.Location = New System.Drawing.Point(192, 121)
		Me.check_SatNonRefInit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.check_SatNonRefInit.Name = "check_SatNonRefInit"
		Me.check_SatNonRefInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_SatNonRefInit.Size = New System.Drawing.Size(23, 21)
		Me.check_SatNonRefInit.TabIndex = 87
		Me.check_SatNonRefInit.Tag = "40"
		Me.check_SatNonRefInit.UseVisualStyleBackColor = False
		'
		'check_SatRefInit
		'
		Me.check_SatRefInit.BackColor = System.Drawing.SystemColors.Control
		Me.check_SatRefInit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.check_SatRefInit.Cursor = System.Windows.Forms.Cursors.Default
		Me.check_SatRefInit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.check_SatRefInit.Location = New System.Drawing.Point(11, 121)
		Me.check_SatRefInit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.check_SatRefInit.Name = "check_SatRefInit"
		Me.check_SatRefInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.check_SatRefInit.Size = New System.Drawing.Size(172, 20)
		Me.check_SatRefInit.TabIndex = 86
		Me.check_SatRefInit.Tag = "39"
		Me.check_SatRefInit.Text = "initial saturation"
		Me.check_SatRefInit.UseVisualStyleBackColor = False
		'
		'CheckPermeability
		'
		Me.CheckPermeability.BackColor = System.Drawing.SystemColors.Control
		Me.CheckPermeability.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckPermeability.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPermeability.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckPermeability.Location = New System.Drawing.Point(128, 148)
		Me.CheckPermeability.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckPermeability.Name = "CheckPermeability"
		Me.CheckPermeability.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPermeability.Size = New System.Drawing.Size(108, 31)
		Me.CheckPermeability.TabIndex = 89
		Me.CheckPermeability.Tag = "97"
		Me.CheckPermeability.Text = "permeability"
		Me.CheckPermeability.UseVisualStyleBackColor = False
		'
		'ChecKPhi
		'
		Me.ChecKPhi.BackColor = System.Drawing.SystemColors.Control
		Me.ChecKPhi.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ChecKPhi.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChecKPhi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChecKPhi.Location = New System.Drawing.Point(11, 148)
		Me.ChecKPhi.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.ChecKPhi.Name = "ChecKPhi"
		Me.ChecKPhi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChecKPhi.Size = New System.Drawing.Size(92, 31)
		Me.ChecKPhi.TabIndex = 88
		Me.ChecKPhi.Tag = "96"
		Me.ChecKPhi.Text = "porosity"
		Me.ChecKPhi.UseVisualStyleBackColor = False
		'
		'checknonrefPressureProfiles_Times
		'
		Me.checknonrefPressureProfiles_Times.BackColor = System.Drawing.SystemColors.Control
		Me.checknonrefPressureProfiles_Times.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checknonrefPressureProfiles_Times.Cursor = System.Windows.Forms.Cursors.Default
		Me.checknonrefPressureProfiles_Times.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checknonrefPressureProfiles_Times.Location = New System.Drawing.Point(192, 87)
		Me.checknonrefPressureProfiles_Times.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checknonrefPressureProfiles_Times.Name = "checknonrefPressureProfiles_Times"
		Me.checknonrefPressureProfiles_Times.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checknonrefPressureProfiles_Times.Size = New System.Drawing.Size(23, 31)
		Me.checknonrefPressureProfiles_Times.TabIndex = 85
		Me.checknonrefPressureProfiles_Times.Tag = "50"
		Me.checknonrefPressureProfiles_Times.Text = "effluent volumes"
		Me.checknonrefPressureProfiles_Times.UseVisualStyleBackColor = False
		'
		'checknonRefSatProfiles_Times
		'
		Me.checknonRefSatProfiles_Times.BackColor = System.Drawing.SystemColors.Control
		Me.checknonRefSatProfiles_Times.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checknonRefSatProfiles_Times.Cursor = System.Windows.Forms.Cursors.Default
		Me.checknonRefSatProfiles_Times.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checknonRefSatProfiles_Times.Location = New System.Drawing.Point(192, 64)
		Me.checknonRefSatProfiles_Times.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checknonRefSatProfiles_Times.Name = "checknonRefSatProfiles_Times"
		Me.checknonRefSatProfiles_Times.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checknonRefSatProfiles_Times.Size = New System.Drawing.Size(23, 26)
		Me.checknonRefSatProfiles_Times.TabIndex = 83
		Me.checknonRefSatProfiles_Times.Tag = "38"
		Me.checknonRefSatProfiles_Times.Text = "effluent volumes"
		Me.checknonRefSatProfiles_Times.UseVisualStyleBackColor = False
		'
		'checkrefPressureProfiles_Times
		'
		Me.checkrefPressureProfiles_Times.BackColor = System.Drawing.SystemColors.Control
		Me.checkrefPressureProfiles_Times.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkrefPressureProfiles_Times.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkrefPressureProfiles_Times.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkrefPressureProfiles_Times.Location = New System.Drawing.Point(11, 91)
		Me.checkrefPressureProfiles_Times.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkrefPressureProfiles_Times.Name = "checkrefPressureProfiles_Times"
		Me.checkrefPressureProfiles_Times.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkrefPressureProfiles_Times.Size = New System.Drawing.Size(172, 22)
		Me.checkrefPressureProfiles_Times.TabIndex = 84
		Me.checkrefPressureProfiles_Times.Tag = "49"
		Me.checkrefPressureProfiles_Times.Text = "times for pressure"
		Me.checkrefPressureProfiles_Times.UseVisualStyleBackColor = False
		'
		'checkSatProf_NonRef
		'
		Me.checkSatProf_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.checkSatProf_NonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkSatProf_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkSatProf_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkSatProf_NonRef.Location = New System.Drawing.Point(192, 20)
		Me.checkSatProf_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkSatProf_NonRef.Name = "checkSatProf_NonRef"
		Me.checkSatProf_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkSatProf_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.checkSatProf_NonRef.TabIndex = 77
		Me.checkSatProf_NonRef.Tag = "37"
		Me.checkSatProf_NonRef.Text = "effluent volumes"
		Me.checkSatProf_NonRef.UseVisualStyleBackColor = False
		'
		'checkPressProf_Pc
		'
		Me.checkPressProf_Pc.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressProf_Pc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressProf_Pc.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressProf_Pc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressProf_Pc.Location = New System.Drawing.Point(224, 44)
		Me.checkPressProf_Pc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressProf_Pc.Name = "checkPressProf_Pc"
		Me.checkPressProf_Pc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressProf_Pc.Size = New System.Drawing.Size(23, 21)
		Me.checkPressProf_Pc.TabIndex = 81
		Me.checkPressProf_Pc.Tag = "35"
		Me.checkPressProf_Pc.Text = "effluent volumes"
		Me.checkPressProf_Pc.UseVisualStyleBackColor = False
		'
		'checkPressProf_NonRef
		'
		Me.checkPressProf_NonRef.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressProf_NonRef.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressProf_NonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressProf_NonRef.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressProf_NonRef.Location = New System.Drawing.Point(192, 44)
		Me.checkPressProf_NonRef.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressProf_NonRef.Name = "checkPressProf_NonRef"
		Me.checkPressProf_NonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressProf_NonRef.Size = New System.Drawing.Size(23, 21)
		Me.checkPressProf_NonRef.TabIndex = 80
		Me.checkPressProf_NonRef.Tag = "34"
		Me.checkPressProf_NonRef.Text = "effluent volumes"
		Me.checkPressProf_NonRef.UseVisualStyleBackColor = False
		'
		'checkPressProf_Ref
		'
		Me.checkPressProf_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkPressProf_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkPressProf_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkPressProf_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkPressProf_Ref.Location = New System.Drawing.Point(11, 44)
		Me.checkPressProf_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkPressProf_Ref.Name = "checkPressProf_Ref"
		Me.checkPressProf_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkPressProf_Ref.Size = New System.Drawing.Size(172, 22)
		Me.checkPressProf_Ref.TabIndex = 79
		Me.checkPressProf_Ref.Tag = "33"
		Me.checkPressProf_Ref.Text = "pressures (3 = Pc)"
		Me.checkPressProf_Ref.UseVisualStyleBackColor = False
		'
		'checkSatProf_Ref
		'
		Me.checkSatProf_Ref.BackColor = System.Drawing.SystemColors.Control
		Me.checkSatProf_Ref.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkSatProf_Ref.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkSatProf_Ref.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkSatProf_Ref.Location = New System.Drawing.Point(9, 20)
		Me.checkSatProf_Ref.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkSatProf_Ref.Name = "checkSatProf_Ref"
		Me.checkSatProf_Ref.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkSatProf_Ref.Size = New System.Drawing.Size(173, 21)
		Me.checkSatProf_Ref.TabIndex = 76
		Me.checkSatProf_Ref.Tag = "36"
		Me.checkSatProf_Ref.Text = "saturation (3 = liquid)"
		Me.checkSatProf_Ref.UseVisualStyleBackColor = False
		'
		'checkRefSatProfiles_Times
		'
		Me.checkRefSatProfiles_Times.BackColor = System.Drawing.SystemColors.Control
		Me.checkRefSatProfiles_Times.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkRefSatProfiles_Times.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkRefSatProfiles_Times.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkRefSatProfiles_Times.Location = New System.Drawing.Point(11, 66)
		Me.checkRefSatProfiles_Times.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.checkRefSatProfiles_Times.Name = "checkRefSatProfiles_Times"
		Me.checkRefSatProfiles_Times.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkRefSatProfiles_Times.Size = New System.Drawing.Size(172, 21)
		Me.checkRefSatProfiles_Times.TabIndex = 82
		Me.checkRefSatProfiles_Times.Tag = "32"
		Me.checkRefSatProfiles_Times.Text = "times for saturation"
		Me.checkRefSatProfiles_Times.UseVisualStyleBackColor = False
		'
		'lblRefFluid_Psensor
		'
		Me.lblRefFluid_Psensor.BackColor = System.Drawing.Color.Transparent
		Me.lblRefFluid_Psensor.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRefFluid_Psensor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRefFluid_Psensor.Location = New System.Drawing.Point(555, 10)
		Me.lblRefFluid_Psensor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblRefFluid_Psensor.Name = "lblRefFluid_Psensor"
		Me.lblRefFluid_Psensor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRefFluid_Psensor.Size = New System.Drawing.Size(119, 21)
		Me.lblRefFluid_Psensor.TabIndex = 7
		Me.lblRefFluid_Psensor.Text = "1 - Ref Fluid"
		'
		'lblNonRefFluid_Psensor
		'
		Me.lblNonRefFluid_Psensor.BackColor = System.Drawing.Color.Transparent
		Me.lblNonRefFluid_Psensor.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNonRefFluid_Psensor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNonRefFluid_Psensor.Location = New System.Drawing.Point(555, 30)
		Me.lblNonRefFluid_Psensor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNonRefFluid_Psensor.Name = "lblNonRefFluid_Psensor"
		Me.lblNonRefFluid_Psensor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNonRefFluid_Psensor.Size = New System.Drawing.Size(151, 21)
		Me.lblNonRefFluid_Psensor.TabIndex = 8
		Me.lblNonRefFluid_Psensor.Text = "2 - NonRef Fluid"
		'
		'_lblCol_Nb_3
		'
		Me._lblCol_Nb_3.BackColor = System.Drawing.Color.Transparent
		Me._lblCol_Nb_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCol_Nb_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCol_Nb_3.Location = New System.Drawing.Point(651, 65)
		Me._lblCol_Nb_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._lblCol_Nb_3.Name = "_lblCol_Nb_3"
		Me._lblCol_Nb_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCol_Nb_3.Size = New System.Drawing.Size(55, 30)
		Me._lblCol_Nb_3.TabIndex = 9
		Me._lblCol_Nb_3.Text = "1     2"
		'
		'lblLiquidFluid_Sat
		'
		Me.lblLiquidFluid_Sat.BackColor = System.Drawing.Color.Transparent
		Me.lblLiquidFluid_Sat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLiquidFluid_Sat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLiquidFluid_Sat.Location = New System.Drawing.Point(32, 49)
		Me.lblLiquidFluid_Sat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblLiquidFluid_Sat.Name = "lblLiquidFluid_Sat"
		Me.lblLiquidFluid_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLiquidFluid_Sat.Size = New System.Drawing.Size(247, 21)
		Me.lblLiquidFluid_Sat.TabIndex = 2
		Me.lblLiquidFluid_Sat.Text = "3 - liquid saturation"
		'
		'lblNonRefFluid_Sat
		'
		Me.lblNonRefFluid_Sat.BackColor = System.Drawing.Color.Transparent
		Me.lblNonRefFluid_Sat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNonRefFluid_Sat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNonRefFluid_Sat.Location = New System.Drawing.Point(32, 30)
		Me.lblNonRefFluid_Sat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNonRefFluid_Sat.Name = "lblNonRefFluid_Sat"
		Me.lblNonRefFluid_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNonRefFluid_Sat.Size = New System.Drawing.Size(247, 21)
		Me.lblNonRefFluid_Sat.TabIndex = 1
		Me.lblNonRefFluid_Sat.Text = "2 - NonRef Fluid saturation"
		'
		'lblRefFluid_Sat
		'
		Me.lblRefFluid_Sat.BackColor = System.Drawing.Color.Transparent
		Me.lblRefFluid_Sat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRefFluid_Sat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRefFluid_Sat.Location = New System.Drawing.Point(32, 10)
		Me.lblRefFluid_Sat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblRefFluid_Sat.Name = "lblRefFluid_Sat"
		Me.lblRefFluid_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRefFluid_Sat.Size = New System.Drawing.Size(193, 21)
		Me.lblRefFluid_Sat.TabIndex = 0
		Me.lblRefFluid_Sat.Text = "1 - Ref Fluid saturation"
		'
		'lblTotalFluid
		'
		Me.lblTotalFluid.BackColor = System.Drawing.Color.Transparent
		Me.lblTotalFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotalFluid.Location = New System.Drawing.Point(309, 49)
		Me.lblTotalFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblTotalFluid.Name = "lblTotalFluid"
		Me.lblTotalFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalFluid.Size = New System.Drawing.Size(215, 21)
		Me.lblTotalFluid.TabIndex = 5
		Me.lblTotalFluid.Text = "3 - total (or Pc or liquid sat)"
		'
		'_lblCol_Nb_0
		'
		Me._lblCol_Nb_0.BackColor = System.Drawing.Color.Transparent
		Me._lblCol_Nb_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblCol_Nb_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblCol_Nb_0.Location = New System.Drawing.Point(443, 68)
		Me._lblCol_Nb_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me._lblCol_Nb_0.Name = "_lblCol_Nb_0"
		Me._lblCol_Nb_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblCol_Nb_0.Size = New System.Drawing.Size(87, 27)
		Me._lblCol_Nb_0.TabIndex = 6
		Me._lblCol_Nb_0.Text = "1      2      3 "
		'
		'lblNonRefFluid
		'
		Me.lblNonRefFluid.BackColor = System.Drawing.Color.Transparent
		Me.lblNonRefFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNonRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNonRefFluid.Location = New System.Drawing.Point(309, 30)
		Me.lblNonRefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNonRefFluid.Name = "lblNonRefFluid"
		Me.lblNonRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNonRefFluid.Size = New System.Drawing.Size(151, 21)
		Me.lblNonRefFluid.TabIndex = 4
		Me.lblNonRefFluid.Text = "2 - NonRef Fluid"
		'
		'lblRefFluid
		'
		Me.lblRefFluid.BackColor = System.Drawing.Color.Transparent
		Me.lblRefFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRefFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRefFluid.Location = New System.Drawing.Point(309, 10)
		Me.lblRefFluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblRefFluid.Name = "lblRefFluid"
		Me.lblRefFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRefFluid.Size = New System.Drawing.Size(119, 21)
		Me.lblRefFluid.TabIndex = 3
		Me.lblRefFluid.Text = "1 - Ref Fluid"
		'
		'FrameElectrodes
		'
		Me.FrameElectrodes.BackColor = System.Drawing.SystemColors.Control
		Me.FrameElectrodes.Controls.Add(Me.CheckElectrodes_x)
		Me.FrameElectrodes.Controls.Add(Me._CheckElectrodes_0)
		Me.FrameElectrodes.Controls.Add(Me.CheckElectrodes_S)
		Me.FrameElectrodes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrameElectrodes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameElectrodes.Location = New System.Drawing.Point(740, 81)
		Me.FrameElectrodes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameElectrodes.Name = "FrameElectrodes"
		Me.FrameElectrodes.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameElectrodes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameElectrodes.Size = New System.Drawing.Size(119, 612)
		Me.FrameElectrodes.TabIndex = 99
		Me.FrameElectrodes.TabStop = False
		Me.FrameElectrodes.Text = "Electrical"
		'
		'CheckElectrodes_x
		'
		Me.CheckElectrodes_x.BackColor = System.Drawing.SystemColors.Control
		Me.CheckElectrodes_x.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckElectrodes_x.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckElectrodes_x.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckElectrodes_x.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckElectrodes_x.Location = New System.Drawing.Point(16, 20)
		Me.CheckElectrodes_x.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckElectrodes_x.Name = "CheckElectrodes_x"
		Me.CheckElectrodes_x.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckElectrodes_x.Size = New System.Drawing.Size(92, 21)
		Me.CheckElectrodes_x.TabIndex = 101
		Me.CheckElectrodes_x.Tag = "155"
		Me.CheckElectrodes_x.Text = "abscissas"
		Me.CheckElectrodes_x.UseVisualStyleBackColor = False
		'
		'_CheckElectrodes_0
		'
		Me._CheckElectrodes_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckElectrodes_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckElectrodes_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckElectrodes_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CheckElectrodes_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckElectrodes_0.Location = New System.Drawing.Point(16, 69)
		Me._CheckElectrodes_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._CheckElectrodes_0.Name = "_CheckElectrodes_0"
		Me._CheckElectrodes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckElectrodes_0.Size = New System.Drawing.Size(92, 22)
		Me._CheckElectrodes_0.TabIndex = 100
		Me._CheckElectrodes_0.Tag = "163"
		Me._CheckElectrodes_0.Text = "1"
		Me._CheckElectrodes_0.UseVisualStyleBackColor = False
		'
		'CheckElectrodes_S
		'
		Me.CheckElectrodes_S.BackColor = System.Drawing.SystemColors.Control
		Me.CheckElectrodes_S.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.CheckElectrodes_S.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckElectrodes_S.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckElectrodes_S.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckElectrodes_S.Location = New System.Drawing.Point(16, 44)
		Me.CheckElectrodes_S.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.CheckElectrodes_S.Name = "CheckElectrodes_S"
		Me.CheckElectrodes_S.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckElectrodes_S.Size = New System.Drawing.Size(92, 21)
		Me.CheckElectrodes_S.TabIndex = 99
		Me.CheckElectrodes_S.Tag = "162"
		Me.CheckElectrodes_S.Text = "<S> sample"
		Me.CheckElectrodes_S.UseVisualStyleBackColor = False
		'
		'FrameEOR
		'
		Me.FrameEOR.BackColor = System.Drawing.SystemColors.Control
		Me.FrameEOR.Controls.Add(Me._check_Nc_profiles_EOR)
		Me.FrameEOR.Controls.Add(Me._check_Pc_EOR_LS_HS)
		Me.FrameEOR.Controls.Add(Me._check_Kr_EOR_LS_HS)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_Name_6)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_Name_5)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_Name_4)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_Name_3)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_Name_2)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_Name_1)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_C_Outlet)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_C_Inlet)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_C_profiles)
		Me.FrameEOR.Controls.Add(Me.lbl_EOR_times_profiles)
		Me.FrameEOR.Controls.Add(Me._checkC_EOR_0)
		Me.FrameEOR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrameEOR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameEOR.Location = New System.Drawing.Point(1037, 81)
		Me.FrameEOR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FrameEOR.Name = "FrameEOR"
		Me.FrameEOR.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameEOR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameEOR.Size = New System.Drawing.Size(253, 612)
		Me.FrameEOR.TabIndex = 100
		Me.FrameEOR.TabStop = False
		Me.FrameEOR.Text = "EOR"
		'
		'_check_Nc_profiles_EOR
		'
		Me._check_Nc_profiles_EOR.BackColor = System.Drawing.SystemColors.Control
		Me._check_Nc_profiles_EOR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._check_Nc_profiles_EOR.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Nc_profiles_EOR.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Nc_profiles_EOR.Location = New System.Drawing.Point(8, 293)
		Me._check_Nc_profiles_EOR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._check_Nc_profiles_EOR.Name = "_check_Nc_profiles_EOR"
		Me._check_Nc_profiles_EOR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Nc_profiles_EOR.Size = New System.Drawing.Size(237, 23)
		Me._check_Nc_profiles_EOR.TabIndex = 114
		Me._check_Nc_profiles_EOR.Tag = "86"
		Me._check_Nc_profiles_EOR.Text = "Nc profiles"
		Me._check_Nc_profiles_EOR.UseVisualStyleBackColor = False
		'
		'_check_Pc_EOR_LS_HS
		'
		Me._check_Pc_EOR_LS_HS.BackColor = System.Drawing.SystemColors.Control
		Me._check_Pc_EOR_LS_HS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._check_Pc_EOR_LS_HS.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Pc_EOR_LS_HS.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Pc_EOR_LS_HS.Location = New System.Drawing.Point(8, 260)
		Me._check_Pc_EOR_LS_HS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._check_Pc_EOR_LS_HS.Name = "_check_Pc_EOR_LS_HS"
		Me._check_Pc_EOR_LS_HS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Pc_EOR_LS_HS.Size = New System.Drawing.Size(237, 23)
		Me._check_Pc_EOR_LS_HS.TabIndex = 113
		Me._check_Pc_EOR_LS_HS.Tag = "82"
		Me._check_Pc_EOR_LS_HS.Text = "Pc low and high salinities"
		Me._check_Pc_EOR_LS_HS.UseVisualStyleBackColor = False
		'
		'_check_Kr_EOR_LS_HS
		'
		Me._check_Kr_EOR_LS_HS.BackColor = System.Drawing.SystemColors.Control
		Me._check_Kr_EOR_LS_HS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._check_Kr_EOR_LS_HS.Cursor = System.Windows.Forms.Cursors.Default
		Me._check_Kr_EOR_LS_HS.ForeColor = System.Drawing.SystemColors.ControlText
		Me._check_Kr_EOR_LS_HS.Location = New System.Drawing.Point(8, 226)
		Me._check_Kr_EOR_LS_HS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._check_Kr_EOR_LS_HS.Name = "_check_Kr_EOR_LS_HS"
		Me._check_Kr_EOR_LS_HS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._check_Kr_EOR_LS_HS.Size = New System.Drawing.Size(237, 23)
		Me._check_Kr_EOR_LS_HS.TabIndex = 112
		Me._check_Kr_EOR_LS_HS.Tag = "79"
		Me._check_Kr_EOR_LS_HS.Text = "Kr low and high salinities"
		Me._check_Kr_EOR_LS_HS.UseVisualStyleBackColor = False
		'
		'lbl_EOR_Name_6
		'
		Me.lbl_EOR_Name_6.Location = New System.Drawing.Point(168, 26)
		Me.lbl_EOR_Name_6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_Name_6.Name = "lbl_EOR_Name_6"
		Me.lbl_EOR_Name_6.Size = New System.Drawing.Size(23, 17)
		Me.lbl_EOR_Name_6.TabIndex = 111
		Me.lbl_EOR_Name_6.Text = "6"
		Me.lbl_EOR_Name_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_EOR_Name_5
		'
		Me.lbl_EOR_Name_5.Location = New System.Drawing.Point(143, 26)
		Me.lbl_EOR_Name_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_Name_5.Name = "lbl_EOR_Name_5"
		Me.lbl_EOR_Name_5.Size = New System.Drawing.Size(23, 17)
		Me.lbl_EOR_Name_5.TabIndex = 110
		Me.lbl_EOR_Name_5.Text = "5"
		Me.lbl_EOR_Name_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_EOR_Name_4
		'
		Me.lbl_EOR_Name_4.Location = New System.Drawing.Point(117, 26)
		Me.lbl_EOR_Name_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_Name_4.Name = "lbl_EOR_Name_4"
		Me.lbl_EOR_Name_4.Size = New System.Drawing.Size(23, 17)
		Me.lbl_EOR_Name_4.TabIndex = 109
		Me.lbl_EOR_Name_4.Text = "4"
		Me.lbl_EOR_Name_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_EOR_Name_3
		'
		Me.lbl_EOR_Name_3.Location = New System.Drawing.Point(92, 26)
		Me.lbl_EOR_Name_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_Name_3.Name = "lbl_EOR_Name_3"
		Me.lbl_EOR_Name_3.Size = New System.Drawing.Size(23, 17)
		Me.lbl_EOR_Name_3.TabIndex = 108
		Me.lbl_EOR_Name_3.Text = "3"
		Me.lbl_EOR_Name_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_EOR_Name_2
		'
		Me.lbl_EOR_Name_2.Location = New System.Drawing.Point(67, 26)
		Me.lbl_EOR_Name_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_Name_2.Name = "lbl_EOR_Name_2"
		Me.lbl_EOR_Name_2.Size = New System.Drawing.Size(23, 17)
		Me.lbl_EOR_Name_2.TabIndex = 107
		Me.lbl_EOR_Name_2.Text = "2"
		Me.lbl_EOR_Name_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_EOR_Name_1
		'
		Me.lbl_EOR_Name_1.Location = New System.Drawing.Point(41, 26)
		Me.lbl_EOR_Name_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_Name_1.Name = "lbl_EOR_Name_1"
		Me.lbl_EOR_Name_1.Size = New System.Drawing.Size(23, 17)
		Me.lbl_EOR_Name_1.TabIndex = 106
		Me.lbl_EOR_Name_1.Text = "1"
		Me.lbl_EOR_Name_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lbl_EOR_C_Outlet
		'
		Me.lbl_EOR_C_Outlet.Location = New System.Drawing.Point(13, 185)
		Me.lbl_EOR_C_Outlet.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_C_Outlet.Name = "lbl_EOR_C_Outlet"
		Me.lbl_EOR_C_Outlet.Size = New System.Drawing.Size(229, 21)
		Me.lbl_EOR_C_Outlet.TabIndex = 105
		Me.lbl_EOR_C_Outlet.Text = "C Outlet"
		Me.lbl_EOR_C_Outlet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbl_EOR_C_Inlet
		'
		Me.lbl_EOR_C_Inlet.Location = New System.Drawing.Point(13, 139)
		Me.lbl_EOR_C_Inlet.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_C_Inlet.Name = "lbl_EOR_C_Inlet"
		Me.lbl_EOR_C_Inlet.Size = New System.Drawing.Size(229, 21)
		Me.lbl_EOR_C_Inlet.TabIndex = 104
		Me.lbl_EOR_C_Inlet.Text = "C Inlet"
		Me.lbl_EOR_C_Inlet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbl_EOR_C_profiles
		'
		Me.lbl_EOR_C_profiles.Location = New System.Drawing.Point(13, 98)
		Me.lbl_EOR_C_profiles.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_C_profiles.Name = "lbl_EOR_C_profiles"
		Me.lbl_EOR_C_profiles.Size = New System.Drawing.Size(229, 21)
		Me.lbl_EOR_C_profiles.TabIndex = 103
		Me.lbl_EOR_C_profiles.Text = "C profiles"
		Me.lbl_EOR_C_profiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbl_EOR_times_profiles
		'
		Me.lbl_EOR_times_profiles.Location = New System.Drawing.Point(13, 46)
		Me.lbl_EOR_times_profiles.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_times_profiles.Name = "lbl_EOR_times_profiles"
		Me.lbl_EOR_times_profiles.Size = New System.Drawing.Size(229, 21)
		Me.lbl_EOR_times_profiles.TabIndex = 102
		Me.lbl_EOR_times_profiles.Text = "times for profiles"
		Me.lbl_EOR_times_profiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_checkC_EOR_0
		'
		Me._checkC_EOR_0.BackColor = System.Drawing.SystemColors.Control
		Me._checkC_EOR_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._checkC_EOR_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._checkC_EOR_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._checkC_EOR_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._checkC_EOR_0.Location = New System.Drawing.Point(35, 69)
		Me._checkC_EOR_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._checkC_EOR_0.Name = "_checkC_EOR_0"
		Me._checkC_EOR_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._checkC_EOR_0.Size = New System.Drawing.Size(24, 22)
		Me._checkC_EOR_0.TabIndex = 101
		Me._checkC_EOR_0.Tag = "178"
		Me._checkC_EOR_0.UseVisualStyleBackColor = False
		'
		'lbl_EOR_Chemicals_Names_1
		'
		Me.lbl_EOR_Chemicals_Names_1.BackColor = System.Drawing.Color.Transparent
		Me.lbl_EOR_Chemicals_Names_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_EOR_Chemicals_Names_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_EOR_Chemicals_Names_1.Location = New System.Drawing.Point(1033, 10)
		Me.lbl_EOR_Chemicals_Names_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_Chemicals_Names_1.Name = "lbl_EOR_Chemicals_Names_1"
		Me.lbl_EOR_Chemicals_Names_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_EOR_Chemicals_Names_1.Size = New System.Drawing.Size(103, 48)
		Me.lbl_EOR_Chemicals_Names_1.TabIndex = 101
		Me.lbl_EOR_Chemicals_Names_1.Text = "1 - Alkali" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Surfactant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 - Polymer"
		'
		'lbl_EOR_Chemicals_Names_2
		'
		Me.lbl_EOR_Chemicals_Names_2.BackColor = System.Drawing.Color.Transparent
		Me.lbl_EOR_Chemicals_Names_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_EOR_Chemicals_Names_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_EOR_Chemicals_Names_2.Location = New System.Drawing.Point(1144, 10)
		Me.lbl_EOR_Chemicals_Names_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lbl_EOR_Chemicals_Names_2.Name = "lbl_EOR_Chemicals_Names_2"
		Me.lbl_EOR_Chemicals_Names_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_EOR_Chemicals_Names_2.Size = New System.Drawing.Size(103, 48)
		Me.lbl_EOR_Chemicals_Names_2.TabIndex = 102
		Me.lbl_EOR_Chemicals_Names_2.Text = "4 - Salinity 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5 - Salinity 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6 - Salinity 3"
		'
		'PanelPcComposite
		'
		Me.PanelPcComposite.AutoScroll = True
		Me.PanelPcComposite.Controls.Add(Me.FramePcComposite)
		Me.PanelPcComposite.Location = New System.Drawing.Point(1400, 30)
		Me.PanelPcComposite.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.PanelPcComposite.Name = "PanelPcComposite"
		Me.PanelPcComposite.Size = New System.Drawing.Size(231, 612)
		Me.PanelPcComposite.TabIndex = 103
		'
		'FramePcComposite
		'
		Me.FramePcComposite.AutoSize = True
		Me.FramePcComposite.BackColor = System.Drawing.SystemColors.Control
		Me.FramePcComposite.Controls.Add(Me._CheckPcMulti_0)
		Me.FramePcComposite.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePcComposite.Location = New System.Drawing.Point(4, 14)
		Me.FramePcComposite.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.FramePcComposite.Name = "FramePcComposite"
		Me.FramePcComposite.Padding = New System.Windows.Forms.Padding(0)
		Me.FramePcComposite.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FramePcComposite.Size = New System.Drawing.Size(182, 738)
		Me.FramePcComposite.TabIndex = 105
		Me.FramePcComposite.TabStop = False
		Me.FramePcComposite.Text = "Pc composite"
		'
		'_CheckPcMulti_0
		'
		Me._CheckPcMulti_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckPcMulti_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._CheckPcMulti_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckPcMulti_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckPcMulti_0.Location = New System.Drawing.Point(7, 26)
		Me._CheckPcMulti_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me._CheckPcMulti_0.Name = "_CheckPcMulti_0"
		Me._CheckPcMulti_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckPcMulti_0.Size = New System.Drawing.Size(171, 26)
		Me._CheckPcMulti_0.TabIndex = 96
		Me._CheckPcMulti_0.Tag = "202"
		Me._CheckPcMulti_0.Text = "Pc composite 1"
		Me._CheckPcMulti_0.UseVisualStyleBackColor = False
		'
		'frmTPF_GraphTable_Selection
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(2165, 699)
		Me.Controls.Add(Me.PanelPcComposite)
		Me.Controls.Add(Me.lbl_EOR_Chemicals_Names_2)
		Me.Controls.Add(Me.lbl_EOR_Chemicals_Names_1)
		Me.Controls.Add(Me.FrameEOR)
		Me.Controls.Add(Me.FrameElectrodes)
		Me.Controls.Add(Me.FramePsensors)
		Me.Controls.Add(Me.FrameOutlet_Tubing)
		Me.Controls.Add(Me.FrameVolBalance)
		Me.Controls.Add(Me.FramePressures)
		Me.Controls.Add(Me.FrameKr)
		Me.Controls.Add(Me.FramePc)
		Me.Controls.Add(Me.FrameMisc)
		Me.Controls.Add(Me.FrameInlet)
		Me.Controls.Add(Me.FrameOutlet)
		Me.Controls.Add(Me.FrameProfiles)
		Me.Controls.Add(Me.lblRefFluid_Psensor)
		Me.Controls.Add(Me.lblNonRefFluid_Psensor)
		Me.Controls.Add(Me._lblCol_Nb_3)
		Me.Controls.Add(Me.lblLiquidFluid_Sat)
		Me.Controls.Add(Me.lblNonRefFluid_Sat)
		Me.Controls.Add(Me.lblRefFluid_Sat)
		Me.Controls.Add(Me.lblTotalFluid)
		Me.Controls.Add(Me._lblCol_Nb_0)
		Me.Controls.Add(Me.lblNonRefFluid)
		Me.Controls.Add(Me.lblRefFluid)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTPF_GraphTable_Selection"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "11"
		Me.Text = "Graphs and Tables"
		Me.FramePsensors.ResumeLayout(False)
		Me.FrameOutlet_Tubing.ResumeLayout(False)
		Me.FrameVolBalance.ResumeLayout(False)
		Me.FramePressures.ResumeLayout(False)
		Me.FrameKr.ResumeLayout(False)
		Me.FramePc.ResumeLayout(False)
		Me.FrameMisc.ResumeLayout(False)
		Me.FrameInlet.ResumeLayout(False)
		Me.FrameOutlet.ResumeLayout(False)
		Me.FrameProfiles.ResumeLayout(False)
		Me.FrameElectrodes.ResumeLayout(False)
		Me.FrameEOR.ResumeLayout(False)
		Me.PanelPcComposite.ResumeLayout(False)
		Me.PanelPcComposite.PerformLayout()
		Me.FramePcComposite.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
