Partial Class frmDarcyLog_Home
    Inherits System.Windows.Forms.Form
#Region "Code généré par le Concepteur Windows Form "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtDuration = New System.Windows.Forms.TextBox
        Me.cboUnit_Duration = New System.Windows.Forms.ComboBox
        Me.txtRemove_n = New System.Windows.Forms.TextBox
        Me.PictureLogo_Licenced_Client = New System.Windows.Forms.PictureBox
        Me.FrameHome = New System.Windows.Forms.Panel
        Me.Check_NoPerm = New System.Windows.Forms.CheckBox
        Me.cmdData_Acquisition = New System.Windows.Forms.Button
        Me.cmdInfos = New System.Windows.Forms.Button
        Me.cmdReport_Ascii = New System.Windows.Forms.Button
        Me.cmdCalculate_Volume = New System.Windows.Forms.Button
        Me.lblRecord_Memory = New System.Windows.Forms.Label
        Me.lblDisplay_Memory = New System.Windows.Forms.Label
        Me.cmdReport_Print = New System.Windows.Forms.Button
        Me.cmdExperiment_Data = New System.Windows.Forms.Button
        Me.lblOvervoltage = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.frameExperimental = New System.Windows.Forms.GroupBox
        Me.Check_Database = New System.Windows.Forms.CheckBox
        Me.txtLiquid = New System.Windows.Forms.TextBox
        Me.txtSample_Name = New System.Windows.Forms.TextBox
        Me.cboUnit_Pyc_GrainDensity = New System.Windows.Forms.ComboBox
        Me.txtPyc_GrainDensity = New System.Windows.Forms.TextBox
        Me.txtPyc_Porosity = New System.Windows.Forms.TextBox
        Me.cboUnit_Pyc_Porosity = New System.Windows.Forms.ComboBox
        Me.txtDiameter_Min = New System.Windows.Forms.TextBox
        Me.cboUnit_Viscosity = New System.Windows.Forms.ComboBox
        Me.txtNbCuttings = New System.Windows.Forms.TextBox
        Me.txtViscosity = New System.Windows.Forms.TextBox
        Me.cboUnit_K_Weight = New System.Windows.Forms.ComboBox
        Me.txtK_Weight = New System.Windows.Forms.TextBox
        Me.checkCalc_Viscosity = New System.Windows.Forms.CheckBox
        Me.txtTemperature = New System.Windows.Forms.TextBox
        Me.cboUnit_temperature = New System.Windows.Forms.ComboBox
        Me.txtK_poreVolume = New System.Windows.Forms.TextBox
        Me.cboUnit_K_PoreVolume = New System.Windows.Forms.ComboBox
        Me.cboUnit_Diameter = New System.Windows.Forms.ComboBox
        Me.txtDiameter_Max = New System.Windows.Forms.TextBox
        Me.optionNbCuttings_Density = New System.Windows.Forms.RadioButton
        Me.optionNbCuttings_Count = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmdvalidate = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmdSimDirect = New System.Windows.Forms.Button
        Me.txtCout = New System.Windows.Forms.TextBox
        Me.checkConvergence = New System.Windows.Forms.CheckBox
        Me.cmdAccept = New System.Windows.Forms.Button
        Me.checkVG_HorsCuttings_Fit = New System.Windows.Forms.CheckBox
        Me.txtVG_HorsCuttings_Initial = New System.Windows.Forms.TextBox
        Me.txtVG_HorsCuttings_Final = New System.Windows.Forms.TextBox
        Me.cboUnit_VG_HorsCuttings = New System.Windows.Forms.ComboBox
        Me.cboUnit_Sg0 = New System.Windows.Forms.ComboBox
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdrun = New System.Windows.Forms.Button
        Me.cboUnit_Permeability = New System.Windows.Forms.ComboBox
        Me.txtSg0_Final = New System.Windows.Forms.TextBox
        Me.txtK_Final = New System.Windows.Forms.TextBox
        Me.txtSg0_Initial = New System.Windows.Forms.TextBox
        Me.txtK_Initial = New System.Windows.Forms.TextBox
        Me.checkSg0_Fit = New System.Windows.Forms.CheckBox
        Me.checkK_Fit = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.CommonDialogOpen = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialogFont = New System.Windows.Forms.FontDialog
        Me.CommonDialogPrint = New System.Windows.Forms.PrintDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Imagelogo_Client = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameHome.SuspendLayout()
        Me.frameExperimental.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Imagelogo_Client, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDuration
        '
        Me.txtDuration.AcceptsReturn = True
        Me.txtDuration.BackColor = System.Drawing.SystemColors.Window
        Me.txtDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDuration.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDuration.Location = New System.Drawing.Point(256, 368)
        Me.txtDuration.MaxLength = 0
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDuration.Size = New System.Drawing.Size(57, 22)
        Me.txtDuration.TabIndex = 9
        '
        'cboUnit_Duration
        '
        Me.cboUnit_Duration.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Duration.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Duration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Duration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Duration.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Duration.Location = New System.Drawing.Point(328, 368)
        Me.cboUnit_Duration.Name = "cboUnit_Duration"
        Me.cboUnit_Duration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Duration.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Duration.TabIndex = 10
        '
        'txtRemove_n
        '
        Me.txtRemove_n.AcceptsReturn = True
        Me.txtRemove_n.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemove_n.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemove_n.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemove_n.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemove_n.Location = New System.Drawing.Point(328, 344)
        Me.txtRemove_n.MaxLength = 0
        Me.txtRemove_n.Name = "txtRemove_n"
        Me.txtRemove_n.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemove_n.Size = New System.Drawing.Size(73, 22)
        Me.txtRemove_n.TabIndex = 7
        '
        'PictureLogo_Licenced_Client
        '
        Me.PictureLogo_Licenced_Client.BackColor = System.Drawing.SystemColors.Window
        Me.PictureLogo_Licenced_Client.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureLogo_Licenced_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureLogo_Licenced_Client.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureLogo_Licenced_Client.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureLogo_Licenced_Client.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PictureLogo_Licenced_Client.Location = New System.Drawing.Point(8, 8)
        Me.PictureLogo_Licenced_Client.Name = "PictureLogo_Licenced_Client"
        Me.PictureLogo_Licenced_Client.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureLogo_Licenced_Client.Size = New System.Drawing.Size(105, 57)
        Me.PictureLogo_Licenced_Client.TabIndex = 55
        Me.PictureLogo_Licenced_Client.TabStop = False
        '
        'FrameHome
        '
        Me.FrameHome.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameHome.Controls.Add(Me.Check_NoPerm)
        Me.FrameHome.Controls.Add(Me.cmdData_Acquisition)
        Me.FrameHome.Controls.Add(Me.cmdInfos)
        Me.FrameHome.Controls.Add(Me.cmdReport_Ascii)
        Me.FrameHome.Controls.Add(Me.cmdCalculate_Volume)
        Me.FrameHome.Controls.Add(Me.lblRecord_Memory)
        Me.FrameHome.Controls.Add(Me.lblDisplay_Memory)
        Me.FrameHome.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameHome.ForeColor = System.Drawing.Color.White
        Me.FrameHome.Location = New System.Drawing.Point(8, 72)
        Me.FrameHome.Name = "FrameHome"
        Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHome.Size = New System.Drawing.Size(113, 265)
        Me.FrameHome.TabIndex = 1
        '
        'Check_NoPerm
        '
        Me.Check_NoPerm.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Check_NoPerm.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check_NoPerm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_NoPerm.ForeColor = System.Drawing.Color.White
        Me.Check_NoPerm.Location = New System.Drawing.Point(3, 240)
        Me.Check_NoPerm.Name = "Check_NoPerm"
        Me.Check_NoPerm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_NoPerm.Size = New System.Drawing.Size(105, 25)
        Me.Check_NoPerm.TabIndex = 6
        Me.Check_NoPerm.Text = "report ""no perm"""
        Me.Check_NoPerm.UseVisualStyleBackColor = False
        '
        'cmdData_Acquisition
        '
        Me.cmdData_Acquisition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdData_Acquisition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdData_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdData_Acquisition.Location = New System.Drawing.Point(11, 36)
        Me.cmdData_Acquisition.Name = "cmdData_Acquisition"
        Me.cmdData_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdData_Acquisition.Size = New System.Drawing.Size(89, 25)
        Me.cmdData_Acquisition.TabIndex = 1
        Me.cmdData_Acquisition.Text = "data acquisition"
        Me.cmdData_Acquisition.UseVisualStyleBackColor = False
        '
        'cmdInfos
        '
        Me.cmdInfos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInfos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfos.Location = New System.Drawing.Point(11, 7)
        Me.cmdInfos.Name = "cmdInfos"
        Me.cmdInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfos.Size = New System.Drawing.Size(89, 25)
        Me.cmdInfos.TabIndex = 0
        Me.cmdInfos.Text = "information"
        Me.cmdInfos.UseVisualStyleBackColor = False
        '
        'cmdReport_Ascii
        '
        Me.cmdReport_Ascii.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReport_Ascii.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReport_Ascii.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReport_Ascii.Location = New System.Drawing.Point(11, 214)
        Me.cmdReport_Ascii.Name = "cmdReport_Ascii"
        Me.cmdReport_Ascii.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReport_Ascii.Size = New System.Drawing.Size(89, 25)
        Me.cmdReport_Ascii.TabIndex = 5
        Me.cmdReport_Ascii.Text = "save report"
        Me.cmdReport_Ascii.UseVisualStyleBackColor = False
        '
        'cmdCalculate_Volume
        '
        Me.cmdCalculate_Volume.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate_Volume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate_Volume.Location = New System.Drawing.Point(11, 63)
        Me.cmdCalculate_Volume.Name = "cmdCalculate_Volume"
        Me.cmdCalculate_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate_Volume.Size = New System.Drawing.Size(89, 35)
        Me.cmdCalculate_Volume.TabIndex = 2
        Me.cmdCalculate_Volume.Text = "calculate volume"
        Me.cmdCalculate_Volume.UseVisualStyleBackColor = False
        '
        'lblRecord_Memory
        '
        Me.lblRecord_Memory.BackColor = System.Drawing.Color.Red
        Me.lblRecord_Memory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecord_Memory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecord_Memory.Location = New System.Drawing.Point(11, 186)
        Me.lblRecord_Memory.Name = "lblRecord_Memory"
        Me.lblRecord_Memory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecord_Memory.Size = New System.Drawing.Size(89, 25)
        Me.lblRecord_Memory.TabIndex = 3
        Me.lblRecord_Memory.Text = "record  full"
        Me.lblRecord_Memory.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDisplay_Memory
        '
        Me.lblDisplay_Memory.BackColor = System.Drawing.Color.Red
        Me.lblDisplay_Memory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplay_Memory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplay_Memory.Location = New System.Drawing.Point(11, 186)
        Me.lblDisplay_Memory.Name = "lblDisplay_Memory"
        Me.lblDisplay_Memory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisplay_Memory.Size = New System.Drawing.Size(89, 25)
        Me.lblDisplay_Memory.TabIndex = 4
        Me.lblDisplay_Memory.Text = "display full"
        Me.lblDisplay_Memory.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdReport_Print
        '
        Me.cmdReport_Print.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReport_Print.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReport_Print.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReport_Print.Location = New System.Drawing.Point(443, 169)
        Me.cmdReport_Print.Name = "cmdReport_Print"
        Me.cmdReport_Print.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReport_Print.Size = New System.Drawing.Size(89, 25)
        Me.cmdReport_Print.TabIndex = 4
        Me.cmdReport_Print.Text = "print report"
        Me.cmdReport_Print.UseVisualStyleBackColor = False
        '
        'cmdExperiment_Data
        '
        Me.cmdExperiment_Data.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExperiment_Data.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExperiment_Data.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExperiment_Data.Location = New System.Drawing.Point(443, 138)
        Me.cmdExperiment_Data.Name = "cmdExperiment_Data"
        Me.cmdExperiment_Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExperiment_Data.Size = New System.Drawing.Size(89, 25)
        Me.cmdExperiment_Data.TabIndex = 3
        Me.cmdExperiment_Data.Text = "raw data"
        Me.cmdExperiment_Data.UseVisualStyleBackColor = False
        '
        'lblOvervoltage
        '
        Me.lblOvervoltage.BackColor = System.Drawing.Color.Red
        Me.lblOvervoltage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOvervoltage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOvervoltage.Location = New System.Drawing.Point(440, 197)
        Me.lblOvervoltage.Name = "lblOvervoltage"
        Me.lblOvervoltage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOvervoltage.Size = New System.Drawing.Size(89, 17)
        Me.lblOvervoltage.TabIndex = 5
        Me.lblOvervoltage.Text = "overvoltage"
        Me.lblOvervoltage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'frameExperimental
        '
        Me.frameExperimental.BackColor = System.Drawing.SystemColors.Control
        Me.frameExperimental.Controls.Add(Me.Check_Database)
        Me.frameExperimental.Controls.Add(Me.txtLiquid)
        Me.frameExperimental.Controls.Add(Me.txtSample_Name)
        Me.frameExperimental.Controls.Add(Me.cboUnit_Pyc_GrainDensity)
        Me.frameExperimental.Controls.Add(Me.txtPyc_GrainDensity)
        Me.frameExperimental.Controls.Add(Me.txtPyc_Porosity)
        Me.frameExperimental.Controls.Add(Me.cboUnit_Pyc_Porosity)
        Me.frameExperimental.Controls.Add(Me.txtDiameter_Min)
        Me.frameExperimental.Controls.Add(Me.cboUnit_Viscosity)
        Me.frameExperimental.Controls.Add(Me.txtNbCuttings)
        Me.frameExperimental.Controls.Add(Me.txtViscosity)
        Me.frameExperimental.Controls.Add(Me.cboUnit_K_Weight)
        Me.frameExperimental.Controls.Add(Me.txtK_Weight)
        Me.frameExperimental.Controls.Add(Me.checkCalc_Viscosity)
        Me.frameExperimental.Controls.Add(Me.txtTemperature)
        Me.frameExperimental.Controls.Add(Me.cboUnit_temperature)
        Me.frameExperimental.Controls.Add(Me.txtK_poreVolume)
        Me.frameExperimental.Controls.Add(Me.cboUnit_K_PoreVolume)
        Me.frameExperimental.Controls.Add(Me.cboUnit_Diameter)
        Me.frameExperimental.Controls.Add(Me.txtDiameter_Max)
        Me.frameExperimental.Controls.Add(Me.optionNbCuttings_Density)
        Me.frameExperimental.Controls.Add(Me.optionNbCuttings_Count)
        Me.frameExperimental.Controls.Add(Me.Label16)
        Me.frameExperimental.Controls.Add(Me.Label17)
        Me.frameExperimental.Controls.Add(Me.Label6)
        Me.frameExperimental.Controls.Add(Me.Label10)
        Me.frameExperimental.Controls.Add(Me.Label7)
        Me.frameExperimental.Controls.Add(Me.Label13)
        Me.frameExperimental.Controls.Add(Me.Label9)
        Me.frameExperimental.Controls.Add(Me.Label8)
        Me.frameExperimental.Controls.Add(Me.Label21)
        Me.frameExperimental.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameExperimental.Location = New System.Drawing.Point(128, 8)
        Me.frameExperimental.Name = "frameExperimental"
        Me.frameExperimental.Padding = New System.Windows.Forms.Padding(0)
        Me.frameExperimental.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameExperimental.Size = New System.Drawing.Size(297, 329)
        Me.frameExperimental.TabIndex = 0
        Me.frameExperimental.TabStop = False
        Me.frameExperimental.Text = "experimental data"
        '
        'Check_Database
        '
        Me.Check_Database.BackColor = System.Drawing.SystemColors.Control
        Me.Check_Database.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_Database.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_Database.Location = New System.Drawing.Point(208, 24)
        Me.Check_Database.Name = "Check_Database"
        Me.Check_Database.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_Database.Size = New System.Drawing.Size(81, 25)
        Me.Check_Database.TabIndex = 1
        Me.Check_Database.Text = "Data Base"
        Me.Check_Database.UseVisualStyleBackColor = False
        '
        'txtLiquid
        '
        Me.txtLiquid.AcceptsReturn = True
        Me.txtLiquid.BackColor = System.Drawing.SystemColors.Window
        Me.txtLiquid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiquid.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLiquid.Location = New System.Drawing.Point(152, 176)
        Me.txtLiquid.MaxLength = 0
        Me.txtLiquid.Name = "txtLiquid"
        Me.txtLiquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquid.Size = New System.Drawing.Size(137, 22)
        Me.txtLiquid.TabIndex = 15
        '
        'txtSample_Name
        '
        Me.txtSample_Name.AcceptsReturn = True
        Me.txtSample_Name.BackColor = System.Drawing.SystemColors.Window
        Me.txtSample_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSample_Name.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSample_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSample_Name.Location = New System.Drawing.Point(16, 24)
        Me.txtSample_Name.MaxLength = 0
        Me.txtSample_Name.Name = "txtSample_Name"
        Me.txtSample_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSample_Name.Size = New System.Drawing.Size(177, 26)
        Me.txtSample_Name.TabIndex = 0
        '
        'cboUnit_Pyc_GrainDensity
        '
        Me.cboUnit_Pyc_GrainDensity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Pyc_GrainDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Pyc_GrainDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Pyc_GrainDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Pyc_GrainDensity.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Pyc_GrainDensity.Location = New System.Drawing.Point(216, 64)
        Me.cboUnit_Pyc_GrainDensity.Name = "cboUnit_Pyc_GrainDensity"
        Me.cboUnit_Pyc_GrainDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Pyc_GrainDensity.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Pyc_GrainDensity.TabIndex = 4
        '
        'txtPyc_GrainDensity
        '
        Me.txtPyc_GrainDensity.AcceptsReturn = True
        Me.txtPyc_GrainDensity.BackColor = System.Drawing.SystemColors.Window
        Me.txtPyc_GrainDensity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPyc_GrainDensity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPyc_GrainDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPyc_GrainDensity.Location = New System.Drawing.Point(152, 64)
        Me.txtPyc_GrainDensity.MaxLength = 0
        Me.txtPyc_GrainDensity.Name = "txtPyc_GrainDensity"
        Me.txtPyc_GrainDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPyc_GrainDensity.Size = New System.Drawing.Size(57, 22)
        Me.txtPyc_GrainDensity.TabIndex = 3
        '
        'txtPyc_Porosity
        '
        Me.txtPyc_Porosity.AcceptsReturn = True
        Me.txtPyc_Porosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtPyc_Porosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPyc_Porosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPyc_Porosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPyc_Porosity.Location = New System.Drawing.Point(152, 88)
        Me.txtPyc_Porosity.MaxLength = 0
        Me.txtPyc_Porosity.Name = "txtPyc_Porosity"
        Me.txtPyc_Porosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPyc_Porosity.Size = New System.Drawing.Size(57, 22)
        Me.txtPyc_Porosity.TabIndex = 6
        '
        'cboUnit_Pyc_Porosity
        '
        Me.cboUnit_Pyc_Porosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Pyc_Porosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Pyc_Porosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Pyc_Porosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Pyc_Porosity.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Pyc_Porosity.Location = New System.Drawing.Point(216, 88)
        Me.cboUnit_Pyc_Porosity.Name = "cboUnit_Pyc_Porosity"
        Me.cboUnit_Pyc_Porosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Pyc_Porosity.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Pyc_Porosity.TabIndex = 7
        '
        'txtDiameter_Min
        '
        Me.txtDiameter_Min.AcceptsReturn = True
        Me.txtDiameter_Min.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiameter_Min.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiameter_Min.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiameter_Min.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiameter_Min.Location = New System.Drawing.Point(80, 304)
        Me.txtDiameter_Min.MaxLength = 0
        Me.txtDiameter_Min.Name = "txtDiameter_Min"
        Me.txtDiameter_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiameter_Min.Size = New System.Drawing.Size(57, 22)
        Me.txtDiameter_Min.TabIndex = 28
        '
        'cboUnit_Viscosity
        '
        Me.cboUnit_Viscosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Viscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Viscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Viscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Viscosity.Items.AddRange(New Object() {"Pa.s", "cP", "mPa.s"})
        Me.cboUnit_Viscosity.Location = New System.Drawing.Point(216, 224)
        Me.cboUnit_Viscosity.Name = "cboUnit_Viscosity"
        Me.cboUnit_Viscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Viscosity.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Viscosity.TabIndex = 22
        '
        'txtNbCuttings
        '
        Me.txtNbCuttings.AcceptsReturn = True
        Me.txtNbCuttings.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbCuttings.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbCuttings.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNbCuttings.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbCuttings.Location = New System.Drawing.Point(216, 264)
        Me.txtNbCuttings.MaxLength = 0
        Me.txtNbCuttings.Name = "txtNbCuttings"
        Me.txtNbCuttings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbCuttings.Size = New System.Drawing.Size(65, 22)
        Me.txtNbCuttings.TabIndex = 25
        '
        'txtViscosity
        '
        Me.txtViscosity.AcceptsReturn = True
        Me.txtViscosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtViscosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtViscosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtViscosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtViscosity.Location = New System.Drawing.Point(152, 224)
        Me.txtViscosity.MaxLength = 0
        Me.txtViscosity.Name = "txtViscosity"
        Me.txtViscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtViscosity.Size = New System.Drawing.Size(57, 22)
        Me.txtViscosity.TabIndex = 21
        '
        'cboUnit_K_Weight
        '
        Me.cboUnit_K_Weight.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_K_Weight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_K_Weight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_K_Weight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_K_Weight.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_K_Weight.Location = New System.Drawing.Point(216, 112)
        Me.cboUnit_K_Weight.Name = "cboUnit_K_Weight"
        Me.cboUnit_K_Weight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_K_Weight.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_K_Weight.TabIndex = 10
        '
        'txtK_Weight
        '
        Me.txtK_Weight.AcceptsReturn = True
        Me.txtK_Weight.BackColor = System.Drawing.SystemColors.Window
        Me.txtK_Weight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtK_Weight.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK_Weight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK_Weight.Location = New System.Drawing.Point(152, 112)
        Me.txtK_Weight.MaxLength = 0
        Me.txtK_Weight.Name = "txtK_Weight"
        Me.txtK_Weight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtK_Weight.Size = New System.Drawing.Size(57, 22)
        Me.txtK_Weight.TabIndex = 9
        '
        'checkCalc_Viscosity
        '
        Me.checkCalc_Viscosity.BackColor = System.Drawing.SystemColors.Control
        Me.checkCalc_Viscosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkCalc_Viscosity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkCalc_Viscosity.Location = New System.Drawing.Point(88, 224)
        Me.checkCalc_Viscosity.Name = "checkCalc_Viscosity"
        Me.checkCalc_Viscosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkCalc_Viscosity.Size = New System.Drawing.Size(49, 19)
        Me.checkCalc_Viscosity.TabIndex = 20
        Me.checkCalc_Viscosity.Text = "calc"
        Me.checkCalc_Viscosity.UseVisualStyleBackColor = False
        '
        'txtTemperature
        '
        Me.txtTemperature.AcceptsReturn = True
        Me.txtTemperature.BackColor = System.Drawing.SystemColors.Window
        Me.txtTemperature.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemperature.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTemperature.Location = New System.Drawing.Point(152, 200)
        Me.txtTemperature.MaxLength = 0
        Me.txtTemperature.Name = "txtTemperature"
        Me.txtTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemperature.Size = New System.Drawing.Size(57, 22)
        Me.txtTemperature.TabIndex = 17
        '
        'cboUnit_temperature
        '
        Me.cboUnit_temperature.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_temperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_temperature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_temperature.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_temperature.Items.AddRange(New Object() {"Celsius", "Farenheit", "Kelvin", "Rankine"})
        Me.cboUnit_temperature.Location = New System.Drawing.Point(216, 200)
        Me.cboUnit_temperature.Name = "cboUnit_temperature"
        Me.cboUnit_temperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_temperature.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_temperature.TabIndex = 18
        '
        'txtK_poreVolume
        '
        Me.txtK_poreVolume.AcceptsReturn = True
        Me.txtK_poreVolume.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtK_poreVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtK_poreVolume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK_poreVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK_poreVolume.Location = New System.Drawing.Point(152, 136)
        Me.txtK_poreVolume.MaxLength = 0
        Me.txtK_poreVolume.Name = "txtK_poreVolume"
        Me.txtK_poreVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtK_poreVolume.Size = New System.Drawing.Size(57, 22)
        Me.txtK_poreVolume.TabIndex = 12
        '
        'cboUnit_K_PoreVolume
        '
        Me.cboUnit_K_PoreVolume.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_K_PoreVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_K_PoreVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_K_PoreVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_K_PoreVolume.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_K_PoreVolume.Location = New System.Drawing.Point(216, 136)
        Me.cboUnit_K_PoreVolume.Name = "cboUnit_K_PoreVolume"
        Me.cboUnit_K_PoreVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_K_PoreVolume.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_K_PoreVolume.TabIndex = 13
        '
        'cboUnit_Diameter
        '
        Me.cboUnit_Diameter.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Diameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Diameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Diameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Diameter.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Diameter.Location = New System.Drawing.Point(216, 304)
        Me.cboUnit_Diameter.Name = "cboUnit_Diameter"
        Me.cboUnit_Diameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Diameter.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Diameter.TabIndex = 30
        '
        'txtDiameter_Max
        '
        Me.txtDiameter_Max.AcceptsReturn = True
        Me.txtDiameter_Max.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiameter_Max.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiameter_Max.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiameter_Max.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiameter_Max.Location = New System.Drawing.Point(151, 304)
        Me.txtDiameter_Max.MaxLength = 0
        Me.txtDiameter_Max.Name = "txtDiameter_Max"
        Me.txtDiameter_Max.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiameter_Max.Size = New System.Drawing.Size(57, 22)
        Me.txtDiameter_Max.TabIndex = 29
        '
        'optionNbCuttings_Density
        '
        Me.optionNbCuttings_Density.AutoSize = True
        Me.optionNbCuttings_Density.BackColor = System.Drawing.SystemColors.Control
        Me.optionNbCuttings_Density.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionNbCuttings_Density.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionNbCuttings_Density.Location = New System.Drawing.Point(5, 265)
        Me.optionNbCuttings_Density.Name = "optionNbCuttings_Density"
        Me.optionNbCuttings_Density.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionNbCuttings_Density.Size = New System.Drawing.Size(147, 17)
        Me.optionNbCuttings_Density.TabIndex = 23
        Me.optionNbCuttings_Density.TabStop = True
        Me.optionNbCuttings_Density.Text = "Number from grain density"
        Me.optionNbCuttings_Density.UseVisualStyleBackColor = False
        '
        'optionNbCuttings_Count
        '
        Me.optionNbCuttings_Count.AutoSize = True
        Me.optionNbCuttings_Count.BackColor = System.Drawing.SystemColors.Control
        Me.optionNbCuttings_Count.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionNbCuttings_Count.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionNbCuttings_Count.Location = New System.Drawing.Point(158, 266)
        Me.optionNbCuttings_Count.Name = "optionNbCuttings_Count"
        Me.optionNbCuttings_Count.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionNbCuttings_Count.Size = New System.Drawing.Size(52, 17)
        Me.optionNbCuttings_Count.TabIndex = 24
        Me.optionNbCuttings_Count.TabStop = True
        Me.optionNbCuttings_Count.Text = "count"
        Me.optionNbCuttings_Count.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 176)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(41, 19)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "liquid"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(89, 19)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "grain density"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(89, 19)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "porosity"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(96, 284)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(117, 21)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "min               max"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 224)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(97, 19)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "viscosity "
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(89, 19)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "weight"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 19)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "temperature"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(137, 19)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "pore volume"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 304)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(57, 19)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "diameter"
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(682, 226)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(73, 25)
        Me.cmdvalidate.TabIndex = 2
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdSimDirect)
        Me.Frame1.Controls.Add(Me.txtCout)
        Me.Frame1.Controls.Add(Me.checkConvergence)
        Me.Frame1.Controls.Add(Me.cmdAccept)
        Me.Frame1.Controls.Add(Me.checkVG_HorsCuttings_Fit)
        Me.Frame1.Controls.Add(Me.txtVG_HorsCuttings_Initial)
        Me.Frame1.Controls.Add(Me.txtVG_HorsCuttings_Final)
        Me.Frame1.Controls.Add(Me.cboUnit_VG_HorsCuttings)
        Me.Frame1.Controls.Add(Me.cboUnit_Sg0)
        Me.Frame1.Controls.Add(Me.cmdStop)
        Me.Frame1.Controls.Add(Me.cmdrun)
        Me.Frame1.Controls.Add(Me.cboUnit_Permeability)
        Me.Frame1.Controls.Add(Me.txtSg0_Final)
        Me.Frame1.Controls.Add(Me.txtK_Final)
        Me.Frame1.Controls.Add(Me.txtSg0_Initial)
        Me.Frame1.Controls.Add(Me.txtK_Initial)
        Me.Frame1.Controls.Add(Me.checkSg0_Fit)
        Me.Frame1.Controls.Add(Me.checkK_Fit)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 396)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(417, 157)
        Me.Frame1.TabIndex = 12
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "simulation and fit"
        '
        'cmdSimDirect
        '
        Me.cmdSimDirect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSimDirect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSimDirect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSimDirect.Location = New System.Drawing.Point(12, 120)
        Me.cmdSimDirect.Name = "cmdSimDirect"
        Me.cmdSimDirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSimDirect.Size = New System.Drawing.Size(77, 25)
        Me.cmdSimDirect.TabIndex = 15
        Me.cmdSimDirect.Text = "run no optim"
        Me.cmdSimDirect.UseVisualStyleBackColor = False
        '
        'txtCout
        '
        Me.txtCout.AcceptsReturn = True
        Me.txtCout.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtCout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCout.Location = New System.Drawing.Point(332, 132)
        Me.txtCout.MaxLength = 0
        Me.txtCout.Name = "txtCout"
        Me.txtCout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCout.Size = New System.Drawing.Size(61, 20)
        Me.txtCout.TabIndex = 20
        '
        'checkConvergence
        '
        Me.checkConvergence.BackColor = System.Drawing.SystemColors.Control
        Me.checkConvergence.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkConvergence.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkConvergence.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkConvergence.Location = New System.Drawing.Point(271, 104)
        Me.checkConvergence.Name = "checkConvergence"
        Me.checkConvergence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkConvergence.Size = New System.Drawing.Size(129, 22)
        Me.checkConvergence.TabIndex = 14
        Me.checkConvergence.Text = "display convergence"
        Me.checkConvergence.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(216, 120)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(49, 25)
        Me.cmdAccept.TabIndex = 18
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'checkVG_HorsCuttings_Fit
        '
        Me.checkVG_HorsCuttings_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkVG_HorsCuttings_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkVG_HorsCuttings_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkVG_HorsCuttings_Fit.Location = New System.Drawing.Point(8, 32)
        Me.checkVG_HorsCuttings_Fit.Name = "checkVG_HorsCuttings_Fit"
        Me.checkVG_HorsCuttings_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkVG_HorsCuttings_Fit.Size = New System.Drawing.Size(162, 19)
        Me.checkVG_HorsCuttings_Fit.TabIndex = 2
        Me.checkVG_HorsCuttings_Fit.Text = "outside gas volume"
        Me.checkVG_HorsCuttings_Fit.UseVisualStyleBackColor = False
        '
        'txtVG_HorsCuttings_Initial
        '
        Me.txtVG_HorsCuttings_Initial.AcceptsReturn = True
        Me.txtVG_HorsCuttings_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtVG_HorsCuttings_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVG_HorsCuttings_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVG_HorsCuttings_Initial.Location = New System.Drawing.Point(176, 32)
        Me.txtVG_HorsCuttings_Initial.MaxLength = 0
        Me.txtVG_HorsCuttings_Initial.Name = "txtVG_HorsCuttings_Initial"
        Me.txtVG_HorsCuttings_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVG_HorsCuttings_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtVG_HorsCuttings_Initial.TabIndex = 3
        Me.txtVG_HorsCuttings_Initial.Text = "2"
        '
        'txtVG_HorsCuttings_Final
        '
        Me.txtVG_HorsCuttings_Final.AcceptsReturn = True
        Me.txtVG_HorsCuttings_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtVG_HorsCuttings_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVG_HorsCuttings_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVG_HorsCuttings_Final.Location = New System.Drawing.Point(248, 32)
        Me.txtVG_HorsCuttings_Final.MaxLength = 0
        Me.txtVG_HorsCuttings_Final.Name = "txtVG_HorsCuttings_Final"
        Me.txtVG_HorsCuttings_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVG_HorsCuttings_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtVG_HorsCuttings_Final.TabIndex = 4
        '
        'cboUnit_VG_HorsCuttings
        '
        Me.cboUnit_VG_HorsCuttings.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_VG_HorsCuttings.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_VG_HorsCuttings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_VG_HorsCuttings.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_VG_HorsCuttings.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_VG_HorsCuttings.Location = New System.Drawing.Point(320, 32)
        Me.cboUnit_VG_HorsCuttings.Name = "cboUnit_VG_HorsCuttings"
        Me.cboUnit_VG_HorsCuttings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_VG_HorsCuttings.Size = New System.Drawing.Size(89, 21)
        Me.cboUnit_VG_HorsCuttings.TabIndex = 5
        '
        'cboUnit_Sg0
        '
        Me.cboUnit_Sg0.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Sg0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Sg0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Sg0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Sg0.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Sg0.Location = New System.Drawing.Point(320, 80)
        Me.cboUnit_Sg0.Name = "cboUnit_Sg0"
        Me.cboUnit_Sg0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Sg0.Size = New System.Drawing.Size(89, 21)
        Me.cboUnit_Sg0.TabIndex = 13
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(167, 120)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(41, 25)
        Me.cmdStop.TabIndex = 17
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'cmdrun
        '
        Me.cmdrun.BackColor = System.Drawing.SystemColors.Control
        Me.cmdrun.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdrun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdrun.Location = New System.Drawing.Point(97, 120)
        Me.cmdrun.Name = "cmdrun"
        Me.cmdrun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdrun.Size = New System.Drawing.Size(61, 25)
        Me.cmdrun.TabIndex = 16
        Me.cmdrun.Text = "run optim"
        Me.cmdrun.UseVisualStyleBackColor = False
        '
        'cboUnit_Permeability
        '
        Me.cboUnit_Permeability.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Permeability.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Permeability.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Permeability.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Permeability.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Permeability.Location = New System.Drawing.Point(320, 56)
        Me.cboUnit_Permeability.Name = "cboUnit_Permeability"
        Me.cboUnit_Permeability.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Permeability.Size = New System.Drawing.Size(89, 21)
        Me.cboUnit_Permeability.TabIndex = 9
        '
        'txtSg0_Final
        '
        Me.txtSg0_Final.AcceptsReturn = True
        Me.txtSg0_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtSg0_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSg0_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSg0_Final.Location = New System.Drawing.Point(248, 80)
        Me.txtSg0_Final.MaxLength = 0
        Me.txtSg0_Final.Name = "txtSg0_Final"
        Me.txtSg0_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSg0_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtSg0_Final.TabIndex = 12
        '
        'txtK_Final
        '
        Me.txtK_Final.AcceptsReturn = True
        Me.txtK_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtK_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtK_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK_Final.Location = New System.Drawing.Point(248, 56)
        Me.txtK_Final.MaxLength = 0
        Me.txtK_Final.Name = "txtK_Final"
        Me.txtK_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtK_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtK_Final.TabIndex = 8
        '
        'txtSg0_Initial
        '
        Me.txtSg0_Initial.AcceptsReturn = True
        Me.txtSg0_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtSg0_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSg0_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSg0_Initial.Location = New System.Drawing.Point(176, 80)
        Me.txtSg0_Initial.MaxLength = 0
        Me.txtSg0_Initial.Name = "txtSg0_Initial"
        Me.txtSg0_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSg0_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtSg0_Initial.TabIndex = 11
        Me.txtSg0_Initial.Text = "1"
        '
        'txtK_Initial
        '
        Me.txtK_Initial.AcceptsReturn = True
        Me.txtK_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtK_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtK_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK_Initial.Location = New System.Drawing.Point(176, 56)
        Me.txtK_Initial.MaxLength = 0
        Me.txtK_Initial.Name = "txtK_Initial"
        Me.txtK_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtK_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtK_Initial.TabIndex = 7
        Me.txtK_Initial.Text = "2"
        '
        'checkSg0_Fit
        '
        Me.checkSg0_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkSg0_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkSg0_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkSg0_Fit.Location = New System.Drawing.Point(8, 80)
        Me.checkSg0_Fit.Name = "checkSg0_Fit"
        Me.checkSg0_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkSg0_Fit.Size = New System.Drawing.Size(169, 19)
        Me.checkSg0_Fit.TabIndex = 10
        Me.checkSg0_Fit.Text = "initial gas saturation"
        Me.checkSg0_Fit.UseVisualStyleBackColor = False
        '
        'checkK_Fit
        '
        Me.checkK_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkK_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkK_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkK_Fit.Location = New System.Drawing.Point(8, 56)
        Me.checkK_Fit.Name = "checkK_Fit"
        Me.checkK_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkK_Fit.Size = New System.Drawing.Size(137, 19)
        Me.checkK_Fit.TabIndex = 6
        Me.checkK_Fit.Text = "permeability"
        Me.checkK_Fit.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(285, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 17)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "error (SI)"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(191, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(189, 21)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "initial                  final                    unit"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(33, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "fit     "
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Window
        Me.Label2.Location = New System.Drawing.Point(184, 368)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 19)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "duration"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Window
        Me.Label4.Location = New System.Drawing.Point(165, 346)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(157, 19)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "remove n first points:  n = "
        '
        'Imagelogo_Client
        '
        Me.Imagelogo_Client.Cursor = System.Windows.Forms.Cursors.Default
        Me.Imagelogo_Client.Location = New System.Drawing.Point(496, 24)
        Me.Imagelogo_Client.Name = "Imagelogo_Client"
        Me.Imagelogo_Client.Size = New System.Drawing.Size(193, 97)
        Me.Imagelogo_Client.TabIndex = 71
        Me.Imagelogo_Client.TabStop = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(523, 528)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(465, 57)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = " permeability on cuttings"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(928, 392)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(60, 41)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "TM"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(552, 408)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(397, 73)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "DARCYLOG "
        '
        'frmDarcyLog_Home
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(789, 582)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdReport_Print)
        Me.Controls.Add(Me.txtDuration)
        Me.Controls.Add(Me.cboUnit_Duration)
        Me.Controls.Add(Me.txtRemove_n)
        Me.Controls.Add(Me.PictureLogo_Licenced_Client)
        Me.Controls.Add(Me.FrameHome)
        Me.Controls.Add(Me.cmdExperiment_Data)
        Me.Controls.Add(Me.lblOvervoltage)
        Me.Controls.Add(Me.frameExperimental)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Imagelogo_Client)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label5)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(7, 32)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDarcyLog_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "45"
        Me.Text = "DARCYLOG"
        CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameHome.ResumeLayout(False)
        Me.frameExperimental.ResumeLayout(False)
        Me.frameExperimental.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Imagelogo_Client, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
