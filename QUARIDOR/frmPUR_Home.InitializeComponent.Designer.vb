Partial Class frmPUR_Home
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPUR_Home))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.PictureLogo_Licenced_Client = New System.Windows.Forms.PictureBox
		Me.frameReport = New System.Windows.Forms.GroupBox
		Me.CheckReport_Extrusion = New System.Windows.Forms.CheckBox
		Me.CheckReport_Perm = New System.Windows.Forms.CheckBox
		Me.CheckReport_Intrusion = New System.Windows.Forms.CheckBox
		Me.CheckReport_Pc_Res = New System.Windows.Forms.CheckBox
		Me.cmdReport = New System.Windows.Forms.Button
		Me._lblAscii_3 = New System.Windows.Forms.Label
		Me._lblAscii_2 = New System.Windows.Forms.Label
		Me._lblAscii_1 = New System.Windows.Forms.Label
		Me._lblAscii_0 = New System.Windows.Forms.Label
		Me.FrameData = New System.Windows.Forms.GroupBox
		Me.cmdCurve_Type = New System.Windows.Forms.Button
		Me.cmdLoadData = New System.Windows.Forms.Button
		Me.cboType_RawData = New System.Windows.Forms.ComboBox
		Me.cmdInfos = New System.Windows.Forms.Button
		Me.FrameParameters = New System.Windows.Forms.GroupBox
		Me.cboUnit_BulkDensity = New System.Windows.Forms.ComboBox
		Me.txtBulkDensity = New System.Windows.Forms.TextBox
		Me._lblParameters_4 = New System.Windows.Forms.Label
		Me.cboUnit_SampleMass = New System.Windows.Forms.ComboBox
		Me.txtSampleMass = New System.Windows.Forms.TextBox
		Me._lblParameters_3 = New System.Windows.Forms.Label
		Me.cboUnit_TotalVolume = New System.Windows.Forms.ComboBox
		Me.txttotalVolume = New System.Windows.Forms.TextBox
		Me.txtTheta = New System.Windows.Forms.TextBox
		Me.txtIFT = New System.Windows.Forms.TextBox
		Me.cboUnit_IFT = New System.Windows.Forms.ComboBox
		Me.cboUnit_Theta = New System.Windows.Forms.ComboBox
		Me._lblParameters_2 = New System.Windows.Forms.Label
		Me._lblParameters_1 = New System.Windows.Forms.Label
		Me._lblParameters_0 = New System.Windows.Forms.Label
		Me.frameDataBase = New System.Windows.Forms.GroupBox
		Me.optionDoublePorosity = New System.Windows.Forms.RadioButton
		Me.optionSingleporosity = New System.Windows.Forms.RadioButton
		Me.frameDisplacement = New System.Windows.Forms.GroupBox
		Me.cboPUR_curveType = New System.Windows.Forms.ComboBox
		Me.cboFit_Type = New System.Windows.Forms.ComboBox
		Me.cmdFit = New System.Windows.Forms.Button
		Me.cmdEditPoints = New System.Windows.Forms.Button
		Me.FrameResults = New System.Windows.Forms.GroupBox
		Me.cmdPc = New System.Windows.Forms.Button
		Me.cmdPerm = New System.Windows.Forms.Button
		Me.cboUnit_Porosity = New System.Windows.Forms.ComboBox
		Me.txtPorosity = New System.Windows.Forms.TextBox
		Me.cboUnit_MeanRadius = New System.Windows.Forms.ComboBox
		Me.txtMeanRadius = New System.Windows.Forms.TextBox
		Me._lblResults_1 = New System.Windows.Forms.Label
		Me._lblResults_0 = New System.Windows.Forms.Label
		Me.CommonDialogOpen = New System.Windows.Forms.OpenFileDialog
		Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog
		Me.CommonDialogFont = New System.Windows.Forms.FontDialog
		Me.CommonDialogPrint = New System.Windows.Forms.PrintDialog
		Me.ImageLogo_Client = New System.Windows.Forms.PictureBox
		CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frameReport.SuspendLayout()
		Me.FrameData.SuspendLayout()
		Me.FrameParameters.SuspendLayout()
		Me.frameDataBase.SuspendLayout()
		Me.frameDisplacement.SuspendLayout()
		Me.FrameResults.SuspendLayout()
		CType(Me.ImageLogo_Client, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.CausesValidation = False
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(304, 144)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(87, 38)
		Me.cmdValidate.TabIndex = 6
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'PictureLogo_Licenced_Client
		'
		Me.PictureLogo_Licenced_Client.BackColor = System.Drawing.SystemColors.Window
		Me.PictureLogo_Licenced_Client.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.PictureLogo_Licenced_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureLogo_Licenced_Client.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureLogo_Licenced_Client.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PictureLogo_Licenced_Client.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PictureLogo_Licenced_Client.Location = New System.Drawing.Point(64, 8)
		Me.PictureLogo_Licenced_Client.Name = "PictureLogo_Licenced_Client"
		Me.PictureLogo_Licenced_Client.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureLogo_Licenced_Client.Size = New System.Drawing.Size(105, 57)
		Me.PictureLogo_Licenced_Client.TabIndex = 0
		Me.PictureLogo_Licenced_Client.TabStop = False
		'
		'frameReport
		'
		Me.frameReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.frameReport.Controls.Add(Me.CheckReport_Extrusion)
		Me.frameReport.Controls.Add(Me.CheckReport_Perm)
		Me.frameReport.Controls.Add(Me.CheckReport_Intrusion)
		Me.frameReport.Controls.Add(Me.CheckReport_Pc_Res)
		Me.frameReport.Controls.Add(Me.cmdReport)
		Me.frameReport.Controls.Add(Me._lblAscii_3)
		Me.frameReport.Controls.Add(Me._lblAscii_2)
		Me.frameReport.Controls.Add(Me._lblAscii_1)
		Me.frameReport.Controls.Add(Me._lblAscii_0)
		Me.frameReport.ForeColor = System.Drawing.Color.White
		Me.frameReport.Location = New System.Drawing.Point(4, 541)
		Me.frameReport.Name = "frameReport"
		Me.frameReport.Padding = New System.Windows.Forms.Padding(0)
		Me.frameReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameReport.Size = New System.Drawing.Size(241, 117)
		Me.frameReport.TabIndex = 34
		Me.frameReport.TabStop = False
		Me.frameReport.Text = "reports"
		'
		'CheckReport_Extrusion
		'
		Me.CheckReport_Extrusion.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckReport_Extrusion.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckReport_Extrusion.ForeColor = System.Drawing.Color.White
		Me.CheckReport_Extrusion.Location = New System.Drawing.Point(8, 88)
		Me.CheckReport_Extrusion.Name = "CheckReport_Extrusion"
		Me.CheckReport_Extrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckReport_Extrusion.Size = New System.Drawing.Size(69, 17)
		Me.CheckReport_Extrusion.TabIndex = 41
		Me.CheckReport_Extrusion.Text = "Extrusion"
		Me.CheckReport_Extrusion.UseVisualStyleBackColor = False
		'
		'CheckReport_Perm
		'
		Me.CheckReport_Perm.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckReport_Perm.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckReport_Perm.ForeColor = System.Drawing.Color.White
		Me.CheckReport_Perm.Location = New System.Drawing.Point(8, 62)
		Me.CheckReport_Perm.Name = "CheckReport_Perm"
		Me.CheckReport_Perm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckReport_Perm.Size = New System.Drawing.Size(127, 21)
		Me.CheckReport_Perm.TabIndex = 39
		Me.CheckReport_Perm.Text = "permeability from Pc"
		Me.CheckReport_Perm.UseVisualStyleBackColor = False
		'
		'CheckReport_Intrusion
		'
		Me.CheckReport_Intrusion.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckReport_Intrusion.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckReport_Intrusion.ForeColor = System.Drawing.Color.White
		Me.CheckReport_Intrusion.Location = New System.Drawing.Point(8, 20)
		Me.CheckReport_Intrusion.Name = "CheckReport_Intrusion"
		Me.CheckReport_Intrusion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckReport_Intrusion.Size = New System.Drawing.Size(82, 17)
		Me.CheckReport_Intrusion.TabIndex = 35
		Me.CheckReport_Intrusion.Text = "Intrusion"
		Me.CheckReport_Intrusion.UseVisualStyleBackColor = False
		'
		'CheckReport_Pc_Res
		'
		Me.CheckReport_Pc_Res.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckReport_Pc_Res.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckReport_Pc_Res.ForeColor = System.Drawing.Color.White
		Me.CheckReport_Pc_Res.Location = New System.Drawing.Point(8, 40)
		Me.CheckReport_Pc_Res.Name = "CheckReport_Pc_Res"
		Me.CheckReport_Pc_Res.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckReport_Pc_Res.Size = New System.Drawing.Size(82, 21)
		Me.CheckReport_Pc_Res.TabIndex = 37
		Me.CheckReport_Pc_Res.Text = "Pc reservoir"
		Me.CheckReport_Pc_Res.UseVisualStyleBackColor = False
		'
		'cmdReport
		'
		Me.cmdReport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReport.Location = New System.Drawing.Point(160, 88)
		Me.cmdReport.Name = "cmdReport"
		Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReport.Size = New System.Drawing.Size(73, 25)
		Me.cmdReport.TabIndex = 43
		Me.cmdReport.Text = "save report"
		Me.cmdReport.UseVisualStyleBackColor = False
		'
		'_lblAscii_3
		'
		Me._lblAscii_3.BackColor = System.Drawing.Color.Transparent
		Me._lblAscii_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAscii_3.ForeColor = System.Drawing.Color.White
		Me._lblAscii_3.Location = New System.Drawing.Point(96, 88)
		Me._lblAscii_3.Name = "_lblAscii_3"
		Me._lblAscii_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAscii_3.Size = New System.Drawing.Size(65, 17)
		Me._lblAscii_3.TabIndex = 42
		Me._lblAscii_3.Text = "msg error"
		'
		'_lblAscii_2
		'
		Me._lblAscii_2.BackColor = System.Drawing.Color.Transparent
		Me._lblAscii_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAscii_2.ForeColor = System.Drawing.Color.White
		Me._lblAscii_2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._lblAscii_2.Location = New System.Drawing.Point(133, 60)
		Me._lblAscii_2.Name = "_lblAscii_2"
		Me._lblAscii_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAscii_2.Size = New System.Drawing.Size(92, 21)
		Me._lblAscii_2.TabIndex = 40
		Me._lblAscii_2.Text = "msg error"
		Me._lblAscii_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_lblAscii_1
		'
		Me._lblAscii_1.BackColor = System.Drawing.Color.Transparent
		Me._lblAscii_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAscii_1.ForeColor = System.Drawing.Color.White
		Me._lblAscii_1.Location = New System.Drawing.Point(97, 40)
		Me._lblAscii_1.Name = "_lblAscii_1"
		Me._lblAscii_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAscii_1.Size = New System.Drawing.Size(141, 17)
		Me._lblAscii_1.TabIndex = 38
		Me._lblAscii_1.Text = "msg error"
		'
		'_lblAscii_0
		'
		Me._lblAscii_0.BackColor = System.Drawing.Color.Transparent
		Me._lblAscii_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAscii_0.ForeColor = System.Drawing.Color.White
		Me._lblAscii_0.Location = New System.Drawing.Point(96, 20)
		Me._lblAscii_0.Name = "_lblAscii_0"
		Me._lblAscii_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAscii_0.Size = New System.Drawing.Size(141, 17)
		Me._lblAscii_0.TabIndex = 36
		Me._lblAscii_0.Text = "no J check: IFT, theta, K/Phi"
		'
		'FrameData
		'
		Me.FrameData.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameData.Controls.Add(Me.cmdCurve_Type)
		Me.FrameData.Controls.Add(Me.cmdLoadData)
		Me.FrameData.Controls.Add(Me.cboType_RawData)
		Me.FrameData.Controls.Add(Me.cmdInfos)
		Me.FrameData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrameData.ForeColor = System.Drawing.Color.White
		Me.FrameData.Location = New System.Drawing.Point(4, 72)
		Me.FrameData.Name = "FrameData"
		Me.FrameData.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameData.Size = New System.Drawing.Size(241, 81)
		Me.FrameData.TabIndex = 1
		Me.FrameData.TabStop = False
		Me.FrameData.Text = "data"
		'
		'cmdCurve_Type
		'
		Me.cmdCurve_Type.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCurve_Type.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCurve_Type.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCurve_Type.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCurve_Type.Location = New System.Drawing.Point(144, 17)
		Me.cmdCurve_Type.Name = "cmdCurve_Type"
		Me.cmdCurve_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCurve_Type.Size = New System.Drawing.Size(89, 25)
		Me.cmdCurve_Type.TabIndex = 3
		Me.cmdCurve_Type.Text = "type of curve"
		Me.cmdCurve_Type.UseVisualStyleBackColor = False
		'
		'cmdLoadData
		'
		Me.cmdLoadData.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLoadData.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLoadData.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLoadData.Location = New System.Drawing.Point(16, 50)
		Me.cmdLoadData.Name = "cmdLoadData"
		Me.cmdLoadData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLoadData.Size = New System.Drawing.Size(64, 23)
		Me.cmdLoadData.TabIndex = 5
		Me.cmdLoadData.Text = "load data:"
		Me.cmdLoadData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdLoadData.UseVisualStyleBackColor = False
		'
		'cboType_RawData
		'
		Me.cboType_RawData.BackColor = System.Drawing.SystemColors.Window
		Me.cboType_RawData.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboType_RawData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboType_RawData.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboType_RawData.ItemHeight = 13
		Me.cboType_RawData.Items.AddRange(New Object() {"cumulative volume", "cumulative volume/gram", "Autopore .rpt"})
		Me.cboType_RawData.Location = New System.Drawing.Point(86, 51)
		Me.cboType_RawData.Name = "cboType_RawData"
		Me.cboType_RawData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboType_RawData.Size = New System.Drawing.Size(147, 21)
		Me.cboType_RawData.TabIndex = 4
		'
		'cmdInfos
		'
		Me.cmdInfos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdInfos.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdInfos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdInfos.Location = New System.Drawing.Point(16, 17)
		Me.cmdInfos.Name = "cmdInfos"
		Me.cmdInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdInfos.Size = New System.Drawing.Size(89, 25)
		Me.cmdInfos.TabIndex = 2
		Me.cmdInfos.Text = "information"
		Me.cmdInfos.UseVisualStyleBackColor = False
		'
		'FrameParameters
		'
		Me.FrameParameters.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameParameters.Controls.Add(Me.cboUnit_BulkDensity)
		Me.FrameParameters.Controls.Add(Me.txtBulkDensity)
		Me.FrameParameters.Controls.Add(Me._lblParameters_4)
		Me.FrameParameters.Controls.Add(Me.cboUnit_SampleMass)
		Me.FrameParameters.Controls.Add(Me.txtSampleMass)
		Me.FrameParameters.Controls.Add(Me._lblParameters_3)
		Me.FrameParameters.Controls.Add(Me.cboUnit_TotalVolume)
		Me.FrameParameters.Controls.Add(Me.txttotalVolume)
		Me.FrameParameters.Controls.Add(Me.txtTheta)
		Me.FrameParameters.Controls.Add(Me.txtIFT)
		Me.FrameParameters.Controls.Add(Me.cboUnit_IFT)
		Me.FrameParameters.Controls.Add(Me.cboUnit_Theta)
		Me.FrameParameters.Controls.Add(Me._lblParameters_2)
		Me.FrameParameters.Controls.Add(Me._lblParameters_1)
		Me.FrameParameters.Controls.Add(Me._lblParameters_0)
		Me.FrameParameters.ForeColor = System.Drawing.Color.White
		Me.FrameParameters.Location = New System.Drawing.Point(4, 160)
		Me.FrameParameters.Name = "FrameParameters"
		Me.FrameParameters.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameParameters.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameParameters.Size = New System.Drawing.Size(241, 151)
		Me.FrameParameters.TabIndex = 7
		Me.FrameParameters.TabStop = False
		Me.FrameParameters.Text = "parameters"
		'
		'cboUnit_BulkDensity
		'
		Me.cboUnit_BulkDensity.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_BulkDensity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_BulkDensity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_BulkDensity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_BulkDensity.Location = New System.Drawing.Point(159, 124)
		Me.cboUnit_BulkDensity.Name = "cboUnit_BulkDensity"
		Me.cboUnit_BulkDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_BulkDensity.Size = New System.Drawing.Size(73, 21)
		Me.cboUnit_BulkDensity.TabIndex = 22
		'
		'txtBulkDensity
		'
		Me.txtBulkDensity.AcceptsReturn = True
		Me.txtBulkDensity.BackColor = System.Drawing.SystemColors.Window
		Me.txtBulkDensity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBulkDensity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBulkDensity.Location = New System.Drawing.Point(95, 124)
		Me.txtBulkDensity.MaxLength = 0
		Me.txtBulkDensity.Name = "txtBulkDensity"
		Me.txtBulkDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBulkDensity.Size = New System.Drawing.Size(57, 20)
		Me.txtBulkDensity.TabIndex = 21
		Me.txtBulkDensity.Text = "Text1"
		'
		'_lblParameters_4
		'
		Me._lblParameters_4.AutoSize = True
		Me._lblParameters_4.BackColor = System.Drawing.Color.Transparent
		Me._lblParameters_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblParameters_4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblParameters_4.Location = New System.Drawing.Point(6, 127)
		Me._lblParameters_4.Name = "_lblParameters_4"
		Me._lblParameters_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblParameters_4.Size = New System.Drawing.Size(63, 13)
		Me._lblParameters_4.TabIndex = 20
		Me._lblParameters_4.Text = "bulk density"
		'
		'cboUnit_SampleMass
		'
		Me.cboUnit_SampleMass.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_SampleMass.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_SampleMass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_SampleMass.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_SampleMass.Location = New System.Drawing.Point(159, 99)
		Me.cboUnit_SampleMass.Name = "cboUnit_SampleMass"
		Me.cboUnit_SampleMass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_SampleMass.Size = New System.Drawing.Size(73, 21)
		Me.cboUnit_SampleMass.TabIndex = 19
		'
		'txtSampleMass
		'
		Me.txtSampleMass.AcceptsReturn = True
		Me.txtSampleMass.BackColor = System.Drawing.SystemColors.Window
		Me.txtSampleMass.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSampleMass.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSampleMass.Location = New System.Drawing.Point(95, 99)
		Me.txtSampleMass.MaxLength = 0
		Me.txtSampleMass.Name = "txtSampleMass"
		Me.txtSampleMass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSampleMass.Size = New System.Drawing.Size(57, 20)
		Me.txtSampleMass.TabIndex = 18
		Me.txtSampleMass.Text = "Text1"
		'
		'_lblParameters_3
		'
		Me._lblParameters_3.AutoSize = True
		Me._lblParameters_3.BackColor = System.Drawing.Color.Transparent
		Me._lblParameters_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblParameters_3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblParameters_3.Location = New System.Drawing.Point(6, 102)
		Me._lblParameters_3.Name = "_lblParameters_3"
		Me._lblParameters_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblParameters_3.Size = New System.Drawing.Size(67, 13)
		Me._lblParameters_3.TabIndex = 17
		Me._lblParameters_3.Text = "sample mass"
		'
		'cboUnit_TotalVolume
		'
		Me.cboUnit_TotalVolume.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_TotalVolume.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_TotalVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_TotalVolume.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_TotalVolume.Location = New System.Drawing.Point(159, 74)
		Me.cboUnit_TotalVolume.Name = "cboUnit_TotalVolume"
		Me.cboUnit_TotalVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_TotalVolume.Size = New System.Drawing.Size(73, 21)
		Me.cboUnit_TotalVolume.TabIndex = 16
		'
		'txttotalVolume
		'
		Me.txttotalVolume.AcceptsReturn = True
		Me.txttotalVolume.BackColor = System.Drawing.SystemColors.Window
		Me.txttotalVolume.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txttotalVolume.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txttotalVolume.Location = New System.Drawing.Point(95, 74)
		Me.txttotalVolume.MaxLength = 0
		Me.txttotalVolume.Name = "txttotalVolume"
		Me.txttotalVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txttotalVolume.Size = New System.Drawing.Size(57, 20)
		Me.txttotalVolume.TabIndex = 15
		Me.txttotalVolume.Text = "Text1"
		'
		'txtTheta
		'
		Me.txtTheta.AcceptsReturn = True
		Me.txtTheta.BackColor = System.Drawing.SystemColors.Window
		Me.txtTheta.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTheta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTheta.Location = New System.Drawing.Point(95, 49)
		Me.txtTheta.MaxLength = 0
		Me.txtTheta.Name = "txtTheta"
		Me.txtTheta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTheta.Size = New System.Drawing.Size(57, 20)
		Me.txtTheta.TabIndex = 12
		Me.txtTheta.Text = "Text1"
		'
		'txtIFT
		'
		Me.txtIFT.AcceptsReturn = True
		Me.txtIFT.BackColor = System.Drawing.SystemColors.Window
		Me.txtIFT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIFT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIFT.Location = New System.Drawing.Point(95, 24)
		Me.txtIFT.MaxLength = 0
		Me.txtIFT.Name = "txtIFT"
		Me.txtIFT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIFT.Size = New System.Drawing.Size(57, 20)
		Me.txtIFT.TabIndex = 9
		Me.txtIFT.Text = "Text1"
		'
		'cboUnit_IFT
		'
		Me.cboUnit_IFT.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_IFT.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_IFT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_IFT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_IFT.Location = New System.Drawing.Point(159, 24)
		Me.cboUnit_IFT.Name = "cboUnit_IFT"
		Me.cboUnit_IFT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_IFT.Size = New System.Drawing.Size(73, 21)
		Me.cboUnit_IFT.TabIndex = 10
		'
		'cboUnit_Theta
		'
		Me.cboUnit_Theta.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Theta.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Theta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Theta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Theta.Location = New System.Drawing.Point(159, 49)
		Me.cboUnit_Theta.Name = "cboUnit_Theta"
		Me.cboUnit_Theta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Theta.Size = New System.Drawing.Size(73, 21)
		Me.cboUnit_Theta.TabIndex = 13
		'
		'_lblParameters_2
		'
		Me._lblParameters_2.AutoSize = True
		Me._lblParameters_2.BackColor = System.Drawing.Color.Transparent
		Me._lblParameters_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblParameters_2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblParameters_2.Location = New System.Drawing.Point(6, 77)
		Me._lblParameters_2.Name = "_lblParameters_2"
		Me._lblParameters_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblParameters_2.Size = New System.Drawing.Size(64, 13)
		Me._lblParameters_2.TabIndex = 14
		Me._lblParameters_2.Text = "total volume"
		'
		'_lblParameters_1
		'
		Me._lblParameters_1.AutoSize = True
		Me._lblParameters_1.BackColor = System.Drawing.Color.Transparent
		Me._lblParameters_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblParameters_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblParameters_1.Location = New System.Drawing.Point(6, 52)
		Me._lblParameters_1.Name = "_lblParameters_1"
		Me._lblParameters_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblParameters_1.Size = New System.Drawing.Size(82, 13)
		Me._lblParameters_1.TabIndex = 11
		Me._lblParameters_1.Text = "wettability angle"
		'
		'_lblParameters_0
		'
		Me._lblParameters_0.BackColor = System.Drawing.Color.Transparent
		Me._lblParameters_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblParameters_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblParameters_0.Location = New System.Drawing.Point(6, 27)
		Me._lblParameters_0.Name = "_lblParameters_0"
		Me._lblParameters_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblParameters_0.Size = New System.Drawing.Size(100, 13)
		Me._lblParameters_0.TabIndex = 8
		Me._lblParameters_0.Text = "interfacial tension"
		'
		'frameDataBase
		'
		Me.frameDataBase.BackColor = System.Drawing.Color.Blue
		Me.frameDataBase.Controls.Add(Me.optionDoublePorosity)
		Me.frameDataBase.Controls.Add(Me.optionSingleporosity)
		Me.frameDataBase.ForeColor = System.Drawing.Color.White
		Me.frameDataBase.Location = New System.Drawing.Point(352, 288)
		Me.frameDataBase.Name = "frameDataBase"
		Me.frameDataBase.Padding = New System.Windows.Forms.Padding(0)
		Me.frameDataBase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameDataBase.Size = New System.Drawing.Size(145, 57)
		Me.frameDataBase.TabIndex = 22
		Me.frameDataBase.TabStop = False
		Me.frameDataBase.Text = "record as"
		Me.frameDataBase.Visible = False
		'
		'optionDoublePorosity
		'
		Me.optionDoublePorosity.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.optionDoublePorosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionDoublePorosity.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.optionDoublePorosity.Location = New System.Drawing.Point(40, 32)
		Me.optionDoublePorosity.Name = "optionDoublePorosity"
		Me.optionDoublePorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionDoublePorosity.Size = New System.Drawing.Size(97, 17)
		Me.optionDoublePorosity.TabIndex = 24
		Me.optionDoublePorosity.Text = "double porosity"
		Me.optionDoublePorosity.UseVisualStyleBackColor = False
		'
		'optionSingleporosity
		'
		Me.optionSingleporosity.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.optionSingleporosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionSingleporosity.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.optionSingleporosity.Location = New System.Drawing.Point(40, 16)
		Me.optionSingleporosity.Name = "optionSingleporosity"
		Me.optionSingleporosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionSingleporosity.Size = New System.Drawing.Size(89, 17)
		Me.optionSingleporosity.TabIndex = 23
		Me.optionSingleporosity.Text = "single porosity"
		Me.optionSingleporosity.UseVisualStyleBackColor = False
		'
		'frameDisplacement
		'
		Me.frameDisplacement.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.frameDisplacement.Controls.Add(Me.cboPUR_curveType)
		Me.frameDisplacement.Controls.Add(Me.cboFit_Type)
		Me.frameDisplacement.Controls.Add(Me.cmdFit)
		Me.frameDisplacement.Controls.Add(Me.cmdEditPoints)
		Me.frameDisplacement.ForeColor = System.Drawing.Color.White
		Me.frameDisplacement.Location = New System.Drawing.Point(4, 317)
		Me.frameDisplacement.Name = "frameDisplacement"
		Me.frameDisplacement.Padding = New System.Windows.Forms.Padding(0)
		Me.frameDisplacement.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameDisplacement.Size = New System.Drawing.Size(241, 81)
		Me.frameDisplacement.TabIndex = 17
		Me.frameDisplacement.TabStop = False
		Me.frameDisplacement.Text = "displacement"
		'
		'cboPUR_curveType
		'
		Me.cboPUR_curveType.BackColor = System.Drawing.SystemColors.Window
		Me.cboPUR_curveType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPUR_curveType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPUR_curveType.Items.AddRange(New Object() {"intrusion", "extrusion", "2nd intrusion"})
		Me.cboPUR_curveType.Location = New System.Drawing.Point(24, 21)
		Me.cboPUR_curveType.Name = "cboPUR_curveType"
		Me.cboPUR_curveType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPUR_curveType.Size = New System.Drawing.Size(121, 21)
		Me.cboPUR_curveType.TabIndex = 18
		Me.cboPUR_curveType.Text = "intrusion"
		'
		'cboFit_Type
		'
		Me.cboFit_Type.BackColor = System.Drawing.SystemColors.Window
		Me.cboFit_Type.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFit_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFit_Type.Items.AddRange(New Object() {"linear", "splines"})
		Me.cboFit_Type.Location = New System.Drawing.Point(24, 48)
		Me.cboFit_Type.Name = "cboFit_Type"
		Me.cboFit_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFit_Type.Size = New System.Drawing.Size(121, 21)
		Me.cboFit_Type.TabIndex = 20
		Me.cboFit_Type.Text = "linear"
		'
		'cmdFit
		'
		Me.cmdFit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFit.Location = New System.Drawing.Point(176, 48)
		Me.cmdFit.Name = "cmdFit"
		Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFit.Size = New System.Drawing.Size(41, 21)
		Me.cmdFit.TabIndex = 21
		Me.cmdFit.Text = "fit"
		Me.cmdFit.UseVisualStyleBackColor = False
		'
		'cmdEditPoints
		'
		Me.cmdEditPoints.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEditPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditPoints.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdEditPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditPoints.Location = New System.Drawing.Point(176, 23)
		Me.cmdEditPoints.Name = "cmdEditPoints"
		Me.cmdEditPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditPoints.Size = New System.Drawing.Size(41, 21)
		Me.cmdEditPoints.TabIndex = 19
		Me.cmdEditPoints.Text = "edit"
		Me.cmdEditPoints.UseVisualStyleBackColor = False
		'
		'FrameResults
		'
		Me.FrameResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameResults.Controls.Add(Me.cmdPc)
		Me.FrameResults.Controls.Add(Me.cmdPerm)
		Me.FrameResults.Controls.Add(Me.cboUnit_Porosity)
		Me.FrameResults.Controls.Add(Me.txtPorosity)
		Me.FrameResults.Controls.Add(Me.cboUnit_MeanRadius)
		Me.FrameResults.Controls.Add(Me.txtMeanRadius)
		Me.FrameResults.Controls.Add(Me._lblResults_1)
		Me.FrameResults.Controls.Add(Me._lblResults_0)
		Me.FrameResults.ForeColor = System.Drawing.Color.White
		Me.FrameResults.Location = New System.Drawing.Point(4, 405)
		Me.FrameResults.Name = "FrameResults"
		Me.FrameResults.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameResults.Size = New System.Drawing.Size(241, 129)
		Me.FrameResults.TabIndex = 25
		Me.FrameResults.TabStop = False
		Me.FrameResults.Text = "results"
		'
		'cmdPc
		'
		Me.cmdPc.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPc.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPc.Location = New System.Drawing.Point(5, 88)
		Me.cmdPc.Name = "cmdPc"
		Me.cmdPc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPc.Size = New System.Drawing.Size(114, 38)
		Me.cmdPc.TabIndex = 32
		Me.cmdPc.Text = "capillary pressure Leverett J function"
		Me.cmdPc.UseVisualStyleBackColor = False
		'
		'cmdPerm
		'
		Me.cmdPerm.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPerm.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPerm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPerm.Location = New System.Drawing.Point(122, 88)
		Me.cmdPerm.Name = "cmdPerm"
		Me.cmdPerm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPerm.Size = New System.Drawing.Size(113, 38)
		Me.cmdPerm.TabIndex = 33
		Me.cmdPerm.Text = "  permeability"
		Me.cmdPerm.UseVisualStyleBackColor = False
		'
		'cboUnit_Porosity
		'
		Me.cboUnit_Porosity.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Porosity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Porosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Porosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Porosity.Location = New System.Drawing.Point(160, 56)
		Me.cboUnit_Porosity.Name = "cboUnit_Porosity"
		Me.cboUnit_Porosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Porosity.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Porosity.TabIndex = 31
		'
		'txtPorosity
		'
		Me.txtPorosity.AcceptsReturn = True
		Me.txtPorosity.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtPorosity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPorosity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPorosity.Location = New System.Drawing.Point(88, 56)
		Me.txtPorosity.MaxLength = 0
		Me.txtPorosity.Name = "txtPorosity"
		Me.txtPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPorosity.Size = New System.Drawing.Size(57, 20)
		Me.txtPorosity.TabIndex = 30
		'
		'cboUnit_MeanRadius
		'
		Me.cboUnit_MeanRadius.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_MeanRadius.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_MeanRadius.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_MeanRadius.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_MeanRadius.Location = New System.Drawing.Point(160, 24)
		Me.cboUnit_MeanRadius.Name = "cboUnit_MeanRadius"
		Me.cboUnit_MeanRadius.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_MeanRadius.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_MeanRadius.TabIndex = 28
		'
		'txtMeanRadius
		'
		Me.txtMeanRadius.AcceptsReturn = True
		Me.txtMeanRadius.BackColor = System.Drawing.SystemColors.ScrollBar
		Me.txtMeanRadius.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMeanRadius.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMeanRadius.Location = New System.Drawing.Point(88, 24)
		Me.txtMeanRadius.MaxLength = 0
		Me.txtMeanRadius.Name = "txtMeanRadius"
		Me.txtMeanRadius.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMeanRadius.Size = New System.Drawing.Size(57, 20)
		Me.txtMeanRadius.TabIndex = 27
		'
		'_lblResults_1
		'
		Me._lblResults_1.BackColor = System.Drawing.Color.Transparent
		Me._lblResults_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblResults_1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblResults_1.Location = New System.Drawing.Point(8, 59)
		Me._lblResults_1.Name = "_lblResults_1"
		Me._lblResults_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblResults_1.Size = New System.Drawing.Size(69, 21)
		Me._lblResults_1.TabIndex = 29
		Me._lblResults_1.Text = "porosity"
		'
		'_lblResults_0
		'
		Me._lblResults_0.BackColor = System.Drawing.Color.Transparent
		Me._lblResults_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblResults_0.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._lblResults_0.Location = New System.Drawing.Point(8, 24)
		Me._lblResults_0.Name = "_lblResults_0"
		Me._lblResults_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblResults_0.Size = New System.Drawing.Size(81, 29)
		Me._lblResults_0.TabIndex = 26
		Me._lblResults_0.Text = "r at maximum (dS/dLogP)"
		'
		'ImageLogo_Client
		'
		Me.ImageLogo_Client.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImageLogo_Client.Location = New System.Drawing.Point(272, 16)
		Me.ImageLogo_Client.Name = "ImageLogo_Client"
		Me.ImageLogo_Client.Size = New System.Drawing.Size(137, 73)
		Me.ImageLogo_Client.TabIndex = 35
		Me.ImageLogo_Client.TabStop = False
		'
		'frmPUR_Home
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(513, 662)
		Me.ControlBox = False
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.PictureLogo_Licenced_Client)
		Me.Controls.Add(Me.frameReport)
		Me.Controls.Add(Me.FrameData)
		Me.Controls.Add(Me.FrameParameters)
		Me.Controls.Add(Me.frameDataBase)
		Me.Controls.Add(Me.frameDisplacement)
		Me.Controls.Add(Me.FrameResults)
		Me.Controls.Add(Me.ImageLogo_Client)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPUR_Home"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "41"
		Me.Text = "Pc & Pore Size Distribution Main Window"
		CType(Me.PictureLogo_Licenced_Client, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frameReport.ResumeLayout(False)
		Me.FrameData.ResumeLayout(False)
		Me.FrameParameters.ResumeLayout(False)
		Me.FrameParameters.PerformLayout()
		Me.frameDataBase.ResumeLayout(False)
		Me.frameDisplacement.ResumeLayout(False)
		Me.FrameResults.ResumeLayout(False)
		Me.FrameResults.PerformLayout()
		CType(Me.ImageLogo_Client, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
