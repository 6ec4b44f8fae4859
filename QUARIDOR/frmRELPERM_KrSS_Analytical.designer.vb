<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRELPERM_KrSS_Analytical
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = frmGEN_Main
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
    Public WithEvents cboSat_Unit As System.Windows.Forms.ComboBox
    Public WithEvents checkGraphKr As System.Windows.Forms.CheckBox
    Public WithEvents txtSatInit As System.Windows.Forms.TextBox
    Public WithEvents cbo_SatInit_SatUnit As System.Windows.Forms.ComboBox
    Public WithEvents optionImbibition As System.Windows.Forms.RadioButton
    Public WithEvents optionDrainage As System.Windows.Forms.RadioButton
    Public WithEvents cboRateRef_unit As System.Windows.Forms.ComboBox
    Public WithEvents cboRateNonRef_Unit As System.Windows.Forms.ComboBox
    Public WithEvents cboDP_Unit As System.Windows.Forms.ComboBox
    Public WithEvents cmdCalculate_Kr As System.Windows.Forms.Button
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents optionSat_Volume As System.Windows.Forms.RadioButton
    Public WithEvents optionSat_Sat As System.Windows.Forms.RadioButton
    Public WithEvents frameOptionEffluent As System.Windows.Forms.Panel
    Public WithEvents cboEffluent_Unit As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblSaturation As System.Windows.Forms.Label
    Public WithEvents lblRateNonRef As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents lblPressure As System.Windows.Forms.Label
    Public WithEvents lblRateRef As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.btnAutoLoad = New System.Windows.Forms.Button()
		Me.cboSat_Unit = New System.Windows.Forms.ComboBox()
		Me.checkGraphKr = New System.Windows.Forms.CheckBox()
		Me.txtSatInit = New System.Windows.Forms.TextBox()
		Me.cbo_SatInit_SatUnit = New System.Windows.Forms.ComboBox()
		Me.optionImbibition = New System.Windows.Forms.RadioButton()
		Me.optionDrainage = New System.Windows.Forms.RadioButton()
		Me.cboRateRef_unit = New System.Windows.Forms.ComboBox()
		Me.cboRateNonRef_Unit = New System.Windows.Forms.ComboBox()
		Me.cboDP_Unit = New System.Windows.Forms.ComboBox()
		Me.cmdCalculate_Kr = New System.Windows.Forms.Button()
		Me.cmdValidate = New System.Windows.Forms.Button()
		Me.frameOptionEffluent = New System.Windows.Forms.Panel()
		Me.optionSat_Volume = New System.Windows.Forms.RadioButton()
		Me.optionSat_Sat = New System.Windows.Forms.RadioButton()
		Me.cboEffluent_Unit = New System.Windows.Forms.ComboBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblSaturation = New System.Windows.Forms.Label()
		Me.lblRateNonRef = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.lblPressure = New System.Windows.Forms.Label()
		Me.lblRateRef = New System.Windows.Forms.Label()
		Me.flextable = New System.Windows.Forms.DataGridView()
		Me.txtNbSteps = New System.Windows.Forms.NumericUpDown()
		Me.lblNbSteps = New System.Windows.Forms.Label()
		Me.frameOptionEffluent.SuspendLayout()
		CType(Me.flextable, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtNbSteps, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'btnAutoLoad
		'
		Me.btnAutoLoad.Location = New System.Drawing.Point(435, 161)
		Me.btnAutoLoad.Margin = New System.Windows.Forms.Padding(4)
		Me.btnAutoLoad.Name = "btnAutoLoad"
		Me.btnAutoLoad.Size = New System.Drawing.Size(119, 26)
		Me.btnAutoLoad.TabIndex = 24
		Me.btnAutoLoad.Text = "Pre-Fill Table"
		Me.btnAutoLoad.UseCompatibleTextRendering = True
		Me.btnAutoLoad.UseVisualStyleBackColor = True
		'
		'cboSat_Unit
		'
		Me.cboSat_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboSat_Unit.CausesValidation = False
		Me.cboSat_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSat_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboSat_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSat_Unit.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
		Me.cboSat_Unit.Location = New System.Drawing.Point(195, 153)
		Me.cboSat_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboSat_Unit.Name = "cboSat_Unit"
		Me.cboSat_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSat_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboSat_Unit.TabIndex = 8
		'
		'checkGraphKr
		'
		Me.checkGraphKr.AutoSize = True
		Me.checkGraphKr.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.checkGraphKr.CausesValidation = False
		Me.checkGraphKr.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkGraphKr.ForeColor = System.Drawing.Color.White
		Me.checkGraphKr.Location = New System.Drawing.Point(435, 250)
		Me.checkGraphKr.Margin = New System.Windows.Forms.Padding(4)
		Me.checkGraphKr.Name = "checkGraphKr"
		Me.checkGraphKr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkGraphKr.Size = New System.Drawing.Size(79, 20)
		Me.checkGraphKr.TabIndex = 15
		Me.checkGraphKr.Text = "Kr graph"
		Me.checkGraphKr.UseVisualStyleBackColor = False
		'
		'txtSatInit
		'
		Me.txtSatInit.AcceptsReturn = True
		Me.txtSatInit.BackColor = System.Drawing.SystemColors.Window
		Me.txtSatInit.CausesValidation = False
		Me.txtSatInit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSatInit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSatInit.Location = New System.Drawing.Point(13, 222)
		Me.txtSatInit.Margin = New System.Windows.Forms.Padding(4)
		Me.txtSatInit.MaxLength = 0
		Me.txtSatInit.Name = "txtSatInit"
		Me.txtSatInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSatInit.Size = New System.Drawing.Size(96, 22)
		Me.txtSatInit.TabIndex = 10
		Me.txtSatInit.Text = "Text1"
		'
		'cbo_SatInit_SatUnit
		'
		Me.cbo_SatInit_SatUnit.BackColor = System.Drawing.SystemColors.Window
		Me.cbo_SatInit_SatUnit.CausesValidation = False
		Me.cbo_SatInit_SatUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbo_SatInit_SatUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbo_SatInit_SatUnit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cbo_SatInit_SatUnit.Items.AddRange(New Object() {"0.00", "%"})
		Me.cbo_SatInit_SatUnit.Location = New System.Drawing.Point(141, 222)
		Me.cbo_SatInit_SatUnit.Margin = New System.Windows.Forms.Padding(4)
		Me.cbo_SatInit_SatUnit.Name = "cbo_SatInit_SatUnit"
		Me.cbo_SatInit_SatUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbo_SatInit_SatUnit.Size = New System.Drawing.Size(85, 24)
		Me.cbo_SatInit_SatUnit.TabIndex = 11
		'
		'optionImbibition
		'
		Me.optionImbibition.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.optionImbibition.CausesValidation = False
		Me.optionImbibition.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionImbibition.ForeColor = System.Drawing.Color.White
		Me.optionImbibition.Location = New System.Drawing.Point(141, 261)
		Me.optionImbibition.Margin = New System.Windows.Forms.Padding(4)
		Me.optionImbibition.Name = "optionImbibition"
		Me.optionImbibition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionImbibition.Size = New System.Drawing.Size(97, 21)
		Me.optionImbibition.TabIndex = 13
		Me.optionImbibition.TabStop = True
		Me.optionImbibition.Text = "imbibition"
		Me.optionImbibition.UseVisualStyleBackColor = False
		'
		'optionDrainage
		'
		Me.optionDrainage.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.optionDrainage.CausesValidation = False
		Me.optionDrainage.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionDrainage.ForeColor = System.Drawing.Color.White
		Me.optionDrainage.Location = New System.Drawing.Point(13, 261)
		Me.optionDrainage.Margin = New System.Windows.Forms.Padding(4)
		Me.optionDrainage.Name = "optionDrainage"
		Me.optionDrainage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionDrainage.Size = New System.Drawing.Size(97, 22)
		Me.optionDrainage.TabIndex = 12
		Me.optionDrainage.TabStop = True
		Me.optionDrainage.Text = "drainage"
		Me.optionDrainage.UseVisualStyleBackColor = False
		'
		'cboRateRef_unit
		'
		Me.cboRateRef_unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboRateRef_unit.CausesValidation = False
		Me.cboRateRef_unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboRateRef_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRateRef_unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboRateRef_unit.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
		Me.cboRateRef_unit.Location = New System.Drawing.Point(195, 34)
		Me.cboRateRef_unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboRateRef_unit.Name = "cboRateRef_unit"
		Me.cboRateRef_unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboRateRef_unit.Size = New System.Drawing.Size(107, 24)
		Me.cboRateRef_unit.TabIndex = 2
		'
		'cboRateNonRef_Unit
		'
		Me.cboRateNonRef_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboRateNonRef_Unit.CausesValidation = False
		Me.cboRateNonRef_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboRateNonRef_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRateNonRef_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboRateNonRef_Unit.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
		Me.cboRateNonRef_Unit.Location = New System.Drawing.Point(195, 74)
		Me.cboRateNonRef_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboRateNonRef_Unit.Name = "cboRateNonRef_Unit"
		Me.cboRateNonRef_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboRateNonRef_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboRateNonRef_Unit.TabIndex = 4
		'
		'cboDP_Unit
		'
		Me.cboDP_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboDP_Unit.CausesValidation = False
		Me.cboDP_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDP_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDP_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDP_Unit.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
		Me.cboDP_Unit.Location = New System.Drawing.Point(195, 113)
		Me.cboDP_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboDP_Unit.Name = "cboDP_Unit"
		Me.cboDP_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDP_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboDP_Unit.TabIndex = 6
		'
		'cmdCalculate_Kr
		'
		Me.cmdCalculate_Kr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdCalculate_Kr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate_Kr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate_Kr.Location = New System.Drawing.Point(435, 202)
		Me.cmdCalculate_Kr.Margin = New System.Windows.Forms.Padding(4)
		Me.cmdCalculate_Kr.Name = "cmdCalculate_Kr"
		Me.cmdCalculate_Kr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate_Kr.Size = New System.Drawing.Size(119, 41)
		Me.cmdCalculate_Kr.TabIndex = 14
		Me.cmdCalculate_Kr.Text = "calculate Kr"
		Me.cmdCalculate_Kr.UseVisualStyleBackColor = False
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(387, 351)
		Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(89, 36)
		Me.cmdValidate.TabIndex = 21
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'frameOptionEffluent
		'
		Me.frameOptionEffluent.BackColor = System.Drawing.SystemColors.Control
		Me.frameOptionEffluent.Controls.Add(Me.optionSat_Volume)
		Me.frameOptionEffluent.Controls.Add(Me.optionSat_Sat)
		Me.frameOptionEffluent.Cursor = System.Windows.Forms.Cursors.Default
		Me.frameOptionEffluent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameOptionEffluent.Location = New System.Drawing.Point(101, 347)
		Me.frameOptionEffluent.Margin = New System.Windows.Forms.Padding(4)
		Me.frameOptionEffluent.Name = "frameOptionEffluent"
		Me.frameOptionEffluent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameOptionEffluent.Size = New System.Drawing.Size(183, 70)
		Me.frameOptionEffluent.TabIndex = 18
		Me.frameOptionEffluent.Visible = False
		'
		'optionSat_Volume
		'
		Me.optionSat_Volume.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.optionSat_Volume.CausesValidation = False
		Me.optionSat_Volume.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionSat_Volume.ForeColor = System.Drawing.Color.White
		Me.optionSat_Volume.Location = New System.Drawing.Point(11, 11)
		Me.optionSat_Volume.Margin = New System.Windows.Forms.Padding(4)
		Me.optionSat_Volume.Name = "optionSat_Volume"
		Me.optionSat_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionSat_Volume.Size = New System.Drawing.Size(151, 21)
		Me.optionSat_Volume.TabIndex = 19
		Me.optionSat_Volume.Text = "efflent volume"
		Me.optionSat_Volume.UseVisualStyleBackColor = False
		'
		'optionSat_Sat
		'
		Me.optionSat_Sat.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.optionSat_Sat.CausesValidation = False
		Me.optionSat_Sat.Cursor = System.Windows.Forms.Cursors.Default
		Me.optionSat_Sat.ForeColor = System.Drawing.Color.White
		Me.optionSat_Sat.Location = New System.Drawing.Point(11, 39)
		Me.optionSat_Sat.Margin = New System.Windows.Forms.Padding(4)
		Me.optionSat_Sat.Name = "optionSat_Sat"
		Me.optionSat_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optionSat_Sat.Size = New System.Drawing.Size(161, 21)
		Me.optionSat_Sat.TabIndex = 20
		Me.optionSat_Sat.Text = "average saturation"
		Me.optionSat_Sat.UseVisualStyleBackColor = False
		'
		'cboEffluent_Unit
		'
		Me.cboEffluent_Unit.BackColor = System.Drawing.SystemColors.Window
		Me.cboEffluent_Unit.CausesValidation = False
		Me.cboEffluent_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboEffluent_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboEffluent_Unit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboEffluent_Unit.Items.AddRange(New Object() {"m3/s", "m3/hour", "m3/day", "liter/sec", "liter/min", "liter/hour", "cm3/s", "cm3/min", "cm3/hour"})
		Me.cboEffluent_Unit.Location = New System.Drawing.Point(195, 415)
		Me.cboEffluent_Unit.Margin = New System.Windows.Forms.Padding(4)
		Me.cboEffluent_Unit.Name = "cboEffluent_Unit"
		Me.cboEffluent_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboEffluent_Unit.Size = New System.Drawing.Size(107, 24)
		Me.cboEffluent_Unit.TabIndex = 17
		Me.cboEffluent_Unit.TabStop = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(13, 156)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(151, 22)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "average saturation"
		'
		'lblSaturation
		'
		Me.lblSaturation.BackColor = System.Drawing.Color.Transparent
		Me.lblSaturation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSaturation.ForeColor = System.Drawing.Color.White
		Me.lblSaturation.Location = New System.Drawing.Point(13, 202)
		Me.lblSaturation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblSaturation.Name = "lblSaturation"
		Me.lblSaturation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSaturation.Size = New System.Drawing.Size(183, 21)
		Me.lblSaturation.TabIndex = 9
		Me.lblSaturation.Text = "initial saturation          unit"
		'
		'lblRateNonRef
		'
		Me.lblRateNonRef.BackColor = System.Drawing.Color.Transparent
		Me.lblRateNonRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRateNonRef.ForeColor = System.Drawing.Color.White
		Me.lblRateNonRef.Location = New System.Drawing.Point(13, 78)
		Me.lblRateNonRef.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblRateNonRef.Name = "lblRateNonRef"
		Me.lblRateNonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRateNonRef.Size = New System.Drawing.Size(140, 22)
		Me.lblRateNonRef.TabIndex = 3
		Me.lblRateNonRef.Text = "NonRef flow rate"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.Color.White
		Me.Label16.Location = New System.Drawing.Point(227, 5)
		Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(33, 21)
		Me.Label16.TabIndex = 0
		Me.Label16.Text = "unit"
		'
		'lblPressure
		'
		Me.lblPressure.BackColor = System.Drawing.Color.Transparent
		Me.lblPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressure.ForeColor = System.Drawing.Color.White
		Me.lblPressure.Location = New System.Drawing.Point(13, 117)
		Me.lblPressure.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblPressure.Name = "lblPressure"
		Me.lblPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressure.Size = New System.Drawing.Size(161, 22)
		Me.lblPressure.TabIndex = 5
		Me.lblPressure.Text = "pressure difference"
		'
		'lblRateRef
		'
		Me.lblRateRef.BackColor = System.Drawing.Color.Transparent
		Me.lblRateRef.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRateRef.ForeColor = System.Drawing.Color.White
		Me.lblRateRef.Location = New System.Drawing.Point(13, 38)
		Me.lblRateRef.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblRateRef.Name = "lblRateRef"
		Me.lblRateRef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRateRef.Size = New System.Drawing.Size(140, 22)
		Me.lblRateRef.TabIndex = 1
		Me.lblRateRef.Text = "ref flow rate"
		'
		'flextable
		'
		Me.flextable.AllowUserToAddRows = False
		Me.flextable.AllowUserToDeleteRows = False
		Me.flextable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.flextable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
		Me.flextable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.flextable.Location = New System.Drawing.Point(0, 290)
		Me.flextable.Margin = New System.Windows.Forms.Padding(4)
		Me.flextable.Name = "flextable"
		Me.flextable.RowHeadersWidth = 51
		Me.flextable.Size = New System.Drawing.Size(671, 266)
		Me.flextable.TabIndex = 23
		'
		'txtNbSteps
		'
		Me.txtNbSteps.Location = New System.Drawing.Point(476, 118)
		Me.txtNbSteps.Margin = New System.Windows.Forms.Padding(4)
		Me.txtNbSteps.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
		Me.txtNbSteps.Name = "txtNbSteps"
		Me.txtNbSteps.Size = New System.Drawing.Size(77, 22)
		Me.txtNbSteps.TabIndex = 41
		'
		'lblNbSteps
		'
		Me.lblNbSteps.AutoSize = True
		Me.lblNbSteps.BackColor = System.Drawing.Color.Transparent
		Me.lblNbSteps.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNbSteps.ForeColor = System.Drawing.Color.White
		Me.lblNbSteps.Location = New System.Drawing.Point(359, 121)
		Me.lblNbSteps.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblNbSteps.Name = "lblNbSteps"
		Me.lblNbSteps.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNbSteps.Size = New System.Drawing.Size(102, 16)
		Me.lblNbSteps.TabIndex = 40
		Me.lblNbSteps.Text = "number of steps"
		'
		'frmRELPERM_KrSS_Analytical
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(671, 555)
		Me.Controls.Add(Me.txtNbSteps)
		Me.Controls.Add(Me.lblNbSteps)
		Me.Controls.Add(Me.btnAutoLoad)
		Me.Controls.Add(Me.flextable)
		Me.Controls.Add(Me.cboSat_Unit)
		Me.Controls.Add(Me.checkGraphKr)
		Me.Controls.Add(Me.txtSatInit)
		Me.Controls.Add(Me.cbo_SatInit_SatUnit)
		Me.Controls.Add(Me.optionImbibition)
		Me.Controls.Add(Me.optionDrainage)
		Me.Controls.Add(Me.cboRateRef_unit)
		Me.Controls.Add(Me.cboRateNonRef_Unit)
		Me.Controls.Add(Me.cboDP_Unit)
		Me.Controls.Add(Me.cmdCalculate_Kr)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.frameOptionEffluent)
		Me.Controls.Add(Me.cboEffluent_Unit)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblSaturation)
		Me.Controls.Add(Me.lblRateNonRef)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.lblPressure)
		Me.Controls.Add(Me.lblRateRef)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(581, 531)
		Me.Name = "frmRELPERM_KrSS_Analytical"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "71"
		Me.Text = "Kr steady-state"
		Me.frameOptionEffluent.ResumeLayout(False)
		CType(Me.flextable, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtNbSteps, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
    Friend WithEvents flextable As System.Windows.Forms.DataGridView
    Friend WithEvents btnAutoLoad As Button
    Public WithEvents txtNbSteps As NumericUpDown
    Public WithEvents lblNbSteps As Label
#End Region
End Class
