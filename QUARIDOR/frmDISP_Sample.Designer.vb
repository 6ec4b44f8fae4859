<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDISP_Sample
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtPerm = New System.Windows.Forms.TextBox()
        Me.cboUnitPerm = New System.Windows.Forms.ComboBox()
        Me.lblPerm = New System.Windows.Forms.Label()
        Me.txtSampleGeometry_2 = New System.Windows.Forms.TextBox()
        Me.txtSampleGeometry_1 = New System.Windows.Forms.TextBox()
        Me.txtSamplePorosity = New System.Windows.Forms.TextBox()
        Me.txtSampleGeometry_0 = New System.Windows.Forms.TextBox()
        Me.txtSampleLength = New System.Windows.Forms.TextBox()
        Me.cboUnitSampleGeometry_0 = New System.Windows.Forms.ComboBox()
        Me.cboUnitLength = New System.Windows.Forms.ComboBox()
        Me.cboUnitPorosity = New System.Windows.Forms.ComboBox()
        Me.cboUnitSampleGeometry_1 = New System.Windows.Forms.ComboBox()
        Me.OptionSampleGeometry_1 = New System.Windows.Forms.RadioButton()
        Me.OptionSampleGeometry_0 = New System.Windows.Forms.RadioButton()
        Me.OptionSampleGeometry_2 = New System.Windows.Forms.RadioButton()
        Me.cboUnitSampleGeometry_2 = New System.Windows.Forms.ComboBox()
        Me.lblPorosity = New System.Windows.Forms.Label()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.lblSampleName = New System.Windows.Forms.Label()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.frameSample = New System.Windows.Forms.GroupBox()
        Me.frameExperiment = New System.Windows.Forms.GroupBox()
        Me.frameInjectionType = New System.Windows.Forms.GroupBox()
        Me.optionCinInf = New System.Windows.Forms.RadioButton()
        Me.optionCinSup = New System.Windows.Forms.RadioButton()
        Me.txt_Re = New System.Windows.Forms.TextBox()
        Me.lbl_Re = New System.Windows.Forms.Label()
        Me.txt_Pe = New System.Windows.Forms.TextBox()
        Me.lbl_Peclet = New System.Windows.Forms.Label()
        Me.txt_Dm = New System.Windows.Forms.TextBox()
        Me.cboUnitDm = New System.Windows.Forms.ComboBox()
        Me.lbl_Dm = New System.Windows.Forms.Label()
        Me.PanelProfilesType = New System.Windows.Forms.Panel()
        Me.lblProfilesType = New System.Windows.Forms.Label()
        Me.optionProfilesConcentration = New System.Windows.Forms.RadioButton()
        Me.optionProfilesFlux = New System.Windows.Forms.RadioButton()
        Me.PanelEffluentType = New System.Windows.Forms.Panel()
        Me.lblEffluentType = New System.Windows.Forms.Label()
        Me.optionEffluentConcentration = New System.Windows.Forms.RadioButton()
        Me.optionEffluentFlux = New System.Windows.Forms.RadioButton()
        Me.txtFlowRate = New System.Windows.Forms.TextBox()
        Me.cboUnitFlowRate = New System.Windows.Forms.ComboBox()
        Me.lblFlowRate = New System.Windows.Forms.Label()
        Me.frameSample.SuspendLayout()
        Me.frameExperiment.SuspendLayout()
        Me.frameInjectionType.SuspendLayout()
        Me.PanelProfilesType.SuspendLayout()
        Me.PanelEffluentType.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPerm
        '
        Me.txtPerm.AcceptsReturn = True
        Me.txtPerm.BackColor = System.Drawing.SystemColors.Window
        Me.txtPerm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPerm.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPerm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPerm.Location = New System.Drawing.Point(92, 196)
        Me.txtPerm.MaxLength = 0
        Me.txtPerm.Name = "txtPerm"
        Me.txtPerm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPerm.Size = New System.Drawing.Size(65, 22)
        Me.txtPerm.TabIndex = 17
        '
        'cboUnitPerm
        '
        Me.cboUnitPerm.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitPerm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitPerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitPerm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitPerm.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitPerm.Location = New System.Drawing.Point(165, 196)
        Me.cboUnitPerm.Name = "cboUnitPerm"
        Me.cboUnitPerm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitPerm.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitPerm.TabIndex = 18
        '
        'lblPerm
        '
        Me.lblPerm.BackColor = System.Drawing.Color.Transparent
        Me.lblPerm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPerm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPerm.Location = New System.Drawing.Point(13, 193)
        Me.lblPerm.Name = "lblPerm"
        Me.lblPerm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPerm.Size = New System.Drawing.Size(81, 30)
        Me.lblPerm.TabIndex = 16
        Me.lblPerm.Text = "permeability (optional)"
        '
        'txtSampleGeometry_2
        '
        Me.txtSampleGeometry_2.AcceptsReturn = True
        Me.txtSampleGeometry_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleGeometry_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleGeometry_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleGeometry_2.Location = New System.Drawing.Point(92, 136)
        Me.txtSampleGeometry_2.MaxLength = 0
        Me.txtSampleGeometry_2.Name = "txtSampleGeometry_2"
        Me.txtSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleGeometry_2.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleGeometry_2.TabIndex = 11
        '
        'txtSampleGeometry_1
        '
        Me.txtSampleGeometry_1.AcceptsReturn = True
        Me.txtSampleGeometry_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleGeometry_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleGeometry_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleGeometry_1.Location = New System.Drawing.Point(92, 112)
        Me.txtSampleGeometry_1.MaxLength = 0
        Me.txtSampleGeometry_1.Name = "txtSampleGeometry_1"
        Me.txtSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleGeometry_1.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleGeometry_1.TabIndex = 8
        '
        'txtSamplePorosity
        '
        Me.txtSamplePorosity.AcceptsReturn = True
        Me.txtSamplePorosity.BackColor = System.Drawing.SystemColors.Window
        Me.txtSamplePorosity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSamplePorosity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSamplePorosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSamplePorosity.Location = New System.Drawing.Point(92, 168)
        Me.txtSamplePorosity.MaxLength = 0
        Me.txtSamplePorosity.Name = "txtSamplePorosity"
        Me.txtSamplePorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSamplePorosity.Size = New System.Drawing.Size(65, 22)
        Me.txtSamplePorosity.TabIndex = 14
        '
        'txtSampleGeometry_0
        '
        Me.txtSampleGeometry_0.AcceptsReturn = True
        Me.txtSampleGeometry_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleGeometry_0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleGeometry_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleGeometry_0.Location = New System.Drawing.Point(92, 88)
        Me.txtSampleGeometry_0.MaxLength = 0
        Me.txtSampleGeometry_0.Name = "txtSampleGeometry_0"
        Me.txtSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleGeometry_0.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleGeometry_0.TabIndex = 5
        '
        'txtSampleLength
        '
        Me.txtSampleLength.AcceptsReturn = True
        Me.txtSampleLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSampleLength.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampleLength.Location = New System.Drawing.Point(92, 56)
        Me.txtSampleLength.MaxLength = 0
        Me.txtSampleLength.Name = "txtSampleLength"
        Me.txtSampleLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSampleLength.Size = New System.Drawing.Size(65, 22)
        Me.txtSampleLength.TabIndex = 2
        '
        'cboUnitSampleGeometry_0
        '
        Me.cboUnitSampleGeometry_0.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitSampleGeometry_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitSampleGeometry_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitSampleGeometry_0.Items.AddRange(New Object() {"cm", "m", "inch", "foot"})
        Me.cboUnitSampleGeometry_0.Location = New System.Drawing.Point(165, 88)
        Me.cboUnitSampleGeometry_0.Name = "cboUnitSampleGeometry_0"
        Me.cboUnitSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitSampleGeometry_0.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitSampleGeometry_0.TabIndex = 6
        '
        'cboUnitLength
        '
        Me.cboUnitLength.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitLength.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitLength.Location = New System.Drawing.Point(165, 56)
        Me.cboUnitLength.Name = "cboUnitLength"
        Me.cboUnitLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitLength.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitLength.TabIndex = 3
        '
        'cboUnitPorosity
        '
        Me.cboUnitPorosity.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitPorosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitPorosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitPorosity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitPorosity.Items.AddRange(New Object() {"0.00", "%"})
        Me.cboUnitPorosity.Location = New System.Drawing.Point(165, 168)
        Me.cboUnitPorosity.Name = "cboUnitPorosity"
        Me.cboUnitPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitPorosity.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitPorosity.TabIndex = 15
        '
        'cboUnitSampleGeometry_1
        '
        Me.cboUnitSampleGeometry_1.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitSampleGeometry_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitSampleGeometry_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitSampleGeometry_1.Items.AddRange(New Object() {"cm2", "m2", "inch2", "foot2"})
        Me.cboUnitSampleGeometry_1.Location = New System.Drawing.Point(165, 112)
        Me.cboUnitSampleGeometry_1.Name = "cboUnitSampleGeometry_1"
        Me.cboUnitSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitSampleGeometry_1.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitSampleGeometry_1.TabIndex = 9
        '
        'OptionSampleGeometry_1
        '
        Me.OptionSampleGeometry_1.BackColor = System.Drawing.SystemColors.Control
        Me.OptionSampleGeometry_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionSampleGeometry_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionSampleGeometry_1.Location = New System.Drawing.Point(8, 112)
        Me.OptionSampleGeometry_1.Name = "OptionSampleGeometry_1"
        Me.OptionSampleGeometry_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionSampleGeometry_1.Size = New System.Drawing.Size(73, 25)
        Me.OptionSampleGeometry_1.TabIndex = 7
        Me.OptionSampleGeometry_1.TabStop = True
        Me.OptionSampleGeometry_1.Text = "Section"
        Me.OptionSampleGeometry_1.UseVisualStyleBackColor = False
        '
        'OptionSampleGeometry_0
        '
        Me.OptionSampleGeometry_0.BackColor = System.Drawing.SystemColors.Control
        Me.OptionSampleGeometry_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionSampleGeometry_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionSampleGeometry_0.Location = New System.Drawing.Point(8, 88)
        Me.OptionSampleGeometry_0.Name = "OptionSampleGeometry_0"
        Me.OptionSampleGeometry_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionSampleGeometry_0.Size = New System.Drawing.Size(73, 25)
        Me.OptionSampleGeometry_0.TabIndex = 4
        Me.OptionSampleGeometry_0.TabStop = True
        Me.OptionSampleGeometry_0.Text = "diameter"
        Me.OptionSampleGeometry_0.UseVisualStyleBackColor = False
        '
        'OptionSampleGeometry_2
        '
        Me.OptionSampleGeometry_2.BackColor = System.Drawing.SystemColors.Control
        Me.OptionSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionSampleGeometry_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionSampleGeometry_2.Location = New System.Drawing.Point(8, 136)
        Me.OptionSampleGeometry_2.Name = "OptionSampleGeometry_2"
        Me.OptionSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionSampleGeometry_2.Size = New System.Drawing.Size(73, 25)
        Me.OptionSampleGeometry_2.TabIndex = 10
        Me.OptionSampleGeometry_2.TabStop = True
        Me.OptionSampleGeometry_2.Text = "PoreVol"
        Me.OptionSampleGeometry_2.UseVisualStyleBackColor = False
        '
        'cboUnitSampleGeometry_2
        '
        Me.cboUnitSampleGeometry_2.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitSampleGeometry_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitSampleGeometry_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitSampleGeometry_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitSampleGeometry_2.Items.AddRange(New Object() {"cm3", "m3", "inch3", "foot3"})
        Me.cboUnitSampleGeometry_2.Location = New System.Drawing.Point(165, 136)
        Me.cboUnitSampleGeometry_2.Name = "cboUnitSampleGeometry_2"
        Me.cboUnitSampleGeometry_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitSampleGeometry_2.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitSampleGeometry_2.TabIndex = 12
        '
        'lblPorosity
        '
        Me.lblPorosity.BackColor = System.Drawing.Color.Transparent
        Me.lblPorosity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPorosity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPorosity.Location = New System.Drawing.Point(20, 168)
        Me.lblPorosity.Name = "lblPorosity"
        Me.lblPorosity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPorosity.Size = New System.Drawing.Size(81, 16)
        Me.lblPorosity.TabIndex = 13
        Me.lblPorosity.Text = "porosity"
        '
        'lblLength
        '
        Me.lblLength.BackColor = System.Drawing.Color.Transparent
        Me.lblLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLength.Location = New System.Drawing.Point(30, 56)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLength.Size = New System.Drawing.Size(37, 17)
        Me.lblLength.TabIndex = 1
        Me.lblLength.Text = "length"
        '
        'lblSampleName
        '
        Me.lblSampleName.BackColor = System.Drawing.Color.Transparent
        Me.lblSampleName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSampleName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSampleName.Location = New System.Drawing.Point(8, 26)
        Me.lblSampleName.Name = "lblSampleName"
        Me.lblSampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSampleName.Size = New System.Drawing.Size(217, 17)
        Me.lblSampleName.TabIndex = 0
        Me.lblSampleName.Text = "name"
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(282, 24)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidate.TabIndex = 1
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frameSample
        '
        Me.frameSample.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.frameSample.Controls.Add(Me.txtPerm)
        Me.frameSample.Controls.Add(Me.cboUnitPerm)
        Me.frameSample.Controls.Add(Me.lblPerm)
        Me.frameSample.Controls.Add(Me.txtSampleGeometry_2)
        Me.frameSample.Controls.Add(Me.txtSampleGeometry_1)
        Me.frameSample.Controls.Add(Me.txtSamplePorosity)
        Me.frameSample.Controls.Add(Me.txtSampleGeometry_0)
        Me.frameSample.Controls.Add(Me.txtSampleLength)
        Me.frameSample.Controls.Add(Me.cboUnitSampleGeometry_0)
        Me.frameSample.Controls.Add(Me.cboUnitLength)
        Me.frameSample.Controls.Add(Me.cboUnitPorosity)
        Me.frameSample.Controls.Add(Me.cboUnitSampleGeometry_1)
        Me.frameSample.Controls.Add(Me.OptionSampleGeometry_1)
        Me.frameSample.Controls.Add(Me.OptionSampleGeometry_0)
        Me.frameSample.Controls.Add(Me.OptionSampleGeometry_2)
        Me.frameSample.Controls.Add(Me.cboUnitSampleGeometry_2)
        Me.frameSample.Controls.Add(Me.lblPorosity)
        Me.frameSample.Controls.Add(Me.lblLength)
        Me.frameSample.Controls.Add(Me.lblSampleName)
        Me.frameSample.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameSample.Location = New System.Drawing.Point(8, 6)
        Me.frameSample.Name = "frameSample"
        Me.frameSample.Padding = New System.Windows.Forms.Padding(0)
        Me.frameSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameSample.Size = New System.Drawing.Size(249, 226)
        Me.frameSample.TabIndex = 0
        Me.frameSample.TabStop = False
        Me.frameSample.Text = "sample"
        '
        'frameExperiment
        '
        Me.frameExperiment.Controls.Add(Me.frameInjectionType)
        Me.frameExperiment.Controls.Add(Me.txt_Re)
        Me.frameExperiment.Controls.Add(Me.lbl_Re)
        Me.frameExperiment.Controls.Add(Me.txt_Pe)
        Me.frameExperiment.Controls.Add(Me.lbl_Peclet)
        Me.frameExperiment.Controls.Add(Me.txt_Dm)
        Me.frameExperiment.Controls.Add(Me.cboUnitDm)
        Me.frameExperiment.Controls.Add(Me.lbl_Dm)
        Me.frameExperiment.Controls.Add(Me.PanelProfilesType)
        Me.frameExperiment.Controls.Add(Me.PanelEffluentType)
        Me.frameExperiment.Controls.Add(Me.txtFlowRate)
        Me.frameExperiment.Controls.Add(Me.cboUnitFlowRate)
        Me.frameExperiment.Controls.Add(Me.lblFlowRate)
        Me.frameExperiment.Location = New System.Drawing.Point(8, 238)
        Me.frameExperiment.Name = "frameExperiment"
        Me.frameExperiment.Size = New System.Drawing.Size(249, 254)
        Me.frameExperiment.TabIndex = 2
        Me.frameExperiment.TabStop = False
        Me.frameExperiment.Text = "experiment"
        '
        'frameInjectionType
        '
        Me.frameInjectionType.Controls.Add(Me.optionCinInf)
        Me.frameInjectionType.Controls.Add(Me.optionCinSup)
        Me.frameInjectionType.Location = New System.Drawing.Point(0, 18)
        Me.frameInjectionType.Name = "frameInjectionType"
        Me.frameInjectionType.Size = New System.Drawing.Size(244, 35)
        Me.frameInjectionType.TabIndex = 16
        Me.frameInjectionType.TabStop = False
        '
        'optionCinInf
        '
        Me.optionCinInf.AutoSize = True
        Me.optionCinInf.Location = New System.Drawing.Point(151, 12)
        Me.optionCinInf.Name = "optionCinInf"
        Me.optionCinInf.Size = New System.Drawing.Size(92, 17)
        Me.optionCinInf.TabIndex = 11
        Me.optionCinInf.TabStop = True
        Me.optionCinInf.Text = "C_inj < C_disp"
        Me.optionCinInf.UseVisualStyleBackColor = True
        '
        'optionCinSup
        '
        Me.optionCinSup.AutoSize = True
        Me.optionCinSup.Location = New System.Drawing.Point(6, 12)
        Me.optionCinSup.Name = "optionCinSup"
        Me.optionCinSup.Size = New System.Drawing.Size(145, 17)
        Me.optionCinSup.TabIndex = 10
        Me.optionCinSup.TabStop = True
        Me.optionCinSup.Text = "C_injected > C_displaced"
        Me.optionCinSup.UseVisualStyleBackColor = True
        '
        'txt_Re
        '
        Me.txt_Re.AcceptsReturn = True
        Me.txt_Re.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Re.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Re.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Re.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Re.Location = New System.Drawing.Point(166, 120)
        Me.txt_Re.MaxLength = 0
        Me.txt_Re.Name = "txt_Re"
        Me.txt_Re.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Re.Size = New System.Drawing.Size(55, 22)
        Me.txt_Re.TabIndex = 15
        '
        'lbl_Re
        '
        Me.lbl_Re.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Re.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Re.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Re.Location = New System.Drawing.Point(140, 124)
        Me.lbl_Re.Name = "lbl_Re"
        Me.lbl_Re.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Re.Size = New System.Drawing.Size(35, 18)
        Me.lbl_Re.TabIndex = 14
        Me.lbl_Re.Text = "Re"
        '
        'txt_Pe
        '
        Me.txt_Pe.AcceptsReturn = True
        Me.txt_Pe.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Pe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Pe.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Pe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Pe.Location = New System.Drawing.Point(39, 120)
        Me.txt_Pe.MaxLength = 0
        Me.txt_Pe.Name = "txt_Pe"
        Me.txt_Pe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Pe.Size = New System.Drawing.Size(55, 22)
        Me.txt_Pe.TabIndex = 13
        '
        'lbl_Peclet
        '
        Me.lbl_Peclet.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Peclet.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Peclet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Peclet.Location = New System.Drawing.Point(13, 124)
        Me.lbl_Peclet.Name = "lbl_Peclet"
        Me.lbl_Peclet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Peclet.Size = New System.Drawing.Size(35, 18)
        Me.lbl_Peclet.TabIndex = 12
        Me.lbl_Peclet.Text = "Pe"
        '
        'txt_Dm
        '
        Me.txt_Dm.AcceptsReturn = True
        Me.txt_Dm.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Dm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Dm.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Dm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Dm.Location = New System.Drawing.Point(103, 87)
        Me.txt_Dm.MaxLength = 0
        Me.txt_Dm.Name = "txt_Dm"
        Me.txt_Dm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Dm.Size = New System.Drawing.Size(55, 22)
        Me.txt_Dm.TabIndex = 10
        '
        'cboUnitDm
        '
        Me.cboUnitDm.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitDm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitDm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitDm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitDm.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitDm.Location = New System.Drawing.Point(166, 87)
        Me.cboUnitDm.Name = "cboUnitDm"
        Me.cboUnitDm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitDm.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitDm.TabIndex = 11
        '
        'lbl_Dm
        '
        Me.lbl_Dm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Dm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Dm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Dm.Location = New System.Drawing.Point(2, 87)
        Me.lbl_Dm.Name = "lbl_Dm"
        Me.lbl_Dm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Dm.Size = New System.Drawing.Size(98, 17)
        Me.lbl_Dm.TabIndex = 9
        Me.lbl_Dm.Text = "diffusion coefficient"
        '
        'PanelProfilesType
        '
        Me.PanelProfilesType.BackColor = System.Drawing.Color.Transparent
        Me.PanelProfilesType.Controls.Add(Me.lblProfilesType)
        Me.PanelProfilesType.Controls.Add(Me.optionProfilesConcentration)
        Me.PanelProfilesType.Controls.Add(Me.optionProfilesFlux)
        Me.PanelProfilesType.Location = New System.Drawing.Point(6, 208)
        Me.PanelProfilesType.Name = "PanelProfilesType"
        Me.PanelProfilesType.Size = New System.Drawing.Size(239, 30)
        Me.PanelProfilesType.TabIndex = 8
        '
        'lblProfilesType
        '
        Me.lblProfilesType.BackColor = System.Drawing.Color.Transparent
        Me.lblProfilesType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProfilesType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProfilesType.Location = New System.Drawing.Point(3, 6)
        Me.lblProfilesType.Name = "lblProfilesType"
        Me.lblProfilesType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProfilesType.Size = New System.Drawing.Size(70, 17)
        Me.lblProfilesType.TabIndex = 10
        Me.lblProfilesType.Text = "Profiles type:"
        '
        'optionProfilesConcentration
        '
        Me.optionProfilesConcentration.AutoSize = True
        Me.optionProfilesConcentration.Location = New System.Drawing.Point(145, 6)
        Me.optionProfilesConcentration.Name = "optionProfilesConcentration"
        Me.optionProfilesConcentration.Size = New System.Drawing.Size(91, 17)
        Me.optionProfilesConcentration.TabIndex = 9
        Me.optionProfilesConcentration.TabStop = True
        Me.optionProfilesConcentration.Text = "Concentration"
        Me.optionProfilesConcentration.UseVisualStyleBackColor = True
        '
        'optionProfilesFlux
        '
        Me.optionProfilesFlux.AutoSize = True
        Me.optionProfilesFlux.Location = New System.Drawing.Point(85, 6)
        Me.optionProfilesFlux.Name = "optionProfilesFlux"
        Me.optionProfilesFlux.Size = New System.Drawing.Size(44, 17)
        Me.optionProfilesFlux.TabIndex = 8
        Me.optionProfilesFlux.TabStop = True
        Me.optionProfilesFlux.Text = "Flux"
        Me.optionProfilesFlux.UseVisualStyleBackColor = True
        '
        'PanelEffluentType
        '
        Me.PanelEffluentType.BackColor = System.Drawing.Color.Transparent
        Me.PanelEffluentType.Controls.Add(Me.lblEffluentType)
        Me.PanelEffluentType.Controls.Add(Me.optionEffluentConcentration)
        Me.PanelEffluentType.Controls.Add(Me.optionEffluentFlux)
        Me.PanelEffluentType.Location = New System.Drawing.Point(5, 172)
        Me.PanelEffluentType.Name = "PanelEffluentType"
        Me.PanelEffluentType.Size = New System.Drawing.Size(239, 30)
        Me.PanelEffluentType.TabIndex = 7
        '
        'lblEffluentType
        '
        Me.lblEffluentType.BackColor = System.Drawing.Color.Transparent
        Me.lblEffluentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEffluentType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEffluentType.Location = New System.Drawing.Point(3, 6)
        Me.lblEffluentType.Name = "lblEffluentType"
        Me.lblEffluentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEffluentType.Size = New System.Drawing.Size(70, 17)
        Me.lblEffluentType.TabIndex = 10
        Me.lblEffluentType.Text = "Effluent type:"
        '
        'optionEffluentConcentration
        '
        Me.optionEffluentConcentration.AutoSize = True
        Me.optionEffluentConcentration.Location = New System.Drawing.Point(145, 6)
        Me.optionEffluentConcentration.Name = "optionEffluentConcentration"
        Me.optionEffluentConcentration.Size = New System.Drawing.Size(91, 17)
        Me.optionEffluentConcentration.TabIndex = 9
        Me.optionEffluentConcentration.TabStop = True
        Me.optionEffluentConcentration.Text = "Concentration"
        Me.optionEffluentConcentration.UseVisualStyleBackColor = True
        '
        'optionEffluentFlux
        '
        Me.optionEffluentFlux.AutoSize = True
        Me.optionEffluentFlux.Location = New System.Drawing.Point(85, 6)
        Me.optionEffluentFlux.Name = "optionEffluentFlux"
        Me.optionEffluentFlux.Size = New System.Drawing.Size(44, 17)
        Me.optionEffluentFlux.TabIndex = 8
        Me.optionEffluentFlux.TabStop = True
        Me.optionEffluentFlux.Text = "Flux"
        Me.optionEffluentFlux.UseVisualStyleBackColor = True
        '
        'txtFlowRate
        '
        Me.txtFlowRate.AcceptsReturn = True
        Me.txtFlowRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtFlowRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFlowRate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlowRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFlowRate.Location = New System.Drawing.Point(103, 59)
        Me.txtFlowRate.MaxLength = 0
        Me.txtFlowRate.Name = "txtFlowRate"
        Me.txtFlowRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFlowRate.Size = New System.Drawing.Size(55, 22)
        Me.txtFlowRate.TabIndex = 5
        '
        'cboUnitFlowRate
        '
        Me.cboUnitFlowRate.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnitFlowRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnitFlowRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnitFlowRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnitFlowRate.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnitFlowRate.Location = New System.Drawing.Point(166, 59)
        Me.cboUnitFlowRate.Name = "cboUnitFlowRate"
        Me.cboUnitFlowRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnitFlowRate.Size = New System.Drawing.Size(73, 21)
        Me.cboUnitFlowRate.TabIndex = 6
        '
        'lblFlowRate
        '
        Me.lblFlowRate.BackColor = System.Drawing.Color.Transparent
        Me.lblFlowRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFlowRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFlowRate.Location = New System.Drawing.Point(31, 59)
        Me.lblFlowRate.Name = "lblFlowRate"
        Me.lblFlowRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFlowRate.Size = New System.Drawing.Size(48, 17)
        Me.lblFlowRate.TabIndex = 4
        Me.lblFlowRate.Text = "flow rate"
        '
        'frmDISP_Sample
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(385, 497)
        Me.Controls.Add(Me.frameExperiment)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.frameSample)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDISP_Sample"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "73"
        Me.Text = "Sample - Experiment"
        Me.frameSample.ResumeLayout(False)
        Me.frameSample.PerformLayout()
        Me.frameExperiment.ResumeLayout(False)
        Me.frameExperiment.PerformLayout()
        Me.frameInjectionType.ResumeLayout(False)
        Me.frameInjectionType.PerformLayout()
        Me.PanelProfilesType.ResumeLayout(False)
        Me.PanelProfilesType.PerformLayout()
        Me.PanelEffluentType.ResumeLayout(False)
        Me.PanelEffluentType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtSampleGeometry_2 As System.Windows.Forms.TextBox
    Public WithEvents txtSampleGeometry_1 As System.Windows.Forms.TextBox
    Public WithEvents txtSamplePorosity As System.Windows.Forms.TextBox
    Public WithEvents txtSampleGeometry_0 As System.Windows.Forms.TextBox
    Public WithEvents txtSampleLength As System.Windows.Forms.TextBox
    Public WithEvents cboUnitSampleGeometry_0 As System.Windows.Forms.ComboBox
    Public WithEvents cboUnitLength As System.Windows.Forms.ComboBox
    Public WithEvents cboUnitPorosity As System.Windows.Forms.ComboBox
    Public WithEvents cboUnitSampleGeometry_1 As System.Windows.Forms.ComboBox
    Public WithEvents OptionSampleGeometry_1 As System.Windows.Forms.RadioButton
    Public WithEvents OptionSampleGeometry_0 As System.Windows.Forms.RadioButton
    Public WithEvents OptionSampleGeometry_2 As System.Windows.Forms.RadioButton
    Public WithEvents cboUnitSampleGeometry_2 As System.Windows.Forms.ComboBox
    Public WithEvents lblPorosity As System.Windows.Forms.Label
    Public WithEvents lblLength As System.Windows.Forms.Label
    Public WithEvents lblSampleName As System.Windows.Forms.Label
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents txtPerm As System.Windows.Forms.TextBox
    Public WithEvents cboUnitPerm As System.Windows.Forms.ComboBox
    Public WithEvents lblPerm As System.Windows.Forms.Label
    Public WithEvents frameSample As System.Windows.Forms.GroupBox
    Friend WithEvents frameExperiment As System.Windows.Forms.GroupBox
    Public WithEvents txtFlowRate As System.Windows.Forms.TextBox
    Public WithEvents cboUnitFlowRate As System.Windows.Forms.ComboBox
    Public WithEvents lblFlowRate As System.Windows.Forms.Label
    Private WithEvents optionEffluentConcentration As System.Windows.Forms.RadioButton
    Private WithEvents optionEffluentFlux As System.Windows.Forms.RadioButton
    Private WithEvents PanelProfilesType As System.Windows.Forms.Panel
    Public WithEvents lblProfilesType As System.Windows.Forms.Label
    Private WithEvents optionProfilesConcentration As System.Windows.Forms.RadioButton
    Private WithEvents optionProfilesFlux As System.Windows.Forms.RadioButton
    Private WithEvents PanelEffluentType As System.Windows.Forms.Panel
    Public WithEvents lblEffluentType As System.Windows.Forms.Label
    Public WithEvents txt_Dm As System.Windows.Forms.TextBox
    Public WithEvents cboUnitDm As System.Windows.Forms.ComboBox
    Public WithEvents lbl_Dm As System.Windows.Forms.Label
    Public WithEvents txt_Re As System.Windows.Forms.TextBox
    Public WithEvents lbl_Re As System.Windows.Forms.Label
    Public WithEvents txt_Pe As System.Windows.Forms.TextBox
    Public WithEvents lbl_Peclet As System.Windows.Forms.Label
    Friend WithEvents frameInjectionType As System.Windows.Forms.GroupBox
    Private WithEvents optionCinInf As System.Windows.Forms.RadioButton
    Private WithEvents optionCinSup As System.Windows.Forms.RadioButton
End Class
