<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Correction_QVol
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = frmGEN_Main
		Call frmGEN_Main.Show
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
	Public WithEvents txtCorInlet_LagTime As System.Windows.Forms.TextBox
	Public WithEvents cboCorInlet_LagTime_Unit As System.Windows.Forms.ComboBox
	Public WithEvents cboCorInlet_DeadVolume_Unit As System.Windows.Forms.ComboBox
	Public WithEvents txtCorInlet_DeadVolume As System.Windows.Forms.TextBox
	Public WithEvents txtCorOutlet_LagTime As System.Windows.Forms.TextBox
	Public WithEvents cboCorOutlet_LagTime_Unit As System.Windows.Forms.ComboBox
    Public WithEvents cmdCorrection_Volume As System.Windows.Forms.Button
    Public WithEvents cboInitialFluid_outlet As System.Windows.Forms.ComboBox
    Public WithEvents txtCorOutlet_DeadVolume As System.Windows.Forms.TextBox
    Public WithEvents cboCoroutlet_DeadVolume_Unit As System.Windows.Forms.ComboBox
    Public WithEvents txtCor_nbpoints As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents labelCorrectionDone_Outlet As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents frameCorVolume As System.Windows.Forms.GroupBox
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents labelCorrectionDone_Inlet As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtCorInlet_LagTime = New System.Windows.Forms.TextBox
        Me.cboCorInlet_LagTime_Unit = New System.Windows.Forms.ComboBox
        Me.cboCorInlet_DeadVolume_Unit = New System.Windows.Forms.ComboBox
        Me.txtCorInlet_DeadVolume = New System.Windows.Forms.TextBox
        Me.frameCorVolume = New System.Windows.Forms.GroupBox
        Me.cmdReset = New System.Windows.Forms.Button
        Me.txtCorOutlet_LagTime = New System.Windows.Forms.TextBox
        Me.cboCorOutlet_LagTime_Unit = New System.Windows.Forms.ComboBox
        Me.cmdCorrection_Volume = New System.Windows.Forms.Button
        Me.cboInitialFluid_outlet = New System.Windows.Forms.ComboBox
        Me.txtCorOutlet_DeadVolume = New System.Windows.Forms.TextBox
        Me.cboCoroutlet_DeadVolume_Unit = New System.Windows.Forms.ComboBox
        Me.txtCor_nbpoints = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.labelCorrectionDone_Outlet = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmdvalidate = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.labelCorrectionDone_Inlet = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.frameCorVolume.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCorInlet_LagTime
        '
        Me.txtCorInlet_LagTime.AcceptsReturn = True
        Me.txtCorInlet_LagTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorInlet_LagTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorInlet_LagTime.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorInlet_LagTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorInlet_LagTime.Location = New System.Drawing.Point(380, 96)
        Me.txtCorInlet_LagTime.MaxLength = 0
        Me.txtCorInlet_LagTime.Name = "txtCorInlet_LagTime"
        Me.txtCorInlet_LagTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorInlet_LagTime.Size = New System.Drawing.Size(65, 22)
        Me.txtCorInlet_LagTime.TabIndex = 6
        Me.txtCorInlet_LagTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboCorInlet_LagTime_Unit
        '
        Me.cboCorInlet_LagTime_Unit.BackColor = System.Drawing.SystemColors.Window
        Me.cboCorInlet_LagTime_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCorInlet_LagTime_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCorInlet_LagTime_Unit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCorInlet_LagTime_Unit.Items.AddRange(New Object() {"cm3", "m3", "inch3", "foot3"})
        Me.cboCorInlet_LagTime_Unit.Location = New System.Drawing.Point(452, 96)
        Me.cboCorInlet_LagTime_Unit.Name = "cboCorInlet_LagTime_Unit"
        Me.cboCorInlet_LagTime_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCorInlet_LagTime_Unit.Size = New System.Drawing.Size(65, 21)
        Me.cboCorInlet_LagTime_Unit.TabIndex = 7
        '
        'cboCorInlet_DeadVolume_Unit
        '
        Me.cboCorInlet_DeadVolume_Unit.BackColor = System.Drawing.SystemColors.Window
        Me.cboCorInlet_DeadVolume_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCorInlet_DeadVolume_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCorInlet_DeadVolume_Unit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCorInlet_DeadVolume_Unit.Items.AddRange(New Object() {"cm3", "m3", "inch3", "foot3"})
        Me.cboCorInlet_DeadVolume_Unit.Location = New System.Drawing.Point(452, 72)
        Me.cboCorInlet_DeadVolume_Unit.Name = "cboCorInlet_DeadVolume_Unit"
        Me.cboCorInlet_DeadVolume_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCorInlet_DeadVolume_Unit.Size = New System.Drawing.Size(65, 21)
        Me.cboCorInlet_DeadVolume_Unit.TabIndex = 4
        '
        'txtCorInlet_DeadVolume
        '
        Me.txtCorInlet_DeadVolume.AcceptsReturn = True
        Me.txtCorInlet_DeadVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorInlet_DeadVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorInlet_DeadVolume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorInlet_DeadVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorInlet_DeadVolume.Location = New System.Drawing.Point(380, 72)
        Me.txtCorInlet_DeadVolume.MaxLength = 0
        Me.txtCorInlet_DeadVolume.Name = "txtCorInlet_DeadVolume"
        Me.txtCorInlet_DeadVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorInlet_DeadVolume.Size = New System.Drawing.Size(65, 22)
        Me.txtCorInlet_DeadVolume.TabIndex = 3
        Me.txtCorInlet_DeadVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frameCorVolume
        '
        Me.frameCorVolume.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.frameCorVolume.Controls.Add(Me.cmdReset)
        Me.frameCorVolume.Controls.Add(Me.txtCorOutlet_LagTime)
        Me.frameCorVolume.Controls.Add(Me.cboCorOutlet_LagTime_Unit)
        Me.frameCorVolume.Controls.Add(Me.cmdCorrection_Volume)
        Me.frameCorVolume.Controls.Add(Me.cboInitialFluid_outlet)
        Me.frameCorVolume.Controls.Add(Me.txtCorOutlet_DeadVolume)
        Me.frameCorVolume.Controls.Add(Me.cboCoroutlet_DeadVolume_Unit)
        Me.frameCorVolume.Controls.Add(Me.txtCor_nbpoints)
        Me.frameCorVolume.Controls.Add(Me.Label6)
        Me.frameCorVolume.Controls.Add(Me.labelCorrectionDone_Outlet)
        Me.frameCorVolume.Controls.Add(Me.Label4)
        Me.frameCorVolume.Controls.Add(Me.Label2)
        Me.frameCorVolume.Controls.Add(Me.Label3)
        Me.frameCorVolume.Controls.Add(Me.Label9)
        Me.frameCorVolume.Controls.Add(Me.Label11)
        Me.frameCorVolume.ForeColor = System.Drawing.Color.Black
        Me.frameCorVolume.Location = New System.Drawing.Point(8, 8)
        Me.frameCorVolume.Name = "frameCorVolume"
        Me.frameCorVolume.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCorVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCorVolume.Size = New System.Drawing.Size(241, 281)
        Me.frameCorVolume.TabIndex = 0
        Me.frameCorVolume.TabStop = False
        Me.frameCorVolume.Text = "lag times for fluids"
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(144, 222)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(85, 25)
        Me.cmdReset.TabIndex = 14
        Me.cmdReset.Text = "reset to 0"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'txtCorOutlet_LagTime
        '
        Me.txtCorOutlet_LagTime.AcceptsReturn = True
        Me.txtCorOutlet_LagTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorOutlet_LagTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorOutlet_LagTime.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorOutlet_LagTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorOutlet_LagTime.Location = New System.Drawing.Point(92, 116)
        Me.txtCorOutlet_LagTime.MaxLength = 0
        Me.txtCorOutlet_LagTime.Name = "txtCorOutlet_LagTime"
        Me.txtCorOutlet_LagTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorOutlet_LagTime.Size = New System.Drawing.Size(65, 22)
        Me.txtCorOutlet_LagTime.TabIndex = 7
        Me.txtCorOutlet_LagTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboCorOutlet_LagTime_Unit
        '
        Me.cboCorOutlet_LagTime_Unit.BackColor = System.Drawing.SystemColors.Window
        Me.cboCorOutlet_LagTime_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCorOutlet_LagTime_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCorOutlet_LagTime_Unit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCorOutlet_LagTime_Unit.Items.AddRange(New Object() {"cm3", "m3", "inch3", "foot3"})
        Me.cboCorOutlet_LagTime_Unit.Location = New System.Drawing.Point(164, 116)
        Me.cboCorOutlet_LagTime_Unit.Name = "cboCorOutlet_LagTime_Unit"
        Me.cboCorOutlet_LagTime_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCorOutlet_LagTime_Unit.Size = New System.Drawing.Size(65, 21)
        Me.cboCorOutlet_LagTime_Unit.TabIndex = 8
        '
        'cmdCorrection_Volume
        '
        Me.cmdCorrection_Volume.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorrection_Volume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorrection_Volume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorrection_Volume.Location = New System.Drawing.Point(15, 222)
        Me.cmdCorrection_Volume.Name = "cmdCorrection_Volume"
        Me.cmdCorrection_Volume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorrection_Volume.Size = New System.Drawing.Size(81, 25)
        Me.cmdCorrection_Volume.TabIndex = 13
        Me.cmdCorrection_Volume.Text = "calculate"
        Me.cmdCorrection_Volume.UseVisualStyleBackColor = False
        '
        'cboInitialFluid_outlet
        '
        Me.cboInitialFluid_outlet.BackColor = System.Drawing.SystemColors.Window
        Me.cboInitialFluid_outlet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInitialFluid_outlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInitialFluid_outlet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboInitialFluid_outlet.Items.AddRange(New Object() {"ref fluid", "nonref fluid"})
        Me.cboInitialFluid_outlet.Location = New System.Drawing.Point(132, 84)
        Me.cboInitialFluid_outlet.Name = "cboInitialFluid_outlet"
        Me.cboInitialFluid_outlet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInitialFluid_outlet.Size = New System.Drawing.Size(97, 21)
        Me.cboInitialFluid_outlet.TabIndex = 5
        '
        'txtCorOutlet_DeadVolume
        '
        Me.txtCorOutlet_DeadVolume.AcceptsReturn = True
        Me.txtCorOutlet_DeadVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorOutlet_DeadVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorOutlet_DeadVolume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorOutlet_DeadVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorOutlet_DeadVolume.Location = New System.Drawing.Point(92, 52)
        Me.txtCorOutlet_DeadVolume.MaxLength = 0
        Me.txtCorOutlet_DeadVolume.Name = "txtCorOutlet_DeadVolume"
        Me.txtCorOutlet_DeadVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorOutlet_DeadVolume.Size = New System.Drawing.Size(65, 22)
        Me.txtCorOutlet_DeadVolume.TabIndex = 2
        Me.txtCorOutlet_DeadVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboCoroutlet_DeadVolume_Unit
        '
        Me.cboCoroutlet_DeadVolume_Unit.BackColor = System.Drawing.SystemColors.Window
        Me.cboCoroutlet_DeadVolume_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCoroutlet_DeadVolume_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCoroutlet_DeadVolume_Unit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCoroutlet_DeadVolume_Unit.Items.AddRange(New Object() {"cm3", "m3", "inch3", "foot3"})
        Me.cboCoroutlet_DeadVolume_Unit.Location = New System.Drawing.Point(164, 52)
        Me.cboCoroutlet_DeadVolume_Unit.Name = "cboCoroutlet_DeadVolume_Unit"
        Me.cboCoroutlet_DeadVolume_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCoroutlet_DeadVolume_Unit.Size = New System.Drawing.Size(65, 21)
        Me.cboCoroutlet_DeadVolume_Unit.TabIndex = 3
        '
        'txtCor_nbpoints
        '
        Me.txtCor_nbpoints.AcceptsReturn = True
        Me.txtCor_nbpoints.BackColor = System.Drawing.SystemColors.Window
        Me.txtCor_nbpoints.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCor_nbpoints.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCor_nbpoints.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCor_nbpoints.Location = New System.Drawing.Point(164, 184)
        Me.txtCor_nbpoints.MaxLength = 0
        Me.txtCor_nbpoints.Name = "txtCor_nbpoints"
        Me.txtCor_nbpoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCor_nbpoints.Size = New System.Drawing.Size(65, 22)
        Me.txtCor_nbpoints.TabIndex = 12
        Me.txtCor_nbpoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(100, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(89, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "correction done :"
        '
        'labelCorrectionDone_Outlet
        '
        Me.labelCorrectionDone_Outlet.BackColor = System.Drawing.SystemColors.Control
        Me.labelCorrectionDone_Outlet.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelCorrectionDone_Outlet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelCorrectionDone_Outlet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelCorrectionDone_Outlet.Location = New System.Drawing.Point(196, 148)
        Me.labelCorrectionDone_Outlet.Name = "labelCorrectionDone_Outlet"
        Me.labelCorrectionDone_Outlet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelCorrectionDone_Outlet.Size = New System.Drawing.Size(33, 17)
        Me.labelCorrectionDone_Outlet.TabIndex = 10
        Me.labelCorrectionDone_Outlet.Text = " no"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(14, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 31)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "initial outlet lag time"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(114, 33)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "initial fluid in outlet dead volume"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "dead volume"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "outlet"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 188)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(129, 17)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "nb points for calculation"
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(288, 176)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(81, 25)
        Me.cmdvalidate.TabIndex = 10
        Me.cmdvalidate.TabStop = False
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(312, 236)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(209, 34)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "attention: block times always correspond to raw data"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(277, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(97, 21)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "initial inlet lag time"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(300, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(81, 17)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "inlet"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(288, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "dead volume"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labelCorrectionDone_Inlet
        '
        Me.labelCorrectionDone_Inlet.BackColor = System.Drawing.SystemColors.Control
        Me.labelCorrectionDone_Inlet.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelCorrectionDone_Inlet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelCorrectionDone_Inlet.Location = New System.Drawing.Point(484, 128)
        Me.labelCorrectionDone_Inlet.Name = "labelCorrectionDone_Inlet"
        Me.labelCorrectionDone_Inlet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelCorrectionDone_Inlet.Size = New System.Drawing.Size(33, 17)
        Me.labelCorrectionDone_Inlet.TabIndex = 9
        Me.labelCorrectionDone_Inlet.Text = "no"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(388, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(89, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "correction done :"
        '
        'frmTPF_Correction_QVol
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(555, 294)
        Me.Controls.Add(Me.txtCorInlet_LagTime)
        Me.Controls.Add(Me.cboCorInlet_LagTime_Unit)
        Me.Controls.Add(Me.cboCorInlet_DeadVolume_Unit)
        Me.Controls.Add(Me.txtCorInlet_DeadVolume)
        Me.Controls.Add(Me.frameCorVolume)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labelCorrectionDone_Inlet)
        Me.Controls.Add(Me.Label5)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTPF_Correction_QVol"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "69"
        Me.Text = "Corrections Volumes and Flow Rates"
        Me.frameCorVolume.ResumeLayout(False)
        Me.frameCorVolume.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdReset As System.Windows.Forms.Button
#End Region
End Class
