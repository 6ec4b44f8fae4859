Partial Class frmDarcyCap_DAQhome
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdRecord_End = New System.Windows.Forms.Button
		Me.cmdRecord_Pause = New System.Windows.Forms.Button
		Me.cmdRecord_Record = New System.Windows.Forms.Button
		Me.cmdDisplay_Run = New System.Windows.Forms.Button
		Me.cmdDisplay_Pause = New System.Windows.Forms.Button
		Me.cmdDisplay_Reset = New System.Windows.Forms.Button
		Me.txtRecordScaleNb_Send = New System.Windows.Forms.TextBox
		Me.txtRecordScaleNb = New System.Windows.Forms.TextBox
		Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.shpDisplay_Run = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.shpDisplay_Pause = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
		Me.shpRecord_end = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.shpRecord_Pause = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.shpRecord_Record = New Microsoft.VisualBasic.PowerPacks.OvalShape
		Me.FrameRecord = New System.Windows.Forms.GroupBox
		Me.FrameData = New System.Windows.Forms.Panel
		Me._CheckChannel_1 = New System.Windows.Forms.CheckBox
		Me.FrameRecordControls = New System.Windows.Forms.Panel
		Me.Label1 = New System.Windows.Forms.Label
		Me.CheckSave_Ascii = New System.Windows.Forms.CheckBox
		Me.txtRecordNb = New System.Windows.Forms.TextBox
		Me.txtRecordTime = New System.Windows.Forms.TextBox
		Me.cboUnit_Period_Record = New System.Windows.Forms.ComboBox
		Me.txtPeriod_Record = New System.Windows.Forms.TextBox
		Me.cmdRecordFile = New System.Windows.Forms.Button
		Me.cmdAnot = New System.Windows.Forms.Button
		Me.txtAnot = New System.Windows.Forms.TextBox
		Me.CheckPeriodAuto = New System.Windows.Forms.CheckBox
		Me._lblDataRecord_4 = New System.Windows.Forms.Label
		Me._lblDataRecord_2 = New System.Windows.Forms.Label
		Me._lblDataRecord_1 = New System.Windows.Forms.Label
		Me._lblDataRecord_0 = New System.Windows.Forms.Label
		Me.lblRecordFile_Name = New System.Windows.Forms.Label
		Me.lblRecord_Warning = New System.Windows.Forms.Label
		Me._lblDataRecord_3 = New System.Windows.Forms.Label
		Me.cmdStop = New System.Windows.Forms.Button
		Me.cmdBalanceConfig = New System.Windows.Forms.Button
		Me.cmdConfig = New System.Windows.Forms.Button
		Me.FrameDisplay = New System.Windows.Forms.GroupBox
		Me.txtTimeWindow = New System.Windows.Forms.TextBox
		Me.checkTimeWindow = New System.Windows.Forms.CheckBox
		Me.cmdDisplayToRecord = New System.Windows.Forms.Button
		Me.txtPeriod_actual = New System.Windows.Forms.TextBox
		Me.txtPeriod_asked = New System.Windows.Forms.TextBox
		Me.cboUnit_Period = New System.Windows.Forms.ComboBox
		Me.lblDisplayToRecord = New System.Windows.Forms.Label
		Me._lblDataDisplay_1 = New System.Windows.Forms.Label
		Me._lblDataDisplay_0 = New System.Windows.Forms.Label
		Me._lblDataDisplay_2 = New System.Windows.Forms.Label
		Me.lblDisplay_Warning = New System.Windows.Forms.Label
		Me.tmrScan = New System.Windows.Forms.Timer(Me.components)
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.FrameAverage = New System.Windows.Forms.GroupBox
		Me.CheckPeriod_Avgerage_CTR = New System.Windows.Forms.CheckBox
		Me.CheckPeriod_Average = New System.Windows.Forms.CheckBox
		Me.txtPeriod_Average = New System.Windows.Forms.TextBox
		Me.cboUnit_Period_Average = New System.Windows.Forms.ComboBox
		Me.txtDAQAverage = New System.Windows.Forms.TextBox
		Me._lblAverage_3 = New System.Windows.Forms.Label
		Me.lblStatus = New System.Windows.Forms.Label
		Me.SerialPortRS232 = New System.IO.Ports.SerialPort(Me.components)
		Me.FrameRecord.SuspendLayout()
		Me.FrameData.SuspendLayout()
		Me.FrameRecordControls.SuspendLayout()
		Me.FrameDisplay.SuspendLayout()
		Me.FrameAverage.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdRecord_End
		'
		Me.cmdRecord_End.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRecord_End.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRecord_End.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRecord_End.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRecord_End.Location = New System.Drawing.Point(149, 76)
		Me.cmdRecord_End.Name = "cmdRecord_End"
		Me.cmdRecord_End.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRecord_End.Size = New System.Drawing.Size(81, 22)
		Me.cmdRecord_End.TabIndex = 47
		Me.cmdRecord_End.Text = "end record"
		Me.ToolTip1.SetToolTip(Me.cmdRecord_End, "Stop the display. In record mode, stop and close the file")
		Me.cmdRecord_End.UseVisualStyleBackColor = False
		'
		'cmdRecord_Pause
		'
		Me.cmdRecord_Pause.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRecord_Pause.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRecord_Pause.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRecord_Pause.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRecord_Pause.Location = New System.Drawing.Point(77, 76)
		Me.cmdRecord_Pause.Name = "cmdRecord_Pause"
		Me.cmdRecord_Pause.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRecord_Pause.Size = New System.Drawing.Size(70, 22)
		Me.cmdRecord_Pause.TabIndex = 46
		Me.cmdRecord_Pause.Text = "pause"
		Me.ToolTip1.SetToolTip(Me.cmdRecord_Pause, "Pause when in record . No action in display mode")
		Me.cmdRecord_Pause.UseVisualStyleBackColor = False
		'
		'cmdRecord_Record
		'
		Me.cmdRecord_Record.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRecord_Record.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRecord_Record.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRecord_Record.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRecord_Record.Location = New System.Drawing.Point(8, 76)
		Me.cmdRecord_Record.Name = "cmdRecord_Record"
		Me.cmdRecord_Record.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRecord_Record.Size = New System.Drawing.Size(67, 22)
		Me.cmdRecord_Record.TabIndex = 45
		Me.cmdRecord_Record.Text = "continue"
		Me.ToolTip1.SetToolTip(Me.cmdRecord_Record, "Record")
		Me.cmdRecord_Record.UseVisualStyleBackColor = False
		'
		'cmdDisplay_Run
		'
		Me.cmdDisplay_Run.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDisplay_Run.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDisplay_Run.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDisplay_Run.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDisplay_Run.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmdDisplay_Run.Location = New System.Drawing.Point(14, 100)
		Me.cmdDisplay_Run.Name = "cmdDisplay_Run"
		Me.cmdDisplay_Run.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDisplay_Run.Size = New System.Drawing.Size(74, 22)
		Me.cmdDisplay_Run.TabIndex = 24
		Me.cmdDisplay_Run.Text = "start"
		Me.ToolTip1.SetToolTip(Me.cmdDisplay_Run, "start or retart the acquisition")
		Me.cmdDisplay_Run.UseVisualStyleBackColor = False
		'
		'cmdDisplay_Pause
		'
		Me.cmdDisplay_Pause.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDisplay_Pause.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDisplay_Pause.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDisplay_Pause.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDisplay_Pause.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmdDisplay_Pause.Location = New System.Drawing.Point(94, 100)
		Me.cmdDisplay_Pause.Name = "cmdDisplay_Pause"
		Me.cmdDisplay_Pause.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDisplay_Pause.Size = New System.Drawing.Size(63, 22)
		Me.cmdDisplay_Pause.TabIndex = 25
		Me.cmdDisplay_Pause.Text = "pause"
		Me.ToolTip1.SetToolTip(Me.cmdDisplay_Pause, "Pause")
		Me.cmdDisplay_Pause.UseVisualStyleBackColor = False
		'
		'cmdDisplay_Reset
		'
		Me.cmdDisplay_Reset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDisplay_Reset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDisplay_Reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDisplay_Reset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDisplay_Reset.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmdDisplay_Reset.Location = New System.Drawing.Point(164, 100)
		Me.cmdDisplay_Reset.Name = "cmdDisplay_Reset"
		Me.cmdDisplay_Reset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDisplay_Reset.Size = New System.Drawing.Size(61, 22)
		Me.cmdDisplay_Reset.TabIndex = 26
		Me.cmdDisplay_Reset.Text = "reset"
		Me.ToolTip1.SetToolTip(Me.cmdDisplay_Reset, "Stop the display reset time")
		Me.cmdDisplay_Reset.UseVisualStyleBackColor = False
		'
		'txtRecordScaleNb_Send
		'
		Me.txtRecordScaleNb_Send.AcceptsReturn = True
		Me.txtRecordScaleNb_Send.BackColor = System.Drawing.SystemColors.Window
		Me.txtRecordScaleNb_Send.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtRecordScaleNb_Send.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRecordScaleNb_Send.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRecordScaleNb_Send.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRecordScaleNb_Send.Location = New System.Drawing.Point(188, 58)
		Me.txtRecordScaleNb_Send.MaxLength = 0
		Me.txtRecordScaleNb_Send.Name = "txtRecordScaleNb_Send"
		Me.txtRecordScaleNb_Send.ReadOnly = True
		Me.txtRecordScaleNb_Send.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRecordScaleNb_Send.Size = New System.Drawing.Size(40, 13)
		Me.txtRecordScaleNb_Send.TabIndex = 58
		Me.txtRecordScaleNb_Send.TabStop = False
		Me.txtRecordScaleNb_Send.Text = "1000000"
		Me.txtRecordScaleNb_Send.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtRecordScaleNb_Send, "sent")
		'
		'txtRecordScaleNb
		'
		Me.txtRecordScaleNb.AcceptsReturn = True
		Me.txtRecordScaleNb.BackColor = System.Drawing.SystemColors.Window
		Me.txtRecordScaleNb.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtRecordScaleNb.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRecordScaleNb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRecordScaleNb.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRecordScaleNb.Location = New System.Drawing.Point(139, 58)
		Me.txtRecordScaleNb.MaxLength = 0
		Me.txtRecordScaleNb.Name = "txtRecordScaleNb"
		Me.txtRecordScaleNb.ReadOnly = True
		Me.txtRecordScaleNb.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRecordScaleNb.Size = New System.Drawing.Size(40, 13)
		Me.txtRecordScaleNb.TabIndex = 57
		Me.txtRecordScaleNb.TabStop = False
		Me.txtRecordScaleNb.Text = "1000000"
		Me.txtRecordScaleNb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtRecordScaleNb, "received")
		'
		'ShapeContainer2
		'
		Me.ShapeContainer2.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer2.Name = "ShapeContainer2"
		Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpDisplay_Run, Me.shpDisplay_Pause})
		Me.ShapeContainer2.Size = New System.Drawing.Size(241, 142)
		Me.ShapeContainer2.TabIndex = 29
		Me.ShapeContainer2.TabStop = False
		'
		'shpDisplay_Run
		'
		Me.shpDisplay_Run.BackColor = System.Drawing.SystemColors.Window
		Me.shpDisplay_Run.BorderColor = System.Drawing.SystemColors.WindowText
		Me.shpDisplay_Run.FillColor = System.Drawing.Color.Green
		Me.shpDisplay_Run.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpDisplay_Run.Location = New System.Drawing.Point(43, 73)
		Me.shpDisplay_Run.Name = "shpDisplay_Run"
		Me.shpDisplay_Run.Size = New System.Drawing.Size(10, 10)
		Me.shpDisplay_Run.Visible = False
		'
		'shpDisplay_Pause
		'
		Me.shpDisplay_Pause.BackColor = System.Drawing.SystemColors.Window
		Me.shpDisplay_Pause.BorderColor = System.Drawing.SystemColors.WindowText
		Me.shpDisplay_Pause.FillColor = System.Drawing.Color.Green
		Me.shpDisplay_Pause.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpDisplay_Pause.Location = New System.Drawing.Point(115, 73)
		Me.shpDisplay_Pause.Name = "shpDisplay_Pause"
		Me.shpDisplay_Pause.Size = New System.Drawing.Size(10, 10)
		Me.shpDisplay_Pause.Visible = False
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpRecord_end, Me.shpRecord_Pause, Me.shpRecord_Record})
		Me.ShapeContainer1.Size = New System.Drawing.Size(233, 147)
		Me.ShapeContainer1.TabIndex = 55
		Me.ShapeContainer1.TabStop = False
		'
		'shpRecord_end
		'
		Me.shpRecord_end.BackColor = System.Drawing.SystemColors.Window
		Me.shpRecord_end.BorderColor = System.Drawing.SystemColors.WindowText
		Me.shpRecord_end.FillColor = System.Drawing.Color.Green
		Me.shpRecord_end.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpRecord_end.Location = New System.Drawing.Point(192, 63)
		Me.shpRecord_end.Name = "shpRecord_end"
		Me.shpRecord_end.Size = New System.Drawing.Size(10, 10)
		Me.shpRecord_end.Visible = False
		'
		'shpRecord_Pause
		'
		Me.shpRecord_Pause.BackColor = System.Drawing.SystemColors.Window
		Me.shpRecord_Pause.BorderColor = System.Drawing.SystemColors.WindowText
		Me.shpRecord_Pause.FillColor = System.Drawing.Color.Green
		Me.shpRecord_Pause.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpRecord_Pause.Location = New System.Drawing.Point(96, 63)
		Me.shpRecord_Pause.Name = "shpRecord_Pause"
		Me.shpRecord_Pause.Size = New System.Drawing.Size(10, 10)
		Me.shpRecord_Pause.Visible = False
		'
		'shpRecord_Record
		'
		Me.shpRecord_Record.BackColor = System.Drawing.SystemColors.Window
		Me.shpRecord_Record.BorderColor = System.Drawing.SystemColors.WindowText
		Me.shpRecord_Record.FillColor = System.Drawing.Color.Green
		Me.shpRecord_Record.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.shpRecord_Record.Location = New System.Drawing.Point(39, 63)
		Me.shpRecord_Record.Name = "shpRecord_Record"
		Me.shpRecord_Record.Size = New System.Drawing.Size(10, 10)
		Me.shpRecord_Record.Visible = False
		'
		'FrameRecord
		'
		Me.FrameRecord.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameRecord.Controls.Add(Me.FrameData)
		Me.FrameRecord.Controls.Add(Me.FrameRecordControls)
		Me.FrameRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrameRecord.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.FrameRecord.Location = New System.Drawing.Point(4, 298)
		Me.FrameRecord.Name = "FrameRecord"
		Me.FrameRecord.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameRecord.Size = New System.Drawing.Size(241, 239)
		Me.FrameRecord.TabIndex = 30
		Me.FrameRecord.TabStop = False
		Me.FrameRecord.Text = "Data Record"
		'
		'FrameData
		'
		Me.FrameData.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameData.Controls.Add(Me._CheckChannel_1)
		Me.FrameData.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameData.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.FrameData.Location = New System.Drawing.Point(4, 16)
		Me.FrameData.Name = "FrameData"
		Me.FrameData.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameData.Size = New System.Drawing.Size(233, 33)
		Me.FrameData.TabIndex = 31
		'
		'_CheckChannel_1
		'
		Me._CheckChannel_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckChannel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckChannel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CheckChannel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckChannel_1.Location = New System.Drawing.Point(8, 4)
		Me._CheckChannel_1.Name = "_CheckChannel_1"
		Me._CheckChannel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckChannel_1.Size = New System.Drawing.Size(105, 25)
		Me._CheckChannel_1.TabIndex = 32
		Me._CheckChannel_1.Tag = "1"
		Me._CheckChannel_1.Text = "A - channel"
		Me._CheckChannel_1.UseVisualStyleBackColor = False
		'
		'FrameRecordControls
		'
		Me.FrameRecordControls.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameRecordControls.Controls.Add(Me.txtRecordScaleNb_Send)
		Me.FrameRecordControls.Controls.Add(Me.txtRecordScaleNb)
		Me.FrameRecordControls.Controls.Add(Me.Label1)
		Me.FrameRecordControls.Controls.Add(Me.CheckSave_Ascii)
		Me.FrameRecordControls.Controls.Add(Me.txtRecordNb)
		Me.FrameRecordControls.Controls.Add(Me.txtRecordTime)
		Me.FrameRecordControls.Controls.Add(Me.cboUnit_Period_Record)
		Me.FrameRecordControls.Controls.Add(Me.txtPeriod_Record)
		Me.FrameRecordControls.Controls.Add(Me.cmdRecordFile)
		Me.FrameRecordControls.Controls.Add(Me.cmdRecord_End)
		Me.FrameRecordControls.Controls.Add(Me.cmdRecord_Pause)
		Me.FrameRecordControls.Controls.Add(Me.cmdRecord_Record)
		Me.FrameRecordControls.Controls.Add(Me.cmdAnot)
		Me.FrameRecordControls.Controls.Add(Me.txtAnot)
		Me.FrameRecordControls.Controls.Add(Me.CheckPeriodAuto)
		Me.FrameRecordControls.Controls.Add(Me._lblDataRecord_4)
		Me.FrameRecordControls.Controls.Add(Me._lblDataRecord_2)
		Me.FrameRecordControls.Controls.Add(Me._lblDataRecord_1)
		Me.FrameRecordControls.Controls.Add(Me._lblDataRecord_0)
		Me.FrameRecordControls.Controls.Add(Me.lblRecordFile_Name)
		Me.FrameRecordControls.Controls.Add(Me.lblRecord_Warning)
		Me.FrameRecordControls.Controls.Add(Me._lblDataRecord_3)
		Me.FrameRecordControls.Controls.Add(Me.ShapeContainer1)
		Me.FrameRecordControls.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameRecordControls.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.FrameRecordControls.Location = New System.Drawing.Point(4, 83)
		Me.FrameRecordControls.Name = "FrameRecordControls"
		Me.FrameRecordControls.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameRecordControls.Size = New System.Drawing.Size(233, 147)
		Me.FrameRecordControls.TabIndex = 33
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(84, 57)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(49, 13)
		Me.Label1.TabIndex = 56
		Me.Label1.Text = "# scale"
		'
		'CheckSave_Ascii
		'
		Me.CheckSave_Ascii.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckSave_Ascii.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckSave_Ascii.Enabled = False
		Me.CheckSave_Ascii.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckSave_Ascii.ForeColor = System.Drawing.Color.White
		Me.CheckSave_Ascii.Location = New System.Drawing.Point(20, 152)
		Me.CheckSave_Ascii.Name = "CheckSave_Ascii"
		Me.CheckSave_Ascii.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckSave_Ascii.Size = New System.Drawing.Size(201, 17)
		Me.CheckSave_Ascii.TabIndex = 54
		Me.CheckSave_Ascii.TabStop = False
		Me.CheckSave_Ascii.Text = "Save Ascii File (temp folder)"
		Me.CheckSave_Ascii.UseVisualStyleBackColor = False
		Me.CheckSave_Ascii.Visible = False
		'
		'txtRecordNb
		'
		Me.txtRecordNb.AcceptsReturn = True
		Me.txtRecordNb.BackColor = System.Drawing.SystemColors.Window
		Me.txtRecordNb.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtRecordNb.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRecordNb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRecordNb.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRecordNb.Location = New System.Drawing.Point(140, 41)
		Me.txtRecordNb.MaxLength = 0
		Me.txtRecordNb.Name = "txtRecordNb"
		Me.txtRecordNb.ReadOnly = True
		Me.txtRecordNb.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRecordNb.Size = New System.Drawing.Size(53, 13)
		Me.txtRecordNb.TabIndex = 43
		Me.txtRecordNb.TabStop = False
		Me.txtRecordNb.Text = "1000000"
		Me.txtRecordNb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtRecordTime
		'
		Me.txtRecordTime.AcceptsReturn = True
		Me.txtRecordTime.BackColor = System.Drawing.SystemColors.Window
		Me.txtRecordTime.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRecordTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRecordTime.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRecordTime.Location = New System.Drawing.Point(124, 17)
		Me.txtRecordTime.MaxLength = 0
		Me.txtRecordTime.Name = "txtRecordTime"
		Me.txtRecordTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRecordTime.Size = New System.Drawing.Size(69, 20)
		Me.txtRecordTime.TabIndex = 40
		Me.txtRecordTime.TabStop = False
		'
		'cboUnit_Period_Record
		'
		Me.cboUnit_Period_Record.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Period_Record.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Period_Record.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Period_Record.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboUnit_Period_Record.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Period_Record.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Period_Record.Location = New System.Drawing.Point(77, 17)
		Me.cboUnit_Period_Record.Name = "cboUnit_Period_Record"
		Me.cboUnit_Period_Record.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Period_Record.Size = New System.Drawing.Size(44, 21)
		Me.cboUnit_Period_Record.TabIndex = 39
		'
		'txtPeriod_Record
		'
		Me.txtPeriod_Record.AcceptsReturn = True
		Me.txtPeriod_Record.BackColor = System.Drawing.SystemColors.Window
		Me.txtPeriod_Record.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPeriod_Record.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPeriod_Record.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPeriod_Record.Location = New System.Drawing.Point(10, 17)
		Me.txtPeriod_Record.MaxLength = 0
		Me.txtPeriod_Record.Name = "txtPeriod_Record"
		Me.txtPeriod_Record.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPeriod_Record.Size = New System.Drawing.Size(65, 20)
		Me.txtPeriod_Record.TabIndex = 38
		Me.txtPeriod_Record.Text = "0.0000"
		'
		'cmdRecordFile
		'
		Me.cmdRecordFile.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRecordFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRecordFile.Enabled = False
		Me.cmdRecordFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRecordFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRecordFile.Location = New System.Drawing.Point(0, 169)
		Me.cmdRecordFile.Name = "cmdRecordFile"
		Me.cmdRecordFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRecordFile.Size = New System.Drawing.Size(87, 23)
		Me.cmdRecordFile.TabIndex = 50
		Me.cmdRecordFile.TabStop = False
		Me.cmdRecordFile.Text = "name (optional)"
		Me.cmdRecordFile.UseVisualStyleBackColor = False
		Me.cmdRecordFile.Visible = False
		'
		'cmdAnot
		'
		Me.cmdAnot.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAnot.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAnot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAnot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAnot.Location = New System.Drawing.Point(8, 103)
		Me.cmdAnot.Name = "cmdAnot"
		Me.cmdAnot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAnot.Size = New System.Drawing.Size(67, 37)
		Me.cmdAnot.TabIndex = 48
		Me.cmdAnot.Text = "insert comment"
		Me.cmdAnot.UseVisualStyleBackColor = False
		Me.cmdAnot.Visible = False
		'
		'txtAnot
		'
		Me.txtAnot.BackColor = System.Drawing.SystemColors.Window
		Me.txtAnot.CausesValidation = False
		Me.txtAnot.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAnot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAnot.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAnot.Location = New System.Drawing.Point(77, 104)
		Me.txtAnot.MaxLength = 0
		Me.txtAnot.Multiline = True
		Me.txtAnot.Name = "txtAnot"
		Me.txtAnot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAnot.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtAnot.Size = New System.Drawing.Size(153, 35)
		Me.txtAnot.TabIndex = 49
		Me.txtAnot.Visible = False
		'
		'CheckPeriodAuto
		'
		Me.CheckPeriodAuto.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckPeriodAuto.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPeriodAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckPeriodAuto.ForeColor = System.Drawing.Color.White
		Me.CheckPeriodAuto.Location = New System.Drawing.Point(202, 34)
		Me.CheckPeriodAuto.Name = "CheckPeriodAuto"
		Me.CheckPeriodAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPeriodAuto.Size = New System.Drawing.Size(13, 13)
		Me.CheckPeriodAuto.TabIndex = 41
		Me.CheckPeriodAuto.UseVisualStyleBackColor = False
		'
		'_lblDataRecord_4
		'
		Me._lblDataRecord_4.AutoSize = True
		Me._lblDataRecord_4.BackColor = System.Drawing.Color.Transparent
		Me._lblDataRecord_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDataRecord_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDataRecord_4.ForeColor = System.Drawing.Color.White
		Me._lblDataRecord_4.Location = New System.Drawing.Point(85, 42)
		Me._lblDataRecord_4.Name = "_lblDataRecord_4"
		Me._lblDataRecord_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDataRecord_4.Size = New System.Drawing.Size(55, 13)
		Me._lblDataRecord_4.TabIndex = 44
		Me._lblDataRecord_4.Text = "# record"
		'
		'_lblDataRecord_2
		'
		Me._lblDataRecord_2.BackColor = System.Drawing.Color.Transparent
		Me._lblDataRecord_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDataRecord_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDataRecord_2.ForeColor = System.Drawing.Color.White
		Me._lblDataRecord_2.Location = New System.Drawing.Point(132, 3)
		Me._lblDataRecord_2.Name = "_lblDataRecord_2"
		Me._lblDataRecord_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDataRecord_2.Size = New System.Drawing.Size(57, 17)
		Me._lblDataRecord_2.TabIndex = 36
		Me._lblDataRecord_2.Text = "rec.time"
		'
		'_lblDataRecord_1
		'
		Me._lblDataRecord_1.BackColor = System.Drawing.Color.Transparent
		Me._lblDataRecord_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDataRecord_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDataRecord_1.ForeColor = System.Drawing.Color.White
		Me._lblDataRecord_1.Location = New System.Drawing.Point(86, 3)
		Me._lblDataRecord_1.Name = "_lblDataRecord_1"
		Me._lblDataRecord_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDataRecord_1.Size = New System.Drawing.Size(32, 17)
		Me._lblDataRecord_1.TabIndex = 35
		Me._lblDataRecord_1.Text = "unit"
		'
		'_lblDataRecord_0
		'
		Me._lblDataRecord_0.BackColor = System.Drawing.Color.Transparent
		Me._lblDataRecord_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDataRecord_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDataRecord_0.ForeColor = System.Drawing.Color.White
		Me._lblDataRecord_0.Location = New System.Drawing.Point(16, 3)
		Me._lblDataRecord_0.Name = "_lblDataRecord_0"
		Me._lblDataRecord_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDataRecord_0.Size = New System.Drawing.Size(49, 17)
		Me._lblDataRecord_0.TabIndex = 34
		Me._lblDataRecord_0.Text = "period"
		'
		'lblRecordFile_Name
		'
		Me.lblRecordFile_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblRecordFile_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblRecordFile_Name.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRecordFile_Name.Enabled = False
		Me.lblRecordFile_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRecordFile_Name.ForeColor = System.Drawing.Color.Red
		Me.lblRecordFile_Name.Location = New System.Drawing.Point(89, 169)
		Me.lblRecordFile_Name.Name = "lblRecordFile_Name"
		Me.lblRecordFile_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRecordFile_Name.Size = New System.Drawing.Size(145, 23)
		Me.lblRecordFile_Name.TabIndex = 51
		Me.lblRecordFile_Name.Text = "default name"
		Me.lblRecordFile_Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblRecordFile_Name.Visible = False
		'
		'lblRecord_Warning
		'
		Me.lblRecord_Warning.AutoSize = True
		Me.lblRecord_Warning.BackColor = System.Drawing.Color.Red
		Me.lblRecord_Warning.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRecord_Warning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRecord_Warning.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRecord_Warning.Location = New System.Drawing.Point(13, 43)
		Me.lblRecord_Warning.Name = "lblRecord_Warning"
		Me.lblRecord_Warning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRecord_Warning.Size = New System.Drawing.Size(59, 13)
		Me.lblRecord_Warning.TabIndex = 42
		Me.lblRecord_Warning.Text = labelInfo_MemFull
		Me.lblRecord_Warning.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblRecord_Warning.Visible = False
		'
		'_lblDataRecord_3
		'
		Me._lblDataRecord_3.BackColor = System.Drawing.Color.Transparent
		Me._lblDataRecord_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDataRecord_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDataRecord_3.ForeColor = System.Drawing.Color.White
		Me._lblDataRecord_3.Location = New System.Drawing.Point(194, 3)
		Me._lblDataRecord_3.Name = "_lblDataRecord_3"
		Me._lblDataRecord_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDataRecord_3.Size = New System.Drawing.Size(36, 28)
		Me._lblDataRecord_3.TabIndex = 37
		Me._lblDataRecord_3.Text = "period auto."
		Me._lblDataRecord_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cmdStop
		'
		Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStop.Location = New System.Drawing.Point(4, 2)
		Me.cmdStop.Name = "cmdStop"
		Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStop.Size = New System.Drawing.Size(57, 25)
		Me.cmdStop.TabIndex = 0
		Me.cmdStop.Text = "stop"
		Me.cmdStop.UseVisualStyleBackColor = False
		'
		'cmdBalanceConfig
		'
		Me.cmdBalanceConfig.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBalanceConfig.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBalanceConfig.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBalanceConfig.Location = New System.Drawing.Point(157, 2)
		Me.cmdBalanceConfig.Name = "cmdBalanceConfig"
		Me.cmdBalanceConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBalanceConfig.Size = New System.Drawing.Size(88, 25)
		Me.cmdBalanceConfig.TabIndex = 2
		Me.cmdBalanceConfig.Text = "Balance config"
		Me.cmdBalanceConfig.UseVisualStyleBackColor = False
		Me.cmdBalanceConfig.Visible = False
		'
		'cmdConfig
		'
		Me.cmdConfig.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConfig.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConfig.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConfig.Location = New System.Drawing.Point(64, 2)
		Me.cmdConfig.Name = "cmdConfig"
		Me.cmdConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConfig.Size = New System.Drawing.Size(89, 25)
		Me.cmdConfig.TabIndex = 1
		Me.cmdConfig.Tag = "107"
		Me.cmdConfig.Text = "DAQ config"
		Me.cmdConfig.UseVisualStyleBackColor = False
		'
		'FrameDisplay
		'
		Me.FrameDisplay.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameDisplay.Controls.Add(Me.txtTimeWindow)
		Me.FrameDisplay.Controls.Add(Me.checkTimeWindow)
		Me.FrameDisplay.Controls.Add(Me.cmdDisplayToRecord)
		Me.FrameDisplay.Controls.Add(Me.cmdDisplay_Run)
		Me.FrameDisplay.Controls.Add(Me.cmdDisplay_Pause)
		Me.FrameDisplay.Controls.Add(Me.txtPeriod_actual)
		Me.FrameDisplay.Controls.Add(Me.txtPeriod_asked)
		Me.FrameDisplay.Controls.Add(Me.cboUnit_Period)
		Me.FrameDisplay.Controls.Add(Me.cmdDisplay_Reset)
		Me.FrameDisplay.Controls.Add(Me.lblDisplayToRecord)
		Me.FrameDisplay.Controls.Add(Me._lblDataDisplay_1)
		Me.FrameDisplay.Controls.Add(Me._lblDataDisplay_0)
		Me.FrameDisplay.Controls.Add(Me._lblDataDisplay_2)
		Me.FrameDisplay.Controls.Add(Me.lblDisplay_Warning)
		Me.FrameDisplay.Controls.Add(Me.ShapeContainer2)
		Me.FrameDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrameDisplay.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.FrameDisplay.Location = New System.Drawing.Point(4, 138)
		Me.FrameDisplay.Name = "FrameDisplay"
		Me.FrameDisplay.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameDisplay.Size = New System.Drawing.Size(241, 155)
		Me.FrameDisplay.TabIndex = 14
		Me.FrameDisplay.TabStop = False
		Me.FrameDisplay.Text = "Data Display"
		'
		'txtTimeWindow
		'
		Me.txtTimeWindow.AcceptsReturn = True
		Me.txtTimeWindow.BackColor = System.Drawing.SystemColors.Window
		Me.txtTimeWindow.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTimeWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTimeWindow.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTimeWindow.Location = New System.Drawing.Point(176, 60)
		Me.txtTimeWindow.MaxLength = 0
		Me.txtTimeWindow.Name = "txtTimeWindow"
		Me.txtTimeWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTimeWindow.Size = New System.Drawing.Size(49, 20)
		Me.txtTimeWindow.TabIndex = 23
		'
		'checkTimeWindow
		'
		Me.checkTimeWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.checkTimeWindow.Cursor = System.Windows.Forms.Cursors.Default
		Me.checkTimeWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.checkTimeWindow.ForeColor = System.Drawing.Color.White
		Me.checkTimeWindow.Location = New System.Drawing.Point(94, 64)
		Me.checkTimeWindow.Name = "checkTimeWindow"
		Me.checkTimeWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.checkTimeWindow.Size = New System.Drawing.Size(86, 15)
		Me.checkTimeWindow.TabIndex = 22
		Me.checkTimeWindow.Text = "time window"
		Me.checkTimeWindow.UseVisualStyleBackColor = False
		'
		'cmdDisplayToRecord
		'
		Me.cmdDisplayToRecord.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDisplayToRecord.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDisplayToRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDisplayToRecord.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDisplayToRecord.Location = New System.Drawing.Point(128, 126)
		Me.cmdDisplayToRecord.Name = "cmdDisplayToRecord"
		Me.cmdDisplayToRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDisplayToRecord.Size = New System.Drawing.Size(109, 20)
		Me.cmdDisplayToRecord.TabIndex = 28
		Me.cmdDisplayToRecord.Text = "display to record"
		Me.cmdDisplayToRecord.UseVisualStyleBackColor = False
		'
		'txtPeriod_actual
		'
		Me.txtPeriod_actual.AcceptsReturn = True
		Me.txtPeriod_actual.BackColor = System.Drawing.SystemColors.Window
		Me.txtPeriod_actual.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPeriod_actual.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPeriod_actual.Location = New System.Drawing.Point(94, 34)
		Me.txtPeriod_actual.MaxLength = 0
		Me.txtPeriod_actual.Name = "txtPeriod_actual"
		Me.txtPeriod_actual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPeriod_actual.Size = New System.Drawing.Size(63, 20)
		Me.txtPeriod_actual.TabIndex = 19
		Me.txtPeriod_actual.TabStop = False
		'
		'txtPeriod_asked
		'
		Me.txtPeriod_asked.AcceptsReturn = True
		Me.txtPeriod_asked.BackColor = System.Drawing.SystemColors.Window
		Me.txtPeriod_asked.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPeriod_asked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPeriod_asked.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPeriod_asked.Location = New System.Drawing.Point(14, 34)
		Me.txtPeriod_asked.MaxLength = 0
		Me.txtPeriod_asked.Name = "txtPeriod_asked"
		Me.txtPeriod_asked.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPeriod_asked.Size = New System.Drawing.Size(74, 20)
		Me.txtPeriod_asked.TabIndex = 18
		Me.txtPeriod_asked.Text = "1000"
		'
		'cboUnit_Period
		'
		Me.cboUnit_Period.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Period.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Period.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Period.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboUnit_Period.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Period.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Period.Location = New System.Drawing.Point(164, 34)
		Me.cboUnit_Period.Name = "cboUnit_Period"
		Me.cboUnit_Period.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Period.Size = New System.Drawing.Size(61, 21)
		Me.cboUnit_Period.TabIndex = 20
		'
		'lblDisplayToRecord
		'
		Me.lblDisplayToRecord.BackColor = System.Drawing.Color.Transparent
		Me.lblDisplayToRecord.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDisplayToRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDisplayToRecord.ForeColor = System.Drawing.Color.White
		Me.lblDisplayToRecord.Location = New System.Drawing.Point(4, 126)
		Me.lblDisplayToRecord.Name = "lblDisplayToRecord"
		Me.lblDisplayToRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDisplayToRecord.Size = New System.Drawing.Size(141, 29)
		Me.lblDisplayToRecord.TabIndex = 27
		Me.lblDisplayToRecord.Text = "Display to active records, erase any other records"
		'
		'_lblDataDisplay_1
		'
		Me._lblDataDisplay_1.BackColor = System.Drawing.Color.Transparent
		Me._lblDataDisplay_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDataDisplay_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDataDisplay_1.ForeColor = System.Drawing.Color.White
		Me._lblDataDisplay_1.Location = New System.Drawing.Point(103, 18)
		Me._lblDataDisplay_1.Name = "_lblDataDisplay_1"
		Me._lblDataDisplay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDataDisplay_1.Size = New System.Drawing.Size(77, 17)
		Me._lblDataDisplay_1.TabIndex = 16
		Me._lblDataDisplay_1.Text = "actual period"
		'
		'_lblDataDisplay_0
		'
		Me._lblDataDisplay_0.BackColor = System.Drawing.Color.Transparent
		Me._lblDataDisplay_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDataDisplay_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDataDisplay_0.ForeColor = System.Drawing.Color.White
		Me._lblDataDisplay_0.Location = New System.Drawing.Point(20, 18)
		Me._lblDataDisplay_0.Name = "_lblDataDisplay_0"
		Me._lblDataDisplay_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDataDisplay_0.Size = New System.Drawing.Size(77, 17)
		Me._lblDataDisplay_0.TabIndex = 15
		Me._lblDataDisplay_0.Text = "asked period"
		'
		'_lblDataDisplay_2
		'
		Me._lblDataDisplay_2.BackColor = System.Drawing.Color.Transparent
		Me._lblDataDisplay_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDataDisplay_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblDataDisplay_2.ForeColor = System.Drawing.Color.White
		Me._lblDataDisplay_2.Location = New System.Drawing.Point(186, 18)
		Me._lblDataDisplay_2.Name = "_lblDataDisplay_2"
		Me._lblDataDisplay_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDataDisplay_2.Size = New System.Drawing.Size(29, 17)
		Me._lblDataDisplay_2.TabIndex = 17
		Me._lblDataDisplay_2.Text = "unit"
		'
		'lblDisplay_Warning
		'
		Me.lblDisplay_Warning.BackColor = System.Drawing.Color.Red
		Me.lblDisplay_Warning.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDisplay_Warning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDisplay_Warning.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDisplay_Warning.Location = New System.Drawing.Point(14, 59)
		Me.lblDisplay_Warning.Name = "lblDisplay_Warning"
		Me.lblDisplay_Warning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDisplay_Warning.Size = New System.Drawing.Size(74, 20)
		Me.lblDisplay_Warning.TabIndex = 21
		Me.lblDisplay_Warning.Text = labelInfo_MemFull
		Me.lblDisplay_Warning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblDisplay_Warning.Visible = False
		'
		'tmrScan
		'
		Me.tmrScan.Interval = 1
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(278, 460)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(81, 25)
		Me.cmdValidate.TabIndex = 52
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'FrameAverage
		'
		Me.FrameAverage.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FrameAverage.Controls.Add(Me.CheckPeriod_Avgerage_CTR)
		Me.FrameAverage.Controls.Add(Me.CheckPeriod_Average)
		Me.FrameAverage.Controls.Add(Me.txtPeriod_Average)
		Me.FrameAverage.Controls.Add(Me.cboUnit_Period_Average)
		Me.FrameAverage.Controls.Add(Me.txtDAQAverage)
		Me.FrameAverage.Controls.Add(Me._lblAverage_3)
		Me.FrameAverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrameAverage.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.FrameAverage.Location = New System.Drawing.Point(4, 54)
		Me.FrameAverage.Name = "FrameAverage"
		Me.FrameAverage.Padding = New System.Windows.Forms.Padding(0)
		Me.FrameAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameAverage.Size = New System.Drawing.Size(241, 81)
		Me.FrameAverage.TabIndex = 8
		Me.FrameAverage.TabStop = False
		Me.FrameAverage.Text = "Averaging"
		'
		'CheckPeriod_Avgerage_CTR
		'
		Me.CheckPeriod_Avgerage_CTR.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckPeriod_Avgerage_CTR.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPeriod_Avgerage_CTR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckPeriod_Avgerage_CTR.ForeColor = System.Drawing.Color.White
		Me.CheckPeriod_Avgerage_CTR.Location = New System.Drawing.Point(118, 60)
		Me.CheckPeriod_Avgerage_CTR.Name = "CheckPeriod_Avgerage_CTR"
		Me.CheckPeriod_Avgerage_CTR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPeriod_Avgerage_CTR.Size = New System.Drawing.Size(101, 15)
		Me.CheckPeriod_Avgerage_CTR.TabIndex = 53
		Me.CheckPeriod_Avgerage_CTR.Text = "CTR total period"
		Me.CheckPeriod_Avgerage_CTR.UseVisualStyleBackColor = False
		'
		'CheckPeriod_Average
		'
		Me.CheckPeriod_Average.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.CheckPeriod_Average.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckPeriod_Average.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckPeriod_Average.ForeColor = System.Drawing.Color.White
		Me.CheckPeriod_Average.Location = New System.Drawing.Point(118, 14)
		Me.CheckPeriod_Average.Name = "CheckPeriod_Average"
		Me.CheckPeriod_Average.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckPeriod_Average.Size = New System.Drawing.Size(101, 17)
		Me.CheckPeriod_Average.TabIndex = 10
		Me.CheckPeriod_Average.Text = "specific period"
		Me.CheckPeriod_Average.UseVisualStyleBackColor = False
		'
		'txtPeriod_Average
		'
		Me.txtPeriod_Average.AcceptsReturn = True
		Me.txtPeriod_Average.BackColor = System.Drawing.SystemColors.Window
		Me.txtPeriod_Average.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPeriod_Average.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPeriod_Average.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPeriod_Average.Location = New System.Drawing.Point(118, 32)
		Me.txtPeriod_Average.MaxLength = 0
		Me.txtPeriod_Average.Name = "txtPeriod_Average"
		Me.txtPeriod_Average.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPeriod_Average.Size = New System.Drawing.Size(45, 20)
		Me.txtPeriod_Average.TabIndex = 12
		Me.txtPeriod_Average.Text = "1000.00"
		'
		'cboUnit_Period_Average
		'
		Me.cboUnit_Period_Average.BackColor = System.Drawing.SystemColors.Window
		Me.cboUnit_Period_Average.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUnit_Period_Average.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUnit_Period_Average.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboUnit_Period_Average.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit_Period_Average.Items.AddRange(New Object() {"micron", "mm", "cm", "m", "inch", "foot"})
		Me.cboUnit_Period_Average.Location = New System.Drawing.Point(180, 32)
		Me.cboUnit_Period_Average.Name = "cboUnit_Period_Average"
		Me.cboUnit_Period_Average.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUnit_Period_Average.Size = New System.Drawing.Size(45, 21)
		Me.cboUnit_Period_Average.TabIndex = 13
		'
		'txtDAQAverage
		'
		Me.txtDAQAverage.AcceptsReturn = True
		Me.txtDAQAverage.BackColor = System.Drawing.SystemColors.Window
		Me.txtDAQAverage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDAQAverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDAQAverage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDAQAverage.Location = New System.Drawing.Point(34, 32)
		Me.txtDAQAverage.MaxLength = 0
		Me.txtDAQAverage.Name = "txtDAQAverage"
		Me.txtDAQAverage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDAQAverage.Size = New System.Drawing.Size(41, 20)
		Me.txtDAQAverage.TabIndex = 11
		Me.txtDAQAverage.Text = "1000"
		'
		'_lblAverage_3
		'
		Me._lblAverage_3.BackColor = System.Drawing.Color.Transparent
		Me._lblAverage_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAverage_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAverage_3.ForeColor = System.Drawing.Color.White
		Me._lblAverage_3.Location = New System.Drawing.Point(48, 16)
		Me._lblAverage_3.Name = "_lblAverage_3"
		Me._lblAverage_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAverage_3.Size = New System.Drawing.Size(13, 11)
		Me._lblAverage_3.TabIndex = 9
		Me._lblAverage_3.Text = "n"
		'
		'lblStatus
		'
		Me.lblStatus.AutoSize = True
		Me.lblStatus.Location = New System.Drawing.Point(4, 31)
		Me.lblStatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(69, 13)
		Me.lblStatus.TabIndex = 53
		Me.lblStatus.Text = "Status: ready"
		'
		'SerialPortRS232
		'
		Me.SerialPortRS232.DtrEnable = True
		Me.SerialPortRS232.Handshake = System.IO.Ports.Handshake.XOnXOff
		Me.SerialPortRS232.ReadBufferSize = 2048
		Me.SerialPortRS232.RtsEnable = True
		'
		'frmDarcyCap_DAQhome
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(256, 543)
		Me.Controls.Add(Me.lblStatus)
		Me.Controls.Add(Me.FrameRecord)
		Me.Controls.Add(Me.cmdStop)
		Me.Controls.Add(Me.cmdBalanceConfig)
		Me.Controls.Add(Me.cmdConfig)
		Me.Controls.Add(Me.FrameDisplay)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.FrameAverage)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(-1, 18)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDarcyCap_DAQhome"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "107"
		Me.Text = "data acquisition"
		Me.FrameRecord.ResumeLayout(False)
		Me.FrameData.ResumeLayout(False)
		Me.FrameRecordControls.ResumeLayout(False)
		Me.FrameRecordControls.PerformLayout()
		Me.FrameDisplay.ResumeLayout(False)
		Me.FrameDisplay.PerformLayout()
		Me.FrameAverage.ResumeLayout(False)
		Me.FrameAverage.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
