<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPDOS_Parameters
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
    Public WithEvents CheckPtheoOnGraph As System.Windows.Forms.CheckBox
    Public WithEvents txtP_Eq_Theo As System.Windows.Forms.TextBox
    Public WithEvents txtP_Init_Theo As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_P_Eq_Theo As System.Windows.Forms.ComboBox
    Public WithEvents cboUnit_P_Init_Theo As System.Windows.Forms.ComboBox
    Public WithEvents LblP_Init_Theo As System.Windows.Forms.Label
    Public WithEvents LblP_Eq_Theo As System.Windows.Forms.Label
    Public WithEvents FrameValeursTheoriques As System.Windows.Forms.GroupBox
    Public WithEvents txtPatm As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Patm As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents frameVolume As System.Windows.Forms.GroupBox
    Public WithEvents txtFillling_density As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_FillingDensity As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents FrameMass_filling As System.Windows.Forms.GroupBox
    Public WithEvents cboUnit_Optim_Borne As System.Windows.Forms.ComboBox
    Public WithEvents txtOptimParamBorne As System.Windows.Forms.TextBox
    Public WithEvents CheckOptim_Borne As System.Windows.Forms.CheckBox
    Public WithEvents txtPDOS_Opt_Borne_Max As System.Windows.Forms.TextBox
    Public WithEvents txtPDOS_Opt_Borne_Min As System.Windows.Forms.TextBox
    Public WithEvents _LblOptmParamBorne_1 As System.Windows.Forms.Label
    Public WithEvents _LblOptmParamBorne_0 As System.Windows.Forms.Label
    Public WithEvents FrameOptim As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents txtPDOS_precision As System.Windows.Forms.TextBox
    Public WithEvents LblPDOS_precision As System.Windows.Forms.Label
    Public WithEvents FrameAccuracy As System.Windows.Forms.GroupBox
    Public WithEvents checkLogScale As System.Windows.Forms.CheckBox
    Public WithEvents txtBase As System.Windows.Forms.TextBox
    Public WithEvents ChecklogScale_reverse As System.Windows.Forms.CheckBox
    Public WithEvents txtNbSimPts As System.Windows.Forms.TextBox
    Public WithEvents CheckShowPdosSimCurve As System.Windows.Forms.CheckBox
    Public WithEvents lblBase As System.Windows.Forms.Label
    Public WithEvents lblNbSimPts As System.Windows.Forms.Label
    Public WithEvents FrameOutput As System.Windows.Forms.GroupBox
    Public WithEvents CheckAutoDt As System.Windows.Forms.CheckBox
    Public WithEvents txtPDOS_dtmax As System.Windows.Forms.TextBox
    Public WithEvents txtPDOS_dtmin As System.Windows.Forms.TextBox
    Public WithEvents Lbl_dtmax As System.Windows.Forms.Label
    Public WithEvents Lbl_Dtmin As System.Windows.Forms.Label
    Public WithEvents Frame_Dt As System.Windows.Forms.GroupBox
    Public WithEvents cboPressure_InitFrom As System.Windows.Forms.ComboBox
    Public WithEvents cboUnit_Pressure_Init As System.Windows.Forms.ComboBox
    Public WithEvents txtPressure_Init As System.Windows.Forms.TextBox
    Public WithEvents FramePressure_Init As System.Windows.Forms.GroupBox
    Public WithEvents CheckDuration As System.Windows.Forms.CheckBox
    Public WithEvents cboUnit_Duration As System.Windows.Forms.ComboBox
    Public WithEvents txtDuration As System.Windows.Forms.TextBox
    Public WithEvents FrameDuration As System.Windows.Forms.GroupBox
    Public WithEvents txtNbmaille_y As System.Windows.Forms.TextBox
    Public WithEvents txtNbmaille_z As System.Windows.Forms.TextBox
    Public WithEvents txtNbmaille_r As System.Windows.Forms.TextBox
    Public WithEvents LblNbMailleRecommended As System.Windows.Forms.Label
    Public WithEvents LblNbmaille_y As System.Windows.Forms.Label
    Public WithEvents LblNbmaille_r As System.Windows.Forms.Label
    Public WithEvents LblNbmaille_z As System.Windows.Forms.Label
    Public WithEvents LblNbmaille As System.Windows.Forms.Label
    Public WithEvents FrameNbmaille As System.Windows.Forms.GroupBox
    Public WithEvents FrameSimul As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameValeursTheoriques = New System.Windows.Forms.GroupBox()
        Me.CheckPtheoOnGraph = New System.Windows.Forms.CheckBox()
        Me.txtP_Eq_Theo = New System.Windows.Forms.TextBox()
        Me.txtP_Init_Theo = New System.Windows.Forms.TextBox()
        Me.cboUnit_P_Eq_Theo = New System.Windows.Forms.ComboBox()
        Me.cboUnit_P_Init_Theo = New System.Windows.Forms.ComboBox()
        Me.LblP_Init_Theo = New System.Windows.Forms.Label()
        Me.LblP_Eq_Theo = New System.Windows.Forms.Label()
        Me.frameVolume = New System.Windows.Forms.GroupBox()
        Me.txtPatm = New System.Windows.Forms.TextBox()
        Me.cboUnit_Patm = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FrameMass_filling = New System.Windows.Forms.GroupBox()
        Me.txtFillling_density = New System.Windows.Forms.TextBox()
        Me.cboUnit_FillingDensity = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FrameOptim = New System.Windows.Forms.GroupBox()
        Me.cboUnit_Optim_Borne = New System.Windows.Forms.ComboBox()
        Me.txtOptimParamBorne = New System.Windows.Forms.TextBox()
        Me.CheckOptim_Borne = New System.Windows.Forms.CheckBox()
        Me.txtPDOS_Opt_Borne_Max = New System.Windows.Forms.TextBox()
        Me.txtPDOS_Opt_Borne_Min = New System.Windows.Forms.TextBox()
        Me._LblOptmParamBorne_1 = New System.Windows.Forms.Label()
        Me._LblOptmParamBorne_0 = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.FrameSimul = New System.Windows.Forms.GroupBox()
        Me.FrameAccuracy = New System.Windows.Forms.GroupBox()
        Me.txtPDOS_precision = New System.Windows.Forms.TextBox()
        Me.LblPDOS_precision = New System.Windows.Forms.Label()
        Me.FrameOutput = New System.Windows.Forms.GroupBox()
        Me.checkLogScale = New System.Windows.Forms.CheckBox()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.ChecklogScale_reverse = New System.Windows.Forms.CheckBox()
        Me.txtNbSimPts = New System.Windows.Forms.TextBox()
        Me.CheckShowPdosSimCurve = New System.Windows.Forms.CheckBox()
        Me.lblBase = New System.Windows.Forms.Label()
        Me.lblNbSimPts = New System.Windows.Forms.Label()
        Me.Frame_Dt = New System.Windows.Forms.GroupBox()
        Me.CheckAutoDt = New System.Windows.Forms.CheckBox()
        Me.txtPDOS_dtmax = New System.Windows.Forms.TextBox()
        Me.txtPDOS_dtmin = New System.Windows.Forms.TextBox()
        Me.Lbl_dtmax = New System.Windows.Forms.Label()
        Me.Lbl_Dtmin = New System.Windows.Forms.Label()
        Me.FramePressure_Init = New System.Windows.Forms.GroupBox()
        Me.cboPressure_InitFrom = New System.Windows.Forms.ComboBox()
        Me.cboUnit_Pressure_Init = New System.Windows.Forms.ComboBox()
        Me.txtPressure_Init = New System.Windows.Forms.TextBox()
        Me.FrameDuration = New System.Windows.Forms.GroupBox()
        Me.CheckDuration = New System.Windows.Forms.CheckBox()
        Me.cboUnit_Duration = New System.Windows.Forms.ComboBox()
        Me.txtDuration = New System.Windows.Forms.TextBox()
        Me.FrameNbmaille = New System.Windows.Forms.GroupBox()
        Me.txtNbmaille_y = New System.Windows.Forms.TextBox()
        Me.txtNbmaille_z = New System.Windows.Forms.TextBox()
        Me.txtNbmaille_r = New System.Windows.Forms.TextBox()
        Me.LblNbMailleRecommended = New System.Windows.Forms.Label()
        Me.LblNbmaille_y = New System.Windows.Forms.Label()
        Me.LblNbmaille_r = New System.Windows.Forms.Label()
        Me.LblNbmaille_z = New System.Windows.Forms.Label()
        Me.LblNbmaille = New System.Windows.Forms.Label()
        Me.FrameValeursTheoriques.SuspendLayout()
        Me.frameVolume.SuspendLayout()
        Me.FrameMass_filling.SuspendLayout()
        Me.FrameOptim.SuspendLayout()
        Me.FrameSimul.SuspendLayout()
        Me.FrameAccuracy.SuspendLayout()
        Me.FrameOutput.SuspendLayout()
        Me.Frame_Dt.SuspendLayout()
        Me.FramePressure_Init.SuspendLayout()
        Me.FrameDuration.SuspendLayout()
        Me.FrameNbmaille.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameValeursTheoriques
        '
        Me.FrameValeursTheoriques.BackColor = System.Drawing.SystemColors.Control
        Me.FrameValeursTheoriques.Controls.Add(Me.CheckPtheoOnGraph)
        Me.FrameValeursTheoriques.Controls.Add(Me.txtP_Eq_Theo)
        Me.FrameValeursTheoriques.Controls.Add(Me.txtP_Init_Theo)
        Me.FrameValeursTheoriques.Controls.Add(Me.cboUnit_P_Eq_Theo)
        Me.FrameValeursTheoriques.Controls.Add(Me.cboUnit_P_Init_Theo)
        Me.FrameValeursTheoriques.Controls.Add(Me.LblP_Init_Theo)
        Me.FrameValeursTheoriques.Controls.Add(Me.LblP_Eq_Theo)
        Me.FrameValeursTheoriques.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameValeursTheoriques.Location = New System.Drawing.Point(8, 0)
        Me.FrameValeursTheoriques.Name = "FrameValeursTheoriques"
        Me.FrameValeursTheoriques.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameValeursTheoriques.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameValeursTheoriques.Size = New System.Drawing.Size(241, 81)
        Me.FrameValeursTheoriques.TabIndex = 0
        Me.FrameValeursTheoriques.TabStop = False
        Me.FrameValeursTheoriques.Text = "Theoritical pressures (relative)"
        '
        'CheckPtheoOnGraph
        '
        Me.CheckPtheoOnGraph.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPtheoOnGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPtheoOnGraph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPtheoOnGraph.Location = New System.Drawing.Point(8, 60)
        Me.CheckPtheoOnGraph.Name = "CheckPtheoOnGraph"
        Me.CheckPtheoOnGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPtheoOnGraph.Size = New System.Drawing.Size(209, 17)
        Me.CheckPtheoOnGraph.TabIndex = 7
        Me.CheckPtheoOnGraph.Text = "on graph edited pressure"
        Me.CheckPtheoOnGraph.UseVisualStyleBackColor = False
        '
        'txtP_Eq_Theo
        '
        Me.txtP_Eq_Theo.AcceptsReturn = True
        Me.txtP_Eq_Theo.BackColor = System.Drawing.SystemColors.Control
        Me.txtP_Eq_Theo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP_Eq_Theo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP_Eq_Theo.Location = New System.Drawing.Point(104, 38)
        Me.txtP_Eq_Theo.MaxLength = 0
        Me.txtP_Eq_Theo.Name = "txtP_Eq_Theo"
        Me.txtP_Eq_Theo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP_Eq_Theo.Size = New System.Drawing.Size(57, 20)
        Me.txtP_Eq_Theo.TabIndex = 4
        Me.txtP_Eq_Theo.TabStop = False
        Me.txtP_Eq_Theo.Text = "Text1"
        '
        'txtP_Init_Theo
        '
        Me.txtP_Init_Theo.AcceptsReturn = True
        Me.txtP_Init_Theo.BackColor = System.Drawing.SystemColors.Control
        Me.txtP_Init_Theo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtP_Init_Theo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtP_Init_Theo.Location = New System.Drawing.Point(104, 17)
        Me.txtP_Init_Theo.MaxLength = 0
        Me.txtP_Init_Theo.Name = "txtP_Init_Theo"
        Me.txtP_Init_Theo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtP_Init_Theo.Size = New System.Drawing.Size(57, 20)
        Me.txtP_Init_Theo.TabIndex = 2
        Me.txtP_Init_Theo.TabStop = False
        Me.txtP_Init_Theo.Text = "Text1"
        '
        'cboUnit_P_Eq_Theo
        '
        Me.cboUnit_P_Eq_Theo.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_P_Eq_Theo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_P_Eq_Theo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_P_Eq_Theo.Location = New System.Drawing.Point(168, 37)
        Me.cboUnit_P_Eq_Theo.Name = "cboUnit_P_Eq_Theo"
        Me.cboUnit_P_Eq_Theo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_P_Eq_Theo.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_P_Eq_Theo.TabIndex = 6
        Me.cboUnit_P_Eq_Theo.Text = "cboUnit_Pressure_Init"
        '
        'cboUnit_P_Init_Theo
        '
        Me.cboUnit_P_Init_Theo.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_P_Init_Theo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_P_Init_Theo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_P_Init_Theo.Location = New System.Drawing.Point(168, 16)
        Me.cboUnit_P_Init_Theo.Name = "cboUnit_P_Init_Theo"
        Me.cboUnit_P_Init_Theo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_P_Init_Theo.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_P_Init_Theo.TabIndex = 3
        Me.cboUnit_P_Init_Theo.Text = "cboUnit_Pressure_Init"
        '
        'LblP_Init_Theo
        '
        Me.LblP_Init_Theo.AutoSize = True
        Me.LblP_Init_Theo.BackColor = System.Drawing.SystemColors.Control
        Me.LblP_Init_Theo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblP_Init_Theo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblP_Init_Theo.Location = New System.Drawing.Point(5, 18)
        Me.LblP_Init_Theo.Name = "LblP_Init_Theo"
        Me.LblP_Init_Theo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblP_Init_Theo.Size = New System.Drawing.Size(75, 13)
        Me.LblP_Init_Theo.TabIndex = 1
        Me.LblP_Init_Theo.Text = "Initial Pressure"
        '
        'LblP_Eq_Theo
        '
        Me.LblP_Eq_Theo.AutoSize = True
        Me.LblP_Eq_Theo.BackColor = System.Drawing.SystemColors.Control
        Me.LblP_Eq_Theo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblP_Eq_Theo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblP_Eq_Theo.Location = New System.Drawing.Point(4, 39)
        Me.LblP_Eq_Theo.Name = "LblP_Eq_Theo"
        Me.LblP_Eq_Theo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblP_Eq_Theo.Size = New System.Drawing.Size(101, 13)
        Me.LblP_Eq_Theo.TabIndex = 5
        Me.LblP_Eq_Theo.Text = "Equilibrium Pressure"
        '
        'frameVolume
        '
        Me.frameVolume.BackColor = System.Drawing.SystemColors.Control
        Me.frameVolume.Controls.Add(Me.txtPatm)
        Me.frameVolume.Controls.Add(Me.cboUnit_Patm)
        Me.frameVolume.Controls.Add(Me.Label3)
        Me.frameVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameVolume.Location = New System.Drawing.Point(8, 136)
        Me.frameVolume.Name = "frameVolume"
        Me.frameVolume.Padding = New System.Windows.Forms.Padding(0)
        Me.frameVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameVolume.Size = New System.Drawing.Size(241, 41)
        Me.frameVolume.TabIndex = 12
        Me.frameVolume.TabStop = False
        '
        'txtPatm
        '
        Me.txtPatm.AcceptsReturn = True
        Me.txtPatm.BackColor = System.Drawing.SystemColors.Window
        Me.txtPatm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPatm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPatm.Location = New System.Drawing.Point(88, 16)
        Me.txtPatm.MaxLength = 0
        Me.txtPatm.Name = "txtPatm"
        Me.txtPatm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPatm.Size = New System.Drawing.Size(65, 20)
        Me.txtPatm.TabIndex = 14
        '
        'cboUnit_Patm
        '
        Me.cboUnit_Patm.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Patm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Patm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Patm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Patm.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnit_Patm.Location = New System.Drawing.Point(160, 16)
        Me.cboUnit_Patm.Name = "cboUnit_Patm"
        Me.cboUnit_Patm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Patm.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Patm.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Patm (abs)"
        '
        'FrameMass_filling
        '
        Me.FrameMass_filling.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMass_filling.Controls.Add(Me.txtFillling_density)
        Me.FrameMass_filling.Controls.Add(Me.cboUnit_FillingDensity)
        Me.FrameMass_filling.Controls.Add(Me.Label2)
        Me.FrameMass_filling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMass_filling.Location = New System.Drawing.Point(8, 88)
        Me.FrameMass_filling.Name = "FrameMass_filling"
        Me.FrameMass_filling.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMass_filling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMass_filling.Size = New System.Drawing.Size(241, 48)
        Me.FrameMass_filling.TabIndex = 8
        Me.FrameMass_filling.TabStop = False
        Me.FrameMass_filling.Text = """Glass beads"""
        '
        'txtFillling_density
        '
        Me.txtFillling_density.AcceptsReturn = True
        Me.txtFillling_density.BackColor = System.Drawing.SystemColors.Window
        Me.txtFillling_density.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFillling_density.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFillling_density.Location = New System.Drawing.Point(104, 16)
        Me.txtFillling_density.MaxLength = 0
        Me.txtFillling_density.Name = "txtFillling_density"
        Me.txtFillling_density.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFillling_density.Size = New System.Drawing.Size(49, 20)
        Me.txtFillling_density.TabIndex = 10
        Me.txtFillling_density.Text = "Text1"
        '
        'cboUnit_FillingDensity
        '
        Me.cboUnit_FillingDensity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_FillingDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_FillingDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_FillingDensity.Location = New System.Drawing.Point(160, 16)
        Me.cboUnit_FillingDensity.Name = "cboUnit_FillingDensity"
        Me.cboUnit_FillingDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_FillingDensity.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_FillingDensity.TabIndex = 11
        Me.cboUnit_FillingDensity.Text = "cboUnit_Optim_Borne"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 33)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "filling material density"
        '
        'FrameOptim
        '
        Me.FrameOptim.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptim.Controls.Add(Me.cboUnit_Optim_Borne)
        Me.FrameOptim.Controls.Add(Me.txtOptimParamBorne)
        Me.FrameOptim.Controls.Add(Me.CheckOptim_Borne)
        Me.FrameOptim.Controls.Add(Me.txtPDOS_Opt_Borne_Max)
        Me.FrameOptim.Controls.Add(Me.txtPDOS_Opt_Borne_Min)
        Me.FrameOptim.Controls.Add(Me._LblOptmParamBorne_1)
        Me.FrameOptim.Controls.Add(Me._LblOptmParamBorne_0)
        Me.FrameOptim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOptim.Location = New System.Drawing.Point(8, 520)
        Me.FrameOptim.Name = "FrameOptim"
        Me.FrameOptim.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOptim.Size = New System.Drawing.Size(241, 105)
        Me.FrameOptim.TabIndex = 52
        Me.FrameOptim.TabStop = False
        Me.FrameOptim.Text = "Optimization"
        '
        'cboUnit_Optim_Borne
        '
        Me.cboUnit_Optim_Borne.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Optim_Borne.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Optim_Borne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Optim_Borne.Location = New System.Drawing.Point(157, 36)
        Me.cboUnit_Optim_Borne.Name = "cboUnit_Optim_Borne"
        Me.cboUnit_Optim_Borne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Optim_Borne.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Optim_Borne.TabIndex = 56
        Me.cboUnit_Optim_Borne.Text = "cboUnit_Optim_Borne"
        '
        'txtOptimParamBorne
        '
        Me.txtOptimParamBorne.AcceptsReturn = True
        Me.txtOptimParamBorne.BackColor = System.Drawing.SystemColors.Window
        Me.txtOptimParamBorne.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOptimParamBorne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptimParamBorne.Location = New System.Drawing.Point(170, 63)
        Me.txtOptimParamBorne.MaxLength = 0
        Me.txtOptimParamBorne.Name = "txtOptimParamBorne"
        Me.txtOptimParamBorne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOptimParamBorne.Size = New System.Drawing.Size(41, 20)
        Me.txtOptimParamBorne.TabIndex = 57
        Me.txtOptimParamBorne.Text = "Text1"
        '
        'CheckOptim_Borne
        '
        Me.CheckOptim_Borne.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOptim_Borne.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOptim_Borne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOptim_Borne.Location = New System.Drawing.Point(8, 16)
        Me.CheckOptim_Borne.Name = "CheckOptim_Borne"
        Me.CheckOptim_Borne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOptim_Borne.Size = New System.Drawing.Size(201, 17)
        Me.CheckOptim_Borne.TabIndex = 53
        Me.CheckOptim_Borne.Text = "cost function calculation time interval"
        Me.CheckOptim_Borne.UseVisualStyleBackColor = False
        '
        'txtPDOS_Opt_Borne_Max
        '
        Me.txtPDOS_Opt_Borne_Max.AcceptsReturn = True
        Me.txtPDOS_Opt_Borne_Max.BackColor = System.Drawing.SystemColors.Window
        Me.txtPDOS_Opt_Borne_Max.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPDOS_Opt_Borne_Max.Enabled = False
        Me.txtPDOS_Opt_Borne_Max.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPDOS_Opt_Borne_Max.Location = New System.Drawing.Point(93, 36)
        Me.txtPDOS_Opt_Borne_Max.MaxLength = 0
        Me.txtPDOS_Opt_Borne_Max.Name = "txtPDOS_Opt_Borne_Max"
        Me.txtPDOS_Opt_Borne_Max.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPDOS_Opt_Borne_Max.Size = New System.Drawing.Size(49, 20)
        Me.txtPDOS_Opt_Borne_Max.TabIndex = 55
        Me.txtPDOS_Opt_Borne_Max.Text = "Text1"
        '
        'txtPDOS_Opt_Borne_Min
        '
        Me.txtPDOS_Opt_Borne_Min.AcceptsReturn = True
        Me.txtPDOS_Opt_Borne_Min.BackColor = System.Drawing.SystemColors.Window
        Me.txtPDOS_Opt_Borne_Min.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPDOS_Opt_Borne_Min.Enabled = False
        Me.txtPDOS_Opt_Borne_Min.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPDOS_Opt_Borne_Min.Location = New System.Drawing.Point(21, 36)
        Me.txtPDOS_Opt_Borne_Min.MaxLength = 0
        Me.txtPDOS_Opt_Borne_Min.Name = "txtPDOS_Opt_Borne_Min"
        Me.txtPDOS_Opt_Borne_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPDOS_Opt_Borne_Min.Size = New System.Drawing.Size(49, 20)
        Me.txtPDOS_Opt_Borne_Min.TabIndex = 54
        Me.txtPDOS_Opt_Borne_Min.Text = "Text1"
        '
        '_LblOptmParamBorne_1
        '
        Me._LblOptmParamBorne_1.AutoSize = True
        Me._LblOptmParamBorne_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblOptmParamBorne_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblOptmParamBorne_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblOptmParamBorne_1.Location = New System.Drawing.Point(8, 80)
        Me._LblOptmParamBorne_1.Name = "_LblOptmParamBorne_1"
        Me._LblOptmParamBorne_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblOptmParamBorne_1.Size = New System.Drawing.Size(104, 13)
        Me._LblOptmParamBorne_1.TabIndex = 59
        Me._LblOptmParamBorne_1.Text = "times the initial value"
        '
        '_LblOptmParamBorne_0
        '
        Me._LblOptmParamBorne_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblOptmParamBorne_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblOptmParamBorne_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LblOptmParamBorne_0.Location = New System.Drawing.Point(8, 64)
        Me._LblOptmParamBorne_0.Name = "_LblOptmParamBorne_0"
        Me._LblOptmParamBorne_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblOptmParamBorne_0.Size = New System.Drawing.Size(161, 17)
        Me._LblOptmParamBorne_0.TabIndex = 58
        Me._LblOptmParamBorne_0.Text = "Parameters will vary more or less"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(344, 280)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(121, 57)
        Me.cmdValidate.TabIndex = 51
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "Validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'FrameSimul
        '
        Me.FrameSimul.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSimul.Controls.Add(Me.FrameAccuracy)
        Me.FrameSimul.Controls.Add(Me.FrameOutput)
        Me.FrameSimul.Controls.Add(Me.Frame_Dt)
        Me.FrameSimul.Controls.Add(Me.FramePressure_Init)
        Me.FrameSimul.Controls.Add(Me.FrameDuration)
        Me.FrameSimul.Controls.Add(Me.FrameNbmaille)
        Me.FrameSimul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSimul.Location = New System.Drawing.Point(8, 176)
        Me.FrameSimul.Name = "FrameSimul"
        Me.FrameSimul.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSimul.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSimul.Size = New System.Drawing.Size(241, 337)
        Me.FrameSimul.TabIndex = 16
        Me.FrameSimul.TabStop = False
        Me.FrameSimul.Text = "Simulation"
        '
        'FrameAccuracy
        '
        Me.FrameAccuracy.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAccuracy.Controls.Add(Me.txtPDOS_precision)
        Me.FrameAccuracy.Controls.Add(Me.LblPDOS_precision)
        Me.FrameAccuracy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAccuracy.Location = New System.Drawing.Point(8, 129)
        Me.FrameAccuracy.Name = "FrameAccuracy"
        Me.FrameAccuracy.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameAccuracy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameAccuracy.Size = New System.Drawing.Size(225, 33)
        Me.FrameAccuracy.TabIndex = 32
        Me.FrameAccuracy.TabStop = False
        '
        'txtPDOS_precision
        '
        Me.txtPDOS_precision.AcceptsReturn = True
        Me.txtPDOS_precision.BackColor = System.Drawing.SystemColors.Window
        Me.txtPDOS_precision.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPDOS_precision.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPDOS_precision.Location = New System.Drawing.Point(120, 10)
        Me.txtPDOS_precision.MaxLength = 0
        Me.txtPDOS_precision.Name = "txtPDOS_precision"
        Me.txtPDOS_precision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPDOS_precision.Size = New System.Drawing.Size(57, 20)
        Me.txtPDOS_precision.TabIndex = 34
        Me.txtPDOS_precision.Text = "0.0001"
        '
        'LblPDOS_precision
        '
        Me.LblPDOS_precision.BackColor = System.Drawing.Color.Transparent
        Me.LblPDOS_precision.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPDOS_precision.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPDOS_precision.Location = New System.Drawing.Point(8, 11)
        Me.LblPDOS_precision.Name = "LblPDOS_precision"
        Me.LblPDOS_precision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPDOS_precision.Size = New System.Drawing.Size(105, 17)
        Me.LblPDOS_precision.TabIndex = 33
        Me.LblPDOS_precision.Text = "Simulation Accuracy"
        '
        'FrameOutput
        '
        Me.FrameOutput.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOutput.Controls.Add(Me.checkLogScale)
        Me.FrameOutput.Controls.Add(Me.txtBase)
        Me.FrameOutput.Controls.Add(Me.ChecklogScale_reverse)
        Me.FrameOutput.Controls.Add(Me.txtNbSimPts)
        Me.FrameOutput.Controls.Add(Me.CheckShowPdosSimCurve)
        Me.FrameOutput.Controls.Add(Me.lblBase)
        Me.FrameOutput.Controls.Add(Me.lblNbSimPts)
        Me.FrameOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOutput.Location = New System.Drawing.Point(8, 248)
        Me.FrameOutput.Name = "FrameOutput"
        Me.FrameOutput.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOutput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOutput.Size = New System.Drawing.Size(225, 81)
        Me.FrameOutput.TabIndex = 43
        Me.FrameOutput.TabStop = False
        Me.FrameOutput.Text = "Output points"
        '
        'checkLogScale
        '
        Me.checkLogScale.AutoSize = True
        Me.checkLogScale.BackColor = System.Drawing.SystemColors.Control
        Me.checkLogScale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkLogScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkLogScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkLogScale.Location = New System.Drawing.Point(21, 40)
        Me.checkLogScale.Name = "checkLogScale"
        Me.checkLogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkLogScale.Size = New System.Drawing.Size(68, 17)
        Me.checkLogScale.TabIndex = 48
        Me.checkLogScale.Text = "log scale"
        Me.checkLogScale.UseVisualStyleBackColor = False
        '
        'txtBase
        '
        Me.txtBase.AcceptsReturn = True
        Me.txtBase.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase.Location = New System.Drawing.Point(160, 15)
        Me.txtBase.MaxLength = 0
        Me.txtBase.Name = "txtBase"
        Me.txtBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase.Size = New System.Drawing.Size(41, 20)
        Me.txtBase.TabIndex = 46
        Me.txtBase.Text = "2"
        '
        'ChecklogScale_reverse
        '
        Me.ChecklogScale_reverse.AutoSize = True
        Me.ChecklogScale_reverse.BackColor = System.Drawing.SystemColors.Control
        Me.ChecklogScale_reverse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChecklogScale_reverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChecklogScale_reverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChecklogScale_reverse.Location = New System.Drawing.Point(109, 40)
        Me.ChecklogScale_reverse.Name = "ChecklogScale_reverse"
        Me.ChecklogScale_reverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChecklogScale_reverse.Size = New System.Drawing.Size(61, 17)
        Me.ChecklogScale_reverse.TabIndex = 49
        Me.ChecklogScale_reverse.Text = "reverse"
        Me.ChecklogScale_reverse.UseVisualStyleBackColor = False
        '
        'txtNbSimPts
        '
        Me.txtNbSimPts.AcceptsReturn = True
        Me.txtNbSimPts.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbSimPts.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbSimPts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbSimPts.Location = New System.Drawing.Point(58, 15)
        Me.txtNbSimPts.MaxLength = 0
        Me.txtNbSimPts.Name = "txtNbSimPts"
        Me.txtNbSimPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbSimPts.Size = New System.Drawing.Size(41, 20)
        Me.txtNbSimPts.TabIndex = 45
        Me.txtNbSimPts.Text = "Text1"
        '
        'CheckShowPdosSimCurve
        '
        Me.CheckShowPdosSimCurve.AutoSize = True
        Me.CheckShowPdosSimCurve.BackColor = System.Drawing.SystemColors.Control
        Me.CheckShowPdosSimCurve.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckShowPdosSimCurve.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckShowPdosSimCurve.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckShowPdosSimCurve.Location = New System.Drawing.Point(8, 60)
        Me.CheckShowPdosSimCurve.Name = "CheckShowPdosSimCurve"
        Me.CheckShowPdosSimCurve.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckShowPdosSimCurve.Size = New System.Drawing.Size(182, 17)
        Me.CheckShowPdosSimCurve.TabIndex = 50
        Me.CheckShowPdosSimCurve.Text = "Show curve during the simulation"
        Me.CheckShowPdosSimCurve.UseVisualStyleBackColor = False
        '
        'lblBase
        '
        Me.lblBase.BackColor = System.Drawing.Color.Transparent
        Me.lblBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase.Location = New System.Drawing.Point(128, 16)
        Me.lblBase.Name = "lblBase"
        Me.lblBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase.Size = New System.Drawing.Size(33, 17)
        Me.lblBase.TabIndex = 47
        Me.lblBase.Text = "base"
        '
        'lblNbSimPts
        '
        Me.lblNbSimPts.AutoSize = True
        Me.lblNbSimPts.BackColor = System.Drawing.SystemColors.Control
        Me.lblNbSimPts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNbSimPts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNbSimPts.Location = New System.Drawing.Point(9, 18)
        Me.lblNbSimPts.Name = "lblNbSimPts"
        Me.lblNbSimPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNbSimPts.Size = New System.Drawing.Size(44, 13)
        Me.lblNbSimPts.TabIndex = 44
        Me.lblNbSimPts.Text = "Number"
        '
        'Frame_Dt
        '
        Me.Frame_Dt.BackColor = System.Drawing.SystemColors.Control
        Me.Frame_Dt.Controls.Add(Me.CheckAutoDt)
        Me.Frame_Dt.Controls.Add(Me.txtPDOS_dtmax)
        Me.Frame_Dt.Controls.Add(Me.txtPDOS_dtmin)
        Me.Frame_Dt.Controls.Add(Me.Lbl_dtmax)
        Me.Frame_Dt.Controls.Add(Me.Lbl_Dtmin)
        Me.Frame_Dt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame_Dt.Location = New System.Drawing.Point(8, 77)
        Me.Frame_Dt.Name = "Frame_Dt"
        Me.Frame_Dt.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame_Dt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame_Dt.Size = New System.Drawing.Size(225, 53)
        Me.Frame_Dt.TabIndex = 26
        Me.Frame_Dt.TabStop = False
        Me.Frame_Dt.Text = "dt"
        '
        'CheckAutoDt
        '
        Me.CheckAutoDt.AutoSize = True
        Me.CheckAutoDt.BackColor = System.Drawing.SystemColors.Control
        Me.CheckAutoDt.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckAutoDt.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAutoDt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAutoDt.Location = New System.Drawing.Point(32, 32)
        Me.CheckAutoDt.Name = "CheckAutoDt"
        Me.CheckAutoDt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckAutoDt.Size = New System.Drawing.Size(107, 17)
        Me.CheckAutoDt.TabIndex = 31
        Me.CheckAutoDt.Text = "Automatic values"
        Me.CheckAutoDt.UseVisualStyleBackColor = False
        '
        'txtPDOS_dtmax
        '
        Me.txtPDOS_dtmax.AcceptsReturn = True
        Me.txtPDOS_dtmax.BackColor = System.Drawing.SystemColors.Window
        Me.txtPDOS_dtmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPDOS_dtmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPDOS_dtmax.Location = New System.Drawing.Point(160, 10)
        Me.txtPDOS_dtmax.MaxLength = 0
        Me.txtPDOS_dtmax.Name = "txtPDOS_dtmax"
        Me.txtPDOS_dtmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPDOS_dtmax.Size = New System.Drawing.Size(57, 20)
        Me.txtPDOS_dtmax.TabIndex = 30
        Me.txtPDOS_dtmax.Text = "Text1"
        '
        'txtPDOS_dtmin
        '
        Me.txtPDOS_dtmin.AcceptsReturn = True
        Me.txtPDOS_dtmin.BackColor = System.Drawing.SystemColors.Window
        Me.txtPDOS_dtmin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPDOS_dtmin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPDOS_dtmin.Location = New System.Drawing.Point(56, 10)
        Me.txtPDOS_dtmin.MaxLength = 0
        Me.txtPDOS_dtmin.Name = "txtPDOS_dtmin"
        Me.txtPDOS_dtmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPDOS_dtmin.Size = New System.Drawing.Size(57, 20)
        Me.txtPDOS_dtmin.TabIndex = 27
        Me.txtPDOS_dtmin.Text = "Text2"
        '
        'Lbl_dtmax
        '
        Me.Lbl_dtmax.AutoSize = True
        Me.Lbl_dtmax.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_dtmax.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_dtmax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_dtmax.Location = New System.Drawing.Point(134, 12)
        Me.Lbl_dtmax.Name = "Lbl_dtmax"
        Me.Lbl_dtmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_dtmax.Size = New System.Drawing.Size(27, 13)
        Me.Lbl_dtmax.TabIndex = 28
        Me.Lbl_dtmax.Text = "Max"
        '
        'Lbl_Dtmin
        '
        Me.Lbl_Dtmin.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl_Dtmin.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Dtmin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_Dtmin.Location = New System.Drawing.Point(31, 12)
        Me.Lbl_Dtmin.Name = "Lbl_Dtmin"
        Me.Lbl_Dtmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Dtmin.Size = New System.Drawing.Size(25, 17)
        Me.Lbl_Dtmin.TabIndex = 29
        Me.Lbl_Dtmin.Text = "Min"
        '
        'FramePressure_Init
        '
        Me.FramePressure_Init.BackColor = System.Drawing.SystemColors.Control
        Me.FramePressure_Init.Controls.Add(Me.cboPressure_InitFrom)
        Me.FramePressure_Init.Controls.Add(Me.cboUnit_Pressure_Init)
        Me.FramePressure_Init.Controls.Add(Me.txtPressure_Init)
        Me.FramePressure_Init.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePressure_Init.Location = New System.Drawing.Point(8, 205)
        Me.FramePressure_Init.Name = "FramePressure_Init"
        Me.FramePressure_Init.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePressure_Init.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePressure_Init.Size = New System.Drawing.Size(225, 41)
        Me.FramePressure_Init.TabIndex = 39
        Me.FramePressure_Init.TabStop = False
        Me.FramePressure_Init.Text = "Initial pressure (relative)"
        '
        'cboPressure_InitFrom
        '
        Me.cboPressure_InitFrom.BackColor = System.Drawing.SystemColors.Window
        Me.cboPressure_InitFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPressure_InitFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPressure_InitFrom.Location = New System.Drawing.Point(4, 16)
        Me.cboPressure_InitFrom.Name = "cboPressure_InitFrom"
        Me.cboPressure_InitFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPressure_InitFrom.Size = New System.Drawing.Size(93, 21)
        Me.cboPressure_InitFrom.TabIndex = 40
        Me.cboPressure_InitFrom.Text = "cboPressure_InitFrom"
        '
        'cboUnit_Pressure_Init
        '
        Me.cboUnit_Pressure_Init.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Pressure_Init.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Pressure_Init.Enabled = False
        Me.cboUnit_Pressure_Init.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Pressure_Init.Location = New System.Drawing.Point(160, 16)
        Me.cboUnit_Pressure_Init.Name = "cboUnit_Pressure_Init"
        Me.cboUnit_Pressure_Init.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Pressure_Init.Size = New System.Drawing.Size(57, 21)
        Me.cboUnit_Pressure_Init.TabIndex = 42
        Me.cboUnit_Pressure_Init.Text = "cboUnit_Pressure_Init"
        '
        'txtPressure_Init
        '
        Me.txtPressure_Init.AcceptsReturn = True
        Me.txtPressure_Init.BackColor = System.Drawing.SystemColors.Window
        Me.txtPressure_Init.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPressure_Init.Enabled = False
        Me.txtPressure_Init.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPressure_Init.Location = New System.Drawing.Point(104, 16)
        Me.txtPressure_Init.MaxLength = 0
        Me.txtPressure_Init.Name = "txtPressure_Init"
        Me.txtPressure_Init.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressure_Init.Size = New System.Drawing.Size(49, 20)
        Me.txtPressure_Init.TabIndex = 41
        Me.txtPressure_Init.Text = "Text1"
        '
        'FrameDuration
        '
        Me.FrameDuration.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDuration.Controls.Add(Me.CheckDuration)
        Me.FrameDuration.Controls.Add(Me.cboUnit_Duration)
        Me.FrameDuration.Controls.Add(Me.txtDuration)
        Me.FrameDuration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDuration.Location = New System.Drawing.Point(8, 162)
        Me.FrameDuration.Name = "FrameDuration"
        Me.FrameDuration.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDuration.Size = New System.Drawing.Size(225, 41)
        Me.FrameDuration.TabIndex = 35
        Me.FrameDuration.TabStop = False
        Me.FrameDuration.Text = "Duration"
        '
        'CheckDuration
        '
        Me.CheckDuration.AutoSize = True
        Me.CheckDuration.BackColor = System.Drawing.SystemColors.Control
        Me.CheckDuration.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckDuration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckDuration.Location = New System.Drawing.Point(17, 15)
        Me.CheckDuration.Name = "CheckDuration"
        Me.CheckDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckDuration.Size = New System.Drawing.Size(73, 17)
        Me.CheckDuration.TabIndex = 36
        Me.CheckDuration.Text = "From data"
        Me.CheckDuration.UseVisualStyleBackColor = False
        '
        'cboUnit_Duration
        '
        Me.cboUnit_Duration.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Duration.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Duration.Enabled = False
        Me.cboUnit_Duration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Duration.Location = New System.Drawing.Point(160, 14)
        Me.cboUnit_Duration.Name = "cboUnit_Duration"
        Me.cboUnit_Duration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Duration.Size = New System.Drawing.Size(57, 21)
        Me.cboUnit_Duration.TabIndex = 38
        Me.cboUnit_Duration.Text = "cboUnit_Duration"
        '
        'txtDuration
        '
        Me.txtDuration.AcceptsReturn = True
        Me.txtDuration.BackColor = System.Drawing.SystemColors.Window
        Me.txtDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDuration.Enabled = False
        Me.txtDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDuration.Location = New System.Drawing.Point(105, 15)
        Me.txtDuration.MaxLength = 0
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDuration.Size = New System.Drawing.Size(49, 20)
        Me.txtDuration.TabIndex = 37
        Me.txtDuration.Text = "Text1"
        '
        'FrameNbmaille
        '
        Me.FrameNbmaille.BackColor = System.Drawing.SystemColors.Control
        Me.FrameNbmaille.Controls.Add(Me.txtNbmaille_y)
        Me.FrameNbmaille.Controls.Add(Me.txtNbmaille_z)
        Me.FrameNbmaille.Controls.Add(Me.txtNbmaille_r)
        Me.FrameNbmaille.Controls.Add(Me.LblNbMailleRecommended)
        Me.FrameNbmaille.Controls.Add(Me.LblNbmaille_y)
        Me.FrameNbmaille.Controls.Add(Me.LblNbmaille_r)
        Me.FrameNbmaille.Controls.Add(Me.LblNbmaille_z)
        Me.FrameNbmaille.Controls.Add(Me.LblNbmaille)
        Me.FrameNbmaille.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameNbmaille.Location = New System.Drawing.Point(8, 12)
        Me.FrameNbmaille.Name = "FrameNbmaille"
        Me.FrameNbmaille.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameNbmaille.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameNbmaille.Size = New System.Drawing.Size(225, 65)
        Me.FrameNbmaille.TabIndex = 17
        Me.FrameNbmaille.TabStop = False
        '
        'txtNbmaille_y
        '
        Me.txtNbmaille_y.AcceptsReturn = True
        Me.txtNbmaille_y.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbmaille_y.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbmaille_y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbmaille_y.Location = New System.Drawing.Point(132, 23)
        Me.txtNbmaille_y.MaxLength = 0
        Me.txtNbmaille_y.Name = "txtNbmaille_y"
        Me.txtNbmaille_y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbmaille_y.Size = New System.Drawing.Size(41, 20)
        Me.txtNbmaille_y.TabIndex = 23
        Me.txtNbmaille_y.Text = "Text1"
        Me.txtNbmaille_y.Visible = False
        '
        'txtNbmaille_z
        '
        Me.txtNbmaille_z.AcceptsReturn = True
        Me.txtNbmaille_z.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbmaille_z.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbmaille_z.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbmaille_z.Location = New System.Drawing.Point(176, 23)
        Me.txtNbmaille_z.MaxLength = 0
        Me.txtNbmaille_z.Name = "txtNbmaille_z"
        Me.txtNbmaille_z.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbmaille_z.Size = New System.Drawing.Size(41, 20)
        Me.txtNbmaille_z.TabIndex = 24
        Me.txtNbmaille_z.Text = "Text1"
        '
        'txtNbmaille_r
        '
        Me.txtNbmaille_r.AcceptsReturn = True
        Me.txtNbmaille_r.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbmaille_r.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbmaille_r.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbmaille_r.Location = New System.Drawing.Point(88, 23)
        Me.txtNbmaille_r.MaxLength = 0
        Me.txtNbmaille_r.Name = "txtNbmaille_r"
        Me.txtNbmaille_r.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbmaille_r.Size = New System.Drawing.Size(41, 20)
        Me.txtNbmaille_r.TabIndex = 21
        Me.txtNbmaille_r.Text = "Text1"
        '
        'LblNbMailleRecommended
        '
        Me.LblNbMailleRecommended.BackColor = System.Drawing.SystemColors.Control
        Me.LblNbMailleRecommended.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblNbMailleRecommended.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNbMailleRecommended.Location = New System.Drawing.Point(8, 48)
        Me.LblNbMailleRecommended.Name = "LblNbMailleRecommended"
        Me.LblNbMailleRecommended.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNbMailleRecommended.Size = New System.Drawing.Size(209, 14)
        Me.LblNbMailleRecommended.TabIndex = 25
        Me.LblNbMailleRecommended.Text = "Default Ny~(Ly/Lx)*Nx, Nz~(Lz/Lx)*Nx"
        '
        'LblNbmaille_y
        '
        Me.LblNbmaille_y.AutoSize = True
        Me.LblNbmaille_y.BackColor = System.Drawing.SystemColors.Control
        Me.LblNbmaille_y.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblNbmaille_y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNbmaille_y.Location = New System.Drawing.Point(139, 8)
        Me.LblNbmaille_y.Name = "LblNbmaille_y"
        Me.LblNbmaille_y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNbmaille_y.Size = New System.Drawing.Size(31, 13)
        Me.LblNbmaille_y.TabIndex = 19
        Me.LblNbmaille_y.Text = "Ny/2"
        Me.LblNbmaille_y.Visible = False
        '
        'LblNbmaille_r
        '
        Me.LblNbmaille_r.AutoSize = True
        Me.LblNbmaille_r.BackColor = System.Drawing.SystemColors.Control
        Me.LblNbmaille_r.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblNbmaille_r.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNbmaille_r.Location = New System.Drawing.Point(96, 8)
        Me.LblNbmaille_r.Name = "LblNbmaille_r"
        Me.LblNbmaille_r.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNbmaille_r.Size = New System.Drawing.Size(32, 13)
        Me.LblNbmaille_r.TabIndex = 18
        Me.LblNbmaille_r.Text = "radial"
        '
        'LblNbmaille_z
        '
        Me.LblNbmaille_z.AutoSize = True
        Me.LblNbmaille_z.BackColor = System.Drawing.SystemColors.Control
        Me.LblNbmaille_z.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblNbmaille_z.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNbmaille_z.Location = New System.Drawing.Point(184, 8)
        Me.LblNbmaille_z.Name = "LblNbmaille_z"
        Me.LblNbmaille_z.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNbmaille_z.Size = New System.Drawing.Size(28, 13)
        Me.LblNbmaille_z.TabIndex = 20
        Me.LblNbmaille_z.Text = "axial"
        '
        'LblNbmaille
        '
        Me.LblNbmaille.BackColor = System.Drawing.SystemColors.Control
        Me.LblNbmaille.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblNbmaille.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNbmaille.Location = New System.Drawing.Point(8, 23)
        Me.LblNbmaille.Name = "LblNbmaille"
        Me.LblNbmaille.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNbmaille.Size = New System.Drawing.Size(81, 17)
        Me.LblNbmaille.TabIndex = 22
        Me.LblNbmaille.Text = "Number of grids"
        '
        'frmPDOS_Parameters
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(256, 630)
        Me.Controls.Add(Me.FrameValeursTheoriques)
        Me.Controls.Add(Me.frameVolume)
        Me.Controls.Add(Me.FrameMass_filling)
        Me.Controls.Add(Me.FrameOptim)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.FrameSimul)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPDOS_Parameters"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "79"
        Me.Text = "PDOS parameters"
        Me.FrameValeursTheoriques.ResumeLayout(False)
        Me.FrameValeursTheoriques.PerformLayout()
        Me.frameVolume.ResumeLayout(False)
        Me.frameVolume.PerformLayout()
        Me.FrameMass_filling.ResumeLayout(False)
        Me.FrameMass_filling.PerformLayout()
        Me.FrameOptim.ResumeLayout(False)
        Me.FrameOptim.PerformLayout()
        Me.FrameSimul.ResumeLayout(False)
        Me.FrameAccuracy.ResumeLayout(False)
        Me.FrameAccuracy.PerformLayout()
        Me.FrameOutput.ResumeLayout(False)
        Me.FrameOutput.PerformLayout()
        Me.Frame_Dt.ResumeLayout(False)
        Me.Frame_Dt.PerformLayout()
        Me.FramePressure_Init.ResumeLayout(False)
        Me.FramePressure_Init.PerformLayout()
        Me.FrameDuration.ResumeLayout(False)
        Me.FrameDuration.PerformLayout()
        Me.FrameNbmaille.ResumeLayout(False)
        Me.FrameNbmaille.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
