<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Electrical_Config
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cboUnit_Vpower As System.Windows.Forms.ComboBox
    Public WithEvents txtVpower As System.Windows.Forms.TextBox
    Public WithEvents _OptionVpower_0 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionVpower_1 As System.Windows.Forms.RadioButton
    Public WithEvents FrameVpower As System.Windows.Forms.GroupBox
    Public WithEvents _OptionCurrent_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionCurrent_0 As System.Windows.Forms.RadioButton
    Public WithEvents txtCurrent As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Current As System.Windows.Forms.ComboBox
    Public WithEvents FrameCurrent As System.Windows.Forms.GroupBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents checkTemperature As System.Windows.Forms.CheckBox
    Public WithEvents _txtNum_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtNum_0 As System.Windows.Forms.TextBox
    Public WithEvents _OptionLaw_2 As System.Windows.Forms.RadioButton
    Public WithEvents _txtParam_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtParam_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtParam_0 As System.Windows.Forms.TextBox
    Public WithEvents _OptionLaw_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionLaw_0 As System.Windows.Forms.RadioButton
    Public WithEvents _LabelLaw_1 As System.Windows.Forms.Label
    Public WithEvents _LabelNum_0 As System.Windows.Forms.Label
    Public WithEvents _LabelNum_1 As System.Windows.Forms.Label
    Public WithEvents _Imagelaw_2 As System.Windows.Forms.PictureBox
    Public WithEvents _LabelLaw_0 As System.Windows.Forms.Label
    Public WithEvents _LabelParam_2 As System.Windows.Forms.Label
    Public WithEvents _LabelParam_1 As System.Windows.Forms.Label
    Public WithEvents _LabelParam_0 As System.Windows.Forms.Label
    Public WithEvents ImageLaw_shown As System.Windows.Forms.PictureBox
    Public WithEvents _Imagelaw_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Imagelaw_1 As System.Windows.Forms.PictureBox
    Public WithEvents FrameLaws As System.Windows.Forms.GroupBox
    Public WithEvents txtToolTip As System.Windows.Forms.TextBox
    Public WithEvents _cmdElectrodes_0 As System.Windows.Forms.Button
    Public WithEvents _cmdElectrodes_1 As System.Windows.Forms.Button
    Public WithEvents _lblElectrodes_0 As System.Windows.Forms.Label
    Public WithEvents _lblElectrodes_1 As System.Windows.Forms.Label
    Public WithEvents FrameElectrodes As System.Windows.Forms.GroupBox
    Public WithEvents _checkRcontact_1 As System.Windows.Forms.CheckBox
    Public WithEvents _checkRcontact_0 As System.Windows.Forms.CheckBox
    Public WithEvents FrameRcontact As System.Windows.Forms.GroupBox
    Public WithEvents _OptionRload_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionRload_0 As System.Windows.Forms.RadioButton
    Public WithEvents FrameElectricalSetUp As System.Windows.Forms.GroupBox
    Public WithEvents _Image_Manip_0 As System.Windows.Forms.PictureBox
    Public WithEvents Image_Shown As System.Windows.Forms.PictureBox
    Public WithEvents _Image_Manip_1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdMeasureToData As System.Windows.Forms.Button
    Public WithEvents lbl_Current_Saturated As System.Windows.Forms.Label
    Public WithEvents txtCurrent_Saturated As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Current_Saturated As System.Windows.Forms.ComboBox
    Public WithEvents FrameRload As System.Windows.Forms.GroupBox
    Public WithEvents lbl_Rload_Saturated As System.Windows.Forms.Label
    Public WithEvents txtRload_Saturated As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Rload_Saturated As System.Windows.Forms.ComboBox
    Public WithEvents _OptionRload_Valeur_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionRload_Valeur_0 As System.Windows.Forms.RadioButton
    Public WithEvents txtRload As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Rload As System.Windows.Forms.ComboBox
    Public WithEvents lbl_Vpower_Saturated As System.Windows.Forms.Label
    Public WithEvents txtVpower_Saturated As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Vpower_Saturated As System.Windows.Forms.ComboBox
    Public Image_Manip() As System.Windows.Forms.PictureBox
    Public Imagelaw() As System.Windows.Forms.PictureBox
    Public OptionCurrent() As System.Windows.Forms.RadioButton
    Public OptionLaw() As System.Windows.Forms.RadioButton
    Public OptionRload() As System.Windows.Forms.RadioButton
    Public OptionVpower() As System.Windows.Forms.RadioButton
    Public checkRcontact() As System.Windows.Forms.CheckBox
    Public cmdElectrodes() As System.Windows.Forms.Button
    Public lblElectrodes() As System.Windows.Forms.Label
    Public txtNum() As System.Windows.Forms.TextBox
    Public txtParam() As System.Windows.Forms.TextBox
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPF_Electrical_Config))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameVpower = New System.Windows.Forms.GroupBox()
        Me.lbl_Vpower_Saturated = New System.Windows.Forms.Label()
        Me.txtVpower_Saturated = New System.Windows.Forms.TextBox()
        Me.cboUnit_Vpower_Saturated = New System.Windows.Forms.ComboBox()
        Me.cboUnit_Vpower = New System.Windows.Forms.ComboBox()
        Me.txtVpower = New System.Windows.Forms.TextBox()
        Me._OptionVpower_0 = New System.Windows.Forms.RadioButton()
        Me._OptionVpower_1 = New System.Windows.Forms.RadioButton()
        Me.FrameCurrent = New System.Windows.Forms.GroupBox()
        Me.lbl_Current_Saturated = New System.Windows.Forms.Label()
        Me.txtCurrent_Saturated = New System.Windows.Forms.TextBox()
        Me.cboUnit_Current_Saturated = New System.Windows.Forms.ComboBox()
        Me._OptionCurrent_1 = New System.Windows.Forms.RadioButton()
        Me._OptionCurrent_0 = New System.Windows.Forms.RadioButton()
        Me.txtCurrent = New System.Windows.Forms.TextBox()
        Me.cboUnit_Current = New System.Windows.Forms.ComboBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.checkTemperature = New System.Windows.Forms.CheckBox()
        Me.FrameLaws = New System.Windows.Forms.GroupBox()
        Me._txtNum_1 = New System.Windows.Forms.TextBox()
        Me._txtNum_0 = New System.Windows.Forms.TextBox()
        Me._OptionLaw_2 = New System.Windows.Forms.RadioButton()
        Me._txtParam_2 = New System.Windows.Forms.TextBox()
        Me._txtParam_1 = New System.Windows.Forms.TextBox()
        Me._txtParam_0 = New System.Windows.Forms.TextBox()
        Me._OptionLaw_1 = New System.Windows.Forms.RadioButton()
        Me._OptionLaw_0 = New System.Windows.Forms.RadioButton()
        Me._LabelLaw_1 = New System.Windows.Forms.Label()
        Me._LabelNum_0 = New System.Windows.Forms.Label()
        Me._LabelNum_1 = New System.Windows.Forms.Label()
        Me._Imagelaw_2 = New System.Windows.Forms.PictureBox()
        Me._LabelLaw_0 = New System.Windows.Forms.Label()
        Me._LabelParam_2 = New System.Windows.Forms.Label()
        Me._LabelParam_1 = New System.Windows.Forms.Label()
        Me._LabelParam_0 = New System.Windows.Forms.Label()
        Me.ImageLaw_shown = New System.Windows.Forms.PictureBox()
        Me._Imagelaw_0 = New System.Windows.Forms.PictureBox()
        Me._Imagelaw_1 = New System.Windows.Forms.PictureBox()
        Me.txtToolTip = New System.Windows.Forms.TextBox()
        Me.FrameElectrodes = New System.Windows.Forms.GroupBox()
        Me._cmdElectrodes_0 = New System.Windows.Forms.Button()
        Me._cmdElectrodes_1 = New System.Windows.Forms.Button()
        Me._lblElectrodes_0 = New System.Windows.Forms.Label()
        Me._lblElectrodes_1 = New System.Windows.Forms.Label()
        Me.FrameRcontact = New System.Windows.Forms.GroupBox()
        Me._checkRcontact_1 = New System.Windows.Forms.CheckBox()
        Me._checkRcontact_0 = New System.Windows.Forms.CheckBox()
        Me.FrameElectricalSetUp = New System.Windows.Forms.GroupBox()
        Me._OptionRload_1 = New System.Windows.Forms.RadioButton()
        Me._OptionRload_0 = New System.Windows.Forms.RadioButton()
        Me._Image_Manip_0 = New System.Windows.Forms.PictureBox()
        Me.Image_Shown = New System.Windows.Forms.PictureBox()
        Me._Image_Manip_1 = New System.Windows.Forms.PictureBox()
        Me.cmdMeasureToData = New System.Windows.Forms.Button()
        Me.FrameRload = New System.Windows.Forms.GroupBox()
        Me.lbl_Rload_Saturated = New System.Windows.Forms.Label()
        Me.txtRload_Saturated = New System.Windows.Forms.TextBox()
        Me.cboUnit_Rload_Saturated = New System.Windows.Forms.ComboBox()
        Me._OptionRload_Valeur_1 = New System.Windows.Forms.RadioButton()
        Me._OptionRload_Valeur_0 = New System.Windows.Forms.RadioButton()
        Me.txtRload = New System.Windows.Forms.TextBox()
        Me.cboUnit_Rload = New System.Windows.Forms.ComboBox()
        Me.FrameVpower.SuspendLayout()
        Me.FrameCurrent.SuspendLayout()
        Me.FrameLaws.SuspendLayout()
        CType(Me._Imagelaw_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLaw_shown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Imagelaw_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Imagelaw_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameElectrodes.SuspendLayout()
        Me.FrameRcontact.SuspendLayout()
        Me.FrameElectricalSetUp.SuspendLayout()
        CType(Me._Image_Manip_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image_Shown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Image_Manip_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameRload.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameVpower
        '
        Me.FrameVpower.BackColor = System.Drawing.SystemColors.Control
        Me.FrameVpower.Controls.Add(Me.lbl_Vpower_Saturated)
        Me.FrameVpower.Controls.Add(Me.txtVpower_Saturated)
        Me.FrameVpower.Controls.Add(Me.cboUnit_Vpower_Saturated)
        Me.FrameVpower.Controls.Add(Me.cboUnit_Vpower)
        Me.FrameVpower.Controls.Add(Me.txtVpower)
        Me.FrameVpower.Controls.Add(Me._OptionVpower_0)
        Me.FrameVpower.Controls.Add(Me._OptionVpower_1)
        Me.FrameVpower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameVpower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameVpower.Location = New System.Drawing.Point(313, 201)
        Me.FrameVpower.Name = "FrameVpower"
        Me.FrameVpower.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameVpower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameVpower.Size = New System.Drawing.Size(149, 107)
        Me.FrameVpower.TabIndex = 13
        Me.FrameVpower.TabStop = False
        Me.FrameVpower.Text = "Vpower"
        '
        'lbl_Vpower_Saturated
        '
        Me.lbl_Vpower_Saturated.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Vpower_Saturated.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Vpower_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Vpower_Saturated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Vpower_Saturated.Location = New System.Drawing.Point(3, 68)
        Me.lbl_Vpower_Saturated.Name = "lbl_Vpower_Saturated"
        Me.lbl_Vpower_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Vpower_Saturated.Size = New System.Drawing.Size(130, 12)
        Me.lbl_Vpower_Saturated.TabIndex = 23
        Me.lbl_Vpower_Saturated.Text = "Saturated value"
        '
        'txtVpower_Saturated
        '
        Me.txtVpower_Saturated.AcceptsReturn = True
        Me.txtVpower_Saturated.BackColor = System.Drawing.SystemColors.Window
        Me.txtVpower_Saturated.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVpower_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVpower_Saturated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVpower_Saturated.Location = New System.Drawing.Point(41, 85)
        Me.txtVpower_Saturated.MaxLength = 0
        Me.txtVpower_Saturated.Name = "txtVpower_Saturated"
        Me.txtVpower_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVpower_Saturated.Size = New System.Drawing.Size(47, 20)
        Me.txtVpower_Saturated.TabIndex = 21
        Me.txtVpower_Saturated.Text = "0"
        '
        'cboUnit_Vpower_Saturated
        '
        Me.cboUnit_Vpower_Saturated.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Vpower_Saturated.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Vpower_Saturated.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Vpower_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnit_Vpower_Saturated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Vpower_Saturated.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Vpower_Saturated.Location = New System.Drawing.Point(89, 84)
        Me.cboUnit_Vpower_Saturated.Name = "cboUnit_Vpower_Saturated"
        Me.cboUnit_Vpower_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Vpower_Saturated.Size = New System.Drawing.Size(57, 22)
        Me.cboUnit_Vpower_Saturated.TabIndex = 22
        '
        'cboUnit_Vpower
        '
        Me.cboUnit_Vpower.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Vpower.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Vpower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Vpower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnit_Vpower.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Vpower.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Vpower.Location = New System.Drawing.Point(89, 43)
        Me.cboUnit_Vpower.Name = "cboUnit_Vpower"
        Me.cboUnit_Vpower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Vpower.Size = New System.Drawing.Size(57, 22)
        Me.cboUnit_Vpower.TabIndex = 17
        '
        'txtVpower
        '
        Me.txtVpower.AcceptsReturn = True
        Me.txtVpower.BackColor = System.Drawing.SystemColors.Window
        Me.txtVpower.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVpower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVpower.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVpower.Location = New System.Drawing.Point(41, 44)
        Me.txtVpower.MaxLength = 0
        Me.txtVpower.Name = "txtVpower"
        Me.txtVpower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVpower.Size = New System.Drawing.Size(47, 20)
        Me.txtVpower.TabIndex = 16
        Me.txtVpower.Text = "0"
        '
        '_OptionVpower_0
        '
        Me._OptionVpower_0.BackColor = System.Drawing.Color.Transparent
        Me._OptionVpower_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionVpower_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionVpower_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionVpower_0.Location = New System.Drawing.Point(4, 17)
        Me._OptionVpower_0.Name = "_OptionVpower_0"
        Me._OptionVpower_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionVpower_0.Size = New System.Drawing.Size(89, 19)
        Me._OptionVpower_0.TabIndex = 14
        Me._OptionVpower_0.TabStop = True
        Me._OptionVpower_0.Text = "From Data"
        Me._OptionVpower_0.UseVisualStyleBackColor = False
        '
        '_OptionVpower_1
        '
        Me._OptionVpower_1.BackColor = System.Drawing.Color.Transparent
        Me._OptionVpower_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionVpower_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionVpower_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionVpower_1.Location = New System.Drawing.Point(4, 45)
        Me._OptionVpower_1.Name = "_OptionVpower_1"
        Me._OptionVpower_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionVpower_1.Size = New System.Drawing.Size(73, 19)
        Me._OptionVpower_1.TabIndex = 15
        Me._OptionVpower_1.TabStop = True
        Me._OptionVpower_1.Text = "V"
        Me._OptionVpower_1.UseVisualStyleBackColor = False
        '
        'FrameCurrent
        '
        Me.FrameCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.FrameCurrent.Controls.Add(Me.lbl_Current_Saturated)
        Me.FrameCurrent.Controls.Add(Me.txtCurrent_Saturated)
        Me.FrameCurrent.Controls.Add(Me.cboUnit_Current_Saturated)
        Me.FrameCurrent.Controls.Add(Me._OptionCurrent_1)
        Me.FrameCurrent.Controls.Add(Me._OptionCurrent_0)
        Me.FrameCurrent.Controls.Add(Me.txtCurrent)
        Me.FrameCurrent.Controls.Add(Me.cboUnit_Current)
        Me.FrameCurrent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameCurrent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameCurrent.Location = New System.Drawing.Point(6, 201)
        Me.FrameCurrent.Name = "FrameCurrent"
        Me.FrameCurrent.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameCurrent.Size = New System.Drawing.Size(149, 107)
        Me.FrameCurrent.TabIndex = 8
        Me.FrameCurrent.TabStop = False
        Me.FrameCurrent.Text = "Current"
        '
        'lbl_Current_Saturated
        '
        Me.lbl_Current_Saturated.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Current_Saturated.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Current_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Current_Saturated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Current_Saturated.Location = New System.Drawing.Point(2, 68)
        Me.lbl_Current_Saturated.Name = "lbl_Current_Saturated"
        Me.lbl_Current_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Current_Saturated.Size = New System.Drawing.Size(130, 12)
        Me.lbl_Current_Saturated.TabIndex = 20
        Me.lbl_Current_Saturated.Text = "Saturated value"
        '
        'txtCurrent_Saturated
        '
        Me.txtCurrent_Saturated.AcceptsReturn = True
        Me.txtCurrent_Saturated.BackColor = System.Drawing.SystemColors.Window
        Me.txtCurrent_Saturated.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCurrent_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrent_Saturated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCurrent_Saturated.Location = New System.Drawing.Point(36, 85)
        Me.txtCurrent_Saturated.MaxLength = 0
        Me.txtCurrent_Saturated.Name = "txtCurrent_Saturated"
        Me.txtCurrent_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCurrent_Saturated.Size = New System.Drawing.Size(47, 20)
        Me.txtCurrent_Saturated.TabIndex = 13
        Me.txtCurrent_Saturated.Text = "0"
        '
        'cboUnit_Current_Saturated
        '
        Me.cboUnit_Current_Saturated.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Current_Saturated.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Current_Saturated.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Current_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnit_Current_Saturated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Current_Saturated.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Current_Saturated.Location = New System.Drawing.Point(89, 84)
        Me.cboUnit_Current_Saturated.Name = "cboUnit_Current_Saturated"
        Me.cboUnit_Current_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Current_Saturated.Size = New System.Drawing.Size(57, 22)
        Me.cboUnit_Current_Saturated.TabIndex = 14
        '
        '_OptionCurrent_1
        '
        Me._OptionCurrent_1.BackColor = System.Drawing.Color.Transparent
        Me._OptionCurrent_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionCurrent_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionCurrent_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionCurrent_1.Location = New System.Drawing.Point(4, 45)
        Me._OptionCurrent_1.Name = "_OptionCurrent_1"
        Me._OptionCurrent_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionCurrent_1.Size = New System.Drawing.Size(27, 19)
        Me._OptionCurrent_1.TabIndex = 10
        Me._OptionCurrent_1.TabStop = True
        Me._OptionCurrent_1.Text = "I"
        Me._OptionCurrent_1.UseVisualStyleBackColor = False
        '
        '_OptionCurrent_0
        '
        Me._OptionCurrent_0.BackColor = System.Drawing.Color.Transparent
        Me._OptionCurrent_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionCurrent_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionCurrent_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionCurrent_0.Location = New System.Drawing.Point(4, 10)
        Me._OptionCurrent_0.Name = "_OptionCurrent_0"
        Me._OptionCurrent_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionCurrent_0.Size = New System.Drawing.Size(137, 32)
        Me._OptionCurrent_0.TabIndex = 9
        Me._OptionCurrent_0.TabStop = True
        Me._OptionCurrent_0.Text = "From Current Data or Calculated from other data"
        Me._OptionCurrent_0.UseVisualStyleBackColor = False
        '
        'txtCurrent
        '
        Me.txtCurrent.AcceptsReturn = True
        Me.txtCurrent.BackColor = System.Drawing.SystemColors.Window
        Me.txtCurrent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCurrent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCurrent.Location = New System.Drawing.Point(36, 44)
        Me.txtCurrent.MaxLength = 0
        Me.txtCurrent.Name = "txtCurrent"
        Me.txtCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCurrent.Size = New System.Drawing.Size(47, 20)
        Me.txtCurrent.TabIndex = 11
        Me.txtCurrent.Text = "0"
        '
        'cboUnit_Current
        '
        Me.cboUnit_Current.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Current.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Current.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Current.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnit_Current.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Current.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Current.Location = New System.Drawing.Point(89, 43)
        Me.cboUnit_Current.Name = "cboUnit_Current"
        Me.cboUnit_Current.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Current.Size = New System.Drawing.Size(57, 22)
        Me.cboUnit_Current.TabIndex = 12
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(500, 68)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(61, 25)
        Me.cmdValidate.TabIndex = 3
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'checkTemperature
        '
        Me.checkTemperature.BackColor = System.Drawing.Color.Transparent
        Me.checkTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTemperature.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTemperature.Location = New System.Drawing.Point(6, 113)
        Me.checkTemperature.Name = "checkTemperature"
        Me.checkTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTemperature.Size = New System.Drawing.Size(129, 17)
        Me.checkTemperature.TabIndex = 7
        Me.checkTemperature.Text = "temperature correction"
        Me.checkTemperature.UseVisualStyleBackColor = False
        Me.checkTemperature.Visible = False
        '
        'FrameLaws
        '
        Me.FrameLaws.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLaws.Controls.Add(Me._txtNum_1)
        Me.FrameLaws.Controls.Add(Me._txtNum_0)
        Me.FrameLaws.Controls.Add(Me._OptionLaw_2)
        Me.FrameLaws.Controls.Add(Me._txtParam_2)
        Me.FrameLaws.Controls.Add(Me._txtParam_1)
        Me.FrameLaws.Controls.Add(Me._txtParam_0)
        Me.FrameLaws.Controls.Add(Me._OptionLaw_1)
        Me.FrameLaws.Controls.Add(Me._OptionLaw_0)
        Me.FrameLaws.Controls.Add(Me._LabelLaw_1)
        Me.FrameLaws.Controls.Add(Me._LabelNum_0)
        Me.FrameLaws.Controls.Add(Me._LabelNum_1)
        Me.FrameLaws.Controls.Add(Me._Imagelaw_2)
        Me.FrameLaws.Controls.Add(Me._LabelLaw_0)
        Me.FrameLaws.Controls.Add(Me._LabelParam_2)
        Me.FrameLaws.Controls.Add(Me._LabelParam_1)
        Me.FrameLaws.Controls.Add(Me._LabelParam_0)
        Me.FrameLaws.Controls.Add(Me.ImageLaw_shown)
        Me.FrameLaws.Controls.Add(Me._Imagelaw_0)
        Me.FrameLaws.Controls.Add(Me._Imagelaw_1)
        Me.FrameLaws.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameLaws.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLaws.Location = New System.Drawing.Point(4, 307)
        Me.FrameLaws.Name = "FrameLaws"
        Me.FrameLaws.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameLaws.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLaws.Size = New System.Drawing.Size(374, 97)
        Me.FrameLaws.TabIndex = 24
        Me.FrameLaws.TabStop = False
        '
        '_txtNum_1
        '
        Me._txtNum_1.AcceptsReturn = True
        Me._txtNum_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtNum_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNum_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNum_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtNum_1.Location = New System.Drawing.Point(314, 68)
        Me._txtNum_1.MaxLength = 0
        Me._txtNum_1.Name = "_txtNum_1"
        Me._txtNum_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNum_1.Size = New System.Drawing.Size(52, 20)
        Me._txtNum_1.TabIndex = 36
        Me._txtNum_1.Text = "000"
        '
        '_txtNum_0
        '
        Me._txtNum_0.AcceptsReturn = True
        Me._txtNum_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtNum_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNum_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNum_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtNum_0.Location = New System.Drawing.Point(314, 40)
        Me._txtNum_0.MaxLength = 0
        Me._txtNum_0.Name = "_txtNum_0"
        Me._txtNum_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNum_0.Size = New System.Drawing.Size(52, 20)
        Me._txtNum_0.TabIndex = 35
        Me._txtNum_0.Text = "0.00e+00"
        '
        '_OptionLaw_2
        '
        Me._OptionLaw_2.BackColor = System.Drawing.Color.Transparent
        Me._OptionLaw_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionLaw_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionLaw_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionLaw_2.Location = New System.Drawing.Point(108, 9)
        Me._OptionLaw_2.Name = "_OptionLaw_2"
        Me._OptionLaw_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionLaw_2.Size = New System.Drawing.Size(65, 17)
        Me._OptionLaw_2.TabIndex = 34
        Me._OptionLaw_2.TabStop = True
        Me._OptionLaw_2.Text = "Archie"
        Me._OptionLaw_2.UseVisualStyleBackColor = False
        '
        '_txtParam_2
        '
        Me._txtParam_2.AcceptsReturn = True
        Me._txtParam_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtParam_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParam_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParam_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtParam_2.Location = New System.Drawing.Point(208, 72)
        Me._txtParam_2.MaxLength = 0
        Me._txtParam_2.Name = "_txtParam_2"
        Me._txtParam_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParam_2.Size = New System.Drawing.Size(53, 20)
        Me._txtParam_2.TabIndex = 33
        Me._txtParam_2.Text = "2.00"
        '
        '_txtParam_1
        '
        Me._txtParam_1.AcceptsReturn = True
        Me._txtParam_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtParam_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParam_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParam_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtParam_1.Location = New System.Drawing.Point(208, 52)
        Me._txtParam_1.MaxLength = 0
        Me._txtParam_1.Name = "_txtParam_1"
        Me._txtParam_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParam_1.Size = New System.Drawing.Size(53, 20)
        Me._txtParam_1.TabIndex = 31
        Me._txtParam_1.Text = "2.00"
        '
        '_txtParam_0
        '
        Me._txtParam_0.AcceptsReturn = True
        Me._txtParam_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtParam_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParam_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParam_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtParam_0.Location = New System.Drawing.Point(208, 12)
        Me._txtParam_0.MaxLength = 0
        Me._txtParam_0.Name = "_txtParam_0"
        Me._txtParam_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParam_0.Size = New System.Drawing.Size(53, 20)
        Me._txtParam_0.TabIndex = 28
        Me._txtParam_0.Text = "0"
        '
        '_OptionLaw_1
        '
        Me._OptionLaw_1.BackColor = System.Drawing.Color.Transparent
        Me._OptionLaw_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionLaw_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionLaw_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionLaw_1.Location = New System.Drawing.Point(8, 28)
        Me._OptionLaw_1.Name = "_OptionLaw_1"
        Me._OptionLaw_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionLaw_1.Size = New System.Drawing.Size(89, 17)
        Me._OptionLaw_1.TabIndex = 27
        Me._OptionLaw_1.TabStop = True
        Me._OptionLaw_1.Text = "bending up"
        Me._OptionLaw_1.UseVisualStyleBackColor = False
        '
        '_OptionLaw_0
        '
        Me._OptionLaw_0.BackColor = System.Drawing.Color.Transparent
        Me._OptionLaw_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionLaw_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionLaw_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionLaw_0.Location = New System.Drawing.Point(8, 9)
        Me._OptionLaw_0.Name = "_OptionLaw_0"
        Me._OptionLaw_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionLaw_0.Size = New System.Drawing.Size(94, 17)
        Me._OptionLaw_0.TabIndex = 25
        Me._OptionLaw_0.TabStop = True
        Me._OptionLaw_0.Text = "bending down"
        Me._OptionLaw_0.UseVisualStyleBackColor = False
        '
        '_LabelLaw_1
        '
        Me._LabelLaw_1.BackColor = System.Drawing.Color.Transparent
        Me._LabelLaw_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelLaw_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelLaw_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelLaw_1.Location = New System.Drawing.Point(268, 16)
        Me._LabelLaw_1.Name = "_LabelLaw_1"
        Me._LabelLaw_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelLaw_1.Size = New System.Drawing.Size(104, 12)
        Me._LabelLaw_1.TabIndex = 39
        Me._LabelLaw_1.Text = "Newton parameters"
        '
        '_LabelNum_0
        '
        Me._LabelNum_0.BackColor = System.Drawing.Color.Transparent
        Me._LabelNum_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelNum_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelNum_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelNum_0.Location = New System.Drawing.Point(268, 44)
        Me._LabelNum_0.Name = "_LabelNum_0"
        Me._LabelNum_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelNum_0.Size = New System.Drawing.Size(42, 16)
        Me._LabelNum_0.TabIndex = 38
        Me._LabelNum_0.Text = "epsilon"
        '
        '_LabelNum_1
        '
        Me._LabelNum_1.BackColor = System.Drawing.Color.Transparent
        Me._LabelNum_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelNum_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelNum_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelNum_1.Location = New System.Drawing.Point(268, 72)
        Me._LabelNum_1.Name = "_LabelNum_1"
        Me._LabelNum_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelNum_1.Size = New System.Drawing.Size(38, 15)
        Me._LabelNum_1.TabIndex = 37
        Me._LabelNum_1.Text = "N max"
        '
        '_Imagelaw_2
        '
        Me._Imagelaw_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Imagelaw_2.Image = CType(resources.GetObject("_Imagelaw_2.Image"), System.Drawing.Image)
        Me._Imagelaw_2.Location = New System.Drawing.Point(4, 60)
        Me._Imagelaw_2.Name = "_Imagelaw_2"
        Me._Imagelaw_2.Size = New System.Drawing.Size(59, 37)
        Me._Imagelaw_2.TabIndex = 40
        Me._Imagelaw_2.TabStop = False
        Me._Imagelaw_2.Visible = False
        '
        '_LabelLaw_0
        '
        Me._LabelLaw_0.BackColor = System.Drawing.Color.Transparent
        Me._LabelLaw_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelLaw_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelLaw_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelLaw_0.Location = New System.Drawing.Point(180, 32)
        Me._LabelLaw_0.Name = "_LabelLaw_0"
        Me._LabelLaw_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelLaw_0.Size = New System.Drawing.Size(95, 11)
        Me._LabelLaw_0.TabIndex = 30
        Me._LabelLaw_0.Text = "C=0 <=> Archie's"
        '
        '_LabelParam_2
        '
        Me._LabelParam_2.BackColor = System.Drawing.Color.Transparent
        Me._LabelParam_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelParam_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelParam_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelParam_2.Location = New System.Drawing.Point(180, 76)
        Me._LabelParam_2.Name = "_LabelParam_2"
        Me._LabelParam_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelParam_2.Size = New System.Drawing.Size(20, 14)
        Me._LabelParam_2.TabIndex = 32
        Me._LabelParam_2.Text = "n2"
        '
        '_LabelParam_1
        '
        Me._LabelParam_1.BackColor = System.Drawing.Color.Transparent
        Me._LabelParam_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelParam_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelParam_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelParam_1.Location = New System.Drawing.Point(180, 56)
        Me._LabelParam_1.Name = "_LabelParam_1"
        Me._LabelParam_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelParam_1.Size = New System.Drawing.Size(20, 14)
        Me._LabelParam_1.TabIndex = 29
        Me._LabelParam_1.Text = "n1"
        '
        '_LabelParam_0
        '
        Me._LabelParam_0.BackColor = System.Drawing.Color.Transparent
        Me._LabelParam_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelParam_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelParam_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelParam_0.Location = New System.Drawing.Point(180, 16)
        Me._LabelParam_0.Name = "_LabelParam_0"
        Me._LabelParam_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelParam_0.Size = New System.Drawing.Size(9, 11)
        Me._LabelParam_0.TabIndex = 26
        Me._LabelParam_0.Text = "C"
        '
        'ImageLaw_shown
        '
        Me.ImageLaw_shown.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageLaw_shown.Location = New System.Drawing.Point(8, 52)
        Me.ImageLaw_shown.Name = "ImageLaw_shown"
        Me.ImageLaw_shown.Size = New System.Drawing.Size(147, 37)
        Me.ImageLaw_shown.TabIndex = 41
        Me.ImageLaw_shown.TabStop = False
        '
        '_Imagelaw_0
        '
        Me._Imagelaw_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Imagelaw_0.Image = CType(resources.GetObject("_Imagelaw_0.Image"), System.Drawing.Image)
        Me._Imagelaw_0.Location = New System.Drawing.Point(0, 60)
        Me._Imagelaw_0.Name = "_Imagelaw_0"
        Me._Imagelaw_0.Size = New System.Drawing.Size(120, 37)
        Me._Imagelaw_0.TabIndex = 42
        Me._Imagelaw_0.TabStop = False
        Me._Imagelaw_0.Visible = False
        '
        '_Imagelaw_1
        '
        Me._Imagelaw_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Imagelaw_1.Image = CType(resources.GetObject("_Imagelaw_1.Image"), System.Drawing.Image)
        Me._Imagelaw_1.Location = New System.Drawing.Point(0, 60)
        Me._Imagelaw_1.Name = "_Imagelaw_1"
        Me._Imagelaw_1.Size = New System.Drawing.Size(120, 35)
        Me._Imagelaw_1.TabIndex = 43
        Me._Imagelaw_1.TabStop = False
        Me._Imagelaw_1.Visible = False
        '
        'txtToolTip
        '
        Me.txtToolTip.AcceptsReturn = True
        Me.txtToolTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtToolTip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtToolTip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtToolTip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToolTip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtToolTip.Location = New System.Drawing.Point(464, 220)
        Me.txtToolTip.MaxLength = 0
        Me.txtToolTip.Multiline = True
        Me.txtToolTip.Name = "txtToolTip"
        Me.txtToolTip.ReadOnly = True
        Me.txtToolTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtToolTip.Size = New System.Drawing.Size(33, 15)
        Me.txtToolTip.TabIndex = 23
        Me.txtToolTip.TabStop = False
        Me.txtToolTip.Text = "tool tip" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtToolTip.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtToolTip.Visible = False
        '
        'FrameElectrodes
        '
        Me.FrameElectrodes.BackColor = System.Drawing.SystemColors.Control
        Me.FrameElectrodes.Controls.Add(Me._cmdElectrodes_0)
        Me.FrameElectrodes.Controls.Add(Me._cmdElectrodes_1)
        Me.FrameElectrodes.Controls.Add(Me._lblElectrodes_0)
        Me.FrameElectrodes.Controls.Add(Me._lblElectrodes_1)
        Me.FrameElectrodes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameElectrodes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameElectrodes.Location = New System.Drawing.Point(2, 131)
        Me.FrameElectrodes.Name = "FrameElectrodes"
        Me.FrameElectrodes.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameElectrodes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameElectrodes.Size = New System.Drawing.Size(157, 63)
        Me.FrameElectrodes.TabIndex = 18
        Me.FrameElectrodes.TabStop = False
        Me.FrameElectrodes.Text = "Electrode abscissas"
        '
        '_cmdElectrodes_0
        '
        Me._cmdElectrodes_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdElectrodes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdElectrodes_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdElectrodes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdElectrodes_0.Location = New System.Drawing.Point(6, 36)
        Me._cmdElectrodes_0.Name = "_cmdElectrodes_0"
        Me._cmdElectrodes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdElectrodes_0.Size = New System.Drawing.Size(69, 21)
        Me._cmdElectrodes_0.TabIndex = 20
        Me._cmdElectrodes_0.Text = "view/modify"
        Me._cmdElectrodes_0.UseVisualStyleBackColor = False
        '
        '_cmdElectrodes_1
        '
        Me._cmdElectrodes_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdElectrodes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdElectrodes_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdElectrodes_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdElectrodes_1.Location = New System.Drawing.Point(80, 36)
        Me._cmdElectrodes_1.Name = "_cmdElectrodes_1"
        Me._cmdElectrodes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdElectrodes_1.Size = New System.Drawing.Size(51, 21)
        Me._cmdElectrodes_1.TabIndex = 21
        Me._cmdElectrodes_1.Text = "remove"
        Me._cmdElectrodes_1.UseVisualStyleBackColor = False
        '
        '_lblElectrodes_0
        '
        Me._lblElectrodes_0.BackColor = System.Drawing.Color.Transparent
        Me._lblElectrodes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblElectrodes_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblElectrodes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblElectrodes_0.Location = New System.Drawing.Point(8, 18)
        Me._lblElectrodes_0.Name = "_lblElectrodes_0"
        Me._lblElectrodes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblElectrodes_0.Size = New System.Drawing.Size(145, 13)
        Me._lblElectrodes_0.TabIndex = 19
        Me._lblElectrodes_0.Text = "nb of electrodes (max 15): 15"
        '
        '_lblElectrodes_1
        '
        Me._lblElectrodes_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblElectrodes_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblElectrodes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblElectrodes_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblElectrodes_1.ForeColor = System.Drawing.Color.Red
        Me._lblElectrodes_1.Location = New System.Drawing.Point(137, 36)
        Me._lblElectrodes_1.Name = "_lblElectrodes_1"
        Me._lblElectrodes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblElectrodes_1.Size = New System.Drawing.Size(13, 21)
        Me._lblElectrodes_1.TabIndex = 22
        Me._lblElectrodes_1.Text = "!"
        Me._lblElectrodes_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblElectrodes_1.Visible = False
        '
        'FrameRcontact
        '
        Me.FrameRcontact.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRcontact.Controls.Add(Me._checkRcontact_1)
        Me.FrameRcontact.Controls.Add(Me._checkRcontact_0)
        Me.FrameRcontact.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRcontact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameRcontact.Location = New System.Drawing.Point(4, 48)
        Me.FrameRcontact.Name = "FrameRcontact"
        Me.FrameRcontact.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameRcontact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameRcontact.Size = New System.Drawing.Size(141, 61)
        Me.FrameRcontact.TabIndex = 4
        Me.FrameRcontact.TabStop = False
        Me.FrameRcontact.Text = "Contact resistances"
        '
        '_checkRcontact_1
        '
        Me._checkRcontact_1.BackColor = System.Drawing.Color.Transparent
        Me._checkRcontact_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkRcontact_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._checkRcontact_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._checkRcontact_1.Location = New System.Drawing.Point(8, 37)
        Me._checkRcontact_1.Name = "_checkRcontact_1"
        Me._checkRcontact_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkRcontact_1.Size = New System.Drawing.Size(106, 16)
        Me._checkRcontact_1.TabIndex = 6
        Me._checkRcontact_1.Text = "remove outlet"
        Me._checkRcontact_1.UseVisualStyleBackColor = False
        '
        '_checkRcontact_0
        '
        Me._checkRcontact_0.BackColor = System.Drawing.Color.Transparent
        Me._checkRcontact_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkRcontact_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._checkRcontact_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._checkRcontact_0.Location = New System.Drawing.Point(8, 18)
        Me._checkRcontact_0.Name = "_checkRcontact_0"
        Me._checkRcontact_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkRcontact_0.Size = New System.Drawing.Size(106, 16)
        Me._checkRcontact_0.TabIndex = 5
        Me._checkRcontact_0.Text = "remove inlet"
        Me._checkRcontact_0.UseVisualStyleBackColor = False
        '
        'FrameElectricalSetUp
        '
        Me.FrameElectricalSetUp.BackColor = System.Drawing.SystemColors.Control
        Me.FrameElectricalSetUp.Controls.Add(Me._OptionRload_1)
        Me.FrameElectricalSetUp.Controls.Add(Me._OptionRload_0)
        Me.FrameElectricalSetUp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameElectricalSetUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameElectricalSetUp.Location = New System.Drawing.Point(4, -4)
        Me.FrameElectricalSetUp.Name = "FrameElectricalSetUp"
        Me.FrameElectricalSetUp.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameElectricalSetUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameElectricalSetUp.Size = New System.Drawing.Size(141, 50)
        Me.FrameElectricalSetUp.TabIndex = 0
        Me.FrameElectricalSetUp.TabStop = False
        '
        '_OptionRload_1
        '
        Me._OptionRload_1.BackColor = System.Drawing.Color.Transparent
        Me._OptionRload_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionRload_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionRload_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionRload_1.Location = New System.Drawing.Point(4, 27)
        Me._OptionRload_1.Name = "_OptionRload_1"
        Me._OptionRload_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionRload_1.Size = New System.Drawing.Size(110, 24)
        Me._OptionRload_1.TabIndex = 2
        Me._OptionRload_1.TabStop = True
        Me._OptionRload_1.Text = "R load at outlet"
        Me._OptionRload_1.UseVisualStyleBackColor = False
        '
        '_OptionRload_0
        '
        Me._OptionRload_0.BackColor = System.Drawing.Color.Transparent
        Me._OptionRload_0.Checked = True
        Me._OptionRload_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionRload_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionRload_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionRload_0.Location = New System.Drawing.Point(4, 8)
        Me._OptionRload_0.Name = "_OptionRload_0"
        Me._OptionRload_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionRload_0.Size = New System.Drawing.Size(110, 25)
        Me._OptionRload_0.TabIndex = 1
        Me._OptionRload_0.TabStop = True
        Me._OptionRload_0.Text = "R load at inlet"
        Me._OptionRload_0.UseVisualStyleBackColor = False
        '
        '_Image_Manip_0
        '
        Me._Image_Manip_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Image_Manip_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_Manip_0.Image = CType(resources.GetObject("_Image_Manip_0.Image"), System.Drawing.Image)
        Me._Image_Manip_0.Location = New System.Drawing.Point(496, 4)
        Me._Image_Manip_0.Name = "_Image_Manip_0"
        Me._Image_Manip_0.Size = New System.Drawing.Size(309, 186)
        Me._Image_Manip_0.TabIndex = 25
        Me._Image_Manip_0.TabStop = False
        Me._Image_Manip_0.Tag = "RloadUpward"
        Me._Image_Manip_0.Visible = False
        '
        'Image_Shown
        '
        Me.Image_Shown.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image_Shown.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image_Shown.Location = New System.Drawing.Point(160, 8)
        Me.Image_Shown.Name = "Image_Shown"
        Me.Image_Shown.Size = New System.Drawing.Size(309, 186)
        Me.Image_Shown.TabIndex = 26
        Me.Image_Shown.TabStop = False
        Me.Image_Shown.Tag = "73"
        '
        '_Image_Manip_1
        '
        Me._Image_Manip_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Image_Manip_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Image_Manip_1.Image = CType(resources.GetObject("_Image_Manip_1.Image"), System.Drawing.Image)
        Me._Image_Manip_1.Location = New System.Drawing.Point(496, 144)
        Me._Image_Manip_1.Name = "_Image_Manip_1"
        Me._Image_Manip_1.Size = New System.Drawing.Size(309, 186)
        Me._Image_Manip_1.TabIndex = 27
        Me._Image_Manip_1.TabStop = False
        Me._Image_Manip_1.Tag = "RloadUpward"
        Me._Image_Manip_1.Visible = False
        '
        'cmdMeasureToData
        '
        Me.cmdMeasureToData.Location = New System.Drawing.Point(384, 329)
        Me.cmdMeasureToData.Name = "cmdMeasureToData"
        Me.cmdMeasureToData.Size = New System.Drawing.Size(89, 58)
        Me.cmdMeasureToData.TabIndex = 28
        Me.cmdMeasureToData.Text = "Measurements to General Data"
        Me.cmdMeasureToData.UseVisualStyleBackColor = True
        '
        'FrameRload
        '
        Me.FrameRload.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRload.Controls.Add(Me.lbl_Rload_Saturated)
        Me.FrameRload.Controls.Add(Me.txtRload_Saturated)
        Me.FrameRload.Controls.Add(Me.cboUnit_Rload_Saturated)
        Me.FrameRload.Controls.Add(Me._OptionRload_Valeur_1)
        Me.FrameRload.Controls.Add(Me._OptionRload_Valeur_0)
        Me.FrameRload.Controls.Add(Me.txtRload)
        Me.FrameRload.Controls.Add(Me.cboUnit_Rload)
        Me.FrameRload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameRload.Location = New System.Drawing.Point(161, 201)
        Me.FrameRload.Name = "FrameRload"
        Me.FrameRload.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameRload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameRload.Size = New System.Drawing.Size(149, 107)
        Me.FrameRload.TabIndex = 21
        Me.FrameRload.TabStop = False
        Me.FrameRload.Text = "Rload"
        '
        'lbl_Rload_Saturated
        '
        Me.lbl_Rload_Saturated.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Rload_Saturated.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Rload_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Rload_Saturated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Rload_Saturated.Location = New System.Drawing.Point(2, 68)
        Me.lbl_Rload_Saturated.Name = "lbl_Rload_Saturated"
        Me.lbl_Rload_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Rload_Saturated.Size = New System.Drawing.Size(130, 12)
        Me.lbl_Rload_Saturated.TabIndex = 20
        Me.lbl_Rload_Saturated.Text = "Saturated value"
        '
        'txtRload_Saturated
        '
        Me.txtRload_Saturated.AcceptsReturn = True
        Me.txtRload_Saturated.BackColor = System.Drawing.SystemColors.Window
        Me.txtRload_Saturated.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRload_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRload_Saturated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRload_Saturated.Location = New System.Drawing.Point(36, 85)
        Me.txtRload_Saturated.MaxLength = 0
        Me.txtRload_Saturated.Name = "txtRload_Saturated"
        Me.txtRload_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRload_Saturated.Size = New System.Drawing.Size(47, 20)
        Me.txtRload_Saturated.TabIndex = 13
        Me.txtRload_Saturated.Text = "0"
        '
        'cboUnit_Rload_Saturated
        '
        Me.cboUnit_Rload_Saturated.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Rload_Saturated.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Rload_Saturated.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Rload_Saturated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnit_Rload_Saturated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Rload_Saturated.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Rload_Saturated.Location = New System.Drawing.Point(89, 84)
        Me.cboUnit_Rload_Saturated.Name = "cboUnit_Rload_Saturated"
        Me.cboUnit_Rload_Saturated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Rload_Saturated.Size = New System.Drawing.Size(57, 22)
        Me.cboUnit_Rload_Saturated.TabIndex = 14
        '
        '_OptionRload_Valeur_1
        '
        Me._OptionRload_Valeur_1.BackColor = System.Drawing.Color.Transparent
        Me._OptionRload_Valeur_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionRload_Valeur_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionRload_Valeur_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionRload_Valeur_1.Location = New System.Drawing.Point(4, 45)
        Me._OptionRload_Valeur_1.Name = "_OptionRload_Valeur_1"
        Me._OptionRload_Valeur_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionRload_Valeur_1.Size = New System.Drawing.Size(27, 19)
        Me._OptionRload_Valeur_1.TabIndex = 10
        Me._OptionRload_Valeur_1.TabStop = True
        Me._OptionRload_Valeur_1.Text = "R"
        Me._OptionRload_Valeur_1.UseVisualStyleBackColor = False
        '
        '_OptionRload_Valeur_0
        '
        Me._OptionRload_Valeur_0.BackColor = System.Drawing.Color.Transparent
        Me._OptionRload_Valeur_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._OptionRload_Valeur_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._OptionRload_Valeur_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._OptionRload_Valeur_0.Location = New System.Drawing.Point(4, 17)
        Me._OptionRload_Valeur_0.Name = "_OptionRload_Valeur_0"
        Me._OptionRload_Valeur_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._OptionRload_Valeur_0.Size = New System.Drawing.Size(137, 19)
        Me._OptionRload_Valeur_0.TabIndex = 9
        Me._OptionRload_Valeur_0.TabStop = True
        Me._OptionRload_Valeur_0.Text = "From Data"
        Me._OptionRload_Valeur_0.UseVisualStyleBackColor = False
        '
        'txtRload
        '
        Me.txtRload.AcceptsReturn = True
        Me.txtRload.BackColor = System.Drawing.SystemColors.Window
        Me.txtRload.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRload.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRload.Location = New System.Drawing.Point(36, 44)
        Me.txtRload.MaxLength = 0
        Me.txtRload.Name = "txtRload"
        Me.txtRload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRload.Size = New System.Drawing.Size(47, 20)
        Me.txtRload.TabIndex = 11
        Me.txtRload.Text = "0"
        '
        'cboUnit_Rload
        '
        Me.cboUnit_Rload.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Rload.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Rload.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Rload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnit_Rload.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Rload.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit_Rload.Location = New System.Drawing.Point(89, 43)
        Me.cboUnit_Rload.Name = "cboUnit_Rload"
        Me.cboUnit_Rload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Rload.Size = New System.Drawing.Size(57, 22)
        Me.cboUnit_Rload.TabIndex = 12
        '
        'frmTPF_Electrical_Config
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(476, 408)
        Me.Controls.Add(Me.FrameRload)
        Me.Controls.Add(Me.cmdMeasureToData)
        Me.Controls.Add(Me.FrameElectrodes)
        Me.Controls.Add(Me.FrameVpower)
        Me.Controls.Add(Me.FrameCurrent)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.checkTemperature)
        Me.Controls.Add(Me.FrameLaws)
        Me.Controls.Add(Me.txtToolTip)
        Me.Controls.Add(Me.FrameRcontact)
        Me.Controls.Add(Me.FrameElectricalSetUp)
        Me.Controls.Add(Me._Image_Manip_0)
        Me.Controls.Add(Me.Image_Shown)
        Me.Controls.Add(Me._Image_Manip_1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Electrical_Config"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "73"
        Me.Text = "Electrical method"
        Me.FrameVpower.ResumeLayout(False)
        Me.FrameVpower.PerformLayout()
        Me.FrameCurrent.ResumeLayout(False)
        Me.FrameCurrent.PerformLayout()
        Me.FrameLaws.ResumeLayout(False)
        Me.FrameLaws.PerformLayout()
        CType(Me._Imagelaw_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLaw_shown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Imagelaw_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Imagelaw_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameElectrodes.ResumeLayout(False)
        Me.FrameRcontact.ResumeLayout(False)
        Me.FrameElectricalSetUp.ResumeLayout(False)
        CType(Me._Image_Manip_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image_Shown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Image_Manip_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameRload.ResumeLayout(False)
        Me.FrameRload.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
