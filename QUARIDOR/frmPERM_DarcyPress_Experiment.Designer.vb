<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERM_DarcyPress_Experiment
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
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdCorrFritte As System.Windows.Forms.Button
    Public WithEvents cmdDead_Saved_Vol_Compr As System.Windows.Forms.Button
    Public WithEvents _OptionSetUp_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionSetUp_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionSetUp_0 As System.Windows.Forms.RadioButton
    Public WithEvents _lbl_SetUp_Indices_2 As System.Windows.Forms.Label
    Public WithEvents _lbl_SetUp_Indices_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_SetUp_Indices_0 As System.Windows.Forms.Label
    Public WithEvents FrameExpSetUp As System.Windows.Forms.GroupBox
    Public WithEvents _txt_Pressure_0 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Pressure_0 As System.Windows.Forms.ComboBox
    Public WithEvents Label_Patm As System.Windows.Forms.Label
    Public WithEvents _Frame_Pressure_0 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionP_From_File_2 As System.Windows.Forms.RadioButton
    Public WithEvents _txt_Pressure_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Pressure_2 As System.Windows.Forms.ComboBox
    Public WithEvents _OptionP_Constant_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame_Pressure_2 As System.Windows.Forms.GroupBox
    Public WithEvents _cboUnit_Pressure_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Pressure_1 As System.Windows.Forms.TextBox
    Public WithEvents _OptionP_Constant_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_From_File_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame_Pressure_1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdvalidate As System.Windows.Forms.Button
    Public WithEvents CheckNoVdown As System.Windows.Forms.CheckBox
    Public WithEvents _cboVolSaved_2 As System.Windows.Forms.ComboBox
    Public WithEvents _txtVol_USS_2 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Vol_USS_2 As System.Windows.Forms.ComboBox
    Public WithEvents _LabelVol_2 As System.Windows.Forms.Label
    Public WithEvents _LabelVol_1 As System.Windows.Forms.Label
    Public WithEvents FrameReservoirVolumes As System.Windows.Forms.GroupBox
    Public WithEvents _Image_VuVd_Pd_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuVd_Pu_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuVd_Pu_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuVd_Pd_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_PuVd_Pu_2 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_PuVd_Pu_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_PuVd_Pu_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_PuVd_Pd_2 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_PuVd_Pd_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_PuVd_Pd_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_deflat_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_deflat_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuPd_Pu_2 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuPd_Pu_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuPd_Pu_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuPd_Pd_2 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_Pseudo_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuPd_Pd_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_VuPd_Pd_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_Pseudo_0 As System.Windows.Forms.PictureBox
    Public WithEvents _lbl_Image_shown_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_Image_shown_0 As System.Windows.Forms.Label
    Public WithEvents _Image_Shown_1 As System.Windows.Forms.PictureBox
    Public WithEvents _Image_Shown_0 As System.Windows.Forms.PictureBox
    Public WithEvents LabelSampleName As System.Windows.Forms.Label
    'Do not delete or move it.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_DarcyPress_Experiment))
        Me.cmdCorrFritte = New System.Windows.Forms.Button
        Me.cmdDead_Saved_Vol_Compr = New System.Windows.Forms.Button
        Me.FrameExpSetUp = New System.Windows.Forms.GroupBox
        Me._OptionSetUp_2 = New System.Windows.Forms.RadioButton
        Me._OptionSetUp_1 = New System.Windows.Forms.RadioButton
        Me._OptionSetUp_0 = New System.Windows.Forms.RadioButton
        Me._lbl_SetUp_Indices_2 = New System.Windows.Forms.Label
        Me._lbl_SetUp_Indices_1 = New System.Windows.Forms.Label
        Me._lbl_SetUp_Indices_0 = New System.Windows.Forms.Label
        Me._Frame_Pressure_0 = New System.Windows.Forms.GroupBox
        Me._txt_Pressure_0 = New System.Windows.Forms.TextBox
        Me._cboUnit_Pressure_0 = New System.Windows.Forms.ComboBox
        Me.Label_Patm = New System.Windows.Forms.Label
        Me._Frame_Pressure_2 = New System.Windows.Forms.GroupBox
        Me._OptionP_Initial_2 = New System.Windows.Forms.RadioButton
        Me._OptionP_From_File_2 = New System.Windows.Forms.RadioButton
        Me._txt_Pressure_2 = New System.Windows.Forms.TextBox
        Me._cboUnit_Pressure_2 = New System.Windows.Forms.ComboBox
        Me._OptionP_Constant_2 = New System.Windows.Forms.RadioButton
        Me._Frame_Pressure_1 = New System.Windows.Forms.GroupBox
        Me._OptionP_Initial_1 = New System.Windows.Forms.RadioButton
        Me._cboUnit_Pressure_1 = New System.Windows.Forms.ComboBox
        Me._txt_Pressure_1 = New System.Windows.Forms.TextBox
        Me._OptionP_Constant_1 = New System.Windows.Forms.RadioButton
        Me._OptionP_From_File_1 = New System.Windows.Forms.RadioButton
        Me.cmdvalidate = New System.Windows.Forms.Button
        Me.FrameReservoirVolumes = New System.Windows.Forms.GroupBox
        Me.CheckNoVdown = New System.Windows.Forms.CheckBox
        Me._cboVolSaved_2 = New System.Windows.Forms.ComboBox
        Me._txtVol_USS_2 = New System.Windows.Forms.TextBox
        Me._cboUnit_Vol_USS_2 = New System.Windows.Forms.ComboBox
        Me._LabelVol_2 = New System.Windows.Forms.Label
        Me._LabelVol_1 = New System.Windows.Forms.Label
        Me._Image_VuVd_Pd_1 = New System.Windows.Forms.PictureBox
        Me._Image_VuVd_Pu_1 = New System.Windows.Forms.PictureBox
        Me._Image_VuVd_Pu_0 = New System.Windows.Forms.PictureBox
        Me._Image_VuVd_Pd_0 = New System.Windows.Forms.PictureBox
        Me._Image_PuVd_Pu_2 = New System.Windows.Forms.PictureBox
        Me._Image_PuVd_Pu_1 = New System.Windows.Forms.PictureBox
        Me._Image_PuVd_Pu_0 = New System.Windows.Forms.PictureBox
        Me._Image_PuVd_Pd_2 = New System.Windows.Forms.PictureBox
        Me._Image_PuVd_Pd_1 = New System.Windows.Forms.PictureBox
        Me._Image_PuVd_Pd_0 = New System.Windows.Forms.PictureBox
        Me._Image_deflat_0 = New System.Windows.Forms.PictureBox
        Me._Image_deflat_1 = New System.Windows.Forms.PictureBox
        Me._Image_VuPd_Pu_2 = New System.Windows.Forms.PictureBox
        Me._Image_VuPd_Pu_1 = New System.Windows.Forms.PictureBox
        Me._Image_VuPd_Pu_0 = New System.Windows.Forms.PictureBox
        Me._Image_VuPd_Pd_2 = New System.Windows.Forms.PictureBox
        Me._Image_Pseudo_1 = New System.Windows.Forms.PictureBox
        Me._Image_VuPd_Pd_1 = New System.Windows.Forms.PictureBox
        Me._Image_VuPd_Pd_0 = New System.Windows.Forms.PictureBox
        Me._Image_Pseudo_0 = New System.Windows.Forms.PictureBox
        Me._lbl_Image_shown_1 = New System.Windows.Forms.Label
        Me._lbl_Image_shown_0 = New System.Windows.Forms.Label
        Me._Image_Shown_1 = New System.Windows.Forms.PictureBox
        Me._Image_Shown_0 = New System.Windows.Forms.PictureBox
        Me.LabelSampleName = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameInitSampleP = New System.Windows.Forms.GroupBox
        Me._Frame_Pressure_3 = New System.Windows.Forms.GroupBox
        Me._OptionP_Initial_3 = New System.Windows.Forms.RadioButton
        Me._OptionP_Constant_3 = New System.Windows.Forms.RadioButton
        Me._cboUnit_Pressure_3 = New System.Windows.Forms.ComboBox
        Me._txt_Pressure_3 = New System.Windows.Forms.TextBox
        Me._OptionP_From_File_3 = New System.Windows.Forms.RadioButton
        Me._OptionInitSampleP_0 = New System.Windows.Forms.RadioButton
        Me._Frame_Pressure_4 = New System.Windows.Forms.GroupBox
        Me._OptionP_Initial_4 = New System.Windows.Forms.RadioButton
        Me._OptionP_From_File_4 = New System.Windows.Forms.RadioButton
        Me._cboUnit_Pressure_4 = New System.Windows.Forms.ComboBox
        Me._txt_Pressure_4 = New System.Windows.Forms.TextBox
        Me._OptionP_Constant_4 = New System.Windows.Forms.RadioButton
        Me._OptionInitSampleP_2 = New System.Windows.Forms.RadioButton
        Me._OptionInitSampleP_1 = New System.Windows.Forms.RadioButton
        Me.FrameExpSetUp.SuspendLayout()
        Me._Frame_Pressure_0.SuspendLayout()
        Me._Frame_Pressure_2.SuspendLayout()
        Me._Frame_Pressure_1.SuspendLayout()
        Me.FrameReservoirVolumes.SuspendLayout()
        CType(Me._Image_VuVd_Pd_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuVd_Pu_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuVd_Pu_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuVd_Pd_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_PuVd_Pu_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_PuVd_Pu_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_PuVd_Pu_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_PuVd_Pd_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_PuVd_Pd_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_PuVd_Pd_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_deflat_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_deflat_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuPd_Pu_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuPd_Pu_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuPd_Pu_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuPd_Pd_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_Pseudo_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuPd_Pd_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_VuPd_Pd_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_Pseudo_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_Shown_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_Shown_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameInitSampleP.SuspendLayout()
        Me._Frame_Pressure_3.SuspendLayout()
        Me._Frame_Pressure_4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCorrFritte
        '
        Me.cmdCorrFritte.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorrFritte.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorrFritte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorrFritte.Location = New System.Drawing.Point(107, 518)
        Me.cmdCorrFritte.Name = "cmdCorrFritte"
        Me.cmdCorrFritte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorrFritte.Size = New System.Drawing.Size(116, 43)
        Me.cmdCorrFritte.TabIndex = 19
        Me.cmdCorrFritte.Text = "tubing and sintered disks corrections"
        Me.cmdCorrFritte.UseVisualStyleBackColor = False
        '
        'cmdDead_Saved_Vol_Compr
        '
        Me.cmdDead_Saved_Vol_Compr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDead_Saved_Vol_Compr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDead_Saved_Vol_Compr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDead_Saved_Vol_Compr.Location = New System.Drawing.Point(4, 518)
        Me.cmdDead_Saved_Vol_Compr.Name = "cmdDead_Saved_Vol_Compr"
        Me.cmdDead_Saved_Vol_Compr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDead_Saved_Vol_Compr.Size = New System.Drawing.Size(97, 43)
        Me.cmdDead_Saved_Vol_Compr.TabIndex = 18
        Me.cmdDead_Saved_Vol_Compr.Text = "volumes and compressibilities"
        Me.cmdDead_Saved_Vol_Compr.UseVisualStyleBackColor = False
        '
        'FrameExpSetUp
        '
        Me.FrameExpSetUp.BackColor = System.Drawing.SystemColors.Control
        Me.FrameExpSetUp.Controls.Add(Me._OptionSetUp_2)
        Me.FrameExpSetUp.Controls.Add(Me._OptionSetUp_1)
        Me.FrameExpSetUp.Controls.Add(Me._OptionSetUp_0)
        Me.FrameExpSetUp.Controls.Add(Me._lbl_SetUp_Indices_2)
        Me.FrameExpSetUp.Controls.Add(Me._lbl_SetUp_Indices_1)
        Me.FrameExpSetUp.Controls.Add(Me._lbl_SetUp_Indices_0)
        Me.FrameExpSetUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameExpSetUp.Location = New System.Drawing.Point(264, 292)
        Me.FrameExpSetUp.Name = "FrameExpSetUp"
        Me.FrameExpSetUp.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameExpSetUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameExpSetUp.Size = New System.Drawing.Size(257, 53)
        Me.FrameExpSetUp.TabIndex = 20
        Me.FrameExpSetUp.TabStop = False
        Me.FrameExpSetUp.Text = "Experimental set up"
        '
        '_OptionSetUp_2
        '
        Me._OptionSetUp_2.AutoSize = True
        Me._OptionSetUp_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSetUp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSetUp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSetUp_2.Location = New System.Drawing.Point(180, 24)
        Me._OptionSetUp_2.Name = "_OptionSetUp_2"
        Me._OptionSetUp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSetUp_2.Size = New System.Drawing.Size(54, 17)
        Me._OptionSetUp_2.TabIndex = 23
        Me._OptionSetUp_2.TabStop = True
        Me._OptionSetUp_2.Text = "P   - V"
        Me._OptionSetUp_2.UseVisualStyleBackColor = False
        '
        '_OptionSetUp_1
        '
        Me._OptionSetUp_1.AutoSize = True
        Me._OptionSetUp_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSetUp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSetUp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSetUp_1.Location = New System.Drawing.Point(102, 24)
        Me._OptionSetUp_1.Name = "_OptionSetUp_1"
        Me._OptionSetUp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSetUp_1.Size = New System.Drawing.Size(54, 17)
        Me._OptionSetUp_1.TabIndex = 22
        Me._OptionSetUp_1.TabStop = True
        Me._OptionSetUp_1.Text = "V   - P"
        Me._OptionSetUp_1.UseVisualStyleBackColor = False
        '
        '_OptionSetUp_0
        '
        Me._OptionSetUp_0.AutoSize = True
        Me._OptionSetUp_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionSetUp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionSetUp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionSetUp_0.Location = New System.Drawing.Point(12, 24)
        Me._OptionSetUp_0.Name = "_OptionSetUp_0"
        Me._OptionSetUp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionSetUp_0.Size = New System.Drawing.Size(54, 17)
        Me._OptionSetUp_0.TabIndex = 21
        Me._OptionSetUp_0.TabStop = True
        Me._OptionSetUp_0.Text = "V   - V"
        Me._OptionSetUp_0.UseVisualStyleBackColor = False
        '
        '_lbl_SetUp_Indices_2
        '
        Me._lbl_SetUp_Indices_2.BackColor = System.Drawing.Color.Transparent
        Me._lbl_SetUp_Indices_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_SetUp_Indices_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_SetUp_Indices_2.Location = New System.Drawing.Point(195, 36)
        Me._lbl_SetUp_Indices_2.Name = "_lbl_SetUp_Indices_2"
        Me._lbl_SetUp_Indices_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_SetUp_Indices_2.Size = New System.Drawing.Size(70, 13)
        Me._lbl_SetUp_Indices_2.TabIndex = 26
        Me._lbl_SetUp_Indices_2.Text = "  up     down"
        '
        '_lbl_SetUp_Indices_1
        '
        Me._lbl_SetUp_Indices_1.AutoSize = True
        Me._lbl_SetUp_Indices_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_SetUp_Indices_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_SetUp_Indices_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_SetUp_Indices_1.Location = New System.Drawing.Point(117, 36)
        Me._lbl_SetUp_Indices_1.Name = "_lbl_SetUp_Indices_1"
        Me._lbl_SetUp_Indices_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_SetUp_Indices_1.Size = New System.Drawing.Size(66, 13)
        Me._lbl_SetUp_Indices_1.TabIndex = 25
        Me._lbl_SetUp_Indices_1.Text = "  up     down"
        Me._lbl_SetUp_Indices_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl_SetUp_Indices_0
        '
        Me._lbl_SetUp_Indices_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_SetUp_Indices_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_SetUp_Indices_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_SetUp_Indices_0.Location = New System.Drawing.Point(28, 36)
        Me._lbl_SetUp_Indices_0.Name = "_lbl_SetUp_Indices_0"
        Me._lbl_SetUp_Indices_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_SetUp_Indices_0.Size = New System.Drawing.Size(70, 13)
        Me._lbl_SetUp_Indices_0.TabIndex = 24
        Me._lbl_SetUp_Indices_0.Text = "  up     down"
        '
        '_Frame_Pressure_0
        '
        Me._Frame_Pressure_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_Pressure_0.Controls.Add(Me._txt_Pressure_0)
        Me._Frame_Pressure_0.Controls.Add(Me._cboUnit_Pressure_0)
        Me._Frame_Pressure_0.Controls.Add(Me.Label_Patm)
        Me._Frame_Pressure_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame_Pressure_0.Location = New System.Drawing.Point(4, 474)
        Me._Frame_Pressure_0.Name = "_Frame_Pressure_0"
        Me._Frame_Pressure_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_Pressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_Pressure_0.Size = New System.Drawing.Size(253, 49)
        Me._Frame_Pressure_0.TabIndex = 14
        Me._Frame_Pressure_0.TabStop = False
        Me._Frame_Pressure_0.Text = "P atmospheric (absolute)"
        '
        '_txt_Pressure_0
        '
        Me._txt_Pressure_0.AcceptsReturn = True
        Me._txt_Pressure_0.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Pressure_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Pressure_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Pressure_0.Location = New System.Drawing.Point(84, 20)
        Me._txt_Pressure_0.MaxLength = 0
        Me._txt_Pressure_0.Name = "_txt_Pressure_0"
        Me._txt_Pressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Pressure_0.Size = New System.Drawing.Size(63, 20)
        Me._txt_Pressure_0.TabIndex = 15
        Me._txt_Pressure_0.Tag = "Patm"
        Me._txt_Pressure_0.Text = "0"
        '
        '_cboUnit_Pressure_0
        '
        Me._cboUnit_Pressure_0.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Pressure_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Pressure_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Pressure_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Pressure_0.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Pressure_0.Location = New System.Drawing.Point(168, 20)
        Me._cboUnit_Pressure_0.Name = "_cboUnit_Pressure_0"
        Me._cboUnit_Pressure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Pressure_0.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_Pressure_0.TabIndex = 16
        '
        'Label_Patm
        '
        Me.Label_Patm.AutoSize = True
        Me.Label_Patm.BackColor = System.Drawing.Color.Transparent
        Me.Label_Patm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Patm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Patm.Location = New System.Drawing.Point(28, 24)
        Me.Label_Patm.Name = "Label_Patm"
        Me.Label_Patm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_Patm.Size = New System.Drawing.Size(31, 13)
        Me.Label_Patm.TabIndex = 17
        Me.Label_Patm.Text = "Patm"
        '
        '_Frame_Pressure_2
        '
        Me._Frame_Pressure_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_Pressure_2.Controls.Add(Me._OptionP_Initial_2)
        Me._Frame_Pressure_2.Controls.Add(Me._OptionP_From_File_2)
        Me._Frame_Pressure_2.Controls.Add(Me._txt_Pressure_2)
        Me._Frame_Pressure_2.Controls.Add(Me._cboUnit_Pressure_2)
        Me._Frame_Pressure_2.Controls.Add(Me._OptionP_Constant_2)
        Me._Frame_Pressure_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame_Pressure_2.Location = New System.Drawing.Point(264, 348)
        Me._Frame_Pressure_2.Name = "_Frame_Pressure_2"
        Me._Frame_Pressure_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_Pressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_Pressure_2.Size = New System.Drawing.Size(257, 69)
        Me._Frame_Pressure_2.TabIndex = 27
        Me._Frame_Pressure_2.TabStop = False
        Me._Frame_Pressure_2.Text = "P up (relative)"
        '
        '_OptionP_Initial_2
        '
        Me._OptionP_Initial_2.AutoSize = True
        Me._OptionP_Initial_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_Initial_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_Initial_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_Initial_2.Location = New System.Drawing.Point(16, 21)
        Me._OptionP_Initial_2.Name = "_OptionP_Initial_2"
        Me._OptionP_Initial_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_Initial_2.Size = New System.Drawing.Size(91, 17)
        Me._OptionP_Initial_2.TabIndex = 33
        Me._OptionP_Initial_2.TabStop = True
        Me._OptionP_Initial_2.Text = "initial pressure"
        Me._OptionP_Initial_2.UseVisualStyleBackColor = False
        '
        '_OptionP_From_File_2
        '
        Me._OptionP_From_File_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_From_File_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_From_File_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_From_File_2.Location = New System.Drawing.Point(16, 44)
        Me._OptionP_From_File_2.Name = "_OptionP_From_File_2"
        Me._OptionP_From_File_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_From_File_2.Size = New System.Drawing.Size(221, 21)
        Me._OptionP_From_File_2.TabIndex = 32
        Me._OptionP_From_File_2.TabStop = True
        Me._OptionP_From_File_2.Text = "initial pressure from data"
        Me._OptionP_From_File_2.UseVisualStyleBackColor = False
        '
        '_txt_Pressure_2
        '
        Me._txt_Pressure_2.AcceptsReturn = True
        Me._txt_Pressure_2.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Pressure_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Pressure_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Pressure_2.Location = New System.Drawing.Point(115, 17)
        Me._txt_Pressure_2.MaxLength = 0
        Me._txt_Pressure_2.Name = "_txt_Pressure_2"
        Me._txt_Pressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Pressure_2.Size = New System.Drawing.Size(63, 20)
        Me._txt_Pressure_2.TabIndex = 30
        Me._txt_Pressure_2.Text = "0"
        '
        '_cboUnit_Pressure_2
        '
        Me._cboUnit_Pressure_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Pressure_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Pressure_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Pressure_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Pressure_2.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Pressure_2.Location = New System.Drawing.Point(184, 18)
        Me._cboUnit_Pressure_2.Name = "_cboUnit_Pressure_2"
        Me._cboUnit_Pressure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Pressure_2.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Pressure_2.TabIndex = 31
        '
        '_OptionP_Constant_2
        '
        Me._OptionP_Constant_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_Constant_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_Constant_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_Constant_2.Location = New System.Drawing.Point(16, 16)
        Me._OptionP_Constant_2.Name = "_OptionP_Constant_2"
        Me._OptionP_Constant_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_Constant_2.Size = New System.Drawing.Size(68, 25)
        Me._OptionP_Constant_2.TabIndex = 29
        Me._OptionP_Constant_2.TabStop = True
        Me._OptionP_Constant_2.Text = "constant"
        Me._OptionP_Constant_2.UseVisualStyleBackColor = False
        '
        '_Frame_Pressure_1
        '
        Me._Frame_Pressure_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_Pressure_1.Controls.Add(Me._OptionP_Initial_1)
        Me._Frame_Pressure_1.Controls.Add(Me._cboUnit_Pressure_1)
        Me._Frame_Pressure_1.Controls.Add(Me._txt_Pressure_1)
        Me._Frame_Pressure_1.Controls.Add(Me._OptionP_Constant_1)
        Me._Frame_Pressure_1.Controls.Add(Me._OptionP_From_File_1)
        Me._Frame_Pressure_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame_Pressure_1.Location = New System.Drawing.Point(264, 420)
        Me._Frame_Pressure_1.Name = "_Frame_Pressure_1"
        Me._Frame_Pressure_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_Pressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_Pressure_1.Size = New System.Drawing.Size(257, 65)
        Me._Frame_Pressure_1.TabIndex = 33
        Me._Frame_Pressure_1.TabStop = False
        Me._Frame_Pressure_1.Text = "P down (relative)"
        '
        '_OptionP_Initial_1
        '
        Me._OptionP_Initial_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_Initial_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_Initial_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_Initial_1.Location = New System.Drawing.Point(16, 19)
        Me._OptionP_Initial_1.Name = "_OptionP_Initial_1"
        Me._OptionP_Initial_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_Initial_1.Size = New System.Drawing.Size(92, 25)
        Me._OptionP_Initial_1.TabIndex = 39
        Me._OptionP_Initial_1.TabStop = True
        Me._OptionP_Initial_1.Text = "initial pressure"
        Me._OptionP_Initial_1.UseVisualStyleBackColor = False
        '
        '_cboUnit_Pressure_1
        '
        Me._cboUnit_Pressure_1.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Pressure_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Pressure_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Pressure_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Pressure_1.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Pressure_1.Location = New System.Drawing.Point(184, 18)
        Me._cboUnit_Pressure_1.Name = "_cboUnit_Pressure_1"
        Me._cboUnit_Pressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Pressure_1.Size = New System.Drawing.Size(60, 21)
        Me._cboUnit_Pressure_1.TabIndex = 37
        '
        '_txt_Pressure_1
        '
        Me._txt_Pressure_1.AcceptsReturn = True
        Me._txt_Pressure_1.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Pressure_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Pressure_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Pressure_1.Location = New System.Drawing.Point(114, 19)
        Me._txt_Pressure_1.MaxLength = 0
        Me._txt_Pressure_1.Name = "_txt_Pressure_1"
        Me._txt_Pressure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Pressure_1.Size = New System.Drawing.Size(63, 20)
        Me._txt_Pressure_1.TabIndex = 36
        Me._txt_Pressure_1.Text = "0"
        '
        '_OptionP_Constant_1
        '
        Me._OptionP_Constant_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_Constant_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_Constant_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_Constant_1.Location = New System.Drawing.Point(16, 18)
        Me._OptionP_Constant_1.Name = "_OptionP_Constant_1"
        Me._OptionP_Constant_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_Constant_1.Size = New System.Drawing.Size(68, 21)
        Me._OptionP_Constant_1.TabIndex = 35
        Me._OptionP_Constant_1.TabStop = True
        Me._OptionP_Constant_1.Text = "constant"
        Me._OptionP_Constant_1.UseVisualStyleBackColor = False
        '
        '_OptionP_From_File_1
        '
        Me._OptionP_From_File_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_From_File_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_From_File_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_From_File_1.Location = New System.Drawing.Point(16, 40)
        Me._OptionP_From_File_1.Name = "_OptionP_From_File_1"
        Me._OptionP_From_File_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_From_File_1.Size = New System.Drawing.Size(225, 21)
        Me._OptionP_From_File_1.TabIndex = 38
        Me._OptionP_From_File_1.TabStop = True
        Me._OptionP_From_File_1.Text = "initial pressure from data"
        Me._OptionP_From_File_1.UseVisualStyleBackColor = False
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(536, 16)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(89, 33)
        Me.cmdvalidate.TabIndex = 3
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'FrameReservoirVolumes
        '
        Me.FrameReservoirVolumes.BackColor = System.Drawing.SystemColors.Control
        Me.FrameReservoirVolumes.Controls.Add(Me.CheckNoVdown)
        Me.FrameReservoirVolumes.Controls.Add(Me._cboVolSaved_2)
        Me.FrameReservoirVolumes.Controls.Add(Me._txtVol_USS_2)
        Me.FrameReservoirVolumes.Controls.Add(Me._cboUnit_Vol_USS_2)
        Me.FrameReservoirVolumes.Controls.Add(Me._LabelVol_2)
        Me.FrameReservoirVolumes.Controls.Add(Me._LabelVol_1)
        Me.FrameReservoirVolumes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameReservoirVolumes.Location = New System.Drawing.Point(264, 488)
        Me.FrameReservoirVolumes.Name = "FrameReservoirVolumes"
        Me.FrameReservoirVolumes.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameReservoirVolumes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameReservoirVolumes.Size = New System.Drawing.Size(257, 73)
        Me.FrameReservoirVolumes.TabIndex = 39
        Me.FrameReservoirVolumes.TabStop = False
        Me.FrameReservoirVolumes.Text = "Reservoir volumes at Patm"
        '
        'CheckNoVdown
        '
        Me.CheckNoVdown.BackColor = System.Drawing.SystemColors.Control
        Me.CheckNoVdown.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckNoVdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckNoVdown.Location = New System.Drawing.Point(168, 48)
        Me.CheckNoVdown.Name = "CheckNoVdown"
        Me.CheckNoVdown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckNoVdown.Size = New System.Drawing.Size(83, 17)
        Me.CheckNoVdown.TabIndex = 44
        Me.CheckNoVdown.Text = "no V down"
        Me.CheckNoVdown.UseVisualStyleBackColor = False
        '
        '_cboVolSaved_2
        '
        Me._cboVolSaved_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboVolSaved_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboVolSaved_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboVolSaved_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboVolSaved_2.Items.AddRange(New Object() {"V ", "V1", "V2", "V3", "Vcell"})
        Me._cboVolSaved_2.Location = New System.Drawing.Point(60, 20)
        Me._cboVolSaved_2.Name = "_cboVolSaved_2"
        Me._cboVolSaved_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboVolSaved_2.Size = New System.Drawing.Size(48, 21)
        Me._cboVolSaved_2.TabIndex = 40
        '
        '_txtVol_USS_2
        '
        Me._txtVol_USS_2.AcceptsReturn = True
        Me._txtVol_USS_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtVol_USS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtVol_USS_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtVol_USS_2.Location = New System.Drawing.Point(112, 20)
        Me._txtVol_USS_2.MaxLength = 0
        Me._txtVol_USS_2.Name = "_txtVol_USS_2"
        Me._txtVol_USS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtVol_USS_2.Size = New System.Drawing.Size(59, 20)
        Me._txtVol_USS_2.TabIndex = 41
        Me._txtVol_USS_2.Text = "0"
        '
        '_cboUnit_Vol_USS_2
        '
        Me._cboUnit_Vol_USS_2.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Vol_USS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Vol_USS_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Vol_USS_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Vol_USS_2.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Vol_USS_2.Location = New System.Drawing.Point(176, 20)
        Me._cboUnit_Vol_USS_2.Name = "_cboUnit_Vol_USS_2"
        Me._cboUnit_Vol_USS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Vol_USS_2.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_Vol_USS_2.TabIndex = 42
        '
        '_LabelVol_2
        '
        Me._LabelVol_2.BackColor = System.Drawing.Color.Transparent
        Me._LabelVol_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_2.Location = New System.Drawing.Point(8, 22)
        Me._LabelVol_2.Name = "_LabelVol_2"
        Me._LabelVol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_2.Size = New System.Drawing.Size(36, 18)
        Me._LabelVol_2.TabIndex = 43
        Me._LabelVol_2.Text = "V up"
        '
        '_LabelVol_1
        '
        Me._LabelVol_1.BackColor = System.Drawing.Color.Transparent
        Me._LabelVol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelVol_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelVol_1.Location = New System.Drawing.Point(8, 50)
        Me._LabelVol_1.Name = "_LabelVol_1"
        Me._LabelVol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelVol_1.Size = New System.Drawing.Size(157, 17)
        Me._LabelVol_1.TabIndex = 45
        Me._LabelVol_1.Text = "V down"
        '
        '_Image_VuVd_Pd_1
        '
        Me._Image_VuVd_Pd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuVd_Pd_1.Image = CType(resources.GetObject("_Image_VuVd_Pd_1.Image"), System.Drawing.Image)
        Me._Image_VuVd_Pd_1.Location = New System.Drawing.Point(1176, 24)
        Me._Image_VuVd_Pd_1.Name = "_Image_VuVd_Pd_1"
        Me._Image_VuVd_Pd_1.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuVd_Pd_1.TabIndex = 40
        Me._Image_VuVd_Pd_1.TabStop = False
        Me._Image_VuVd_Pd_1.Visible = False
        '
        '_Image_VuVd_Pu_1
        '
        Me._Image_VuVd_Pu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuVd_Pu_1.Image = CType(resources.GetObject("_Image_VuVd_Pu_1.Image"), System.Drawing.Image)
        Me._Image_VuVd_Pu_1.Location = New System.Drawing.Point(1176, 328)
        Me._Image_VuVd_Pu_1.Name = "_Image_VuVd_Pu_1"
        Me._Image_VuVd_Pu_1.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuVd_Pu_1.TabIndex = 41
        Me._Image_VuVd_Pu_1.TabStop = False
        Me._Image_VuVd_Pu_1.Visible = False
        '
        '_Image_VuVd_Pu_0
        '
        Me._Image_VuVd_Pu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuVd_Pu_0.Image = CType(resources.GetObject("_Image_VuVd_Pu_0.Image"), System.Drawing.Image)
        Me._Image_VuVd_Pu_0.Location = New System.Drawing.Point(1168, 284)
        Me._Image_VuVd_Pu_0.Name = "_Image_VuVd_Pu_0"
        Me._Image_VuVd_Pu_0.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuVd_Pu_0.TabIndex = 42
        Me._Image_VuVd_Pu_0.TabStop = False
        Me._Image_VuVd_Pu_0.Visible = False
        '
        '_Image_VuVd_Pd_0
        '
        Me._Image_VuVd_Pd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuVd_Pd_0.Image = CType(resources.GetObject("_Image_VuVd_Pd_0.Image"), System.Drawing.Image)
        Me._Image_VuVd_Pd_0.Location = New System.Drawing.Point(1164, 4)
        Me._Image_VuVd_Pd_0.Name = "_Image_VuVd_Pd_0"
        Me._Image_VuVd_Pd_0.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuVd_Pd_0.TabIndex = 43
        Me._Image_VuVd_Pd_0.TabStop = False
        Me._Image_VuVd_Pd_0.Visible = False
        '
        '_Image_PuVd_Pu_2
        '
        Me._Image_PuVd_Pu_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_PuVd_Pu_2.Image = CType(resources.GetObject("_Image_PuVd_Pu_2.Image"), System.Drawing.Image)
        Me._Image_PuVd_Pu_2.Location = New System.Drawing.Point(1146, 568)
        Me._Image_PuVd_Pu_2.Name = "_Image_PuVd_Pu_2"
        Me._Image_PuVd_Pu_2.Size = New System.Drawing.Size(245, 227)
        Me._Image_PuVd_Pu_2.TabIndex = 44
        Me._Image_PuVd_Pu_2.TabStop = False
        Me._Image_PuVd_Pu_2.Visible = False
        '
        '_Image_PuVd_Pu_1
        '
        Me._Image_PuVd_Pu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_PuVd_Pu_1.Image = CType(resources.GetObject("_Image_PuVd_Pu_1.Image"), System.Drawing.Image)
        Me._Image_PuVd_Pu_1.Location = New System.Drawing.Point(1012, 568)
        Me._Image_PuVd_Pu_1.Name = "_Image_PuVd_Pu_1"
        Me._Image_PuVd_Pu_1.Size = New System.Drawing.Size(245, 227)
        Me._Image_PuVd_Pu_1.TabIndex = 45
        Me._Image_PuVd_Pu_1.TabStop = False
        Me._Image_PuVd_Pu_1.Visible = False
        '
        '_Image_PuVd_Pu_0
        '
        Me._Image_PuVd_Pu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_PuVd_Pu_0.Image = CType(resources.GetObject("_Image_PuVd_Pu_0.Image"), System.Drawing.Image)
        Me._Image_PuVd_Pu_0.Location = New System.Drawing.Point(892, 554)
        Me._Image_PuVd_Pu_0.Name = "_Image_PuVd_Pu_0"
        Me._Image_PuVd_Pu_0.Size = New System.Drawing.Size(245, 227)
        Me._Image_PuVd_Pu_0.TabIndex = 46
        Me._Image_PuVd_Pu_0.TabStop = False
        Me._Image_PuVd_Pu_0.Visible = False
        '
        '_Image_PuVd_Pd_2
        '
        Me._Image_PuVd_Pd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_PuVd_Pd_2.Image = CType(resources.GetObject("_Image_PuVd_Pd_2.Image"), System.Drawing.Image)
        Me._Image_PuVd_Pd_2.Location = New System.Drawing.Point(580, 568)
        Me._Image_PuVd_Pd_2.Name = "_Image_PuVd_Pd_2"
        Me._Image_PuVd_Pd_2.Size = New System.Drawing.Size(245, 227)
        Me._Image_PuVd_Pd_2.TabIndex = 47
        Me._Image_PuVd_Pd_2.TabStop = False
        Me._Image_PuVd_Pd_2.Visible = False
        '
        '_Image_PuVd_Pd_1
        '
        Me._Image_PuVd_Pd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_PuVd_Pd_1.Image = CType(resources.GetObject("_Image_PuVd_Pd_1.Image"), System.Drawing.Image)
        Me._Image_PuVd_Pd_1.Location = New System.Drawing.Point(588, 536)
        Me._Image_PuVd_Pd_1.Name = "_Image_PuVd_Pd_1"
        Me._Image_PuVd_Pd_1.Size = New System.Drawing.Size(245, 227)
        Me._Image_PuVd_Pd_1.TabIndex = 48
        Me._Image_PuVd_Pd_1.TabStop = False
        Me._Image_PuVd_Pd_1.Visible = False
        '
        '_Image_PuVd_Pd_0
        '
        Me._Image_PuVd_Pd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_PuVd_Pd_0.Image = CType(resources.GetObject("_Image_PuVd_Pd_0.Image"), System.Drawing.Image)
        Me._Image_PuVd_Pd_0.Location = New System.Drawing.Point(621, 593)
        Me._Image_PuVd_Pd_0.Name = "_Image_PuVd_Pd_0"
        Me._Image_PuVd_Pd_0.Size = New System.Drawing.Size(245, 227)
        Me._Image_PuVd_Pd_0.TabIndex = 49
        Me._Image_PuVd_Pd_0.TabStop = False
        Me._Image_PuVd_Pd_0.Visible = False
        '
        '_Image_deflat_0
        '
        Me._Image_deflat_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_deflat_0.Image = CType(resources.GetObject("_Image_deflat_0.Image"), System.Drawing.Image)
        Me._Image_deflat_0.Location = New System.Drawing.Point(584, 284)
        Me._Image_deflat_0.Name = "_Image_deflat_0"
        Me._Image_deflat_0.Size = New System.Drawing.Size(245, 227)
        Me._Image_deflat_0.TabIndex = 50
        Me._Image_deflat_0.TabStop = False
        Me._Image_deflat_0.Visible = False
        '
        '_Image_deflat_1
        '
        Me._Image_deflat_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_deflat_1.Image = CType(resources.GetObject("_Image_deflat_1.Image"), System.Drawing.Image)
        Me._Image_deflat_1.Location = New System.Drawing.Point(580, 260)
        Me._Image_deflat_1.Name = "_Image_deflat_1"
        Me._Image_deflat_1.Size = New System.Drawing.Size(245, 227)
        Me._Image_deflat_1.TabIndex = 51
        Me._Image_deflat_1.TabStop = False
        Me._Image_deflat_1.Visible = False
        '
        '_Image_VuPd_Pu_2
        '
        Me._Image_VuPd_Pu_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuPd_Pu_2.Image = CType(resources.GetObject("_Image_VuPd_Pu_2.Image"), System.Drawing.Image)
        Me._Image_VuPd_Pu_2.Location = New System.Drawing.Point(904, 296)
        Me._Image_VuPd_Pu_2.Name = "_Image_VuPd_Pu_2"
        Me._Image_VuPd_Pu_2.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuPd_Pu_2.TabIndex = 52
        Me._Image_VuPd_Pu_2.TabStop = False
        Me._Image_VuPd_Pu_2.Visible = False
        '
        '_Image_VuPd_Pu_1
        '
        Me._Image_VuPd_Pu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuPd_Pu_1.Image = CType(resources.GetObject("_Image_VuPd_Pu_1.Image"), System.Drawing.Image)
        Me._Image_VuPd_Pu_1.Location = New System.Drawing.Point(892, 280)
        Me._Image_VuPd_Pu_1.Name = "_Image_VuPd_Pu_1"
        Me._Image_VuPd_Pu_1.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuPd_Pu_1.TabIndex = 53
        Me._Image_VuPd_Pu_1.TabStop = False
        Me._Image_VuPd_Pu_1.Visible = False
        '
        '_Image_VuPd_Pu_0
        '
        Me._Image_VuPd_Pu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuPd_Pu_0.Image = CType(resources.GetObject("_Image_VuPd_Pu_0.Image"), System.Drawing.Image)
        Me._Image_VuPd_Pu_0.Location = New System.Drawing.Point(868, 260)
        Me._Image_VuPd_Pu_0.Name = "_Image_VuPd_Pu_0"
        Me._Image_VuPd_Pu_0.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuPd_Pu_0.TabIndex = 54
        Me._Image_VuPd_Pu_0.TabStop = False
        Me._Image_VuPd_Pu_0.Visible = False
        '
        '_Image_VuPd_Pd_2
        '
        Me._Image_VuPd_Pd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuPd_Pd_2.Image = CType(resources.GetObject("_Image_VuPd_Pd_2.Image"), System.Drawing.Image)
        Me._Image_VuPd_Pd_2.Location = New System.Drawing.Point(884, 24)
        Me._Image_VuPd_Pd_2.Name = "_Image_VuPd_Pd_2"
        Me._Image_VuPd_Pd_2.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuPd_Pd_2.TabIndex = 55
        Me._Image_VuPd_Pd_2.TabStop = False
        Me._Image_VuPd_Pd_2.Visible = False
        '
        '_Image_Pseudo_1
        '
        Me._Image_Pseudo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_Pseudo_1.Image = CType(resources.GetObject("_Image_Pseudo_1.Image"), System.Drawing.Image)
        Me._Image_Pseudo_1.Location = New System.Drawing.Point(601, 16)
        Me._Image_Pseudo_1.Name = "_Image_Pseudo_1"
        Me._Image_Pseudo_1.Size = New System.Drawing.Size(245, 227)
        Me._Image_Pseudo_1.TabIndex = 56
        Me._Image_Pseudo_1.TabStop = False
        Me._Image_Pseudo_1.Visible = False
        '
        '_Image_VuPd_Pd_1
        '
        Me._Image_VuPd_Pd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuPd_Pd_1.Image = CType(resources.GetObject("_Image_VuPd_Pd_1.Image"), System.Drawing.Image)
        Me._Image_VuPd_Pd_1.Location = New System.Drawing.Point(868, 12)
        Me._Image_VuPd_Pd_1.Name = "_Image_VuPd_Pd_1"
        Me._Image_VuPd_Pd_1.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuPd_Pd_1.TabIndex = 57
        Me._Image_VuPd_Pd_1.TabStop = False
        Me._Image_VuPd_Pd_1.Visible = False
        '
        '_Image_VuPd_Pd_0
        '
        Me._Image_VuPd_Pd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_VuPd_Pd_0.Image = CType(resources.GetObject("_Image_VuPd_Pd_0.Image"), System.Drawing.Image)
        Me._Image_VuPd_Pd_0.Location = New System.Drawing.Point(852, 0)
        Me._Image_VuPd_Pd_0.Name = "_Image_VuPd_Pd_0"
        Me._Image_VuPd_Pd_0.Size = New System.Drawing.Size(245, 227)
        Me._Image_VuPd_Pd_0.TabIndex = 58
        Me._Image_VuPd_Pd_0.TabStop = False
        Me._Image_VuPd_Pd_0.Visible = False
        '
        '_Image_Pseudo_0
        '
        Me._Image_Pseudo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_Pseudo_0.Image = CType(resources.GetObject("_Image_Pseudo_0.Image"), System.Drawing.Image)
        Me._Image_Pseudo_0.Location = New System.Drawing.Point(584, 0)
        Me._Image_Pseudo_0.Name = "_Image_Pseudo_0"
        Me._Image_Pseudo_0.Size = New System.Drawing.Size(245, 227)
        Me._Image_Pseudo_0.TabIndex = 59
        Me._Image_Pseudo_0.TabStop = False
        Me._Image_Pseudo_0.Visible = False
        '
        '_lbl_Image_shown_1
        '
        Me._lbl_Image_shown_1.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Image_shown_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Image_shown_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Image_shown_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Image_shown_1.Location = New System.Drawing.Point(268, 28)
        Me._lbl_Image_shown_1.Name = "_lbl_Image_shown_1"
        Me._lbl_Image_shown_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Image_shown_1.Size = New System.Drawing.Size(249, 17)
        Me._lbl_Image_shown_1.TabIndex = 2
        Me._lbl_Image_shown_1.Text = "run condition"
        Me._lbl_Image_shown_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lbl_Image_shown_0
        '
        Me._lbl_Image_shown_0.BackColor = System.Drawing.Color.Transparent
        Me._lbl_Image_shown_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Image_shown_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_Image_shown_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lbl_Image_shown_0.Location = New System.Drawing.Point(8, 24)
        Me._lbl_Image_shown_0.Name = "_lbl_Image_shown_0"
        Me._lbl_Image_shown_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Image_shown_0.Size = New System.Drawing.Size(249, 17)
        Me._lbl_Image_shown_0.TabIndex = 1
        Me._lbl_Image_shown_0.Text = "initial condition"
        Me._lbl_Image_shown_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Image_Shown_1
        '
        Me._Image_Shown_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Image_Shown_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_Shown_1.Location = New System.Drawing.Point(264, 48)
        Me._Image_Shown_1.Name = "_Image_Shown_1"
        Me._Image_Shown_1.Size = New System.Drawing.Size(257, 234)
        Me._Image_Shown_1.TabIndex = 60
        Me._Image_Shown_1.TabStop = False
        '
        '_Image_Shown_0
        '
        Me._Image_Shown_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Image_Shown_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_Shown_0.Location = New System.Drawing.Point(4, 48)
        Me._Image_Shown_0.Name = "_Image_Shown_0"
        Me._Image_Shown_0.Size = New System.Drawing.Size(253, 234)
        Me._Image_Shown_0.TabIndex = 61
        Me._Image_Shown_0.TabStop = False
        '
        'LabelSampleName
        '
        Me.LabelSampleName.BackColor = System.Drawing.Color.Transparent
        Me.LabelSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSampleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSampleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSampleName.Location = New System.Drawing.Point(8, 4)
        Me.LabelSampleName.Name = "LabelSampleName"
        Me.LabelSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSampleName.Size = New System.Drawing.Size(509, 17)
        Me.LabelSampleName.TabIndex = 0
        Me.LabelSampleName.Text = "Sample Name"
        Me.LabelSampleName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameInitSampleP
        '
        Me.FrameInitSampleP.BackColor = System.Drawing.SystemColors.Control
        Me.FrameInitSampleP.Controls.Add(Me._Frame_Pressure_3)
        Me.FrameInitSampleP.Controls.Add(Me._OptionInitSampleP_0)
        Me.FrameInitSampleP.Controls.Add(Me._Frame_Pressure_4)
        Me.FrameInitSampleP.Controls.Add(Me._OptionInitSampleP_2)
        Me.FrameInitSampleP.Controls.Add(Me._OptionInitSampleP_1)
        Me.FrameInitSampleP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameInitSampleP.Location = New System.Drawing.Point(4, 288)
        Me.FrameInitSampleP.Name = "FrameInitSampleP"
        Me.FrameInitSampleP.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameInitSampleP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameInitSampleP.Size = New System.Drawing.Size(253, 180)
        Me.FrameInitSampleP.TabIndex = 62
        Me.FrameInitSampleP.TabStop = False
        Me.FrameInitSampleP.Text = "Initial sample pressure (relative)"
        '
        '_Frame_Pressure_3
        '
        Me._Frame_Pressure_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_Pressure_3.Controls.Add(Me._OptionP_Initial_3)
        Me._Frame_Pressure_3.Controls.Add(Me._OptionP_Constant_3)
        Me._Frame_Pressure_3.Controls.Add(Me._cboUnit_Pressure_3)
        Me._Frame_Pressure_3.Controls.Add(Me._txt_Pressure_3)
        Me._Frame_Pressure_3.Controls.Add(Me._OptionP_From_File_3)
        Me._Frame_Pressure_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame_Pressure_3.Location = New System.Drawing.Point(0, 120)
        Me._Frame_Pressure_3.Name = "_Frame_Pressure_3"
        Me._Frame_Pressure_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_Pressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_Pressure_3.Size = New System.Drawing.Size(245, 65)
        Me._Frame_Pressure_3.TabIndex = 64
        Me._Frame_Pressure_3.TabStop = False
        Me._Frame_Pressure_3.Text = "P down (relative)"
        '
        '_OptionP_Initial_3
        '
        Me._OptionP_Initial_3.AutoSize = True
        Me._OptionP_Initial_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_Initial_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_Initial_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_Initial_3.Location = New System.Drawing.Point(16, 16)
        Me._OptionP_Initial_3.Name = "_OptionP_Initial_3"
        Me._OptionP_Initial_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_Initial_3.Size = New System.Drawing.Size(91, 17)
        Me._OptionP_Initial_3.TabIndex = 39
        Me._OptionP_Initial_3.TabStop = True
        Me._OptionP_Initial_3.Text = "initial pressure"
        Me._OptionP_Initial_3.UseVisualStyleBackColor = False
        '
        '_OptionP_Constant_3
        '
        Me._OptionP_Constant_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_Constant_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_Constant_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_Constant_3.Location = New System.Drawing.Point(16, 16)
        Me._OptionP_Constant_3.Name = "_OptionP_Constant_3"
        Me._OptionP_Constant_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_Constant_3.Size = New System.Drawing.Size(68, 21)
        Me._OptionP_Constant_3.TabIndex = 35
        Me._OptionP_Constant_3.TabStop = True
        Me._OptionP_Constant_3.Text = "constant"
        Me._OptionP_Constant_3.UseVisualStyleBackColor = False
        '
        '_cboUnit_Pressure_3
        '
        Me._cboUnit_Pressure_3.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Pressure_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Pressure_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Pressure_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Pressure_3.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Pressure_3.Location = New System.Drawing.Point(182, 13)
        Me._cboUnit_Pressure_3.Name = "_cboUnit_Pressure_3"
        Me._cboUnit_Pressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Pressure_3.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_Pressure_3.TabIndex = 13
        '
        '_txt_Pressure_3
        '
        Me._txt_Pressure_3.AcceptsReturn = True
        Me._txt_Pressure_3.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Pressure_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Pressure_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Pressure_3.Location = New System.Drawing.Point(112, 14)
        Me._txt_Pressure_3.MaxLength = 0
        Me._txt_Pressure_3.Name = "_txt_Pressure_3"
        Me._txt_Pressure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Pressure_3.Size = New System.Drawing.Size(66, 20)
        Me._txt_Pressure_3.TabIndex = 11
        Me._txt_Pressure_3.Text = "0"
        '
        '_OptionP_From_File_3
        '
        Me._OptionP_From_File_3.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_From_File_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_From_File_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_From_File_3.Location = New System.Drawing.Point(16, 40)
        Me._OptionP_From_File_3.Name = "_OptionP_From_File_3"
        Me._OptionP_From_File_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_From_File_3.Size = New System.Drawing.Size(225, 21)
        Me._OptionP_From_File_3.TabIndex = 38
        Me._OptionP_From_File_3.TabStop = True
        Me._OptionP_From_File_3.Text = "initial pressure from data"
        Me._OptionP_From_File_3.UseVisualStyleBackColor = False
        '
        '_OptionInitSampleP_0
        '
        Me._OptionInitSampleP_0.BackColor = System.Drawing.SystemColors.Control
        Me._OptionInitSampleP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionInitSampleP_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionInitSampleP_0.Location = New System.Drawing.Point(7, 22)
        Me._OptionInitSampleP_0.Name = "_OptionInitSampleP_0"
        Me._OptionInitSampleP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionInitSampleP_0.Size = New System.Drawing.Size(71, 17)
        Me._OptionInitSampleP_0.TabIndex = 5
        Me._OptionInitSampleP_0.TabStop = True
        Me._OptionInitSampleP_0.Text = " P down"
        Me._OptionInitSampleP_0.UseVisualStyleBackColor = False
        '
        '_Frame_Pressure_4
        '
        Me._Frame_Pressure_4.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_Pressure_4.Controls.Add(Me._OptionP_Initial_4)
        Me._Frame_Pressure_4.Controls.Add(Me._OptionP_From_File_4)
        Me._Frame_Pressure_4.Controls.Add(Me._cboUnit_Pressure_4)
        Me._Frame_Pressure_4.Controls.Add(Me._txt_Pressure_4)
        Me._Frame_Pressure_4.Controls.Add(Me._OptionP_Constant_4)
        Me._Frame_Pressure_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame_Pressure_4.Location = New System.Drawing.Point(0, 45)
        Me._Frame_Pressure_4.Name = "_Frame_Pressure_4"
        Me._Frame_Pressure_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_Pressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_Pressure_4.Size = New System.Drawing.Size(250, 69)
        Me._Frame_Pressure_4.TabIndex = 63
        Me._Frame_Pressure_4.TabStop = False
        Me._Frame_Pressure_4.Text = "P up (relative)"
        '
        '_OptionP_Initial_4
        '
        Me._OptionP_Initial_4.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_Initial_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_Initial_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_Initial_4.Location = New System.Drawing.Point(16, 16)
        Me._OptionP_Initial_4.Name = "_OptionP_Initial_4"
        Me._OptionP_Initial_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_Initial_4.Size = New System.Drawing.Size(92, 25)
        Me._OptionP_Initial_4.TabIndex = 35
        Me._OptionP_Initial_4.TabStop = True
        Me._OptionP_Initial_4.Text = "initial pressure"
        Me._OptionP_Initial_4.UseVisualStyleBackColor = False
        '
        '_OptionP_From_File_4
        '
        Me._OptionP_From_File_4.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_From_File_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_From_File_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_From_File_4.Location = New System.Drawing.Point(16, 44)
        Me._OptionP_From_File_4.Name = "_OptionP_From_File_4"
        Me._OptionP_From_File_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_From_File_4.Size = New System.Drawing.Size(221, 21)
        Me._OptionP_From_File_4.TabIndex = 32
        Me._OptionP_From_File_4.TabStop = True
        Me._OptionP_From_File_4.Text = "initial pressure from data"
        Me._OptionP_From_File_4.UseVisualStyleBackColor = False
        '
        '_cboUnit_Pressure_4
        '
        Me._cboUnit_Pressure_4.BackColor = System.Drawing.SystemColors.Window
        Me._cboUnit_Pressure_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboUnit_Pressure_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboUnit_Pressure_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cboUnit_Pressure_4.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me._cboUnit_Pressure_4.Location = New System.Drawing.Point(182, 16)
        Me._cboUnit_Pressure_4.Name = "_cboUnit_Pressure_4"
        Me._cboUnit_Pressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboUnit_Pressure_4.Size = New System.Drawing.Size(64, 21)
        Me._cboUnit_Pressure_4.TabIndex = 12
        '
        '_txt_Pressure_4
        '
        Me._txt_Pressure_4.AcceptsReturn = True
        Me._txt_Pressure_4.BackColor = System.Drawing.SystemColors.Window
        Me._txt_Pressure_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txt_Pressure_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txt_Pressure_4.Location = New System.Drawing.Point(112, 17)
        Me._txt_Pressure_4.MaxLength = 0
        Me._txt_Pressure_4.Name = "_txt_Pressure_4"
        Me._txt_Pressure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txt_Pressure_4.Size = New System.Drawing.Size(66, 20)
        Me._txt_Pressure_4.TabIndex = 10
        Me._txt_Pressure_4.Text = "0"
        '
        '_OptionP_Constant_4
        '
        Me._OptionP_Constant_4.BackColor = System.Drawing.SystemColors.Control
        Me._OptionP_Constant_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionP_Constant_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionP_Constant_4.Location = New System.Drawing.Point(16, 19)
        Me._OptionP_Constant_4.Name = "_OptionP_Constant_4"
        Me._OptionP_Constant_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionP_Constant_4.Size = New System.Drawing.Size(68, 25)
        Me._OptionP_Constant_4.TabIndex = 29
        Me._OptionP_Constant_4.TabStop = True
        Me._OptionP_Constant_4.Text = "constant"
        Me._OptionP_Constant_4.UseVisualStyleBackColor = False
        '
        '_OptionInitSampleP_2
        '
        Me._OptionInitSampleP_2.BackColor = System.Drawing.SystemColors.Control
        Me._OptionInitSampleP_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionInitSampleP_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionInitSampleP_2.Location = New System.Drawing.Point(158, 22)
        Me._OptionInitSampleP_2.Name = "_OptionInitSampleP_2"
        Me._OptionInitSampleP_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionInitSampleP_2.Size = New System.Drawing.Size(92, 17)
        Me._OptionInitSampleP_2.TabIndex = 7
        Me._OptionInitSampleP_2.TabStop = True
        Me._OptionInitSampleP_2.Text = "steady-state "
        Me._OptionInitSampleP_2.UseVisualStyleBackColor = False
        '
        '_OptionInitSampleP_1
        '
        Me._OptionInitSampleP_1.AutoSize = True
        Me._OptionInitSampleP_1.BackColor = System.Drawing.SystemColors.Control
        Me._OptionInitSampleP_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionInitSampleP_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionInitSampleP_1.Location = New System.Drawing.Point(87, 22)
        Me._OptionInitSampleP_1.Name = "_OptionInitSampleP_1"
        Me._OptionInitSampleP_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionInitSampleP_1.Size = New System.Drawing.Size(50, 17)
        Me._OptionInitSampleP_1.TabIndex = 6
        Me._OptionInitSampleP_1.TabStop = True
        Me._OptionInitSampleP_1.Text = " P up"
        Me._OptionInitSampleP_1.UseVisualStyleBackColor = False
        '
        'frmPERM_DarcyPress_Experiment
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1602, 942)
        Me.Controls.Add(Me.FrameInitSampleP)
        Me.Controls.Add(Me.cmdCorrFritte)
        Me.Controls.Add(Me.cmdDead_Saved_Vol_Compr)
        Me.Controls.Add(Me.FrameExpSetUp)
        Me.Controls.Add(Me._Frame_Pressure_0)
        Me.Controls.Add(Me._Frame_Pressure_2)
        Me.Controls.Add(Me._Frame_Pressure_1)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.FrameReservoirVolumes)
        Me.Controls.Add(Me._Image_VuVd_Pd_1)
        Me.Controls.Add(Me._Image_VuVd_Pu_1)
        Me.Controls.Add(Me._Image_VuVd_Pu_0)
        Me.Controls.Add(Me._Image_VuVd_Pd_0)
        Me.Controls.Add(Me._Image_PuVd_Pu_2)
        Me.Controls.Add(Me._Image_PuVd_Pu_1)
        Me.Controls.Add(Me._Image_PuVd_Pu_0)
        Me.Controls.Add(Me._Image_PuVd_Pd_2)
        Me.Controls.Add(Me._Image_PuVd_Pd_1)
        Me.Controls.Add(Me._Image_PuVd_Pd_0)
        Me.Controls.Add(Me._Image_deflat_0)
        Me.Controls.Add(Me._Image_deflat_1)
        Me.Controls.Add(Me._Image_VuPd_Pu_2)
        Me.Controls.Add(Me._Image_VuPd_Pu_1)
        Me.Controls.Add(Me._Image_VuPd_Pu_0)
        Me.Controls.Add(Me._Image_VuPd_Pd_2)
        Me.Controls.Add(Me._Image_Pseudo_1)
        Me.Controls.Add(Me._Image_VuPd_Pd_1)
        Me.Controls.Add(Me._Image_VuPd_Pd_0)
        Me.Controls.Add(Me._Image_Pseudo_0)
        Me.Controls.Add(Me._lbl_Image_shown_1)
        Me.Controls.Add(Me._lbl_Image_shown_0)
        Me.Controls.Add(Me._Image_Shown_1)
        Me.Controls.Add(Me._Image_Shown_0)
        Me.Controls.Add(Me.LabelSampleName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_DarcyPress_Experiment"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "95"
        Me.Text = "DarcyPress experiment type"
        Me.FrameExpSetUp.ResumeLayout(False)
        Me.FrameExpSetUp.PerformLayout()
        Me._Frame_Pressure_0.ResumeLayout(False)
        Me._Frame_Pressure_0.PerformLayout()
        Me._Frame_Pressure_2.ResumeLayout(False)
        Me._Frame_Pressure_2.PerformLayout()
        Me._Frame_Pressure_1.ResumeLayout(False)
        Me._Frame_Pressure_1.PerformLayout()
        Me.FrameReservoirVolumes.ResumeLayout(False)
        Me.FrameReservoirVolumes.PerformLayout()
        CType(Me._Image_VuVd_Pd_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuVd_Pu_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuVd_Pu_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuVd_Pd_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_PuVd_Pu_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_PuVd_Pu_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_PuVd_Pu_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_PuVd_Pd_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_PuVd_Pd_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_PuVd_Pd_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_deflat_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_deflat_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuPd_Pu_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuPd_Pu_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuPd_Pu_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuPd_Pd_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_Pseudo_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuPd_Pd_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_VuPd_Pd_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_Pseudo_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_Shown_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_Shown_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameInitSampleP.ResumeLayout(False)
        Me.FrameInitSampleP.PerformLayout()
        Me._Frame_Pressure_3.ResumeLayout(False)
        Me._Frame_Pressure_3.PerformLayout()
        Me._Frame_Pressure_4.ResumeLayout(False)
        Me._Frame_Pressure_4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents FrameInitSampleP As System.Windows.Forms.GroupBox
    Public WithEvents _OptionInitSampleP_0 As System.Windows.Forms.RadioButton
    Public WithEvents _cboUnit_Pressure_4 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Pressure_4 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_Pressure_3 As System.Windows.Forms.ComboBox
    Public WithEvents _txt_Pressure_3 As System.Windows.Forms.TextBox
    Public WithEvents _OptionInitSampleP_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionInitSampleP_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame_Pressure_4 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionP_From_File_4 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_Constant_4 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame_Pressure_3 As System.Windows.Forms.GroupBox
    Public WithEvents _OptionP_Constant_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_From_File_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_Initial_2 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_Initial_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_Initial_3 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionP_Initial_4 As System.Windows.Forms.RadioButton
#End Region 
End Class
