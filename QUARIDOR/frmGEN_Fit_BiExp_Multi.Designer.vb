<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_BiExp_Multi
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        MDIParent = frmGEN_Main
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
    Public WithEvents cmddefault As System.Windows.Forms.Button
    Public WithEvents cmdUndo As System.Windows.Forms.Button
    Public WithEvents CheckTable As System.Windows.Forms.CheckBox
    Public WithEvents CheckTau2 As System.Windows.Forms.CheckBox
    Public WithEvents CheckTau1 As System.Windows.Forms.CheckBox
    Public WithEvents CheckAlpha As System.Windows.Forms.CheckBox
    Public WithEvents CheckYinf As System.Windows.Forms.CheckBox
    Public WithEvents CheckYo As System.Windows.Forms.CheckBox
    Public WithEvents CheckAll As System.Windows.Forms.CheckBox
    Public WithEvents LblTau2 As System.Windows.Forms.Label
    Public WithEvents LblTau1 As System.Windows.Forms.Label
    Public WithEvents LblAlpha As System.Windows.Forms.Label
    Public WithEvents LblYinf As System.Windows.Forms.Label
    Public WithEvents LblYo As System.Windows.Forms.Label
    Public WithEvents LblTime As System.Windows.Forms.Label
    Public WithEvents FrameEnTeteParam As System.Windows.Forms.Panel
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents cmdReset As System.Windows.Forms.Button
    Public WithEvents _lblFigure_5 As System.Windows.Forms.Label
    Public WithEvents _lblFigure_4 As System.Windows.Forms.Label
    Public WithEvents _lblFigure_3 As System.Windows.Forms.Label
    Public WithEvents _lblFigure_2 As System.Windows.Forms.Label
    Public WithEvents _lblFigure_1 As System.Windows.Forms.Label
    Public WithEvents _lblFigure_0 As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents lbl_Info As System.Windows.Forms.Label
    Public WithEvents Label_Titre As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_BiExp_Multi))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmddefault = New System.Windows.Forms.Button
		Me.cmdUndo = New System.Windows.Forms.Button
		Me.CheckTable = New System.Windows.Forms.CheckBox
		Me.FrameEnTeteParam = New System.Windows.Forms.Panel
		Me.CheckTau2 = New System.Windows.Forms.CheckBox
		Me.CheckTau1 = New System.Windows.Forms.CheckBox
		Me.CheckAlpha = New System.Windows.Forms.CheckBox
		Me.CheckYinf = New System.Windows.Forms.CheckBox
		Me.CheckYo = New System.Windows.Forms.CheckBox
		Me.CheckAll = New System.Windows.Forms.CheckBox
		Me.LblTau2 = New System.Windows.Forms.Label
		Me.LblTau1 = New System.Windows.Forms.Label
		Me.LblAlpha = New System.Windows.Forms.Label
		Me.LblYinf = New System.Windows.Forms.Label
		Me.LblYo = New System.Windows.Forms.Label
		Me.LblTime = New System.Windows.Forms.Label
		Me.cmdCalculate = New System.Windows.Forms.Button
		Me.cmdAccept = New System.Windows.Forms.Button
		Me.cmdReset = New System.Windows.Forms.Button
		Me.Picture1 = New System.Windows.Forms.Panel
		Me._lblFigure_5 = New System.Windows.Forms.Label
		Me._lblFigure_4 = New System.Windows.Forms.Label
		Me._lblFigure_3 = New System.Windows.Forms.Label
		Me._lblFigure_2 = New System.Windows.Forms.Label
		Me._lblFigure_1 = New System.Windows.Forms.Label
		Me._lblFigure_0 = New System.Windows.Forms.Label
		Me.cmdValidate = New System.Windows.Forms.Button
		Me.lbl_Info = New System.Windows.Forms.Label
		Me.Label_Titre = New System.Windows.Forms.Label
		Me._BiExpMultiParam_0 = New QUARIDOR.ControlBiExpMulti
		Me.FrameEnTeteParam.SuspendLayout()
		Me.Picture1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmddefault
		'
		Me.cmddefault.BackColor = System.Drawing.SystemColors.Control
		Me.cmddefault.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmddefault.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmddefault.Location = New System.Drawing.Point(292, 152)
		Me.cmddefault.Name = "cmddefault"
		Me.cmddefault.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmddefault.Size = New System.Drawing.Size(53, 25)
		Me.cmddefault.TabIndex = 13
		Me.cmddefault.Text = "default"
		Me.cmddefault.UseVisualStyleBackColor = False
		'
		'cmdUndo
		'
		Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUndo.Location = New System.Drawing.Point(156, 152)
		Me.cmdUndo.Name = "cmdUndo"
		Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUndo.Size = New System.Drawing.Size(97, 25)
		Me.cmdUndo.TabIndex = 12
		Me.cmdUndo.Text = "Undo calculation"
		Me.cmdUndo.UseVisualStyleBackColor = False
		'
		'CheckTable
		'
		Me.CheckTable.BackColor = System.Drawing.SystemColors.Control
		Me.CheckTable.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckTable.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckTable.Location = New System.Drawing.Point(26, 157)
		Me.CheckTable.Name = "CheckTable"
		Me.CheckTable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckTable.Size = New System.Drawing.Size(53, 17)
		Me.CheckTable.TabIndex = 10
		Me.CheckTable.Text = "Table"
		Me.CheckTable.UseVisualStyleBackColor = False
		'
		'FrameEnTeteParam
		'
		Me.FrameEnTeteParam.BackColor = System.Drawing.SystemColors.Control
		Me.FrameEnTeteParam.Controls.Add(Me.CheckTau2)
		Me.FrameEnTeteParam.Controls.Add(Me.CheckTau1)
		Me.FrameEnTeteParam.Controls.Add(Me.CheckAlpha)
		Me.FrameEnTeteParam.Controls.Add(Me.CheckYinf)
		Me.FrameEnTeteParam.Controls.Add(Me.CheckYo)
		Me.FrameEnTeteParam.Controls.Add(Me.CheckAll)
		Me.FrameEnTeteParam.Controls.Add(Me.LblTau2)
		Me.FrameEnTeteParam.Controls.Add(Me.LblTau1)
		Me.FrameEnTeteParam.Controls.Add(Me.LblAlpha)
		Me.FrameEnTeteParam.Controls.Add(Me.LblYinf)
		Me.FrameEnTeteParam.Controls.Add(Me.LblYo)
		Me.FrameEnTeteParam.Controls.Add(Me.LblTime)
		Me.FrameEnTeteParam.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrameEnTeteParam.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FrameEnTeteParam.Location = New System.Drawing.Point(8, 184)
		Me.FrameEnTeteParam.Name = "FrameEnTeteParam"
		Me.FrameEnTeteParam.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrameEnTeteParam.Size = New System.Drawing.Size(457, 25)
		Me.FrameEnTeteParam.TabIndex = 16
		'
		'CheckTau2
		'
		Me.CheckTau2.BackColor = System.Drawing.SystemColors.Control
		Me.CheckTau2.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckTau2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckTau2.Location = New System.Drawing.Point(401, 8)
		Me.CheckTau2.Name = "CheckTau2"
		Me.CheckTau2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckTau2.Size = New System.Drawing.Size(14, 14)
		Me.CheckTau2.TabIndex = 27
		Me.CheckTau2.UseVisualStyleBackColor = False
		'
		'CheckTau1
		'
		Me.CheckTau1.BackColor = System.Drawing.SystemColors.Control
		Me.CheckTau1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckTau1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckTau1.Location = New System.Drawing.Point(329, 8)
		Me.CheckTau1.Name = "CheckTau1"
		Me.CheckTau1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckTau1.Size = New System.Drawing.Size(14, 14)
		Me.CheckTau1.TabIndex = 25
		Me.CheckTau1.UseVisualStyleBackColor = False
		'
		'CheckAlpha
		'
		Me.CheckAlpha.BackColor = System.Drawing.SystemColors.Control
		Me.CheckAlpha.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckAlpha.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckAlpha.Location = New System.Drawing.Point(256, 8)
		Me.CheckAlpha.Name = "CheckAlpha"
		Me.CheckAlpha.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckAlpha.Size = New System.Drawing.Size(14, 14)
		Me.CheckAlpha.TabIndex = 23
		Me.CheckAlpha.UseVisualStyleBackColor = False
		'
		'CheckYinf
		'
		Me.CheckYinf.BackColor = System.Drawing.SystemColors.Control
		Me.CheckYinf.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckYinf.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckYinf.Location = New System.Drawing.Point(184, 8)
		Me.CheckYinf.Name = "CheckYinf"
		Me.CheckYinf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckYinf.Size = New System.Drawing.Size(14, 14)
		Me.CheckYinf.TabIndex = 21
		Me.CheckYinf.UseVisualStyleBackColor = False
		'
		'CheckYo
		'
		Me.CheckYo.BackColor = System.Drawing.SystemColors.Control
		Me.CheckYo.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckYo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckYo.Location = New System.Drawing.Point(111, 8)
		Me.CheckYo.Name = "CheckYo"
		Me.CheckYo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckYo.Size = New System.Drawing.Size(14, 14)
		Me.CheckYo.TabIndex = 19
		Me.CheckYo.UseVisualStyleBackColor = False
		'
		'CheckAll
		'
		Me.CheckAll.BackColor = System.Drawing.SystemColors.Control
		Me.CheckAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.CheckAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CheckAll.Location = New System.Drawing.Point(16, 8)
		Me.CheckAll.Name = "CheckAll"
		Me.CheckAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CheckAll.Size = New System.Drawing.Size(14, 14)
		Me.CheckAll.TabIndex = 17
		Me.CheckAll.UseVisualStyleBackColor = False
		'
		'LblTau2
		'
		Me.LblTau2.BackColor = System.Drawing.Color.Transparent
		Me.LblTau2.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblTau2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblTau2.Location = New System.Drawing.Point(408, 8)
		Me.LblTau2.Name = "LblTau2"
		Me.LblTau2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblTau2.Size = New System.Drawing.Size(49, 17)
		Me.LblTau2.TabIndex = 28
		Me.LblTau2.Text = "Tau2"
		Me.LblTau2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblTau1
		'
		Me.LblTau1.BackColor = System.Drawing.Color.Transparent
		Me.LblTau1.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblTau1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblTau1.Location = New System.Drawing.Point(336, 8)
		Me.LblTau1.Name = "LblTau1"
		Me.LblTau1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblTau1.Size = New System.Drawing.Size(49, 17)
		Me.LblTau1.TabIndex = 26
		Me.LblTau1.Text = "Tau1"
		Me.LblTau1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblAlpha
		'
		Me.LblAlpha.BackColor = System.Drawing.Color.Transparent
		Me.LblAlpha.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblAlpha.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblAlpha.Location = New System.Drawing.Point(264, 8)
		Me.LblAlpha.Name = "LblAlpha"
		Me.LblAlpha.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblAlpha.Size = New System.Drawing.Size(49, 17)
		Me.LblAlpha.TabIndex = 24
		Me.LblAlpha.Text = "Alpha"
		Me.LblAlpha.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblYinf
		'
		Me.LblYinf.BackColor = System.Drawing.Color.Transparent
		Me.LblYinf.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblYinf.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblYinf.Location = New System.Drawing.Point(192, 8)
		Me.LblYinf.Name = "LblYinf"
		Me.LblYinf.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblYinf.Size = New System.Drawing.Size(49, 17)
		Me.LblYinf.TabIndex = 22
		Me.LblYinf.Text = "Yinf"
		Me.LblYinf.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblYo
		'
		Me.LblYo.BackColor = System.Drawing.Color.Transparent
		Me.LblYo.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblYo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblYo.Location = New System.Drawing.Point(120, 8)
		Me.LblYo.Name = "LblYo"
		Me.LblYo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblYo.Size = New System.Drawing.Size(49, 17)
		Me.LblYo.TabIndex = 20
		Me.LblYo.Text = "Yo"
		Me.LblYo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LblTime
		'
		Me.LblTime.BackColor = System.Drawing.Color.Transparent
		Me.LblTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblTime.Location = New System.Drawing.Point(48, 8)
		Me.LblTime.Name = "LblTime"
		Me.LblTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblTime.Size = New System.Drawing.Size(49, 17)
		Me.LblTime.TabIndex = 18
		Me.LblTime.Text = "time"
		Me.LblTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cmdCalculate
		'
		Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Info
		Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalculate.Location = New System.Drawing.Point(84, 152)
		Me.cmdCalculate.Name = "cmdCalculate"
		Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalculate.Size = New System.Drawing.Size(69, 25)
		Me.cmdCalculate.TabIndex = 11
		Me.cmdCalculate.Text = "calculate"
		Me.cmdCalculate.UseVisualStyleBackColor = False
		'
		'cmdAccept
		'
		Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAccept.Location = New System.Drawing.Point(352, 152)
		Me.cmdAccept.Name = "cmdAccept"
		Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAccept.Size = New System.Drawing.Size(57, 25)
		Me.cmdAccept.TabIndex = 14
		Me.cmdAccept.Text = "accept"
		Me.cmdAccept.UseVisualStyleBackColor = False
		'
		'cmdReset
		'
		Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReset.Location = New System.Drawing.Point(416, 152)
		Me.cmdReset.Name = "cmdReset"
		Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReset.Size = New System.Drawing.Size(49, 25)
		Me.cmdReset.TabIndex = 15
		Me.cmdReset.Text = "reset"
		Me.cmdReset.UseVisualStyleBackColor = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Control
		Me.Picture1.BackgroundImage = CType(resources.GetObject("Picture1.BackgroundImage"), System.Drawing.Image)
		Me.Picture1.Controls.Add(Me._lblFigure_5)
		Me.Picture1.Controls.Add(Me._lblFigure_4)
		Me.Picture1.Controls.Add(Me._lblFigure_3)
		Me.Picture1.Controls.Add(Me._lblFigure_2)
		Me.Picture1.Controls.Add(Me._lblFigure_1)
		Me.Picture1.Controls.Add(Me._lblFigure_0)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(32, 40)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(401, 89)
		Me.Picture1.TabIndex = 1
		'
		'_lblFigure_5
		'
		Me._lblFigure_5.BackColor = System.Drawing.Color.Transparent
		Me._lblFigure_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFigure_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFigure_5.Location = New System.Drawing.Point(120, 64)
		Me._lblFigure_5.Name = "_lblFigure_5"
		Me._lblFigure_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFigure_5.Size = New System.Drawing.Size(9, 17)
		Me._lblFigure_5.TabIndex = 7
		Me._lblFigure_5.Text = "t"
		'
		'_lblFigure_4
		'
		Me._lblFigure_4.BackColor = System.Drawing.Color.Transparent
		Me._lblFigure_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFigure_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFigure_4.Location = New System.Drawing.Point(8, 8)
		Me._lblFigure_4.Name = "_lblFigure_4"
		Me._lblFigure_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFigure_4.Size = New System.Drawing.Size(25, 17)
		Me._lblFigure_4.TabIndex = 6
		Me._lblFigure_4.Text = "Y"
		'
		'_lblFigure_3
		'
		Me._lblFigure_3.BackColor = System.Drawing.Color.Transparent
		Me._lblFigure_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFigure_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFigure_3.Location = New System.Drawing.Point(152, 16)
		Me._lblFigure_3.Name = "_lblFigure_3"
		Me._lblFigure_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFigure_3.Size = New System.Drawing.Size(25, 17)
		Me._lblFigure_3.TabIndex = 5
		Me._lblFigure_3.Text = "Yo"
		'
		'_lblFigure_2
		'
		Me._lblFigure_2.BackColor = System.Drawing.Color.Transparent
		Me._lblFigure_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFigure_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFigure_2.Location = New System.Drawing.Point(8, 48)
		Me._lblFigure_2.Name = "_lblFigure_2"
		Me._lblFigure_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFigure_2.Size = New System.Drawing.Size(25, 17)
		Me._lblFigure_2.TabIndex = 4
		Me._lblFigure_2.Text = "Yo"
		'
		'_lblFigure_1
		'
		Me._lblFigure_1.BackColor = System.Drawing.Color.Transparent
		Me._lblFigure_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFigure_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFigure_1.Location = New System.Drawing.Point(296, 16)
		Me._lblFigure_1.Name = "_lblFigure_1"
		Me._lblFigure_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFigure_1.Size = New System.Drawing.Size(73, 17)
		Me._lblFigure_1.TabIndex = 3
		Me._lblFigure_1.Text = "Y infinite"
		'
		'_lblFigure_0
		'
		Me._lblFigure_0.BackColor = System.Drawing.Color.Transparent
		Me._lblFigure_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFigure_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFigure_0.Location = New System.Drawing.Point(344, 64)
		Me._lblFigure_0.Name = "_lblFigure_0"
		Me._lblFigure_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFigure_0.Size = New System.Drawing.Size(49, 17)
		Me._lblFigure_0.TabIndex = 2
		Me._lblFigure_0.Text = "Y final"
		'
		'cmdValidate
		'
		Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidate.Location = New System.Drawing.Point(104, 88)
		Me.cmdValidate.Name = "cmdValidate"
		Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidate.Size = New System.Drawing.Size(57, 25)
		Me.cmdValidate.TabIndex = 8
		Me.cmdValidate.TabStop = False
		Me.cmdValidate.Text = "validate"
		Me.cmdValidate.UseVisualStyleBackColor = False
		'
		'lbl_Info
		'
		Me.lbl_Info.BackColor = System.Drawing.Color.Transparent
		Me.lbl_Info.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_Info.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_Info.Location = New System.Drawing.Point(8, 132)
		Me.lbl_Info.Name = "lbl_Info"
		Me.lbl_Info.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_Info.Size = New System.Drawing.Size(453, 13)
		Me.lbl_Info.TabIndex = 9
		Me.lbl_Info.Text = "Start fit with one exponential: alpha = 1 or 0.             All values in graph units" & _
		" (edit)."
		'
		'Label_Titre
		'
		Me.Label_Titre.BackColor = System.Drawing.Color.Transparent
		Me.Label_Titre.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label_Titre.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label_Titre.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label_Titre.Location = New System.Drawing.Point(88, 8)
		Me.Label_Titre.Name = "Label_Titre"
		Me.Label_Titre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label_Titre.Size = New System.Drawing.Size(313, 33)
		Me.Label_Titre.TabIndex = 0
		Me.Label_Titre.Text = "bi-exponential multi-step"
		'
		'_BiExpMultiParam_0
		'
		Me._BiExpMultiParam_0.ActiveTextBoxFormat = Nothing
		Me._BiExpMultiParam_0.Alpha = "Alpha"
		Me._BiExpMultiParam_0.FitAll = CType(0, Short)
		Me._BiExpMultiParam_0.FitAlpha = CType(0, Short)
		Me._BiExpMultiParam_0.FitTau1 = CType(0, Short)
		Me._BiExpMultiParam_0.FitTau2 = CType(0, Short)
		Me._BiExpMultiParam_0.FitYinf = CType(0, Short)
		Me._BiExpMultiParam_0.FitYo = CType(0, Short)
		Me._BiExpMultiParam_0.Location = New System.Drawing.Point(8, 213)
		Me._BiExpMultiParam_0.Name = "_BiExpMultiParam_0"
		Me._BiExpMultiParam_0.Size = New System.Drawing.Size(472, 20)
		Me._BiExpMultiParam_0.TabIndex = 17
		Me._BiExpMultiParam_0.Tau1 = "Tau1"
		Me._BiExpMultiParam_0.Tau2 = "Tau2"
		Me._BiExpMultiParam_0.time = "Time"
		Me._BiExpMultiParam_0.time_enabled = True
		Me._BiExpMultiParam_0.TxtAlpha_F = Nothing
		Me._BiExpMultiParam_0.TxtTau1_F = Nothing
		Me._BiExpMultiParam_0.TxtTau2_F = Nothing
		Me._BiExpMultiParam_0.TxtTime_F = Nothing
		Me._BiExpMultiParam_0.TxtYinf_F = Nothing
		Me._BiExpMultiParam_0.TxtYo_F = Nothing
		Me._BiExpMultiParam_0.Yinf = "Yinf"
		Me._BiExpMultiParam_0.Yo = "Yo"
		'
		'frmGEN_Fit_BiExp_Multi
		'
		Me.AcceptButton = Me.cmdValidate
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(481, 276)
		Me.Controls.Add(Me._BiExpMultiParam_0)
		Me.Controls.Add(Me.cmddefault)
		Me.Controls.Add(Me.cmdUndo)
		Me.Controls.Add(Me.CheckTable)
		Me.Controls.Add(Me.FrameEnTeteParam)
		Me.Controls.Add(Me.cmdCalculate)
		Me.Controls.Add(Me.cmdAccept)
		Me.Controls.Add(Me.cmdReset)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.cmdValidate)
		Me.Controls.Add(Me.lbl_Info)
		Me.Controls.Add(Me.Label_Titre)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGEN_Fit_BiExp_Multi"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "33"
		Me.Text = "Bi-exponential multi-step"
		Me.FrameEnTeteParam.ResumeLayout(False)
		Me.Picture1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents _BiExpMultiParam_0 As ControlBiExpMulti
#End Region 
End Class
