<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERM_DarcyPress_Volume_Compr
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
	Public WithEvents _check_Dead_Volume_Auto_2 As System.Windows.Forms.CheckBox
	Public WithEvents _check_Dead_Volume_Auto_1 As System.Windows.Forms.CheckBox
	Public WithEvents _cboUnit_Dead_Volume_1 As System.Windows.Forms.ComboBox
	Public WithEvents _txtDead_Volume_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtDead_Volume_2 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_Dead_Volume_2 As System.Windows.Forms.ComboBox
	Public WithEvents lblWarningDead_Volume As System.Windows.Forms.Label
	Public WithEvents _Label_Vd_indice_2 As System.Windows.Forms.Label
	Public WithEvents _LabelVd_2 As System.Windows.Forms.Label
	Public WithEvents _Label_Vd_indice_0 As System.Windows.Forms.Label
	Public WithEvents _LabelVd_1 As System.Windows.Forms.Label
	Public WithEvents FrameDeadVolume As System.Windows.Forms.GroupBox
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
	Public WithEvents txtComprCell As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_ComprCell As System.Windows.Forms.ComboBox
	Public WithEvents _txtComprV_2 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_ComprV_2 As System.Windows.Forms.ComboBox
	Public WithEvents _txtComprV_1 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_ComprV_1 As System.Windows.Forms.ComboBox
	Public WithEvents LabelComprCell As System.Windows.Forms.Label
	Public WithEvents _LabelComprV_2 As System.Windows.Forms.Label
	Public WithEvents _LabelComprV_1 As System.Windows.Forms.Label
	Public WithEvents FrameCompr As System.Windows.Forms.GroupBox
	Public WithEvents _txtVol_4 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_Vol_4 As System.Windows.Forms.ComboBox
	Public WithEvents _LabelVol_4 As System.Windows.Forms.Label
	Public WithEvents FrameVdown As System.Windows.Forms.GroupBox
	Public WithEvents _cboUnit_Vol_3 As System.Windows.Forms.ComboBox
	Public WithEvents _txtVol_3 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_Vol_2 As System.Windows.Forms.ComboBox
	Public WithEvents _txtVol_2 As System.Windows.Forms.TextBox
	Public WithEvents _cboUnit_Vol_1 As System.Windows.Forms.ComboBox
	Public WithEvents _txtVol_1 As System.Windows.Forms.TextBox
	Public WithEvents _LabelVol_3 As System.Windows.Forms.Label
	Public WithEvents _LabelVol_2 As System.Windows.Forms.Label
	Public WithEvents _LabelVol_1 As System.Windows.Forms.Label
	Public WithEvents ImageVupV123 As System.Windows.Forms.PictureBox
	Public WithEvents FrameSvedVol As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_DarcyPress_Volume_Compr))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameDeadVolume = New System.Windows.Forms.GroupBox
        Me._check_Dead_Volume_Auto_2 = New System.Windows.Forms.CheckBox
        Me._check_Dead_Volume_Auto_1 = New System.Windows.Forms.CheckBox
        Me._cboUnit_Dead_Volume_1 = New System.Windows.Forms.ComboBox
        Me._txtDead_Volume_1 = New System.Windows.Forms.TextBox
        Me._txtDead_Volume_2 = New System.Windows.Forms.TextBox
        Me._cboUnit_Dead_Volume_2 = New System.Windows.Forms.ComboBox
        Me.lblWarningDead_Volume = New System.Windows.Forms.Label
        Me._Label_Vd_indice_2 = New System.Windows.Forms.Label
        Me._LabelVd_2 = New System.Windows.Forms.Label
        Me._Label_Vd_indice_0 = New System.Windows.Forms.Label
        Me._LabelVd_1 = New System.Windows.Forms.Label
        Me.cmdvalidate = New System.Windows.Forms.Button
        Me.FrameCompr = New System.Windows.Forms.GroupBox
        Me.txtComprCell = New System.Windows.Forms.TextBox
        Me.cboUnit_ComprCell = New System.Windows.Forms.ComboBox
        Me._txtComprV_2 = New System.Windows.Forms.TextBox
        Me._cboUnit_ComprV_2 = New System.Windows.Forms.ComboBox
        Me._txtComprV_1 = New System.Windows.Forms.TextBox
        Me._cboUnit_ComprV_1 = New System.Windows.Forms.ComboBox
        Me.LabelComprCell = New System.Windows.Forms.Label
        Me._LabelComprV_2 = New System.Windows.Forms.Label
        Me._LabelComprV_1 = New System.Windows.Forms.Label
        Me.FrameVdown = New System.Windows.Forms.GroupBox
        Me._txtVol_4 = New System.Windows.Forms.TextBox
        Me._cboUnit_Vol_4 = New System.Windows.Forms.ComboBox
        Me._LabelVol_4 = New System.Windows.Forms.Label
        Me.FrameSvedVol = New System.Windows.Forms.GroupBox
        Me._cboUnit_Vol_5 = New System.Windows.Forms.ComboBox
        Me._txtVol_5 = New System.Windows.Forms.TextBox
        Me._LabelVol_5 = New System.Windows.Forms.Label
        Me._cboUnit_Vol_3 = New System.Windows.Forms.ComboBox
        Me._txtVol_3 = New System.Windows.Forms.TextBox
        Me._cboUnit_Vol_2 = New System.Windows.Forms.ComboBox
        Me._txtVol_2 = New System.Windows.Forms.TextBox
        Me._cboUnit_Vol_1 = New System.Windows.Forms.ComboBox
        Me._txtVol_1 = New System.Windows.Forms.TextBox
        Me._LabelVol_3 = New System.Windows.Forms.Label
        Me._LabelVol_2 = New System.Windows.Forms.Label
        Me._LabelVol_1 = New System.Windows.Forms.Label
        Me.ImageVupV123 = New System.Windows.Forms.PictureBox
        Me.FrameDeadVolume.SuspendLayout()
        Me.FrameCompr.SuspendLayout()
        Me.FrameVdown.SuspendLayout()
        Me.FrameSvedVol.SuspendLayout()
        CType(Me.ImageVupV123, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameDeadVolume
        '
        Me.FrameDeadVolume.BackColor = System.Drawing.SystemColors.Control
        Me.FrameDeadVolume.Controls.Add(Me._check_Dead_Volume_Auto_2)
        Me.FrameDeadVolume.Controls.Add(Me._check_Dead_Volume_Auto_1)
        Me.FrameDeadVolume.Controls.Add(Me._cboUnit_Dead_Volume_1)
        Me.FrameDeadVolume.Controls.Add(Me._txtDead_Volume_1)
        Me.FrameDeadVolume.Controls.Add(Me._txtDead_Volume_2)
        Me.FrameDeadVolume.Controls.Add(Me._cboUnit_Dead_Volume_2)
        Me.FrameDeadVolume.Controls.Add(Me.lblWarningDead_Volume)
        Me.FrameDeadVolume.Controls.Add(Me._Label_Vd_indice_2)
        Me.FrameDeadVolume.Controls.Add(Me._LabelVd_2)
        Me.FrameDeadVolume.Controls.Add(Me._Label_Vd_indice_0)
        Me.FrameDeadVolume.Controls.Add(Me._LabelVd_1)
        Me.FrameDeadVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDeadVolume.Location = New System.Drawing.Point(5, 8)
        Me.FrameDeadVolume.Name = "FrameDeadVolume"
        Me.FrameDeadVolume.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDeadVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDeadVolume.Size = New System.Drawing.Size(253, 109)
        Me.FrameDeadVolume.TabIndex = 0
        Me.FrameDeadVolume.TabStop = False
        Me.FrameDeadVolume.Text = "dead volumes"
        '
        '_check_Dead_Volume_Auto_2
        '
        Me._check_Dead_Volume_Auto_2.BackColor = System.Drawing.SystemColors.Control
        Me._check_Dead_Volume_Auto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._check_Dead_Volume_Auto_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._check_Dead_Volume_Auto_2.Location = New System.Drawing.Point(204, 45)
        Me._check_Dead_Volume_Auto_2.Name = "_check_Dead_Volume_Auto_2"
        Me._check_Dead_Volume_Auto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._check_Dead_Volume_Auto_2.Size = New System.Drawing.Size(48, 17)
        Me._check_Dead_Volume_Auto_2.TabIndex = 8
        Me._check_Dead_Volume_Auto_2.Text = "auto"
        Me._check_Dead_Volume_Auto_2.UseVisualStyleBackColor = False
        '
        '_check_Dead_Volume_Auto_1
        '
        Me._check_Dead_Volume_Auto_1.BackColor = System.Drawing.SystemColors.Control
        Me._check_Dead_Volume_Auto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._check_Dead_Volume_Auto_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._check_Dead_Volume_Auto_1.Location = New System.Drawing.Point(204, 17)
        Me._check_Dead_Volume_Auto_1.Name = "_check_Dead_Volume_Auto_1"
        Me._check_Dead_Volume_Auto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._check_Dead_Volume_Auto_1.Size = New System.Drawing.Size(48, 17)
        Me._check_Dead_Volume_Auto_1.TabIndex = 3
        Me._check_Dead_Volume_Auto_1.Text = "auto"
        Me._check_Dead_Volume_Auto_1.UseVisualStyleBackColor = False
        '
        '_cboUnit_Dead_Volume_1
        '
        Me._cboUnit_Dead_Volume_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Dead_Volume_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Dead_Volume_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Dead_Volume_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Dead_Volume_1.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Dead_Volume_1.Location = New System.Drawing.Point(136, 15)
        Me._cboUnit_Dead_Volume_1.Name = "_cboUnit_Dead_Volume_1"
        Me._cboUnit_Dead_Volume_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Dead_Volume_1.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_Dead_Volume_1.TabIndex = 2
        '
        '_txtDead_Volume_1
        '
        Me._txtDead_Volume_1.AcceptsReturn = True
        Me._txtDead_Volume_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtDead_Volume_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDead_Volume_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDead_Volume_1.Location = New System.Drawing.Point(72, 16)
        Me._txtDead_Volume_1.MaxLength = 0
        Me._txtDead_Volume_1.Name = "_txtDead_Volume_1"
        Me._txtDead_Volume_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDead_Volume_1.Size = New System.Drawing.Size(55, 20)
        Me._txtDead_Volume_1.TabIndex = 1
        Me._txtDead_Volume_1.Text = "0"
        '
        '_txtDead_Volume_2
        '
        Me._txtDead_Volume_2.AcceptsReturn = True
        Me._txtDead_Volume_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtDead_Volume_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDead_Volume_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtDead_Volume_2.Location = New System.Drawing.Point(72, 44)
        Me._txtDead_Volume_2.MaxLength = 0
        Me._txtDead_Volume_2.Name = "_txtDead_Volume_2"
        Me._txtDead_Volume_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDead_Volume_2.Size = New System.Drawing.Size(55, 20)
        Me._txtDead_Volume_2.TabIndex = 6
        Me._txtDead_Volume_2.Text = "0"
        '
        '_cboUnit_Dead_Volume_2
        '
        Me._cboUnit_Dead_Volume_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Dead_Volume_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Dead_Volume_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Dead_Volume_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Dead_Volume_2.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Dead_Volume_2.Location = New System.Drawing.Point(136, 43)
        Me._cboUnit_Dead_Volume_2.Name = "_cboUnit_Dead_Volume_2"
        Me._cboUnit_Dead_Volume_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Dead_Volume_2.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_Dead_Volume_2.TabIndex = 7
        '
        'lblWarningDead_Volume
        '
        Me.lblWarningDead_Volume.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.lblWarningDead_Volume.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWarningDead_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarningDead_Volume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblWarningDead_Volume.Location = New System.Drawing.Point(4, 72)
        Me.lblWarningDead_Volume.Name = "lblWarningDead_Volume"
        Me.lblWarningDead_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarningDead_Volume.Size = New System.Drawing.Size(245, 29)
        Me.lblWarningDead_Volume.TabIndex = 10
        Me.lblWarningDead_Volume.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label_Vd_indice_2
        '
        Me._Label_Vd_indice_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label_Vd_indice_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Vd_indice_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Vd_indice_2.Location = New System.Drawing.Point(32, 52)
        Me._Label_Vd_indice_2.Name = "_Label_Vd_indice_2"
        Me._Label_Vd_indice_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Vd_indice_2.Size = New System.Drawing.Size(22, 17)
        Me._Label_Vd_indice_2.TabIndex = 9
        Me._Label_Vd_indice_2.Text = "up"
        '
        '_LabelVd_2
        '
        Me._LabelVd_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelVd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVd_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelVd_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVd_2.Location = New System.Drawing.Point(28, 40)
        Me._LabelVd_2.Name = "_LabelVd_2"
        Me._LabelVd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVd_2.Size = New System.Drawing.Size(13, 13)
        Me._LabelVd_2.TabIndex = 5
        Me._LabelVd_2.Text = "v"
        '
        '_Label_Vd_indice_0
        '
        Me._Label_Vd_indice_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label_Vd_indice_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label_Vd_indice_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_Vd_indice_0.Location = New System.Drawing.Point(32, 28)
        Me._Label_Vd_indice_0.Name = "_Label_Vd_indice_0"
        Me._Label_Vd_indice_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label_Vd_indice_0.Size = New System.Drawing.Size(34, 13)
        Me._Label_Vd_indice_0.TabIndex = 4
        Me._Label_Vd_indice_0.Text = "down"
        '
        '_LabelVd_1
        '
        Me._LabelVd_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelVd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVd_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelVd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVd_1.Location = New System.Drawing.Point(28, 16)
        Me._LabelVd_1.Name = "_LabelVd_1"
        Me._LabelVd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVd_1.Size = New System.Drawing.Size(13, 13)
        Me._LabelVd_1.TabIndex = 0
        Me._LabelVd_1.Text = "v"
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(280, 12)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(89, 33)
        Me.cmdvalidate.TabIndex = 1
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'FrameCompr
        '
        Me.FrameCompr.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCompr.Controls.Add(Me.txtComprCell)
        Me.FrameCompr.Controls.Add(Me.cboUnit_ComprCell)
        Me.FrameCompr.Controls.Add(Me._txtComprV_2)
        Me.FrameCompr.Controls.Add(Me._cboUnit_ComprV_2)
        Me.FrameCompr.Controls.Add(Me._txtComprV_1)
        Me.FrameCompr.Controls.Add(Me._cboUnit_ComprV_1)
        Me.FrameCompr.Controls.Add(Me.LabelComprCell)
        Me.FrameCompr.Controls.Add(Me._LabelComprV_2)
        Me.FrameCompr.Controls.Add(Me._LabelComprV_1)
        Me.FrameCompr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCompr.Location = New System.Drawing.Point(5, 465)
        Me.FrameCompr.Name = "FrameCompr"
        Me.FrameCompr.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCompr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCompr.Size = New System.Drawing.Size(253, 97)
        Me.FrameCompr.TabIndex = 4
        Me.FrameCompr.TabStop = False
        Me.FrameCompr.Text = "Compressibilities (dV/dP x1/Vatm)"
        '
        'txtComprCell
        '
        Me.txtComprCell.AcceptsReturn = True
        Me.txtComprCell.BackColor = System.Drawing.SystemColors.Window
        Me.txtComprCell.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComprCell.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComprCell.Location = New System.Drawing.Point(84, 72)
        Me.txtComprCell.MaxLength = 0
        Me.txtComprCell.Name = "txtComprCell"
        Me.txtComprCell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComprCell.Size = New System.Drawing.Size(59, 20)
        Me.txtComprCell.TabIndex = 7
        Me.txtComprCell.Text = "0"
        '
        'cboUnit_ComprCell
        '
        Me.cboUnit_ComprCell.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_ComprCell.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_ComprCell.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_ComprCell.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_ComprCell.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_ComprCell.Location = New System.Drawing.Point(152, 72)
        Me.cboUnit_ComprCell.Name = "cboUnit_ComprCell"
        Me.cboUnit_ComprCell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_ComprCell.Size = New System.Drawing.Size(64, 21)
        Me.cboUnit_ComprCell.TabIndex = 8
        '
        '_txtComprV_2
        '
        Me._txtComprV_2.AcceptsReturn = True
        Me._txtComprV_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtComprV_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtComprV_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtComprV_2.Location = New System.Drawing.Point(84, 48)
        Me._txtComprV_2.MaxLength = 0
        Me._txtComprV_2.Name = "_txtComprV_2"
        Me._txtComprV_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtComprV_2.Size = New System.Drawing.Size(59, 20)
        Me._txtComprV_2.TabIndex = 4
        Me._txtComprV_2.Text = "0"
        '
        '_cboUnit_ComprV_2
        '
        Me._cboUnit_ComprV_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_ComprV_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_ComprV_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_ComprV_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_ComprV_2.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_ComprV_2.Location = New System.Drawing.Point(152, 48)
        Me._cboUnit_ComprV_2.Name = "_cboUnit_ComprV_2"
        Me._cboUnit_ComprV_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_ComprV_2.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_ComprV_2.TabIndex = 5
        '
        '_txtComprV_1
        '
        Me._txtComprV_1.AcceptsReturn = True
        Me._txtComprV_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtComprV_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtComprV_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtComprV_1.Location = New System.Drawing.Point(84, 24)
        Me._txtComprV_1.MaxLength = 0
        Me._txtComprV_1.Name = "_txtComprV_1"
        Me._txtComprV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtComprV_1.Size = New System.Drawing.Size(59, 20)
        Me._txtComprV_1.TabIndex = 1
        Me._txtComprV_1.Text = "0"
        '
        '_cboUnit_ComprV_1
        '
        Me._cboUnit_ComprV_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_ComprV_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_ComprV_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_ComprV_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_ComprV_1.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_ComprV_1.Location = New System.Drawing.Point(152, 24)
        Me._cboUnit_ComprV_1.Name = "_cboUnit_ComprV_1"
        Me._cboUnit_ComprV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_ComprV_1.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_ComprV_1.TabIndex = 2
        '
        'LabelComprCell
        '
        Me.LabelComprCell.AutoSize = True
        Me.LabelComprCell.BackColor = System.Drawing.SystemColors.Control
        Me.LabelComprCell.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelComprCell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelComprCell.Location = New System.Drawing.Point(24, 72)
        Me.LabelComprCell.Name = "LabelComprCell"
        Me.LabelComprCell.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelComprCell.Size = New System.Drawing.Size(24, 13)
        Me.LabelComprCell.TabIndex = 6
        Me.LabelComprCell.Text = "Cell"
        '
        '_LabelComprV_2
        '
        Me._LabelComprV_2.AutoSize = True
        Me._LabelComprV_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelComprV_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelComprV_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelComprV_2.Location = New System.Drawing.Point(24, 48)
        Me._LabelComprV_2.Name = "_LabelComprV_2"
        Me._LabelComprV_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelComprV_2.Size = New System.Drawing.Size(29, 13)
        Me._LabelComprV_2.TabIndex = 3
        Me._LabelComprV_2.Text = "V up"
        '
        '_LabelComprV_1
        '
        Me._LabelComprV_1.AutoSize = True
        Me._LabelComprV_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelComprV_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelComprV_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelComprV_1.Location = New System.Drawing.Point(24, 24)
        Me._LabelComprV_1.Name = "_LabelComprV_1"
        Me._LabelComprV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelComprV_1.Size = New System.Drawing.Size(43, 13)
        Me._LabelComprV_1.TabIndex = 0
        Me._LabelComprV_1.Text = "V down"
        '
        'FrameVdown
        '
        Me.FrameVdown.BackColor = System.Drawing.SystemColors.Control
        Me.FrameVdown.Controls.Add(Me._txtVol_4)
        Me.FrameVdown.Controls.Add(Me._cboUnit_Vol_4)
        Me.FrameVdown.Controls.Add(Me._LabelVol_4)
        Me.FrameVdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameVdown.Location = New System.Drawing.Point(5, 411)
        Me.FrameVdown.Name = "FrameVdown"
        Me.FrameVdown.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameVdown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameVdown.Size = New System.Drawing.Size(253, 45)
        Me.FrameVdown.TabIndex = 3
        Me.FrameVdown.TabStop = False
        Me.FrameVdown.Text = "V down"
        '
        '_txtVol_4
        '
        Me._txtVol_4.AcceptsReturn = True
        Me._txtVol_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtVol_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtVol_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtVol_4.Location = New System.Drawing.Point(80, 20)
        Me._txtVol_4.MaxLength = 0
        Me._txtVol_4.Name = "_txtVol_4"
        Me._txtVol_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtVol_4.Size = New System.Drawing.Size(59, 20)
        Me._txtVol_4.TabIndex = 1
        Me._txtVol_4.Text = "0"
        '
        '_cboUnit_Vol_4
        '
        Me._cboUnit_Vol_4.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Vol_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Vol_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Vol_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Vol_4.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Vol_4.Location = New System.Drawing.Point(144, 20)
        Me._cboUnit_Vol_4.Name = "_cboUnit_Vol_4"
        Me._cboUnit_Vol_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Vol_4.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_Vol_4.TabIndex = 2
        '
        '_LabelVol_4
        '
        Me._LabelVol_4.AutoSize = True
        Me._LabelVol_4.BackColor = System.Drawing.Color.Transparent
        Me._LabelVol_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_4.Location = New System.Drawing.Point(36, 22)
        Me._LabelVol_4.Name = "_LabelVol_4"
        Me._LabelVol_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_4.Size = New System.Drawing.Size(43, 13)
        Me._LabelVol_4.TabIndex = 0
        Me._LabelVol_4.Text = "V down"
        '
        'FrameSvedVol
        '
        Me.FrameSvedVol.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSvedVol.Controls.Add(Me._cboUnit_Vol_5)
        Me.FrameSvedVol.Controls.Add(Me._txtVol_5)
        Me.FrameSvedVol.Controls.Add(Me._LabelVol_5)
        Me.FrameSvedVol.Controls.Add(Me._cboUnit_Vol_3)
        Me.FrameSvedVol.Controls.Add(Me._txtVol_3)
        Me.FrameSvedVol.Controls.Add(Me._cboUnit_Vol_2)
        Me.FrameSvedVol.Controls.Add(Me._txtVol_2)
        Me.FrameSvedVol.Controls.Add(Me._cboUnit_Vol_1)
        Me.FrameSvedVol.Controls.Add(Me._txtVol_1)
        Me.FrameSvedVol.Controls.Add(Me._LabelVol_3)
        Me.FrameSvedVol.Controls.Add(Me._LabelVol_2)
        Me.FrameSvedVol.Controls.Add(Me._LabelVol_1)
        Me.FrameSvedVol.Controls.Add(Me.ImageVupV123)
        Me.FrameSvedVol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSvedVol.Location = New System.Drawing.Point(5, 122)
        Me.FrameSvedVol.Name = "FrameSvedVol"
        Me.FrameSvedVol.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSvedVol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSvedVol.Size = New System.Drawing.Size(253, 281)
        Me.FrameSvedVol.TabIndex = 2
        Me.FrameSvedVol.TabStop = False
        Me.FrameSvedVol.Text = "V up"
        '
        '_cboUnit_Vol_5
        '
        Me._cboUnit_Vol_5.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Vol_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Vol_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Vol_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Vol_5.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Vol_5.Location = New System.Drawing.Point(140, 16)
        Me._cboUnit_Vol_5.Name = "_cboUnit_Vol_5"
        Me._cboUnit_Vol_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Vol_5.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Vol_5.TabIndex = 2
        '
        '_txtVol_5
        '
        Me._txtVol_5.AcceptsReturn = True
        Me._txtVol_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtVol_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtVol_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtVol_5.Location = New System.Drawing.Point(72, 17)
        Me._txtVol_5.MaxLength = 0
        Me._txtVol_5.Name = "_txtVol_5"
        Me._txtVol_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtVol_5.Size = New System.Drawing.Size(63, 20)
        Me._txtVol_5.TabIndex = 0
        Me._txtVol_5.Text = "0"
        '
        '_LabelVol_5
        '
        Me._LabelVol_5.AutoSize = True
        Me._LabelVol_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelVol_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_5.Location = New System.Drawing.Point(40, 20)
        Me._LabelVol_5.Name = "_LabelVol_5"
        Me._LabelVol_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_5.Size = New System.Drawing.Size(33, 13)
        Me._LabelVol_5.TabIndex = 1
        Me._LabelVol_5.Text = "V cell"
        '
        '_cboUnit_Vol_3
        '
        Me._cboUnit_Vol_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Vol_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Vol_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Vol_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Vol_3.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Vol_3.Location = New System.Drawing.Point(140, 91)
        Me._cboUnit_Vol_3.Name = "_cboUnit_Vol_3"
        Me._cboUnit_Vol_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Vol_3.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Vol_3.TabIndex = 11
        '
        '_txtVol_3
        '
        Me._txtVol_3.AcceptsReturn = True
        Me._txtVol_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtVol_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtVol_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtVol_3.Location = New System.Drawing.Point(72, 91)
        Me._txtVol_3.MaxLength = 0
        Me._txtVol_3.Name = "_txtVol_3"
        Me._txtVol_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtVol_3.Size = New System.Drawing.Size(63, 20)
        Me._txtVol_3.TabIndex = 10
        Me._txtVol_3.Text = "0"
        '
        '_cboUnit_Vol_2
        '
        Me._cboUnit_Vol_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Vol_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Vol_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Vol_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Vol_2.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Vol_2.Location = New System.Drawing.Point(140, 67)
        Me._cboUnit_Vol_2.Name = "_cboUnit_Vol_2"
        Me._cboUnit_Vol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Vol_2.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Vol_2.TabIndex = 8
        '
        '_txtVol_2
        '
        Me._txtVol_2.AcceptsReturn = True
        Me._txtVol_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtVol_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtVol_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtVol_2.Location = New System.Drawing.Point(72, 67)
        Me._txtVol_2.MaxLength = 0
        Me._txtVol_2.Name = "_txtVol_2"
        Me._txtVol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtVol_2.Size = New System.Drawing.Size(63, 20)
        Me._txtVol_2.TabIndex = 7
        Me._txtVol_2.Text = "0"
        '
        '_cboUnit_Vol_1
        '
        Me._cboUnit_Vol_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Vol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Vol_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Vol_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Vol_1.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Vol_1.Location = New System.Drawing.Point(140, 43)
        Me._cboUnit_Vol_1.Name = "_cboUnit_Vol_1"
        Me._cboUnit_Vol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Vol_1.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Vol_1.TabIndex = 5
        '
        '_txtVol_1
        '
        Me._txtVol_1.AcceptsReturn = True
        Me._txtVol_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtVol_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtVol_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtVol_1.Location = New System.Drawing.Point(72, 43)
        Me._txtVol_1.MaxLength = 0
        Me._txtVol_1.Name = "_txtVol_1"
        Me._txtVol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtVol_1.Size = New System.Drawing.Size(63, 20)
        Me._txtVol_1.TabIndex = 4
        Me._txtVol_1.Text = "0"
        '
        '_LabelVol_3
        '
        Me._LabelVol_3.AutoSize = True
        Me._LabelVol_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelVol_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_3.Location = New System.Drawing.Point(40, 93)
        Me._LabelVol_3.Name = "_LabelVol_3"
        Me._LabelVol_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_3.Size = New System.Drawing.Size(23, 13)
        Me._LabelVol_3.TabIndex = 9
        Me._LabelVol_3.Text = "V 3"
        '
        '_LabelVol_2
        '
        Me._LabelVol_2.AutoSize = True
        Me._LabelVol_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelVol_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_2.Location = New System.Drawing.Point(40, 69)
        Me._LabelVol_2.Name = "_LabelVol_2"
        Me._LabelVol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_2.Size = New System.Drawing.Size(23, 13)
        Me._LabelVol_2.TabIndex = 6
        Me._LabelVol_2.Text = "V 2"
        '
        '_LabelVol_1
        '
        Me._LabelVol_1.AutoSize = True
        Me._LabelVol_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelVol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_1.Location = New System.Drawing.Point(40, 45)
        Me._LabelVol_1.Name = "_LabelVol_1"
        Me._LabelVol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_1.Size = New System.Drawing.Size(23, 13)
        Me._LabelVol_1.TabIndex = 3
        Me._LabelVol_1.Text = "V 1"
        '
        'ImageVupV123
        '
        Me.ImageVupV123.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageVupV123.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageVupV123.Image = CType(resources.GetObject("ImageVupV123.Image"), System.Drawing.Image)
        Me.ImageVupV123.Location = New System.Drawing.Point(4, 120)
        Me.ImageVupV123.Name = "ImageVupV123"
        Me.ImageVupV123.Size = New System.Drawing.Size(241, 157)
        Me.ImageVupV123.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImageVupV123.TabIndex = 30
        Me.ImageVupV123.TabStop = False
        '
        'frmPERM_DarcyPress_Volume_Compr
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(311, 616)
        Me.Controls.Add(Me.FrameDeadVolume)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.FrameCompr)
        Me.Controls.Add(Me.FrameVdown)
        Me.Controls.Add(Me.FrameSvedVol)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_DarcyPress_Volume_Compr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "97"
        Me.Text = "Volumes and compressibilities"
        Me.FrameDeadVolume.ResumeLayout(False)
        Me.FrameDeadVolume.PerformLayout()
        Me.FrameCompr.ResumeLayout(False)
        Me.FrameCompr.PerformLayout()
        Me.FrameVdown.ResumeLayout(False)
        Me.FrameVdown.PerformLayout()
        Me.FrameSvedVol.ResumeLayout(False)
        Me.FrameSvedVol.PerformLayout()
        CType(Me.ImageVupV123, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
	Public WithEvents _cboUnit_Vol_5 As System.Windows.Forms.ComboBox
	Public WithEvents _txtVol_5 As System.Windows.Forms.TextBox
	Public WithEvents _LabelVol_5 As System.Windows.Forms.Label
#End Region 
End Class
