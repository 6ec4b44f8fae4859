<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTOOLS_MAP_Home
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	Public WithEvents TChart1 As AxTeeChart.AxTChart
	Public WithEvents cmdExport_K As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdExport As System.Windows.Forms.Button
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents txtFirstFile_Nb As System.Windows.Forms.TextBox
	Public WithEvents txtIncrement As System.Windows.Forms.TextBox
	Public WithEvents txtNbFiles As System.Windows.Forms.TextBox
	Public WithEvents txtFirstFile_Name As System.Windows.Forms.TextBox
	Public WithEvents cmdAnimation As System.Windows.Forms.Button
	Public WithEvents lblFileLength As System.Windows.Forms.Label
	Public WithEvents lblCompteur As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents txtNb_TextLines As System.Windows.Forms.TextBox
	Public dlgCommonDialog_Open As System.Windows.Forms.OpenFileDialog
	Public dlgCommonDialog_Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents cmdOpen As System.Windows.Forms.Button
	Public WithEvents txtNbCols As System.Windows.Forms.TextBox
	Public WithEvents txtNbRows As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents checkRefZero As System.Windows.Forms.CheckBox
	Public WithEvents checkLogScale As System.Windows.Forms.CheckBox
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTOOLS_MAP_Home))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TChart1 = New AxTeeChart.AxTChart()
        Me.cmdExport_K = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.txtFirstFile_Nb = New System.Windows.Forms.TextBox()
        Me.txtIncrement = New System.Windows.Forms.TextBox()
        Me.txtNbFiles = New System.Windows.Forms.TextBox()
        Me.txtFirstFile_Name = New System.Windows.Forms.TextBox()
        Me.cmdAnimation = New System.Windows.Forms.Button()
        Me.lblFileLength = New System.Windows.Forms.Label()
        Me.lblCompteur = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNb_TextLines = New System.Windows.Forms.TextBox()
        Me.dlgCommonDialog_Open = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonDialog_Save = New System.Windows.Forms.SaveFileDialog()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.txtNbCols = New System.Windows.Forms.TextBox()
        Me.txtNbRows = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.checkRefZero = New System.Windows.Forms.CheckBox()
        Me.checkLogScale = New System.Windows.Forms.CheckBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.TChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TChart1
        '
        Me.TChart1.Enabled = True
        Me.TChart1.Location = New System.Drawing.Point(0, 16)
        Me.TChart1.Name = "TChart1"
        Me.TChart1.OcxState = CType(resources.GetObject("TChart1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TChart1.Size = New System.Drawing.Size(665, 274)
        Me.TChart1.TabIndex = 0
        '
        'cmdExport_K
        '
        Me.cmdExport_K.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExport_K.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExport_K.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExport_K.Location = New System.Drawing.Point(112, 296)
        Me.cmdExport_K.Name = "cmdExport_K"
        Me.cmdExport_K.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExport_K.Size = New System.Drawing.Size(113, 33)
        Me.cmdExport_K.TabIndex = 28
        Me.cmdExport_K.Text = "export graphs (jpeg)"
        Me.cmdExport_K.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmdExport)
        Me.Frame3.Controls.Add(Me.cmdStop)
        Me.Frame3.Controls.Add(Me.txtFirstFile_Nb)
        Me.Frame3.Controls.Add(Me.txtIncrement)
        Me.Frame3.Controls.Add(Me.txtNbFiles)
        Me.Frame3.Controls.Add(Me.txtFirstFile_Name)
        Me.Frame3.Controls.Add(Me.cmdAnimation)
        Me.Frame3.Controls.Add(Me.lblFileLength)
        Me.Frame3.Controls.Add(Me.lblCompteur)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(32, 408)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(425, 129)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "animation"
        '
        'cmdExport
        '
        Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExport.Location = New System.Drawing.Point(280, 32)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExport.Size = New System.Drawing.Size(113, 25)
        Me.cmdExport.TabIndex = 26
        Me.cmdExport.Text = "export graphs (jpeg)"
        Me.cmdExport.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(184, 64)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(57, 25)
        Me.cmdStop.TabIndex = 25
        Me.cmdStop.Text = "stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'txtFirstFile_Nb
        '
        Me.txtFirstFile_Nb.AcceptsReturn = True
        Me.txtFirstFile_Nb.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstFile_Nb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstFile_Nb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstFile_Nb.Location = New System.Drawing.Point(120, 104)
        Me.txtFirstFile_Nb.MaxLength = 0
        Me.txtFirstFile_Nb.Name = "txtFirstFile_Nb"
        Me.txtFirstFile_Nb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstFile_Nb.Size = New System.Drawing.Size(41, 20)
        Me.txtFirstFile_Nb.TabIndex = 22
        Me.txtFirstFile_Nb.Text = "Text2"
        '
        'txtIncrement
        '
        Me.txtIncrement.AcceptsReturn = True
        Me.txtIncrement.BackColor = System.Drawing.SystemColors.Window
        Me.txtIncrement.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIncrement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIncrement.Location = New System.Drawing.Point(120, 80)
        Me.txtIncrement.MaxLength = 0
        Me.txtIncrement.Name = "txtIncrement"
        Me.txtIncrement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIncrement.Size = New System.Drawing.Size(41, 20)
        Me.txtIncrement.TabIndex = 21
        Me.txtIncrement.Text = "Text2"
        '
        'txtNbFiles
        '
        Me.txtNbFiles.AcceptsReturn = True
        Me.txtNbFiles.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbFiles.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbFiles.Location = New System.Drawing.Point(120, 56)
        Me.txtNbFiles.MaxLength = 0
        Me.txtNbFiles.Name = "txtNbFiles"
        Me.txtNbFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbFiles.Size = New System.Drawing.Size(41, 20)
        Me.txtNbFiles.TabIndex = 19
        Me.txtNbFiles.Text = "Text2"
        '
        'txtFirstFile_Name
        '
        Me.txtFirstFile_Name.AcceptsReturn = True
        Me.txtFirstFile_Name.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstFile_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstFile_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstFile_Name.Location = New System.Drawing.Point(96, 24)
        Me.txtFirstFile_Name.MaxLength = 0
        Me.txtFirstFile_Name.Name = "txtFirstFile_Name"
        Me.txtFirstFile_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstFile_Name.Size = New System.Drawing.Size(65, 20)
        Me.txtFirstFile_Name.TabIndex = 16
        Me.txtFirstFile_Name.Text = "Text1"
        '
        'cmdAnimation
        '
        Me.cmdAnimation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnimation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnimation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnimation.Location = New System.Drawing.Point(184, 32)
        Me.cmdAnimation.Name = "cmdAnimation"
        Me.cmdAnimation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnimation.Size = New System.Drawing.Size(57, 25)
        Me.cmdAnimation.TabIndex = 15
        Me.cmdAnimation.Text = "animate"
        Me.cmdAnimation.UseVisualStyleBackColor = False
        '
        'lblFileLength
        '
        Me.lblFileLength.BackColor = System.Drawing.SystemColors.HighlightText
        Me.lblFileLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileLength.Location = New System.Drawing.Point(304, 72)
        Me.lblFileLength.Name = "lblFileLength"
        Me.lblFileLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileLength.Size = New System.Drawing.Size(65, 17)
        Me.lblFileLength.TabIndex = 27
        '
        'lblCompteur
        '
        Me.lblCompteur.BackColor = System.Drawing.SystemColors.HighlightText
        Me.lblCompteur.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompteur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompteur.Location = New System.Drawing.Point(192, 96)
        Me.lblCompteur.Name = "lblCompteur"
        Me.lblCompteur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompteur.Size = New System.Drawing.Size(41, 17)
        Me.lblCompteur.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(57, 17)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "first file"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 17)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "increment"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(89, 17)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "number of files"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "first file"
        '
        'txtNb_TextLines
        '
        Me.txtNb_TextLines.AcceptsReturn = True
        Me.txtNb_TextLines.BackColor = System.Drawing.SystemColors.Window
        Me.txtNb_TextLines.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNb_TextLines.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNb_TextLines.Location = New System.Drawing.Point(168, 368)
        Me.txtNb_TextLines.MaxLength = 0
        Me.txtNb_TextLines.Name = "txtNb_TextLines"
        Me.txtNb_TextLines.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNb_TextLines.Size = New System.Drawing.Size(41, 20)
        Me.txtNb_TextLines.TabIndex = 9
        Me.txtNb_TextLines.Text = "Text1"
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Location = New System.Drawing.Point(8, 296)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpen.Size = New System.Drawing.Size(81, 33)
        Me.cmdOpen.TabIndex = 6
        Me.cmdOpen.Text = "Open File"
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtNbCols)
        Me.Frame2.Controls.Add(Me.txtNbRows)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(232, 304)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(193, 89)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "matrix"
        '
        'txtNbCols
        '
        Me.txtNbCols.AcceptsReturn = True
        Me.txtNbCols.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbCols.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbCols.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbCols.Location = New System.Drawing.Point(120, 24)
        Me.txtNbCols.MaxLength = 0
        Me.txtNbCols.Name = "txtNbCols"
        Me.txtNbCols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbCols.Size = New System.Drawing.Size(57, 20)
        Me.txtNbCols.TabIndex = 13
        Me.txtNbCols.Text = "Text1"
        '
        'txtNbRows
        '
        Me.txtNbRows.AcceptsReturn = True
        Me.txtNbRows.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbRows.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbRows.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbRows.Location = New System.Drawing.Point(120, 56)
        Me.txtNbRows.MaxLength = 0
        Me.txtNbRows.Name = "txtNbRows"
        Me.txtNbRows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbRows.Size = New System.Drawing.Size(57, 20)
        Me.txtNbRows.TabIndex = 12
        Me.txtNbRows.Text = "Text1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(81, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "nb rows M="
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "nb columns N="
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.checkRefZero)
        Me.Frame1.Controls.Add(Me.checkLogScale)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(456, 328)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(117, 105)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Colors"
        '
        'checkRefZero
        '
        Me.checkRefZero.BackColor = System.Drawing.SystemColors.Control
        Me.checkRefZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkRefZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkRefZero.Location = New System.Drawing.Point(16, 72)
        Me.checkRefZero.Name = "checkRefZero"
        Me.checkRefZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkRefZero.Size = New System.Drawing.Size(89, 25)
        Me.checkRefZero.TabIndex = 30
        Me.checkRefZero.Text = "zero"
        Me.checkRefZero.UseVisualStyleBackColor = False
        '
        'checkLogScale
        '
        Me.checkLogScale.BackColor = System.Drawing.SystemColors.Control
        Me.checkLogScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkLogScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkLogScale.Location = New System.Drawing.Point(16, 56)
        Me.checkLogScale.Name = "checkLogScale"
        Me.checkLogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkLogScale.Size = New System.Drawing.Size(89, 25)
        Me.checkLogScale.TabIndex = 29
        Me.checkLogScale.Text = "log scale"
        Me.checkLogScale.UseVisualStyleBackColor = False
        '
        'Option1
        '
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(8, 16)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(81, 21)
        Me.Option1.TabIndex = 4
        Me.Option1.TabStop = True
        Me.Option1.Text = "grey level"
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Option2
        '
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(8, 36)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(77, 17)
        Me.Option2.TabIndex = 3
        Me.Option2.TabStop = True
        Me.Option2.Text = "Palette"
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(456, 296)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(81, 25)
        Me.Command2.TabIndex = 1
        Me.Command2.Text = "Show &Editor..."
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 376)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(129, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Nb of lines before values"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 344)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(161, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "file with one column length M*N"
        '
        'frmTOOLS_MAP_Home
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(682, 554)
        Me.Controls.Add(Me.TChart1)
        Me.Controls.Add(Me.cmdExport_K)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.txtNb_TextLines)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.Name = "frmTOOLS_MAP_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "2D Map"
        CType(Me.TChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
