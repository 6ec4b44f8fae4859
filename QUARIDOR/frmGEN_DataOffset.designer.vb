<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGEN_DataOffset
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
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
	Public WithEvents LabelWarning As System.Windows.Forms.Label
	Public WithEvents frameOffset As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_DataOffset))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._txt_Offset_1 = New System.Windows.Forms.TextBox
		Me._txt_Offset_2 = New System.Windows.Forms.TextBox
		Me.cmdvalidate = New System.Windows.Forms.Button
		Me.frameOffset = New System.Windows.Forms.GroupBox
		Me.cmdCalculate = New System.Windows.Forms.Button
		Me.cmdReset = New System.Windows.Forms.Button
		Me.Frame_Date_offset = New System.Windows.Forms.GroupBox
		Me.Txt_Raw_data_Date_Start = New System.Windows.Forms.TextBox
		Me.cmd_rawdata_starting_date = New System.Windows.Forms.Button
		Me._Label_2 = New System.Windows.Forms.Label
		Me.Frame_X_offset = New System.Windows.Forms.GroupBox
		Me._txt_Offset_0 = New System.Windows.Forms.TextBox
		Me._CheckNegVal_0 = New System.Windows.Forms.CheckBox
		Me._Label_1 = New System.Windows.Forms.Label
		Me.Frame_Y_Offset = New System.Windows.Forms.GroupBox
		Me.Picture_EqYoffset = New System.Windows.Forms.PictureBox
		Me._CheckNegVal_1 = New System.Windows.Forms.CheckBox
		Me._Label_0 = New System.Windows.Forms.Label
		Me.lbl_Y_final = New System.Windows.Forms.Label
		Me.lbl_Y_initial = New System.Windows.Forms.Label
		Me.LabelWarning = New System.Windows.Forms.Label
		Me.frameOffset.SuspendLayout()
		Me.Frame_Date_offset.SuspendLayout()
		Me.Frame_X_offset.SuspendLayout()
		Me.Frame_Y_Offset.SuspendLayout()
		CType(Me.Picture_EqYoffset, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me._txt_Offset_1.AcceptsReturn = True
		Me._txt_Offset_1.BackColor = System.Drawing.SystemColors.Window
		Me._txt_Offset_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txt_Offset_1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txt_Offset_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txt_Offset_1.Location = New System.Drawing.Point(120, 128)
		Me._txt_Offset_1.MaxLength = 0
		Me._txt_Offset_1.Name = "_txt_Offset_1"
		Me._txt_Offset_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txt_Offset_1.Size = New System.Drawing.Size(65, 22)
		Me._txt_Offset_1.TabIndex = 3
		Me._txt_Offset_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me._txt_Offset_1, "offset at Xmin")
		Me._txt_Offset_2.AcceptsReturn = True
		Me._txt_Offset_2.BackColor = System.Drawing.SystemColors.Window
		Me._txt_Offset_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txt_Offset_2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txt_Offset_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txt_Offset_2.Location = New System.Drawing.Point(120, 152)
		Me._txt_Offset_2.MaxLength = 0
		Me._txt_Offset_2.Name = "_txt_Offset_2"
		Me._txt_Offset_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txt_Offset_2.Size = New System.Drawing.Size(65, 22)
		Me._txt_Offset_2.TabIndex = 5
		Me._txt_Offset_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.ToolTip1.SetToolTip(Me._txt_Offset_2, "offset at Xmax")
		Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdvalidate.CausesValidation = False
		Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdvalidate.Location = New System.Drawing.Point(300, 16)
		Me.cmdvalidate.Name = "cmdvalidate"
		Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdvalidate.Size = New System.Drawing.Size(81, 25)
		Me.cmdvalidate.TabIndex = 1
		Me.cmdvalidate.TabStop = False
		Me.cmdvalidate.Text = "validate"
		Me.cmdvalidate.UseVisualStyleBackColor = False
		Me.frameOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.frameOffset.Controls.Add(Me.cmdCalculate)
		Me.frameOffset.Controls.Add(Me.cmdReset)
		Me.frameOffset.Controls.Add(Me.Frame_Date_offset)
		Me.frameOffset.Controls.Add(Me.Frame_X_offset)
		Me.frameOffset.Controls.Add(Me.Frame_Y_Offset)
		Me.frameOffset.Controls.Add(Me.LabelWarning)
		Me.frameOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frameOffset.ForeColor = System.Drawing.Color.Black
		Me.frameOffset.Location = New System.Drawing.Point(0, 0)
		Me.frameOffset.Name = "frameOffset"
		Me.frameOffset.Padding = New System.Windows.Forms.Padding(0)
		Me.frameOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frameOffset.Size = New System.Drawing.Size(269, 438)
		Me.frameOffset.TabIndex = 0
		Me.frameOffset.TabStop = False
		Me.frameOffset.Text = "Infoproperties(indice).Name"
		Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate.Location = New System.Drawing.Point(50, 381)
		Me.cmdCalculate.Name = "cmdCalculate"
		Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate.Size = New System.Drawing.Size(65, 21)
		Me.cmdCalculate.TabIndex = 3
		Me.cmdCalculate.Text = "calculate"
		Me.cmdCalculate.UseVisualStyleBackColor = False
		Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReset.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReset.Location = New System.Drawing.Point(168, 381)
		Me.cmdReset.Name = "cmdReset"
		Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReset.Size = New System.Drawing.Size(65, 21)
		Me.cmdReset.TabIndex = 4
		Me.cmdReset.Text = "reset to 0"
		Me.cmdReset.UseVisualStyleBackColor = False
		Me.Frame_Date_offset.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_Date_offset.Controls.Add(Me.Txt_Raw_data_Date_Start)
		Me.Frame_Date_offset.Controls.Add(Me.cmd_rawdata_starting_date)
		Me.Frame_Date_offset.Controls.Add(Me._Label_2)
		Me.Frame_Date_offset.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame_Date_offset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_Date_offset.Location = New System.Drawing.Point(10, 103)
		Me.Frame_Date_offset.Name = "Frame_Date_offset"
		Me.Frame_Date_offset.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_Date_offset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_Date_offset.Size = New System.Drawing.Size(249, 89)
		Me.Frame_Date_offset.TabIndex = 1
		Me.Frame_Date_offset.TabStop = False
		Me.Frame_Date_offset.Text = "raw data starting date"
		Me.Txt_Raw_data_Date_Start.AcceptsReturn = True
		Me.Txt_Raw_data_Date_Start.BackColor = System.Drawing.SystemColors.Window
		Me.Txt_Raw_data_Date_Start.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Txt_Raw_data_Date_Start.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Txt_Raw_data_Date_Start.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Txt_Raw_data_Date_Start.Location = New System.Drawing.Point(8, 48)
		Me.Txt_Raw_data_Date_Start.MaxLength = 0
		Me.Txt_Raw_data_Date_Start.Name = "Txt_Raw_data_Date_Start"
		Me.Txt_Raw_data_Date_Start.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Txt_Raw_data_Date_Start.Size = New System.Drawing.Size(169, 20)
		Me.Txt_Raw_data_Date_Start.TabIndex = 1
		Me.Txt_Raw_data_Date_Start.Text = "Txt_Date_Start"
		Me.cmd_rawdata_starting_date.BackColor = System.Drawing.SystemColors.Control
		Me.cmd_rawdata_starting_date.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmd_rawdata_starting_date.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmd_rawdata_starting_date.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmd_rawdata_starting_date.Location = New System.Drawing.Point(184, 48)
		Me.cmd_rawdata_starting_date.Name = "cmd_rawdata_starting_date"
		Me.cmd_rawdata_starting_date.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmd_rawdata_starting_date.Size = New System.Drawing.Size(57, 33)
		Me.cmd_rawdata_starting_date.TabIndex = 2
		Me.cmd_rawdata_starting_date.Text = "validate"
		Me.cmd_rawdata_starting_date.UseVisualStyleBackColor = False
		Me._Label_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_2.Location = New System.Drawing.Point(8, 28)
		Me._Label_2.Name = "_Label_2"
		Me._Label_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_2.Size = New System.Drawing.Size(233, 17)
		Me._Label_2.TabIndex = 0
		Me._Label_2.Text = "real raw data starting  date for all variables"
		Me.Frame_X_offset.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_X_offset.Controls.Add(Me._txt_Offset_0)
		Me.Frame_X_offset.Controls.Add(Me._CheckNegVal_0)
		Me.Frame_X_offset.Controls.Add(Me._Label_1)
		Me.Frame_X_offset.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame_X_offset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_X_offset.Location = New System.Drawing.Point(10, 16)
		Me.Frame_X_offset.Name = "Frame_X_offset"
		Me.Frame_X_offset.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_X_offset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_X_offset.Size = New System.Drawing.Size(249, 81)
		Me.Frame_X_offset.TabIndex = 0
		Me.Frame_X_offset.TabStop = False
		Me.Frame_X_offset.Text = "X offset"
		Me._txt_Offset_0.AcceptsReturn = True
		Me._txt_Offset_0.BackColor = System.Drawing.SystemColors.Window
		Me._txt_Offset_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txt_Offset_0.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txt_Offset_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txt_Offset_0.Location = New System.Drawing.Point(160, 48)
		Me._txt_Offset_0.MaxLength = 0
		Me._txt_Offset_0.Name = "_txt_Offset_0"
		Me._txt_Offset_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txt_Offset_0.Size = New System.Drawing.Size(81, 22)
		Me._txt_Offset_0.TabIndex = 2
		Me._txt_Offset_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me._CheckNegVal_0.BackColor = System.Drawing.SystemColors.Control
		Me._CheckNegVal_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckNegVal_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CheckNegVal_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckNegVal_0.Location = New System.Drawing.Point(64, 16)
		Me._CheckNegVal_0.Name = "_CheckNegVal_0"
		Me._CheckNegVal_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckNegVal_0.Size = New System.Drawing.Size(113, 21)
		Me._CheckNegVal_0.TabIndex = 0
		Me._CheckNegVal_0.Text = "delete negative X"
		Me._CheckNegVal_0.UseVisualStyleBackColor = False
		Me._Label_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_1.Location = New System.Drawing.Point(8, 48)
		Me._Label_1.Name = "_Label_1"
		Me._Label_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_1.Size = New System.Drawing.Size(145, 33)
		Me._Label_1.TabIndex = 1
		Me._Label_1.Text = "correction in graph unit (shift) do not use ""date"" unit"
		Me.Frame_Y_Offset.BackColor = System.Drawing.SystemColors.Control
		Me.Frame_Y_Offset.Controls.Add(Me._txt_Offset_1)
		Me.Frame_Y_Offset.Controls.Add(Me._txt_Offset_2)
		Me.Frame_Y_Offset.Controls.Add(Me.Picture_EqYoffset)
		Me.Frame_Y_Offset.Controls.Add(Me._CheckNegVal_1)
		Me.Frame_Y_Offset.Controls.Add(Me._Label_0)
		Me.Frame_Y_Offset.Controls.Add(Me.lbl_Y_final)
		Me.Frame_Y_Offset.Controls.Add(Me.lbl_Y_initial)
		Me.Frame_Y_Offset.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame_Y_Offset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame_Y_Offset.Location = New System.Drawing.Point(10, 198)
		Me.Frame_Y_Offset.Name = "Frame_Y_Offset"
		Me.Frame_Y_Offset.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame_Y_Offset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame_Y_Offset.Size = New System.Drawing.Size(249, 177)
		Me.Frame_Y_Offset.TabIndex = 2
		Me.Frame_Y_Offset.TabStop = False
		Me.Frame_Y_Offset.Text = "Y offset"
		Me.Picture_EqYoffset.BackColor = System.Drawing.SystemColors.Control
		Me.Picture_EqYoffset.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture_EqYoffset.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture_EqYoffset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture_EqYoffset.Image = CType(resources.GetObject("Picture_EqYoffset.Image"), System.Drawing.Image)
		Me.Picture_EqYoffset.Location = New System.Drawing.Point(40, 72)
		Me.Picture_EqYoffset.Name = "Picture_EqYoffset"
		Me.Picture_EqYoffset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture_EqYoffset.Size = New System.Drawing.Size(165, 37)
		Me.Picture_EqYoffset.TabIndex = 4
		Me.Picture_EqYoffset.TabStop = False
		Me._CheckNegVal_1.BackColor = System.Drawing.SystemColors.Control
		Me._CheckNegVal_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CheckNegVal_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._CheckNegVal_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CheckNegVal_1.Location = New System.Drawing.Point(64, 16)
		Me._CheckNegVal_1.Name = "_CheckNegVal_1"
		Me._CheckNegVal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CheckNegVal_1.Size = New System.Drawing.Size(113, 21)
		Me._CheckNegVal_1.TabIndex = 0
		Me._CheckNegVal_1.Text = "delete negative Y"
		Me._CheckNegVal_1.UseVisualStyleBackColor = False
		Me._Label_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_0.Location = New System.Drawing.Point(24, 48)
		Me._Label_0.Name = "_Label_0"
		Me._Label_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_0.Size = New System.Drawing.Size(193, 25)
		Me._Label_0.TabIndex = 1
		Me._Label_0.Text = "linear correction in graph units"
		Me.lbl_Y_final.BackColor = System.Drawing.Color.Transparent
		Me.lbl_Y_final.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Y_final.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_Y_final.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Y_final.Location = New System.Drawing.Point(40, 152)
		Me.lbl_Y_final.Name = "lbl_Y_final"
		Me.lbl_Y_final.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Y_final.Size = New System.Drawing.Size(65, 19)
		Me.lbl_Y_final.TabIndex = 4
		Me.lbl_Y_final.Text = "Y2 = final"
		Me.lbl_Y_initial.BackColor = System.Drawing.Color.Transparent
		Me.lbl_Y_initial.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Y_initial.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_Y_initial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Y_initial.Location = New System.Drawing.Point(40, 128)
		Me.lbl_Y_initial.Name = "lbl_Y_initial"
		Me.lbl_Y_initial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Y_initial.Size = New System.Drawing.Size(65, 17)
		Me.lbl_Y_initial.TabIndex = 2
		Me.lbl_Y_initial.Text = "Y1 =  initial"
		Me.LabelWarning.AutoSize = True
		Me.LabelWarning.BackColor = System.Drawing.Color.Transparent
		Me.LabelWarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelWarning.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelWarning.Location = New System.Drawing.Point(15, 408)
		Me.LabelWarning.Name = "LabelWarning"
		Me.LabelWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelWarning.Size = New System.Drawing.Size(244, 16)
		Me.LabelWarning.TabIndex = 5
		Me.LabelWarning.Text = "this will erase any previous edit process"
		Me.AcceptButton = Me.cmdvalidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(267, 432)
		Me.Controls.Add(Me.cmdvalidate)
		Me.Controls.Add(Me.frameOffset)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGEN_DataOffset"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "94"
		Me.Text = "Data offset corrections"
		Me.frameOffset.ResumeLayout(False)
		Me.frameOffset.PerformLayout()
		Me.Frame_Date_offset.ResumeLayout(False)
		Me.Frame_Date_offset.PerformLayout()
		Me.Frame_X_offset.ResumeLayout(False)
		Me.Frame_X_offset.PerformLayout()
		Me.Frame_Y_Offset.ResumeLayout(False)
		Me.Frame_Y_Offset.PerformLayout()
		CType(Me.Picture_EqYoffset, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
	Public WithEvents Frame_Date_offset As System.Windows.Forms.GroupBox
	Public WithEvents Txt_Raw_data_Date_Start As System.Windows.Forms.TextBox
	Public WithEvents cmd_rawdata_starting_date As System.Windows.Forms.Button
	Public WithEvents _Label_2 As System.Windows.Forms.Label
	Public WithEvents Frame_X_offset As System.Windows.Forms.GroupBox
	Public WithEvents _txt_Offset_0 As System.Windows.Forms.TextBox
	Public WithEvents _CheckNegVal_0 As System.Windows.Forms.CheckBox
	Public WithEvents _Label_1 As System.Windows.Forms.Label
	Public WithEvents Frame_Y_Offset As System.Windows.Forms.GroupBox
	Public WithEvents _txt_Offset_1 As System.Windows.Forms.TextBox
	Public WithEvents _txt_Offset_2 As System.Windows.Forms.TextBox
	Public WithEvents Picture_EqYoffset As System.Windows.Forms.PictureBox
	Public WithEvents _CheckNegVal_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Label_0 As System.Windows.Forms.Label
	Public WithEvents lbl_Y_final As System.Windows.Forms.Label
	Public WithEvents lbl_Y_initial As System.Windows.Forms.Label
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
#End Region
End Class
