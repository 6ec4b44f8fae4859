<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERM_Parameters_USS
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
    Public WithEvents txtOptimParamBorne As System.Windows.Forms.TextBox
    Public WithEvents txtAccuracy As System.Windows.Forms.TextBox
    Public WithEvents lblAccuracyOptim As System.Windows.Forms.Label
    Public WithEvents LblOptmParamBorne As System.Windows.Forms.Label
    Public WithEvents FrameOptimisation As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents Checkduration_from_Files As System.Windows.Forms.CheckBox
    Public WithEvents txtDuration As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Duration As System.Windows.Forms.ComboBox
    Public WithEvents FrameDuration As System.Windows.Forms.GroupBox
    Public WithEvents txtSmallestDx As System.Windows.Forms.TextBox
    Public WithEvents txtUSS_GridBase As System.Windows.Forms.TextBox
    Public WithEvents CheckUniformGrid As System.Windows.Forms.CheckBox
    Public WithEvents txtUSS_Nb_mailles As System.Windows.Forms.TextBox
    Public WithEvents txtUSS_precision As System.Windows.Forms.TextBox
    Public WithEvents txtNbSimPts As System.Windows.Forms.TextBox
    Public WithEvents lblSmallestDx As System.Windows.Forms.Label
    Public WithEvents Label_USS_GridBase As System.Windows.Forms.Label
    Public WithEvents Label_USS_Nb_mailles As System.Windows.Forms.Label
    Public WithEvents Label_USS_precision As System.Windows.Forms.Label
    Public WithEvents lblNbSimPts As System.Windows.Forms.Label
    Public WithEvents FrameSimulation As System.Windows.Forms.GroupBox
    Public WithEvents CheckFitOnData As System.Windows.Forms.CheckBox
    Public WithEvents cboUnit_Optim_Borne As System.Windows.Forms.ComboBox
    Public WithEvents CheckOptim_Borne As System.Windows.Forms.CheckBox
    Public WithEvents txtOpt_Borne_Max As System.Windows.Forms.TextBox
    Public WithEvents txtOpt_Borne_Min As System.Windows.Forms.TextBox
    Public WithEvents ChecklogScale_reverse As System.Windows.Forms.CheckBox
    Public WithEvents txtBase As System.Windows.Forms.TextBox
    Public WithEvents checkLogScale As System.Windows.Forms.CheckBox
    Public WithEvents txtNbOptPts As System.Windows.Forms.TextBox
    Public WithEvents lblBase As System.Windows.Forms.Label
    Public WithEvents lblNbOptPts As System.Windows.Forms.Label
    Public WithEvents FrameOptim As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.FrameOptimisation = New System.Windows.Forms.GroupBox
        Me.txtOptimParamBorne = New System.Windows.Forms.TextBox
        Me.txtAccuracy = New System.Windows.Forms.TextBox
        Me.lblAccuracyOptim = New System.Windows.Forms.Label
        Me.LblOptmParamBorne = New System.Windows.Forms.Label
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.FrameDuration = New System.Windows.Forms.GroupBox
        Me.Checkduration_from_Files = New System.Windows.Forms.CheckBox
        Me.txtDuration = New System.Windows.Forms.TextBox
        Me.cboUnit_Duration = New System.Windows.Forms.ComboBox
        Me.FrameSimulation = New System.Windows.Forms.GroupBox
        Me.txtSmallestDx = New System.Windows.Forms.TextBox
        Me.txtUSS_GridBase = New System.Windows.Forms.TextBox
        Me.CheckUniformGrid = New System.Windows.Forms.CheckBox
        Me.txtUSS_Nb_mailles = New System.Windows.Forms.TextBox
        Me.txtUSS_precision = New System.Windows.Forms.TextBox
        Me.txtNbSimPts = New System.Windows.Forms.TextBox
        Me.lblSmallestDx = New System.Windows.Forms.Label
        Me.Label_USS_GridBase = New System.Windows.Forms.Label
        Me.Label_USS_Nb_mailles = New System.Windows.Forms.Label
        Me.Label_USS_precision = New System.Windows.Forms.Label
        Me.lblNbSimPts = New System.Windows.Forms.Label
        Me.FrameOptim = New System.Windows.Forms.GroupBox
        Me.CheckFitOnData = New System.Windows.Forms.CheckBox
        Me.cboUnit_Optim_Borne = New System.Windows.Forms.ComboBox
        Me.CheckOptim_Borne = New System.Windows.Forms.CheckBox
        Me.txtOpt_Borne_Max = New System.Windows.Forms.TextBox
        Me.txtOpt_Borne_Min = New System.Windows.Forms.TextBox
        Me.ChecklogScale_reverse = New System.Windows.Forms.CheckBox
        Me.txtBase = New System.Windows.Forms.TextBox
        Me.checkLogScale = New System.Windows.Forms.CheckBox
        Me.txtNbOptPts = New System.Windows.Forms.TextBox
        Me.lblBase = New System.Windows.Forms.Label
        Me.lblNbOptPts = New System.Windows.Forms.Label
        Me.FrameOptimisation.SuspendLayout()
        Me.FrameDuration.SuspendLayout()
        Me.FrameSimulation.SuspendLayout()
        Me.FrameOptim.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameOptimisation
        '
        Me.FrameOptimisation.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptimisation.Controls.Add(Me.txtOptimParamBorne)
        Me.FrameOptimisation.Controls.Add(Me.txtAccuracy)
        Me.FrameOptimisation.Controls.Add(Me.lblAccuracyOptim)
        Me.FrameOptimisation.Controls.Add(Me.LblOptmParamBorne)
        Me.FrameOptimisation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOptimisation.Location = New System.Drawing.Point(8, 376)
        Me.FrameOptimisation.Name = "FrameOptimisation"
        Me.FrameOptimisation.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptimisation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOptimisation.Size = New System.Drawing.Size(193, 69)
        Me.FrameOptimisation.TabIndex = 29
        Me.FrameOptimisation.TabStop = False
        Me.FrameOptimisation.Text = "Optimisation"
        '
        'txtOptimParamBorne
        '
        Me.txtOptimParamBorne.AcceptsReturn = True
        Me.txtOptimParamBorne.BackColor = System.Drawing.SystemColors.Window
        Me.txtOptimParamBorne.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOptimParamBorne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptimParamBorne.Location = New System.Drawing.Point(144, 16)
        Me.txtOptimParamBorne.MaxLength = 0
        Me.txtOptimParamBorne.Name = "txtOptimParamBorne"
        Me.txtOptimParamBorne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOptimParamBorne.Size = New System.Drawing.Size(41, 20)
        Me.txtOptimParamBorne.TabIndex = 30
        Me.txtOptimParamBorne.TabStop = False
        Me.txtOptimParamBorne.Text = "Text1"
        '
        'txtAccuracy
        '
        Me.txtAccuracy.AcceptsReturn = True
        Me.txtAccuracy.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccuracy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccuracy.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccuracy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccuracy.Location = New System.Drawing.Point(120, 44)
        Me.txtAccuracy.MaxLength = 0
        Me.txtAccuracy.Name = "txtAccuracy"
        Me.txtAccuracy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccuracy.Size = New System.Drawing.Size(65, 22)
        Me.txtAccuracy.TabIndex = 33
        Me.txtAccuracy.TabStop = False
        Me.txtAccuracy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAccuracyOptim
        '
        Me.lblAccuracyOptim.BackColor = System.Drawing.SystemColors.Control
        Me.lblAccuracyOptim.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccuracyOptim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccuracyOptim.Location = New System.Drawing.Point(24, 44)
        Me.lblAccuracyOptim.Name = "lblAccuracyOptim"
        Me.lblAccuracyOptim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccuracyOptim.Size = New System.Drawing.Size(65, 17)
        Me.lblAccuracyOptim.TabIndex = 32
        Me.lblAccuracyOptim.Text = "Accuracy"
        '
        'LblOptmParamBorne
        '
        Me.LblOptmParamBorne.BackColor = System.Drawing.SystemColors.Control
        Me.LblOptmParamBorne.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblOptmParamBorne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblOptmParamBorne.Location = New System.Drawing.Point(12, 17)
        Me.LblOptmParamBorne.Name = "LblOptmParamBorne"
        Me.LblOptmParamBorne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblOptmParamBorne.Size = New System.Drawing.Size(129, 17)
        Me.LblOptmParamBorne.TabIndex = 31
        Me.LblOptmParamBorne.Text = "factor for range of variation"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(208, 72)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(113, 41)
        Me.cmdValidate.TabIndex = 4
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'FrameDuration
        '
        Me.FrameDuration.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDuration.Controls.Add(Me.Checkduration_from_Files)
        Me.FrameDuration.Controls.Add(Me.txtDuration)
        Me.FrameDuration.Controls.Add(Me.cboUnit_Duration)
        Me.FrameDuration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDuration.Location = New System.Drawing.Point(8, 8)
        Me.FrameDuration.Name = "FrameDuration"
        Me.FrameDuration.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDuration.Size = New System.Drawing.Size(193, 65)
        Me.FrameDuration.TabIndex = 0
        Me.FrameDuration.TabStop = False
        Me.FrameDuration.Text = "Duration"
        '
        'Checkduration_from_Files
        '
        Me.Checkduration_from_Files.BackColor = System.Drawing.SystemColors.Control
        Me.Checkduration_from_Files.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkduration_from_Files.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Checkduration_from_Files.Location = New System.Drawing.Point(32, 16)
        Me.Checkduration_from_Files.Name = "Checkduration_from_Files"
        Me.Checkduration_from_Files.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkduration_from_Files.Size = New System.Drawing.Size(105, 17)
        Me.Checkduration_from_Files.TabIndex = 1
        Me.Checkduration_from_Files.Text = "from data files"
        Me.Checkduration_from_Files.UseVisualStyleBackColor = False
        '
        'txtDuration
        '
        Me.txtDuration.AcceptsReturn = True
        Me.txtDuration.BackColor = System.Drawing.SystemColors.Window
        Me.txtDuration.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDuration.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDuration.Location = New System.Drawing.Point(32, 40)
        Me.txtDuration.MaxLength = 0
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDuration.Size = New System.Drawing.Size(57, 22)
        Me.txtDuration.TabIndex = 2
        Me.txtDuration.Text = "30"
        Me.txtDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnit_Duration
        '
        Me.cboUnit_Duration.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Duration.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Duration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Duration.Enabled = False
        Me.cboUnit_Duration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Duration.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Duration.Location = New System.Drawing.Point(112, 40)
        Me.cboUnit_Duration.Name = "cboUnit_Duration"
        Me.cboUnit_Duration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Duration.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Duration.TabIndex = 3
        '
        'FrameSimulation
        '
        Me.FrameSimulation.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSimulation.Controls.Add(Me.txtSmallestDx)
        Me.FrameSimulation.Controls.Add(Me.txtUSS_GridBase)
        Me.FrameSimulation.Controls.Add(Me.CheckUniformGrid)
        Me.FrameSimulation.Controls.Add(Me.txtUSS_Nb_mailles)
        Me.FrameSimulation.Controls.Add(Me.txtUSS_precision)
        Me.FrameSimulation.Controls.Add(Me.txtNbSimPts)
        Me.FrameSimulation.Controls.Add(Me.lblSmallestDx)
        Me.FrameSimulation.Controls.Add(Me.Label_USS_GridBase)
        Me.FrameSimulation.Controls.Add(Me.Label_USS_Nb_mailles)
        Me.FrameSimulation.Controls.Add(Me.Label_USS_precision)
        Me.FrameSimulation.Controls.Add(Me.lblNbSimPts)
        Me.FrameSimulation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSimulation.Location = New System.Drawing.Point(8, 80)
        Me.FrameSimulation.Name = "FrameSimulation"
        Me.FrameSimulation.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSimulation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSimulation.Size = New System.Drawing.Size(193, 129)
        Me.FrameSimulation.TabIndex = 5
        Me.FrameSimulation.TabStop = False
        Me.FrameSimulation.Text = "Simulation"
        '
        'txtSmallestDx
        '
        Me.txtSmallestDx.AcceptsReturn = True
        Me.txtSmallestDx.BackColor = System.Drawing.SystemColors.Window
        Me.txtSmallestDx.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSmallestDx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSmallestDx.Location = New System.Drawing.Point(129, 103)
        Me.txtSmallestDx.MaxLength = 0
        Me.txtSmallestDx.Name = "txtSmallestDx"
        Me.txtSmallestDx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSmallestDx.Size = New System.Drawing.Size(53, 20)
        Me.txtSmallestDx.TabIndex = 16
        Me.txtSmallestDx.TabStop = False
        Me.txtSmallestDx.Text = "0"
        '
        'txtUSS_GridBase
        '
        Me.txtUSS_GridBase.AcceptsReturn = True
        Me.txtUSS_GridBase.BackColor = System.Drawing.SystemColors.Window
        Me.txtUSS_GridBase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUSS_GridBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUSS_GridBase.Location = New System.Drawing.Point(129, 56)
        Me.txtUSS_GridBase.MaxLength = 0
        Me.txtUSS_GridBase.Name = "txtUSS_GridBase"
        Me.txtUSS_GridBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUSS_GridBase.Size = New System.Drawing.Size(53, 20)
        Me.txtUSS_GridBase.TabIndex = 11
        Me.txtUSS_GridBase.Text = "Text1"
        '
        'CheckUniformGrid
        '
        Me.CheckUniformGrid.BackColor = System.Drawing.SystemColors.Control
        Me.CheckUniformGrid.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckUniformGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckUniformGrid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckUniformGrid.Location = New System.Drawing.Point(103, 36)
        Me.CheckUniformGrid.Name = "CheckUniformGrid"
        Me.CheckUniformGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckUniformGrid.Size = New System.Drawing.Size(84, 17)
        Me.CheckUniformGrid.TabIndex = 10
        Me.CheckUniformGrid.Text = "Uniform grid"
        Me.CheckUniformGrid.UseVisualStyleBackColor = False
        '
        'txtUSS_Nb_mailles
        '
        Me.txtUSS_Nb_mailles.AcceptsReturn = True
        Me.txtUSS_Nb_mailles.BackColor = System.Drawing.SystemColors.Window
        Me.txtUSS_Nb_mailles.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUSS_Nb_mailles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUSS_Nb_mailles.Location = New System.Drawing.Point(56, 35)
        Me.txtUSS_Nb_mailles.MaxLength = 0
        Me.txtUSS_Nb_mailles.Name = "txtUSS_Nb_mailles"
        Me.txtUSS_Nb_mailles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUSS_Nb_mailles.Size = New System.Drawing.Size(41, 20)
        Me.txtUSS_Nb_mailles.TabIndex = 9
        Me.txtUSS_Nb_mailles.Text = "30"
        Me.txtUSS_Nb_mailles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUSS_precision
        '
        Me.txtUSS_precision.AcceptsReturn = True
        Me.txtUSS_precision.BackColor = System.Drawing.SystemColors.Window
        Me.txtUSS_precision.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUSS_precision.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUSS_precision.Location = New System.Drawing.Point(120, 15)
        Me.txtUSS_precision.MaxLength = 0
        Me.txtUSS_precision.Name = "txtUSS_precision"
        Me.txtUSS_precision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUSS_precision.Size = New System.Drawing.Size(65, 20)
        Me.txtUSS_precision.TabIndex = 7
        Me.txtUSS_precision.Text = "0.0001"
        '
        'txtNbSimPts
        '
        Me.txtNbSimPts.AcceptsReturn = True
        Me.txtNbSimPts.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbSimPts.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbSimPts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbSimPts.Location = New System.Drawing.Point(129, 80)
        Me.txtNbSimPts.MaxLength = 0
        Me.txtNbSimPts.Name = "txtNbSimPts"
        Me.txtNbSimPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbSimPts.Size = New System.Drawing.Size(53, 20)
        Me.txtNbSimPts.TabIndex = 14
        Me.txtNbSimPts.Text = "Text1"
        '
        'lblSmallestDx
        '
        Me.lblSmallestDx.BackColor = System.Drawing.SystemColors.Control
        Me.lblSmallestDx.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSmallestDx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSmallestDx.Location = New System.Drawing.Point(54, 103)
        Me.lblSmallestDx.Name = "lblSmallestDx"
        Me.lblSmallestDx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSmallestDx.Size = New System.Drawing.Size(69, 16)
        Me.lblSmallestDx.TabIndex = 15
        Me.lblSmallestDx.Text = "smallest dx"
        Me.lblSmallestDx.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_USS_GridBase
        '
        Me.Label_USS_GridBase.BackColor = System.Drawing.SystemColors.Control
        Me.Label_USS_GridBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_USS_GridBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_USS_GridBase.Location = New System.Drawing.Point(10, 56)
        Me.Label_USS_GridBase.Name = "Label_USS_GridBase"
        Me.Label_USS_GridBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_USS_GridBase.Size = New System.Drawing.Size(113, 13)
        Me.Label_USS_GridBase.TabIndex = 12
        Me.Label_USS_GridBase.Text = "Non-uniform grid base"
        Me.Label_USS_GridBase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_USS_Nb_mailles
        '
        Me.Label_USS_Nb_mailles.BackColor = System.Drawing.SystemColors.Control
        Me.Label_USS_Nb_mailles.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_USS_Nb_mailles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_USS_Nb_mailles.Location = New System.Drawing.Point(8, 36)
        Me.Label_USS_Nb_mailles.Name = "Label_USS_Nb_mailles"
        Me.Label_USS_Nb_mailles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_USS_Nb_mailles.Size = New System.Drawing.Size(42, 19)
        Me.Label_USS_Nb_mailles.TabIndex = 8
        Me.Label_USS_Nb_mailles.Text = "meshs"
        '
        'Label_USS_precision
        '
        Me.Label_USS_precision.BackColor = System.Drawing.SystemColors.Control
        Me.Label_USS_precision.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_USS_precision.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_USS_precision.Location = New System.Drawing.Point(8, 16)
        Me.Label_USS_precision.Name = "Label_USS_precision"
        Me.Label_USS_precision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_USS_precision.Size = New System.Drawing.Size(105, 17)
        Me.Label_USS_precision.TabIndex = 6
        Me.Label_USS_precision.Text = "Simulation Accuracy"
        '
        'lblNbSimPts
        '
        Me.lblNbSimPts.BackColor = System.Drawing.SystemColors.Control
        Me.lblNbSimPts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNbSimPts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNbSimPts.Location = New System.Drawing.Point(10, 80)
        Me.lblNbSimPts.Name = "lblNbSimPts"
        Me.lblNbSimPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNbSimPts.Size = New System.Drawing.Size(113, 19)
        Me.lblNbSimPts.TabIndex = 13
        Me.lblNbSimPts.Text = "Display points number"
        Me.lblNbSimPts.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FrameOptim
        '
        Me.FrameOptim.BackColor = System.Drawing.SystemColors.Control
        Me.FrameOptim.Controls.Add(Me.CheckFitOnData)
        Me.FrameOptim.Controls.Add(Me.cboUnit_Optim_Borne)
        Me.FrameOptim.Controls.Add(Me.CheckOptim_Borne)
        Me.FrameOptim.Controls.Add(Me.txtOpt_Borne_Max)
        Me.FrameOptim.Controls.Add(Me.txtOpt_Borne_Min)
        Me.FrameOptim.Controls.Add(Me.ChecklogScale_reverse)
        Me.FrameOptim.Controls.Add(Me.txtBase)
        Me.FrameOptim.Controls.Add(Me.checkLogScale)
        Me.FrameOptim.Controls.Add(Me.txtNbOptPts)
        Me.FrameOptim.Controls.Add(Me.lblBase)
        Me.FrameOptim.Controls.Add(Me.lblNbOptPts)
        Me.FrameOptim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameOptim.Location = New System.Drawing.Point(8, 212)
        Me.FrameOptim.Name = "FrameOptim"
        Me.FrameOptim.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameOptim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameOptim.Size = New System.Drawing.Size(193, 157)
        Me.FrameOptim.TabIndex = 17
        Me.FrameOptim.TabStop = False
        Me.FrameOptim.Text = "Cost Function Calculation"
        '
        'CheckFitOnData
        '
        Me.CheckFitOnData.BackColor = System.Drawing.SystemColors.Control
        Me.CheckFitOnData.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckFitOnData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckFitOnData.Location = New System.Drawing.Point(8, 20)
        Me.CheckFitOnData.Name = "CheckFitOnData"
        Me.CheckFitOnData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckFitOnData.Size = New System.Drawing.Size(97, 17)
        Me.CheckFitOnData.TabIndex = 18
        Me.CheckFitOnData.Text = "On data points"
        Me.CheckFitOnData.UseVisualStyleBackColor = False
        '
        'cboUnit_Optim_Borne
        '
        Me.cboUnit_Optim_Borne.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Optim_Borne.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Optim_Borne.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Optim_Borne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Optim_Borne.Location = New System.Drawing.Point(120, 87)
        Me.cboUnit_Optim_Borne.Name = "cboUnit_Optim_Borne"
        Me.cboUnit_Optim_Borne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Optim_Borne.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_Optim_Borne.TabIndex = 24
        '
        'CheckOptim_Borne
        '
        Me.CheckOptim_Borne.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOptim_Borne.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOptim_Borne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOptim_Borne.Location = New System.Drawing.Point(8, 68)
        Me.CheckOptim_Borne.Name = "CheckOptim_Borne"
        Me.CheckOptim_Borne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOptim_Borne.Size = New System.Drawing.Size(89, 17)
        Me.CheckOptim_Borne.TabIndex = 21
        Me.CheckOptim_Borne.Text = "time interval"
        Me.CheckOptim_Borne.UseVisualStyleBackColor = False
        '
        'txtOpt_Borne_Max
        '
        Me.txtOpt_Borne_Max.AcceptsReturn = True
        Me.txtOpt_Borne_Max.BackColor = System.Drawing.SystemColors.Window
        Me.txtOpt_Borne_Max.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOpt_Borne_Max.Enabled = False
        Me.txtOpt_Borne_Max.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOpt_Borne_Max.Location = New System.Drawing.Point(72, 87)
        Me.txtOpt_Borne_Max.MaxLength = 0
        Me.txtOpt_Borne_Max.Name = "txtOpt_Borne_Max"
        Me.txtOpt_Borne_Max.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOpt_Borne_Max.Size = New System.Drawing.Size(49, 20)
        Me.txtOpt_Borne_Max.TabIndex = 23
        Me.txtOpt_Borne_Max.Text = "Text1"
        '
        'txtOpt_Borne_Min
        '
        Me.txtOpt_Borne_Min.AcceptsReturn = True
        Me.txtOpt_Borne_Min.BackColor = System.Drawing.SystemColors.Window
        Me.txtOpt_Borne_Min.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOpt_Borne_Min.Enabled = False
        Me.txtOpt_Borne_Min.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOpt_Borne_Min.Location = New System.Drawing.Point(24, 87)
        Me.txtOpt_Borne_Min.MaxLength = 0
        Me.txtOpt_Borne_Min.Name = "txtOpt_Borne_Min"
        Me.txtOpt_Borne_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOpt_Borne_Min.Size = New System.Drawing.Size(49, 20)
        Me.txtOpt_Borne_Min.TabIndex = 22
        Me.txtOpt_Borne_Min.Text = "Text1"
        '
        'ChecklogScale_reverse
        '
        Me.ChecklogScale_reverse.BackColor = System.Drawing.SystemColors.Control
        Me.ChecklogScale_reverse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChecklogScale_reverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChecklogScale_reverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChecklogScale_reverse.Location = New System.Drawing.Point(120, 128)
        Me.ChecklogScale_reverse.Name = "ChecklogScale_reverse"
        Me.ChecklogScale_reverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChecklogScale_reverse.Size = New System.Drawing.Size(65, 17)
        Me.ChecklogScale_reverse.TabIndex = 28
        Me.ChecklogScale_reverse.Text = "reverse"
        Me.ChecklogScale_reverse.UseVisualStyleBackColor = False
        '
        'txtBase
        '
        Me.txtBase.AcceptsReturn = True
        Me.txtBase.BackColor = System.Drawing.SystemColors.Window
        Me.txtBase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBase.Location = New System.Drawing.Point(64, 128)
        Me.txtBase.MaxLength = 0
        Me.txtBase.Name = "txtBase"
        Me.txtBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBase.Size = New System.Drawing.Size(41, 20)
        Me.txtBase.TabIndex = 27
        Me.txtBase.Text = "2"
        '
        'checkLogScale
        '
        Me.checkLogScale.BackColor = System.Drawing.SystemColors.Control
        Me.checkLogScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkLogScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkLogScale.Location = New System.Drawing.Point(8, 113)
        Me.checkLogScale.Name = "checkLogScale"
        Me.checkLogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkLogScale.Size = New System.Drawing.Size(81, 17)
        Me.checkLogScale.TabIndex = 25
        Me.checkLogScale.Text = "log scale"
        Me.checkLogScale.UseVisualStyleBackColor = False
        '
        'txtNbOptPts
        '
        Me.txtNbOptPts.AcceptsReturn = True
        Me.txtNbOptPts.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbOptPts.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbOptPts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbOptPts.Location = New System.Drawing.Point(144, 40)
        Me.txtNbOptPts.MaxLength = 0
        Me.txtNbOptPts.Name = "txtNbOptPts"
        Me.txtNbOptPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbOptPts.Size = New System.Drawing.Size(41, 20)
        Me.txtNbOptPts.TabIndex = 20
        Me.txtNbOptPts.Text = "Text1"
        '
        'lblBase
        '
        Me.lblBase.BackColor = System.Drawing.Color.Transparent
        Me.lblBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBase.Location = New System.Drawing.Point(24, 128)
        Me.lblBase.Name = "lblBase"
        Me.lblBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBase.Size = New System.Drawing.Size(30, 17)
        Me.lblBase.TabIndex = 26
        Me.lblBase.Text = "base"
        '
        'lblNbOptPts
        '
        Me.lblNbOptPts.BackColor = System.Drawing.SystemColors.Control
        Me.lblNbOptPts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNbOptPts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNbOptPts.Location = New System.Drawing.Point(8, 41)
        Me.lblNbOptPts.Name = "lblNbOptPts"
        Me.lblNbOptPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNbOptPts.Size = New System.Drawing.Size(129, 16)
        Me.lblNbOptPts.TabIndex = 19
        Me.lblNbOptPts.Text = "Maximu number of points"
        '
        'frmPERM_Parameters_USS
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(207, 371)
        Me.Controls.Add(Me.FrameOptimisation)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.FrameDuration)
        Me.Controls.Add(Me.FrameSimulation)
        Me.Controls.Add(Me.FrameOptim)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_Parameters_USS"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "88"
        Me.Text = "Numerical Parameter"
        Me.FrameOptimisation.ResumeLayout(False)
        Me.FrameOptimisation.PerformLayout()
        Me.FrameDuration.ResumeLayout(False)
        Me.FrameDuration.PerformLayout()
        Me.FrameSimulation.ResumeLayout(False)
        Me.FrameSimulation.PerformLayout()
        Me.FrameOptim.ResumeLayout(False)
        Me.FrameOptim.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
