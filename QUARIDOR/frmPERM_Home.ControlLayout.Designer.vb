Partial Friend Class frmPERM_Home
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_Home))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameCalculation = New System.Windows.Forms.GroupBox()
        Me.cmdCalcul = New System.Windows.Forms.Button()
        Me.cmdKlinkenCorr = New System.Windows.Forms.Button()
        Me.FrameReports = New System.Windows.Forms.GroupBox()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.FrameDarcyPressPanel = New System.Windows.Forms.GroupBox()
        Me.FrameVolumes = New System.Windows.Forms.GroupBox()
        Me._Label_Vd_indice_2 = New System.Windows.Forms.Label()
        Me._txtDead_Volume_1 = New System.Windows.Forms.TextBox()
        Me._cboUnit_Dead_Volume_1 = New System.Windows.Forms.ComboBox()
        Me._txtVol_USS_1 = New System.Windows.Forms.TextBox()
        Me._cboUnit_Vol_USS_1 = New System.Windows.Forms.ComboBox()
        Me._cboUnit_Vol_USS_2 = New System.Windows.Forms.ComboBox()
        Me._txtVol_USS_2 = New System.Windows.Forms.TextBox()
        Me._cboVolSaved_2 = New System.Windows.Forms.ComboBox()
        Me._check_Dead_Volume_Auto_2 = New System.Windows.Forms.CheckBox()
        Me._cboUnit_Dead_Volume_2 = New System.Windows.Forms.ComboBox()
        Me._txtDead_Volume_2 = New System.Windows.Forms.TextBox()
        Me._lblVolumesWarning_1 = New System.Windows.Forms.Label()
        Me._lblVolumesWarning_3 = New System.Windows.Forms.Label()
        Me._Label_Vd_indice_1 = New System.Windows.Forms.Label()
        Me._LabelVd_1 = New System.Windows.Forms.Label()
        Me._LabelVol_1 = New System.Windows.Forms.Label()
        Me._lblVolumesWarning_4 = New System.Windows.Forms.Label()
        Me._lblVolumesWarning_2 = New System.Windows.Forms.Label()
        Me._LabelVol_2 = New System.Windows.Forms.Label()
        Me._LabelVd_2 = New System.Windows.Forms.Label()
        Me._cmdAffichage_Open_2 = New System.Windows.Forms.Button()
        Me._cmdAffichage_Open_1 = New System.Windows.Forms.Button()
        Me._cmdAffichage_Open_0 = New System.Windows.Forms.Button()
        Me.FrameJonesOwens = New System.Windows.Forms.GroupBox()
        Me.check_KgP_auto = New System.Windows.Forms.CheckBox()
        Me.cboUnitPabs = New System.Windows.Forms.ComboBox()
        Me.txtPabs = New System.Windows.Forms.TextBox()
        Me.txtKg = New System.Windows.Forms.TextBox()
        Me.cboUnitKg = New System.Windows.Forms.ComboBox()
        Me.cboUnitKInf = New System.Windows.Forms.ComboBox()
        Me.cboUnitb = New System.Windows.Forms.ComboBox()
        Me.txtb = New System.Windows.Forms.TextBox()
        Me.txtKInf = New System.Windows.Forms.TextBox()
        Me.lblPabs = New System.Windows.Forms.Label()
        Me.lblKg = New System.Windows.Forms.Label()
        Me.lblb = New System.Windows.Forms.Label()
        Me.lblKinf = New System.Windows.Forms.Label()
        Me._FramePressure_1 = New System.Windows.Forms.GroupBox()
        Me._cboUnitPressure_2 = New System.Windows.Forms.ComboBox()
        Me._txtPressure_2 = New System.Windows.Forms.TextBox()
        Me._cboUnitPressure_1 = New System.Windows.Forms.ComboBox()
        Me._txtPressure_1 = New System.Windows.Forms.TextBox()
        Me._lblPressure_2 = New System.Windows.Forms.Label()
        Me._lblPressure_1 = New System.Windows.Forms.Label()
        Me._FramePressure_0 = New System.Windows.Forms.GroupBox()
        Me._txtPressure_3 = New System.Windows.Forms.TextBox()
        Me._cboUnitPressure_3 = New System.Windows.Forms.ComboBox()
        Me._txtPressure_4 = New System.Windows.Forms.TextBox()
        Me._cboUnitPressure_4 = New System.Windows.Forms.ComboBox()
        Me._lblFramePressure_0 = New System.Windows.Forms.Label()
        Me._lblPressure_3 = New System.Windows.Forms.Label()
        Me._lblPressure_4 = New System.Windows.Forms.Label()
        Me.FrameSample = New System.Windows.Forms.GroupBox()
        Me._OptionSampleGeometry_2 = New System.Windows.Forms.RadioButton()
        Me._cboUnitSampleGeometry_2 = New System.Windows.Forms.ComboBox()
        Me._txtSampleGeometry_2 = New System.Windows.Forms.TextBox()
        Me._OptionSampleGeometry_1 = New System.Windows.Forms.RadioButton()
        Me._cboUnitSampleGeometry_1 = New System.Windows.Forms.ComboBox()
        Me._txtSampleGeometry_1 = New System.Windows.Forms.TextBox()
        Me._OptionSampleGeometry_0 = New System.Windows.Forms.RadioButton()
        Me.cboUnitSamplePorosity = New System.Windows.Forms.ComboBox()
        Me.cboUnitSampleLength = New System.Windows.Forms.ComboBox()
        Me._cboUnitSampleGeometry_0 = New System.Windows.Forms.ComboBox()
        Me.txtSampleLength = New System.Windows.Forms.TextBox()
        Me._txtSampleGeometry_0 = New System.Windows.Forms.TextBox()
        Me.txtSamplePorosity = New System.Windows.Forms.TextBox()
        Me.txtSample_Name = New System.Windows.Forms.TextBox()
        Me.Check_Database = New System.Windows.Forms.CheckBox()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.lblPorosity = New System.Windows.Forms.Label()
        Me.FrameModelFile = New System.Windows.Forms.GroupBox()
        Me.cmdModelFile = New System.Windows.Forms.Button()
        Me.cmdLoadModel = New System.Windows.Forms.Button()
        Me.lblModelFile_Name = New System.Windows.Forms.Label()
        Me.PictureLogo_Licenced_Client = New System.Windows.Forms.PictureBox()
        Me.FrameExperiment = New System.Windows.Forms.GroupBox()
        Me._optionExperiment_2 = New System.Windows.Forms.RadioButton()
        Me._optionExperiment_1 = New System.Windows.Forms.RadioButton()
        Me.FrameFluid = New System.Windows.Forms.Panel()
        Me.optionGas = New System.Windows.Forms.RadioButton()
        Me.optionLiquid = New System.Windows.Forms.RadioButton()
        Me._optionExperiment_0 = New System.Windows.Forms.RadioButton()
        Me._optionExperiment_3 = New System.Windows.Forms.RadioButton()
        Me._optionExperiment_4 = New System.Windows.Forms.RadioButton()
        Me.FrameTemperature = New System.Windows.Forms.GroupBox()
        Me.cboUnit_DisplayTemperature = New System.Windows.Forms.ComboBox()
        Me.txtDisplayTemperature = New System.Windows.Forms.TextBox()
        Me.frameData = New System.Windows.Forms.GroupBox()
        Me.cmdPressure_Offset = New System.Windows.Forms.Button()
        Me.checkShowDarcyPressPanel = New System.Windows.Forms.CheckBox()
        Me.cmdData_Acquisition = New System.Windows.Forms.Button()
        Me.cmdFluid = New System.Windows.Forms.Button()
        Me.cmdInfos = New System.Windows.Forms.Button()
        Me.cmdSample = New System.Windows.Forms.Button()
        Me.cmdDataPoints = New System.Windows.Forms.Button()
        Me.cmdExperiment = New System.Windows.Forms.Button()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.ImageLogo_Client = New System.Windows.Forms.PictureBox()
        Me.FrameCalculation.SuspendLayout()
        Me.FrameReports.SuspendLayout()
        Me.FrameDarcyPressPanel.SuspendLayout()
        Me.FrameVolumes.SuspendLayout()
        Me.FrameJonesOwens.SuspendLayout()
        Me._FramePressure_1.SuspendLayout()
        Me._FramePressure_0.SuspendLayout()
        Me.FrameSample.SuspendLayout()
        Me.FrameModelFile.SuspendLayout()
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameExperiment.SuspendLayout()
        Me.FrameFluid.SuspendLayout()
        Me.FrameTemperature.SuspendLayout()
        Me.frameData.SuspendLayout()
        CType(Me.ImageLogo_Client, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameCalculation
        '
        Me.FrameCalculation.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameCalculation.Controls.Add(Me.cmdCalcul)
        Me.FrameCalculation.Controls.Add(Me.cmdKlinkenCorr)
        Me.FrameCalculation.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.FrameCalculation.Location = New System.Drawing.Point(4, 368)
        Me.FrameCalculation.Name = "FrameCalculation"
        Me.FrameCalculation.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCalculation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCalculation.Size = New System.Drawing.Size(137, 105)
        Me.FrameCalculation.TabIndex = 6
        Me.FrameCalculation.TabStop = False
        Me.FrameCalculation.Text = "calculation"
        '
        'cmdCalcul
        '
        Me.cmdCalcul.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalcul.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalcul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalcul.Location = New System.Drawing.Point(19, 60)
        Me.cmdCalcul.Name = "cmdCalcul"
        Me.cmdCalcul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalcul.Size = New System.Drawing.Size(101, 38)
        Me.cmdCalcul.TabIndex = 1
        Me.cmdCalcul.Text = "calculate permeability"
        Me.cmdCalcul.UseVisualStyleBackColor = False
        '
        'cmdKlinkenCorr
        '
        Me.cmdKlinkenCorr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKlinkenCorr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKlinkenCorr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKlinkenCorr.Location = New System.Drawing.Point(19, 16)
        Me.cmdKlinkenCorr.Name = "cmdKlinkenCorr"
        Me.cmdKlinkenCorr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKlinkenCorr.Size = New System.Drawing.Size(101, 38)
        Me.cmdKlinkenCorr.TabIndex = 0
        Me.cmdKlinkenCorr.Text = "Klinkenberg correlations"
        Me.cmdKlinkenCorr.UseVisualStyleBackColor = False
        '
        'FrameReports
        '
        Me.FrameReports.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameReports.Controls.Add(Me.cmdReport)
        Me.FrameReports.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.FrameReports.Location = New System.Drawing.Point(4, 480)
        Me.FrameReports.Name = "FrameReports"
        Me.FrameReports.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameReports.Size = New System.Drawing.Size(137, 49)
        Me.FrameReports.TabIndex = 5
        Me.FrameReports.TabStop = False
        Me.FrameReports.Text = "reports"
        '
        'cmdReport
        '
        Me.cmdReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReport.Location = New System.Drawing.Point(19, 20)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReport.Size = New System.Drawing.Size(93, 21)
        Me.cmdReport.TabIndex = 0
        Me.cmdReport.Text = "save report"
        Me.cmdReport.UseVisualStyleBackColor = False
        '
        'FrameDarcyPressPanel
        '
        Me.FrameDarcyPressPanel.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDarcyPressPanel.Controls.Add(Me.FrameVolumes)
        Me.FrameDarcyPressPanel.Controls.Add(Me._cmdAffichage_Open_2)
        Me.FrameDarcyPressPanel.Controls.Add(Me._cmdAffichage_Open_1)
        Me.FrameDarcyPressPanel.Controls.Add(Me._cmdAffichage_Open_0)
        Me.FrameDarcyPressPanel.Controls.Add(Me.FrameJonesOwens)
        Me.FrameDarcyPressPanel.Controls.Add(Me._FramePressure_1)
        Me.FrameDarcyPressPanel.Controls.Add(Me._FramePressure_0)
        Me.FrameDarcyPressPanel.Controls.Add(Me.FrameSample)
        Me.FrameDarcyPressPanel.Controls.Add(Me.FrameModelFile)
        Me.FrameDarcyPressPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDarcyPressPanel.Location = New System.Drawing.Point(144, 2)
        Me.FrameDarcyPressPanel.Name = "FrameDarcyPressPanel"
        Me.FrameDarcyPressPanel.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDarcyPressPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDarcyPressPanel.Size = New System.Drawing.Size(371, 581)
        Me.FrameDarcyPressPanel.TabIndex = 3
        Me.FrameDarcyPressPanel.TabStop = False
        Me.FrameDarcyPressPanel.Tag = "DarcypressPanel"
        Me.FrameDarcyPressPanel.Text = "Darcypress panel"
        Me.FrameDarcyPressPanel.Visible = False
        '
        'FrameVolumes
        '
        Me.FrameVolumes.BackColor = System.Drawing.SystemColors.Control
        Me.FrameVolumes.Controls.Add(Me._Label_Vd_indice_2)
        Me.FrameVolumes.Controls.Add(Me._txtDead_Volume_1)
        Me.FrameVolumes.Controls.Add(Me._cboUnit_Dead_Volume_1)
        Me.FrameVolumes.Controls.Add(Me._txtVol_USS_1)
        Me.FrameVolumes.Controls.Add(Me._cboUnit_Vol_USS_1)
        Me.FrameVolumes.Controls.Add(Me._cboUnit_Vol_USS_2)
        Me.FrameVolumes.Controls.Add(Me._txtVol_USS_2)
        Me.FrameVolumes.Controls.Add(Me._cboVolSaved_2)
        Me.FrameVolumes.Controls.Add(Me._check_Dead_Volume_Auto_2)
        Me.FrameVolumes.Controls.Add(Me._cboUnit_Dead_Volume_2)
        Me.FrameVolumes.Controls.Add(Me._txtDead_Volume_2)
        Me.FrameVolumes.Controls.Add(Me._lblVolumesWarning_1)
        Me.FrameVolumes.Controls.Add(Me._lblVolumesWarning_3)
        Me.FrameVolumes.Controls.Add(Me._Label_Vd_indice_1)
        Me.FrameVolumes.Controls.Add(Me._LabelVd_1)
        Me.FrameVolumes.Controls.Add(Me._LabelVol_1)
        Me.FrameVolumes.Controls.Add(Me._lblVolumesWarning_4)
        Me.FrameVolumes.Controls.Add(Me._lblVolumesWarning_2)
        Me.FrameVolumes.Controls.Add(Me._LabelVol_2)
        Me.FrameVolumes.Controls.Add(Me._LabelVd_2)
        Me.FrameVolumes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameVolumes.Location = New System.Drawing.Point(4, 280)
        Me.FrameVolumes.Name = "FrameVolumes"
        Me.FrameVolumes.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameVolumes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameVolumes.Size = New System.Drawing.Size(364, 67)
        Me.FrameVolumes.TabIndex = 2
        Me.FrameVolumes.TabStop = False
        Me.FrameVolumes.Tag = "DarcypressPanel"
        Me.FrameVolumes.Text = "dead and reservoir volumes"
        '
        '_Label_Vd_indice_2
        '
        Me._Label_Vd_indice_2.BackColor = System.Drawing.Color.Transparent
        Me._Label_Vd_indice_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Vd_indice_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Vd_indice_2.Location = New System.Drawing.Point(164, 23)
        Me._Label_Vd_indice_2.Name = "_Label_Vd_indice_2"
        Me._Label_Vd_indice_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Vd_indice_2.Size = New System.Drawing.Size(19, 16)
        Me._Label_Vd_indice_2.TabIndex = 10
        Me._Label_Vd_indice_2.Text = "up"
        '
        '_txtDead_Volume_1
        '
        Me._txtDead_Volume_1.AcceptsReturn = True
        Me._txtDead_Volume_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDead_Volume_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDead_Volume_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDead_Volume_1.Location = New System.Drawing.Point(36, 19)
        Me._txtDead_Volume_1.MaxLength = 0
        Me._txtDead_Volume_1.Name = "_txtDead_Volume_1"
        Me._txtDead_Volume_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDead_Volume_1.Size = New System.Drawing.Size(47, 20)
        Me._txtDead_Volume_1.TabIndex = 2
        Me._txtDead_Volume_1.Text = "0"
        '
        '_cboUnit_Dead_Volume_1
        '
        Me._cboUnit_Dead_Volume_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Dead_Volume_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Dead_Volume_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Dead_Volume_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Dead_Volume_1.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Dead_Volume_1.Location = New System.Drawing.Point(84, 18)
        Me._cboUnit_Dead_Volume_1.Name = "_cboUnit_Dead_Volume_1"
        Me._cboUnit_Dead_Volume_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Dead_Volume_1.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Dead_Volume_1.TabIndex = 3
        Me._cboUnit_Dead_Volume_1.Tag = "volume"
        '
        '_txtVol_USS_1
        '
        Me._txtVol_USS_1.AcceptsReturn = True
        Me._txtVol_USS_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtVol_USS_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtVol_USS_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtVol_USS_1.Location = New System.Drawing.Point(36, 43)
        Me._txtVol_USS_1.MaxLength = 0
        Me._txtVol_USS_1.Name = "_txtVol_USS_1"
        Me._txtVol_USS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtVol_USS_1.Size = New System.Drawing.Size(47, 20)
        Me._txtVol_USS_1.TabIndex = 4
        Me._txtVol_USS_1.Text = "0"
        '
        '_cboUnit_Vol_USS_1
        '
        Me._cboUnit_Vol_USS_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Vol_USS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Vol_USS_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Vol_USS_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Vol_USS_1.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Vol_USS_1.Location = New System.Drawing.Point(84, 42)
        Me._cboUnit_Vol_USS_1.Name = "_cboUnit_Vol_USS_1"
        Me._cboUnit_Vol_USS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Vol_USS_1.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Vol_USS_1.TabIndex = 7
        '
        '_cboUnit_Vol_USS_2
        '
        Me._cboUnit_Vol_USS_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Vol_USS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Vol_USS_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Vol_USS_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Vol_USS_2.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Vol_USS_2.Location = New System.Drawing.Point(284, 40)
        Me._cboUnit_Vol_USS_2.Name = "_cboUnit_Vol_USS_2"
        Me._cboUnit_Vol_USS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Vol_USS_2.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Vol_USS_2.TabIndex = 16
        '
        '_txtVol_USS_2
        '
        Me._txtVol_USS_2.AcceptsReturn = True
        Me._txtVol_USS_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtVol_USS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtVol_USS_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtVol_USS_2.Location = New System.Drawing.Point(236, 41)
        Me._txtVol_USS_2.MaxLength = 0
        Me._txtVol_USS_2.Name = "_txtVol_USS_2"
        Me._txtVol_USS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtVol_USS_2.Size = New System.Drawing.Size(47, 20)
        Me._txtVol_USS_2.TabIndex = 15
        Me._txtVol_USS_2.Text = "0"
        '
        '_cboVolSaved_2
        '
        Me._cboVolSaved_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboVolSaved_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVolSaved_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVolSaved_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVolSaved_2.Items.AddRange(New Object() {"V ", "V1", "V2", "V3", "Vcell"})
        Me._cboVolSaved_2.Location = New System.Drawing.Point(188, 40)
        Me._cboVolSaved_2.Name = "_cboVolSaved_2"
        Me._cboVolSaved_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVolSaved_2.Size = New System.Drawing.Size(47, 21)
        Me._cboVolSaved_2.TabIndex = 14
        '
        '_check_Dead_Volume_Auto_2
        '
        Me._check_Dead_Volume_Auto_2.BackColor = System.Drawing.SystemColors.Control
        Me._check_Dead_Volume_Auto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._check_Dead_Volume_Auto_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._check_Dead_Volume_Auto_2.Location = New System.Drawing.Point(188, 18)
        Me._check_Dead_Volume_Auto_2.Name = "_check_Dead_Volume_Auto_2"
        Me._check_Dead_Volume_Auto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._check_Dead_Volume_Auto_2.Size = New System.Drawing.Size(47, 17)
        Me._check_Dead_Volume_Auto_2.TabIndex = 11
        Me._check_Dead_Volume_Auto_2.Text = "auto"
        Me._check_Dead_Volume_Auto_2.UseVisualStyleBackColor = False
        '
        '_cboUnit_Dead_Volume_2
        '
        Me._cboUnit_Dead_Volume_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Dead_Volume_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Dead_Volume_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Dead_Volume_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Dead_Volume_2.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Dead_Volume_2.Location = New System.Drawing.Point(284, 17)
        Me._cboUnit_Dead_Volume_2.Name = "_cboUnit_Dead_Volume_2"
        Me._cboUnit_Dead_Volume_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Dead_Volume_2.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Dead_Volume_2.TabIndex = 13
        Me._cboUnit_Dead_Volume_2.Tag = "volume"
        '
        '_txtDead_Volume_2
        '
        Me._txtDead_Volume_2.AcceptsReturn = True
        Me._txtDead_Volume_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtDead_Volume_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDead_Volume_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDead_Volume_2.Location = New System.Drawing.Point(236, 17)
        Me._txtDead_Volume_2.MaxLength = 0
        Me._txtDead_Volume_2.Name = "_txtDead_Volume_2"
        Me._txtDead_Volume_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDead_Volume_2.Size = New System.Drawing.Size(47, 20)
        Me._txtDead_Volume_2.TabIndex = 12
        Me._txtDead_Volume_2.Text = "0"
        '
        '_lblVolumesWarning_1
        '
        Me._lblVolumesWarning_1.AutoSize = True
        Me._lblVolumesWarning_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblVolumesWarning_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblVolumesWarning_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblVolumesWarning_1.ForeColor = System.Drawing.Color.Blue
        Me._lblVolumesWarning_1.Location = New System.Drawing.Point(144, 20)
        Me._lblVolumesWarning_1.Name = "_lblVolumesWarning_1"
        Me._lblVolumesWarning_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblVolumesWarning_1.Size = New System.Drawing.Size(15, 15)
        Me._lblVolumesWarning_1.TabIndex = 5
        Me._lblVolumesWarning_1.Text = "?"
        '
        '_lblVolumesWarning_3
        '
        Me._lblVolumesWarning_3.AutoSize = True
        Me._lblVolumesWarning_3.BackColor = System.Drawing.SystemColors.Window
        Me._lblVolumesWarning_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblVolumesWarning_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblVolumesWarning_3.ForeColor = System.Drawing.Color.Blue
        Me._lblVolumesWarning_3.Location = New System.Drawing.Point(144, 44)
        Me._lblVolumesWarning_3.Name = "_lblVolumesWarning_3"
        Me._lblVolumesWarning_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblVolumesWarning_3.Size = New System.Drawing.Size(15, 15)
        Me._lblVolumesWarning_3.TabIndex = 8
        Me._lblVolumesWarning_3.Text = "?"
        '
        '_Label_Vd_indice_1
        '
        Me._Label_Vd_indice_1.BackColor = System.Drawing.Color.Transparent
        Me._Label_Vd_indice_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Vd_indice_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Vd_indice_1.Location = New System.Drawing.Point(6, 28)
        Me._Label_Vd_indice_1.Name = "_Label_Vd_indice_1"
        Me._Label_Vd_indice_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Vd_indice_1.Size = New System.Drawing.Size(33, 17)
        Me._Label_Vd_indice_1.TabIndex = 1
        Me._Label_Vd_indice_1.Text = "down"
        '
        '_LabelVd_1
        '
        Me._LabelVd_1.BackColor = System.Drawing.Color.Transparent
        Me._LabelVd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVd_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelVd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVd_1.Location = New System.Drawing.Point(2, 15)
        Me._LabelVd_1.Name = "_LabelVd_1"
        Me._LabelVd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVd_1.Size = New System.Drawing.Size(26, 17)
        Me._LabelVd_1.TabIndex = 0
        Me._LabelVd_1.Text = "v"
        '
        '_LabelVol_1
        '
        Me._LabelVol_1.BackColor = System.Drawing.Color.Transparent
        Me._LabelVol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_1.Location = New System.Drawing.Point(0, 45)
        Me._LabelVol_1.Name = "_LabelVol_1"
        Me._LabelVol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_1.Size = New System.Drawing.Size(49, 19)
        Me._LabelVol_1.TabIndex = 6
        Me._LabelVol_1.Text = "Vdown"
        '
        '_lblVolumesWarning_4
        '
        Me._lblVolumesWarning_4.AutoSize = True
        Me._lblVolumesWarning_4.BackColor = System.Drawing.SystemColors.Window
        Me._lblVolumesWarning_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblVolumesWarning_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblVolumesWarning_4.ForeColor = System.Drawing.Color.Blue
        Me._lblVolumesWarning_4.Location = New System.Drawing.Point(347, 43)
        Me._lblVolumesWarning_4.Name = "_lblVolumesWarning_4"
        Me._lblVolumesWarning_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblVolumesWarning_4.Size = New System.Drawing.Size(15, 15)
        Me._lblVolumesWarning_4.TabIndex = 19
        Me._lblVolumesWarning_4.Text = "?"
        '
        '_lblVolumesWarning_2
        '
        Me._lblVolumesWarning_2.AutoSize = True
        Me._lblVolumesWarning_2.BackColor = System.Drawing.SystemColors.Window
        Me._lblVolumesWarning_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblVolumesWarning_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblVolumesWarning_2.ForeColor = System.Drawing.Color.Blue
        Me._lblVolumesWarning_2.Location = New System.Drawing.Point(346, 19)
        Me._lblVolumesWarning_2.Name = "_lblVolumesWarning_2"
        Me._lblVolumesWarning_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblVolumesWarning_2.Size = New System.Drawing.Size(15, 15)
        Me._lblVolumesWarning_2.TabIndex = 18
        Me._lblVolumesWarning_2.Text = "?"
        '
        '_LabelVol_2
        '
        Me._LabelVol_2.AutoSize = True
        Me._LabelVol_2.BackColor = System.Drawing.Color.Transparent
        Me._LabelVol_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_2.Location = New System.Drawing.Point(162, 44)
        Me._LabelVol_2.Name = "_LabelVol_2"
        Me._LabelVol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_2.Size = New System.Drawing.Size(26, 13)
        Me._LabelVol_2.TabIndex = 17
        Me._LabelVol_2.Text = "Vup"
        '
        '_LabelVd_2
        '
        Me._LabelVd_2.BackColor = System.Drawing.Color.Transparent
        Me._LabelVd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVd_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelVd_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVd_2.Location = New System.Drawing.Point(158, 15)
        Me._LabelVd_2.Name = "_LabelVd_2"
        Me._LabelVd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVd_2.Size = New System.Drawing.Size(20, 21)
        Me._LabelVd_2.TabIndex = 9
        Me._LabelVd_2.Text = "v"
        '
        '_cmdAffichage_Open_2
        '
        Me._cmdAffichage_Open_2.AutoSize = True
        Me._cmdAffichage_Open_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Open_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Open_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Open_2.Location = New System.Drawing.Point(129, 448)
        Me._cmdAffichage_Open_2.Name = "_cmdAffichage_Open_2"
        Me._cmdAffichage_Open_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Open_2.Size = New System.Drawing.Size(107, 33)
        Me._cmdAffichage_Open_2.TabIndex = 6
        Me._cmdAffichage_Open_2.Text = "display data editing"
        Me._cmdAffichage_Open_2.UseVisualStyleBackColor = False
        '
        '_cmdAffichage_Open_1
        '
        Me._cmdAffichage_Open_1.AutoSize = True
        Me._cmdAffichage_Open_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Open_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Open_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Open_1.Location = New System.Drawing.Point(240, 448)
        Me._cmdAffichage_Open_1.Name = "_cmdAffichage_Open_1"
        Me._cmdAffichage_Open_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Open_1.Size = New System.Drawing.Size(113, 33)
        Me._cmdAffichage_Open_1.TabIndex = 7
        Me._cmdAffichage_Open_1.Text = "display interpretation"
        Me._cmdAffichage_Open_1.UseVisualStyleBackColor = False
        '
        '_cmdAffichage_Open_0
        '
        Me._cmdAffichage_Open_0.AutoSize = True
        Me._cmdAffichage_Open_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Open_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Open_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Open_0.Location = New System.Drawing.Point(19, 448)
        Me._cmdAffichage_Open_0.Name = "_cmdAffichage_Open_0"
        Me._cmdAffichage_Open_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Open_0.Size = New System.Drawing.Size(102, 33)
        Me._cmdAffichage_Open_0.TabIndex = 5
        Me._cmdAffichage_Open_0.Text = "data acquisition"
        Me._cmdAffichage_Open_0.UseVisualStyleBackColor = False
        '
        'FrameJonesOwens
        '
        Me.FrameJonesOwens.BackColor = System.Drawing.SystemColors.Control
        Me.FrameJonesOwens.Controls.Add(Me.check_KgP_auto)
        Me.FrameJonesOwens.Controls.Add(Me.cboUnitPabs)
        Me.FrameJonesOwens.Controls.Add(Me.txtPabs)
        Me.FrameJonesOwens.Controls.Add(Me.txtKg)
        Me.FrameJonesOwens.Controls.Add(Me.cboUnitKg)
        Me.FrameJonesOwens.Controls.Add(Me.cboUnitKInf)
        Me.FrameJonesOwens.Controls.Add(Me.cboUnitb)
        Me.FrameJonesOwens.Controls.Add(Me.txtb)
        Me.FrameJonesOwens.Controls.Add(Me.txtKInf)
        Me.FrameJonesOwens.Controls.Add(Me.lblPabs)
        Me.FrameJonesOwens.Controls.Add(Me.lblKg)
        Me.FrameJonesOwens.Controls.Add(Me.lblb)
        Me.FrameJonesOwens.Controls.Add(Me.lblKinf)
        Me.FrameJonesOwens.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameJonesOwens.Location = New System.Drawing.Point(4, 486)
        Me.FrameJonesOwens.Name = "FrameJonesOwens"
        Me.FrameJonesOwens.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameJonesOwens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameJonesOwens.Size = New System.Drawing.Size(364, 89)
        Me.FrameJonesOwens.TabIndex = 8
        Me.FrameJonesOwens.TabStop = False
        Me.FrameJonesOwens.Tag = "DarcypressPanel"
        Me.FrameJonesOwens.Text = "Jones and Owens"
        '
        'check_KgP_auto
        '
        Me.check_KgP_auto.BackColor = System.Drawing.SystemColors.Control
        Me.check_KgP_auto.Checked = True
        Me.check_KgP_auto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.check_KgP_auto.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_KgP_auto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check_KgP_auto.Location = New System.Drawing.Point(4, 68)
        Me.check_KgP_auto.Name = "check_KgP_auto"
        Me.check_KgP_auto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_KgP_auto.Size = New System.Drawing.Size(161, 17)
        Me.check_KgP_auto.TabIndex = 12
        Me.check_KgP_auto.Text = "automatic Kg and P values"
        Me.check_KgP_auto.UseVisualStyleBackColor = False
        '
        'cboUnitPabs
        '
        Me.cboUnitPabs.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitPabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitPabs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitPabs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitPabs.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnitPabs.Location = New System.Drawing.Point(129, 44)
        Me.cboUnitPabs.Name = "cboUnitPabs"
        Me.cboUnitPabs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitPabs.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitPabs.TabIndex = 3
        Me.cboUnitPabs.Tag = "pressure"
        '
        'txtPabs
        '
        Me.txtPabs.AcceptsReturn = True
        Me.txtPabs.BackColor = System.Drawing.SystemColors.Window
        Me.txtPabs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPabs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPabs.Location = New System.Drawing.Point(81, 45)
        Me.txtPabs.MaxLength = 0
        Me.txtPabs.Name = "txtPabs"
        Me.txtPabs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPabs.Size = New System.Drawing.Size(45, 20)
        Me.txtPabs.TabIndex = 2
        Me.txtPabs.Text = "0"
        '
        'txtKg
        '
        Me.txtKg.AcceptsReturn = True
        Me.txtKg.BackColor = System.Drawing.SystemColors.Window
        Me.txtKg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKg.Location = New System.Drawing.Point(81, 17)
        Me.txtKg.MaxLength = 0
        Me.txtKg.Name = "txtKg"
        Me.txtKg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKg.Size = New System.Drawing.Size(45, 20)
        Me.txtKg.TabIndex = 0
        Me.txtKg.Text = "0"
        '
        'cboUnitKg
        '
        Me.cboUnitKg.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitKg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitKg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitKg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitKg.Location = New System.Drawing.Point(129, 16)
        Me.cboUnitKg.Name = "cboUnitKg"
        Me.cboUnitKg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitKg.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitKg.TabIndex = 1
        Me.cboUnitKg.Tag = "permeability"
        '
        'cboUnitKInf
        '
        Me.cboUnitKInf.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitKInf.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitKInf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitKInf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitKInf.Location = New System.Drawing.Point(277, 44)
        Me.cboUnitKInf.Name = "cboUnitKInf"
        Me.cboUnitKInf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitKInf.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitKInf.TabIndex = 7
        Me.cboUnitKInf.Tag = "permeability"
        '
        'cboUnitb
        '
        Me.cboUnitb.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitb.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitb.Location = New System.Drawing.Point(277, 16)
        Me.cboUnitb.Name = "cboUnitb"
        Me.cboUnitb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitb.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitb.TabIndex = 5
        Me.cboUnitb.Tag = "pressure"
        '
        'txtb
        '
        Me.txtb.AcceptsReturn = True
        Me.txtb.BackColor = System.Drawing.SystemColors.Window
        Me.txtb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtb.Location = New System.Drawing.Point(229, 16)
        Me.txtb.MaxLength = 0
        Me.txtb.Name = "txtb"
        Me.txtb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtb.Size = New System.Drawing.Size(45, 20)
        Me.txtb.TabIndex = 4
        Me.txtb.Text = "0"
        '
        'txtKInf
        '
        Me.txtKInf.AcceptsReturn = True
        Me.txtKInf.BackColor = System.Drawing.SystemColors.Window
        Me.txtKInf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtKInf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtKInf.Location = New System.Drawing.Point(229, 45)
        Me.txtKInf.MaxLength = 0
        Me.txtKInf.Name = "txtKInf"
        Me.txtKInf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtKInf.Size = New System.Drawing.Size(45, 20)
        Me.txtKInf.TabIndex = 6
        Me.txtKInf.Text = "0"
        '
        'lblPabs
        '
        Me.lblPabs.AutoSize = True
        Me.lblPabs.BackColor = System.Drawing.Color.Transparent
        Me.lblPabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPabs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPabs.Location = New System.Drawing.Point(14, 46)
        Me.lblPabs.Name = "lblPabs"
        Me.lblPabs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPabs.Size = New System.Drawing.Size(55, 13)
        Me.lblPabs.TabIndex = 10
        Me.lblPabs.Text = "<P> (abs.)"
        '
        'lblKg
        '
        Me.lblKg.BackColor = System.Drawing.Color.Transparent
        Me.lblKg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKg.ForeColor = System.Drawing.Color.Black
        Me.lblKg.Location = New System.Drawing.Point(15, 20)
        Me.lblKg.Name = "lblKg"
        Me.lblKg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKg.Size = New System.Drawing.Size(37, 17)
        Me.lblKg.TabIndex = 9
        Me.lblKg.Text = "K gas"
        '
        'lblb
        '
        Me.lblb.BackColor = System.Drawing.Color.Transparent
        Me.lblb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblb.ForeColor = System.Drawing.Color.Black
        Me.lblb.Location = New System.Drawing.Point(217, 17)
        Me.lblb.Name = "lblb"
        Me.lblb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblb.Size = New System.Drawing.Size(9, 17)
        Me.lblb.TabIndex = 8
        Me.lblb.Text = "b"
        '
        'lblKinf
        '
        Me.lblKinf.BackColor = System.Drawing.Color.Transparent
        Me.lblKinf.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKinf.ForeColor = System.Drawing.Color.Black
        Me.lblKinf.Location = New System.Drawing.Point(217, 46)
        Me.lblKinf.Name = "lblKinf"
        Me.lblKinf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKinf.Size = New System.Drawing.Size(9, 17)
        Me.lblKinf.TabIndex = 11
        Me.lblKinf.Text = "k"
        '
        '_FramePressure_1
        '
        Me._FramePressure_1.BackColor = System.Drawing.SystemColors.Control
        Me._FramePressure_1.Controls.Add(Me._cboUnitPressure_2)
        Me._FramePressure_1.Controls.Add(Me._txtPressure_2)
        Me._FramePressure_1.Controls.Add(Me._cboUnitPressure_1)
        Me._FramePressure_1.Controls.Add(Me._txtPressure_1)
        Me._FramePressure_1.Controls.Add(Me._lblPressure_2)
        Me._FramePressure_1.Controls.Add(Me._lblPressure_1)
        Me._FramePressure_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FramePressure_1.Location = New System.Drawing.Point(186, 354)
        Me._FramePressure_1.Name = "_FramePressure_1"
        Me._FramePressure_1.Padding = New System.Windows.Forms.Padding(0)
        Me._FramePressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FramePressure_1.Size = New System.Drawing.Size(182, 89)
        Me._FramePressure_1.TabIndex = 4
        Me._FramePressure_1.TabStop = False
        Me._FramePressure_1.Tag = "DarcypressPanel"
        Me._FramePressure_1.Text = "external pressure"
        '
        '_cboUnitPressure_2
        '
        Me._cboUnitPressure_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPressure_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPressure_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPressure_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPressure_2.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnitPressure_2.Location = New System.Drawing.Point(106, 20)
        Me._cboUnitPressure_2.Name = "_cboUnitPressure_2"
        Me._cboUnitPressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPressure_2.Size = New System.Drawing.Size(52, 21)
        Me._cboUnitPressure_2.TabIndex = 1
        Me._cboUnitPressure_2.Tag = "pressure"
        '
        '_txtPressure_2
        '
        Me._txtPressure_2.AcceptsReturn = True
        Me._txtPressure_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtPressure_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPressure_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPressure_2.Location = New System.Drawing.Point(58, 20)
        Me._txtPressure_2.MaxLength = 0
        Me._txtPressure_2.Name = "_txtPressure_2"
        Me._txtPressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPressure_2.Size = New System.Drawing.Size(47, 20)
        Me._txtPressure_2.TabIndex = 0
        Me._txtPressure_2.Text = "0"
        '
        '_cboUnitPressure_1
        '
        Me._cboUnitPressure_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPressure_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPressure_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPressure_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPressure_1.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnitPressure_1.Location = New System.Drawing.Point(106, 44)
        Me._cboUnitPressure_1.Name = "_cboUnitPressure_1"
        Me._cboUnitPressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPressure_1.Size = New System.Drawing.Size(52, 21)
        Me._cboUnitPressure_1.TabIndex = 3
        Me._cboUnitPressure_1.Tag = "pressure"
        '
        '_txtPressure_1
        '
        Me._txtPressure_1.AcceptsReturn = True
        Me._txtPressure_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtPressure_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPressure_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPressure_1.Location = New System.Drawing.Point(58, 44)
        Me._txtPressure_1.MaxLength = 0
        Me._txtPressure_1.Name = "_txtPressure_1"
        Me._txtPressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPressure_1.Size = New System.Drawing.Size(47, 20)
        Me._txtPressure_1.TabIndex = 2
        Me._txtPressure_1.Text = "0"
        '
        '_lblPressure_2
        '
        Me._lblPressure_2.AutoSize = True
        Me._lblPressure_2.BackColor = System.Drawing.Color.Transparent
        Me._lblPressure_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPressure_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPressure_2.Location = New System.Drawing.Point(10, 24)
        Me._lblPressure_2.Name = "_lblPressure_2"
        Me._lblPressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPressure_2.Size = New System.Drawing.Size(29, 13)
        Me._lblPressure_2.TabIndex = 4
        Me._lblPressure_2.Text = "P up"
        '
        '_lblPressure_1
        '
        Me._lblPressure_1.AutoSize = True
        Me._lblPressure_1.BackColor = System.Drawing.Color.Transparent
        Me._lblPressure_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPressure_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPressure_1.Location = New System.Drawing.Point(10, 48)
        Me._lblPressure_1.Name = "_lblPressure_1"
        Me._lblPressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPressure_1.Size = New System.Drawing.Size(43, 13)
        Me._lblPressure_1.TabIndex = 5
        Me._lblPressure_1.Text = "P down"
        '
        '_FramePressure_0
        '
        Me._FramePressure_0.BackColor = System.Drawing.SystemColors.Control
        Me._FramePressure_0.Controls.Add(Me._txtPressure_3)
        Me._FramePressure_0.Controls.Add(Me._cboUnitPressure_3)
        Me._FramePressure_0.Controls.Add(Me._txtPressure_4)
        Me._FramePressure_0.Controls.Add(Me._cboUnitPressure_4)
        Me._FramePressure_0.Controls.Add(Me._lblFramePressure_0)
        Me._FramePressure_0.Controls.Add(Me._lblPressure_3)
        Me._FramePressure_0.Controls.Add(Me._lblPressure_4)
        Me._FramePressure_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FramePressure_0.Location = New System.Drawing.Point(4, 354)
        Me._FramePressure_0.Name = "_FramePressure_0"
        Me._FramePressure_0.Padding = New System.Windows.Forms.Padding(0)
        Me._FramePressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FramePressure_0.Size = New System.Drawing.Size(171, 89)
        Me._FramePressure_0.TabIndex = 3
        Me._FramePressure_0.TabStop = False
        Me._FramePressure_0.Tag = "DarcypressPanel"
        Me._FramePressure_0.Text = "Initial sample pressure"
        '
        '_txtPressure_3
        '
        Me._txtPressure_3.AcceptsReturn = True
        Me._txtPressure_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtPressure_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPressure_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPressure_3.Location = New System.Drawing.Point(54, 44)
        Me._txtPressure_3.MaxLength = 0
        Me._txtPressure_3.Name = "_txtPressure_3"
        Me._txtPressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPressure_3.Size = New System.Drawing.Size(47, 20)
        Me._txtPressure_3.TabIndex = 2
        Me._txtPressure_3.Text = "0"
        '
        '_cboUnitPressure_3
        '
        Me._cboUnitPressure_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPressure_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPressure_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPressure_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPressure_3.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnitPressure_3.Location = New System.Drawing.Point(102, 44)
        Me._cboUnitPressure_3.Name = "_cboUnitPressure_3"
        Me._cboUnitPressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPressure_3.Size = New System.Drawing.Size(52, 21)
        Me._cboUnitPressure_3.TabIndex = 3
        Me._cboUnitPressure_3.Tag = "pressure"
        '
        '_txtPressure_4
        '
        Me._txtPressure_4.AcceptsReturn = True
        Me._txtPressure_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtPressure_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPressure_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtPressure_4.Location = New System.Drawing.Point(54, 20)
        Me._txtPressure_4.MaxLength = 0
        Me._txtPressure_4.Name = "_txtPressure_4"
        Me._txtPressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPressure_4.Size = New System.Drawing.Size(47, 20)
        Me._txtPressure_4.TabIndex = 0
        Me._txtPressure_4.Text = "0"
        '
        '_cboUnitPressure_4
        '
        Me._cboUnitPressure_4.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitPressure_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitPressure_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitPressure_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitPressure_4.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnitPressure_4.Location = New System.Drawing.Point(102, 20)
        Me._cboUnitPressure_4.Name = "_cboUnitPressure_4"
        Me._cboUnitPressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitPressure_4.Size = New System.Drawing.Size(52, 21)
        Me._cboUnitPressure_4.TabIndex = 1
        Me._cboUnitPressure_4.Tag = "pressure"
        '
        '_lblFramePressure_0
        '
        Me._lblFramePressure_0.BackColor = System.Drawing.Color.Transparent
        Me._lblFramePressure_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFramePressure_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFramePressure_0.Location = New System.Drawing.Point(8, 68)
        Me._lblFramePressure_0.Name = "_lblFramePressure_0"
        Me._lblFramePressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFramePressure_0.Size = New System.Drawing.Size(137, 13)
        Me._lblFramePressure_0.TabIndex = 6
        Me._lblFramePressure_0.Text = "initiale pressure from P dwon"
        '
        '_lblPressure_3
        '
        Me._lblPressure_3.AutoSize = True
        Me._lblPressure_3.BackColor = System.Drawing.Color.Transparent
        Me._lblPressure_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPressure_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPressure_3.Location = New System.Drawing.Point(14, 46)
        Me._lblPressure_3.Name = "_lblPressure_3"
        Me._lblPressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPressure_3.Size = New System.Drawing.Size(43, 13)
        Me._lblPressure_3.TabIndex = 4
        Me._lblPressure_3.Text = "P down"
        '
        '_lblPressure_4
        '
        Me._lblPressure_4.AutoSize = True
        Me._lblPressure_4.BackColor = System.Drawing.Color.Transparent
        Me._lblPressure_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPressure_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPressure_4.Location = New System.Drawing.Point(14, 24)
        Me._lblPressure_4.Name = "_lblPressure_4"
        Me._lblPressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPressure_4.Size = New System.Drawing.Size(29, 13)
        Me._lblPressure_4.TabIndex = 5
        Me._lblPressure_4.Text = "P up"
        '
        'FrameSample
        '
        Me.FrameSample.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSample.Controls.Add(Me._OptionSampleGeometry_2)
        Me.FrameSample.Controls.Add(Me._cboUnitSampleGeometry_2)
        Me.FrameSample.Controls.Add(Me._txtSampleGeometry_2)
        Me.FrameSample.Controls.Add(Me._OptionSampleGeometry_1)
        Me.FrameSample.Controls.Add(Me._cboUnitSampleGeometry_1)
        Me.FrameSample.Controls.Add(Me._txtSampleGeometry_1)
        Me.FrameSample.Controls.Add(Me._OptionSampleGeometry_0)
        Me.FrameSample.Controls.Add(Me.cboUnitSamplePorosity)
        Me.FrameSample.Controls.Add(Me.cboUnitSampleLength)
        Me.FrameSample.Controls.Add(Me._cboUnitSampleGeometry_0)
        Me.FrameSample.Controls.Add(Me.txtSampleLength)
        Me.FrameSample.Controls.Add(Me._txtSampleGeometry_0)
        Me.FrameSample.Controls.Add(Me.txtSamplePorosity)
        Me.FrameSample.Controls.Add(Me.txtSample_Name)
        Me.FrameSample.Controls.Add(Me.Check_Database)
        Me.FrameSample.Controls.Add(Me.lblLength)
        Me.FrameSample.Controls.Add(Me.lblPorosity)
        Me.FrameSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSample.Location = New System.Drawing.Point(4, 92)
        Me.FrameSample.Name = "FrameSample"
        Me.FrameSample.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSample.Size = New System.Drawing.Size(364, 185)
        Me.FrameSample.TabIndex = 1
        Me.FrameSample.TabStop = False
        Me.FrameSample.Tag = "DarcypressPanel"
        Me.FrameSample.Text = "sample"
        '
        '_OptionSampleGeometry_2
        '
        Me._OptionSampleGeometry_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSampleGeometry_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSampleGeometry_2.Location = New System.Drawing.Point(36, 129)
        Me._OptionSampleGeometry_2.Name = "_OptionSampleGeometry_2"
        Me._OptionSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSampleGeometry_2.Size = New System.Drawing.Size(73, 21)
        Me._OptionSampleGeometry_2.TabIndex = 10
        Me._OptionSampleGeometry_2.TabStop = True
        Me._OptionSampleGeometry_2.Text = "pore vol"
        Me._OptionSampleGeometry_2.UseVisualStyleBackColor = False
        '
        '_cboUnitSampleGeometry_2
        '
        Me._cboUnitSampleGeometry_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitSampleGeometry_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitSampleGeometry_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitSampleGeometry_2.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me._cboUnitSampleGeometry_2.Location = New System.Drawing.Point(204, 129)
        Me._cboUnitSampleGeometry_2.Name = "_cboUnitSampleGeometry_2"
        Me._cboUnitSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitSampleGeometry_2.Size = New System.Drawing.Size(65, 21)
        Me._cboUnitSampleGeometry_2.TabIndex = 12
        Me._cboUnitSampleGeometry_2.Tag = "volume"
        '
        '_txtSampleGeometry_2
        '
        Me._txtSampleGeometry_2.AcceptsReturn = True
        Me._txtSampleGeometry_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSampleGeometry_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSampleGeometry_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSampleGeometry_2.Location = New System.Drawing.Point(132, 128)
        Me._txtSampleGeometry_2.MaxLength = 0
        Me._txtSampleGeometry_2.Name = "_txtSampleGeometry_2"
        Me._txtSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSampleGeometry_2.Size = New System.Drawing.Size(65, 22)
        Me._txtSampleGeometry_2.TabIndex = 11
        Me._txtSampleGeometry_2.Text = "0"
        Me._txtSampleGeometry_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_OptionSampleGeometry_1
        '
        Me._OptionSampleGeometry_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSampleGeometry_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSampleGeometry_1.Location = New System.Drawing.Point(36, 105)
        Me._OptionSampleGeometry_1.Name = "_OptionSampleGeometry_1"
        Me._OptionSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSampleGeometry_1.Size = New System.Drawing.Size(73, 21)
        Me._OptionSampleGeometry_1.TabIndex = 7
        Me._OptionSampleGeometry_1.TabStop = True
        Me._OptionSampleGeometry_1.Text = "section"
        Me._OptionSampleGeometry_1.UseVisualStyleBackColor = False
        '
        '_cboUnitSampleGeometry_1
        '
        Me._cboUnitSampleGeometry_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitSampleGeometry_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitSampleGeometry_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitSampleGeometry_1.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me._cboUnitSampleGeometry_1.Location = New System.Drawing.Point(204, 105)
        Me._cboUnitSampleGeometry_1.Name = "_cboUnitSampleGeometry_1"
        Me._cboUnitSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitSampleGeometry_1.Size = New System.Drawing.Size(65, 21)
        Me._cboUnitSampleGeometry_1.TabIndex = 9
        Me._cboUnitSampleGeometry_1.Tag = "section"
        '
        '_txtSampleGeometry_1
        '
        Me._txtSampleGeometry_1.AcceptsReturn = True
        Me._txtSampleGeometry_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSampleGeometry_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSampleGeometry_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSampleGeometry_1.Location = New System.Drawing.Point(132, 104)
        Me._txtSampleGeometry_1.MaxLength = 0
        Me._txtSampleGeometry_1.Name = "_txtSampleGeometry_1"
        Me._txtSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSampleGeometry_1.Size = New System.Drawing.Size(65, 22)
        Me._txtSampleGeometry_1.TabIndex = 8
        Me._txtSampleGeometry_1.Text = "0"
        Me._txtSampleGeometry_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_OptionSampleGeometry_0
        '
        Me._OptionSampleGeometry_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSampleGeometry_0.Checked = True
        Me._OptionSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSampleGeometry_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSampleGeometry_0.Location = New System.Drawing.Point(36, 82)
        Me._OptionSampleGeometry_0.Name = "_OptionSampleGeometry_0"
        Me._OptionSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSampleGeometry_0.Size = New System.Drawing.Size(73, 21)
        Me._OptionSampleGeometry_0.TabIndex = 4
        Me._OptionSampleGeometry_0.TabStop = True
        Me._OptionSampleGeometry_0.Text = "diameter"
        Me._OptionSampleGeometry_0.UseVisualStyleBackColor = False
        '
        'cboUnitSamplePorosity
        '
        Me.cboUnitSamplePorosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitSamplePorosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitSamplePorosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitSamplePorosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitSamplePorosity.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitSamplePorosity.Location = New System.Drawing.Point(204, 156)
        Me.cboUnitSamplePorosity.Name = "cboUnitSamplePorosity"
        Me.cboUnitSamplePorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitSamplePorosity.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitSamplePorosity.TabIndex = 14
        Me.cboUnitSamplePorosity.Tag = "porosity"
        '
        'cboUnitSampleLength
        '
        Me.cboUnitSampleLength.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitSampleLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitSampleLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitSampleLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitSampleLength.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitSampleLength.Location = New System.Drawing.Point(204, 56)
        Me.cboUnitSampleLength.Name = "cboUnitSampleLength"
        Me.cboUnitSampleLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitSampleLength.Size = New System.Drawing.Size(65, 21)
        Me.cboUnitSampleLength.TabIndex = 3
        Me.cboUnitSampleLength.Tag = "length"
        '
        '_cboUnitSampleGeometry_0
        '
        Me._cboUnitSampleGeometry_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnitSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnitSampleGeometry_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnitSampleGeometry_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnitSampleGeometry_0.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me._cboUnitSampleGeometry_0.Location = New System.Drawing.Point(204, 82)
        Me._cboUnitSampleGeometry_0.Name = "_cboUnitSampleGeometry_0"
        Me._cboUnitSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnitSampleGeometry_0.Size = New System.Drawing.Size(65, 21)
        Me._cboUnitSampleGeometry_0.TabIndex = 6
        Me._cboUnitSampleGeometry_0.Tag = "length"
        '
        'txtSampleLength
        '
        Me.txtSampleLength.AcceptsReturn = True
        Me.txtSampleLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleLength.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleLength.Location = New System.Drawing.Point(132, 56)
        Me.txtSampleLength.MaxLength = 0
        Me.txtSampleLength.Name = "txtSampleLength"
        Me.txtSampleLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleLength.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleLength.TabIndex = 2
        Me.txtSampleLength.Text = "0"
        Me.txtSampleLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtSampleGeometry_0
        '
        Me._txtSampleGeometry_0.AcceptsReturn = True
        Me._txtSampleGeometry_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSampleGeometry_0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSampleGeometry_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSampleGeometry_0.Location = New System.Drawing.Point(132, 81)
        Me._txtSampleGeometry_0.MaxLength = 0
        Me._txtSampleGeometry_0.Name = "_txtSampleGeometry_0"
        Me._txtSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSampleGeometry_0.Size = New System.Drawing.Size(65, 22)
        Me._txtSampleGeometry_0.TabIndex = 5
        Me._txtSampleGeometry_0.Text = "0"
        Me._txtSampleGeometry_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSamplePorosity
        '
        Me.txtSamplePorosity.AcceptsReturn = True
        Me.txtSamplePorosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtSamplePorosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSamplePorosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSamplePorosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSamplePorosity.Location = New System.Drawing.Point(132, 156)
        Me.txtSamplePorosity.MaxLength = 0
        Me.txtSamplePorosity.Name = "txtSamplePorosity"
        Me.txtSamplePorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSamplePorosity.Size = New System.Drawing.Size(65, 22)
        Me.txtSamplePorosity.TabIndex = 13
        Me.txtSamplePorosity.Text = "0"
        Me.txtSamplePorosity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSample_Name
        '
        Me.txtSample_Name.BackColor = System.Drawing.SystemColors.Window
        Me.txtSample_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSample_Name.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSample_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSample_Name.Location = New System.Drawing.Point(12, 20)
        Me.txtSample_Name.MaxLength = 0
        Me.txtSample_Name.Name = "txtSample_Name"
        Me.txtSample_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSample_Name.Size = New System.Drawing.Size(177, 26)
        Me.txtSample_Name.TabIndex = 0
        Me.txtSample_Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Check_Database
        '
        Me.Check_Database.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Database.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_Database.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_Database.Location = New System.Drawing.Point(216, 20)
        Me.Check_Database.Name = "Check_Database"
        Me.Check_Database.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_Database.Size = New System.Drawing.Size(81, 25)
        Me.Check_Database.TabIndex = 1
        Me.Check_Database.Text = "Data Base"
        Me.Check_Database.UseVisualStyleBackColor = False
        Me.Check_Database.Visible = False
        '
        'lblLength
        '
        Me.lblLength.BackColor = System.Drawing.Color.Transparent
        Me.lblLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLength.Location = New System.Drawing.Point(60, 56)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLength.Size = New System.Drawing.Size(41, 17)
        Me.lblLength.TabIndex = 15
        Me.lblLength.Text = "length"
        '
        'lblPorosity
        '
        Me.lblPorosity.BackColor = System.Drawing.Color.Transparent
        Me.lblPorosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPorosity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPorosity.Location = New System.Drawing.Point(54, 156)
        Me.lblPorosity.Name = "lblPorosity"
        Me.lblPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPorosity.Size = New System.Drawing.Size(49, 16)
        Me.lblPorosity.TabIndex = 16
        Me.lblPorosity.Text = "porosity"
        '
        'FrameModelFile
        '
        Me.FrameModelFile.BackColor = System.Drawing.SystemColors.Control
        Me.FrameModelFile.Controls.Add(Me.cmdModelFile)
        Me.FrameModelFile.Controls.Add(Me.cmdLoadModel)
        Me.FrameModelFile.Controls.Add(Me.lblModelFile_Name)
        Me.FrameModelFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameModelFile.Location = New System.Drawing.Point(4, 18)
        Me.FrameModelFile.Name = "FrameModelFile"
        Me.FrameModelFile.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameModelFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameModelFile.Size = New System.Drawing.Size(364, 71)
        Me.FrameModelFile.TabIndex = 0
        Me.FrameModelFile.TabStop = False
        Me.FrameModelFile.Tag = "DarcypressPanel"
        Me.FrameModelFile.Text = "model file"
        '
        'cmdModelFile
        '
        Me.cmdModelFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModelFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModelFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModelFile.Location = New System.Drawing.Point(204, 48)
        Me.cmdModelFile.Name = "cmdModelFile"
        Me.cmdModelFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModelFile.Size = New System.Drawing.Size(55, 20)
        Me.cmdModelFile.TabIndex = 1
        Me.cmdModelFile.Text = "Open"
        Me.cmdModelFile.UseVisualStyleBackColor = False
        '
        'cmdLoadModel
        '
        Me.cmdLoadModel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadModel.Location = New System.Drawing.Point(270, 48)
        Me.cmdLoadModel.Name = "cmdLoadModel"
        Me.cmdLoadModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadModel.Size = New System.Drawing.Size(57, 20)
        Me.cmdLoadModel.TabIndex = 2
        Me.cmdLoadModel.Text = "Load"
        Me.cmdLoadModel.UseVisualStyleBackColor = False
        '
        'lblModelFile_Name
        '
        Me.lblModelFile_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModelFile_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblModelFile_Name.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModelFile_Name.ForeColor = System.Drawing.Color.Black
        Me.lblModelFile_Name.Location = New System.Drawing.Point(16, 16)
        Me.lblModelFile_Name.Name = "lblModelFile_Name"
        Me.lblModelFile_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModelFile_Name.Size = New System.Drawing.Size(337, 25)
        Me.lblModelFile_Name.TabIndex = 0
        Me.lblModelFile_Name.Text = "no file"
        Me.lblModelFile_Name.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureLogo_Licenced_Client
        '
        Me.PictureLogo_Licenced_Client.BackColor = System.Drawing.SystemColors.Window
        Me.PictureLogo_Licenced_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureLogo_Licenced_Client.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureLogo_Licenced_Client.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureLogo_Licenced_Client.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureLogo_Licenced_Client.Location = New System.Drawing.Point(20, 8)
        Me.PictureLogo_Licenced_Client.Name = "PictureLogo_Licenced_Client"
        Me.PictureLogo_Licenced_Client.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureLogo_Licenced_Client.Size = New System.Drawing.Size(105, 57)
        Me.PictureLogo_Licenced_Client.TabIndex = 0
        Me.PictureLogo_Licenced_Client.TabStop = False
        '
        'FrameExperiment
        '
        Me.FrameExperiment.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameExperiment.Controls.Add(Me._optionExperiment_2)
        Me.FrameExperiment.Controls.Add(Me._optionExperiment_1)
        Me.FrameExperiment.Controls.Add(Me.FrameFluid)
        Me.FrameExperiment.Controls.Add(Me._optionExperiment_0)
        Me.FrameExperiment.Controls.Add(Me._optionExperiment_3)
        Me.FrameExperiment.Controls.Add(Me._optionExperiment_4)
        Me.FrameExperiment.ForeColor = System.Drawing.Color.White
        Me.FrameExperiment.Location = New System.Drawing.Point(4, 72)
        Me.FrameExperiment.Name = "FrameExperiment"
        Me.FrameExperiment.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameExperiment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameExperiment.Size = New System.Drawing.Size(137, 101)
        Me.FrameExperiment.TabIndex = 0
        Me.FrameExperiment.TabStop = False
        Me.FrameExperiment.Text = "experiment"
        '
        '_optionExperiment_2
        '
        Me._optionExperiment_2.AutoSize = True
        Me._optionExperiment_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionExperiment_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExperiment_2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optionExperiment_2.Location = New System.Drawing.Point(8, 33)
        Me._optionExperiment_2.Name = "_optionExperiment_2"
        Me._optionExperiment_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExperiment_2.Size = New System.Drawing.Size(80, 17)
        Me._optionExperiment_2.TabIndex = 2
        Me._optionExperiment_2.Tag = "DarcyPressCtrl"
        Me._optionExperiment_2.Text = "Vup-Vdown"
        Me._optionExperiment_2.UseVisualStyleBackColor = False
        Me._optionExperiment_2.Visible = False
        '
        '_optionExperiment_1
        '
        Me._optionExperiment_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionExperiment_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExperiment_1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optionExperiment_1.Location = New System.Drawing.Point(8, 36)
        Me._optionExperiment_1.Name = "_optionExperiment_1"
        Me._optionExperiment_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExperiment_1.Size = New System.Drawing.Size(120, 33)
        Me._optionExperiment_1.TabIndex = 1
        Me._optionExperiment_1.Text = "steady-state"
        Me._optionExperiment_1.UseVisualStyleBackColor = False
        '
        'FrameFluid
        '
        Me.FrameFluid.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameFluid.Controls.Add(Me.optionGas)
        Me.FrameFluid.Controls.Add(Me.optionLiquid)
        Me.FrameFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameFluid.ForeColor = System.Drawing.Color.White
        Me.FrameFluid.Location = New System.Drawing.Point(28, 64)
        Me.FrameFluid.Name = "FrameFluid"
        Me.FrameFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFluid.Size = New System.Drawing.Size(69, 33)
        Me.FrameFluid.TabIndex = 5
        '
        'optionGas
        '
        Me.optionGas.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optionGas.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionGas.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.optionGas.Location = New System.Drawing.Point(4, 16)
        Me.optionGas.Name = "optionGas"
        Me.optionGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionGas.Size = New System.Drawing.Size(65, 17)
        Me.optionGas.TabIndex = 1
        Me.optionGas.TabStop = True
        Me.optionGas.Text = "gas"
        Me.optionGas.UseVisualStyleBackColor = False
        '
        'optionLiquid
        '
        Me.optionLiquid.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optionLiquid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionLiquid.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.optionLiquid.Location = New System.Drawing.Point(4, 0)
        Me.optionLiquid.Name = "optionLiquid"
        Me.optionLiquid.Size = New System.Drawing.Size(65, 17)
        Me.optionLiquid.TabIndex = 0
        Me.optionLiquid.TabStop = True
        Me.optionLiquid.Text = "liquid"
        Me.optionLiquid.UseVisualStyleBackColor = False
        '
        '_optionExperiment_0
        '
        Me._optionExperiment_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionExperiment_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExperiment_0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optionExperiment_0.Location = New System.Drawing.Point(8, 20)
        Me._optionExperiment_0.Name = "_optionExperiment_0"
        Me._optionExperiment_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExperiment_0.Size = New System.Drawing.Size(120, 17)
        Me._optionExperiment_0.TabIndex = 0
        Me._optionExperiment_0.Text = "transient"
        Me._optionExperiment_0.UseVisualStyleBackColor = False
        '
        '_optionExperiment_3
        '
        Me._optionExperiment_3.AutoSize = True
        Me._optionExperiment_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionExperiment_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExperiment_3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optionExperiment_3.Location = New System.Drawing.Point(8, 76)
        Me._optionExperiment_3.Name = "_optionExperiment_3"
        Me._optionExperiment_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExperiment_3.Size = New System.Drawing.Size(65, 17)
        Me._optionExperiment_3.TabIndex = 3
        Me._optionExperiment_3.Tag = "DarcyPressCtrl"
        Me._optionExperiment_3.Text = "deflating"
        Me._optionExperiment_3.UseVisualStyleBackColor = False
        Me._optionExperiment_3.Visible = False
        '
        '_optionExperiment_4
        '
        Me._optionExperiment_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._optionExperiment_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optionExperiment_4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._optionExperiment_4.Location = New System.Drawing.Point(8, 76)
        Me._optionExperiment_4.Name = "_optionExperiment_4"
        Me._optionExperiment_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optionExperiment_4.Size = New System.Drawing.Size(120, 17)
        Me._optionExperiment_4.TabIndex = 4
        Me._optionExperiment_4.Tag = "DarcyPressCtrl"
        Me._optionExperiment_4.Text = "customized"
        Me._optionExperiment_4.UseVisualStyleBackColor = False
        Me._optionExperiment_4.Visible = False
        '
        'FrameTemperature
        '
        Me.FrameTemperature.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameTemperature.Controls.Add(Me.cboUnit_DisplayTemperature)
        Me.FrameTemperature.Controls.Add(Me.txtDisplayTemperature)
        Me.FrameTemperature.ForeColor = System.Drawing.Color.White
        Me.FrameTemperature.Location = New System.Drawing.Point(552, 430)
        Me.FrameTemperature.Name = "FrameTemperature"
        Me.FrameTemperature.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTemperature.Size = New System.Drawing.Size(137, 81)
        Me.FrameTemperature.TabIndex = 4
        Me.FrameTemperature.TabStop = False
        Me.FrameTemperature.Text = "calc. temperature"
        '
        'cboUnit_DisplayTemperature
        '
        Me.cboUnit_DisplayTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_DisplayTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_DisplayTemperature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_DisplayTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_DisplayTemperature.Items.AddRange(New Object() {"Celsius", "Farenheit", "Kelvin", "Rankine"})
        Me.cboUnit_DisplayTemperature.Location = New System.Drawing.Point(16, 48)
        Me.cboUnit_DisplayTemperature.Name = "cboUnit_DisplayTemperature"
        Me.cboUnit_DisplayTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_DisplayTemperature.Size = New System.Drawing.Size(92, 21)
        Me.cboUnit_DisplayTemperature.TabIndex = 1
        Me.cboUnit_DisplayTemperature.TabStop = False
        '
        'txtDisplayTemperature
        '
        Me.txtDisplayTemperature.AcceptsReturn = True
        Me.txtDisplayTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisplayTemperature.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisplayTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisplayTemperature.Location = New System.Drawing.Point(24, 24)
        Me.txtDisplayTemperature.MaxLength = 0
        Me.txtDisplayTemperature.Name = "txtDisplayTemperature"
        Me.txtDisplayTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisplayTemperature.Size = New System.Drawing.Size(73, 20)
        Me.txtDisplayTemperature.TabIndex = 0
        Me.txtDisplayTemperature.TabStop = False
        Me.txtDisplayTemperature.Text = "0"
        '
        'frameData
        '
        Me.frameData.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.frameData.Controls.Add(Me.cmdPressure_Offset)
        Me.frameData.Controls.Add(Me.checkShowDarcyPressPanel)
        Me.frameData.Controls.Add(Me.cmdData_Acquisition)
        Me.frameData.Controls.Add(Me.cmdFluid)
        Me.frameData.Controls.Add(Me.cmdInfos)
        Me.frameData.Controls.Add(Me.cmdSample)
        Me.frameData.Controls.Add(Me.cmdDataPoints)
        Me.frameData.Controls.Add(Me.cmdExperiment)
        Me.frameData.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.frameData.Location = New System.Drawing.Point(4, 176)
        Me.frameData.Name = "frameData"
        Me.frameData.Padding = New System.Windows.Forms.Padding(0)
        Me.frameData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameData.Size = New System.Drawing.Size(137, 189)
        Me.frameData.TabIndex = 2
        Me.frameData.TabStop = False
        Me.frameData.Text = "Data"
        '
        'cmdPressure_Offset
        '
        Me.cmdPressure_Offset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPressure_Offset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPressure_Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPressure_Offset.Location = New System.Drawing.Point(19, 156)
        Me.cmdPressure_Offset.Name = "cmdPressure_Offset"
        Me.cmdPressure_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPressure_Offset.Size = New System.Drawing.Size(97, 25)
        Me.cmdPressure_Offset.TabIndex = 6
        Me.cmdPressure_Offset.Tag = "DarcyPressCtrl"
        Me.cmdPressure_Offset.Text = "data editing"
        Me.cmdPressure_Offset.UseVisualStyleBackColor = False
        '
        'checkShowDarcyPressPanel
        '
        Me.checkShowDarcyPressPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.checkShowDarcyPressPanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkShowDarcyPressPanel.ForeColor = System.Drawing.Color.White
        Me.checkShowDarcyPressPanel.Location = New System.Drawing.Point(4, 172)
        Me.checkShowDarcyPressPanel.Name = "checkShowDarcyPressPanel"
        Me.checkShowDarcyPressPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkShowDarcyPressPanel.Size = New System.Drawing.Size(129, 17)
        Me.checkShowDarcyPressPanel.TabIndex = 7
        Me.checkShowDarcyPressPanel.Tag = "DarcyPressCtrl"
        Me.checkShowDarcyPressPanel.Text = "show darcypress panel"
        Me.checkShowDarcyPressPanel.UseVisualStyleBackColor = False
        Me.checkShowDarcyPressPanel.Visible = False
        '
        'cmdData_Acquisition
        '
        Me.cmdData_Acquisition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdData_Acquisition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdData_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdData_Acquisition.Location = New System.Drawing.Point(19, 142)
        Me.cmdData_Acquisition.Name = "cmdData_Acquisition"
        Me.cmdData_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdData_Acquisition.Size = New System.Drawing.Size(97, 25)
        Me.cmdData_Acquisition.TabIndex = 5
        Me.cmdData_Acquisition.Tag = "DarcyPressCtrl"
        Me.cmdData_Acquisition.Text = "data acquisition"
        Me.cmdData_Acquisition.UseVisualStyleBackColor = False
        '
        'cmdFluid
        '
        Me.cmdFluid.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFluid.Location = New System.Drawing.Point(19, 82)
        Me.cmdFluid.Name = "cmdFluid"
        Me.cmdFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFluid.Size = New System.Drawing.Size(97, 25)
        Me.cmdFluid.TabIndex = 2
        Me.cmdFluid.Text = "fluid"
        Me.cmdFluid.UseVisualStyleBackColor = False
        '
        'cmdInfos
        '
        Me.cmdInfos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInfos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfos.Location = New System.Drawing.Point(19, 20)
        Me.cmdInfos.Name = "cmdInfos"
        Me.cmdInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfos.Size = New System.Drawing.Size(97, 25)
        Me.cmdInfos.TabIndex = 0
        Me.cmdInfos.Text = "information"
        Me.cmdInfos.UseVisualStyleBackColor = False
        '
        'cmdSample
        '
        Me.cmdSample.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSample.Location = New System.Drawing.Point(19, 51)
        Me.cmdSample.Name = "cmdSample"
        Me.cmdSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSample.Size = New System.Drawing.Size(97, 25)
        Me.cmdSample.TabIndex = 1
        Me.cmdSample.Text = "sample"
        Me.cmdSample.UseVisualStyleBackColor = False
        '
        'cmdDataPoints
        '
        Me.cmdDataPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDataPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDataPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDataPoints.Location = New System.Drawing.Point(19, 113)
        Me.cmdDataPoints.Name = "cmdDataPoints"
        Me.cmdDataPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDataPoints.Size = New System.Drawing.Size(97, 25)
        Me.cmdDataPoints.TabIndex = 3
        Me.cmdDataPoints.Text = "data points"
        Me.cmdDataPoints.UseVisualStyleBackColor = False
        '
        'cmdExperiment
        '
        Me.cmdExperiment.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExperiment.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExperiment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExperiment.Location = New System.Drawing.Point(19, 128)
        Me.cmdExperiment.Name = "cmdExperiment"
        Me.cmdExperiment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExperiment.Size = New System.Drawing.Size(97, 25)
        Me.cmdExperiment.TabIndex = 4
        Me.cmdExperiment.Tag = "DarcyPressCtrl"
        Me.cmdExperiment.Text = "experiment"
        Me.cmdExperiment.UseVisualStyleBackColor = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(644, 72)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(65, 25)
        Me.cmdValidate.TabIndex = 1
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'ImageLogo_Client
        '
        Me.ImageLogo_Client.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageLogo_Client.Location = New System.Drawing.Point(564, 136)
        Me.ImageLogo_Client.Name = "ImageLogo_Client"
        Me.ImageLogo_Client.Size = New System.Drawing.Size(121, 65)
        Me.ImageLogo_Client.TabIndex = 102
        Me.ImageLogo_Client.TabStop = False
        '
        'frmPERM_Home
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(782, 699)
        Me.ControlBox = False
        Me.Controls.Add(Me.FrameCalculation)
        Me.Controls.Add(Me.FrameReports)
        Me.Controls.Add(Me.FrameDarcyPressPanel)
        Me.Controls.Add(Me.PictureLogo_Licenced_Client)
        Me.Controls.Add(Me.FrameExperiment)
        Me.Controls.Add(Me.FrameTemperature)
        Me.Controls.Add(Me.frameData)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.ImageLogo_Client)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "51"
        Me.Text = "permeability"
        Me.FrameCalculation.ResumeLayout(False)
        Me.FrameReports.ResumeLayout(False)
        Me.FrameDarcyPressPanel.ResumeLayout(False)
        Me.FrameDarcyPressPanel.PerformLayout()
        Me.FrameVolumes.ResumeLayout(False)
        Me.FrameVolumes.PerformLayout()
        Me.FrameJonesOwens.ResumeLayout(False)
        Me.FrameJonesOwens.PerformLayout()
        Me._FramePressure_1.ResumeLayout(False)
        Me._FramePressure_1.PerformLayout()
        Me._FramePressure_0.ResumeLayout(False)
        Me._FramePressure_0.PerformLayout()
        Me.FrameSample.ResumeLayout(False)
        Me.FrameSample.PerformLayout()
        Me.FrameModelFile.ResumeLayout(False)
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameExperiment.ResumeLayout(False)
        Me.FrameExperiment.PerformLayout()
        Me.FrameFluid.ResumeLayout(False)
        Me.FrameTemperature.ResumeLayout(False)
        Me.FrameTemperature.PerformLayout()
        Me.frameData.ResumeLayout(False)
        CType(Me.ImageLogo_Client, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
