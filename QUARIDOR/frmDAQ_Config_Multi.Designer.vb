<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDAQ_Config_Multi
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
    Public WithEvents CheckPeriodAuto As System.Windows.Forms.CheckBox
    Public WithEvents _cboUnit_Rec_Time_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboUnit_Rec_Period_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Rec_Period_2 As System.Windows.Forms.TextBox
    Public WithEvents _txt_Rec_Time_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Rec_Time_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboUnit_Rec_Period_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Rec_Period_1 As System.Windows.Forms.TextBox
    Public WithEvents _txt_Rec_Time_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Rec_Time_0 As System.Windows.Forms.ComboBox
    Public WithEvents _cboUnit_Rec_Period_0 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Rec_Period_0 As System.Windows.Forms.TextBox
    Public WithEvents _txt_Rec_Time_0 As System.Windows.Forms.TextBox
    Public WithEvents lblPeriodAutoInfo As System.Windows.Forms.Label
    Public WithEvents _lblPeriodAuto_1 As System.Windows.Forms.Label
    Public WithEvents _lblPeriodAuto_0 As System.Windows.Forms.Label
    Public WithEvents FramePeriodAuto As System.Windows.Forms.GroupBox
    Public WithEvents TimerCalc_a_b As System.Windows.Forms.Timer
    Public WithEvents txtMaxPoints_Display As System.Windows.Forms.TextBox
    Public WithEvents txtMaxPoints_Record As System.Windows.Forms.TextBox
    Public WithEvents _lblFrameMaxNbPts_0 As System.Windows.Forms.Label
    Public WithEvents _lblFrameMaxNbPts_1 As System.Windows.Forms.Label
    Public WithEvents FrameMaxNbPts As System.Windows.Forms.GroupBox
    Public WithEvents _Check_Cal_Calculation_1 As System.Windows.Forms.CheckBox
    Public WithEvents _txt_Cal_b_1 As System.Windows.Forms.TextBox
    Public WithEvents _txt_Cal_a_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Cal_1 As System.Windows.Forms.ComboBox
    Public WithEvents _lblCal_3 As System.Windows.Forms.Label
    Public WithEvents _lblCal_2 As System.Windows.Forms.Label
    Public WithEvents _lblCal_1 As System.Windows.Forms.Label
    Public WithEvents _lblCal_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_cal_1 As System.Windows.Forms.Label
    Public WithEvents FrameCal As System.Windows.Forms.GroupBox
    Public WithEvents _check_Channel_1 As System.Windows.Forms.CheckBox
    Public WithEvents _cbo_Channel_1 As System.Windows.Forms.ComboBox
    Public WithEvents _cboGain_Channel_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtName_Channel_1 As System.Windows.Forms.TextBox
    Public WithEvents _cboType_Channel_1 As System.Windows.Forms.ComboBox
    Public WithEvents lblConfigSelect As System.Windows.Forms.Label
    Public WithEvents lblConfigChannel As System.Windows.Forms.Label
    Public WithEvents lblConfigGain As System.Windows.Forms.Label
    Public WithEvents lblConfigName As System.Windows.Forms.Label
    Public WithEvents lblConfigType As System.Windows.Forms.Label
    Public WithEvents FrameConfig As System.Windows.Forms.GroupBox
    Public WithEvents _cmdCalc_2 As System.Windows.Forms.Button
    Public WithEvents _cmdCalc_1 As System.Windows.Forms.Button
    Public WithEvents _cmdCalc_0 As System.Windows.Forms.Button
    Public WithEvents _txtCalc_a_b_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtCalc_a_b_1 As System.Windows.Forms.TextBox
    Public WithEvents _lblcalc_a_b_0 As System.Windows.Forms.Label
    Public WithEvents _lblcalc_a_b_1 As System.Windows.Forms.Label
    Public WithEvents FrameCalc_a_b As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents lblInformation As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.FramePeriodAuto = New System.Windows.Forms.GroupBox
        Me.CheckPeriodAuto = New System.Windows.Forms.CheckBox
        Me._cboUnit_Rec_Time_2 = New System.Windows.Forms.ComboBox
        Me._cboUnit_Rec_Period_2 = New System.Windows.Forms.ComboBox
        Me._txt_Rec_Period_2 = New System.Windows.Forms.TextBox
        Me._txt_Rec_Time_2 = New System.Windows.Forms.TextBox
        Me._cboUnit_Rec_Time_1 = New System.Windows.Forms.ComboBox
        Me._cboUnit_Rec_Period_1 = New System.Windows.Forms.ComboBox
        Me._txt_Rec_Period_1 = New System.Windows.Forms.TextBox
        Me._txt_Rec_Time_1 = New System.Windows.Forms.TextBox
        Me._cboUnit_Rec_Time_0 = New System.Windows.Forms.ComboBox
        Me._cboUnit_Rec_Period_0 = New System.Windows.Forms.ComboBox
        Me._txt_Rec_Period_0 = New System.Windows.Forms.TextBox
        Me._txt_Rec_Time_0 = New System.Windows.Forms.TextBox
        Me.lblPeriodAutoInfo = New System.Windows.Forms.Label
        Me._lblPeriodAuto_1 = New System.Windows.Forms.Label
        Me._lblPeriodAuto_0 = New System.Windows.Forms.Label
        Me.TimerCalc_a_b = New System.Windows.Forms.Timer(components)
        Me.FrameMaxNbPts = New System.Windows.Forms.GroupBox
        Me.txtMaxPoints_Display = New System.Windows.Forms.TextBox
        Me.txtMaxPoints_Record = New System.Windows.Forms.TextBox
        Me._lblFrameMaxNbPts_0 = New System.Windows.Forms.Label
        Me._lblFrameMaxNbPts_1 = New System.Windows.Forms.Label
        Me.FrameCal = New System.Windows.Forms.GroupBox
        Me._Check_Cal_Calculation_1 = New System.Windows.Forms.CheckBox
        Me._txt_Cal_b_1 = New System.Windows.Forms.TextBox
        Me._txt_Cal_a_1 = New System.Windows.Forms.TextBox
        Me._cboUnit_Cal_1 = New System.Windows.Forms.ComboBox
        Me._lblCal_3 = New System.Windows.Forms.Label
        Me._lblCal_2 = New System.Windows.Forms.Label
        Me._lblCal_1 = New System.Windows.Forms.Label
        Me._lblCal_0 = New System.Windows.Forms.Label
        Me._lbl_cal_1 = New System.Windows.Forms.Label
        Me.FrameConfig = New System.Windows.Forms.GroupBox
        Me._check_Channel_1 = New System.Windows.Forms.CheckBox
        Me._cbo_Channel_1 = New System.Windows.Forms.ComboBox
        Me._cboGain_Channel_1 = New System.Windows.Forms.ComboBox
        Me._txtName_Channel_1 = New System.Windows.Forms.TextBox
        Me._cboType_Channel_1 = New System.Windows.Forms.ComboBox
        Me.lblConfigSelect = New System.Windows.Forms.Label
        Me.lblConfigChannel = New System.Windows.Forms.Label
        Me.lblConfigGain = New System.Windows.Forms.Label
        Me.lblConfigName = New System.Windows.Forms.Label
        Me.lblConfigType = New System.Windows.Forms.Label
        Me.FrameCalc_a_b = New System.Windows.Forms.GroupBox
        Me._cmdCalc_2 = New System.Windows.Forms.Button
        Me._cmdCalc_1 = New System.Windows.Forms.Button
        Me._cmdCalc_0 = New System.Windows.Forms.Button
        Me._txtCalc_a_b_0 = New System.Windows.Forms.TextBox
        Me._txtCalc_a_b_1 = New System.Windows.Forms.TextBox
        Me._lblcalc_a_b_0 = New System.Windows.Forms.Label
        Me._lblcalc_a_b_1 = New System.Windows.Forms.Label
        Me.cmdValidate = New System.Windows.Forms.Button
        Me.lblInformation = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.FramePeriodAuto.SuspendLayout()
        Me.FrameMaxNbPts.SuspendLayout()
        Me.FrameCal.SuspendLayout()
        Me.FrameConfig.SuspendLayout()
        Me.FrameCalc_a_b.SuspendLayout()
        Me.SuspendLayout()
        '
        'FramePeriodAuto
        '
        Me.FramePeriodAuto.BackColor = System.Drawing.SystemColors.Control
        Me.FramePeriodAuto.Controls.Add(Me.CheckPeriodAuto)
        Me.FramePeriodAuto.Controls.Add(Me._cboUnit_Rec_Time_2)
        Me.FramePeriodAuto.Controls.Add(Me._cboUnit_Rec_Period_2)
        Me.FramePeriodAuto.Controls.Add(Me._txt_Rec_Period_2)
        Me.FramePeriodAuto.Controls.Add(Me._txt_Rec_Time_2)
        Me.FramePeriodAuto.Controls.Add(Me._cboUnit_Rec_Time_1)
        Me.FramePeriodAuto.Controls.Add(Me._cboUnit_Rec_Period_1)
        Me.FramePeriodAuto.Controls.Add(Me._txt_Rec_Period_1)
        Me.FramePeriodAuto.Controls.Add(Me._txt_Rec_Time_1)
        Me.FramePeriodAuto.Controls.Add(Me._cboUnit_Rec_Time_0)
        Me.FramePeriodAuto.Controls.Add(Me._cboUnit_Rec_Period_0)
        Me.FramePeriodAuto.Controls.Add(Me._txt_Rec_Period_0)
        Me.FramePeriodAuto.Controls.Add(Me._txt_Rec_Time_0)
        Me.FramePeriodAuto.Controls.Add(Me.lblPeriodAutoInfo)
        Me.FramePeriodAuto.Controls.Add(Me._lblPeriodAuto_1)
        Me.FramePeriodAuto.Controls.Add(Me._lblPeriodAuto_0)
        Me.FramePeriodAuto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePeriodAuto.Location = New System.Drawing.Point(180, 316)
        Me.FramePeriodAuto.Name = "FramePeriodAuto"
        Me.FramePeriodAuto.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePeriodAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePeriodAuto.Size = New System.Drawing.Size(281, 113)
        Me.FramePeriodAuto.TabIndex = 27
        Me.FramePeriodAuto.TabStop = False
        Me.FramePeriodAuto.Text = "automatic period for data recording"
        '
        'CheckPeriodAuto
        '
        Me.CheckPeriodAuto.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPeriodAuto.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPeriodAuto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPeriodAuto.Location = New System.Drawing.Point(12, 20)
        Me.CheckPeriodAuto.Name = "CheckPeriodAuto"
        Me.CheckPeriodAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPeriodAuto.Size = New System.Drawing.Size(61, 17)
        Me.CheckPeriodAuto.TabIndex = 28
        Me.CheckPeriodAuto.Text = "Enabled"
        Me.CheckPeriodAuto.UseVisualStyleBackColor = False
        '
        '_cboUnit_Rec_Time_2
        '
        Me._cboUnit_Rec_Time_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Rec_Time_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Rec_Time_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Rec_Time_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Rec_Time_2.Location = New System.Drawing.Point(128, 84)
        Me._cboUnit_Rec_Time_2.Name = "_cboUnit_Rec_Time_2"
        Me._cboUnit_Rec_Time_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Rec_Time_2.Size = New System.Drawing.Size(45, 21)
        Me._cboUnit_Rec_Time_2.TabIndex = 41
        '
        '_cboUnit_Rec_Period_2
        '
        Me._cboUnit_Rec_Period_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Rec_Period_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Rec_Period_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Rec_Period_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Rec_Period_2.Location = New System.Drawing.Point(228, 84)
        Me._cboUnit_Rec_Period_2.Name = "_cboUnit_Rec_Period_2"
        Me._cboUnit_Rec_Period_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Rec_Period_2.Size = New System.Drawing.Size(45, 21)
        Me._cboUnit_Rec_Period_2.TabIndex = 43
        '
        '_txt_Rec_Period_2
        '
        Me._txt_Rec_Period_2.AcceptsReturn = True
        Me._txt_Rec_Period_2.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Rec_Period_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Rec_Period_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Rec_Period_2.Location = New System.Drawing.Point(180, 84)
        Me._txt_Rec_Period_2.MaxLength = 0
        Me._txt_Rec_Period_2.Name = "_txt_Rec_Period_2"
        Me._txt_Rec_Period_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Rec_Period_2.Size = New System.Drawing.Size(45, 20)
        Me._txt_Rec_Period_2.TabIndex = 42
        Me._txt_Rec_Period_2.Text = "0"
        '
        '_txt_Rec_Time_2
        '
        Me._txt_Rec_Time_2.AcceptsReturn = True
        Me._txt_Rec_Time_2.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Rec_Time_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Rec_Time_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Rec_Time_2.Location = New System.Drawing.Point(80, 84)
        Me._txt_Rec_Time_2.MaxLength = 0
        Me._txt_Rec_Time_2.Name = "_txt_Rec_Time_2"
        Me._txt_Rec_Time_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Rec_Time_2.Size = New System.Drawing.Size(45, 20)
        Me._txt_Rec_Time_2.TabIndex = 40
        Me._txt_Rec_Time_2.Text = "0"
        '
        '_cboUnit_Rec_Time_1
        '
        Me._cboUnit_Rec_Time_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Rec_Time_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Rec_Time_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Rec_Time_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Rec_Time_1.Location = New System.Drawing.Point(128, 60)
        Me._cboUnit_Rec_Time_1.Name = "_cboUnit_Rec_Time_1"
        Me._cboUnit_Rec_Time_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Rec_Time_1.Size = New System.Drawing.Size(45, 21)
        Me._cboUnit_Rec_Time_1.TabIndex = 37
        '
        '_cboUnit_Rec_Period_1
        '
        Me._cboUnit_Rec_Period_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Rec_Period_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Rec_Period_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Rec_Period_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Rec_Period_1.Location = New System.Drawing.Point(228, 60)
        Me._cboUnit_Rec_Period_1.Name = "_cboUnit_Rec_Period_1"
        Me._cboUnit_Rec_Period_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Rec_Period_1.Size = New System.Drawing.Size(45, 21)
        Me._cboUnit_Rec_Period_1.TabIndex = 39
        '
        '_txt_Rec_Period_1
        '
        Me._txt_Rec_Period_1.AcceptsReturn = True
        Me._txt_Rec_Period_1.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Rec_Period_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Rec_Period_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Rec_Period_1.Location = New System.Drawing.Point(180, 60)
        Me._txt_Rec_Period_1.MaxLength = 0
        Me._txt_Rec_Period_1.Name = "_txt_Rec_Period_1"
        Me._txt_Rec_Period_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Rec_Period_1.Size = New System.Drawing.Size(45, 20)
        Me._txt_Rec_Period_1.TabIndex = 38
        Me._txt_Rec_Period_1.Text = "0"
        '
        '_txt_Rec_Time_1
        '
        Me._txt_Rec_Time_1.AcceptsReturn = True
        Me._txt_Rec_Time_1.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Rec_Time_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Rec_Time_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Rec_Time_1.Location = New System.Drawing.Point(80, 60)
        Me._txt_Rec_Time_1.MaxLength = 0
        Me._txt_Rec_Time_1.Name = "_txt_Rec_Time_1"
        Me._txt_Rec_Time_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Rec_Time_1.Size = New System.Drawing.Size(45, 20)
        Me._txt_Rec_Time_1.TabIndex = 36
        Me._txt_Rec_Time_1.Text = "0"
        '
        '_cboUnit_Rec_Time_0
        '
        Me._cboUnit_Rec_Time_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Rec_Time_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Rec_Time_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Rec_Time_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Rec_Time_0.Location = New System.Drawing.Point(128, 36)
        Me._cboUnit_Rec_Time_0.Name = "_cboUnit_Rec_Time_0"
        Me._cboUnit_Rec_Time_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Rec_Time_0.Size = New System.Drawing.Size(45, 21)
        Me._cboUnit_Rec_Time_0.TabIndex = 32
        '
        '_cboUnit_Rec_Period_0
        '
        Me._cboUnit_Rec_Period_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Rec_Period_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Rec_Period_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Rec_Period_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Rec_Period_0.Location = New System.Drawing.Point(228, 36)
        Me._cboUnit_Rec_Period_0.Name = "_cboUnit_Rec_Period_0"
        Me._cboUnit_Rec_Period_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Rec_Period_0.Size = New System.Drawing.Size(45, 21)
        Me._cboUnit_Rec_Period_0.TabIndex = 34
        '
        '_txt_Rec_Period_0
        '
        Me._txt_Rec_Period_0.AcceptsReturn = True
        Me._txt_Rec_Period_0.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Rec_Period_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Rec_Period_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Rec_Period_0.Location = New System.Drawing.Point(180, 36)
        Me._txt_Rec_Period_0.MaxLength = 0
        Me._txt_Rec_Period_0.Name = "_txt_Rec_Period_0"
        Me._txt_Rec_Period_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Rec_Period_0.Size = New System.Drawing.Size(45, 20)
        Me._txt_Rec_Period_0.TabIndex = 33
        Me._txt_Rec_Period_0.Text = "0"
        '
        '_txt_Rec_Time_0
        '
        Me._txt_Rec_Time_0.AcceptsReturn = True
        Me._txt_Rec_Time_0.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Rec_Time_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Rec_Time_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Rec_Time_0.Location = New System.Drawing.Point(80, 36)
        Me._txt_Rec_Time_0.MaxLength = 0
        Me._txt_Rec_Time_0.Name = "_txt_Rec_Time_0"
        Me._txt_Rec_Time_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Rec_Time_0.Size = New System.Drawing.Size(45, 20)
        Me._txt_Rec_Time_0.TabIndex = 31
        Me._txt_Rec_Time_0.Text = "0"
        '
        'lblPeriodAutoInfo
        '
        Me.lblPeriodAutoInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblPeriodAutoInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPeriodAutoInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPeriodAutoInfo.Location = New System.Drawing.Point(8, 40)
        Me.lblPeriodAutoInfo.Name = "lblPeriodAutoInfo"
        Me.lblPeriodAutoInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPeriodAutoInfo.Size = New System.Drawing.Size(67, 65)
        Me.lblPeriodAutoInfo.TabIndex = 35
        Me.lblPeriodAutoInfo.Text = "if t>time then period = max(T,min), with T the record period"
        '
        '_lblPeriodAuto_1
        '
        Me._lblPeriodAuto_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblPeriodAuto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPeriodAuto_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPeriodAuto_1.Location = New System.Drawing.Point(180, 20)
        Me._lblPeriodAuto_1.Name = "_lblPeriodAuto_1"
        Me._lblPeriodAuto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPeriodAuto_1.Size = New System.Drawing.Size(47, 14)
        Me._lblPeriodAuto_1.TabIndex = 30
        Me._lblPeriodAuto_1.Text = "period min"
        Me._lblPeriodAuto_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblPeriodAuto_0
        '
        Me._lblPeriodAuto_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblPeriodAuto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPeriodAuto_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPeriodAuto_0.Location = New System.Drawing.Point(88, 20)
        Me._lblPeriodAuto_0.Name = "_lblPeriodAuto_0"
        Me._lblPeriodAuto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPeriodAuto_0.Size = New System.Drawing.Size(30, 15)
        Me._lblPeriodAuto_0.TabIndex = 29
        Me._lblPeriodAuto_0.Text = "time"
        Me._lblPeriodAuto_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TimerCalc_a_b
        '
        Me.TimerCalc_a_b.Interval = 1
        '
        'FrameMaxNbPts
        '
        Me.FrameMaxNbPts.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMaxNbPts.Controls.Add(Me.txtMaxPoints_Display)
        Me.FrameMaxNbPts.Controls.Add(Me.txtMaxPoints_Record)
        Me.FrameMaxNbPts.Controls.Add(Me._lblFrameMaxNbPts_0)
        Me.FrameMaxNbPts.Controls.Add(Me._lblFrameMaxNbPts_1)
        Me.FrameMaxNbPts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMaxNbPts.Location = New System.Drawing.Point(8, 316)
        Me.FrameMaxNbPts.Name = "FrameMaxNbPts"
        Me.FrameMaxNbPts.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameMaxNbPts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameMaxNbPts.Size = New System.Drawing.Size(165, 73)
        Me.FrameMaxNbPts.TabIndex = 22
        Me.FrameMaxNbPts.TabStop = False
        Me.FrameMaxNbPts.Text = "maximum number of points"
        '
        'txtMaxPoints_Display
        '
        Me.txtMaxPoints_Display.AcceptsReturn = True
        Me.txtMaxPoints_Display.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxPoints_Display.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxPoints_Display.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxPoints_Display.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxPoints_Display.Location = New System.Drawing.Point(68, 24)
        Me.txtMaxPoints_Display.MaxLength = 0
        Me.txtMaxPoints_Display.Name = "txtMaxPoints_Display"
        Me.txtMaxPoints_Display.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxPoints_Display.Size = New System.Drawing.Size(89, 22)
        Me.txtMaxPoints_Display.TabIndex = 24
        Me.txtMaxPoints_Display.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMaxPoints_Record
        '
        Me.txtMaxPoints_Record.AcceptsReturn = True
        Me.txtMaxPoints_Record.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxPoints_Record.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxPoints_Record.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxPoints_Record.Location = New System.Drawing.Point(68, 48)
        Me.txtMaxPoints_Record.MaxLength = 0
        Me.txtMaxPoints_Record.Name = "txtMaxPoints_Record"
        Me.txtMaxPoints_Record.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxPoints_Record.Size = New System.Drawing.Size(89, 20)
        Me.txtMaxPoints_Record.TabIndex = 26
        Me.txtMaxPoints_Record.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblFrameMaxNbPts_0
        '
        Me._lblFrameMaxNbPts_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFrameMaxNbPts_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameMaxNbPts_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameMaxNbPts_0.Location = New System.Drawing.Point(8, 24)
        Me._lblFrameMaxNbPts_0.Name = "_lblFrameMaxNbPts_0"
        Me._lblFrameMaxNbPts_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameMaxNbPts_0.Size = New System.Drawing.Size(57, 19)
        Me._lblFrameMaxNbPts_0.TabIndex = 23
        Me._lblFrameMaxNbPts_0.Text = "for display"
        '
        '_lblFrameMaxNbPts_1
        '
        Me._lblFrameMaxNbPts_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFrameMaxNbPts_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFrameMaxNbPts_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFrameMaxNbPts_1.Location = New System.Drawing.Point(8, 48)
        Me._lblFrameMaxNbPts_1.Name = "_lblFrameMaxNbPts_1"
        Me._lblFrameMaxNbPts_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFrameMaxNbPts_1.Size = New System.Drawing.Size(57, 19)
        Me._lblFrameMaxNbPts_1.TabIndex = 25
        Me._lblFrameMaxNbPts_1.Text = "for record"
        '
        'FrameCal
        '
        Me.FrameCal.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCal.Controls.Add(Me._Check_Cal_Calculation_1)
        Me.FrameCal.Controls.Add(Me._txt_Cal_b_1)
        Me.FrameCal.Controls.Add(Me._txt_Cal_a_1)
        Me.FrameCal.Controls.Add(Me._cboUnit_Cal_1)
        Me.FrameCal.Controls.Add(Me._lblCal_3)
        Me.FrameCal.Controls.Add(Me._lblCal_2)
        Me.FrameCal.Controls.Add(Me._lblCal_1)
        Me.FrameCal.Controls.Add(Me._lblCal_0)
        Me.FrameCal.Controls.Add(Me._lbl_cal_1)
        Me.FrameCal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCal.Location = New System.Drawing.Point(444, 4)
        Me.FrameCal.Name = "FrameCal"
        Me.FrameCal.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCal.Size = New System.Drawing.Size(245, 305)
        Me.FrameCal.TabIndex = 12
        Me.FrameCal.TabStop = False
        Me.FrameCal.Text = "calibration:   Y = a.Volts + b"
        '
        '_Check_Cal_Calculation_1
        '
        Me._Check_Cal_Calculation_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Cal_Calculation_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Cal_Calculation_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Cal_Calculation_1.Location = New System.Drawing.Point(209, 56)
        Me._Check_Cal_Calculation_1.Name = "_Check_Cal_Calculation_1"
        Me._Check_Cal_Calculation_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Cal_Calculation_1.Size = New System.Drawing.Size(13, 21)
        Me._Check_Cal_Calculation_1.TabIndex = 21
        Me._Check_Cal_Calculation_1.UseVisualStyleBackColor = False
        '
        '_txt_Cal_b_1
        '
        Me._txt_Cal_b_1.AcceptsReturn = True
        Me._txt_Cal_b_1.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Cal_b_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Cal_b_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Cal_b_1.Location = New System.Drawing.Point(148, 56)
        Me._txt_Cal_b_1.MaxLength = 0
        Me._txt_Cal_b_1.Name = "_txt_Cal_b_1"
        Me._txt_Cal_b_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Cal_b_1.Size = New System.Drawing.Size(49, 20)
        Me._txt_Cal_b_1.TabIndex = 20
        Me._txt_Cal_b_1.Text = "Text1"
        '
        '_txt_Cal_a_1
        '
        Me._txt_Cal_a_1.AcceptsReturn = True
        Me._txt_Cal_a_1.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Cal_a_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Cal_a_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Cal_a_1.Location = New System.Drawing.Point(92, 56)
        Me._txt_Cal_a_1.MaxLength = 0
        Me._txt_Cal_a_1.Name = "_txt_Cal_a_1"
        Me._txt_Cal_a_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Cal_a_1.Size = New System.Drawing.Size(49, 20)
        Me._txt_Cal_a_1.TabIndex = 19
        Me._txt_Cal_a_1.Text = "Text1"
        '
        '_cboUnit_Cal_1
        '
        Me._cboUnit_Cal_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Cal_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Cal_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Cal_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Cal_1.Location = New System.Drawing.Point(20, 56)
        Me._cboUnit_Cal_1.Name = "_cboUnit_Cal_1"
        Me._cboUnit_Cal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Cal_1.Size = New System.Drawing.Size(65, 21)
        Me._cboUnit_Cal_1.TabIndex = 18
        '
        '_lblCal_3
        '
        Me._lblCal_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblCal_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCal_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCal_3.Location = New System.Drawing.Point(190, 30)
        Me._lblCal_3.Name = "_lblCal_3"
        Me._lblCal_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCal_3.Size = New System.Drawing.Size(47, 29)
        Me._lblCal_3.TabIndex = 16
        Me._lblCal_3.Text = "a and b calc."
        Me._lblCal_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblCal_2
        '
        Me._lblCal_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblCal_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCal_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCal_2.Location = New System.Drawing.Point(158, 32)
        Me._lblCal_2.Name = "_lblCal_2"
        Me._lblCal_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCal_2.Size = New System.Drawing.Size(17, 17)
        Me._lblCal_2.TabIndex = 15
        Me._lblCal_2.Text = "b"
        Me._lblCal_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblCal_1
        '
        Me._lblCal_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblCal_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCal_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCal_1.Location = New System.Drawing.Point(104, 32)
        Me._lblCal_1.Name = "_lblCal_1"
        Me._lblCal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCal_1.Size = New System.Drawing.Size(25, 17)
        Me._lblCal_1.TabIndex = 14
        Me._lblCal_1.Text = "a"
        Me._lblCal_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblCal_0
        '
        Me._lblCal_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblCal_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCal_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCal_0.Location = New System.Drawing.Point(28, 32)
        Me._lblCal_0.Name = "_lblCal_0"
        Me._lblCal_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCal_0.Size = New System.Drawing.Size(49, 17)
        Me._lblCal_0.TabIndex = 13
        Me._lblCal_0.Text = "Y unit"
        '
        '_lbl_cal_1
        '
        Me._lbl_cal_1.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_cal_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_cal_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_cal_1.Location = New System.Drawing.Point(4, 60)
        Me._lbl_cal_1.Name = "_lbl_cal_1"
        Me._lbl_cal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_cal_1.Size = New System.Drawing.Size(13, 13)
        Me._lbl_cal_1.TabIndex = 17
        Me._lbl_cal_1.Text = "A"
        Me._lbl_cal_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameConfig
        '
        Me.FrameConfig.BackColor = System.Drawing.SystemColors.Control
        Me.FrameConfig.Controls.Add(Me._check_Channel_1)
        Me.FrameConfig.Controls.Add(Me._cbo_Channel_1)
        Me.FrameConfig.Controls.Add(Me._cboGain_Channel_1)
        Me.FrameConfig.Controls.Add(Me._txtName_Channel_1)
        Me.FrameConfig.Controls.Add(Me._cboType_Channel_1)
        Me.FrameConfig.Controls.Add(Me.lblConfigSelect)
        Me.FrameConfig.Controls.Add(Me.lblConfigChannel)
        Me.FrameConfig.Controls.Add(Me.lblConfigGain)
        Me.FrameConfig.Controls.Add(Me.lblConfigName)
        Me.FrameConfig.Controls.Add(Me.lblConfigType)
        Me.FrameConfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameConfig.Location = New System.Drawing.Point(0, 4)
        Me.FrameConfig.Name = "FrameConfig"
        Me.FrameConfig.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameConfig.Size = New System.Drawing.Size(437, 305)
        Me.FrameConfig.TabIndex = 0
        Me.FrameConfig.TabStop = False
        Me.FrameConfig.Text = "configuration"
        '
        '_check_Channel_1
        '
        Me._check_Channel_1.BackColor = System.Drawing.SystemColors.Control
        Me._check_Channel_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._check_Channel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._check_Channel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._check_Channel_1.Location = New System.Drawing.Point(4, 56)
        Me._check_Channel_1.Name = "_check_Channel_1"
        Me._check_Channel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._check_Channel_1.Size = New System.Drawing.Size(81, 21)
        Me._check_Channel_1.TabIndex = 6
        Me._check_Channel_1.Text = "Channel A"
        Me._check_Channel_1.UseVisualStyleBackColor = False
        '
        '_cbo_Channel_1
        '
        Me._cbo_Channel_1.AccessibleRole = System.Windows.Forms.AccessibleRole.IpAddress
        Me._cbo_Channel_1.BackColor = System.Drawing.SystemColors.Window
        Me._cbo_Channel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbo_Channel_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cbo_Channel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cbo_Channel_1.Location = New System.Drawing.Point(91, 56)
        Me._cbo_Channel_1.Name = "_cbo_Channel_1"
        Me._cbo_Channel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbo_Channel_1.Size = New System.Drawing.Size(53, 21)
        Me._cbo_Channel_1.TabIndex = 7
        '
        '_cboGain_Channel_1
        '
        Me._cboGain_Channel_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboGain_Channel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboGain_Channel_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboGain_Channel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboGain_Channel_1.Location = New System.Drawing.Point(150, 56)
        Me._cboGain_Channel_1.Name = "_cboGain_Channel_1"
        Me._cboGain_Channel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboGain_Channel_1.Size = New System.Drawing.Size(69, 21)
        Me._cboGain_Channel_1.TabIndex = 8
        '
        '_txtName_Channel_1
        '
        Me._txtName_Channel_1.AcceptsReturn = True
        Me._txtName_Channel_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtName_Channel_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtName_Channel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtName_Channel_1.Location = New System.Drawing.Point(225, 56)
        Me._txtName_Channel_1.MaxLength = 0
        Me._txtName_Channel_1.Name = "_txtName_Channel_1"
        Me._txtName_Channel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtName_Channel_1.Size = New System.Drawing.Size(101, 20)
        Me._txtName_Channel_1.TabIndex = 9
        '
        '_cboType_Channel_1
        '
        Me._cboType_Channel_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboType_Channel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboType_Channel_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboType_Channel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboType_Channel_1.Location = New System.Drawing.Point(332, 56)
        Me._cboType_Channel_1.Name = "_cboType_Channel_1"
        Me._cboType_Channel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboType_Channel_1.Size = New System.Drawing.Size(97, 21)
        Me._cboType_Channel_1.TabIndex = 10
        '
        'lblConfigSelect
        '
        Me.lblConfigSelect.AutoSize = True
        Me.lblConfigSelect.BackColor = System.Drawing.SystemColors.Control
        Me.lblConfigSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfigSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfigSelect.Location = New System.Drawing.Point(69, 32)
        Me.lblConfigSelect.Name = "lblConfigSelect"
        Me.lblConfigSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConfigSelect.Size = New System.Drawing.Size(19, 13)
        Me.lblConfigSelect.TabIndex = 1
        Me.lblConfigSelect.Text = "on"
        '
        'lblConfigChannel
        '
        Me.lblConfigChannel.BackColor = System.Drawing.SystemColors.Control
        Me.lblConfigChannel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfigChannel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfigChannel.Location = New System.Drawing.Point(97, 32)
        Me.lblConfigChannel.Name = "lblConfigChannel"
        Me.lblConfigChannel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConfigChannel.Size = New System.Drawing.Size(41, 17)
        Me.lblConfigChannel.TabIndex = 2
        Me.lblConfigChannel.Text = "wiring"
        '
        'lblConfigGain
        '
        Me.lblConfigGain.BackColor = System.Drawing.SystemColors.Control
        Me.lblConfigGain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfigGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfigGain.Location = New System.Drawing.Point(168, 32)
        Me.lblConfigGain.Name = "lblConfigGain"
        Me.lblConfigGain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConfigGain.Size = New System.Drawing.Size(33, 17)
        Me.lblConfigGain.TabIndex = 3
        Me.lblConfigGain.Text = "gain"
        '
        'lblConfigName
        '
        Me.lblConfigName.BackColor = System.Drawing.SystemColors.Control
        Me.lblConfigName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfigName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfigName.Location = New System.Drawing.Point(259, 32)
        Me.lblConfigName.Name = "lblConfigName"
        Me.lblConfigName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConfigName.Size = New System.Drawing.Size(33, 17)
        Me.lblConfigName.TabIndex = 4
        Me.lblConfigName.Text = "name"
        '
        'lblConfigType
        '
        Me.lblConfigType.BackColor = System.Drawing.SystemColors.Control
        Me.lblConfigType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConfigType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfigType.Location = New System.Drawing.Point(334, 32)
        Me.lblConfigType.Name = "lblConfigType"
        Me.lblConfigType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConfigType.Size = New System.Drawing.Size(93, 17)
        Me.lblConfigType.TabIndex = 5
        Me.lblConfigType.Text = "type of measure"
        '
        'FrameCalc_a_b
        '
        Me.FrameCalc_a_b.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCalc_a_b.Controls.Add(Me._cmdCalc_2)
        Me.FrameCalc_a_b.Controls.Add(Me._cmdCalc_1)
        Me.FrameCalc_a_b.Controls.Add(Me._cmdCalc_0)
        Me.FrameCalc_a_b.Controls.Add(Me._txtCalc_a_b_0)
        Me.FrameCalc_a_b.Controls.Add(Me._txtCalc_a_b_1)
        Me.FrameCalc_a_b.Controls.Add(Me._lblcalc_a_b_0)
        Me.FrameCalc_a_b.Controls.Add(Me._lblcalc_a_b_1)
        Me.FrameCalc_a_b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCalc_a_b.Location = New System.Drawing.Point(468, 316)
        Me.FrameCalc_a_b.Name = "FrameCalc_a_b"
        Me.FrameCalc_a_b.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCalc_a_b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCalc_a_b.Size = New System.Drawing.Size(213, 73)
        Me.FrameCalc_a_b.TabIndex = 44
        Me.FrameCalc_a_b.TabStop = False
        Me.FrameCalc_a_b.Text = "a and b calculation (in Y unit)"
        Me.FrameCalc_a_b.Visible = False
        '
        '_cmdCalc_2
        '
        Me._cmdCalc_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdCalc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCalc_2.Enabled = False
        Me._cmdCalc_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdCalc_2.Location = New System.Drawing.Point(120, 44)
        Me._cmdCalc_2.Name = "_cmdCalc_2"
        Me._cmdCalc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCalc_2.Size = New System.Drawing.Size(74, 23)
        Me._cmdCalc_2.TabIndex = 51
        Me._cmdCalc_2.Text = "calculation"
        Me._cmdCalc_2.UseVisualStyleBackColor = False
        '
        '_cmdCalc_1
        '
        Me._cmdCalc_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdCalc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCalc_1.Enabled = False
        Me._cmdCalc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdCalc_1.Location = New System.Drawing.Point(164, 20)
        Me._cmdCalc_1.Name = "_cmdCalc_1"
        Me._cmdCalc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCalc_1.Size = New System.Drawing.Size(37, 20)
        Me._cmdCalc_1.TabIndex = 48
        Me._cmdCalc_1.Text = "max"
        Me._cmdCalc_1.UseVisualStyleBackColor = False
        '
        '_cmdCalc_0
        '
        Me._cmdCalc_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdCalc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdCalc_0.Enabled = False
        Me._cmdCalc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdCalc_0.Location = New System.Drawing.Point(112, 20)
        Me._cmdCalc_0.Name = "_cmdCalc_0"
        Me._cmdCalc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdCalc_0.Size = New System.Drawing.Size(37, 20)
        Me._cmdCalc_0.TabIndex = 47
        Me._cmdCalc_0.Text = "min"
        Me._cmdCalc_0.UseVisualStyleBackColor = False
        '
        '_txtCalc_a_b_0
        '
        Me._txtCalc_a_b_0.AcceptsReturn = True
        Me._txtCalc_a_b_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtCalc_a_b_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCalc_a_b_0.Enabled = False
        Me._txtCalc_a_b_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCalc_a_b_0.Location = New System.Drawing.Point(48, 20)
        Me._txtCalc_a_b_0.MaxLength = 0
        Me._txtCalc_a_b_0.Name = "_txtCalc_a_b_0"
        Me._txtCalc_a_b_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCalc_a_b_0.Size = New System.Drawing.Size(49, 20)
        Me._txtCalc_a_b_0.TabIndex = 46
        Me._txtCalc_a_b_0.Text = "Text1"
        '
        '_txtCalc_a_b_1
        '
        Me._txtCalc_a_b_1.AcceptsReturn = True
        Me._txtCalc_a_b_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtCalc_a_b_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCalc_a_b_1.Enabled = False
        Me._txtCalc_a_b_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCalc_a_b_1.Location = New System.Drawing.Point(48, 44)
        Me._txtCalc_a_b_1.MaxLength = 0
        Me._txtCalc_a_b_1.Name = "_txtCalc_a_b_1"
        Me._txtCalc_a_b_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCalc_a_b_1.Size = New System.Drawing.Size(49, 20)
        Me._txtCalc_a_b_1.TabIndex = 50
        Me._txtCalc_a_b_1.Text = "Text1"
        '
        '_lblcalc_a_b_0
        '
        Me._lblcalc_a_b_0.BackColor = System.Drawing.Color.Transparent
        Me._lblcalc_a_b_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcalc_a_b_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcalc_a_b_0.Location = New System.Drawing.Point(8, 20)
        Me._lblcalc_a_b_0.Name = "_lblcalc_a_b_0"
        Me._lblcalc_a_b_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcalc_a_b_0.Size = New System.Drawing.Size(37, 17)
        Me._lblcalc_a_b_0.TabIndex = 45
        Me._lblcalc_a_b_0.Text = "Y min"
        Me._lblcalc_a_b_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblcalc_a_b_1
        '
        Me._lblcalc_a_b_1.BackColor = System.Drawing.Color.Transparent
        Me._lblcalc_a_b_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcalc_a_b_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcalc_a_b_1.Location = New System.Drawing.Point(8, 44)
        Me._lblcalc_a_b_1.Name = "_lblcalc_a_b_1"
        Me._lblcalc_a_b_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcalc_a_b_1.Size = New System.Drawing.Size(37, 17)
        Me._lblcalc_a_b_1.TabIndex = 49
        Me._lblcalc_a_b_1.Text = "Y max"
        Me._lblcalc_a_b_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(4, 16)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(65, 25)
        Me.cmdValidate.TabIndex = 11
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'lblInformation
        '
        Me.lblInformation.BackColor = System.Drawing.SystemColors.Control
        Me.lblInformation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInformation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInformation.Location = New System.Drawing.Point(472, 396)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInformation.Size = New System.Drawing.Size(205, 29)
        Me.lblInformation.TabIndex = 52
        Me.lblInformation.Text = "a and b calculation available for: fluid level, volume, length fraction, length."
        Me.lblInformation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmDAQ_Config_Multi
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(692, 431)
        Me.Controls.Add(Me.FramePeriodAuto)
        Me.Controls.Add(Me.FrameMaxNbPts)
        Me.Controls.Add(Me.FrameCal)
        Me.Controls.Add(Me.FrameConfig)
        Me.Controls.Add(Me.FrameCalc_a_b)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.lblInformation)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(805, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDAQ_Config_Multi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "61"
        Me.Text = "channels configuration"
        Me.FramePeriodAuto.ResumeLayout(False)
        Me.FramePeriodAuto.PerformLayout()
        Me.FrameMaxNbPts.ResumeLayout(False)
        Me.FrameMaxNbPts.PerformLayout()
        Me.FrameCal.ResumeLayout(False)
        Me.FrameCal.PerformLayout()
        Me.FrameConfig.ResumeLayout(False)
        Me.FrameConfig.PerformLayout()
        Me.FrameCalc_a_b.ResumeLayout(False)
        Me.FrameCalc_a_b.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
#End Region
End Class
