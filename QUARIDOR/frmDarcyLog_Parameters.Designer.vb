<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyLog_Parameters
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		MdiParent = frmGEN_Main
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
    Public WithEvents txtLimit_Volume As System.Windows.Forms.TextBox
    Public WithEvents txtLimit_Pressure As System.Windows.Forms.TextBox
    Public WithEvents txt_a5 As System.Windows.Forms.TextBox
    Public WithEvents txt_a4 As System.Windows.Forms.TextBox
    Public WithEvents txt_a3 As System.Windows.Forms.TextBox
    Public WithEvents txt_a2 As System.Windows.Forms.TextBox
    Public WithEvents txt_a1 As System.Windows.Forms.TextBox
    Public WithEvents txt_a0 As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Ressort_Pressure As System.Windows.Forms.ComboBox
    Public WithEvents cboUnit_Ressort_Volume As System.Windows.Forms.ComboBox
    Public WithEvents txtRessort_Ref_Data As System.Windows.Forms.TextBox
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents OptionPressure_Calculated As System.Windows.Forms.RadioButton
    Public WithEvents OptionPressure_Exp As System.Windows.Forms.RadioButton
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents optionCustomized As System.Windows.Forms.RadioButton
    Public WithEvents optionDefault As System.Windows.Forms.RadioButton
    Public WithEvents txtConvergence As System.Windows.Forms.TextBox
    Public WithEvents txtDeltaT_Ini As System.Windows.Forms.TextBox
    Public WithEvents txtNbMaille As System.Windows.Forms.TextBox
    Public WithEvents txtSgMin As System.Windows.Forms.TextBox
    Public WithEvents txtDeltaT_Max As System.Windows.Forms.TextBox
    Public WithEvents txtDeltaT_Min As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtK_Low As System.Windows.Forms.TextBox
    Public WithEvents txtK_Up As System.Windows.Forms.TextBox
    Public WithEvents txtSg0_Low As System.Windows.Forms.TextBox
    Public WithEvents txtSg0_Up As System.Windows.Forms.TextBox
    Public WithEvents txtVG_HorsCuttings_up As System.Windows.Forms.TextBox
    Public WithEvents txtVG_HorsCuttings_low As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtMaxIter As System.Windows.Forms.TextBox
    Public WithEvents txtMaxFunction As System.Windows.Forms.TextBox
    Public WithEvents txtAccuracy As System.Windows.Forms.TextBox
    Public WithEvents txtNbFit As System.Windows.Forms.TextBox
    Public WithEvents txtScaleFactor As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtPressInit As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_PressInit As System.Windows.Forms.ComboBox
    Public WithEvents txtCorey_Alpha As System.Windows.Forms.TextBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents cmdvalidate As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.txtLimit_Volume = New System.Windows.Forms.TextBox()
        Me.txtLimit_Pressure = New System.Windows.Forms.TextBox()
        Me.txt_a5 = New System.Windows.Forms.TextBox()
        Me.txt_a4 = New System.Windows.Forms.TextBox()
        Me.txt_a3 = New System.Windows.Forms.TextBox()
        Me.txt_a2 = New System.Windows.Forms.TextBox()
        Me.txt_a1 = New System.Windows.Forms.TextBox()
        Me.txt_a0 = New System.Windows.Forms.TextBox()
        Me.cboUnit_Ressort_Pressure = New System.Windows.Forms.ComboBox()
        Me.cboUnit_Ressort_Volume = New System.Windows.Forms.ComboBox()
        Me.txtRessort_Ref_Data = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.OptionPressure_Calculated = New System.Windows.Forms.RadioButton()
        Me.OptionPressure_Exp = New System.Windows.Forms.RadioButton()
        Me.optionCustomized = New System.Windows.Forms.RadioButton()
        Me.optionDefault = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtConvergence = New System.Windows.Forms.TextBox()
        Me.txtDeltaT_Ini = New System.Windows.Forms.TextBox()
        Me.txtNbMaille = New System.Windows.Forms.TextBox()
        Me.txtSgMin = New System.Windows.Forms.TextBox()
        Me.txtDeltaT_Max = New System.Windows.Forms.TextBox()
        Me.txtDeltaT_Min = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.txtK_Low = New System.Windows.Forms.TextBox()
        Me.txtK_Up = New System.Windows.Forms.TextBox()
        Me.txtSg0_Low = New System.Windows.Forms.TextBox()
        Me.txtSg0_Up = New System.Windows.Forms.TextBox()
        Me.txtVG_HorsCuttings_up = New System.Windows.Forms.TextBox()
        Me.txtVG_HorsCuttings_low = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.txtMaxIter = New System.Windows.Forms.TextBox()
        Me.txtMaxFunction = New System.Windows.Forms.TextBox()
        Me.txtAccuracy = New System.Windows.Forms.TextBox()
        Me.txtNbFit = New System.Windows.Forms.TextBox()
        Me.txtScaleFactor = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.txtPressInit = New System.Windows.Forms.TextBox()
        Me.cboUnit_PressInit = New System.Windows.Forms.ComboBox()
        Me.txtCorey_Alpha = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmdvalidate = New System.Windows.Forms.Button()
        Me.Frame7.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.txtLimit_Volume)
        Me.Frame7.Controls.Add(Me.txtLimit_Pressure)
        Me.Frame7.Controls.Add(Me.txt_a5)
        Me.Frame7.Controls.Add(Me.txt_a4)
        Me.Frame7.Controls.Add(Me.txt_a3)
        Me.Frame7.Controls.Add(Me.txt_a2)
        Me.Frame7.Controls.Add(Me.txt_a1)
        Me.Frame7.Controls.Add(Me.txt_a0)
        Me.Frame7.Controls.Add(Me.cboUnit_Ressort_Pressure)
        Me.Frame7.Controls.Add(Me.cboUnit_Ressort_Volume)
        Me.Frame7.Controls.Add(Me.txtRessort_Ref_Data)
        Me.Frame7.Controls.Add(Me.Label32)
        Me.Frame7.Controls.Add(Me.Label30)
        Me.Frame7.Controls.Add(Me.Label29)
        Me.Frame7.Controls.Add(Me.Label28)
        Me.Frame7.Controls.Add(Me.Label27)
        Me.Frame7.Controls.Add(Me.Label26)
        Me.Frame7.Controls.Add(Me.Label25)
        Me.Frame7.Controls.Add(Me.Label24)
        Me.Frame7.Controls.Add(Me.Label19)
        Me.Frame7.Controls.Add(Me.Label18)
        Me.Frame7.Controls.Add(Me.Label9)
        Me.Frame7.Controls.Add(Me.Label7)
        Me.Frame7.Controls.Add(Me.Label1)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 12)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(465, 161)
        Me.Frame7.TabIndex = 44
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Spring and Bellow calibration"
        '
        'txtLimit_Volume
        '
        Me.txtLimit_Volume.AcceptsReturn = True
        Me.txtLimit_Volume.BackColor = System.Drawing.SystemColors.Window
        Me.txtLimit_Volume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLimit_Volume.Enabled = False
        Me.txtLimit_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLimit_Volume.Location = New System.Drawing.Point(144, 128)
        Me.txtLimit_Volume.MaxLength = 0
        Me.txtLimit_Volume.Name = "txtLimit_Volume"
        Me.txtLimit_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLimit_Volume.Size = New System.Drawing.Size(81, 20)
        Me.txtLimit_Volume.TabIndex = 68
        '
        'txtLimit_Pressure
        '
        Me.txtLimit_Pressure.AcceptsReturn = True
        Me.txtLimit_Pressure.BackColor = System.Drawing.SystemColors.Window
        Me.txtLimit_Pressure.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLimit_Pressure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLimit_Pressure.Location = New System.Drawing.Point(144, 104)
        Me.txtLimit_Pressure.MaxLength = 0
        Me.txtLimit_Pressure.Name = "txtLimit_Pressure"
        Me.txtLimit_Pressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLimit_Pressure.Size = New System.Drawing.Size(81, 20)
        Me.txtLimit_Pressure.TabIndex = 67
        Me.txtLimit_Pressure.Text = "5"
        '
        'txt_a5
        '
        Me.txt_a5.AcceptsReturn = True
        Me.txt_a5.BackColor = System.Drawing.SystemColors.Window
        Me.txt_a5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_a5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_a5.Location = New System.Drawing.Point(336, 136)
        Me.txt_a5.MaxLength = 0
        Me.txt_a5.Name = "txt_a5"
        Me.txt_a5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_a5.Size = New System.Drawing.Size(113, 20)
        Me.txt_a5.TabIndex = 58
        Me.txt_a5.Text = "Text1"
        '
        'txt_a4
        '
        Me.txt_a4.AcceptsReturn = True
        Me.txt_a4.BackColor = System.Drawing.SystemColors.Window
        Me.txt_a4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_a4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_a4.Location = New System.Drawing.Point(336, 112)
        Me.txt_a4.MaxLength = 0
        Me.txt_a4.Name = "txt_a4"
        Me.txt_a4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_a4.Size = New System.Drawing.Size(113, 20)
        Me.txt_a4.TabIndex = 57
        Me.txt_a4.Text = "Text1"
        '
        'txt_a3
        '
        Me.txt_a3.AcceptsReturn = True
        Me.txt_a3.BackColor = System.Drawing.SystemColors.Window
        Me.txt_a3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_a3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_a3.Location = New System.Drawing.Point(336, 88)
        Me.txt_a3.MaxLength = 0
        Me.txt_a3.Name = "txt_a3"
        Me.txt_a3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_a3.Size = New System.Drawing.Size(113, 20)
        Me.txt_a3.TabIndex = 56
        Me.txt_a3.Text = "Text1"
        '
        'txt_a2
        '
        Me.txt_a2.AcceptsReturn = True
        Me.txt_a2.BackColor = System.Drawing.SystemColors.Window
        Me.txt_a2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_a2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_a2.Location = New System.Drawing.Point(336, 64)
        Me.txt_a2.MaxLength = 0
        Me.txt_a2.Name = "txt_a2"
        Me.txt_a2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_a2.Size = New System.Drawing.Size(113, 20)
        Me.txt_a2.TabIndex = 55
        Me.txt_a2.Text = "Text1"
        '
        'txt_a1
        '
        Me.txt_a1.AcceptsReturn = True
        Me.txt_a1.BackColor = System.Drawing.SystemColors.Window
        Me.txt_a1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_a1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_a1.Location = New System.Drawing.Point(336, 40)
        Me.txt_a1.MaxLength = 0
        Me.txt_a1.Name = "txt_a1"
        Me.txt_a1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_a1.Size = New System.Drawing.Size(113, 20)
        Me.txt_a1.TabIndex = 54
        Me.txt_a1.Text = "Text1"
        '
        'txt_a0
        '
        Me.txt_a0.AcceptsReturn = True
        Me.txt_a0.BackColor = System.Drawing.SystemColors.Window
        Me.txt_a0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_a0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_a0.Location = New System.Drawing.Point(336, 16)
        Me.txt_a0.MaxLength = 0
        Me.txt_a0.Name = "txt_a0"
        Me.txt_a0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_a0.Size = New System.Drawing.Size(113, 20)
        Me.txt_a0.TabIndex = 53
        Me.txt_a0.Text = "Text1"
        '
        'cboUnit_Ressort_Pressure
        '
        Me.cboUnit_Ressort_Pressure.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Ressort_Pressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Ressort_Pressure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Ressort_Pressure.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Ressort_Pressure.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Ressort_Pressure.Location = New System.Drawing.Point(208, 72)
        Me.cboUnit_Ressort_Pressure.Name = "cboUnit_Ressort_Pressure"
        Me.cboUnit_Ressort_Pressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Ressort_Pressure.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Ressort_Pressure.TabIndex = 50
        '
        'cboUnit_Ressort_Volume
        '
        Me.cboUnit_Ressort_Volume.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Ressort_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Ressort_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Ressort_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Ressort_Volume.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Ressort_Volume.Location = New System.Drawing.Point(64, 72)
        Me.cboUnit_Ressort_Volume.Name = "cboUnit_Ressort_Volume"
        Me.cboUnit_Ressort_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Ressort_Volume.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Ressort_Volume.TabIndex = 49
        '
        'txtRessort_Ref_Data
        '
        Me.txtRessort_Ref_Data.AcceptsReturn = True
        Me.txtRessort_Ref_Data.BackColor = System.Drawing.SystemColors.Window
        Me.txtRessort_Ref_Data.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRessort_Ref_Data.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRessort_Ref_Data.Location = New System.Drawing.Point(152, 24)
        Me.txtRessort_Ref_Data.MaxLength = 0
        Me.txtRessort_Ref_Data.Name = "txtRessort_Ref_Data"
        Me.txtRessort_Ref_Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRessort_Ref_Data.Size = New System.Drawing.Size(105, 20)
        Me.txtRessort_Ref_Data.TabIndex = 46
        Me.txtRessort_Ref_Data.Text = "Text1"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(16, 128)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(113, 17)
        Me.Label32.TabIndex = 66
        Me.Label32.Text = "corresponding volume"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(16, 104)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(113, 17)
        Me.Label30.TabIndex = 65
        Me.Label30.Text = "minimum pressure"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(304, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(25, 17)
        Me.Label29.TabIndex = 64
        Me.Label29.Text = "a2 = "
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(304, 88)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(25, 17)
        Me.Label28.TabIndex = 63
        Me.Label28.Text = "a3 = "
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(304, 112)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(25, 17)
        Me.Label27.TabIndex = 62
        Me.Label27.Text = "a4 = "
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(304, 136)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(25, 17)
        Me.Label26.TabIndex = 61
        Me.Label26.Text = "a5 = "
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(304, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(25, 17)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "a1 = "
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(304, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(25, 17)
        Me.Label24.TabIndex = 59
        Me.Label24.Text = "a0 = "
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(144, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(57, 17)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "pressure"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(16, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(41, 17)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "volume"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(104, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(193, 25)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "V = a0 + a1*P + a2*P^2 + a3*P^3 + ..."
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(73, 17)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "calibration"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 17)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "calibration reference"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Frame8)
        Me.Frame6.Controls.Add(Me.optionCustomized)
        Me.Frame6.Controls.Add(Me.optionDefault)
        Me.Frame6.Controls.Add(Me.Frame1)
        Me.Frame6.Controls.Add(Me.Frame2)
        Me.Frame6.Controls.Add(Me.Frame3)
        Me.Frame6.Controls.Add(Me.Frame4)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 175)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(465, 377)
        Me.Frame6.TabIndex = 1
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Physical and Numerical parameters"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.OptionPressure_Calculated)
        Me.Frame8.Controls.Add(Me.OptionPressure_Exp)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(16, 152)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(201, 73)
        Me.Frame8.TabIndex = 71
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "boundary condition"
        '
        'OptionPressure_Calculated
        '
        Me.OptionPressure_Calculated.BackColor = System.Drawing.SystemColors.Control
        Me.OptionPressure_Calculated.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionPressure_Calculated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionPressure_Calculated.Location = New System.Drawing.Point(24, 48)
        Me.OptionPressure_Calculated.Name = "OptionPressure_Calculated"
        Me.OptionPressure_Calculated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionPressure_Calculated.Size = New System.Drawing.Size(113, 17)
        Me.OptionPressure_Calculated.TabIndex = 73
        Me.OptionPressure_Calculated.TabStop = True
        Me.OptionPressure_Calculated.Text = "calculated pressure"
        Me.OptionPressure_Calculated.UseVisualStyleBackColor = False
        '
        'OptionPressure_Exp
        '
        Me.OptionPressure_Exp.BackColor = System.Drawing.SystemColors.Control
        Me.OptionPressure_Exp.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionPressure_Exp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionPressure_Exp.Location = New System.Drawing.Point(24, 24)
        Me.OptionPressure_Exp.Name = "OptionPressure_Exp"
        Me.OptionPressure_Exp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionPressure_Exp.Size = New System.Drawing.Size(113, 17)
        Me.OptionPressure_Exp.TabIndex = 72
        Me.OptionPressure_Exp.TabStop = True
        Me.OptionPressure_Exp.Text = "measured pressure"
        Me.OptionPressure_Exp.UseVisualStyleBackColor = False
        '
        'optionCustomized
        '
        Me.optionCustomized.BackColor = System.Drawing.SystemColors.Control
        Me.optionCustomized.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCustomized.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCustomized.Location = New System.Drawing.Point(120, 24)
        Me.optionCustomized.Name = "optionCustomized"
        Me.optionCustomized.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCustomized.Size = New System.Drawing.Size(113, 17)
        Me.optionCustomized.TabIndex = 70
        Me.optionCustomized.TabStop = True
        Me.optionCustomized.Text = "customized  values"
        Me.optionCustomized.UseVisualStyleBackColor = False
        '
        'optionDefault
        '
        Me.optionDefault.BackColor = System.Drawing.SystemColors.Control
        Me.optionDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionDefault.Location = New System.Drawing.Point(16, 24)
        Me.optionDefault.Name = "optionDefault"
        Me.optionDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionDefault.Size = New System.Drawing.Size(113, 17)
        Me.optionDefault.TabIndex = 69
        Me.optionDefault.TabStop = True
        Me.optionDefault.Text = "default values"
        Me.optionDefault.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtConvergence)
        Me.Frame1.Controls.Add(Me.txtDeltaT_Ini)
        Me.Frame1.Controls.Add(Me.txtNbMaille)
        Me.Frame1.Controls.Add(Me.txtSgMin)
        Me.Frame1.Controls.Add(Me.txtDeltaT_Max)
        Me.Frame1.Controls.Add(Me.txtDeltaT_Min)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label21)
        Me.Frame1.Controls.Add(Me.Label22)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(248, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(201, 177)
        Me.Frame1.TabIndex = 31
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "numerical parameters"
        '
        'txtConvergence
        '
        Me.txtConvergence.AcceptsReturn = True
        Me.txtConvergence.BackColor = System.Drawing.SystemColors.Window
        Me.txtConvergence.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConvergence.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConvergence.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConvergence.Location = New System.Drawing.Point(96, 24)
        Me.txtConvergence.MaxLength = 0
        Me.txtConvergence.Name = "txtConvergence"
        Me.txtConvergence.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConvergence.Size = New System.Drawing.Size(65, 22)
        Me.txtConvergence.TabIndex = 37
        Me.txtConvergence.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeltaT_Ini
        '
        Me.txtDeltaT_Ini.AcceptsReturn = True
        Me.txtDeltaT_Ini.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeltaT_Ini.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeltaT_Ini.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeltaT_Ini.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeltaT_Ini.Location = New System.Drawing.Point(96, 48)
        Me.txtDeltaT_Ini.MaxLength = 0
        Me.txtDeltaT_Ini.Name = "txtDeltaT_Ini"
        Me.txtDeltaT_Ini.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeltaT_Ini.Size = New System.Drawing.Size(65, 22)
        Me.txtDeltaT_Ini.TabIndex = 36
        Me.txtDeltaT_Ini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNbMaille
        '
        Me.txtNbMaille.AcceptsReturn = True
        Me.txtNbMaille.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbMaille.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbMaille.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNbMaille.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbMaille.Location = New System.Drawing.Point(96, 144)
        Me.txtNbMaille.MaxLength = 0
        Me.txtNbMaille.Name = "txtNbMaille"
        Me.txtNbMaille.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbMaille.Size = New System.Drawing.Size(65, 22)
        Me.txtNbMaille.TabIndex = 35
        Me.txtNbMaille.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSgMin
        '
        Me.txtSgMin.AcceptsReturn = True
        Me.txtSgMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtSgMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSgMin.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSgMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSgMin.Location = New System.Drawing.Point(96, 120)
        Me.txtSgMin.MaxLength = 0
        Me.txtSgMin.Name = "txtSgMin"
        Me.txtSgMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSgMin.Size = New System.Drawing.Size(65, 22)
        Me.txtSgMin.TabIndex = 34
        Me.txtSgMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeltaT_Max
        '
        Me.txtDeltaT_Max.AcceptsReturn = True
        Me.txtDeltaT_Max.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeltaT_Max.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeltaT_Max.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeltaT_Max.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeltaT_Max.Location = New System.Drawing.Point(96, 96)
        Me.txtDeltaT_Max.MaxLength = 0
        Me.txtDeltaT_Max.Name = "txtDeltaT_Max"
        Me.txtDeltaT_Max.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeltaT_Max.Size = New System.Drawing.Size(65, 22)
        Me.txtDeltaT_Max.TabIndex = 33
        Me.txtDeltaT_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeltaT_Min
        '
        Me.txtDeltaT_Min.AcceptsReturn = True
        Me.txtDeltaT_Min.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeltaT_Min.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeltaT_Min.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeltaT_Min.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeltaT_Min.Location = New System.Drawing.Point(96, 72)
        Me.txtDeltaT_Min.MaxLength = 0
        Me.txtDeltaT_Min.Name = "txtDeltaT_Min"
        Me.txtDeltaT_Min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeltaT_Min.Size = New System.Drawing.Size(65, 22)
        Me.txtDeltaT_Min.TabIndex = 32
        Me.txtDeltaT_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 17)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "dP max (adim)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 17)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "initial dt (s)"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(73, 17)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "min gas sat"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(81, 17)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "number of grids"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(73, 17)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "dt min (s)"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 96)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(65, 17)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "dt max (s)"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtK_Low)
        Me.Frame2.Controls.Add(Me.txtK_Up)
        Me.Frame2.Controls.Add(Me.txtSg0_Low)
        Me.Frame2.Controls.Add(Me.txtSg0_Up)
        Me.Frame2.Controls.Add(Me.txtVG_HorsCuttings_up)
        Me.Frame2.Controls.Add(Me.txtVG_HorsCuttings_low)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 232)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(209, 137)
        Me.Frame2.TabIndex = 19
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "bounds for automatic fit"
        '
        'txtK_Low
        '
        Me.txtK_Low.AcceptsReturn = True
        Me.txtK_Low.BackColor = System.Drawing.SystemColors.Window
        Me.txtK_Low.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtK_Low.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK_Low.Location = New System.Drawing.Point(96, 80)
        Me.txtK_Low.MaxLength = 0
        Me.txtK_Low.Name = "txtK_Low"
        Me.txtK_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtK_Low.Size = New System.Drawing.Size(49, 22)
        Me.txtK_Low.TabIndex = 25
        Me.txtK_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtK_Up
        '
        Me.txtK_Up.AcceptsReturn = True
        Me.txtK_Up.BackColor = System.Drawing.SystemColors.Window
        Me.txtK_Up.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtK_Up.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK_Up.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK_Up.Location = New System.Drawing.Point(152, 80)
        Me.txtK_Up.MaxLength = 0
        Me.txtK_Up.Name = "txtK_Up"
        Me.txtK_Up.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtK_Up.Size = New System.Drawing.Size(49, 22)
        Me.txtK_Up.TabIndex = 24
        Me.txtK_Up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSg0_Low
        '
        Me.txtSg0_Low.AcceptsReturn = True
        Me.txtSg0_Low.BackColor = System.Drawing.SystemColors.Window
        Me.txtSg0_Low.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSg0_Low.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSg0_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSg0_Low.Location = New System.Drawing.Point(96, 104)
        Me.txtSg0_Low.MaxLength = 0
        Me.txtSg0_Low.Name = "txtSg0_Low"
        Me.txtSg0_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSg0_Low.Size = New System.Drawing.Size(49, 22)
        Me.txtSg0_Low.TabIndex = 23
        Me.txtSg0_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSg0_Up
        '
        Me.txtSg0_Up.AcceptsReturn = True
        Me.txtSg0_Up.BackColor = System.Drawing.SystemColors.Window
        Me.txtSg0_Up.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSg0_Up.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSg0_Up.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSg0_Up.Location = New System.Drawing.Point(152, 104)
        Me.txtSg0_Up.MaxLength = 0
        Me.txtSg0_Up.Name = "txtSg0_Up"
        Me.txtSg0_Up.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSg0_Up.Size = New System.Drawing.Size(49, 22)
        Me.txtSg0_Up.TabIndex = 22
        Me.txtSg0_Up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVG_HorsCuttings_up
        '
        Me.txtVG_HorsCuttings_up.AcceptsReturn = True
        Me.txtVG_HorsCuttings_up.BackColor = System.Drawing.SystemColors.Window
        Me.txtVG_HorsCuttings_up.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVG_HorsCuttings_up.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVG_HorsCuttings_up.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVG_HorsCuttings_up.Location = New System.Drawing.Point(152, 56)
        Me.txtVG_HorsCuttings_up.MaxLength = 0
        Me.txtVG_HorsCuttings_up.Name = "txtVG_HorsCuttings_up"
        Me.txtVG_HorsCuttings_up.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVG_HorsCuttings_up.Size = New System.Drawing.Size(49, 22)
        Me.txtVG_HorsCuttings_up.TabIndex = 21
        Me.txtVG_HorsCuttings_up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVG_HorsCuttings_low
        '
        Me.txtVG_HorsCuttings_low.AcceptsReturn = True
        Me.txtVG_HorsCuttings_low.BackColor = System.Drawing.SystemColors.Window
        Me.txtVG_HorsCuttings_low.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVG_HorsCuttings_low.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVG_HorsCuttings_low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVG_HorsCuttings_low.Location = New System.Drawing.Point(96, 56)
        Me.txtVG_HorsCuttings_low.MaxLength = 0
        Me.txtVG_HorsCuttings_low.Name = "txtVG_HorsCuttings_low"
        Me.txtVG_HorsCuttings_low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVG_HorsCuttings_low.Size = New System.Drawing.Size(49, 22)
        Me.txtVG_HorsCuttings_low.TabIndex = 20
        Me.txtVG_HorsCuttings_low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(81, 17)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "permeability"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(65, 25)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "inital gas sat unit (0.00)"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(112, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(81, 17)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "low         up"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(121, 17)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "fraction of initial value"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "ouside gas vol."
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txtMaxIter)
        Me.Frame3.Controls.Add(Me.txtMaxFunction)
        Me.Frame3.Controls.Add(Me.txtAccuracy)
        Me.Frame3.Controls.Add(Me.txtNbFit)
        Me.Frame3.Controls.Add(Me.txtScaleFactor)
        Me.Frame3.Controls.Add(Me.Label16)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.Controls.Add(Me.Label17)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(232, 216)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(217, 153)
        Me.Frame3.TabIndex = 8
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "parameters  for automatic fit"
        '
        'txtMaxIter
        '
        Me.txtMaxIter.AcceptsReturn = True
        Me.txtMaxIter.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxIter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxIter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxIter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxIter.Location = New System.Drawing.Point(136, 24)
        Me.txtMaxIter.MaxLength = 0
        Me.txtMaxIter.Name = "txtMaxIter"
        Me.txtMaxIter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxIter.Size = New System.Drawing.Size(73, 22)
        Me.txtMaxIter.TabIndex = 13
        Me.txtMaxIter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMaxFunction
        '
        Me.txtMaxFunction.AcceptsReturn = True
        Me.txtMaxFunction.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxFunction.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxFunction.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxFunction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxFunction.Location = New System.Drawing.Point(136, 48)
        Me.txtMaxFunction.MaxLength = 0
        Me.txtMaxFunction.Name = "txtMaxFunction"
        Me.txtMaxFunction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxFunction.Size = New System.Drawing.Size(73, 22)
        Me.txtMaxFunction.TabIndex = 12
        Me.txtMaxFunction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAccuracy
        '
        Me.txtAccuracy.AcceptsReturn = True
        Me.txtAccuracy.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccuracy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccuracy.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccuracy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccuracy.Location = New System.Drawing.Point(136, 72)
        Me.txtAccuracy.MaxLength = 0
        Me.txtAccuracy.Name = "txtAccuracy"
        Me.txtAccuracy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccuracy.Size = New System.Drawing.Size(73, 22)
        Me.txtAccuracy.TabIndex = 11
        Me.txtAccuracy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNbFit
        '
        Me.txtNbFit.AcceptsReturn = True
        Me.txtNbFit.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbFit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbFit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbFit.Location = New System.Drawing.Point(136, 96)
        Me.txtNbFit.MaxLength = 0
        Me.txtNbFit.Name = "txtNbFit"
        Me.txtNbFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbFit.Size = New System.Drawing.Size(73, 20)
        Me.txtNbFit.TabIndex = 10
        Me.txtNbFit.Text = "10"
        Me.txtNbFit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtScaleFactor
        '
        Me.txtScaleFactor.AcceptsReturn = True
        Me.txtScaleFactor.BackColor = System.Drawing.SystemColors.Window
        Me.txtScaleFactor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtScaleFactor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtScaleFactor.Location = New System.Drawing.Point(136, 120)
        Me.txtScaleFactor.MaxLength = 0
        Me.txtScaleFactor.Name = "txtScaleFactor"
        Me.txtScaleFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtScaleFactor.Size = New System.Drawing.Size(73, 20)
        Me.txtScaleFactor.TabIndex = 9
        Me.txtScaleFactor.Text = "10"
        Me.txtScaleFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(121, 33)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "max nb of function calculation "
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(121, 17)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "max number of iteration"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "accuracy"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(89, 17)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "nb of points for fit "
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(105, 17)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "scale factor (E+12)"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtPressInit)
        Me.Frame4.Controls.Add(Me.cboUnit_PressInit)
        Me.Frame4.Controls.Add(Me.txtCorey_Alpha)
        Me.Frame4.Controls.Add(Me.Label20)
        Me.Frame4.Controls.Add(Me.Label23)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(16, 48)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(201, 97)
        Me.Frame4.TabIndex = 2
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "physical parameters"
        '
        'txtPressInit
        '
        Me.txtPressInit.AcceptsReturn = True
        Me.txtPressInit.BackColor = System.Drawing.SystemColors.Window
        Me.txtPressInit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPressInit.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressInit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPressInit.Location = New System.Drawing.Point(112, 40)
        Me.txtPressInit.MaxLength = 0
        Me.txtPressInit.Name = "txtPressInit"
        Me.txtPressInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressInit.Size = New System.Drawing.Size(65, 22)
        Me.txtPressInit.TabIndex = 5
        Me.txtPressInit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboUnit_PressInit
        '
        Me.cboUnit_PressInit.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_PressInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_PressInit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_PressInit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_PressInit.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_PressInit.Location = New System.Drawing.Point(112, 16)
        Me.cboUnit_PressInit.Name = "cboUnit_PressInit"
        Me.cboUnit_PressInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_PressInit.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_PressInit.TabIndex = 4
        '
        'txtCorey_Alpha
        '
        Me.txtCorey_Alpha.AcceptsReturn = True
        Me.txtCorey_Alpha.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorey_Alpha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorey_Alpha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorey_Alpha.Location = New System.Drawing.Point(112, 64)
        Me.txtCorey_Alpha.MaxLength = 0
        Me.txtCorey_Alpha.Name = "txtCorey_Alpha"
        Me.txtCorey_Alpha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorey_Alpha.Size = New System.Drawing.Size(65, 20)
        Me.txtCorey_Alpha.TabIndex = 3
        Me.txtCorey_Alpha.Text = "2"
        Me.txtCorey_Alpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(97, 35)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Initial pressure abs (capillary pressure)"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(89, 19)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Corey Exponant"
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(656, 128)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(121, 33)
        Me.cmdvalidate.TabIndex = 0
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'frmDarcyLog_Parameters
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(863, 701)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDarcyLog_Parameters"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "46"
        Me.Text = "Cuttings parameters"
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
