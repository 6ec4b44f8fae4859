<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDTB_Home
#Region "Windows Form Designer generated code "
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
	Public WithEvents OptionPath_relative As System.Windows.Forms.RadioButton
	Public WithEvents OptionPath_Absolute As System.Windows.Forms.RadioButton
	Public WithEvents cmdPrint_AllReports As System.Windows.Forms.Button
	Public WithEvents frameCuttings As System.Windows.Forms.GroupBox
	Public WithEvents txtRecord_Series_Reference As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_RockType As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_SousCategorie As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Permeability As System.Windows.Forms.ComboBox
	Public WithEvents RichTextBoxRecord_Path As System.Windows.Forms.RichTextBox
	Public WithEvents txtRecord_Date_Experiment As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_Experimentator As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_Client As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_SampleName As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_TypeOfRock As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_Well As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_Permeability_SI As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_MeanRadius_SI As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_Year As System.Windows.Forms.TextBox
	Public WithEvents txtRecord_Categorie As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents frameRecord As System.Windows.Forms.GroupBox
	Public WithEvents cmdDeleteRecord As System.Windows.Forms.Button
	Public WithEvents cmdReset As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdOpen_Manip As System.Windows.Forms.Button
	Public WithEvents listSearch_Result As System.Windows.Forms.ListBox
	Public WithEvents lblSearch_Result As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cboSeries_Reference As System.Windows.Forms.ComboBox
	Public WithEvents cboSousCategorie As System.Windows.Forms.ComboBox
	Public WithEvents cboCategorie As System.Windows.Forms.ComboBox
	Public WithEvents cmdFind As System.Windows.Forms.Button
	Public WithEvents cboPermeabilityrange As System.Windows.Forms.ComboBox
	Public WithEvents cboExperimentator As System.Windows.Forms.ComboBox
	Public WithEvents cboYear As System.Windows.Forms.ComboBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public CommonDialogOpen As System.Windows.Forms.OpenFileDialog
	Public CommonDialogSave As System.Windows.Forms.SaveFileDialog
	Public CommonDialogFont As System.Windows.Forms.FontDialog
	Public CommonDialogPrint As System.Windows.Forms.PrintDialog
	Public WithEvents checkDTB_FullPath As System.Windows.Forms.CheckBox
	Public WithEvents listDTB_Files As System.Windows.Forms.ListBox
	Public WithEvents cmdDTB_Close As System.Windows.Forms.Button
	Public WithEvents cmdDTB_Open As System.Windows.Forms.Button
	Public WithEvents cmddatabase_Close As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.frameCuttings = New System.Windows.Forms.GroupBox
        Me.OptionPath_relative = New System.Windows.Forms.RadioButton
        Me.OptionPath_Absolute = New System.Windows.Forms.RadioButton
        Me.cmdPrint_AllReports = New System.Windows.Forms.Button
        Me.frameRecord = New System.Windows.Forms.GroupBox
        Me.txtRecord_Series_Reference = New System.Windows.Forms.TextBox
        Me.txtRecord_RockType = New System.Windows.Forms.TextBox
        Me.txtRecord_SousCategorie = New System.Windows.Forms.TextBox
        Me.cboUnit_Permeability = New System.Windows.Forms.ComboBox
        Me.RichTextBoxRecord_Path = New System.Windows.Forms.RichTextBox
        Me.txtRecord_Date_Experiment = New System.Windows.Forms.TextBox
        Me.txtRecord_Experimentator = New System.Windows.Forms.TextBox
        Me.txtRecord_Client = New System.Windows.Forms.TextBox
        Me.txtRecord_SampleName = New System.Windows.Forms.TextBox
        Me.txtRecord_TypeOfRock = New System.Windows.Forms.TextBox
        Me.txtRecord_Well = New System.Windows.Forms.TextBox
        Me.txtRecord_Permeability_SI = New System.Windows.Forms.TextBox
        Me.txtRecord_MeanRadius_SI = New System.Windows.Forms.TextBox
        Me.txtRecord_Year = New System.Windows.Forms.TextBox
        Me.txtRecord_Categorie = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cmdDeleteRecord = New System.Windows.Forms.Button
        Me.cmdReset = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdOpen_Manip = New System.Windows.Forms.Button
        Me.listSearch_Result = New System.Windows.Forms.ListBox
        Me.lblSearch_Result = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cboSeries_Reference = New System.Windows.Forms.ComboBox
        Me.cboSousCategorie = New System.Windows.Forms.ComboBox
        Me.cboCategorie = New System.Windows.Forms.ComboBox
        Me.cmdFind = New System.Windows.Forms.Button
        Me.cboPermeabilityrange = New System.Windows.Forms.ComboBox
        Me.cboExperimentator = New System.Windows.Forms.ComboBox
        Me.cboYear = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmddatabase_Close = New System.Windows.Forms.GroupBox
        Me.checkDTB_FullPath = New System.Windows.Forms.CheckBox
        Me.listDTB_Files = New System.Windows.Forms.ListBox
        Me.cmdDTB_Close = New System.Windows.Forms.Button
        Me.cmdDTB_Open = New System.Windows.Forms.Button
        Me.CommonDialogOpen = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialogFont = New System.Windows.Forms.FontDialog
        Me.CommonDialogPrint = New System.Windows.Forms.PrintDialog
        Me.frameCuttings.SuspendLayout()
        Me.frameRecord.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.cmddatabase_Close.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameCuttings
        '
        Me.frameCuttings.BackColor = System.Drawing.SystemColors.Control
        Me.frameCuttings.Controls.Add(Me.OptionPath_relative)
        Me.frameCuttings.Controls.Add(Me.OptionPath_Absolute)
        Me.frameCuttings.Controls.Add(Me.cmdPrint_AllReports)
        Me.frameCuttings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameCuttings.Location = New System.Drawing.Point(296, 368)
        Me.frameCuttings.Name = "frameCuttings"
        Me.frameCuttings.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCuttings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCuttings.Size = New System.Drawing.Size(289, 89)
        Me.frameCuttings.TabIndex = 54
        Me.frameCuttings.TabStop = False
        Me.frameCuttings.Text = "reports"
        '
        'OptionPath_relative
        '
        Me.OptionPath_relative.BackColor = System.Drawing.SystemColors.Control
        Me.OptionPath_relative.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionPath_relative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionPath_relative.Location = New System.Drawing.Point(160, 24)
        Me.OptionPath_relative.Name = "OptionPath_relative"
        Me.OptionPath_relative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionPath_relative.Size = New System.Drawing.Size(113, 25)
        Me.OptionPath_relative.TabIndex = 57
        Me.OptionPath_relative.TabStop = True
        Me.OptionPath_relative.Text = "relative file paths"
        Me.OptionPath_relative.UseVisualStyleBackColor = False
        Me.OptionPath_relative.Visible = False
        '
        'OptionPath_Absolute
        '
        Me.OptionPath_Absolute.BackColor = System.Drawing.SystemColors.Control
        Me.OptionPath_Absolute.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionPath_Absolute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionPath_Absolute.Location = New System.Drawing.Point(16, 24)
        Me.OptionPath_Absolute.Name = "OptionPath_Absolute"
        Me.OptionPath_Absolute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionPath_Absolute.Size = New System.Drawing.Size(113, 25)
        Me.OptionPath_Absolute.TabIndex = 56
        Me.OptionPath_Absolute.TabStop = True
        Me.OptionPath_Absolute.Text = "absolute file paths"
        Me.OptionPath_Absolute.UseVisualStyleBackColor = False
        Me.OptionPath_Absolute.Visible = False
        '
        'cmdPrint_AllReports
        '
        Me.cmdPrint_AllReports.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint_AllReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint_AllReports.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint_AllReports.Location = New System.Drawing.Point(88, 56)
        Me.cmdPrint_AllReports.Name = "cmdPrint_AllReports"
        Me.cmdPrint_AllReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint_AllReports.Size = New System.Drawing.Size(105, 25)
        Me.cmdPrint_AllReports.TabIndex = 55
        Me.cmdPrint_AllReports.Text = "print all reports"
        Me.cmdPrint_AllReports.UseVisualStyleBackColor = False
        '
        'frameRecord
        '
        Me.frameRecord.BackColor = System.Drawing.SystemColors.Control
        Me.frameRecord.Controls.Add(Me.txtRecord_Series_Reference)
        Me.frameRecord.Controls.Add(Me.txtRecord_RockType)
        Me.frameRecord.Controls.Add(Me.txtRecord_SousCategorie)
        Me.frameRecord.Controls.Add(Me.cboUnit_Permeability)
        Me.frameRecord.Controls.Add(Me.RichTextBoxRecord_Path)
        Me.frameRecord.Controls.Add(Me.txtRecord_Date_Experiment)
        Me.frameRecord.Controls.Add(Me.txtRecord_Experimentator)
        Me.frameRecord.Controls.Add(Me.txtRecord_Client)
        Me.frameRecord.Controls.Add(Me.txtRecord_SampleName)
        Me.frameRecord.Controls.Add(Me.txtRecord_TypeOfRock)
        Me.frameRecord.Controls.Add(Me.txtRecord_Well)
        Me.frameRecord.Controls.Add(Me.txtRecord_Permeability_SI)
        Me.frameRecord.Controls.Add(Me.txtRecord_MeanRadius_SI)
        Me.frameRecord.Controls.Add(Me.txtRecord_Year)
        Me.frameRecord.Controls.Add(Me.txtRecord_Categorie)
        Me.frameRecord.Controls.Add(Me.Label11)
        Me.frameRecord.Controls.Add(Me.Label8)
        Me.frameRecord.Controls.Add(Me.Label7)
        Me.frameRecord.Controls.Add(Me.Label19)
        Me.frameRecord.Controls.Add(Me.Label18)
        Me.frameRecord.Controls.Add(Me.Label17)
        Me.frameRecord.Controls.Add(Me.Label16)
        Me.frameRecord.Controls.Add(Me.Label15)
        Me.frameRecord.Controls.Add(Me.Label14)
        Me.frameRecord.Controls.Add(Me.Label13)
        Me.frameRecord.Controls.Add(Me.Label12)
        Me.frameRecord.Controls.Add(Me.Label6)
        Me.frameRecord.Controls.Add(Me.Label5)
        Me.frameRecord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameRecord.Location = New System.Drawing.Point(600, 8)
        Me.frameRecord.Name = "frameRecord"
        Me.frameRecord.Padding = New System.Windows.Forms.Padding(0)
        Me.frameRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameRecord.Size = New System.Drawing.Size(337, 441)
        Me.frameRecord.TabIndex = 18
        Me.frameRecord.TabStop = False
        Me.frameRecord.Text = "Record"
        '
        'txtRecord_Series_Reference
        '
        Me.txtRecord_Series_Reference.AcceptsReturn = True
        Me.txtRecord_Series_Reference.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_Series_Reference.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_Series_Reference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_Series_Reference.Location = New System.Drawing.Point(192, 72)
        Me.txtRecord_Series_Reference.MaxLength = 0
        Me.txtRecord_Series_Reference.Name = "txtRecord_Series_Reference"
        Me.txtRecord_Series_Reference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_Series_Reference.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_Series_Reference.TabIndex = 51
        '
        'txtRecord_RockType
        '
        Me.txtRecord_RockType.AcceptsReturn = True
        Me.txtRecord_RockType.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_RockType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_RockType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_RockType.Location = New System.Drawing.Point(192, 312)
        Me.txtRecord_RockType.MaxLength = 0
        Me.txtRecord_RockType.Name = "txtRecord_RockType"
        Me.txtRecord_RockType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_RockType.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_RockType.TabIndex = 45
        '
        'txtRecord_SousCategorie
        '
        Me.txtRecord_SousCategorie.AcceptsReturn = True
        Me.txtRecord_SousCategorie.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_SousCategorie.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_SousCategorie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_SousCategorie.Location = New System.Drawing.Point(192, 120)
        Me.txtRecord_SousCategorie.MaxLength = 0
        Me.txtRecord_SousCategorie.Name = "txtRecord_SousCategorie"
        Me.txtRecord_SousCategorie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_SousCategorie.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_SousCategorie.TabIndex = 43
        '
        'cboUnit_Permeability
        '
        Me.cboUnit_Permeability.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_Permeability.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_Permeability.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_Permeability.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_Permeability.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_Permeability.Location = New System.Drawing.Point(112, 336)
        Me.cboUnit_Permeability.Name = "cboUnit_Permeability"
        Me.cboUnit_Permeability.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_Permeability.Size = New System.Drawing.Size(73, 21)
        Me.cboUnit_Permeability.TabIndex = 40
        '
        'RichTextBoxRecord_Path
        '
        Me.RichTextBoxRecord_Path.Location = New System.Drawing.Point(16, 24)
        Me.RichTextBoxRecord_Path.Multiline = False
        Me.RichTextBoxRecord_Path.Name = "RichTextBoxRecord_Path"
        Me.RichTextBoxRecord_Path.ReadOnly = True
        Me.RichTextBoxRecord_Path.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
        Me.RichTextBoxRecord_Path.Size = New System.Drawing.Size(289, 41)
        Me.RichTextBoxRecord_Path.TabIndex = 39
        Me.RichTextBoxRecord_Path.Text = "RichTextBox1"
        '
        'txtRecord_Date_Experiment
        '
        Me.txtRecord_Date_Experiment.AcceptsReturn = True
        Me.txtRecord_Date_Experiment.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_Date_Experiment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_Date_Experiment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_Date_Experiment.Location = New System.Drawing.Point(192, 168)
        Me.txtRecord_Date_Experiment.MaxLength = 0
        Me.txtRecord_Date_Experiment.Name = "txtRecord_Date_Experiment"
        Me.txtRecord_Date_Experiment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_Date_Experiment.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_Date_Experiment.TabIndex = 30
        '
        'txtRecord_Experimentator
        '
        Me.txtRecord_Experimentator.AcceptsReturn = True
        Me.txtRecord_Experimentator.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_Experimentator.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_Experimentator.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_Experimentator.Location = New System.Drawing.Point(192, 192)
        Me.txtRecord_Experimentator.MaxLength = 0
        Me.txtRecord_Experimentator.Name = "txtRecord_Experimentator"
        Me.txtRecord_Experimentator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_Experimentator.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_Experimentator.TabIndex = 29
        '
        'txtRecord_Client
        '
        Me.txtRecord_Client.AcceptsReturn = True
        Me.txtRecord_Client.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_Client.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_Client.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_Client.Location = New System.Drawing.Point(192, 216)
        Me.txtRecord_Client.MaxLength = 0
        Me.txtRecord_Client.Name = "txtRecord_Client"
        Me.txtRecord_Client.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_Client.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_Client.TabIndex = 28
        '
        'txtRecord_SampleName
        '
        Me.txtRecord_SampleName.AcceptsReturn = True
        Me.txtRecord_SampleName.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_SampleName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_SampleName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_SampleName.Location = New System.Drawing.Point(192, 240)
        Me.txtRecord_SampleName.MaxLength = 0
        Me.txtRecord_SampleName.Name = "txtRecord_SampleName"
        Me.txtRecord_SampleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_SampleName.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_SampleName.TabIndex = 27
        '
        'txtRecord_TypeOfRock
        '
        Me.txtRecord_TypeOfRock.AcceptsReturn = True
        Me.txtRecord_TypeOfRock.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_TypeOfRock.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_TypeOfRock.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_TypeOfRock.Location = New System.Drawing.Point(192, 288)
        Me.txtRecord_TypeOfRock.MaxLength = 0
        Me.txtRecord_TypeOfRock.Name = "txtRecord_TypeOfRock"
        Me.txtRecord_TypeOfRock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_TypeOfRock.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_TypeOfRock.TabIndex = 26
        '
        'txtRecord_Well
        '
        Me.txtRecord_Well.AcceptsReturn = True
        Me.txtRecord_Well.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_Well.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_Well.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_Well.Location = New System.Drawing.Point(192, 264)
        Me.txtRecord_Well.MaxLength = 0
        Me.txtRecord_Well.Name = "txtRecord_Well"
        Me.txtRecord_Well.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_Well.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_Well.TabIndex = 25
        '
        'txtRecord_Permeability_SI
        '
        Me.txtRecord_Permeability_SI.AcceptsReturn = True
        Me.txtRecord_Permeability_SI.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_Permeability_SI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_Permeability_SI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_Permeability_SI.Location = New System.Drawing.Point(192, 336)
        Me.txtRecord_Permeability_SI.MaxLength = 0
        Me.txtRecord_Permeability_SI.Name = "txtRecord_Permeability_SI"
        Me.txtRecord_Permeability_SI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_Permeability_SI.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_Permeability_SI.TabIndex = 24
        '
        'txtRecord_MeanRadius_SI
        '
        Me.txtRecord_MeanRadius_SI.AcceptsReturn = True
        Me.txtRecord_MeanRadius_SI.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_MeanRadius_SI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_MeanRadius_SI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_MeanRadius_SI.Location = New System.Drawing.Point(192, 360)
        Me.txtRecord_MeanRadius_SI.MaxLength = 0
        Me.txtRecord_MeanRadius_SI.Name = "txtRecord_MeanRadius_SI"
        Me.txtRecord_MeanRadius_SI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_MeanRadius_SI.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_MeanRadius_SI.TabIndex = 23
        '
        'txtRecord_Year
        '
        Me.txtRecord_Year.AcceptsReturn = True
        Me.txtRecord_Year.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_Year.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_Year.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_Year.Location = New System.Drawing.Point(192, 144)
        Me.txtRecord_Year.MaxLength = 0
        Me.txtRecord_Year.Name = "txtRecord_Year"
        Me.txtRecord_Year.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_Year.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_Year.TabIndex = 21
        '
        'txtRecord_Categorie
        '
        Me.txtRecord_Categorie.AcceptsReturn = True
        Me.txtRecord_Categorie.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecord_Categorie.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRecord_Categorie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRecord_Categorie.Location = New System.Drawing.Point(192, 96)
        Me.txtRecord_Categorie.MaxLength = 0
        Me.txtRecord_Categorie.Name = "txtRecord_Categorie"
        Me.txtRecord_Categorie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRecord_Categorie.Size = New System.Drawing.Size(113, 20)
        Me.txtRecord_Categorie.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(16, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(161, 17)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "reference nb (series)"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 312)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(161, 17)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "rocktype (facies)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(161, 17)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "type of displacement"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(16, 168)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(161, 17)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "date of experiment"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(16, 216)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(161, 17)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "client"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(16, 288)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(161, 17)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "type of rock"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(16, 240)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(161, 17)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "sample"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(16, 192)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(161, 17)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "operator"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(16, 336)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(81, 17)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "permeability "
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 360)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(161, 17)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "mean radius (micron)"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 264)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(161, 17)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Well"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(161, 17)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "year of experiment"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(161, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "type of experiment"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdDeleteRecord)
        Me.Frame2.Controls.Add(Me.cmdReset)
        Me.Frame2.Controls.Add(Me.cmdDelete)
        Me.Frame2.Controls.Add(Me.cmdOpen_Manip)
        Me.Frame2.Controls.Add(Me.listSearch_Result)
        Me.Frame2.Controls.Add(Me.lblSearch_Result)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(296, 136)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(289, 225)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Search result"
        '
        'cmdDeleteRecord
        '
        Me.cmdDeleteRecord.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteRecord.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteRecord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteRecord.Location = New System.Drawing.Point(136, 160)
        Me.cmdDeleteRecord.Name = "cmdDeleteRecord"
        Me.cmdDeleteRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteRecord.Size = New System.Drawing.Size(97, 25)
        Me.cmdDeleteRecord.TabIndex = 58
        Me.cmdDeleteRecord.Text = "delete record"
        Me.cmdDeleteRecord.UseVisualStyleBackColor = False
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Location = New System.Drawing.Point(184, 192)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(97, 25)
        Me.cmdReset.TabIndex = 48
        Me.cmdReset.Text = "reset all records"
        Me.cmdReset.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(88, 192)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(89, 25)
        Me.cmdDelete.TabIndex = 47
        Me.cmdDelete.Text = "unmark record"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdOpen_Manip
        '
        Me.cmdOpen_Manip.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen_Manip.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen_Manip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen_Manip.Location = New System.Drawing.Point(8, 168)
        Me.cmdOpen_Manip.Name = "cmdOpen_Manip"
        Me.cmdOpen_Manip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpen_Manip.Size = New System.Drawing.Size(65, 25)
        Me.cmdOpen_Manip.TabIndex = 17
        Me.cmdOpen_Manip.Text = "Open"
        Me.cmdOpen_Manip.UseVisualStyleBackColor = False
        '
        'listSearch_Result
        '
        Me.listSearch_Result.BackColor = System.Drawing.SystemColors.Window
        Me.listSearch_Result.Cursor = System.Windows.Forms.Cursors.Default
        Me.listSearch_Result.ForeColor = System.Drawing.SystemColors.WindowText
        Me.listSearch_Result.Location = New System.Drawing.Point(8, 48)
        Me.listSearch_Result.Name = "listSearch_Result"
        Me.listSearch_Result.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.listSearch_Result.Size = New System.Drawing.Size(273, 95)
        Me.listSearch_Result.TabIndex = 16
        '
        'lblSearch_Result
        '
        Me.lblSearch_Result.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearch_Result.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearch_Result.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearch_Result.Location = New System.Drawing.Point(40, 24)
        Me.lblSearch_Result.Name = "lblSearch_Result"
        Me.lblSearch_Result.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearch_Result.Size = New System.Drawing.Size(201, 17)
        Me.lblSearch_Result.TabIndex = 53
        Me.lblSearch_Result.Text = "Label21"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cboSeries_Reference)
        Me.Frame1.Controls.Add(Me.cboSousCategorie)
        Me.Frame1.Controls.Add(Me.cboCategorie)
        Me.Frame1.Controls.Add(Me.cmdFind)
        Me.Frame1.Controls.Add(Me.cboPermeabilityrange)
        Me.Frame1.Controls.Add(Me.cboExperimentator)
        Me.Frame1.Controls.Add(Me.cboYear)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label20)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 152)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(265, 289)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Find"
        '
        'cboSeries_Reference
        '
        Me.cboSeries_Reference.BackColor = System.Drawing.SystemColors.Window
        Me.cboSeries_Reference.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSeries_Reference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeries_Reference.Location = New System.Drawing.Point(152, 40)
        Me.cboSeries_Reference.Name = "cboSeries_Reference"
        Me.cboSeries_Reference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSeries_Reference.Size = New System.Drawing.Size(97, 21)
        Me.cboSeries_Reference.TabIndex = 49
        Me.cboSeries_Reference.Text = "Combo1"
        '
        'cboSousCategorie
        '
        Me.cboSousCategorie.BackColor = System.Drawing.SystemColors.Window
        Me.cboSousCategorie.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSousCategorie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSousCategorie.Location = New System.Drawing.Point(152, 88)
        Me.cboSousCategorie.Name = "cboSousCategorie"
        Me.cboSousCategorie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSousCategorie.Size = New System.Drawing.Size(97, 21)
        Me.cboSousCategorie.TabIndex = 41
        Me.cboSousCategorie.Text = "Combo1"
        '
        'cboCategorie
        '
        Me.cboCategorie.BackColor = System.Drawing.SystemColors.Window
        Me.cboCategorie.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCategorie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCategorie.Location = New System.Drawing.Point(152, 64)
        Me.cboCategorie.Name = "cboCategorie"
        Me.cboCategorie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCategorie.Size = New System.Drawing.Size(97, 21)
        Me.cboCategorie.TabIndex = 13
        Me.cboCategorie.Text = "Combo1"
        '
        'cmdFind
        '
        Me.cmdFind.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFind.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFind.Location = New System.Drawing.Point(112, 240)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFind.Size = New System.Drawing.Size(73, 25)
        Me.cmdFind.TabIndex = 12
        Me.cmdFind.Text = "find"
        Me.cmdFind.UseVisualStyleBackColor = False
        '
        'cboPermeabilityrange
        '
        Me.cboPermeabilityrange.BackColor = System.Drawing.SystemColors.Window
        Me.cboPermeabilityrange.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPermeabilityrange.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPermeabilityrange.Location = New System.Drawing.Point(152, 160)
        Me.cboPermeabilityrange.Name = "cboPermeabilityrange"
        Me.cboPermeabilityrange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPermeabilityrange.Size = New System.Drawing.Size(97, 21)
        Me.cboPermeabilityrange.TabIndex = 11
        Me.cboPermeabilityrange.Text = "Combo1"
        '
        'cboExperimentator
        '
        Me.cboExperimentator.BackColor = System.Drawing.SystemColors.Window
        Me.cboExperimentator.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboExperimentator.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboExperimentator.Location = New System.Drawing.Point(152, 136)
        Me.cboExperimentator.Name = "cboExperimentator"
        Me.cboExperimentator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboExperimentator.Size = New System.Drawing.Size(97, 21)
        Me.cboExperimentator.TabIndex = 9
        Me.cboExperimentator.Text = "Combo1"
        '
        'cboYear
        '
        Me.cboYear.BackColor = System.Drawing.SystemColors.Window
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboYear.Location = New System.Drawing.Point(152, 112)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboYear.Size = New System.Drawing.Size(97, 21)
        Me.cboYear.TabIndex = 6
        Me.cboYear.Text = "Combo1"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(113, 17)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "reference nb (series)"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(16, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(113, 17)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "type of displacementt"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "type of experiment"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "permeability range"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "operator"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "year of experiment"
        '
        'cmddatabase_Close
        '
        Me.cmddatabase_Close.BackColor = System.Drawing.SystemColors.Control
        Me.cmddatabase_Close.Controls.Add(Me.checkDTB_FullPath)
        Me.cmddatabase_Close.Controls.Add(Me.listDTB_Files)
        Me.cmddatabase_Close.Controls.Add(Me.cmdDTB_Close)
        Me.cmddatabase_Close.Controls.Add(Me.cmdDTB_Open)
        Me.cmddatabase_Close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmddatabase_Close.Location = New System.Drawing.Point(64, 16)
        Me.cmddatabase_Close.Name = "cmddatabase_Close"
        Me.cmddatabase_Close.Padding = New System.Windows.Forms.Padding(0)
        Me.cmddatabase_Close.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmddatabase_Close.Size = New System.Drawing.Size(481, 113)
        Me.cmddatabase_Close.TabIndex = 0
        Me.cmddatabase_Close.TabStop = False
        Me.cmddatabase_Close.Text = "read existing databases"
        '
        'checkDTB_FullPath
        '
        Me.checkDTB_FullPath.BackColor = System.Drawing.SystemColors.Control
        Me.checkDTB_FullPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkDTB_FullPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkDTB_FullPath.Location = New System.Drawing.Point(352, 40)
        Me.checkDTB_FullPath.Name = "checkDTB_FullPath"
        Me.checkDTB_FullPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkDTB_FullPath.Size = New System.Drawing.Size(57, 17)
        Me.checkDTB_FullPath.TabIndex = 4
        Me.checkDTB_FullPath.Text = "full path"
        Me.checkDTB_FullPath.UseVisualStyleBackColor = False
        '
        'listDTB_Files
        '
        Me.listDTB_Files.BackColor = System.Drawing.SystemColors.Window
        Me.listDTB_Files.Cursor = System.Windows.Forms.Cursors.Default
        Me.listDTB_Files.ForeColor = System.Drawing.SystemColors.WindowText
        Me.listDTB_Files.Location = New System.Drawing.Point(8, 72)
        Me.listDTB_Files.Name = "listDTB_Files"
        Me.listDTB_Files.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.listDTB_Files.Size = New System.Drawing.Size(441, 30)
        Me.listDTB_Files.TabIndex = 3
        '
        'cmdDTB_Close
        '
        Me.cmdDTB_Close.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDTB_Close.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDTB_Close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDTB_Close.Location = New System.Drawing.Point(208, 24)
        Me.cmdDTB_Close.Name = "cmdDTB_Close"
        Me.cmdDTB_Close.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDTB_Close.Size = New System.Drawing.Size(113, 33)
        Me.cmdDTB_Close.TabIndex = 2
        Me.cmdDTB_Close.Text = "Close DataBase"
        Me.cmdDTB_Close.UseVisualStyleBackColor = False
        '
        'cmdDTB_Open
        '
        Me.cmdDTB_Open.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDTB_Open.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDTB_Open.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDTB_Open.Location = New System.Drawing.Point(40, 24)
        Me.cmdDTB_Open.Name = "cmdDTB_Open"
        Me.cmdDTB_Open.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDTB_Open.Size = New System.Drawing.Size(129, 33)
        Me.cmdDTB_Open.TabIndex = 1
        Me.cmdDTB_Open.Text = "Open DataBase"
        Me.cmdDTB_Open.UseVisualStyleBackColor = False
        '
        'frmDTB_Home
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1132, 600)
        Me.Controls.Add(Me.frameCuttings)
        Me.Controls.Add(Me.frameRecord)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmddatabase_Close)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(0, -7)
        Me.Name = "frmDTB_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "35"
        Me.Text = "QUARIDOR Data Base"
        Me.frameCuttings.ResumeLayout(False)
        Me.frameRecord.ResumeLayout(False)
        Me.frameRecord.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.cmddatabase_Close.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
