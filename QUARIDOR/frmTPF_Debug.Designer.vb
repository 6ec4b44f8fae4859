<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Debug
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show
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
    Public WithEvents txtFormat As System.Windows.Forms.TextBox
    Public WithEvents txtVol_In_Adim As System.Windows.Forms.TextBox
    Public WithEvents txt_Vol_Out_Adim As System.Windows.Forms.TextBox
    Public WithEvents txt_Vol_Bilan_Adim As System.Windows.Forms.TextBox
    Public WithEvents txt_deltaSat_adim As System.Windows.Forms.TextBox
    Public WithEvents txt_time_adim As System.Windows.Forms.TextBox
    Public WithEvents txt_rafinement As System.Windows.Forms.TextBox
    Public WithEvents txtDt As System.Windows.Forms.TextBox
    Public WithEvents txtCode As System.Windows.Forms.TextBox
    Public WithEvents txt_Q As System.Windows.Forms.TextBox
    Public WithEvents txt_PRef As System.Windows.Forms.TextBox
    Public WithEvents txtRms As System.Windows.Forms.TextBox
    Public WithEvents txtSatMaille As System.Windows.Forms.TextBox
    Public WithEvents txt_PnonRef As System.Windows.Forms.TextBox
    Public WithEvents txtBilan As System.Windows.Forms.TextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblSimul_Time As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblCode As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lblSat_Moy As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtFormat = New System.Windows.Forms.TextBox()
        Me.txtVol_In_Adim = New System.Windows.Forms.TextBox()
        Me.txt_Vol_Out_Adim = New System.Windows.Forms.TextBox()
        Me.txt_Vol_Bilan_Adim = New System.Windows.Forms.TextBox()
        Me.txt_deltaSat_adim = New System.Windows.Forms.TextBox()
        Me.txt_time_adim = New System.Windows.Forms.TextBox()
        Me.txt_rafinement = New System.Windows.Forms.TextBox()
        Me.txtDt = New System.Windows.Forms.TextBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.txt_Q = New System.Windows.Forms.TextBox()
        Me.txt_PRef = New System.Windows.Forms.TextBox()
        Me.txtRms = New System.Windows.Forms.TextBox()
        Me.txtSatMaille = New System.Windows.Forms.TextBox()
        Me.txt_PnonRef = New System.Windows.Forms.TextBox()
        Me.txtBilan = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSimul_Time = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblSat_Moy = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtFormat
        '
        Me.txtFormat.AcceptsReturn = True
        Me.txtFormat.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormat.Location = New System.Drawing.Point(192, 224)
        Me.txtFormat.MaxLength = 0
        Me.txtFormat.Name = "txtFormat"
        Me.txtFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormat.Size = New System.Drawing.Size(113, 27)
        Me.txtFormat.TabIndex = 34
        '
        'txtVol_In_Adim
        '
        Me.txtVol_In_Adim.AcceptsReturn = True
        Me.txtVol_In_Adim.BackColor = System.Drawing.SystemColors.Window
        Me.txtVol_In_Adim.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVol_In_Adim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVol_In_Adim.Location = New System.Drawing.Point(304, 48)
        Me.txtVol_In_Adim.MaxLength = 0
        Me.txtVol_In_Adim.Name = "txtVol_In_Adim"
        Me.txtVol_In_Adim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVol_In_Adim.Size = New System.Drawing.Size(137, 25)
        Me.txtVol_In_Adim.TabIndex = 25
        Me.txtVol_In_Adim.Text = "Text1"
        '
        'txt_Vol_Out_Adim
        '
        Me.txt_Vol_Out_Adim.AcceptsReturn = True
        Me.txt_Vol_Out_Adim.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Vol_Out_Adim.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Vol_Out_Adim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Vol_Out_Adim.Location = New System.Drawing.Point(304, 80)
        Me.txt_Vol_Out_Adim.MaxLength = 0
        Me.txt_Vol_Out_Adim.Name = "txt_Vol_Out_Adim"
        Me.txt_Vol_Out_Adim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Vol_Out_Adim.Size = New System.Drawing.Size(137, 25)
        Me.txt_Vol_Out_Adim.TabIndex = 24
        Me.txt_Vol_Out_Adim.Text = "Text1"
        '
        'txt_Vol_Bilan_Adim
        '
        Me.txt_Vol_Bilan_Adim.AcceptsReturn = True
        Me.txt_Vol_Bilan_Adim.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Vol_Bilan_Adim.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Vol_Bilan_Adim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Vol_Bilan_Adim.Location = New System.Drawing.Point(304, 112)
        Me.txt_Vol_Bilan_Adim.MaxLength = 0
        Me.txt_Vol_Bilan_Adim.Name = "txt_Vol_Bilan_Adim"
        Me.txt_Vol_Bilan_Adim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Vol_Bilan_Adim.Size = New System.Drawing.Size(137, 25)
        Me.txt_Vol_Bilan_Adim.TabIndex = 23
        Me.txt_Vol_Bilan_Adim.Text = "Text1"
        '
        'txt_deltaSat_adim
        '
        Me.txt_deltaSat_adim.AcceptsReturn = True
        Me.txt_deltaSat_adim.BackColor = System.Drawing.SystemColors.Window
        Me.txt_deltaSat_adim.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_deltaSat_adim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_deltaSat_adim.Location = New System.Drawing.Point(304, 144)
        Me.txt_deltaSat_adim.MaxLength = 0
        Me.txt_deltaSat_adim.Name = "txt_deltaSat_adim"
        Me.txt_deltaSat_adim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_deltaSat_adim.Size = New System.Drawing.Size(137, 25)
        Me.txt_deltaSat_adim.TabIndex = 22
        Me.txt_deltaSat_adim.Text = "Text1"
        '
        'txt_time_adim
        '
        Me.txt_time_adim.AcceptsReturn = True
        Me.txt_time_adim.BackColor = System.Drawing.SystemColors.Window
        Me.txt_time_adim.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_time_adim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_time_adim.Location = New System.Drawing.Point(304, 176)
        Me.txt_time_adim.MaxLength = 0
        Me.txt_time_adim.Name = "txt_time_adim"
        Me.txt_time_adim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_time_adim.Size = New System.Drawing.Size(137, 25)
        Me.txt_time_adim.TabIndex = 21
        Me.txt_time_adim.Text = "Text1"
        '
        'txt_rafinement
        '
        Me.txt_rafinement.AcceptsReturn = True
        Me.txt_rafinement.BackColor = System.Drawing.SystemColors.Window
        Me.txt_rafinement.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_rafinement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_rafinement.Location = New System.Drawing.Point(400, 16)
        Me.txt_rafinement.MaxLength = 0
        Me.txt_rafinement.Name = "txt_rafinement"
        Me.txt_rafinement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_rafinement.Size = New System.Drawing.Size(41, 25)
        Me.txt_rafinement.TabIndex = 20
        Me.txt_rafinement.Text = "Text1"
        '
        'txtDt
        '
        Me.txtDt.AcceptsReturn = True
        Me.txtDt.BackColor = System.Drawing.SystemColors.Window
        Me.txtDt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDt.Location = New System.Drawing.Point(64, 152)
        Me.txtDt.MaxLength = 0
        Me.txtDt.Name = "txtDt"
        Me.txtDt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDt.Size = New System.Drawing.Size(145, 19)
        Me.txtDt.TabIndex = 19
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(104, 128)
        Me.txtCode.MaxLength = 0
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode.Size = New System.Drawing.Size(41, 19)
        Me.txtCode.TabIndex = 18
        '
        'txt_Q
        '
        Me.txt_Q.AcceptsReturn = True
        Me.txt_Q.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Q.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Q.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Q.Location = New System.Drawing.Point(48, 64)
        Me.txt_Q.MaxLength = 0
        Me.txt_Q.Name = "txt_Q"
        Me.txt_Q.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Q.Size = New System.Drawing.Size(153, 19)
        Me.txt_Q.TabIndex = 5
        '
        'txt_PRef
        '
        Me.txt_PRef.AcceptsReturn = True
        Me.txt_PRef.BackColor = System.Drawing.SystemColors.Window
        Me.txt_PRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_PRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PRef.Location = New System.Drawing.Point(48, 96)
        Me.txt_PRef.MaxLength = 0
        Me.txt_PRef.Name = "txt_PRef"
        Me.txt_PRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_PRef.Size = New System.Drawing.Size(153, 19)
        Me.txt_PRef.TabIndex = 4
        '
        'txtRms
        '
        Me.txtRms.AcceptsReturn = True
        Me.txtRms.BackColor = System.Drawing.SystemColors.Window
        Me.txtRms.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRms.Location = New System.Drawing.Point(64, 168)
        Me.txtRms.MaxLength = 0
        Me.txtRms.Name = "txtRms"
        Me.txtRms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRms.Size = New System.Drawing.Size(145, 19)
        Me.txtRms.TabIndex = 3
        '
        'txtSatMaille
        '
        Me.txtSatMaille.AcceptsReturn = True
        Me.txtSatMaille.BackColor = System.Drawing.SystemColors.Window
        Me.txtSatMaille.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSatMaille.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSatMaille.Location = New System.Drawing.Point(64, 184)
        Me.txtSatMaille.MaxLength = 0
        Me.txtSatMaille.Name = "txtSatMaille"
        Me.txtSatMaille.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSatMaille.Size = New System.Drawing.Size(145, 19)
        Me.txtSatMaille.TabIndex = 2
        '
        'txt_PnonRef
        '
        Me.txt_PnonRef.AcceptsReturn = True
        Me.txt_PnonRef.BackColor = System.Drawing.SystemColors.Window
        Me.txt_PnonRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_PnonRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_PnonRef.Location = New System.Drawing.Point(48, 80)
        Me.txt_PnonRef.MaxLength = 0
        Me.txt_PnonRef.Name = "txt_PnonRef"
        Me.txt_PnonRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_PnonRef.Size = New System.Drawing.Size(153, 19)
        Me.txt_PnonRef.TabIndex = 1
        '
        'txtBilan
        '
        Me.txtBilan.AcceptsReturn = True
        Me.txtBilan.BackColor = System.Drawing.SystemColors.Window
        Me.txtBilan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBilan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBilan.Location = New System.Drawing.Point(48, 48)
        Me.txtBilan.MaxLength = 0
        Me.txtBilan.Name = "txtBilan"
        Me.txtBilan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBilan.Size = New System.Drawing.Size(153, 19)
        Me.txtBilan.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(80, 224)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(97, 17)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "format affichage"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(248, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(41, 17)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Adim"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(288, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(97, 17)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "code rafinement dt"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(256, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(41, 17)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "vol_in"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(256, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(41, 17)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "vol_out"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(264, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(41, 17)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "bilan"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(248, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(49, 25)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "delta_sat"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(264, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(25, 17)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "time"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Menu
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "time adim"
        '
        'lblSimul_Time
        '
        Me.lblSimul_Time.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSimul_Time.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSimul_Time.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSimul_Time.Location = New System.Drawing.Point(72, 0)
        Me.lblSimul_Time.Name = "lblSimul_Time"
        Me.lblSimul_Time.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSimul_Time.Size = New System.Drawing.Size(113, 17)
        Me.lblSimul_Time.TabIndex = 16
        Me.lblSimul_Time.Text = "0"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(25, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Qtot"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(25, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Pr"
        '
        'lblCode
        '
        Me.lblCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCode.Location = New System.Drawing.Point(48, 128)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCode.Size = New System.Drawing.Size(33, 17)
        Me.lblCode.TabIndex = 13
        Me.lblCode.Text = "code"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(32, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(25, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "dt"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(32, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(25, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "rms"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(32, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(25, 17)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "sat"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(25, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Pnr"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(25, 17)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "bilan"
        '
        'lblSat_Moy
        '
        Me.lblSat_Moy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSat_Moy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSat_Moy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSat_Moy.Location = New System.Drawing.Point(72, 24)
        Me.lblSat_Moy.Name = "lblSat_Moy"
        Me.lblSat_Moy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSat_Moy.Size = New System.Drawing.Size(113, 17)
        Me.lblSat_Moy.TabIndex = 7
        Me.lblSat_Moy.Text = "0"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Menu
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(24, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(33, 17)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "<S>"
        '
        'frmTPF_Debug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(465, 257)
        Me.Controls.Add(Me.txtFormat)
        Me.Controls.Add(Me.txtVol_In_Adim)
        Me.Controls.Add(Me.txt_Vol_Out_Adim)
        Me.Controls.Add(Me.txt_Vol_Bilan_Adim)
        Me.Controls.Add(Me.txt_deltaSat_adim)
        Me.Controls.Add(Me.txt_time_adim)
        Me.Controls.Add(Me.txt_rafinement)
        Me.Controls.Add(Me.txtDt)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.txt_Q)
        Me.Controls.Add(Me.txt_PRef)
        Me.Controls.Add(Me.txtRms)
        Me.Controls.Add(Me.txtSatMaille)
        Me.Controls.Add(Me.txt_PnonRef)
        Me.Controls.Add(Me.txtBilan)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSimul_Time)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblSat_Moy)
        Me.Controls.Add(Me.Label10)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Debug"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "10"
        Me.Text = "TPF Debug"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
