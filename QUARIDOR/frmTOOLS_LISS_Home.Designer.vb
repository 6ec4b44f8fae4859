<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTOOLS_LISS_Home
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		MdiParent = frmGEN_Main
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
	Public WithEvents cmdFit As System.Windows.Forms.Button
	Public WithEvents cboFit_Type As System.Windows.Forms.ComboBox
	Public WithEvents txt_Int_Xmax As System.Windows.Forms.TextBox
	Public WithEvents txt_Intmax As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents FrameFit As System.Windows.Forms.GroupBox
	Public WithEvents cmdEditPoints As System.Windows.Forms.Button
	Public WithEvents cmdLoadData As System.Windows.Forms.Button
	Public WithEvents cmdModifyPoints As System.Windows.Forms.Button
	Public WithEvents cmdInfos As System.Windows.Forms.Button
	Public WithEvents FrameDate As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTOOLS_LISS_Home))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameFit = New System.Windows.Forms.GroupBox()
        Me.cmdFit = New System.Windows.Forms.Button()
        Me.cboFit_Type = New System.Windows.Forms.ComboBox()
        Me.txt_Int_Xmax = New System.Windows.Forms.TextBox()
        Me.txt_Intmax = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FrameDate = New System.Windows.Forms.GroupBox()
        Me.cmdEditPoints = New System.Windows.Forms.Button()
        Me.cmdLoadData = New System.Windows.Forms.Button()
        Me.cmdModifyPoints = New System.Windows.Forms.Button()
        Me.cmdInfos = New System.Windows.Forms.Button()
        Me.FrameFit.SuspendLayout()
        Me.FrameDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'FrameFit
        '
        Me.FrameFit.BackColor = System.Drawing.SystemColors.Desktop
        Me.FrameFit.Text = "Curve Fitting"
        Me.FrameFit.ForeColor = System.Drawing.Color.White
        Me.FrameFit.Size = New System.Drawing.Size(145, 201)
        Me.FrameFit.Location = New System.Drawing.Point(8, 168)
        Me.FrameFit.TabIndex = 6
        Me.FrameFit.Enabled = True
        Me.FrameFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFit.Visible = True
        Me.FrameFit.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFit.Name = "FrameFit"
        '
        'cmdFit
        '
        Me.cmdFit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdFit.Text = "curve fitting"
        Me.cmdFit.Size = New System.Drawing.Size(113, 25)
        Me.cmdFit.Location = New System.Drawing.Point(16, 56)
        Me.cmdFit.TabIndex = 8
        Me.cmdFit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFit.CausesValidation = True
        Me.cmdFit.Enabled = True
        Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFit.TabStop = True
        Me.cmdFit.Name = "cmdFit"
        '
        'cboFit_Type
        '
        Me.cboFit_Type.Size = New System.Drawing.Size(113, 21)
        Me.cboFit_Type.Location = New System.Drawing.Point(16, 24)
        Me.cboFit_Type.Items.AddRange(New Object(){"linear", "splines", "power law", "modified power", "Log(1-X/X)", "bi-exponential", "parabolic"})
        Me.cboFit_Type.TabIndex = 7
        Me.cboFit_Type.Text = "linear"
        Me.cboFit_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboFit_Type.CausesValidation = True
        Me.cboFit_Type.Enabled = True
        Me.cboFit_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFit_Type.IntegralHeight = True
        Me.cboFit_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFit_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFit_Type.Sorted = False
        Me.cboFit_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboFit_Type.TabStop = True
        Me.cboFit_Type.Visible = True
        Me.cboFit_Type.Name = "cboFit_Type"
        '
        'txt_Int_Xmax
        '
        Me.txt_Int_Xmax.AutoSize = False
        Me.txt_Int_Xmax.Size = New System.Drawing.Size(113, 21)
        Me.txt_Int_Xmax.Location = New System.Drawing.Point(16, 120)
        Me.txt_Int_Xmax.TabIndex = 9
        Me.txt_Int_Xmax.AcceptsReturn = True
        Me.txt_Int_Xmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_Int_Xmax.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Int_Xmax.CausesValidation = True
        Me.txt_Int_Xmax.Enabled = True
        Me.txt_Int_Xmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Int_Xmax.HideSelection = True
        Me.txt_Int_Xmax.ReadOnly = False
        Me.txt_Int_Xmax.MaxLength = 0
        Me.txt_Int_Xmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Int_Xmax.Multiline = False
        Me.txt_Int_Xmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Int_Xmax.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_Int_Xmax.TabStop = True
        Me.txt_Int_Xmax.Visible = True
        Me.txt_Int_Xmax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Int_Xmax.Name = "txt_Int_Xmax"
        '
        'txt_Intmax
        '
        Me.txt_Intmax.AutoSize = False
        Me.txt_Intmax.Size = New System.Drawing.Size(113, 21)
        Me.txt_Intmax.Location = New System.Drawing.Point(16, 168)
        Me.txt_Intmax.TabIndex = 10
        Me.txt_Intmax.AcceptsReturn = True
        Me.txt_Intmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt_Intmax.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Intmax.CausesValidation = True
        Me.txt_Intmax.Enabled = True
        Me.txt_Intmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Intmax.HideSelection = True
        Me.txt_Intmax.ReadOnly = False
        Me.txt_Intmax.MaxLength = 0
        Me.txt_Intmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Intmax.Multiline = False
        Me.txt_Intmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Intmax.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txt_Intmax.TabStop = True
        Me.txt_Intmax.Visible = True
        Me.txt_Intmax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Intmax.Name = "txt_Intmax"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Text = "Xmax - Int(Y)max"
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Size = New System.Drawing.Size(113, 17)
        Me.Label8.Location = New System.Drawing.Point(16, 104)
        Me.Label8.TabIndex = 11
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label8.Enabled = True
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.UseMnemonic = True
        Me.Label8.Visible = True
        Me.Label8.AutoSize = False
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label8.Name = "Label8"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Text = " Int(Y) max"
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Size = New System.Drawing.Size(113, 17)
        Me.Label2.Location = New System.Drawing.Point(16, 152)
        Me.Label2.TabIndex = 0
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.Enabled = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = False
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        '
        'FrameDate
        '
        Me.FrameDate.BackColor = System.Drawing.SystemColors.Desktop
        Me.FrameDate.Text = "Data"
        Me.FrameDate.ForeColor = System.Drawing.Color.White
        Me.FrameDate.Size = New System.Drawing.Size(145, 153)
        Me.FrameDate.Location = New System.Drawing.Point(8, 8)
        Me.FrameDate.TabIndex = 1
        Me.FrameDate.Enabled = True
        Me.FrameDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDate.Visible = True
        Me.FrameDate.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDate.Name = "FrameDate"
        '
        'cmdEditPoints
        '
        Me.cmdEditPoints.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdEditPoints.Text = "edit points"
        Me.cmdEditPoints.Size = New System.Drawing.Size(113, 25)
        Me.cmdEditPoints.Location = New System.Drawing.Point(16, 120)
        Me.cmdEditPoints.TabIndex = 5
        Me.cmdEditPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditPoints.CausesValidation = True
        Me.cmdEditPoints.Enabled = True
        Me.cmdEditPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditPoints.TabStop = True
        Me.cmdEditPoints.Name = "cmdEditPoints"
        '
        'cmdLoadData
        '
        Me.cmdLoadData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdLoadData.Text = "load data (Ascii)"
        Me.cmdLoadData.Size = New System.Drawing.Size(113, 25)
        Me.cmdLoadData.Location = New System.Drawing.Point(16, 56)
        Me.cmdLoadData.TabIndex = 3
        Me.cmdLoadData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadData.CausesValidation = True
        Me.cmdLoadData.Enabled = True
        Me.cmdLoadData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadData.TabStop = True
        Me.cmdLoadData.Name = "cmdLoadData"
        '
        'cmdModifyPoints
        '
        Me.cmdModifyPoints.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdModifyPoints.Text = "modify data points"
        Me.cmdModifyPoints.Size = New System.Drawing.Size(113, 25)
        Me.cmdModifyPoints.Location = New System.Drawing.Point(16, 88)
        Me.cmdModifyPoints.TabIndex = 4
        Me.cmdModifyPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModifyPoints.CausesValidation = True
        Me.cmdModifyPoints.Enabled = True
        Me.cmdModifyPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifyPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModifyPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModifyPoints.TabStop = True
        Me.cmdModifyPoints.Name = "cmdModifyPoints"
        '
        'cmdInfos
        '
        Me.cmdInfos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdInfos.Text = "information"
        Me.cmdInfos.Size = New System.Drawing.Size(113, 25)
        Me.cmdInfos.Location = New System.Drawing.Point(16, 24)
        Me.cmdInfos.TabIndex = 2
        Me.cmdInfos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInfos.CausesValidation = True
        Me.cmdInfos.Enabled = True
        Me.cmdInfos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInfos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInfos.TabStop = True
        Me.cmdInfos.Name = "cmdInfos"
        '
        'frmTOOLS_LISS_Home
        '
        Me.BackColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Text = "Curve Fitting"
        Me.ClientSize = New System.Drawing.Size(163, 379)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.ControlBox = False
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.MinimizeBox = False
        Me.Tag = "31"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmTOOLS_LISS_Home"
        Me.Controls.Add(FrameFit)
        Me.Controls.Add(FrameDate)
        Me.FrameFit.Controls.Add(cmdFit)
        Me.FrameFit.Controls.Add(cboFit_Type)
        Me.FrameFit.Controls.Add(txt_Int_Xmax)
        Me.FrameFit.Controls.Add(txt_Intmax)
        Me.FrameFit.Controls.Add(Label8)
        Me.FrameFit.Controls.Add(Label2)
        Me.FrameDate.Controls.Add(cmdEditPoints)
        Me.FrameDate.Controls.Add(cmdLoadData)
        Me.FrameDate.Controls.Add(cmdModifyPoints)
        Me.FrameDate.Controls.Add(cmdInfos)
        Me.FrameFit.ResumeLayout(False)
        Me.FrameDate.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
