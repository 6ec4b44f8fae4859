<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Optim_Home
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        Me.MdiParent = My.Forms.frmGEN_Main
        My.Forms.frmGEN_Main.Show()
    End Sub

    'Form reemplaza al método Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cboExit As System.Windows.Forms.ComboBox
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents FrameExit As System.Windows.Forms.GroupBox
    Public WithEvents _TextLowValue_1 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_1 As System.Windows.Forms.TextBox
    Public WithEvents _TextLowValue_0 As System.Windows.Forms.TextBox
    Public WithEvents _TextUpValue_0 As System.Windows.Forms.TextBox
    Public WithEvents checkDisplayBounds As System.Windows.Forms.CheckBox
    Public WithEvents txtsatMin_Final As System.Windows.Forms.TextBox
    Public WithEvents txtSatMin_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkSatMin_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtSatMax_Final As System.Windows.Forms.TextBox
    Public WithEvents txtSatMax_initial As System.Windows.Forms.TextBox
    Public WithEvents checkSatMax_Fit As System.Windows.Forms.CheckBox
    Public WithEvents cboSat_U As System.Windows.Forms.ComboBox
    Public WithEvents lblLower As System.Windows.Forms.Label
    Public WithEvents lblUpper As System.Windows.Forms.Label
    Public WithEvents _lblsat_1 As System.Windows.Forms.Label
    Public WithEvents _lblsat_0 As System.Windows.Forms.Label
    Public WithEvents _lblsat_2 As System.Windows.Forms.Label
    Public WithEvents frameEndPoints As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate_EndPoints As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdRun_NoFit As System.Windows.Forms.Button
    Public WithEvents txtError As System.Windows.Forms.TextBox
    Public WithEvents cmdRunFit As System.Windows.Forms.Button
    Public WithEvents lblError As System.Windows.Forms.Label
    Public WithEvents frameOptim As System.Windows.Forms.GroupBox
    Public WithEvents cmdPc As System.Windows.Forms.Button
    Public WithEvents cmdKr As System.Windows.Forms.Button
    Public WithEvents cmdObjective As System.Windows.Forms.Button
    'REMARQUE: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Optim_Home))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameExit = New System.Windows.Forms.GroupBox()
        Me.cboExit = New System.Windows.Forms.ComboBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.frameEndPoints = New System.Windows.Forms.GroupBox()
        Me._TextLowValue_1 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_1 = New System.Windows.Forms.TextBox()
        Me._TextLowValue_0 = New System.Windows.Forms.TextBox()
        Me._TextUpValue_0 = New System.Windows.Forms.TextBox()
        Me.checkDisplayBounds = New System.Windows.Forms.CheckBox()
        Me.txtsatMin_Final = New System.Windows.Forms.TextBox()
        Me.txtSatMin_Initial = New System.Windows.Forms.TextBox()
        Me.checkSatMin_Fit = New System.Windows.Forms.CheckBox()
        Me.txtSatMax_Final = New System.Windows.Forms.TextBox()
        Me.txtSatMax_initial = New System.Windows.Forms.TextBox()
        Me.checkSatMax_Fit = New System.Windows.Forms.CheckBox()
        Me.cboSat_U = New System.Windows.Forms.ComboBox()
        Me.lblLower = New System.Windows.Forms.Label()
        Me.lblUpper = New System.Windows.Forms.Label()
        Me._lblsat_1 = New System.Windows.Forms.Label()
        Me._lblsat_0 = New System.Windows.Forms.Label()
        Me._lblsat_2 = New System.Windows.Forms.Label()
        Me.cmdValidate_EndPoints = New System.Windows.Forms.Button()
        Me.frameOptim = New System.Windows.Forms.GroupBox()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdRun_NoFit = New System.Windows.Forms.Button()
        Me.txtError = New System.Windows.Forms.TextBox()
        Me.cmdRunFit = New System.Windows.Forms.Button()
        Me.lblError = New System.Windows.Forms.Label()
        Me.cmdPc = New System.Windows.Forms.Button()
        Me.cmdKr = New System.Windows.Forms.Button()
        Me.cmdObjective = New System.Windows.Forms.Button()
        Me.FrameExit.SuspendLayout()
        Me.frameEndPoints.SuspendLayout()
        Me.frameOptim.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameExit
        '
        Me.FrameExit.BackColor = System.Drawing.SystemColors.Control
        Me.FrameExit.Controls.Add(Me.cboExit)
        Me.FrameExit.Controls.Add(Me.cmdExit)
        Me.FrameExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameExit.Location = New System.Drawing.Point(8, 360)
        Me.FrameExit.Name = "FrameExit"
        Me.FrameExit.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameExit.Size = New System.Drawing.Size(185, 49)
        Me.FrameExit.TabIndex = 29
        Me.FrameExit.TabStop = False
        Me.FrameExit.Text = "exit and  saving"
        '
        'cboExit
        '
        Me.cboExit.BackColor = System.Drawing.SystemColors.Window
        Me.cboExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboExit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboExit.Items.AddRange(New Object() {"without saving", "save Kr and Pc", "save Kr only", "save Pc only"})
        Me.cboExit.Location = New System.Drawing.Point(64, 19)
        Me.cboExit.Name = "cboExit"
        Me.cboExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboExit.Size = New System.Drawing.Size(113, 21)
        Me.cboExit.TabIndex = 31
        Me.cboExit.Text = "Combo1"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(8, 19)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(49, 21)
        Me.cmdExit.TabIndex = 30
        Me.cmdExit.Text = "exit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'frameEndPoints
        '
        Me.frameEndPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frameEndPoints.Controls.Add(Me._TextLowValue_1)
        Me.frameEndPoints.Controls.Add(Me._TextUpValue_1)
        Me.frameEndPoints.Controls.Add(Me._TextLowValue_0)
        Me.frameEndPoints.Controls.Add(Me._TextUpValue_0)
        Me.frameEndPoints.Controls.Add(Me.checkDisplayBounds)
        Me.frameEndPoints.Controls.Add(Me.txtsatMin_Final)
        Me.frameEndPoints.Controls.Add(Me.txtSatMin_Initial)
        Me.frameEndPoints.Controls.Add(Me.checkSatMin_Fit)
        Me.frameEndPoints.Controls.Add(Me.txtSatMax_Final)
        Me.frameEndPoints.Controls.Add(Me.txtSatMax_initial)
        Me.frameEndPoints.Controls.Add(Me.checkSatMax_Fit)
        Me.frameEndPoints.Controls.Add(Me.cboSat_U)
        Me.frameEndPoints.Controls.Add(Me.lblLower)
        Me.frameEndPoints.Controls.Add(Me.lblUpper)
        Me.frameEndPoints.Controls.Add(Me._lblsat_1)
        Me.frameEndPoints.Controls.Add(Me._lblsat_0)
        Me.frameEndPoints.Controls.Add(Me._lblsat_2)
        Me.frameEndPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameEndPoints.Location = New System.Drawing.Point(8, 80)
        Me.frameEndPoints.Name = "frameEndPoints"
        Me.frameEndPoints.Padding = New System.Windows.Forms.Padding(0)
        Me.frameEndPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameEndPoints.Size = New System.Drawing.Size(285, 137)
        Me.frameEndPoints.TabIndex = 3
        Me.frameEndPoints.TabStop = False
        Me.frameEndPoints.Text = "end points saturations"
        '
        '_TextLowValue_1
        '
        Me._TextLowValue_1.AcceptsReturn = True
        Me._TextLowValue_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_1.Location = New System.Drawing.Point(188, 72)
        Me._TextLowValue_1.MaxLength = 0
        Me._TextLowValue_1.Name = "_TextLowValue_1"
        Me._TextLowValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_1.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_1.TabIndex = 16
        Me._TextLowValue_1.Text = "0.00e+0"
        '
        '_TextUpValue_1
        '
        Me._TextUpValue_1.AcceptsReturn = True
        Me._TextUpValue_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_1.Location = New System.Drawing.Point(232, 72)
        Me._TextUpValue_1.MaxLength = 0
        Me._TextUpValue_1.Name = "_TextUpValue_1"
        Me._TextUpValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_1.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_1.TabIndex = 17
        '
        '_TextLowValue_0
        '
        Me._TextLowValue_0.AcceptsReturn = True
        Me._TextLowValue_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextLowValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextLowValue_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextLowValue_0.Location = New System.Drawing.Point(188, 48)
        Me._TextLowValue_0.MaxLength = 0
        Me._TextLowValue_0.Name = "_TextLowValue_0"
        Me._TextLowValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextLowValue_0.Size = New System.Drawing.Size(46, 20)
        Me._TextLowValue_0.TabIndex = 11
        Me._TextLowValue_0.Text = "0.00e+0"
        '
        '_TextUpValue_0
        '
        Me._TextUpValue_0.AcceptsReturn = True
        Me._TextUpValue_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextUpValue_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextUpValue_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextUpValue_0.Location = New System.Drawing.Point(232, 48)
        Me._TextUpValue_0.MaxLength = 0
        Me._TextUpValue_0.Name = "_TextUpValue_0"
        Me._TextUpValue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextUpValue_0.Size = New System.Drawing.Size(46, 20)
        Me._TextUpValue_0.TabIndex = 12
        '
        'checkDisplayBounds
        '
        Me.checkDisplayBounds.BackColor = System.Drawing.SystemColors.Control
        Me.checkDisplayBounds.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDisplayBounds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDisplayBounds.Location = New System.Drawing.Point(8, 92)
        Me.checkDisplayBounds.Name = "checkDisplayBounds"
        Me.checkDisplayBounds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDisplayBounds.Size = New System.Drawing.Size(97, 17)
        Me.checkDisplayBounds.TabIndex = 18
        Me.checkDisplayBounds.Text = "display bounds"
        Me.checkDisplayBounds.UseVisualStyleBackColor = False
        '
        'txtsatMin_Final
        '
        Me.txtsatMin_Final.AcceptsReturn = True
        Me.txtsatMin_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtsatMin_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsatMin_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsatMin_Final.Location = New System.Drawing.Point(112, 48)
        Me.txtsatMin_Final.MaxLength = 0
        Me.txtsatMin_Final.Name = "txtsatMin_Final"
        Me.txtsatMin_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsatMin_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtsatMin_Final.TabIndex = 10
        Me.txtsatMin_Final.TabStop = False
        '
        'txtSatMin_Initial
        '
        Me.txtSatMin_Initial.AcceptsReturn = True
        Me.txtSatMin_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtSatMin_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSatMin_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSatMin_Initial.Location = New System.Drawing.Point(56, 48)
        Me.txtSatMin_Initial.MaxLength = 0
        Me.txtSatMin_Initial.Name = "txtSatMin_Initial"
        Me.txtSatMin_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSatMin_Initial.Size = New System.Drawing.Size(49, 20)
        Me.txtSatMin_Initial.TabIndex = 9
        Me.txtSatMin_Initial.Text = "0"
        '
        'checkSatMin_Fit
        '
        Me.checkSatMin_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkSatMin_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkSatMin_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkSatMin_Fit.Location = New System.Drawing.Point(8, 48)
        Me.checkSatMin_Fit.Name = "checkSatMin_Fit"
        Me.checkSatMin_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkSatMin_Fit.Size = New System.Drawing.Size(42, 17)
        Me.checkSatMin_Fit.TabIndex = 8
        Me.checkSatMin_Fit.Text = "min"
        Me.checkSatMin_Fit.UseVisualStyleBackColor = False
        '
        'txtSatMax_Final
        '
        Me.txtSatMax_Final.AcceptsReturn = True
        Me.txtSatMax_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtSatMax_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSatMax_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSatMax_Final.Location = New System.Drawing.Point(112, 72)
        Me.txtSatMax_Final.MaxLength = 0
        Me.txtSatMax_Final.Name = "txtSatMax_Final"
        Me.txtSatMax_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSatMax_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtSatMax_Final.TabIndex = 15
        Me.txtSatMax_Final.TabStop = False
        '
        'txtSatMax_initial
        '
        Me.txtSatMax_initial.AcceptsReturn = True
        Me.txtSatMax_initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtSatMax_initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSatMax_initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSatMax_initial.Location = New System.Drawing.Point(56, 72)
        Me.txtSatMax_initial.MaxLength = 0
        Me.txtSatMax_initial.Name = "txtSatMax_initial"
        Me.txtSatMax_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSatMax_initial.Size = New System.Drawing.Size(49, 20)
        Me.txtSatMax_initial.TabIndex = 14
        Me.txtSatMax_initial.Text = "1"
        '
        'checkSatMax_Fit
        '
        Me.checkSatMax_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkSatMax_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkSatMax_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkSatMax_Fit.Location = New System.Drawing.Point(8, 72)
        Me.checkSatMax_Fit.Name = "checkSatMax_Fit"
        Me.checkSatMax_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkSatMax_Fit.Size = New System.Drawing.Size(49, 20)
        Me.checkSatMax_Fit.TabIndex = 13
        Me.checkSatMax_Fit.Text = "max"
        Me.checkSatMax_Fit.UseVisualStyleBackColor = False
        '
        'cboSat_U
        '
        Me.cboSat_U.BackColor = System.Drawing.SystemColors.Window
        Me.cboSat_U.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSat_U.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSat_U.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSat_U.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboSat_U.Location = New System.Drawing.Point(104, 108)
        Me.cboSat_U.Name = "cboSat_U"
        Me.cboSat_U.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSat_U.Size = New System.Drawing.Size(65, 21)
        Me.cboSat_U.TabIndex = 19
        '
        'lblLower
        '
        Me.lblLower.BackColor = System.Drawing.Color.Transparent
        Me.lblLower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLower.Location = New System.Drawing.Point(192, 32)
        Me.lblLower.Name = "lblLower"
        Me.lblLower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLower.Size = New System.Drawing.Size(33, 13)
        Me.lblLower.TabIndex = 6
        Me.lblLower.Text = "lower"
        Me.lblLower.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUpper
        '
        Me.lblUpper.AutoSize = True
        Me.lblUpper.BackColor = System.Drawing.Color.Transparent
        Me.lblUpper.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUpper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUpper.Location = New System.Drawing.Point(232, 32)
        Me.lblUpper.Name = "lblUpper"
        Me.lblUpper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUpper.Size = New System.Drawing.Size(34, 13)
        Me.lblUpper.TabIndex = 7
        Me.lblUpper.Text = "upper"
        Me.lblUpper.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblsat_1
        '
        Me._lblsat_1.BackColor = System.Drawing.Color.Transparent
        Me._lblsat_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblsat_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblsat_1.Location = New System.Drawing.Point(8, 32)
        Me._lblsat_1.Name = "_lblsat_1"
        Me._lblsat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblsat_1.Size = New System.Drawing.Size(169, 17)
        Me._lblsat_1.TabIndex = 5
        Me._lblsat_1.Text = "fit                initial               result"
        '
        '_lblsat_0
        '
        Me._lblsat_0.BackColor = System.Drawing.Color.Transparent
        Me._lblsat_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblsat_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblsat_0.Location = New System.Drawing.Point(8, 16)
        Me._lblsat_0.Name = "_lblsat_0"
        Me._lblsat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblsat_0.Size = New System.Drawing.Size(153, 17)
        Me._lblsat_0.TabIndex = 4
        Me._lblsat_0.Text = "ref saturation"
        '
        '_lblsat_2
        '
        Me._lblsat_2.BackColor = System.Drawing.Color.Transparent
        Me._lblsat_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblsat_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblsat_2.Location = New System.Drawing.Point(8, 112)
        Me._lblsat_2.Name = "_lblsat_2"
        Me._lblsat_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblsat_2.Size = New System.Drawing.Size(81, 17)
        Me._lblsat_2.TabIndex = 20
        Me._lblsat_2.Text = "Saturation Unit"
        '
        'cmdValidate_EndPoints
        '
        Me.cmdValidate_EndPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate_EndPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate_EndPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate_EndPoints.Location = New System.Drawing.Point(80, 120)
        Me.cmdValidate_EndPoints.Name = "cmdValidate_EndPoints"
        Me.cmdValidate_EndPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate_EndPoints.Size = New System.Drawing.Size(65, 25)
        Me.cmdValidate_EndPoints.TabIndex = 21
        Me.cmdValidate_EndPoints.TabStop = False
        Me.cmdValidate_EndPoints.Text = "validate"
        Me.cmdValidate_EndPoints.UseVisualStyleBackColor = False
        '
        'frameOptim
        '
        Me.frameOptim.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frameOptim.Controls.Add(Me.cmdAccept)
        Me.frameOptim.Controls.Add(Me.cmdStop)
        Me.frameOptim.Controls.Add(Me.cmdRun_NoFit)
        Me.frameOptim.Controls.Add(Me.txtError)
        Me.frameOptim.Controls.Add(Me.cmdRunFit)
        Me.frameOptim.Controls.Add(Me.lblError)
        Me.frameOptim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameOptim.Location = New System.Drawing.Point(8, 224)
        Me.frameOptim.Name = "frameOptim"
        Me.frameOptim.Padding = New System.Windows.Forms.Padding(0)
        Me.frameOptim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameOptim.Size = New System.Drawing.Size(185, 129)
        Me.frameOptim.TabIndex = 22
        Me.frameOptim.TabStop = False
        Me.frameOptim.Text = "optimization"
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAccept.CausesValidation = False
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(104, 56)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(73, 25)
        Me.cmdAccept.TabIndex = 26
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.CausesValidation = False
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(32, 56)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(49, 25)
        Me.cmdStop.TabIndex = 25
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'cmdRun_NoFit
        '
        Me.cmdRun_NoFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdRun_NoFit.CausesValidation = False
        Me.cmdRun_NoFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRun_NoFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRun_NoFit.Location = New System.Drawing.Point(8, 24)
        Me.cmdRun_NoFit.Name = "cmdRun_NoFit"
        Me.cmdRun_NoFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRun_NoFit.Size = New System.Drawing.Size(73, 25)
        Me.cmdRun_NoFit.TabIndex = 23
        Me.cmdRun_NoFit.Text = "run no optim"
        Me.cmdRun_NoFit.UseVisualStyleBackColor = False
        '
        'txtError
        '
        Me.txtError.AcceptsReturn = True
        Me.txtError.BackColor = System.Drawing.SystemColors.Window
        Me.txtError.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtError.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtError.Location = New System.Drawing.Point(104, 94)
        Me.txtError.MaxLength = 0
        Me.txtError.Name = "txtError"
        Me.txtError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtError.Size = New System.Drawing.Size(73, 20)
        Me.txtError.TabIndex = 28
        Me.txtError.TabStop = False
        '
        'cmdRunFit
        '
        Me.cmdRunFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdRunFit.CausesValidation = False
        Me.cmdRunFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRunFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRunFit.Location = New System.Drawing.Point(104, 24)
        Me.cmdRunFit.Name = "cmdRunFit"
        Me.cmdRunFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRunFit.Size = New System.Drawing.Size(73, 25)
        Me.cmdRunFit.TabIndex = 24
        Me.cmdRunFit.Text = "run optim"
        Me.cmdRunFit.UseVisualStyleBackColor = False
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.Color.Transparent
        Me.lblError.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblError.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblError.Location = New System.Drawing.Point(32, 96)
        Me.lblError.Name = "lblError"
        Me.lblError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblError.Size = New System.Drawing.Size(49, 25)
        Me.lblError.TabIndex = 27
        Me.lblError.Text = "error"
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdPc
        '
        Me.cmdPc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPc.Location = New System.Drawing.Point(104, 48)
        Me.cmdPc.Name = "cmdPc"
        Me.cmdPc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPc.Size = New System.Drawing.Size(89, 25)
        Me.cmdPc.TabIndex = 2
        Me.cmdPc.Text = "Pc optimization"
        Me.cmdPc.UseVisualStyleBackColor = False
        '
        'cmdKr
        '
        Me.cmdKr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKr.Location = New System.Drawing.Point(8, 48)
        Me.cmdKr.Name = "cmdKr"
        Me.cmdKr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKr.Size = New System.Drawing.Size(89, 25)
        Me.cmdKr.TabIndex = 1
        Me.cmdKr.Text = "Kr optimization"
        Me.cmdKr.UseVisualStyleBackColor = False
        '
        'cmdObjective
        '
        Me.cmdObjective.BackColor = System.Drawing.SystemColors.Control
        Me.cmdObjective.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdObjective.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdObjective.Location = New System.Drawing.Point(56, 8)
        Me.cmdObjective.Name = "cmdObjective"
        Me.cmdObjective.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdObjective.Size = New System.Drawing.Size(89, 34)
        Me.cmdObjective.TabIndex = 0
        Me.cmdObjective.Text = "objective function"
        Me.cmdObjective.UseVisualStyleBackColor = False
        '
        'frmTPF_Optim_Home
        '
        Me.AcceptButton = Me.cmdValidate_EndPoints
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(424, 414)
        Me.Controls.Add(Me.FrameExit)
        Me.Controls.Add(Me.frameEndPoints)
        Me.Controls.Add(Me.cmdValidate_EndPoints)
        Me.Controls.Add(Me.frameOptim)
        Me.Controls.Add(Me.cmdPc)
        Me.Controls.Add(Me.cmdKr)
        Me.Controls.Add(Me.cmdObjective)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Optim_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8"
        Me.Text = "Optimization"
        Me.FrameExit.ResumeLayout(False)
        Me.frameEndPoints.ResumeLayout(False)
        Me.frameEndPoints.PerformLayout()
        Me.frameOptim.ResumeLayout(False)
        Me.frameOptim.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
