<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERM_GraphTable_Selection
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
	Public WithEvents _Check_Graph_11 As System.Windows.Forms.CheckBox
	Public WithEvents _cmdAffichage_Save_2 As System.Windows.Forms.Button
	Public WithEvents _cmdAffichage_Save_0 As System.Windows.Forms.Button
	Public WithEvents _cmdAffichage_Save_1 As System.Windows.Forms.Button
	Public WithEvents FrameSave_Windows_State As System.Windows.Forms.GroupBox
	Public WithEvents _Check_Graph_15 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_16 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_18 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_17 As System.Windows.Forms.CheckBox
	Public WithEvents FrameRaw_Data As System.Windows.Forms.GroupBox
	Public WithEvents _checkChannel_LED_1 As System.Windows.Forms.CheckBox
	Public WithEvents _checkChannel_1 As System.Windows.Forms.CheckBox
	Public WithEvents lblRecordColonne As System.Windows.Forms.Label
	Public WithEvents lblLEDColonne As System.Windows.Forms.Label
	Public WithEvents lblDisplayColonne As System.Windows.Forms.Label
	Public WithEvents FrameData_Acquisition As System.Windows.Forms.GroupBox
	Public WithEvents _Check_Graph_14 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_13 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_10 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_12 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_8 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_7 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_9 As System.Windows.Forms.CheckBox
	Public WithEvents FramePERM_USS As System.Windows.Forms.GroupBox
	Public WithEvents pictSS_Gas As System.Windows.Forms.PictureBox
	Public WithEvents pictSS_Liquid As System.Windows.Forms.PictureBox
	Public WithEvents _Check_Graph_6 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_5 As System.Windows.Forms.CheckBox
	Public WithEvents _Check_Graph_2 As System.Windows.Forms.CheckBox
	Public WithEvents FrameHome As System.Windows.Forms.GroupBox
	Public WithEvents lblGraphSelection As System.Windows.Forms.Label
	Public Check_Graph() As System.Windows.Forms.CheckBox
	Public checkChannel() As System.Windows.Forms.CheckBox
	Public checkChannel_LED() As System.Windows.Forms.CheckBox
	Public cmdAffichage_Save() As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERM_GraphTable_Selection))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Check_Graph_11 = New System.Windows.Forms.CheckBox()
        Me.FramePERM_USS = New System.Windows.Forms.GroupBox()
        Me.FrameSave_Windows_State = New System.Windows.Forms.GroupBox()
        Me._cmdAffichage_Save_2 = New System.Windows.Forms.Button()
        Me._cmdAffichage_Save_0 = New System.Windows.Forms.Button()
        Me._cmdAffichage_Save_1 = New System.Windows.Forms.Button()
        Me.FrameRaw_Data = New System.Windows.Forms.GroupBox()
        Me._Check_Graph_15 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_16 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_18 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_17 = New System.Windows.Forms.CheckBox()
        Me.FrameData_Acquisition = New System.Windows.Forms.GroupBox()
        Me._checkChannel_LED_1 = New System.Windows.Forms.CheckBox()
        Me._checkChannel_1 = New System.Windows.Forms.CheckBox()
        Me.lblRecordColonne = New System.Windows.Forms.Label()
        Me.lblLEDColonne = New System.Windows.Forms.Label()
        Me.lblDisplayColonne = New System.Windows.Forms.Label()
        Me._Check_Graph_14 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_13 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_10 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_12 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_8 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_7 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_9 = New System.Windows.Forms.CheckBox()
        Me.FrameHome = New System.Windows.Forms.GroupBox()
        Me.pictSS_Gas = New System.Windows.Forms.PictureBox()
        Me.pictSS_Liquid = New System.Windows.Forms.PictureBox()
        Me._Check_Graph_6 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_3 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_4 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_1 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_5 = New System.Windows.Forms.CheckBox()
        Me._Check_Graph_2 = New System.Windows.Forms.CheckBox()
        Me.lblGraphSelection = New System.Windows.Forms.Label()
        Me.FramePERM_USS.SuspendLayout()
        Me.FrameSave_Windows_State.SuspendLayout()
        Me.FrameRaw_Data.SuspendLayout()
        Me.FrameData_Acquisition.SuspendLayout()
        Me.FrameHome.SuspendLayout()
        CType(Me.pictSS_Gas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictSS_Liquid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Check_Graph_11
        '
        Me._Check_Graph_11.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_11.Location = New System.Drawing.Point(14, 280)
        Me._Check_Graph_11.Name = "_Check_Graph_11"
        Me._Check_Graph_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_11.Size = New System.Drawing.Size(129, 33)
        Me._Check_Graph_11.TabIndex = 32
        Me._Check_Graph_11.Text = "indice 11 pas utilisé"
        Me._Check_Graph_11.UseVisualStyleBackColor = False
        Me._Check_Graph_11.Visible = False
        '
        'FramePERM_USS
        '
        Me.FramePERM_USS.BackColor = System.Drawing.SystemColors.Control
        Me.FramePERM_USS.Controls.Add(Me.FrameSave_Windows_State)
        Me.FramePERM_USS.Controls.Add(Me.FrameRaw_Data)
        Me.FramePERM_USS.Controls.Add(Me.FrameData_Acquisition)
        Me.FramePERM_USS.Controls.Add(Me._Check_Graph_14)
        Me.FramePERM_USS.Controls.Add(Me._Check_Graph_13)
        Me.FramePERM_USS.Controls.Add(Me._Check_Graph_10)
        Me.FramePERM_USS.Controls.Add(Me._Check_Graph_12)
        Me.FramePERM_USS.Controls.Add(Me._Check_Graph_8)
        Me.FramePERM_USS.Controls.Add(Me._Check_Graph_7)
        Me.FramePERM_USS.Controls.Add(Me._Check_Graph_9)
        Me.FramePERM_USS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePERM_USS.Location = New System.Drawing.Point(168, 24)
        Me.FramePERM_USS.Name = "FramePERM_USS"
        Me.FramePERM_USS.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePERM_USS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePERM_USS.Size = New System.Drawing.Size(263, 293)
        Me.FramePERM_USS.TabIndex = 10
        Me.FramePERM_USS.TabStop = False
        Me.FramePERM_USS.Visible = False
        '
        'FrameSave_Windows_State
        '
        Me.FrameSave_Windows_State.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSave_Windows_State.Controls.Add(Me._cmdAffichage_Save_2)
        Me.FrameSave_Windows_State.Controls.Add(Me._cmdAffichage_Save_0)
        Me.FrameSave_Windows_State.Controls.Add(Me._cmdAffichage_Save_1)
        Me.FrameSave_Windows_State.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSave_Windows_State.Location = New System.Drawing.Point(5, 166)
        Me.FrameSave_Windows_State.Name = "FrameSave_Windows_State"
        Me.FrameSave_Windows_State.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSave_Windows_State.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSave_Windows_State.Size = New System.Drawing.Size(252, 49)
        Me.FrameSave_Windows_State.TabIndex = 23
        Me.FrameSave_Windows_State.TabStop = False
        Me.FrameSave_Windows_State.Text = "Save windows state"
        Me.FrameSave_Windows_State.Visible = False
        '
        '_cmdAffichage_Save_2
        '
        Me._cmdAffichage_Save_2.AutoSize = True
        Me._cmdAffichage_Save_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Save_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Save_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Save_2.Location = New System.Drawing.Point(85, 18)
        Me._cmdAffichage_Save_2.Name = "_cmdAffichage_Save_2"
        Me._cmdAffichage_Save_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Save_2.Size = New System.Drawing.Size(78, 27)
        Me._cmdAffichage_Save_2.TabIndex = 33
        Me._cmdAffichage_Save_2.Text = "data editing"
        Me._cmdAffichage_Save_2.UseVisualStyleBackColor = False
        '
        '_cmdAffichage_Save_0
        '
        Me._cmdAffichage_Save_0.AutoSize = True
        Me._cmdAffichage_Save_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Save_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Save_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Save_0.Location = New System.Drawing.Point(3, 18)
        Me._cmdAffichage_Save_0.Name = "_cmdAffichage_Save_0"
        Me._cmdAffichage_Save_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Save_0.Size = New System.Drawing.Size(78, 27)
        Me._cmdAffichage_Save_0.TabIndex = 24
        Me._cmdAffichage_Save_0.Text = "acquisition"
        Me._cmdAffichage_Save_0.UseVisualStyleBackColor = False
        '
        '_cmdAffichage_Save_1
        '
        Me._cmdAffichage_Save_1.AutoSize = True
        Me._cmdAffichage_Save_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdAffichage_Save_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdAffichage_Save_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdAffichage_Save_1.Location = New System.Drawing.Point(167, 18)
        Me._cmdAffichage_Save_1.Name = "_cmdAffichage_Save_1"
        Me._cmdAffichage_Save_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdAffichage_Save_1.Size = New System.Drawing.Size(78, 27)
        Me._cmdAffichage_Save_1.TabIndex = 25
        Me._cmdAffichage_Save_1.Text = "interpretation"
        Me._cmdAffichage_Save_1.UseVisualStyleBackColor = False
        '
        'FrameRaw_Data
        '
        Me.FrameRaw_Data.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_15)
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_16)
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_18)
        Me.FrameRaw_Data.Controls.Add(Me._Check_Graph_17)
        Me.FrameRaw_Data.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameRaw_Data.Location = New System.Drawing.Point(5, 96)
        Me.FrameRaw_Data.Name = "FrameRaw_Data"
        Me.FrameRaw_Data.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameRaw_Data.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameRaw_Data.Size = New System.Drawing.Size(252, 69)
        Me.FrameRaw_Data.TabIndex = 18
        Me.FrameRaw_Data.TabStop = False
        Me.FrameRaw_Data.Text = " "
        '
        '_Check_Graph_15
        '
        Me._Check_Graph_15.AutoSize = True
        Me._Check_Graph_15.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_15.Location = New System.Drawing.Point(102, 42)
        Me._Check_Graph_15.Name = "_Check_Graph_15"
        Me._Check_Graph_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_15.Size = New System.Drawing.Size(116, 17)
        Me._Check_Graph_15.TabIndex = 22
        Me._Check_Graph_15.Text = "pressure correction"
        Me._Check_Graph_15.UseVisualStyleBackColor = False
        '
        '_Check_Graph_16
        '
        Me._Check_Graph_16.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_16.Location = New System.Drawing.Point(102, 20)
        Me._Check_Graph_16.Name = "_Check_Graph_16"
        Me._Check_Graph_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_16.Size = New System.Drawing.Size(104, 17)
        Me._Check_Graph_16.TabIndex = 21
        Me._Check_Graph_16.Text = "temperature"
        Me._Check_Graph_16.UseVisualStyleBackColor = False
        '
        '_Check_Graph_18
        '
        Me._Check_Graph_18.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_18.Location = New System.Drawing.Point(24, 38)
        Me._Check_Graph_18.Name = "_Check_Graph_18"
        Me._Check_Graph_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_18.Size = New System.Drawing.Size(88, 25)
        Me._Check_Graph_18.TabIndex = 20
        Me._Check_Graph_18.Text = "P2 "
        Me._Check_Graph_18.UseVisualStyleBackColor = False
        '
        '_Check_Graph_17
        '
        Me._Check_Graph_17.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_17.Location = New System.Drawing.Point(24, 16)
        Me._Check_Graph_17.Name = "_Check_Graph_17"
        Me._Check_Graph_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_17.Size = New System.Drawing.Size(88, 25)
        Me._Check_Graph_17.TabIndex = 19
        Me._Check_Graph_17.Text = "P1"
        Me._Check_Graph_17.UseVisualStyleBackColor = False
        '
        'FrameData_Acquisition
        '
        Me.FrameData_Acquisition.BackColor = System.Drawing.SystemColors.Control
        Me.FrameData_Acquisition.Controls.Add(Me._checkChannel_LED_1)
        Me.FrameData_Acquisition.Controls.Add(Me._checkChannel_1)
        Me.FrameData_Acquisition.Controls.Add(Me.lblRecordColonne)
        Me.FrameData_Acquisition.Controls.Add(Me.lblLEDColonne)
        Me.FrameData_Acquisition.Controls.Add(Me.lblDisplayColonne)
        Me.FrameData_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameData_Acquisition.Location = New System.Drawing.Point(5, 214)
        Me.FrameData_Acquisition.Name = "FrameData_Acquisition"
        Me.FrameData_Acquisition.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameData_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameData_Acquisition.Size = New System.Drawing.Size(252, 71)
        Me.FrameData_Acquisition.TabIndex = 26
        Me.FrameData_Acquisition.TabStop = False
        Me.FrameData_Acquisition.Text = "data acquisition"
        Me.FrameData_Acquisition.Visible = False
        '
        '_checkChannel_LED_1
        '
        Me._checkChannel_LED_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_LED_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_LED_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_LED_1.Location = New System.Drawing.Point(200, 44)
        Me._checkChannel_LED_1.Name = "_checkChannel_LED_1"
        Me._checkChannel_LED_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_LED_1.Size = New System.Drawing.Size(13, 16)
        Me._checkChannel_LED_1.TabIndex = 31
        Me._checkChannel_LED_1.Text = "channel A"
        Me._checkChannel_LED_1.UseVisualStyleBackColor = False
        '
        '_checkChannel_1
        '
        Me._checkChannel_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._checkChannel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_1.Location = New System.Drawing.Point(8, 44)
        Me._checkChannel_1.Name = "_checkChannel_1"
        Me._checkChannel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_1.Size = New System.Drawing.Size(121, 16)
        Me._checkChannel_1.TabIndex = 30
        Me._checkChannel_1.Text = "channel A"
        Me._checkChannel_1.UseVisualStyleBackColor = False
        '
        'lblRecordColonne
        '
        Me.lblRecordColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblRecordColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecordColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecordColonne.Location = New System.Drawing.Point(148, 24)
        Me.lblRecordColonne.Name = "lblRecordColonne"
        Me.lblRecordColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecordColonne.Size = New System.Drawing.Size(37, 13)
        Me.lblRecordColonne.TabIndex = 28
        Me.lblRecordColonne.Text = "record"
        '
        'lblLEDColonne
        '
        Me.lblLEDColonne.AutoSize = True
        Me.lblLEDColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblLEDColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLEDColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLEDColonne.Location = New System.Drawing.Point(196, 24)
        Me.lblLEDColonne.Name = "lblLEDColonne"
        Me.lblLEDColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLEDColonne.Size = New System.Drawing.Size(28, 13)
        Me.lblLEDColonne.TabIndex = 29
        Me.lblLEDColonne.Text = "LED"
        '
        'lblDisplayColonne
        '
        Me.lblDisplayColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblDisplayColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplayColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplayColonne.Location = New System.Drawing.Point(100, 24)
        Me.lblDisplayColonne.Name = "lblDisplayColonne"
        Me.lblDisplayColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisplayColonne.Size = New System.Drawing.Size(41, 17)
        Me.lblDisplayColonne.TabIndex = 27
        Me.lblDisplayColonne.Text = "display"
        '
        '_Check_Graph_14
        '
        Me._Check_Graph_14.AutoSize = True
        Me._Check_Graph_14.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_14.Location = New System.Drawing.Point(16, 72)
        Me._Check_Graph_14.Name = "_Check_Graph_14"
        Me._Check_Graph_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_14.Size = New System.Drawing.Size(88, 17)
        Me._Check_Graph_14.TabIndex = 14
        Me._Check_Graph_14.Text = "DP = P1 - P2"
        Me._Check_Graph_14.UseVisualStyleBackColor = False
        '
        '_Check_Graph_13
        '
        Me._Check_Graph_13.AutoSize = True
        Me._Check_Graph_13.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_13.Location = New System.Drawing.Point(131, 42)
        Me._Check_Graph_13.Name = "_Check_Graph_13"
        Me._Check_Graph_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_13.Size = New System.Drawing.Size(110, 17)
        Me._Check_Graph_13.TabIndex = 16
        Me._Check_Graph_13.Text = "Sample fluid mass"
        Me._Check_Graph_13.UseVisualStyleBackColor = False
        '
        '_Check_Graph_10
        '
        Me._Check_Graph_10.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_10.Location = New System.Drawing.Point(131, 75)
        Me._Check_Graph_10.Name = "_Check_Graph_10"
        Me._Check_Graph_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_10.Size = New System.Drawing.Size(100, 21)
        Me._Check_Graph_10.TabIndex = 17
        Me._Check_Graph_10.Text = "Convergence"
        Me._Check_Graph_10.UseVisualStyleBackColor = False
        '
        '_Check_Graph_12
        '
        Me._Check_Graph_12.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_12.Location = New System.Drawing.Point(131, 16)
        Me._Check_Graph_12.Name = "_Check_Graph_12"
        Me._Check_Graph_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_12.Size = New System.Drawing.Size(100, 21)
        Me._Check_Graph_12.TabIndex = 15
        Me._Check_Graph_12.Text = "Pressure profile"
        Me._Check_Graph_12.UseVisualStyleBackColor = False
        '
        '_Check_Graph_8
        '
        Me._Check_Graph_8.AutoSize = True
        Me._Check_Graph_8.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_8.Location = New System.Drawing.Point(16, 32)
        Me._Check_Graph_8.Name = "_Check_Graph_8"
        Me._Check_Graph_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_8.Size = New System.Drawing.Size(39, 17)
        Me._Check_Graph_8.TabIndex = 12
        Me._Check_Graph_8.Text = "P2"
        Me._Check_Graph_8.UseVisualStyleBackColor = False
        '
        '_Check_Graph_7
        '
        Me._Check_Graph_7.AutoSize = True
        Me._Check_Graph_7.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_7.Location = New System.Drawing.Point(16, 12)
        Me._Check_Graph_7.Name = "_Check_Graph_7"
        Me._Check_Graph_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_7.Size = New System.Drawing.Size(39, 17)
        Me._Check_Graph_7.TabIndex = 11
        Me._Check_Graph_7.Text = "P1"
        Me._Check_Graph_7.UseVisualStyleBackColor = False
        '
        '_Check_Graph_9
        '
        Me._Check_Graph_9.AutoSize = True
        Me._Check_Graph_9.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check_Graph_9.Location = New System.Drawing.Point(16, 52)
        Me._Check_Graph_9.Name = "_Check_Graph_9"
        Me._Check_Graph_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_9.Size = New System.Drawing.Size(76, 17)
        Me._Check_Graph_9.TabIndex = 13
        Me._Check_Graph_9.Text = "P1 and P2"
        Me._Check_Graph_9.UseVisualStyleBackColor = False
        '
        'FrameHome
        '
        Me.FrameHome.BackColor = System.Drawing.SystemColors.Control
        Me.FrameHome.Controls.Add(Me.pictSS_Gas)
        Me.FrameHome.Controls.Add(Me.pictSS_Liquid)
        Me.FrameHome.Controls.Add(Me._Check_Graph_6)
        Me.FrameHome.Controls.Add(Me._Check_Graph_3)
        Me.FrameHome.Controls.Add(Me._Check_Graph_4)
        Me.FrameHome.Controls.Add(Me._Check_Graph_1)
        Me.FrameHome.Controls.Add(Me._Check_Graph_5)
        Me.FrameHome.Controls.Add(Me._Check_Graph_2)
        Me.FrameHome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameHome.Location = New System.Drawing.Point(4, 24)
        Me.FrameHome.Name = "FrameHome"
        Me.FrameHome.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameHome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHome.Size = New System.Drawing.Size(161, 233)
        Me.FrameHome.TabIndex = 1
        Me.FrameHome.TabStop = False
        Me.FrameHome.Visible = False
        '
        'pictSS_Gas
        '
        Me.pictSS_Gas.BackColor = System.Drawing.Color.Transparent
        Me.pictSS_Gas.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictSS_Gas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictSS_Gas.Image = CType(resources.GetObject("pictSS_Gas.Image"), System.Drawing.Image)
        Me.pictSS_Gas.Location = New System.Drawing.Point(24, 13)
        Me.pictSS_Gas.Name = "pictSS_Gas"
        Me.pictSS_Gas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictSS_Gas.Size = New System.Drawing.Size(99, 24)
        Me.pictSS_Gas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictSS_Gas.TabIndex = 2
        Me.pictSS_Gas.TabStop = False
        '
        'pictSS_Liquid
        '
        Me.pictSS_Liquid.BackColor = System.Drawing.Color.Transparent
        Me.pictSS_Liquid.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictSS_Liquid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pictSS_Liquid.Image = CType(resources.GetObject("pictSS_Liquid.Image"), System.Drawing.Image)
        Me.pictSS_Liquid.Location = New System.Drawing.Point(24, 16)
        Me.pictSS_Liquid.Name = "pictSS_Liquid"
        Me.pictSS_Liquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictSS_Liquid.Size = New System.Drawing.Size(89, 26)
        Me.pictSS_Liquid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictSS_Liquid.TabIndex = 3
        Me.pictSS_Liquid.TabStop = False
        '
        '_Check_Graph_6
        '
        Me._Check_Graph_6.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_6.Location = New System.Drawing.Point(8, 176)
        Me._Check_Graph_6.Name = "_Check_Graph_6"
        Me._Check_Graph_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_6.Size = New System.Drawing.Size(141, 33)
        Me._Check_Graph_6.TabIndex = 9
        Me._Check_Graph_6.Text = "Klinkenberg correction"
        Me._Check_Graph_6.UseVisualStyleBackColor = False
        '
        '_Check_Graph_3
        '
        Me._Check_Graph_3.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_3.Location = New System.Drawing.Point(8, 48)
        Me._Check_Graph_3.Name = "_Check_Graph_3"
        Me._Check_Graph_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_3.Size = New System.Drawing.Size(105, 33)
        Me._Check_Graph_3.TabIndex = 6
        Me._Check_Graph_3.Text = "Inlet pressure"
        Me._Check_Graph_3.UseVisualStyleBackColor = False
        '
        '_Check_Graph_4
        '
        Me._Check_Graph_4.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_4.Location = New System.Drawing.Point(8, 96)
        Me._Check_Graph_4.Name = "_Check_Graph_4"
        Me._Check_Graph_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_4.Size = New System.Drawing.Size(150, 18)
        Me._Check_Graph_4.TabIndex = 7
        Me._Check_Graph_4.Text = "Outlet pressure"
        Me._Check_Graph_4.UseVisualStyleBackColor = False
        '
        '_Check_Graph_1
        '
        Me._Check_Graph_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_1.Location = New System.Drawing.Point(8, 16)
        Me._Check_Graph_1.Name = "_Check_Graph_1"
        Me._Check_Graph_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_1.Size = New System.Drawing.Size(97, 17)
        Me._Check_Graph_1.TabIndex = 4
        Me._Check_Graph_1.Text = "Y"
        Me._Check_Graph_1.UseVisualStyleBackColor = False
        '
        '_Check_Graph_5
        '
        Me._Check_Graph_5.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_5.Location = New System.Drawing.Point(8, 136)
        Me._Check_Graph_5.Name = "_Check_Graph_5"
        Me._Check_Graph_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_5.Size = New System.Drawing.Size(150, 23)
        Me._Check_Graph_5.TabIndex = 8
        Me._Check_Graph_5.Text = "Ycalc.  vs. Yexp."
        Me._Check_Graph_5.UseVisualStyleBackColor = False
        '
        '_Check_Graph_2
        '
        Me._Check_Graph_2.BackColor = System.Drawing.SystemColors.Control
        Me._Check_Graph_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check_Graph_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Check_Graph_2.Location = New System.Drawing.Point(8, 16)
        Me._Check_Graph_2.Name = "_Check_Graph_2"
        Me._Check_Graph_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check_Graph_2.Size = New System.Drawing.Size(97, 17)
        Me._Check_Graph_2.TabIndex = 5
        Me._Check_Graph_2.Text = "Y"
        Me._Check_Graph_2.UseVisualStyleBackColor = False
        Me._Check_Graph_2.Visible = False
        '
        'lblGraphSelection
        '
        Me.lblGraphSelection.BackColor = System.Drawing.Color.Transparent
        Me.lblGraphSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGraphSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGraphSelection.Location = New System.Drawing.Point(12, 0)
        Me.lblGraphSelection.Name = "lblGraphSelection"
        Me.lblGraphSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGraphSelection.Size = New System.Drawing.Size(153, 29)
        Me.lblGraphSelection.TabIndex = 0
        Me.lblGraphSelection.Text = "Graph selection"
        '
        'frmPERM_GraphTable_Selection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(623, 356)
        Me.Controls.Add(Me._Check_Graph_11)
        Me.Controls.Add(Me.FramePERM_USS)
        Me.Controls.Add(Me.FrameHome)
        Me.Controls.Add(Me.lblGraphSelection)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPERM_GraphTable_Selection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "56"
        Me.Text = "Permeability"
        Me.FramePERM_USS.ResumeLayout(False)
        Me.FramePERM_USS.PerformLayout()
        Me.FrameSave_Windows_State.ResumeLayout(False)
        Me.FrameSave_Windows_State.PerformLayout()
        Me.FrameRaw_Data.ResumeLayout(False)
        Me.FrameRaw_Data.PerformLayout()
        Me.FrameData_Acquisition.ResumeLayout(False)
        Me.FrameData_Acquisition.PerformLayout()
        Me.FrameHome.ResumeLayout(False)
        CType(Me.pictSS_Gas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictSS_Liquid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
