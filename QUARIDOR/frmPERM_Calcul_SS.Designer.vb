<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERM_Calcul_SS
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = QUARIDOR.frmGEN_Main
		QUARIDOR.frmGEN_Main.Show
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
	Public WithEvents CheckTemperature As System.Windows.Forms.CheckBox
	Public WithEvents checkKlinkenberg As System.Windows.Forms.CheckBox
	Public WithEvents checkInertia As System.Windows.Forms.CheckBox
	Public WithEvents checkTubing As System.Windows.Forms.CheckBox
	Public WithEvents txtEcart As System.Windows.Forms.TextBox
	Public WithEvents _lblTubing_2 As System.Windows.Forms.Label
	Public WithEvents frameCorrection As System.Windows.Forms.GroupBox
	Public WithEvents cmdrun As System.Windows.Forms.Button
	Public WithEvents Checkb_fit As System.Windows.Forms.CheckBox
	Public WithEvents txtb_Initial As System.Windows.Forms.TextBox
	Public WithEvents txtb_final As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_b As System.Windows.Forms.ComboBox
	Public WithEvents pictKlinkenberg As System.Windows.Forms.PictureBox
	Public WithEvents frameKlinkenberg As System.Windows.Forms.GroupBox
	Public WithEvents pictInertia_Re As System.Windows.Forms.PictureBox
	Public WithEvents checkbeta_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtbeta_Initial As System.Windows.Forms.TextBox
	Public WithEvents txtbeta_final As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Beta As System.Windows.Forms.ComboBox
	Public WithEvents pictInertia_Gas As System.Windows.Forms.PictureBox
	Public WithEvents pictInertia_Liquid As System.Windows.Forms.PictureBox
	Public WithEvents checkDisplay_Re As System.Windows.Forms.CheckBox
	Public WithEvents txtb As System.Windows.Forms.TextBox
	Public WithEvents lblInertia As System.Windows.Forms.Label
	Public WithEvents frameInertia As System.Windows.Forms.GroupBox
	Public WithEvents cboUnit_Tubing_Length As System.Windows.Forms.ComboBox
	Public WithEvents cboUnit_Tubing_Diameter As System.Windows.Forms.ComboBox
	Public WithEvents _txtTubing_Length_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Length_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Length_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Diameter_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Diameter_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Diameter_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Diameter_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtTubing_Length_1 As System.Windows.Forms.TextBox
	Public WithEvents _lblTubing_1 As System.Windows.Forms.Label
	Public WithEvents _lblTubing_0 As System.Windows.Forms.Label
	Public WithEvents frameTubing As System.Windows.Forms.GroupBox
	Public WithEvents pictK_Gas As System.Windows.Forms.PictureBox
	Public WithEvents pictK_liquid As System.Windows.Forms.PictureBox
	Public WithEvents pictK_DP0 As System.Windows.Forms.PictureBox
	Public WithEvents cboUnit_offset As System.Windows.Forms.ComboBox
	Public WithEvents txtoffset_Final As System.Windows.Forms.TextBox
	Public WithEvents txtoffset_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkoffset_Fit As System.Windows.Forms.CheckBox
	Public WithEvents cboUnit_K As System.Windows.Forms.ComboBox
	Public WithEvents txtK_Final As System.Windows.Forms.TextBox
	Public WithEvents txtK_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkK_Fit As System.Windows.Forms.CheckBox
	Public WithEvents pictK As System.Windows.Forms.PictureBox
	Public WithEvents pictK_Klinkenberg As System.Windows.Forms.PictureBox
	Public WithEvents _lblCalculationLiquid_1 As System.Windows.Forms.Label
	Public WithEvents _lblCalculationLiquid_0 As System.Windows.Forms.Label
	Public WithEvents frame_calculation_Liquid As System.Windows.Forms.GroupBox
	Public WithEvents cmdAccept As System.Windows.Forms.Button
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public lblCalculationLiquid() As System.Windows.Forms.Label
	Public lblTubing() As System.Windows.Forms.Label
	Public txtTubing_Diameter() As System.Windows.Forms.TextBox
	Public txtTubing_Length() As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_Calcul_SS))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frameCorrection = New System.Windows.Forms.GroupBox()
        Me.CheckTemperature = New System.Windows.Forms.CheckBox()
        Me.checkKlinkenberg = New System.Windows.Forms.CheckBox()
        Me.checkInertia = New System.Windows.Forms.CheckBox()
        Me.checkTubing = New System.Windows.Forms.CheckBox()
        Me.txtEcart = New System.Windows.Forms.TextBox()
        Me._lblTubing_2 = New System.Windows.Forms.Label()
        Me.cmdrun = New System.Windows.Forms.Button()
        Me.frameKlinkenberg = New System.Windows.Forms.GroupBox()
        Me.Checkb_fit = New System.Windows.Forms.CheckBox()
        Me.txtb_Initial = New System.Windows.Forms.TextBox()
        Me.txtb_final = New System.Windows.Forms.TextBox()
        Me.cboUnit_b = New System.Windows.Forms.ComboBox()
        Me.pictKlinkenberg = New System.Windows.Forms.PictureBox()
        Me.frameInertia = New System.Windows.Forms.GroupBox()
        Me.pictInertia_Re = New System.Windows.Forms.PictureBox()
        Me.checkbeta_Fit = New System.Windows.Forms.CheckBox()
        Me.txtbeta_Initial = New System.Windows.Forms.TextBox()
        Me.txtbeta_final = New System.Windows.Forms.TextBox()
        Me.cboUnit_Beta = New System.Windows.Forms.ComboBox()
        Me.pictInertia_Gas = New System.Windows.Forms.PictureBox()
        Me.pictInertia_Liquid = New System.Windows.Forms.PictureBox()
        Me.checkDisplay_Re = New System.Windows.Forms.CheckBox()
        Me.txtb = New System.Windows.Forms.TextBox()
        Me.lblInertia = New System.Windows.Forms.Label()
        Me.frameTubing = New System.Windows.Forms.GroupBox()
        Me.cboUnit_Tubing_Length = New System.Windows.Forms.ComboBox()
        Me.cboUnit_Tubing_Diameter = New System.Windows.Forms.ComboBox()
        Me._txtTubing_Length_4 = New System.Windows.Forms.TextBox()
        Me._txtTubing_Length_3 = New System.Windows.Forms.TextBox()
        Me._txtTubing_Length_2 = New System.Windows.Forms.TextBox()
        Me._txtTubing_Diameter_4 = New System.Windows.Forms.TextBox()
        Me._txtTubing_Diameter_3 = New System.Windows.Forms.TextBox()
        Me._txtTubing_Diameter_2 = New System.Windows.Forms.TextBox()
        Me._txtTubing_Diameter_1 = New System.Windows.Forms.TextBox()
        Me._txtTubing_Length_1 = New System.Windows.Forms.TextBox()
        Me._lblTubing_1 = New System.Windows.Forms.Label()
        Me._lblTubing_0 = New System.Windows.Forms.Label()
        Me.frame_calculation_Liquid = New System.Windows.Forms.GroupBox()
        Me.pictK_Gas = New System.Windows.Forms.PictureBox()
        Me.pictK_liquid = New System.Windows.Forms.PictureBox()
        Me.pictK_DP0 = New System.Windows.Forms.PictureBox()
        Me.cboUnit_offset = New System.Windows.Forms.ComboBox()
        Me.txtoffset_Final = New System.Windows.Forms.TextBox()
        Me.txtoffset_Initial = New System.Windows.Forms.TextBox()
        Me.checkoffset_Fit = New System.Windows.Forms.CheckBox()
        Me.cboUnit_K = New System.Windows.Forms.ComboBox()
        Me.txtK_Final = New System.Windows.Forms.TextBox()
        Me.txtK_Initial = New System.Windows.Forms.TextBox()
        Me.checkK_Fit = New System.Windows.Forms.CheckBox()
        Me.pictK = New System.Windows.Forms.PictureBox()
        Me.pictK_Klinkenberg = New System.Windows.Forms.PictureBox()
        Me._lblCalculationLiquid_1 = New System.Windows.Forms.Label()
        Me._lblCalculationLiquid_0 = New System.Windows.Forms.Label()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.frameCorrection.SuspendLayout()
        Me.frameKlinkenberg.SuspendLayout()
        CType(Me.pictKlinkenberg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameInertia.SuspendLayout()
        CType(Me.pictInertia_Re, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictInertia_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictInertia_Liquid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameTubing.SuspendLayout()
        Me.frame_calculation_Liquid.SuspendLayout()
        CType(Me.pictK_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictK_liquid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictK_DP0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictK_Klinkenberg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frameCorrection
        '
        Me.frameCorrection.BackColor = System.Drawing.SystemColors.Control
        Me.frameCorrection.Controls.Add(Me.CheckTemperature)
        Me.frameCorrection.Controls.Add(Me.checkKlinkenberg)
        Me.frameCorrection.Controls.Add(Me.checkInertia)
        Me.frameCorrection.Controls.Add(Me.checkTubing)
        Me.frameCorrection.Controls.Add(Me.txtEcart)
        Me.frameCorrection.Controls.Add(Me._lblTubing_2)
        Me.frameCorrection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameCorrection.Location = New System.Drawing.Point(5, 172)
        Me.frameCorrection.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.frameCorrection.Name = "frameCorrection"
        Me.frameCorrection.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCorrection.Size = New System.Drawing.Size(439, 110)
        Me.frameCorrection.TabIndex = 17
        Me.frameCorrection.TabStop = False
        Me.frameCorrection.Text = "corrections"
        '
        'CheckTemperature
        '
        Me.CheckTemperature.BackColor = System.Drawing.SystemColors.Control
        Me.CheckTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckTemperature.Location = New System.Drawing.Point(235, 49)
        Me.CheckTemperature.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckTemperature.Name = "CheckTemperature"
        Me.CheckTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckTemperature.Size = New System.Drawing.Size(183, 21)
        Me.CheckTemperature.TabIndex = 21
        Me.CheckTemperature.Text = "temperature correction"
        Me.CheckTemperature.UseVisualStyleBackColor = False
        Me.CheckTemperature.Visible = False
        '
        'checkKlinkenberg
        '
        Me.checkKlinkenberg.BackColor = System.Drawing.SystemColors.Control
        Me.checkKlinkenberg.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkKlinkenberg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkKlinkenberg.Location = New System.Drawing.Point(235, 20)
        Me.checkKlinkenberg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.checkKlinkenberg.Name = "checkKlinkenberg"
        Me.checkKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkKlinkenberg.Size = New System.Drawing.Size(193, 31)
        Me.checkKlinkenberg.TabIndex = 19
        Me.checkKlinkenberg.Text = "Klinkenberg correction"
        Me.checkKlinkenberg.UseVisualStyleBackColor = False
        '
        'checkInertia
        '
        Me.checkInertia.BackColor = System.Drawing.SystemColors.Control
        Me.checkInertia.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkInertia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkInertia.Location = New System.Drawing.Point(21, 49)
        Me.checkInertia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.checkInertia.Name = "checkInertia"
        Me.checkInertia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkInertia.Size = New System.Drawing.Size(140, 21)
        Me.checkInertia.TabIndex = 20
        Me.checkInertia.Text = "inertia correction"
        Me.checkInertia.UseVisualStyleBackColor = False
        '
        'checkTubing
        '
        Me.checkTubing.BackColor = System.Drawing.SystemColors.Control
        Me.checkTubing.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTubing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTubing.Location = New System.Drawing.Point(21, 20)
        Me.checkTubing.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.checkTubing.Name = "checkTubing"
        Me.checkTubing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTubing.Size = New System.Drawing.Size(140, 31)
        Me.checkTubing.TabIndex = 18
        Me.checkTubing.Text = "tubing correction"
        Me.checkTubing.UseVisualStyleBackColor = False
        '
        'txtEcart
        '
        Me.txtEcart.AcceptsReturn = True
        Me.txtEcart.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtEcart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEcart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEcart.Location = New System.Drawing.Point(235, 79)
        Me.txtEcart.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEcart.MaxLength = 0
        Me.txtEcart.Name = "txtEcart"
        Me.txtEcart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEcart.Size = New System.Drawing.Size(85, 22)
        Me.txtEcart.TabIndex = 23
        Me.txtEcart.TabStop = False
        '
        '_lblTubing_2
        '
        Me._lblTubing_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblTubing_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTubing_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTubing_2.Location = New System.Drawing.Point(53, 79)
        Me._lblTubing_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblTubing_2.Name = "_lblTubing_2"
        Me._lblTubing_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTubing_2.Size = New System.Drawing.Size(172, 16)
        Me._lblTubing_2.TabIndex = 22
        Me._lblTubing_2.Text = "deviation Ycal vs. Yexp"
        '
        'cmdrun
        '
        Me.cmdrun.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdrun.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdrun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdrun.Location = New System.Drawing.Point(91, 727)
        Me.cmdrun.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdrun.Name = "cmdrun"
        Me.cmdrun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdrun.Size = New System.Drawing.Size(87, 31)
        Me.cmdrun.TabIndex = 54
        Me.cmdrun.Text = "calculate"
        Me.cmdrun.UseVisualStyleBackColor = False
        '
        'frameKlinkenberg
        '
        Me.frameKlinkenberg.BackColor = System.Drawing.SystemColors.Control
        Me.frameKlinkenberg.Controls.Add(Me.Checkb_fit)
        Me.frameKlinkenberg.Controls.Add(Me.txtb_Initial)
        Me.frameKlinkenberg.Controls.Add(Me.txtb_final)
        Me.frameKlinkenberg.Controls.Add(Me.cboUnit_b)
        Me.frameKlinkenberg.Controls.Add(Me.pictKlinkenberg)
        Me.frameKlinkenberg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameKlinkenberg.Location = New System.Drawing.Point(5, 457)
        Me.frameKlinkenberg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.frameKlinkenberg.Name = "frameKlinkenberg"
        Me.frameKlinkenberg.Padding = New System.Windows.Forms.Padding(0)
        Me.frameKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameKlinkenberg.Size = New System.Drawing.Size(439, 105)
        Me.frameKlinkenberg.TabIndex = 35
        Me.frameKlinkenberg.TabStop = False
        Me.frameKlinkenberg.Text = "Klinkenberg correction"
        '
        'Checkb_fit
        '
        Me.Checkb_fit.BackColor = System.Drawing.SystemColors.Control
        Me.Checkb_fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Checkb_fit.ForeColor = System.Drawing.Color.Red
        Me.Checkb_fit.Location = New System.Drawing.Point(21, 74)
        Me.Checkb_fit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Checkb_fit.Name = "Checkb_fit"
        Me.Checkb_fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Checkb_fit.Size = New System.Drawing.Size(76, 23)
        Me.Checkb_fit.TabIndex = 37
        Me.Checkb_fit.Text = "b"
        Me.Checkb_fit.UseVisualStyleBackColor = False
        '
        'txtb_Initial
        '
        Me.txtb_Initial.AcceptsReturn = True
        Me.txtb_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtb_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtb_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtb_Initial.Location = New System.Drawing.Point(107, 74)
        Me.txtb_Initial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtb_Initial.MaxLength = 0
        Me.txtb_Initial.Name = "txtb_Initial"
        Me.txtb_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtb_Initial.Size = New System.Drawing.Size(85, 22)
        Me.txtb_Initial.TabIndex = 38
        Me.txtb_Initial.Text = "0"
        '
        'txtb_final
        '
        Me.txtb_final.AcceptsReturn = True
        Me.txtb_final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtb_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtb_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtb_final.Location = New System.Drawing.Point(203, 74)
        Me.txtb_final.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtb_final.MaxLength = 0
        Me.txtb_final.Name = "txtb_final"
        Me.txtb_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtb_final.Size = New System.Drawing.Size(85, 22)
        Me.txtb_final.TabIndex = 39
        Me.txtb_final.TabStop = False
        '
        'cboUnit_b
        '
        Me.cboUnit_b.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_b.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_b.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_b.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_b.Location = New System.Drawing.Point(299, 74)
        Me.cboUnit_b.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboUnit_b.Name = "cboUnit_b"
        Me.cboUnit_b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_b.Size = New System.Drawing.Size(117, 24)
        Me.cboUnit_b.TabIndex = 40
        '
        'pictKlinkenberg
        '
        Me.pictKlinkenberg.BackColor = System.Drawing.SystemColors.Control
        Me.pictKlinkenberg.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictKlinkenberg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictKlinkenberg.Image = CType(resources.GetObject("pictKlinkenberg.Image"), System.Drawing.Image)
        Me.pictKlinkenberg.Location = New System.Drawing.Point(183, 7)
        Me.pictKlinkenberg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictKlinkenberg.Name = "pictKlinkenberg"
        Me.pictKlinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictKlinkenberg.Size = New System.Drawing.Size(204, 59)
        Me.pictKlinkenberg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictKlinkenberg.TabIndex = 36
        Me.pictKlinkenberg.TabStop = False
        '
        'frameInertia
        '
        Me.frameInertia.BackColor = System.Drawing.SystemColors.Control
        Me.frameInertia.Controls.Add(Me.pictInertia_Re)
        Me.frameInertia.Controls.Add(Me.checkbeta_Fit)
        Me.frameInertia.Controls.Add(Me.txtbeta_Initial)
        Me.frameInertia.Controls.Add(Me.txtbeta_final)
        Me.frameInertia.Controls.Add(Me.cboUnit_Beta)
        Me.frameInertia.Controls.Add(Me.pictInertia_Gas)
        Me.frameInertia.Controls.Add(Me.pictInertia_Liquid)
        Me.frameInertia.Controls.Add(Me.checkDisplay_Re)
        Me.frameInertia.Controls.Add(Me.txtb)
        Me.frameInertia.Controls.Add(Me.lblInertia)
        Me.frameInertia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameInertia.Location = New System.Drawing.Point(5, 289)
        Me.frameInertia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.frameInertia.Name = "frameInertia"
        Me.frameInertia.Padding = New System.Windows.Forms.Padding(0)
        Me.frameInertia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameInertia.Size = New System.Drawing.Size(439, 164)
        Me.frameInertia.TabIndex = 24
        Me.frameInertia.TabStop = False
        Me.frameInertia.Text = "inertia correction"
        '
        'pictInertia_Re
        '
        Me.pictInertia_Re.BackColor = System.Drawing.SystemColors.Control
        Me.pictInertia_Re.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictInertia_Re.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictInertia_Re.Image = CType(resources.GetObject("pictInertia_Re.Image"), System.Drawing.Image)
        Me.pictInertia_Re.Location = New System.Drawing.Point(11, 79)
        Me.pictInertia_Re.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictInertia_Re.Name = "pictInertia_Re"
        Me.pictInertia_Re.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictInertia_Re.Size = New System.Drawing.Size(108, 50)
        Me.pictInertia_Re.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictInertia_Re.TabIndex = 27
        Me.pictInertia_Re.TabStop = False
        '
        'checkbeta_Fit
        '
        Me.checkbeta_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkbeta_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkbeta_Fit.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.checkbeta_Fit.ForeColor = System.Drawing.Color.Red
        Me.checkbeta_Fit.Location = New System.Drawing.Point(11, 128)
        Me.checkbeta_Fit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.checkbeta_Fit.Name = "checkbeta_Fit"
        Me.checkbeta_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkbeta_Fit.Size = New System.Drawing.Size(76, 31)
        Me.checkbeta_Fit.TabIndex = 31
        Me.checkbeta_Fit.Text = "b"
        Me.checkbeta_Fit.UseVisualStyleBackColor = False
        '
        'txtbeta_Initial
        '
        Me.txtbeta_Initial.AcceptsReturn = True
        Me.txtbeta_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtbeta_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtbeta_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtbeta_Initial.Location = New System.Drawing.Point(107, 133)
        Me.txtbeta_Initial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtbeta_Initial.MaxLength = 0
        Me.txtbeta_Initial.Name = "txtbeta_Initial"
        Me.txtbeta_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtbeta_Initial.Size = New System.Drawing.Size(85, 22)
        Me.txtbeta_Initial.TabIndex = 32
        Me.txtbeta_Initial.Text = "0"
        '
        'txtbeta_final
        '
        Me.txtbeta_final.AcceptsReturn = True
        Me.txtbeta_final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtbeta_final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtbeta_final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtbeta_final.Location = New System.Drawing.Point(203, 133)
        Me.txtbeta_final.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtbeta_final.MaxLength = 0
        Me.txtbeta_final.Name = "txtbeta_final"
        Me.txtbeta_final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtbeta_final.Size = New System.Drawing.Size(85, 22)
        Me.txtbeta_final.TabIndex = 33
        Me.txtbeta_final.TabStop = False
        '
        'cboUnit_Beta
        '
        Me.cboUnit_Beta.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Beta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Beta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Beta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Beta.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Beta.Location = New System.Drawing.Point(309, 133)
        Me.cboUnit_Beta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboUnit_Beta.Name = "cboUnit_Beta"
        Me.cboUnit_Beta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Beta.Size = New System.Drawing.Size(117, 24)
        Me.cboUnit_Beta.TabIndex = 34
        '
        'pictInertia_Gas
        '
        Me.pictInertia_Gas.BackColor = System.Drawing.SystemColors.Control
        Me.pictInertia_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictInertia_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictInertia_Gas.Image = CType(resources.GetObject("pictInertia_Gas.Image"), System.Drawing.Image)
        Me.pictInertia_Gas.Location = New System.Drawing.Point(12, 20)
        Me.pictInertia_Gas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictInertia_Gas.Name = "pictInertia_Gas"
        Me.pictInertia_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictInertia_Gas.Size = New System.Drawing.Size(417, 50)
        Me.pictInertia_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictInertia_Gas.TabIndex = 25
        Me.pictInertia_Gas.TabStop = False
        '
        'pictInertia_Liquid
        '
        Me.pictInertia_Liquid.BackColor = System.Drawing.SystemColors.Control
        Me.pictInertia_Liquid.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictInertia_Liquid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictInertia_Liquid.Image = CType(resources.GetObject("pictInertia_Liquid.Image"), System.Drawing.Image)
        Me.pictInertia_Liquid.Location = New System.Drawing.Point(11, 20)
        Me.pictInertia_Liquid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictInertia_Liquid.Name = "pictInertia_Liquid"
        Me.pictInertia_Liquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictInertia_Liquid.Size = New System.Drawing.Size(407, 50)
        Me.pictInertia_Liquid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictInertia_Liquid.TabIndex = 26
        Me.pictInertia_Liquid.TabStop = False
        '
        'checkDisplay_Re
        '
        Me.checkDisplay_Re.BackColor = System.Drawing.SystemColors.Control
        Me.checkDisplay_Re.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDisplay_Re.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDisplay_Re.Location = New System.Drawing.Point(149, 98)
        Me.checkDisplay_Re.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.checkDisplay_Re.Name = "checkDisplay_Re"
        Me.checkDisplay_Re.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDisplay_Re.Size = New System.Drawing.Size(140, 21)
        Me.checkDisplay_Re.TabIndex = 28
        Me.checkDisplay_Re.Text = "Flow rate in  Re"
        Me.checkDisplay_Re.UseVisualStyleBackColor = False
        '
        'txtb
        '
        Me.txtb.AcceptsReturn = True
        Me.txtb.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtb.Location = New System.Drawing.Point(341, 98)
        Me.txtb.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtb.MaxLength = 0
        Me.txtb.Name = "txtb"
        Me.txtb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtb.Size = New System.Drawing.Size(85, 22)
        Me.txtb.TabIndex = 30
        Me.txtb.TabStop = False
        '
        'lblInertia
        '
        Me.lblInertia.BackColor = System.Drawing.SystemColors.Control
        Me.lblInertia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInertia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInertia.Location = New System.Drawing.Point(299, 98)
        Me.lblInertia.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInertia.Name = "lblInertia"
        Me.lblInertia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInertia.Size = New System.Drawing.Size(33, 21)
        Me.lblInertia.TabIndex = 29
        Me.lblInertia.Text = "B = "
        '
        'frameTubing
        '
        Me.frameTubing.BackColor = System.Drawing.SystemColors.Control
        Me.frameTubing.Controls.Add(Me.cboUnit_Tubing_Length)
        Me.frameTubing.Controls.Add(Me.cboUnit_Tubing_Diameter)
        Me.frameTubing.Controls.Add(Me._txtTubing_Length_4)
        Me.frameTubing.Controls.Add(Me._txtTubing_Length_3)
        Me.frameTubing.Controls.Add(Me._txtTubing_Length_2)
        Me.frameTubing.Controls.Add(Me._txtTubing_Diameter_4)
        Me.frameTubing.Controls.Add(Me._txtTubing_Diameter_3)
        Me.frameTubing.Controls.Add(Me._txtTubing_Diameter_2)
        Me.frameTubing.Controls.Add(Me._txtTubing_Diameter_1)
        Me.frameTubing.Controls.Add(Me._txtTubing_Length_1)
        Me.frameTubing.Controls.Add(Me._lblTubing_1)
        Me.frameTubing.Controls.Add(Me._lblTubing_0)
        Me.frameTubing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameTubing.Location = New System.Drawing.Point(5, 570)
        Me.frameTubing.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.frameTubing.Name = "frameTubing"
        Me.frameTubing.Padding = New System.Windows.Forms.Padding(0)
        Me.frameTubing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameTubing.Size = New System.Drawing.Size(439, 149)
        Me.frameTubing.TabIndex = 41
        Me.frameTubing.TabStop = False
        Me.frameTubing.Text = "tubing correction"
        '
        'cboUnit_Tubing_Length
        '
        Me.cboUnit_Tubing_Length.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Tubing_Length.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Tubing_Length.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Tubing_Length.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Tubing_Length.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Tubing_Length.Location = New System.Drawing.Point(139, 89)
        Me.cboUnit_Tubing_Length.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboUnit_Tubing_Length.Name = "cboUnit_Tubing_Length"
        Me.cboUnit_Tubing_Length.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Tubing_Length.Size = New System.Drawing.Size(117, 24)
        Me.cboUnit_Tubing_Length.TabIndex = 49
        '
        'cboUnit_Tubing_Diameter
        '
        Me.cboUnit_Tubing_Diameter.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Tubing_Diameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Tubing_Diameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Tubing_Diameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Tubing_Diameter.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Tubing_Diameter.Location = New System.Drawing.Point(139, 25)
        Me.cboUnit_Tubing_Diameter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboUnit_Tubing_Diameter.Name = "cboUnit_Tubing_Diameter"
        Me.cboUnit_Tubing_Diameter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Tubing_Diameter.Size = New System.Drawing.Size(117, 24)
        Me.cboUnit_Tubing_Diameter.TabIndex = 43
        '
        '_txtTubing_Length_4
        '
        Me._txtTubing_Length_4.AcceptsReturn = True
        Me._txtTubing_Length_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Length_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Length_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Length_4.Location = New System.Drawing.Point(331, 118)
        Me._txtTubing_Length_4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._txtTubing_Length_4.MaxLength = 0
        Me._txtTubing_Length_4.Name = "_txtTubing_Length_4"
        Me._txtTubing_Length_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Length_4.Size = New System.Drawing.Size(85, 22)
        Me._txtTubing_Length_4.TabIndex = 53
        Me._txtTubing_Length_4.Text = "0"
        '
        '_txtTubing_Length_3
        '
        Me._txtTubing_Length_3.AcceptsReturn = True
        Me._txtTubing_Length_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Length_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Length_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Length_3.Location = New System.Drawing.Point(235, 118)
        Me._txtTubing_Length_3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._txtTubing_Length_3.MaxLength = 0
        Me._txtTubing_Length_3.Name = "_txtTubing_Length_3"
        Me._txtTubing_Length_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Length_3.Size = New System.Drawing.Size(85, 22)
        Me._txtTubing_Length_3.TabIndex = 52
        Me._txtTubing_Length_3.Text = "0"
        '
        '_txtTubing_Length_2
        '
        Me._txtTubing_Length_2.AcceptsReturn = True
        Me._txtTubing_Length_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Length_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Length_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Length_2.Location = New System.Drawing.Point(128, 118)
        Me._txtTubing_Length_2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._txtTubing_Length_2.MaxLength = 0
        Me._txtTubing_Length_2.Name = "_txtTubing_Length_2"
        Me._txtTubing_Length_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Length_2.Size = New System.Drawing.Size(85, 22)
        Me._txtTubing_Length_2.TabIndex = 51
        Me._txtTubing_Length_2.Text = "0"
        '
        '_txtTubing_Diameter_4
        '
        Me._txtTubing_Diameter_4.AcceptsReturn = True
        Me._txtTubing_Diameter_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Diameter_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Diameter_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Diameter_4.Location = New System.Drawing.Point(331, 54)
        Me._txtTubing_Diameter_4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._txtTubing_Diameter_4.MaxLength = 0
        Me._txtTubing_Diameter_4.Name = "_txtTubing_Diameter_4"
        Me._txtTubing_Diameter_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Diameter_4.Size = New System.Drawing.Size(85, 22)
        Me._txtTubing_Diameter_4.TabIndex = 47
        Me._txtTubing_Diameter_4.Text = "0"
        '
        '_txtTubing_Diameter_3
        '
        Me._txtTubing_Diameter_3.AcceptsReturn = True
        Me._txtTubing_Diameter_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Diameter_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Diameter_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Diameter_3.Location = New System.Drawing.Point(235, 54)
        Me._txtTubing_Diameter_3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._txtTubing_Diameter_3.MaxLength = 0
        Me._txtTubing_Diameter_3.Name = "_txtTubing_Diameter_3"
        Me._txtTubing_Diameter_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Diameter_3.Size = New System.Drawing.Size(85, 22)
        Me._txtTubing_Diameter_3.TabIndex = 46
        Me._txtTubing_Diameter_3.Text = "0"
        '
        '_txtTubing_Diameter_2
        '
        Me._txtTubing_Diameter_2.AcceptsReturn = True
        Me._txtTubing_Diameter_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Diameter_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Diameter_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Diameter_2.Location = New System.Drawing.Point(128, 54)
        Me._txtTubing_Diameter_2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._txtTubing_Diameter_2.MaxLength = 0
        Me._txtTubing_Diameter_2.Name = "_txtTubing_Diameter_2"
        Me._txtTubing_Diameter_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Diameter_2.Size = New System.Drawing.Size(85, 22)
        Me._txtTubing_Diameter_2.TabIndex = 45
        Me._txtTubing_Diameter_2.Text = "0"
        '
        '_txtTubing_Diameter_1
        '
        Me._txtTubing_Diameter_1.AcceptsReturn = True
        Me._txtTubing_Diameter_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Diameter_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Diameter_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Diameter_1.Location = New System.Drawing.Point(32, 54)
        Me._txtTubing_Diameter_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._txtTubing_Diameter_1.MaxLength = 0
        Me._txtTubing_Diameter_1.Name = "_txtTubing_Diameter_1"
        Me._txtTubing_Diameter_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Diameter_1.Size = New System.Drawing.Size(85, 22)
        Me._txtTubing_Diameter_1.TabIndex = 44
        Me._txtTubing_Diameter_1.Text = "0"
        '
        '_txtTubing_Length_1
        '
        Me._txtTubing_Length_1.AcceptsReturn = True
        Me._txtTubing_Length_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTubing_Length_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTubing_Length_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtTubing_Length_1.Location = New System.Drawing.Point(32, 118)
        Me._txtTubing_Length_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._txtTubing_Length_1.MaxLength = 0
        Me._txtTubing_Length_1.Name = "_txtTubing_Length_1"
        Me._txtTubing_Length_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTubing_Length_1.Size = New System.Drawing.Size(85, 22)
        Me._txtTubing_Length_1.TabIndex = 50
        Me._txtTubing_Length_1.Text = "0"
        '
        '_lblTubing_1
        '
        Me._lblTubing_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblTubing_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTubing_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTubing_1.Location = New System.Drawing.Point(11, 89)
        Me._lblTubing_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblTubing_1.Name = "_lblTubing_1"
        Me._lblTubing_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTubing_1.Size = New System.Drawing.Size(76, 21)
        Me._lblTubing_1.TabIndex = 48
        Me._lblTubing_1.Text = "length"
        '
        '_lblTubing_0
        '
        Me._lblTubing_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblTubing_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTubing_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblTubing_0.Location = New System.Drawing.Point(11, 25)
        Me._lblTubing_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblTubing_0.Name = "_lblTubing_0"
        Me._lblTubing_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTubing_0.Size = New System.Drawing.Size(65, 21)
        Me._lblTubing_0.TabIndex = 42
        Me._lblTubing_0.Text = "diameter "
        '
        'frame_calculation_Liquid
        '
        Me.frame_calculation_Liquid.BackColor = System.Drawing.SystemColors.Control
        Me.frame_calculation_Liquid.Controls.Add(Me.pictK_Gas)
        Me.frame_calculation_Liquid.Controls.Add(Me.pictK_liquid)
        Me.frame_calculation_Liquid.Controls.Add(Me.pictK_DP0)
        Me.frame_calculation_Liquid.Controls.Add(Me.cboUnit_offset)
        Me.frame_calculation_Liquid.Controls.Add(Me.txtoffset_Final)
        Me.frame_calculation_Liquid.Controls.Add(Me.txtoffset_Initial)
        Me.frame_calculation_Liquid.Controls.Add(Me.checkoffset_Fit)
        Me.frame_calculation_Liquid.Controls.Add(Me.cboUnit_K)
        Me.frame_calculation_Liquid.Controls.Add(Me.txtK_Final)
        Me.frame_calculation_Liquid.Controls.Add(Me.txtK_Initial)
        Me.frame_calculation_Liquid.Controls.Add(Me.checkK_Fit)
        Me.frame_calculation_Liquid.Controls.Add(Me.pictK)
        Me.frame_calculation_Liquid.Controls.Add(Me.pictK_Klinkenberg)
        Me.frame_calculation_Liquid.Controls.Add(Me._lblCalculationLiquid_1)
        Me.frame_calculation_Liquid.Controls.Add(Me._lblCalculationLiquid_0)
        Me.frame_calculation_Liquid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame_calculation_Liquid.Location = New System.Drawing.Point(5, 5)
        Me.frame_calculation_Liquid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.frame_calculation_Liquid.Name = "frame_calculation_Liquid"
        Me.frame_calculation_Liquid.Padding = New System.Windows.Forms.Padding(0)
        Me.frame_calculation_Liquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame_calculation_Liquid.Size = New System.Drawing.Size(439, 160)
        Me.frame_calculation_Liquid.TabIndex = 0
        Me.frame_calculation_Liquid.TabStop = False
        Me.frame_calculation_Liquid.Text = "permeability"
        '
        'pictK_Gas
        '
        Me.pictK_Gas.BackColor = System.Drawing.SystemColors.Control
        Me.pictK_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictK_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictK_Gas.Image = CType(resources.GetObject("pictK_Gas.Image"), System.Drawing.Image)
        Me.pictK_Gas.Location = New System.Drawing.Point(105, 1)
        Me.pictK_Gas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictK_Gas.Name = "pictK_Gas"
        Me.pictK_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictK_Gas.Size = New System.Drawing.Size(257, 66)
        Me.pictK_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictK_Gas.TabIndex = 1
        Me.pictK_Gas.TabStop = False
        '
        'pictK_liquid
        '
        Me.pictK_liquid.BackColor = System.Drawing.SystemColors.Control
        Me.pictK_liquid.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictK_liquid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictK_liquid.Image = CType(resources.GetObject("pictK_liquid.Image"), System.Drawing.Image)
        Me.pictK_liquid.Location = New System.Drawing.Point(105, 0)
        Me.pictK_liquid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictK_liquid.Name = "pictK_liquid"
        Me.pictK_liquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictK_liquid.Size = New System.Drawing.Size(256, 66)
        Me.pictK_liquid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictK_liquid.TabIndex = 2
        Me.pictK_liquid.TabStop = False
        '
        'pictK_DP0
        '
        Me.pictK_DP0.BackColor = System.Drawing.SystemColors.Control
        Me.pictK_DP0.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictK_DP0.ForeColor = System.Drawing.Color.Red
        Me.pictK_DP0.Image = CType(resources.GetObject("pictK_DP0.Image"), System.Drawing.Image)
        Me.pictK_DP0.Location = New System.Drawing.Point(43, 91)
        Me.pictK_DP0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictK_DP0.Name = "pictK_DP0"
        Me.pictK_DP0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictK_DP0.Size = New System.Drawing.Size(44, 31)
        Me.pictK_DP0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictK_DP0.TabIndex = 5
        Me.pictK_DP0.TabStop = False
        '
        'cboUnit_offset
        '
        Me.cboUnit_offset.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_offset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_offset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_offset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_offset.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_offset.Location = New System.Drawing.Point(309, 96)
        Me.cboUnit_offset.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboUnit_offset.Name = "cboUnit_offset"
        Me.cboUnit_offset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_offset.Size = New System.Drawing.Size(117, 24)
        Me.cboUnit_offset.TabIndex = 9
        '
        'txtoffset_Final
        '
        Me.txtoffset_Final.AcceptsReturn = True
        Me.txtoffset_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtoffset_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtoffset_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtoffset_Final.Location = New System.Drawing.Point(203, 96)
        Me.txtoffset_Final.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtoffset_Final.MaxLength = 0
        Me.txtoffset_Final.Name = "txtoffset_Final"
        Me.txtoffset_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtoffset_Final.Size = New System.Drawing.Size(85, 22)
        Me.txtoffset_Final.TabIndex = 8
        Me.txtoffset_Final.TabStop = False
        '
        'txtoffset_Initial
        '
        Me.txtoffset_Initial.AcceptsReturn = True
        Me.txtoffset_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtoffset_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtoffset_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtoffset_Initial.Location = New System.Drawing.Point(107, 96)
        Me.txtoffset_Initial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtoffset_Initial.MaxLength = 0
        Me.txtoffset_Initial.Name = "txtoffset_Initial"
        Me.txtoffset_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtoffset_Initial.Size = New System.Drawing.Size(85, 22)
        Me.txtoffset_Initial.TabIndex = 7
        Me.txtoffset_Initial.Text = "0"
        '
        'checkoffset_Fit
        '
        Me.checkoffset_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkoffset_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkoffset_Fit.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.checkoffset_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkoffset_Fit.Location = New System.Drawing.Point(21, 96)
        Me.checkoffset_Fit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.checkoffset_Fit.Name = "checkoffset_Fit"
        Me.checkoffset_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkoffset_Fit.Size = New System.Drawing.Size(23, 23)
        Me.checkoffset_Fit.TabIndex = 6
        Me.checkoffset_Fit.UseVisualStyleBackColor = False
        '
        'cboUnit_K
        '
        Me.cboUnit_K.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_K.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_K.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_K.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_K.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_K.Location = New System.Drawing.Point(309, 126)
        Me.cboUnit_K.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboUnit_K.Name = "cboUnit_K"
        Me.cboUnit_K.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_K.Size = New System.Drawing.Size(117, 24)
        Me.cboUnit_K.TabIndex = 15
        '
        'txtK_Final
        '
        Me.txtK_Final.AcceptsReturn = True
        Me.txtK_Final.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtK_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtK_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK_Final.Location = New System.Drawing.Point(203, 126)
        Me.txtK_Final.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtK_Final.MaxLength = 0
        Me.txtK_Final.Name = "txtK_Final"
        Me.txtK_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtK_Final.Size = New System.Drawing.Size(85, 22)
        Me.txtK_Final.TabIndex = 14
        Me.txtK_Final.TabStop = False
        '
        'txtK_Initial
        '
        Me.txtK_Initial.AcceptsReturn = True
        Me.txtK_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtK_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtK_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK_Initial.Location = New System.Drawing.Point(107, 126)
        Me.txtK_Initial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtK_Initial.MaxLength = 0
        Me.txtK_Initial.Name = "txtK_Initial"
        Me.txtK_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtK_Initial.Size = New System.Drawing.Size(85, 22)
        Me.txtK_Initial.TabIndex = 13
        Me.txtK_Initial.Text = "0"
        '
        'checkK_Fit
        '
        Me.checkK_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkK_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkK_Fit.ForeColor = System.Drawing.Color.Red
        Me.checkK_Fit.Location = New System.Drawing.Point(21, 126)
        Me.checkK_Fit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.checkK_Fit.Name = "checkK_Fit"
        Me.checkK_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkK_Fit.Size = New System.Drawing.Size(23, 23)
        Me.checkK_Fit.TabIndex = 11
        Me.checkK_Fit.UseVisualStyleBackColor = False
        '
        'pictK
        '
        Me.pictK.BackColor = System.Drawing.SystemColors.Control
        Me.pictK.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictK.ForeColor = System.Drawing.Color.Red
        Me.pictK.Image = CType(resources.GetObject("pictK.Image"), System.Drawing.Image)
        Me.pictK.Location = New System.Drawing.Point(52, 126)
        Me.pictK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictK.Name = "pictK"
        Me.pictK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictK.Size = New System.Drawing.Size(36, 30)
        Me.pictK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictK.TabIndex = 12
        Me.pictK.TabStop = False
        '
        'pictK_Klinkenberg
        '
        Me.pictK_Klinkenberg.BackColor = System.Drawing.SystemColors.Control
        Me.pictK_Klinkenberg.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictK_Klinkenberg.ForeColor = System.Drawing.Color.Red
        Me.pictK_Klinkenberg.Image = CType(resources.GetObject("pictK_Klinkenberg.Image"), System.Drawing.Image)
        Me.pictK_Klinkenberg.Location = New System.Drawing.Point(43, 123)
        Me.pictK_Klinkenberg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pictK_Klinkenberg.Name = "pictK_Klinkenberg"
        Me.pictK_Klinkenberg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictK_Klinkenberg.Size = New System.Drawing.Size(55, 37)
        Me.pictK_Klinkenberg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictK_Klinkenberg.TabIndex = 10
        Me.pictK_Klinkenberg.TabStop = False
        '
        '_lblCalculationLiquid_1
        '
        Me._lblCalculationLiquid_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblCalculationLiquid_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCalculationLiquid_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCalculationLiquid_1.Location = New System.Drawing.Point(149, 76)
        Me._lblCalculationLiquid_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblCalculationLiquid_1.Name = "_lblCalculationLiquid_1"
        Me._lblCalculationLiquid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCalculationLiquid_1.Size = New System.Drawing.Size(257, 21)
        Me._lblCalculationLiquid_1.TabIndex = 4
        Me._lblCalculationLiquid_1.Text = "initial               final                      unit"
        '
        '_lblCalculationLiquid_0
        '
        Me._lblCalculationLiquid_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblCalculationLiquid_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCalculationLiquid_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCalculationLiquid_0.Location = New System.Drawing.Point(43, 69)
        Me._lblCalculationLiquid_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblCalculationLiquid_0.Name = "_lblCalculationLiquid_0"
        Me._lblCalculationLiquid_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCalculationLiquid_0.Size = New System.Drawing.Size(44, 21)
        Me._lblCalculationLiquid_0.TabIndex = 3
        Me._lblCalculationLiquid_0.Text = "fit     "
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(240, 727)
        Me.cmdAccept.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(65, 31)
        Me.cmdAccept.TabIndex = 55
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(352, 30)
        Me.cmdValidate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(87, 31)
        Me.cmdValidate.TabIndex = 16
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frmPERM_Calcul_SS
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(451, 780)
        Me.Controls.Add(Me.frameCorrection)
        Me.Controls.Add(Me.cmdrun)
        Me.Controls.Add(Me.frameKlinkenberg)
        Me.Controls.Add(Me.frameInertia)
        Me.Controls.Add(Me.frameTubing)
        Me.Controls.Add(Me.frame_calculation_Liquid)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdValidate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_Calcul_SS"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "54"
        Me.Text = "Permeability Steady-State"
        Me.frameCorrection.ResumeLayout(False)
        Me.frameCorrection.PerformLayout()
        Me.frameKlinkenberg.ResumeLayout(False)
        Me.frameKlinkenberg.PerformLayout()
        CType(Me.pictKlinkenberg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameInertia.ResumeLayout(False)
        Me.frameInertia.PerformLayout()
        CType(Me.pictInertia_Re, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictInertia_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictInertia_Liquid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameTubing.ResumeLayout(False)
        Me.frameTubing.PerformLayout()
        Me.frame_calculation_Liquid.ResumeLayout(False)
        Me.frame_calculation_Liquid.PerformLayout()
        CType(Me.pictK_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictK_liquid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictK_DP0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictK_Klinkenberg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
