<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPDOS_RawData
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents cmdfinish As System.Windows.Forms.Button
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	Public WithEvents txtRemove_Interval As System.Windows.Forms.TextBox
	Public WithEvents txtRemaining As System.Windows.Forms.TextBox
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Framereduction As System.Windows.Forms.GroupBox
	Public WithEvents txtCompteur As System.Windows.Forms.TextBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents txtCol_s As System.Windows.Forms.TextBox
    Public WithEvents txtCol_Total As System.Windows.Forms.TextBox
    Public WithEvents txtCol_P As System.Windows.Forms.TextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents frameAsciiFile As System.Windows.Forms.GroupBox
    Public WithEvents cmdEditPoints As System.Windows.Forms.Button
    Public WithEvents cmdLoad_RawFile As System.Windows.Forms.Button
    Public WithEvents lblFileName_Pressure As System.Windows.Forms.Label
    Public WithEvents FrameLoad As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdfinish = New System.Windows.Forms.Button()
        Me.Framereduction = New System.Windows.Forms.GroupBox()
        Me.TxtRemove_NbLoops = New System.Windows.Forms.NumericUpDown()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.txtRemove_Interval = New System.Windows.Forms.TextBox()
        Me.txtRemaining = New System.Windows.Forms.TextBox()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCompteur = New System.Windows.Forms.TextBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.frameAsciiFile = New System.Windows.Forms.GroupBox()
        Me.txtCol_s = New System.Windows.Forms.TextBox()
        Me.txtCol_Total = New System.Windows.Forms.TextBox()
        Me.txtCol_P = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.FrameLoad = New System.Windows.Forms.GroupBox()
        Me.cmdEditPoints = New System.Windows.Forms.Button()
        Me.cmdLoad_RawFile = New System.Windows.Forms.Button()
        Me.lblFileName_Pressure = New System.Windows.Forms.Label()
        Me.Framereduction.SuspendLayout()
        CType(Me.TxtRemove_NbLoops, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameAsciiFile.SuspendLayout()
        Me.FrameLoad.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdfinish
        '
        Me.cmdfinish.BackColor = System.Drawing.SystemColors.Control
        Me.cmdfinish.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdfinish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdfinish.Location = New System.Drawing.Point(83, 451)
        Me.cmdfinish.Name = "cmdfinish"
        Me.cmdfinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdfinish.Size = New System.Drawing.Size(89, 33)
        Me.cmdfinish.TabIndex = 24
        Me.cmdfinish.Text = "finish"
        Me.cmdfinish.UseVisualStyleBackColor = False
        '
        'Framereduction
        '
        Me.Framereduction.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Framereduction.Controls.Add(Me.TxtRemove_NbLoops)
        Me.Framereduction.Controls.Add(Me.cmdRemove)
        Me.Framereduction.Controls.Add(Me.txtRemove_Interval)
        Me.Framereduction.Controls.Add(Me.txtRemaining)
        Me.Framereduction.Controls.Add(Me.cmdStop)
        Me.Framereduction.Controls.Add(Me.Label1)
        Me.Framereduction.Controls.Add(Me.Label2)
        Me.Framereduction.Controls.Add(Me.Label4)
        Me.Framereduction.Controls.Add(Me.Label7)
        Me.Framereduction.Controls.Add(Me.Label8)
        Me.Framereduction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Framereduction.Location = New System.Drawing.Point(3, 212)
        Me.Framereduction.Name = "Framereduction"
        Me.Framereduction.Padding = New System.Windows.Forms.Padding(0)
        Me.Framereduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Framereduction.Size = New System.Drawing.Size(242, 233)
        Me.Framereduction.TabIndex = 13
        Me.Framereduction.TabStop = False
        Me.Framereduction.Text = "file reduction"
        '
        'TxtRemove_NbLoops
        '
        Me.TxtRemove_NbLoops.Location = New System.Drawing.Point(146, 94)
        Me.TxtRemove_NbLoops.Name = "TxtRemove_NbLoops"
        Me.TxtRemove_NbLoops.Size = New System.Drawing.Size(64, 20)
        Me.TxtRemove_NbLoops.TabIndex = 24
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(50, 160)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(73, 25)
        Me.cmdRemove.TabIndex = 18
        Me.cmdRemove.Text = "remove "
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'txtRemove_Interval
        '
        Me.txtRemove_Interval.AcceptsReturn = True
        Me.txtRemove_Interval.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemove_Interval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemove_Interval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemove_Interval.Location = New System.Drawing.Point(162, 64)
        Me.txtRemove_Interval.MaxLength = 0
        Me.txtRemove_Interval.Name = "txtRemove_Interval"
        Me.txtRemove_Interval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemove_Interval.Size = New System.Drawing.Size(48, 20)
        Me.txtRemove_Interval.TabIndex = 17
        '
        'txtRemaining
        '
        Me.txtRemaining.AcceptsReturn = True
        Me.txtRemaining.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemaining.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemaining.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemaining.Location = New System.Drawing.Point(146, 128)
        Me.txtRemaining.MaxLength = 0
        Me.txtRemaining.Name = "txtRemaining"
        Me.txtRemaining.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemaining.Size = New System.Drawing.Size(64, 20)
        Me.txtRemaining.TabIndex = 15
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(146, 160)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(49, 25)
        Me.cmdStop.TabIndex = 14
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(50, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(161, 33)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "only the filtered data are saved, not the raw data"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(66, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "nb of loops"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(50, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(105, 17)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Y interval (in mbar) "
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(42, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(161, 33)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "at each loop, remove  2 adjacent values in the given interval"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(42, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(89, 17)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "remaining points"
        '
        'txtCompteur
        '
        Me.txtCompteur.AcceptsReturn = True
        Me.txtCompteur.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompteur.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompteur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompteur.Location = New System.Drawing.Point(88, 97)
        Me.txtCompteur.MaxLength = 0
        Me.txtCompteur.Name = "txtCompteur"
        Me.txtCompteur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompteur.Size = New System.Drawing.Size(65, 20)
        Me.txtCompteur.TabIndex = 12
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(344, 88)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(105, 25)
        Me.cmdValidate.TabIndex = 10
        Me.cmdValidate.Text = "Validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'frameAsciiFile
        '
        Me.frameAsciiFile.BackColor = System.Drawing.SystemColors.Control
        Me.frameAsciiFile.Controls.Add(Me.txtCol_s)
        Me.frameAsciiFile.Controls.Add(Me.txtCol_Total)
        Me.frameAsciiFile.Controls.Add(Me.txtCompteur)
        Me.frameAsciiFile.Controls.Add(Me.txtCol_P)
        Me.frameAsciiFile.Controls.Add(Me.Label10)
        Me.frameAsciiFile.Controls.Add(Me.Label11)
        Me.frameAsciiFile.Controls.Add(Me.Label12)
        Me.frameAsciiFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameAsciiFile.Location = New System.Drawing.Point(3, 8)
        Me.frameAsciiFile.Name = "frameAsciiFile"
        Me.frameAsciiFile.Padding = New System.Windows.Forms.Padding(0)
        Me.frameAsciiFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameAsciiFile.Size = New System.Drawing.Size(242, 124)
        Me.frameAsciiFile.TabIndex = 3
        Me.frameAsciiFile.TabStop = False
        Me.frameAsciiFile.Text = "ASCII File (P in mbar)"
        '
        'txtCol_s
        '
        Me.txtCol_s.AcceptsReturn = True
        Me.txtCol_s.BackColor = System.Drawing.SystemColors.Window
        Me.txtCol_s.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCol_s.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCol_s.Location = New System.Drawing.Point(168, 72)
        Me.txtCol_s.MaxLength = 0
        Me.txtCol_s.Name = "txtCol_s"
        Me.txtCol_s.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCol_s.Size = New System.Drawing.Size(65, 20)
        Me.txtCol_s.TabIndex = 6
        Me.txtCol_s.Text = "Text1"
        '
        'txtCol_Total
        '
        Me.txtCol_Total.AcceptsReturn = True
        Me.txtCol_Total.BackColor = System.Drawing.SystemColors.Window
        Me.txtCol_Total.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCol_Total.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCol_Total.Location = New System.Drawing.Point(168, 24)
        Me.txtCol_Total.MaxLength = 0
        Me.txtCol_Total.Name = "txtCol_Total"
        Me.txtCol_Total.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCol_Total.Size = New System.Drawing.Size(65, 20)
        Me.txtCol_Total.TabIndex = 5
        Me.txtCol_Total.Text = "Text1"
        '
        'txtCol_P
        '
        Me.txtCol_P.AcceptsReturn = True
        Me.txtCol_P.BackColor = System.Drawing.SystemColors.Window
        Me.txtCol_P.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCol_P.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCol_P.Location = New System.Drawing.Point(168, 48)
        Me.txtCol_P.MaxLength = 0
        Me.txtCol_P.Name = "txtCol_P"
        Me.txtCol_P.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCol_P.Size = New System.Drawing.Size(65, 20)
        Me.txtCol_P.TabIndex = 4
        Me.txtCol_P.Text = "Text1"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(145, 17)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "column for pressure (mbar)"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(113, 17)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "column for time (in ms)"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(129, 17)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "total number of columns"
        '
        'FrameLoad
        '
        Me.FrameLoad.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLoad.Controls.Add(Me.cmdEditPoints)
        Me.FrameLoad.Controls.Add(Me.cmdLoad_RawFile)
        Me.FrameLoad.Controls.Add(Me.lblFileName_Pressure)
        Me.FrameLoad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLoad.Location = New System.Drawing.Point(3, 133)
        Me.FrameLoad.Name = "FrameLoad"
        Me.FrameLoad.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLoad.Size = New System.Drawing.Size(242, 73)
        Me.FrameLoad.TabIndex = 0
        Me.FrameLoad.TabStop = False
        '
        'cmdEditPoints
        '
        Me.cmdEditPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEditPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditPoints.Location = New System.Drawing.Point(160, 16)
        Me.cmdEditPoints.Name = "cmdEditPoints"
        Me.cmdEditPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditPoints.Size = New System.Drawing.Size(41, 25)
        Me.cmdEditPoints.TabIndex = 11
        Me.cmdEditPoints.Text = "Edit"
        Me.cmdEditPoints.UseVisualStyleBackColor = False
        '
        'cmdLoad_RawFile
        '
        Me.cmdLoad_RawFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoad_RawFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoad_RawFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoad_RawFile.Location = New System.Drawing.Point(24, 16)
        Me.cmdLoad_RawFile.Name = "cmdLoad_RawFile"
        Me.cmdLoad_RawFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoad_RawFile.Size = New System.Drawing.Size(97, 25)
        Me.cmdLoad_RawFile.TabIndex = 1
        Me.cmdLoad_RawFile.Text = "load raw data"
        Me.cmdLoad_RawFile.UseVisualStyleBackColor = False
        '
        'lblFileName_Pressure
        '
        Me.lblFileName_Pressure.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblFileName_Pressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileName_Pressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileName_Pressure.Location = New System.Drawing.Point(8, 48)
        Me.lblFileName_Pressure.Name = "lblFileName_Pressure"
        Me.lblFileName_Pressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileName_Pressure.Size = New System.Drawing.Size(225, 16)
        Me.lblFileName_Pressure.TabIndex = 2
        '
        'frmPDOS_RawData
        '
        Me.AcceptButton = Me.cmdValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(248, 491)
        Me.Controls.Add(Me.cmdfinish)
        Me.Controls.Add(Me.Framereduction)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.frameAsciiFile)
        Me.Controls.Add(Me.FrameLoad)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPDOS_RawData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "78"
        Me.Text = "load raw data"
        Me.Framereduction.ResumeLayout(False)
        Me.Framereduction.PerformLayout()
        CType(Me.TxtRemove_NbLoops, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameAsciiFile.ResumeLayout(False)
        Me.frameAsciiFile.PerformLayout()
        Me.FrameLoad.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TxtRemove_NbLoops As System.Windows.Forms.NumericUpDown
#End Region
End Class
