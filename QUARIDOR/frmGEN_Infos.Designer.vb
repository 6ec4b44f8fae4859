<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Infos
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = My.Forms.frmGEN_Main
		My.Forms.frmGEN_Main.Show()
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
	Public WithEvents _txtDepth_To_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtDepth_from_0 As System.Windows.Forms.TextBox
	Public WithEvents txtDepth_Type As System.Windows.Forms.TextBox
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents cboUnit_Depth As System.Windows.Forms.ComboBox
	Public WithEvents txtTypeOfRock As System.Windows.Forms.TextBox
	Public WithEvents txtDrilling_Fluid As System.Windows.Forms.TextBox
	Public WithEvents txtFormation As System.Windows.Forms.TextBox
	Public WithEvents txtlocation As System.Windows.Forms.TextBox
	Public WithEvents txtSeries_Reference As System.Windows.Forms.TextBox
	Public WithEvents txtComments As System.Windows.Forms.TextBox
	Public WithEvents txtRockType As System.Windows.Forms.TextBox
	Public WithEvents txtSampleNb As System.Windows.Forms.TextBox
	Public WithEvents txtClient As System.Windows.Forms.TextBox
	Public WithEvents checkDoublePorosity As System.Windows.Forms.CheckBox
	Public WithEvents checkUnconsolidated As System.Windows.Forms.CheckBox
	Public WithEvents txtWell As System.Windows.Forms.TextBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents txtDate_Experiment As System.Windows.Forms.TextBox
	Public WithEvents txtExperimentator As System.Windows.Forms.TextBox
	Public WithEvents txtSampleName As System.Windows.Forms.TextBox
	Public WithEvents _txtDepth_from_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtDepth_To_1 As System.Windows.Forms.TextBox
    Public WithEvents _lblDepth_1 As System.Windows.Forms.Label
    Public WithEvents _lblDepth_2 As System.Windows.Forms.Label
    Public WithEvents lblDrilling_Fluid As System.Windows.Forms.Label
    Public WithEvents lblFormation As System.Windows.Forms.Label
    Public WithEvents lblLocation As System.Windows.Forms.Label
    Public WithEvents lblSeries_Reference As System.Windows.Forms.Label
    Public WithEvents lblRockType As System.Windows.Forms.Label
    Public WithEvents lblSampleNb As System.Windows.Forms.Label
    Public WithEvents _lblDepth_0 As System.Windows.Forms.Label
    Public WithEvents lblClient As System.Windows.Forms.Label
    Public WithEvents lblTypeOfRock As System.Windows.Forms.Label
    Public WithEvents lblWell As System.Windows.Forms.Label
    Public WithEvents lblCcomments As System.Windows.Forms.Label
    Public WithEvents lblDate_Experiment As System.Windows.Forms.Label
    Public WithEvents lblExperimentator As System.Windows.Forms.Label
    Public WithEvents lblSampleName As System.Windows.Forms.Label
    Public WithEvents txtDate_Interpretation As System.Windows.Forms.TextBox
    Public WithEvents lblDate_Interpretation As System.Windows.Forms.Label
    Public WithEvents txtApplied_Stress As System.Windows.Forms.TextBox
    Public WithEvents lblApplied_Stress As System.Windows.Forms.Label
    Public WithEvents txtExp_Temp As System.Windows.Forms.TextBox
    Public WithEvents lblExp_Temp As System.Windows.Forms.Label
    Public WithEvents cboApplied_Stress As System.Windows.Forms.ComboBox
    Public WithEvents cboExp_Temp As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.lblExp_Temp = New System.Windows.Forms.Label()
        Me.lblDate_Experiment = New System.Windows.Forms.Label()
        Me._txtDepth_To_0 = New System.Windows.Forms.TextBox()
        Me._txtDepth_from_0 = New System.Windows.Forms.TextBox()
        Me.txtDepth_Type = New System.Windows.Forms.TextBox()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cboUnit_Depth = New System.Windows.Forms.ComboBox()
        Me.txtTypeOfRock = New System.Windows.Forms.TextBox()
        Me.txtDrilling_Fluid = New System.Windows.Forms.TextBox()
        Me.txtFormation = New System.Windows.Forms.TextBox()
        Me.txtlocation = New System.Windows.Forms.TextBox()
        Me.txtSeries_Reference = New System.Windows.Forms.TextBox()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.txtRockType = New System.Windows.Forms.TextBox()
        Me.txtSampleNb = New System.Windows.Forms.TextBox()
        Me.txtClient = New System.Windows.Forms.TextBox()
        Me.checkDoublePorosity = New System.Windows.Forms.CheckBox()
        Me.checkUnconsolidated = New System.Windows.Forms.CheckBox()
        Me.txtWell = New System.Windows.Forms.TextBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.txtDate_Experiment = New System.Windows.Forms.TextBox()
        Me.txtExperimentator = New System.Windows.Forms.TextBox()
        Me.txtSampleName = New System.Windows.Forms.TextBox()
        Me._txtDepth_from_1 = New System.Windows.Forms.TextBox()
        Me._txtDepth_To_1 = New System.Windows.Forms.TextBox()
        Me._lblDepth_1 = New System.Windows.Forms.Label()
        Me._lblDepth_2 = New System.Windows.Forms.Label()
        Me.lblDrilling_Fluid = New System.Windows.Forms.Label()
        Me.lblFormation = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblSeries_Reference = New System.Windows.Forms.Label()
        Me.lblRockType = New System.Windows.Forms.Label()
        Me.lblSampleNb = New System.Windows.Forms.Label()
        Me._lblDepth_0 = New System.Windows.Forms.Label()
        Me.lblClient = New System.Windows.Forms.Label()
        Me.lblTypeOfRock = New System.Windows.Forms.Label()
        Me.lblWell = New System.Windows.Forms.Label()
        Me.lblCcomments = New System.Windows.Forms.Label()
        Me.lblExperimentator = New System.Windows.Forms.Label()
        Me.lblSampleName = New System.Windows.Forms.Label()
        Me.txtDate_Interpretation = New System.Windows.Forms.TextBox()
        Me.lblDate_Interpretation = New System.Windows.Forms.Label()
        Me.txtApplied_Stress = New System.Windows.Forms.TextBox()
        Me.lblApplied_Stress = New System.Windows.Forms.Label()
        Me.txtExp_Temp = New System.Windows.Forms.TextBox()
        Me.cboApplied_Stress = New System.Windows.Forms.ComboBox()
        Me.cboExp_Temp = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'lblExp_Temp
        '
        Me.lblExp_Temp.BackColor = System.Drawing.Color.Transparent
        Me.lblExp_Temp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExp_Temp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExp_Temp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExp_Temp.Location = New System.Drawing.Point(12, 668)
        Me.lblExp_Temp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblExp_Temp.Name = "lblExp_Temp"
        Me.lblExp_Temp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExp_Temp.Size = New System.Drawing.Size(224, 35)
        Me.lblExp_Temp.TabIndex = 45
        Me.lblExp_Temp.Text = "experimental temp"
        Me.ToolTip1.SetToolTip(Me.lblExp_Temp, "experimental temperature")
        '
        'lblDate_Experiment
        '
        Me.lblDate_Experiment.BackColor = System.Drawing.Color.Transparent
        Me.lblDate_Experiment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate_Experiment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate_Experiment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate_Experiment.Location = New System.Drawing.Point(12, 538)
        Me.lblDate_Experiment.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDate_Experiment.Name = "lblDate_Experiment"
        Me.lblDate_Experiment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate_Experiment.Size = New System.Drawing.Size(224, 35)
        Me.lblDate_Experiment.TabIndex = 24
        Me.lblDate_Experiment.Text = "date xx/xx/2015"
        Me.ToolTip1.SetToolTip(Me.lblDate_Experiment, "date experiment")
        '
        '_txtDepth_To_0
        '
        Me._txtDepth_To_0.AcceptsReturn = True
        Me._txtDepth_To_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDepth_To_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDepth_To_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDepth_To_0.Location = New System.Drawing.Point(288, 318)
        Me._txtDepth_To_0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._txtDepth_To_0.MaxLength = 0
        Me._txtDepth_To_0.Name = "_txtDepth_To_0"
        Me._txtDepth_To_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDepth_To_0.Size = New System.Drawing.Size(80, 26)
        Me._txtDepth_To_0.TabIndex = 10
        Me._txtDepth_To_0.Text = "0"
        '
        '_txtDepth_from_0
        '
        Me._txtDepth_from_0.AcceptsReturn = True
        Me._txtDepth_from_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDepth_from_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDepth_from_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDepth_from_0.Location = New System.Drawing.Point(90, 318)
        Me._txtDepth_from_0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._txtDepth_from_0.MaxLength = 0
        Me._txtDepth_from_0.Name = "_txtDepth_from_0"
        Me._txtDepth_from_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDepth_from_0.Size = New System.Drawing.Size(80, 26)
        Me._txtDepth_from_0.TabIndex = 8
        Me._txtDepth_from_0.Text = "000000.0"
        '
        'txtDepth_Type
        '
        Me.txtDepth_Type.AcceptsReturn = True
        Me.txtDepth_Type.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepth_Type.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepth_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepth_Type.Location = New System.Drawing.Point(252, 271)
        Me.txtDepth_Type.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDepth_Type.MaxLength = 0
        Me.txtDepth_Type.Name = "txtDepth_Type"
        Me.txtDepth_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepth_Type.Size = New System.Drawing.Size(204, 26)
        Me.txtDepth_Type.TabIndex = 7
        Me.txtDepth_Type.Text = "Text1"
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate.CausesValidation = False
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(540, 123)
        Me.cmdCalculate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(182, 51)
        Me.cmdCalculate.TabIndex = 36
        Me.cmdCalculate.TabStop = False
        Me.cmdCalculate.Text = "calculate"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'cboUnit_Depth
        '
        Me.cboUnit_Depth.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Depth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Depth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Depth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Depth.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Depth.Location = New System.Drawing.Point(138, 271)
        Me.cboUnit_Depth.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboUnit_Depth.Name = "cboUnit_Depth"
        Me.cboUnit_Depth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Depth.Size = New System.Drawing.Size(108, 28)
        Me.cboUnit_Depth.TabIndex = 6
        '
        'txtTypeOfRock
        '
        Me.txtTypeOfRock.AcceptsReturn = True
        Me.txtTypeOfRock.BackColor = System.Drawing.SystemColors.Window
        Me.txtTypeOfRock.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTypeOfRock.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTypeOfRock.Location = New System.Drawing.Point(240, 711)
        Me.txtTypeOfRock.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTypeOfRock.MaxLength = 0
        Me.txtTypeOfRock.Name = "txtTypeOfRock"
        Me.txtTypeOfRock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTypeOfRock.Size = New System.Drawing.Size(216, 26)
        Me.txtTypeOfRock.TabIndex = 17
        Me.txtTypeOfRock.Text = "Text1"
        '
        'txtDrilling_Fluid
        '
        Me.txtDrilling_Fluid.AcceptsReturn = True
        Me.txtDrilling_Fluid.BackColor = System.Drawing.SystemColors.Window
        Me.txtDrilling_Fluid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDrilling_Fluid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDrilling_Fluid.Location = New System.Drawing.Point(240, 228)
        Me.txtDrilling_Fluid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDrilling_Fluid.MaxLength = 0
        Me.txtDrilling_Fluid.Name = "txtDrilling_Fluid"
        Me.txtDrilling_Fluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDrilling_Fluid.Size = New System.Drawing.Size(216, 26)
        Me.txtDrilling_Fluid.TabIndex = 5
        Me.txtDrilling_Fluid.Text = "Text1"
        '
        'txtFormation
        '
        Me.txtFormation.AcceptsReturn = True
        Me.txtFormation.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormation.Location = New System.Drawing.Point(240, 185)
        Me.txtFormation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFormation.MaxLength = 0
        Me.txtFormation.Name = "txtFormation"
        Me.txtFormation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormation.Size = New System.Drawing.Size(216, 26)
        Me.txtFormation.TabIndex = 4
        Me.txtFormation.Text = "Text1"
        '
        'txtlocation
        '
        Me.txtlocation.AcceptsReturn = True
        Me.txtlocation.BackColor = System.Drawing.SystemColors.Window
        Me.txtlocation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlocation.Location = New System.Drawing.Point(240, 142)
        Me.txtlocation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtlocation.MaxLength = 0
        Me.txtlocation.Name = "txtlocation"
        Me.txtlocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlocation.Size = New System.Drawing.Size(216, 26)
        Me.txtlocation.TabIndex = 3
        Me.txtlocation.Text = "Text1"
        '
        'txtSeries_Reference
        '
        Me.txtSeries_Reference.AcceptsReturn = True
        Me.txtSeries_Reference.BackColor = System.Drawing.SystemColors.Window
        Me.txtSeries_Reference.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSeries_Reference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSeries_Reference.Location = New System.Drawing.Point(240, 55)
        Me.txtSeries_Reference.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSeries_Reference.MaxLength = 0
        Me.txtSeries_Reference.Name = "txtSeries_Reference"
        Me.txtSeries_Reference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSeries_Reference.Size = New System.Drawing.Size(216, 26)
        Me.txtSeries_Reference.TabIndex = 1
        Me.txtSeries_Reference.Text = "Text1"
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(24, 837)
        Me.txtComments.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(432, 142)
        Me.txtComments.TabIndex = 20
        '
        'txtRockType
        '
        Me.txtRockType.AcceptsReturn = True
        Me.txtRockType.BackColor = System.Drawing.SystemColors.Window
        Me.txtRockType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRockType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRockType.Location = New System.Drawing.Point(240, 452)
        Me.txtRockType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRockType.MaxLength = 0
        Me.txtRockType.Name = "txtRockType"
        Me.txtRockType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRockType.Size = New System.Drawing.Size(216, 26)
        Me.txtRockType.TabIndex = 14
        Me.txtRockType.Text = "rocktype 1"
        '
        'txtSampleNb
        '
        Me.txtSampleNb.AcceptsReturn = True
        Me.txtSampleNb.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleNb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleNb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleNb.Location = New System.Drawing.Point(240, 409)
        Me.txtSampleNb.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSampleNb.MaxLength = 0
        Me.txtSampleNb.Name = "txtSampleNb"
        Me.txtSampleNb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleNb.Size = New System.Drawing.Size(216, 26)
        Me.txtSampleNb.TabIndex = 13
        Me.txtSampleNb.Text = "1"
        '
        'txtClient
        '
        Me.txtClient.AcceptsReturn = True
        Me.txtClient.BackColor = System.Drawing.SystemColors.Window
        Me.txtClient.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClient.Location = New System.Drawing.Point(240, 12)
        Me.txtClient.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtClient.MaxLength = 0
        Me.txtClient.Name = "txtClient"
        Me.txtClient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClient.Size = New System.Drawing.Size(216, 26)
        Me.txtClient.TabIndex = 0
        Me.txtClient.Text = "Text1"
        '
        'checkDoublePorosity
        '
        Me.checkDoublePorosity.BackColor = System.Drawing.SystemColors.Control
        Me.checkDoublePorosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDoublePorosity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkDoublePorosity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDoublePorosity.Location = New System.Drawing.Point(264, 752)
        Me.checkDoublePorosity.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.checkDoublePorosity.Name = "checkDoublePorosity"
        Me.checkDoublePorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDoublePorosity.Size = New System.Drawing.Size(194, 38)
        Me.checkDoublePorosity.TabIndex = 19
        Me.checkDoublePorosity.Text = "double porosity"
        Me.checkDoublePorosity.UseVisualStyleBackColor = False
        '
        'checkUnconsolidated
        '
        Me.checkUnconsolidated.BackColor = System.Drawing.SystemColors.Control
        Me.checkUnconsolidated.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkUnconsolidated.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkUnconsolidated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkUnconsolidated.Location = New System.Drawing.Point(24, 751)
        Me.checkUnconsolidated.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.checkUnconsolidated.Name = "checkUnconsolidated"
        Me.checkUnconsolidated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkUnconsolidated.Size = New System.Drawing.Size(242, 38)
        Me.checkUnconsolidated.TabIndex = 18
        Me.checkUnconsolidated.Text = "unconsolidated"
        Me.checkUnconsolidated.UseVisualStyleBackColor = False
        '
        'txtWell
        '
        Me.txtWell.AcceptsReturn = True
        Me.txtWell.BackColor = System.Drawing.SystemColors.Window
        Me.txtWell.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWell.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWell.Location = New System.Drawing.Point(240, 98)
        Me.txtWell.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtWell.MaxLength = 0
        Me.txtWell.Name = "txtWell"
        Me.txtWell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWell.Size = New System.Drawing.Size(216, 26)
        Me.txtWell.TabIndex = 2
        Me.txtWell.Text = "Text1"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(540, 49)
        Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(182, 51)
        Me.cmdValidate.TabIndex = 21
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'txtDate_Experiment
        '
        Me.txtDate_Experiment.AcceptsReturn = True
        Me.txtDate_Experiment.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate_Experiment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDate_Experiment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDate_Experiment.Location = New System.Drawing.Point(240, 538)
        Me.txtDate_Experiment.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDate_Experiment.MaxLength = 0
        Me.txtDate_Experiment.Name = "txtDate_Experiment"
        Me.txtDate_Experiment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDate_Experiment.Size = New System.Drawing.Size(216, 26)
        Me.txtDate_Experiment.TabIndex = 16
        Me.txtDate_Experiment.Text = "Text1"
        '
        'txtExperimentator
        '
        Me.txtExperimentator.AcceptsReturn = True
        Me.txtExperimentator.BackColor = System.Drawing.SystemColors.Window
        Me.txtExperimentator.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExperimentator.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExperimentator.Location = New System.Drawing.Point(240, 495)
        Me.txtExperimentator.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExperimentator.MaxLength = 0
        Me.txtExperimentator.Name = "txtExperimentator"
        Me.txtExperimentator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExperimentator.Size = New System.Drawing.Size(216, 26)
        Me.txtExperimentator.TabIndex = 15
        Me.txtExperimentator.Text = "Text1"
        '
        'txtSampleName
        '
        Me.txtSampleName.AcceptsReturn = True
        Me.txtSampleName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleName.Location = New System.Drawing.Point(240, 366)
        Me.txtSampleName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSampleName.MaxLength = 0
        Me.txtSampleName.Name = "txtSampleName"
        Me.txtSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleName.Size = New System.Drawing.Size(216, 26)
        Me.txtSampleName.TabIndex = 12
        Me.txtSampleName.Text = "sample"
        '
        '_txtDepth_from_1
        '
        Me._txtDepth_from_1.AcceptsReturn = True
        Me._txtDepth_from_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDepth_from_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDepth_from_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDepth_from_1.Location = New System.Drawing.Point(180, 318)
        Me._txtDepth_from_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._txtDepth_from_1.MaxLength = 0
        Me._txtDepth_from_1.Name = "_txtDepth_from_1"
        Me._txtDepth_from_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDepth_from_1.Size = New System.Drawing.Size(78, 26)
        Me._txtDepth_from_1.TabIndex = 9
        Me._txtDepth_from_1.Text = "000"
        Me._txtDepth_from_1.Visible = False
        '
        '_txtDepth_To_1
        '
        Me._txtDepth_To_1.AcceptsReturn = True
        Me._txtDepth_To_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDepth_To_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDepth_To_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDepth_To_1.Location = New System.Drawing.Point(374, 318)
        Me._txtDepth_To_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me._txtDepth_To_1.MaxLength = 0
        Me._txtDepth_To_1.Name = "_txtDepth_To_1"
        Me._txtDepth_To_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDepth_To_1.Size = New System.Drawing.Size(80, 26)
        Me._txtDepth_To_1.TabIndex = 11
        Me._txtDepth_To_1.Text = "000"
        Me._txtDepth_To_1.Visible = False
        '
        '_lblDepth_1
        '
        Me._lblDepth_1.BackColor = System.Drawing.Color.Transparent
        Me._lblDepth_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDepth_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDepth_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDepth_1.Location = New System.Drawing.Point(24, 323)
        Me._lblDepth_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblDepth_1.Name = "_lblDepth_1"
        Me._lblDepth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDepth_1.Size = New System.Drawing.Size(62, 29)
        Me._lblDepth_1.TabIndex = 38
        Me._lblDepth_1.Text = "from"
        '
        '_lblDepth_2
        '
        Me._lblDepth_2.BackColor = System.Drawing.Color.Transparent
        Me._lblDepth_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDepth_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDepth_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDepth_2.Location = New System.Drawing.Point(262, 322)
        Me._lblDepth_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblDepth_2.Name = "_lblDepth_2"
        Me._lblDepth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDepth_2.Size = New System.Drawing.Size(33, 29)
        Me._lblDepth_2.TabIndex = 37
        Me._lblDepth_2.Text = "to"
        '
        'lblDrilling_Fluid
        '
        Me.lblDrilling_Fluid.BackColor = System.Drawing.Color.Transparent
        Me.lblDrilling_Fluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDrilling_Fluid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrilling_Fluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDrilling_Fluid.Location = New System.Drawing.Point(12, 228)
        Me.lblDrilling_Fluid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDrilling_Fluid.Name = "lblDrilling_Fluid"
        Me.lblDrilling_Fluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDrilling_Fluid.Size = New System.Drawing.Size(224, 35)
        Me.lblDrilling_Fluid.TabIndex = 35
        Me.lblDrilling_Fluid.Text = "drilling fluid"
        '
        'lblFormation
        '
        Me.lblFormation.BackColor = System.Drawing.Color.Transparent
        Me.lblFormation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormation.Location = New System.Drawing.Point(12, 185)
        Me.lblFormation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFormation.Name = "lblFormation"
        Me.lblFormation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormation.Size = New System.Drawing.Size(224, 35)
        Me.lblFormation.TabIndex = 34
        Me.lblFormation.Text = "formation"
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLocation.Location = New System.Drawing.Point(12, 142)
        Me.lblLocation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLocation.Size = New System.Drawing.Size(224, 35)
        Me.lblLocation.TabIndex = 33
        Me.lblLocation.Text = "location"
        '
        'lblSeries_Reference
        '
        Me.lblSeries_Reference.BackColor = System.Drawing.Color.Transparent
        Me.lblSeries_Reference.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSeries_Reference.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeries_Reference.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeries_Reference.Location = New System.Drawing.Point(12, 55)
        Me.lblSeries_Reference.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSeries_Reference.Name = "lblSeries_Reference"
        Me.lblSeries_Reference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSeries_Reference.Size = New System.Drawing.Size(224, 35)
        Me.lblSeries_Reference.TabIndex = 32
        Me.lblSeries_Reference.Text = "Nb Reference (series)"
        '
        'lblRockType
        '
        Me.lblRockType.BackColor = System.Drawing.Color.Transparent
        Me.lblRockType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRockType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRockType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRockType.Location = New System.Drawing.Point(12, 452)
        Me.lblRockType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRockType.Name = "lblRockType"
        Me.lblRockType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRockType.Size = New System.Drawing.Size(224, 35)
        Me.lblRockType.TabIndex = 31
        Me.lblRockType.Text = "rock type"
        '
        'lblSampleNb
        '
        Me.lblSampleNb.BackColor = System.Drawing.Color.Transparent
        Me.lblSampleNb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSampleNb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleNb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSampleNb.Location = New System.Drawing.Point(12, 409)
        Me.lblSampleNb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSampleNb.Name = "lblSampleNb"
        Me.lblSampleNb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSampleNb.Size = New System.Drawing.Size(224, 35)
        Me.lblSampleNb.TabIndex = 30
        Me.lblSampleNb.Text = "sample number"
        '
        '_lblDepth_0
        '
        Me._lblDepth_0.BackColor = System.Drawing.Color.Transparent
        Me._lblDepth_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDepth_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDepth_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDepth_0.Location = New System.Drawing.Point(12, 271)
        Me._lblDepth_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblDepth_0.Name = "_lblDepth_0"
        Me._lblDepth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDepth_0.Size = New System.Drawing.Size(134, 35)
        Me._lblDepth_0.TabIndex = 29
        Me._lblDepth_0.Text = "depth (ft, in)"
        '
        'lblClient
        '
        Me.lblClient.BackColor = System.Drawing.Color.Transparent
        Me.lblClient.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClient.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClient.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblClient.Location = New System.Drawing.Point(12, 12)
        Me.lblClient.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClient.Size = New System.Drawing.Size(224, 35)
        Me.lblClient.TabIndex = 28
        Me.lblClient.Text = "company name"
        '
        'lblTypeOfRock
        '
        Me.lblTypeOfRock.BackColor = System.Drawing.Color.Transparent
        Me.lblTypeOfRock.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTypeOfRock.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTypeOfRock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTypeOfRock.Location = New System.Drawing.Point(12, 711)
        Me.lblTypeOfRock.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTypeOfRock.Name = "lblTypeOfRock"
        Me.lblTypeOfRock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTypeOfRock.Size = New System.Drawing.Size(224, 35)
        Me.lblTypeOfRock.TabIndex = 27
        Me.lblTypeOfRock.Text = "mineralogy"
        '
        'lblWell
        '
        Me.lblWell.BackColor = System.Drawing.Color.Transparent
        Me.lblWell.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWell.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWell.Location = New System.Drawing.Point(12, 98)
        Me.lblWell.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWell.Name = "lblWell"
        Me.lblWell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWell.Size = New System.Drawing.Size(224, 35)
        Me.lblWell.TabIndex = 26
        Me.lblWell.Text = "well name"
        '
        'lblCcomments
        '
        Me.lblCcomments.BackColor = System.Drawing.Color.Transparent
        Me.lblCcomments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCcomments.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCcomments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCcomments.Location = New System.Drawing.Point(12, 800)
        Me.lblCcomments.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCcomments.Name = "lblCcomments"
        Me.lblCcomments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCcomments.Size = New System.Drawing.Size(224, 26)
        Me.lblCcomments.TabIndex = 25
        Me.lblCcomments.Text = "comments:"
        '
        'lblExperimentator
        '
        Me.lblExperimentator.BackColor = System.Drawing.Color.Transparent
        Me.lblExperimentator.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExperimentator.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExperimentator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExperimentator.Location = New System.Drawing.Point(12, 495)
        Me.lblExperimentator.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblExperimentator.Name = "lblExperimentator"
        Me.lblExperimentator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExperimentator.Size = New System.Drawing.Size(224, 35)
        Me.lblExperimentator.TabIndex = 23
        Me.lblExperimentator.Text = "operator"
        '
        'lblSampleName
        '
        Me.lblSampleName.BackColor = System.Drawing.Color.Transparent
        Me.lblSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSampleName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSampleName.Location = New System.Drawing.Point(12, 366)
        Me.lblSampleName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSampleName.Name = "lblSampleName"
        Me.lblSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSampleName.Size = New System.Drawing.Size(224, 35)
        Me.lblSampleName.TabIndex = 22
        Me.lblSampleName.Text = "sample name"
        '
        'txtDate_Interpretation
        '
        Me.txtDate_Interpretation.AcceptsReturn = True
        Me.txtDate_Interpretation.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate_Interpretation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDate_Interpretation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate_Interpretation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDate_Interpretation.Location = New System.Drawing.Point(240, 582)
        Me.txtDate_Interpretation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDate_Interpretation.MaxLength = 0
        Me.txtDate_Interpretation.Name = "txtDate_Interpretation"
        Me.txtDate_Interpretation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDate_Interpretation.Size = New System.Drawing.Size(216, 26)
        Me.txtDate_Interpretation.TabIndex = 42
        Me.txtDate_Interpretation.Text = "Text1"
        '
        'lblDate_Interpretation
        '
        Me.lblDate_Interpretation.BackColor = System.Drawing.Color.Transparent
        Me.lblDate_Interpretation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate_Interpretation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate_Interpretation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate_Interpretation.Location = New System.Drawing.Point(12, 582)
        Me.lblDate_Interpretation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDate_Interpretation.Name = "lblDate_Interpretation"
        Me.lblDate_Interpretation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate_Interpretation.Size = New System.Drawing.Size(224, 35)
        Me.lblDate_Interpretation.TabIndex = 41
        Me.lblDate_Interpretation.Text = "date interpretation"
        '
        'txtApplied_Stress
        '
        Me.txtApplied_Stress.AcceptsReturn = True
        Me.txtApplied_Stress.BackColor = System.Drawing.SystemColors.Window
        Me.txtApplied_Stress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtApplied_Stress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplied_Stress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtApplied_Stress.Location = New System.Drawing.Point(208, 625)
        Me.txtApplied_Stress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtApplied_Stress.MaxLength = 0
        Me.txtApplied_Stress.Name = "txtApplied_Stress"
        Me.txtApplied_Stress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApplied_Stress.Size = New System.Drawing.Size(128, 26)
        Me.txtApplied_Stress.TabIndex = 44
        Me.txtApplied_Stress.Text = "Text1"
        '
        'lblApplied_Stress
        '
        Me.lblApplied_Stress.BackColor = System.Drawing.Color.Transparent
        Me.lblApplied_Stress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblApplied_Stress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplied_Stress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblApplied_Stress.Location = New System.Drawing.Point(12, 625)
        Me.lblApplied_Stress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblApplied_Stress.Name = "lblApplied_Stress"
        Me.lblApplied_Stress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblApplied_Stress.Size = New System.Drawing.Size(224, 35)
        Me.lblApplied_Stress.TabIndex = 43
        Me.lblApplied_Stress.Text = "applied stress"
        '
        'txtExp_Temp
        '
        Me.txtExp_Temp.AcceptsReturn = True
        Me.txtExp_Temp.BackColor = System.Drawing.SystemColors.Window
        Me.txtExp_Temp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExp_Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExp_Temp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExp_Temp.Location = New System.Drawing.Point(208, 668)
        Me.txtExp_Temp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExp_Temp.MaxLength = 0
        Me.txtExp_Temp.Name = "txtExp_Temp"
        Me.txtExp_Temp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExp_Temp.Size = New System.Drawing.Size(128, 26)
        Me.txtExp_Temp.TabIndex = 46
        Me.txtExp_Temp.Text = "Text1"
        '
        'cboApplied_Stress
        '
        Me.cboApplied_Stress.BackColor = System.Drawing.SystemColors.Window
        Me.cboApplied_Stress.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboApplied_Stress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboApplied_Stress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboApplied_Stress.Items.AddRange(New Object() {"psi", "bar", "kPa", "MPa"})
        Me.cboApplied_Stress.Location = New System.Drawing.Point(348, 625)
        Me.cboApplied_Stress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboApplied_Stress.Name = "cboApplied_Stress"
        Me.cboApplied_Stress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboApplied_Stress.Size = New System.Drawing.Size(108, 28)
        Me.cboApplied_Stress.TabIndex = 47
        '
        'cboExp_Temp
        '
        Me.cboExp_Temp.BackColor = System.Drawing.SystemColors.Window
        Me.cboExp_Temp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboExp_Temp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExp_Temp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboExp_Temp.Items.AddRange(New Object() {"Celsius", "Farenheit", "Kelvin", "Rankine"})
        Me.cboExp_Temp.Location = New System.Drawing.Point(348, 666)
        Me.cboExp_Temp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cboExp_Temp.Name = "cboExp_Temp"
        Me.cboExp_Temp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboExp_Temp.Size = New System.Drawing.Size(108, 28)
        Me.cboExp_Temp.TabIndex = 48
        '
        'frmGEN_Infos
        '
        Me.AcceptButton = Me.cmdCalculate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(468, 994)
        Me.Controls.Add(Me.cboExp_Temp)
        Me.Controls.Add(Me.cboApplied_Stress)
        Me.Controls.Add(Me.txtExp_Temp)
        Me.Controls.Add(Me.lblExp_Temp)
        Me.Controls.Add(Me.txtApplied_Stress)
        Me.Controls.Add(Me.lblApplied_Stress)
        Me.Controls.Add(Me.txtDate_Interpretation)
        Me.Controls.Add(Me.lblDate_Interpretation)
        Me.Controls.Add(Me._txtDepth_To_0)
        Me.Controls.Add(Me._txtDepth_from_0)
        Me.Controls.Add(Me.txtDepth_Type)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cboUnit_Depth)
        Me.Controls.Add(Me.txtTypeOfRock)
        Me.Controls.Add(Me.txtDrilling_Fluid)
        Me.Controls.Add(Me.txtFormation)
        Me.Controls.Add(Me.txtlocation)
        Me.Controls.Add(Me.txtSeries_Reference)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.txtRockType)
        Me.Controls.Add(Me.txtSampleNb)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.checkDoublePorosity)
        Me.Controls.Add(Me.checkUnconsolidated)
        Me.Controls.Add(Me.txtWell)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.txtDate_Experiment)
        Me.Controls.Add(Me.txtExperimentator)
        Me.Controls.Add(Me.txtSampleName)
        Me.Controls.Add(Me._txtDepth_from_1)
        Me.Controls.Add(Me._txtDepth_To_1)
        Me.Controls.Add(Me._lblDepth_1)
        Me.Controls.Add(Me._lblDepth_2)
        Me.Controls.Add(Me.lblDrilling_Fluid)
        Me.Controls.Add(Me.lblFormation)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lblSeries_Reference)
        Me.Controls.Add(Me.lblRockType)
        Me.Controls.Add(Me.lblSampleNb)
        Me.Controls.Add(Me._lblDepth_0)
        Me.Controls.Add(Me.lblClient)
        Me.Controls.Add(Me.lblTypeOfRock)
        Me.Controls.Add(Me.lblWell)
        Me.Controls.Add(Me.lblCcomments)
        Me.Controls.Add(Me.lblDate_Experiment)
        Me.Controls.Add(Me.lblExperimentator)
        Me.Controls.Add(Me.lblSampleName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Infos"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "1"
        Me.Text = "General Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
