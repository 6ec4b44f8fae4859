<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPDOS_Pressure_Edit
#Region "Code généré par le Concepteur Windows Form "
	Inherits System.Windows.Forms.Form

	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer
	
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  Ne la modifiez
	'pas à l'aide de l'Éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.FrameDataAveraging = New System.Windows.Forms.GroupBox
		Me.cboUnit_Average_Tps = New System.Windows.Forms.ComboBox
		Me._FrameAverage_Tps_0 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_0 = New System.Windows.Forms.TextBox
		Me._Label_Inf_t_Sup_0 = New System.Windows.Forms.Label
		Me._LabelAverage_Tps_0 = New System.Windows.Forms.Label
		Me._FrameAverage_Tps_1 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_1 = New System.Windows.Forms.TextBox
		Me._LabelAverage_Tps_1 = New System.Windows.Forms.Label
		Me._Label_Inf_t_Sup_1 = New System.Windows.Forms.Label
		Me._FrameAverage_Tps_2 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_2 = New System.Windows.Forms.TextBox
		Me._Label_Inf_t_Sup_2 = New System.Windows.Forms.Label
		Me._LabelAverage_Tps_2 = New System.Windows.Forms.Label
		Me._FrameAverage_Tps_4 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_4 = New System.Windows.Forms.TextBox
		Me._LabelAverage_Tps_4 = New System.Windows.Forms.Label
		Me._Label_Inf_t_Sup_4 = New System.Windows.Forms.Label
		Me._FrameAverage_Tps_3 = New System.Windows.Forms.GroupBox
		Me._txtAverage_Tps_3 = New System.Windows.Forms.TextBox
		Me._Label_Inf_t_Sup_3 = New System.Windows.Forms.Label
		Me._LabelAverage_Tps_3 = New System.Windows.Forms.Label
		Me._txtAverage_nb_0 = New System.Windows.Forms.TextBox
		Me._txtAverage_nb_2 = New System.Windows.Forms.TextBox
		Me.checkAverage = New System.Windows.Forms.CheckBox
		Me._txtAverage_nb_4 = New System.Windows.Forms.TextBox
		Me._txtAverage_nb_3 = New System.Windows.Forms.TextBox
		Me._txtAverage_nb_1 = New System.Windows.Forms.TextBox
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.framePressure_Calculation = New System.Windows.Forms.GroupBox
		Me.Check_CellComp_Cor = New System.Windows.Forms.CheckBox
		Me.Check_Atm_Correction = New System.Windows.Forms.CheckBox
		Me.txtP_OffSet = New System.Windows.Forms.TextBox
		Me.cboUnit_P_OffSet = New System.Windows.Forms.ComboBox
		Me.OptionNegative = New System.Windows.Forms.RadioButton
		Me.OptionPositive = New System.Windows.Forms.RadioButton
		Me.txtRemove_n = New System.Windows.Forms.TextBox
		Me.cboUnit_Time_Shift = New System.Windows.Forms.ComboBox
		Me.txtTime_Shift = New System.Windows.Forms.TextBox
		Me.cboUnit_P_Comp = New System.Windows.Forms.ComboBox
		Me.txtP_Comp = New System.Windows.Forms.TextBox
		Me.cboAuto_DP = New System.Windows.Forms.ComboBox
		Me.txtAuto_DP = New System.Windows.Forms.TextBox
		Me.checkAuto_Interval = New System.Windows.Forms.CheckBox
		Me.txtInitialT = New System.Windows.Forms.TextBox
		Me.txtFinalT = New System.Windows.Forms.TextBox
		Me.cboUnit_Time = New System.Windows.Forms.ComboBox
		Me.cmdPressure = New System.Windows.Forms.Button
		Me.lblP_OffSet = New System.Windows.Forms.Label
		Me.lblRemovePts = New System.Windows.Forms.Label
		Me.lblTimeShift = New System.Windows.Forms.Label
		Me.lblP_Comp = New System.Windows.Forms.Label
		Me.lblDP = New System.Windows.Forms.Label
		Me.lblInitTime = New System.Windows.Forms.Label
		Me.lblFinalTime = New System.Windows.Forms.Label
		Me.FrameDataAveraging.SuspendLayout()
		Me._FrameAverage_Tps_0.SuspendLayout()
		Me._FrameAverage_Tps_1.SuspendLayout()
		Me._FrameAverage_Tps_2.SuspendLayout()
		Me._FrameAverage_Tps_4.SuspendLayout()
		Me._FrameAverage_Tps_3.SuspendLayout()
		Me.framePressure_Calculation.SuspendLayout()
		Me.SuspendLayout()
		'
		'FrameDataAveraging
		'
		Me.FrameDataAveraging.BackColor = System.Drawing.SystemColors.Control
		Me.FrameDataAveraging.Controls.Add(Me.cboUnit_Average_Tps)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_0)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_1)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_2)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_4)
		Me.FrameDataAveraging.Controls.Add(Me._FrameAverage_Tps_3)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_0)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_2)
		Me.FrameDataAveraging.Controls.Add(Me.checkAverage)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_4)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_3)
		Me.FrameDataAveraging.Controls.Add(Me._txtAverage_nb_1)
		Me.FrameDataAveraging.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameDataAveraging.Location = New System.Drawing.Point(12, 380)
		Me.FrameDataAveraging.Name = "FrameDataAveraging"
		Me.FrameDataAveraging.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameDataAveraging.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameDataAveraging.Size = New System.Drawing.Size(225, 184)
		Me.FrameDataAveraging.TabIndex = 18
		Me.FrameDataAveraging.TabStop = False
		Me.FrameDataAveraging.Text = "data averaging"
		'
		'cboUnit_Average_Tps
		'
		Me.cboUnit_Average_Tps.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Average_Tps.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Average_Tps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Average_Tps.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Average_Tps.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_Average_Tps.Location = New System.Drawing.Point(152, 16)
		Me.cboUnit_Average_Tps.Name = "cboUnit_Average_Tps"
		Me.cboUnit_Average_Tps.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Average_Tps.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Average_Tps.TabIndex = 54
		'
		'_FrameAverage_Tps_0
		'
		Me._FrameAverage_Tps_0.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_0.Controls.Add(Me._txtAverage_Tps_0)
		Me._FrameAverage_Tps_0.Controls.Add(Me._Label_Inf_t_Sup_0)
		Me._FrameAverage_Tps_0.Controls.Add(Me._LabelAverage_Tps_0)
		Me._FrameAverage_Tps_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_0.Location = New System.Drawing.Point(20, 34)
		Me._FrameAverage_Tps_0.Name = "_FrameAverage_Tps_0"
		Me._FrameAverage_Tps_0.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_0.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_0.TabIndex = 34
		Me._FrameAverage_Tps_0.TabStop = False
		'
		'_txtAverage_Tps_0
		'
		Me._txtAverage_Tps_0.AcceptsReturn = True
		Me._txtAverage_Tps_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_0.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_0.MaxLength = 0
		Me._txtAverage_Tps_0.Name = "_txtAverage_Tps_0"
		Me._txtAverage_Tps_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_0.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_0.TabIndex = 37
		Me._txtAverage_Tps_0.Text = "Text1"
		'
		'_Label_Inf_t_Sup_0
		'
		Me._Label_Inf_t_Sup_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_0.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_0.Name = "_Label_Inf_t_Sup_0"
		Me._Label_Inf_t_Sup_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_0.Size = New System.Drawing.Size(25, 17)
		Me._Label_Inf_t_Sup_0.TabIndex = 36
		Me._Label_Inf_t_Sup_0.Text = "< t <"
		'
		'_LabelAverage_Tps_0
		'
		Me._LabelAverage_Tps_0.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_0.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_0.Name = "_LabelAverage_Tps_0"
		Me._LabelAverage_Tps_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_0.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_0.TabIndex = 35
		Me._LabelAverage_Tps_0.Text = "0"
		Me._LabelAverage_Tps_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_FrameAverage_Tps_1
		'
		Me._FrameAverage_Tps_1.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_1.Controls.Add(Me._txtAverage_Tps_1)
		Me._FrameAverage_Tps_1.Controls.Add(Me._LabelAverage_Tps_1)
		Me._FrameAverage_Tps_1.Controls.Add(Me._Label_Inf_t_Sup_1)
		Me._FrameAverage_Tps_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_1.Location = New System.Drawing.Point(20, 63)
		Me._FrameAverage_Tps_1.Name = "_FrameAverage_Tps_1"
		Me._FrameAverage_Tps_1.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_1.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_1.TabIndex = 38
		Me._FrameAverage_Tps_1.TabStop = False
		'
		'_txtAverage_Tps_1
		'
		Me._txtAverage_Tps_1.AcceptsReturn = True
		Me._txtAverage_Tps_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_1.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_1.MaxLength = 0
		Me._txtAverage_Tps_1.Name = "_txtAverage_Tps_1"
		Me._txtAverage_Tps_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_1.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_1.TabIndex = 39
		Me._txtAverage_Tps_1.Text = "Text1"
		'
		'_LabelAverage_Tps_1
		'
		Me._LabelAverage_Tps_1.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_1.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_1.Name = "_LabelAverage_Tps_1"
		Me._LabelAverage_Tps_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_1.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_1.TabIndex = 41
		Me._LabelAverage_Tps_1.Text = "0"
		Me._LabelAverage_Tps_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label_Inf_t_Sup_1
		'
		Me._Label_Inf_t_Sup_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_1.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_1.Name = "_Label_Inf_t_Sup_1"
		Me._Label_Inf_t_Sup_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_1.Size = New System.Drawing.Size(25, 17)
		Me._Label_Inf_t_Sup_1.TabIndex = 40
		Me._Label_Inf_t_Sup_1.Text = "< t <"
		'
		'_FrameAverage_Tps_2
		'
		Me._FrameAverage_Tps_2.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_2.Controls.Add(Me._txtAverage_Tps_2)
		Me._FrameAverage_Tps_2.Controls.Add(Me._Label_Inf_t_Sup_2)
		Me._FrameAverage_Tps_2.Controls.Add(Me._LabelAverage_Tps_2)
		Me._FrameAverage_Tps_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_2.Location = New System.Drawing.Point(20, 92)
		Me._FrameAverage_Tps_2.Name = "_FrameAverage_Tps_2"
		Me._FrameAverage_Tps_2.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_2.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_2.TabIndex = 42
		Me._FrameAverage_Tps_2.TabStop = False
		'
		'_txtAverage_Tps_2
		'
		Me._txtAverage_Tps_2.AcceptsReturn = True
		Me._txtAverage_Tps_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_2.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_2.MaxLength = 0
		Me._txtAverage_Tps_2.Name = "_txtAverage_Tps_2"
		Me._txtAverage_Tps_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_2.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_2.TabIndex = 43
		Me._txtAverage_Tps_2.Text = "Text1"
		'
		'_Label_Inf_t_Sup_2
		'
		Me._Label_Inf_t_Sup_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_2.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_2.Name = "_Label_Inf_t_Sup_2"
		Me._Label_Inf_t_Sup_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_2.Size = New System.Drawing.Size(25, 17)
		Me._Label_Inf_t_Sup_2.TabIndex = 45
		Me._Label_Inf_t_Sup_2.Text = "< t <"
		'
		'_LabelAverage_Tps_2
		'
		Me._LabelAverage_Tps_2.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_2.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_2.Name = "_LabelAverage_Tps_2"
		Me._LabelAverage_Tps_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_2.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_2.TabIndex = 44
		Me._LabelAverage_Tps_2.Text = "0"
		Me._LabelAverage_Tps_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_FrameAverage_Tps_4
		'
		Me._FrameAverage_Tps_4.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_4.Controls.Add(Me._txtAverage_Tps_4)
		Me._FrameAverage_Tps_4.Controls.Add(Me._LabelAverage_Tps_4)
		Me._FrameAverage_Tps_4.Controls.Add(Me._Label_Inf_t_Sup_4)
		Me._FrameAverage_Tps_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_4.Location = New System.Drawing.Point(20, 150)
		Me._FrameAverage_Tps_4.Name = "_FrameAverage_Tps_4"
		Me._FrameAverage_Tps_4.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_4.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_4.TabIndex = 50
		Me._FrameAverage_Tps_4.TabStop = False
		'
		'_txtAverage_Tps_4
		'
		Me._txtAverage_Tps_4.AcceptsReturn = True
		Me._txtAverage_Tps_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_4.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_4.MaxLength = 0
		Me._txtAverage_Tps_4.Name = "_txtAverage_Tps_4"
		Me._txtAverage_Tps_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_4.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_4.TabIndex = 51
		Me._txtAverage_Tps_4.Text = "Text1"
		'
		'_LabelAverage_Tps_4
		'
		Me._LabelAverage_Tps_4.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_4.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_4.Name = "_LabelAverage_Tps_4"
		Me._LabelAverage_Tps_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_4.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_4.TabIndex = 53
		Me._LabelAverage_Tps_4.Text = "0"
		Me._LabelAverage_Tps_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label_Inf_t_Sup_4
		'
		Me._Label_Inf_t_Sup_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_4.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_4.Name = "_Label_Inf_t_Sup_4"
		Me._Label_Inf_t_Sup_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_4.Size = New System.Drawing.Size(25, 17)
		Me._Label_Inf_t_Sup_4.TabIndex = 52
		Me._Label_Inf_t_Sup_4.Text = "< t <"
		'
		'_FrameAverage_Tps_3
		'
		Me._FrameAverage_Tps_3.BackColor = System.Drawing.SystemColors.Control
		Me._FrameAverage_Tps_3.Controls.Add(Me._txtAverage_Tps_3)
		Me._FrameAverage_Tps_3.Controls.Add(Me._Label_Inf_t_Sup_3)
		Me._FrameAverage_Tps_3.Controls.Add(Me._LabelAverage_Tps_3)
		Me._FrameAverage_Tps_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._FrameAverage_Tps_3.Location = New System.Drawing.Point(20, 121)
		Me._FrameAverage_Tps_3.Name = "_FrameAverage_Tps_3"
		Me._FrameAverage_Tps_3.Padding = New System.Windows.Forms.Padding(0)
		Me._FrameAverage_Tps_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._FrameAverage_Tps_3.Size = New System.Drawing.Size(137, 29)
		Me._FrameAverage_Tps_3.TabIndex = 46
		Me._FrameAverage_Tps_3.TabStop = False
		'
		'_txtAverage_Tps_3
		'
		Me._txtAverage_Tps_3.AcceptsReturn = True
		Me._txtAverage_Tps_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_Tps_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_Tps_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_Tps_3.Location = New System.Drawing.Point(84, 9)
		Me._txtAverage_Tps_3.MaxLength = 0
		Me._txtAverage_Tps_3.Name = "_txtAverage_Tps_3"
		Me._txtAverage_Tps_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_Tps_3.Size = New System.Drawing.Size(50, 20)
		Me._txtAverage_Tps_3.TabIndex = 47
		Me._txtAverage_Tps_3.Text = "Text1"
		'
		'_Label_Inf_t_Sup_3
		'
		Me._Label_Inf_t_Sup_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label_Inf_t_Sup_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_Inf_t_Sup_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_Inf_t_Sup_3.Location = New System.Drawing.Point(52, 9)
		Me._Label_Inf_t_Sup_3.Name = "_Label_Inf_t_Sup_3"
		Me._Label_Inf_t_Sup_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_Inf_t_Sup_3.Size = New System.Drawing.Size(25, 17)
		Me._Label_Inf_t_Sup_3.TabIndex = 49
		Me._Label_Inf_t_Sup_3.Text = "< t <"
		'
		'_LabelAverage_Tps_3
		'
		Me._LabelAverage_Tps_3.BackColor = System.Drawing.SystemColors.Control
		Me._LabelAverage_Tps_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._LabelAverage_Tps_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._LabelAverage_Tps_3.Location = New System.Drawing.Point(4, 9)
		Me._LabelAverage_Tps_3.Name = "_LabelAverage_Tps_3"
		Me._LabelAverage_Tps_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelAverage_Tps_3.Size = New System.Drawing.Size(50, 17)
		Me._LabelAverage_Tps_3.TabIndex = 48
		Me._LabelAverage_Tps_3.Text = "0"
		Me._LabelAverage_Tps_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_txtAverage_nb_0
		'
		Me._txtAverage_nb_0.AcceptsReturn = True
		Me._txtAverage_nb_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_0.Location = New System.Drawing.Point(176, 43)
		Me._txtAverage_nb_0.MaxLength = 0
		Me._txtAverage_nb_0.Name = "_txtAverage_nb_0"
		Me._txtAverage_nb_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_0.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_0.TabIndex = 24
		Me._txtAverage_nb_0.Text = "Text1"
		'
		'_txtAverage_nb_2
		'
		Me._txtAverage_nb_2.AcceptsReturn = True
		Me._txtAverage_nb_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_2.Location = New System.Drawing.Point(176, 101)
		Me._txtAverage_nb_2.MaxLength = 0
		Me._txtAverage_nb_2.Name = "_txtAverage_nb_2"
		Me._txtAverage_nb_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_2.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_2.TabIndex = 23
		Me._txtAverage_nb_2.Text = "Text1"
		'
		'checkAverage
		'
		Me.checkAverage.BackColor = System.Drawing.SystemColors.Control
		Me.checkAverage.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkAverage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkAverage.Location = New System.Drawing.Point(20, 20)
		Me.checkAverage.Name = "checkAverage"
		Me.checkAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkAverage.Size = New System.Drawing.Size(125, 17)
		Me.checkAverage.TabIndex = 22
		Me.checkAverage.Text = "average over n data"
		Me.checkAverage.UseVisualStyleBackColor = False
		'
		'_txtAverage_nb_4
		'
		Me._txtAverage_nb_4.AcceptsReturn = True
		Me._txtAverage_nb_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_4.Location = New System.Drawing.Point(176, 159)
		Me._txtAverage_nb_4.MaxLength = 0
		Me._txtAverage_nb_4.Name = "_txtAverage_nb_4"
		Me._txtAverage_nb_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_4.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_4.TabIndex = 21
		Me._txtAverage_nb_4.Text = "Text1"
		'
		'_txtAverage_nb_3
		'
		Me._txtAverage_nb_3.AcceptsReturn = True
		Me._txtAverage_nb_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_3.Location = New System.Drawing.Point(176, 130)
		Me._txtAverage_nb_3.MaxLength = 0
		Me._txtAverage_nb_3.Name = "_txtAverage_nb_3"
		Me._txtAverage_nb_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_3.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_3.TabIndex = 20
		Me._txtAverage_nb_3.Text = "Text1"
		'
		'_txtAverage_nb_1
		'
		Me._txtAverage_nb_1.AcceptsReturn = True
		Me._txtAverage_nb_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtAverage_nb_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAverage_nb_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtAverage_nb_1.Location = New System.Drawing.Point(176, 72)
		Me._txtAverage_nb_1.MaxLength = 0
		Me._txtAverage_nb_1.Name = "_txtAverage_nb_1"
		Me._txtAverage_nb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAverage_nb_1.Size = New System.Drawing.Size(40, 20)
		Me._txtAverage_nb_1.TabIndex = 19
		Me._txtAverage_nb_1.Text = "Text1"
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(328, 24)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(81, 33)
		Me.cmdValidate.TabIndex = 14
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'framePressure_Calculation
		'
		Me.framePressure_Calculation.BackColor = System.Drawing.SystemColors.Control
		Me.framePressure_Calculation.Controls.Add(Me.Check_CellComp_Cor)
		Me.framePressure_Calculation.Controls.Add(Me.Check_Atm_Correction)
		Me.framePressure_Calculation.Controls.Add(Me.txtP_OffSet)
		Me.framePressure_Calculation.Controls.Add(Me.cboUnit_P_OffSet)
		Me.framePressure_Calculation.Controls.Add(Me.OptionNegative)
		Me.framePressure_Calculation.Controls.Add(Me.OptionPositive)
		Me.framePressure_Calculation.Controls.Add(Me.txtRemove_n)
		Me.framePressure_Calculation.Controls.Add(Me.cboUnit_Time_Shift)
		Me.framePressure_Calculation.Controls.Add(Me.txtTime_Shift)
		Me.framePressure_Calculation.Controls.Add(Me.cboUnit_P_Comp)
		Me.framePressure_Calculation.Controls.Add(Me.txtP_Comp)
		Me.framePressure_Calculation.Controls.Add(Me.cboAuto_DP)
		Me.framePressure_Calculation.Controls.Add(Me.txtAuto_DP)
		Me.framePressure_Calculation.Controls.Add(Me.checkAuto_Interval)
		Me.framePressure_Calculation.Controls.Add(Me.txtInitialT)
		Me.framePressure_Calculation.Controls.Add(Me.txtFinalT)
		Me.framePressure_Calculation.Controls.Add(Me.cboUnit_Time)
		Me.framePressure_Calculation.Controls.Add(Me.cmdPressure)
		Me.framePressure_Calculation.Controls.Add(Me.lblP_OffSet)
		Me.framePressure_Calculation.Controls.Add(Me.lblRemovePts)
		Me.framePressure_Calculation.Controls.Add(Me.lblTimeShift)
		Me.framePressure_Calculation.Controls.Add(Me.lblP_Comp)
		Me.framePressure_Calculation.Controls.Add(Me.lblDP)
		Me.framePressure_Calculation.Controls.Add(Me.lblInitTime)
		Me.framePressure_Calculation.Controls.Add(Me.lblFinalTime)
		Me.framePressure_Calculation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.framePressure_Calculation.Location = New System.Drawing.Point(8, 0)
		Me.framePressure_Calculation.Name = "framePressure_Calculation"
		Me.framePressure_Calculation.Padding = New System.Windows.Forms.Padding(0)
		Me.framePressure_Calculation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.framePressure_Calculation.Size = New System.Drawing.Size(233, 566)
		Me.framePressure_Calculation.TabIndex = 0
		Me.framePressure_Calculation.TabStop = False
		Me.framePressure_Calculation.Text = "pressure calculation"
		'
		'Check_CellComp_Cor
		'
		Me.Check_CellComp_Cor.BackColor = System.Drawing.SystemColors.Control
		Me.Check_CellComp_Cor.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_CellComp_Cor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_CellComp_Cor.Location = New System.Drawing.Point(8, 144)
		Me.Check_CellComp_Cor.Name = "Check_CellComp_Cor"
		Me.Check_CellComp_Cor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_CellComp_Cor.Size = New System.Drawing.Size(201, 25)
		Me.Check_CellComp_Cor.TabIndex = 33
		Me.Check_CellComp_Cor.Text = "Cell_Compressibility correction"
		Me.Check_CellComp_Cor.UseVisualStyleBackColor = False
		'
		'Check_Atm_Correction
		'
		Me.Check_Atm_Correction.BackColor = System.Drawing.SystemColors.Control
		Me.Check_Atm_Correction.Cursor = System.Windows.Forms.Cursors.Default
		Me.Check_Atm_Correction.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Check_Atm_Correction.Location = New System.Drawing.Point(8, 120)
		Me.Check_Atm_Correction.Name = "Check_Atm_Correction"
		Me.Check_Atm_Correction.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Check_Atm_Correction.Size = New System.Drawing.Size(193, 25)
		Me.Check_Atm_Correction.TabIndex = 32
		Me.Check_Atm_Correction.Text = "atmospheric pressure correction"
		Me.Check_Atm_Correction.UseVisualStyleBackColor = False
		'
		'txtP_OffSet
		'
		Me.txtP_OffSet.AcceptsReturn = True
		Me.txtP_OffSet.BackColor = System.Drawing.SystemColors.Window
		Me.txtP_OffSet.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtP_OffSet.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtP_OffSet.Location = New System.Drawing.Point(84, 93)
		Me.txtP_OffSet.MaxLength = 0
		Me.txtP_OffSet.Name = "txtP_OffSet"
		Me.txtP_OffSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtP_OffSet.Size = New System.Drawing.Size(65, 20)
		Me.txtP_OffSet.TabIndex = 30
		'
		'cboUnit_P_OffSet
		'
		Me.cboUnit_P_OffSet.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_P_OffSet.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_P_OffSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_P_OffSet.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_P_OffSet.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_P_OffSet.Location = New System.Drawing.Point(156, 92)
		Me.cboUnit_P_OffSet.Name = "cboUnit_P_OffSet"
		Me.cboUnit_P_OffSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_P_OffSet.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_P_OffSet.TabIndex = 29
		'
		'OptionNegative
		'
		Me.OptionNegative.BackColor = System.Drawing.SystemColors.Control
		Me.OptionNegative.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionNegative.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionNegative.Location = New System.Drawing.Point(128, 32)
		Me.OptionNegative.Name = "OptionNegative"
		Me.OptionNegative.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionNegative.Size = New System.Drawing.Size(97, 17)
		Me.OptionNegative.TabIndex = 28
		Me.OptionNegative.TabStop = True
		Me.OptionNegative.Text = "negative step"
		Me.OptionNegative.UseVisualStyleBackColor = False
		'
		'OptionPositive
		'
		Me.OptionPositive.BackColor = System.Drawing.SystemColors.Control
		Me.OptionPositive.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionPositive.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionPositive.Location = New System.Drawing.Point(16, 32)
		Me.OptionPositive.Name = "OptionPositive"
		Me.OptionPositive.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionPositive.Size = New System.Drawing.Size(97, 17)
		Me.OptionPositive.TabIndex = 27
		Me.OptionPositive.TabStop = True
		Me.OptionPositive.Text = "positive step"
		Me.OptionPositive.UseVisualStyleBackColor = False
		'
		'txtRemove_n
		'
		Me.txtRemove_n.AcceptsReturn = True
		Me.txtRemove_n.BackColor = System.Drawing.SystemColors.Window
		Me.txtRemove_n.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRemove_n.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRemove_n.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRemove_n.Location = New System.Drawing.Point(144, 272)
		Me.txtRemove_n.MaxLength = 0
		Me.txtRemove_n.Name = "txtRemove_n"
		Me.txtRemove_n.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRemove_n.Size = New System.Drawing.Size(41, 22)
		Me.txtRemove_n.TabIndex = 25
		Me.txtRemove_n.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cboUnit_Time_Shift
		'
		Me.cboUnit_Time_Shift.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Time_Shift.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Time_Shift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Time_Shift.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Time_Shift.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_Time_Shift.Location = New System.Drawing.Point(152, 236)
		Me.cboUnit_Time_Shift.Name = "cboUnit_Time_Shift"
		Me.cboUnit_Time_Shift.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Time_Shift.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Time_Shift.TabIndex = 16
		'
		'txtTime_Shift
		'
		Me.txtTime_Shift.AcceptsReturn = True
		Me.txtTime_Shift.BackColor = System.Drawing.SystemColors.Window
		Me.txtTime_Shift.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTime_Shift.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTime_Shift.Location = New System.Drawing.Point(80, 236)
		Me.txtTime_Shift.MaxLength = 0
		Me.txtTime_Shift.Name = "txtTime_Shift"
		Me.txtTime_Shift.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTime_Shift.Size = New System.Drawing.Size(65, 20)
		Me.txtTime_Shift.TabIndex = 15
		Me.txtTime_Shift.Text = "Text1"
		'
		'cboUnit_P_Comp
		'
		Me.cboUnit_P_Comp.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_P_Comp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_P_Comp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_P_Comp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_P_Comp.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_P_Comp.Location = New System.Drawing.Point(160, 344)
		Me.cboUnit_P_Comp.Name = "cboUnit_P_Comp"
		Me.cboUnit_P_Comp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_P_Comp.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_P_Comp.TabIndex = 9
		'
		'txtP_Comp
		'
		Me.txtP_Comp.AcceptsReturn = True
		Me.txtP_Comp.BackColor = System.Drawing.SystemColors.Window
		Me.txtP_Comp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtP_Comp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtP_Comp.Location = New System.Drawing.Point(88, 344)
		Me.txtP_Comp.MaxLength = 0
		Me.txtP_Comp.Name = "txtP_Comp"
		Me.txtP_Comp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtP_Comp.Size = New System.Drawing.Size(65, 20)
		Me.txtP_Comp.TabIndex = 8
		'
		'cboAuto_DP
		'
		Me.cboAuto_DP.BackColor = System.Drawing.SystemColors.Window
		Me.cboAuto_DP.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAuto_DP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAuto_DP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAuto_DP.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboAuto_DP.Location = New System.Drawing.Point(153, 59)
		Me.cboAuto_DP.Name = "cboAuto_DP"
		Me.cboAuto_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAuto_DP.Size = New System.Drawing.Size(65, 21)
		Me.cboAuto_DP.TabIndex = 7
		'
		'txtAuto_DP
		'
		Me.txtAuto_DP.AcceptsReturn = True
		Me.txtAuto_DP.BackColor = System.Drawing.SystemColors.Window
		Me.txtAuto_DP.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAuto_DP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAuto_DP.Location = New System.Drawing.Point(91, 59)
		Me.txtAuto_DP.MaxLength = 0
		Me.txtAuto_DP.Name = "txtAuto_DP"
		Me.txtAuto_DP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAuto_DP.Size = New System.Drawing.Size(54, 20)
		Me.txtAuto_DP.TabIndex = 6
		Me.txtAuto_DP.Text = "Text1"
		'
		'checkAuto_Interval
		'
		Me.checkAuto_Interval.BackColor = System.Drawing.SystemColors.Control
		Me.checkAuto_Interval.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.checkAuto_Interval.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkAuto_Interval.ForeColor = System.Drawing.SystemColors.ControlText
		Me.checkAuto_Interval.Location = New System.Drawing.Point(9, 57)
		Me.checkAuto_Interval.Name = "checkAuto_Interval"
		Me.checkAuto_Interval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkAuto_Interval.Size = New System.Drawing.Size(54, 25)
		Me.checkAuto_Interval.TabIndex = 5
		Me.checkAuto_Interval.Text = "auto"
		Me.checkAuto_Interval.UseVisualStyleBackColor = False
		'
		'txtInitialT
		'
		Me.txtInitialT.AcceptsReturn = True
		Me.txtInitialT.BackColor = System.Drawing.SystemColors.Window
		Me.txtInitialT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInitialT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInitialT.Location = New System.Drawing.Point(8, 204)
		Me.txtInitialT.MaxLength = 0
		Me.txtInitialT.Name = "txtInitialT"
		Me.txtInitialT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInitialT.Size = New System.Drawing.Size(65, 20)
		Me.txtInitialT.TabIndex = 4
		Me.txtInitialT.Text = "Text1"
		'
		'txtFinalT
		'
		Me.txtFinalT.AcceptsReturn = True
		Me.txtFinalT.BackColor = System.Drawing.SystemColors.Window
		Me.txtFinalT.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFinalT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFinalT.Location = New System.Drawing.Point(80, 204)
		Me.txtFinalT.MaxLength = 0
		Me.txtFinalT.Name = "txtFinalT"
		Me.txtFinalT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFinalT.Size = New System.Drawing.Size(65, 20)
		Me.txtFinalT.TabIndex = 3
		Me.txtFinalT.Text = "Text1"
		'
		'cboUnit_Time
		'
		Me.cboUnit_Time.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Time.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Time.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Time.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Time.Items.AddRange(New Object() {"0.00", "%"})
		Me.cboUnit_Time.Location = New System.Drawing.Point(152, 204)
		Me.cboUnit_Time.Name = "cboUnit_Time"
		Me.cboUnit_Time.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Time.Size = New System.Drawing.Size(65, 21)
		Me.cboUnit_Time.TabIndex = 2
		'
		'cmdPressure
		'
		Me.cmdPressure.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPressure.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPressure.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPressure.Location = New System.Drawing.Point(64, 304)
		Me.cmdPressure.Name = "cmdPressure"
		Me.cmdPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPressure.Size = New System.Drawing.Size(121, 25)
		Me.cmdPressure.TabIndex = 1
		Me.cmdPressure.Text = "calculate pressure"
		Me.cmdPressure.UseVisualStyleBackColor = False
		'
		'lblP_OffSet
		'
		Me.lblP_OffSet.BackColor = System.Drawing.SystemColors.Control
		Me.lblP_OffSet.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblP_OffSet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblP_OffSet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblP_OffSet.Location = New System.Drawing.Point(4, 94)
		Me.lblP_OffSet.Name = "lblP_OffSet"
		Me.lblP_OffSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblP_OffSet.Size = New System.Drawing.Size(81, 17)
		Me.lblP_OffSet.TabIndex = 31
		Me.lblP_OffSet.Text = "pressure offset"
		'
		'lblRemovePts
		'
		Me.lblRemovePts.BackColor = System.Drawing.Color.Transparent
		Me.lblRemovePts.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRemovePts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRemovePts.Location = New System.Drawing.Point(16, 272)
		Me.lblRemovePts.Name = "lblRemovePts"
		Me.lblRemovePts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRemovePts.Size = New System.Drawing.Size(121, 19)
		Me.lblRemovePts.TabIndex = 26
		Me.lblRemovePts.Text = "remove n first points:  n = "
		'
		'lblTimeShift
		'
		Me.lblTimeShift.BackColor = System.Drawing.SystemColors.Control
		Me.lblTimeShift.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTimeShift.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTimeShift.Location = New System.Drawing.Point(8, 236)
		Me.lblTimeShift.Name = "lblTimeShift"
		Me.lblTimeShift.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTimeShift.Size = New System.Drawing.Size(57, 17)
		Me.lblTimeShift.TabIndex = 17
		Me.lblTimeShift.Text = "time shift"
		'
		'lblP_Comp
		'
		Me.lblP_Comp.BackColor = System.Drawing.SystemColors.Control
		Me.lblP_Comp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblP_Comp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblP_Comp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblP_Comp.Location = New System.Drawing.Point(4, 336)
		Me.lblP_Comp.Name = "lblP_Comp"
		Me.lblP_Comp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblP_Comp.Size = New System.Drawing.Size(81, 33)
		Me.lblP_Comp.TabIndex = 13
		Me.lblP_Comp.Text = "pressure before pulse (relative)"
		'
		'lblDP
		'
		Me.lblDP.BackColor = System.Drawing.SystemColors.Control
		Me.lblDP.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDP.Location = New System.Drawing.Point(69, 62)
		Me.lblDP.Name = "lblDP"
		Me.lblDP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDP.Size = New System.Drawing.Size(25, 17)
		Me.lblDP.TabIndex = 12
		Me.lblDP.Text = "DP"
		'
		'lblInitTime
		'
		Me.lblInitTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblInitTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInitTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInitTime.Location = New System.Drawing.Point(8, 180)
		Me.lblInitTime.Name = "lblInitTime"
		Me.lblInitTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInitTime.Size = New System.Drawing.Size(57, 17)
		Me.lblInitTime.TabIndex = 11
		Me.lblInitTime.Text = "initial time"
		'
		'lblFinalTime
		'
		Me.lblFinalTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblFinalTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFinalTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFinalTime.Location = New System.Drawing.Point(88, 180)
		Me.lblFinalTime.Name = "lblFinalTime"
		Me.lblFinalTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFinalTime.Size = New System.Drawing.Size(65, 17)
		Me.lblFinalTime.TabIndex = 10
		Me.lblFinalTime.Text = "final time"
		'
		'frmPDOS_Pressure_Edit
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(248, 566)
		Me.Controls.Add(Me.FrameDataAveraging)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.framePressure_Calculation)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPDOS_Pressure_Edit"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "84"
		Me.Text = "Pressure edition"
		Me.FrameDataAveraging.ResumeLayout(False)
		Me.FrameDataAveraging.PerformLayout()
		Me._FrameAverage_Tps_0.ResumeLayout(False)
		Me._FrameAverage_Tps_0.PerformLayout()
		Me._FrameAverage_Tps_1.ResumeLayout(False)
		Me._FrameAverage_Tps_1.PerformLayout()
		Me._FrameAverage_Tps_2.ResumeLayout(False)
		Me._FrameAverage_Tps_2.PerformLayout()
		Me._FrameAverage_Tps_4.ResumeLayout(False)
		Me._FrameAverage_Tps_4.PerformLayout()
		Me._FrameAverage_Tps_3.ResumeLayout(False)
		Me._FrameAverage_Tps_3.PerformLayout()
		Me.framePressure_Calculation.ResumeLayout(False)
		Me.framePressure_Calculation.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cboUnit_Average_Tps As System.Windows.Forms.ComboBox
	Public WithEvents _txtAverage_Tps_0 As System.Windows.Forms.TextBox
	Public WithEvents _Label_Inf_t_Sup_0 As System.Windows.Forms.Label
	Public WithEvents _LabelAverage_Tps_0 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_0 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_Tps_1 As System.Windows.Forms.TextBox
	Public WithEvents _LabelAverage_Tps_1 As System.Windows.Forms.Label
	Public WithEvents _Label_Inf_t_Sup_1 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_1 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_Tps_2 As System.Windows.Forms.TextBox
	Public WithEvents _Label_Inf_t_Sup_2 As System.Windows.Forms.Label
	Public WithEvents _LabelAverage_Tps_2 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_2 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_Tps_4 As System.Windows.Forms.TextBox
	Public WithEvents _LabelAverage_Tps_4 As System.Windows.Forms.Label
	Public WithEvents _Label_Inf_t_Sup_4 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_4 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_Tps_3 As System.Windows.Forms.TextBox
	Public WithEvents _Label_Inf_t_Sup_3 As System.Windows.Forms.Label
	Public WithEvents _LabelAverage_Tps_3 As System.Windows.Forms.Label
	Public WithEvents _FrameAverage_Tps_3 As System.Windows.Forms.GroupBox
	Public WithEvents _txtAverage_nb_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtAverage_nb_2 As System.Windows.Forms.TextBox
	Public WithEvents checkAverage As System.Windows.Forms.CheckBox
	Public WithEvents _txtAverage_nb_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtAverage_nb_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtAverage_nb_1 As System.Windows.Forms.TextBox
	Public WithEvents FrameDataAveraging As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents Check_CellComp_Cor As System.Windows.Forms.CheckBox
	Public WithEvents Check_Atm_Correction As System.Windows.Forms.CheckBox
	Public WithEvents txtP_OffSet As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_P_OffSet As System.Windows.Forms.ComboBox
	Public WithEvents OptionNegative As System.Windows.Forms.RadioButton
	Public WithEvents OptionPositive As System.Windows.Forms.RadioButton
	Public WithEvents txtRemove_n As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Time_Shift As System.Windows.Forms.ComboBox
	Public WithEvents txtTime_Shift As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_P_Comp As System.Windows.Forms.ComboBox
	Public WithEvents txtP_Comp As System.Windows.Forms.TextBox
	Public WithEvents cboAuto_DP As System.Windows.Forms.ComboBox
	Public WithEvents txtAuto_DP As System.Windows.Forms.TextBox
	Public WithEvents checkAuto_Interval As System.Windows.Forms.CheckBox
	Public WithEvents txtInitialT As System.Windows.Forms.TextBox
	Public WithEvents txtFinalT As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Time As System.Windows.Forms.ComboBox
	Public WithEvents cmdPressure As System.Windows.Forms.Button
	Public WithEvents lblP_OffSet As System.Windows.Forms.Label
	Public WithEvents lblRemovePts As System.Windows.Forms.Label
	Public WithEvents lblTimeShift As System.Windows.Forms.Label
	Public WithEvents lblP_Comp As System.Windows.Forms.Label
	Public WithEvents lblDP As System.Windows.Forms.Label
	Public WithEvents lblInitTime As System.Windows.Forms.Label
	Public WithEvents lblFinalTime As System.Windows.Forms.Label
	Public WithEvents framePressure_Calculation As System.Windows.Forms.GroupBox
#End Region 
End Class
